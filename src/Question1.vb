''' <summary>
''' Holds the data for the first practice set only. Every entry it writes sits in row 0 of
''' ShikenInfo.
''' </summary>
Module Question1

    ''' <summary>
    ''' Fills practice set 0 of ShikenInfo with twenty exercises at QuestionNum 0 to 19, in file
    ''' order e01-01 to e01-20. ShikenInfo must already allow index (0, 19), and each entry's
    ''' QuestionInfo must allow index 1. Otherwise the first out-of-range write throws, and every
    ''' exercise after it stays unfilled. Running it again writes the same values into the same
    ''' fields.
    ''' </summary>
    Sub SetQuestion1()
        ' NumberOfExercise picks the row and QuestionNum picks the entry within it. Every write in
        ' the Sub goes through this pair. Setting the row value to something else would move all
        ' twenty entries to another practice set, with no other line to change.
        Dim NumberOfExercise As Short
        ' QuestionNum is never reset or decremented. Once the next increment has run, the Sub
        ' cannot write to an earlier entry again, so all fields of an exercise have to be written
        ' inside its own block.
        Dim QuestionNum As Short

        ' NumberOfExercise stays 0 for the whole Sub. QuestionNum starts at 0, so indexes are
        ' zero-based while the file names count from 01.
        NumberOfExercise = 0
        ' Nineteen increments follow, one before each exercise after the first. The last exercise,
        ' e01-20, therefore ends at QuestionNum 19, which is why the summary needs ShikenInfo to
        ' allow index (0, 19).
        QuestionNum = 0

        ' QuestionFile holds a bare file name with no folder. The shown data keeps the number in
        ' the name one above the index: QuestionNum 4 holds e01-05.xlsx and QuestionNum 19 holds
        ' e01-20.xlsx.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionFile = "e01-01.xlsx"
        ' The header says two operations and SetsumonCount is 2. Keep the header wording, the
        ' count and the number of QuestionInfo entries filled in step; e01-17 is the one-task
        ' case.
        ShikenInfo(NumberOfExercise, QuestionNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(NumberOfExercise, QuestionNum).SetsumonCount = 2

        '設問1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Question = "１．　セル範囲F4:F9に、地域別の気温の推移を表すスパークラインの折れ線グラフを作成します。"
        ' Keyword1, Keyword2, ContextID1 and ContextID2 are written as Nothing on every task in
        ' this set. Assigning Nothing gives the field type's default value, so a rerun overwrites
        ' anything set earlier in these four fields.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID2 = Nothing
        ' Skill is stored as a string, so compare it as text; this set uses values from "1" to
        ' "8". Rank is "A", SyouTask 1 and Point1 1 on every task. The set's Point1 total is
        ' therefore 39: nineteen two-task exercises give 38, plus one single-task exercise.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Skill = "6"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).SyouTask = 1
        ' With the next task, Point1 reaches a running total of 2 at the end of e01-01. Each later
        ' two-task exercise adds 2, so the total is 2k after the k-th exercise up to e01-16, for
        ' example 8 after e01-04 and 32 after e01-16.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Point1 = 1

        '設問2
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Question = "２．　スパークラインのスタイルを「スパークライン スタイル カラフル ＃4」に変更します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID2 = Nothing
        ' Because Skill is text, ordering compares character by character. "6" sorts after "5" as
        ' expected, but a two-digit value such as "10" would sort before "2". Every value in this
        ' set is a single digit, so text order and number order agree here.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Skill = "6"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).SyouTask = 1
        ' Both tasks of e01-01 count toward Skill "6". With 8 of the 39 tasks, that is the most
        ' used value in this set; e01-16 also gives it to both of its tasks.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Point1 = 1

        ' QuestionNum only moves forward, by one per exercise, so the order of the blocks decides
        ' each index. Inserting a block shifts every later exercise up by one. Short leaves room
        ' far beyond the twenty entries used here.
        QuestionNum = QuestionNum + 1
        ' The file name is a literal and is not computed from QuestionNum. Moving a block moves
        ' its name to the new index along with its tasks, and the summary's name-to-index
        ' examples, such as e01-05 at 4, would then no longer hold.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionFile = "e01-02.xlsx"
        ' The same header literal is repeated in each two-task block rather than shared through
        ' one constant. A change to its wording has to be made in every block separately.
        ShikenInfo(NumberOfExercise, QuestionNum).Question = "次の2つの操作を実行してください。"
        ' Checked block by block, SetsumonCount always equals the number of QuestionInfo indexes
        ' written. That is 2 with indexes 0 and 1 in nineteen blocks, and 1 with index 0 only in
        ' e01-17.
        ShikenInfo(NumberOfExercise, QuestionNum).SetsumonCount = 2

        '設問1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Question = "１．　セル範囲D12:I16を登録した「千葉前期」という名前を使って、地区が「千葉」で1月から6月の数値から最小値を求める関数をセルB33に入力します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID2 = Nothing
        ' Skill "5" is used by six tasks: the first task of e01-02, e01-10, e01-13 and e01-17, and
        ' both tasks of e01-20.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Skill = "5"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Point1 = 1

        '設問2
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Question = "２．　クイックアクセスツールバーに［印刷プレビューと印刷］ボタンを追加します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID2 = Nothing
        ' The Skill values within one exercise are independent; this exercise pairs "5" with "1".
        ' Code that needs the skill of a task must read that task's QuestionInfo(i).Skill rather
        ' than take the first task's value for the whole entry.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Skill = "1"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Point1 = 1
        ' BeforeQuestion and AfterQuestion belong to a single task, not to the exercise, so only
        ' the second task of e01-02 gets them. Tasks that never set these fields or the AfterPara
        ' fields are not written by this Sub at all, so they keep whatever value the entry already
        ' held.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).BeforeQuestion = BeforeQuestion.SaveOfficeUIFile
        ' BeforeQuestion and AfterQuestion here are written on the same QuestionInfo(1). The shown
        ' data does not always pair them: e01-05 and e01-11 set AfterQuestion with no
        ' BeforeQuestion. So a new entry copied from this one need not keep both.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).AfterQuestion = AfterQuestion.RestoreOfficeUIFile

        ' QuestionNum goes from 1 to 2 here, so e01-03 is stored at entry (0, 2).
        QuestionNum = QuestionNum + 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionFile = "e01-03.xlsx"
        ShikenInfo(NumberOfExercise, QuestionNum).Question = "次の2つの操作を実行してください。"
        ' Each block writes the exercise fields QuestionFile, Question and SetsumonCount before
        ' any QuestionInfo field. If a task write then throws, the header of that entry is already
        ' updated while its tasks are not.
        ShikenInfo(NumberOfExercise, QuestionNum).SetsumonCount = 2

        '設問1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Question = "１．　凡例をグラフの下部に表示します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Skill = "6"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Point1 = 1

        '設問2
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Question = "２．　新しいウィンドウを開きます。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID2 = Nothing
        ' Skill "4" first appears here. It is used by four tasks in total: the second task of
        ' e01-03, e01-08 and e01-15, and the first task of e01-11.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Skill = "4"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Point1 = 1

        ' After this increment the index is 3. The Point1 total before this block is 6, three
        ' exercises of two tasks each.
        QuestionNum = QuestionNum + 1
        ' Every QuestionFile in this Sub ends in .xlsx. Only e01-05's AfterPara2 path uses .xls,
        ' so the extension of QuestionFile says nothing about the format a task expects to be
        ' saved.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionFile = "e01-04.xlsx"
        ShikenInfo(NumberOfExercise, QuestionNum).Question = "次の2つの操作を実行してください。"
        ' This exercise pairs a picture task, Skill "6", with a filter task, Skill "8". Blocks are
        ' not grouped by skill, so a block's position tells nothing about its Skill values.
        ShikenInfo(NumberOfExercise, QuestionNum).SetsumonCount = 2

        '設問1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Question = "１．　画像の色を「オリーブ、アクセント3（濃）」に変更します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Skill = "6"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Point1 = 1

        '設問2
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Question = "２．　オートフィルターを使って、交通が「徒歩」で面積が「50㎡以上」のレコードだけを表示します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID2 = Nothing
        ' Skill "8" is used only three times: this task, the first task of e01-08 and the first
        ' task of e01-19. Only "7" is used as rarely.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Skill = "8"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).SyouTask = 1
        ' The Point1 total reaches 8 at this line, the end of the fourth two-task exercise.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Point1 = 1

        QuestionNum = QuestionNum + 1
        ' Task 2 of this exercise stores an expected file named after this workbook's base name.
        ' Renaming this file means updating the path in AfterPara2 as well.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionFile = "e01-05.xlsx"
        ShikenInfo(NumberOfExercise, QuestionNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(NumberOfExercise, QuestionNum).SetsumonCount = 2

        '設問1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Question = "１．　セルD3のデータを基に、セル範囲E3:I3に「2月」から「6月」までを連続して入力します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID2 = Nothing
        ' Skill "2" is used by four tasks: the first task here and in e01-06, and the second task
        ' of e01-13 and e01-14.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Skill = "2"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).SyouTask = 1
        ' Task 1 of e01-05 writes no AfterQuestion or AfterPara field. In this exercise only task
        ' 2 gets those fields, so each QuestionInfo entry carries its own steps.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Point1 = 1

        '設問2
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Question = "２．　ファイルの種類を以前のバージョンのExcelと互換性がある形式に変更します（注意：指示された設定を除いて、既定の設定をそのまま使用します）。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID2 = Nothing
        ' Skill "7" is used three times, and each time on a second task: here, in e01-07 and in
        ' e01-11.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Skill = "7"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).SyouTask = 1
        ' This task gets Point1 1, the same as the tasks without any AfterQuestion step, so those
        ' steps do not change the value Point1 takes in this data.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Point1 = 1
        ' For check 113 the path goes in AfterPara2 and AfterPara1 holds the string "1". Check 115
        ' on e01-11 takes its path in AfterPara1 instead. Which slot carries what depends on the
        ' check number, so copy the pattern from an entry with the same AfterQuestion value, not
        ' from a neighbouring entry.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).AfterQuestion = AfterQuestion.CloseDelFile
        ' AfterPara1 is written before AfterPara2 here, but neither assignment reads the other, so
        ' their order within the block can change. Only this task and the second task of e01-11
        ' write AfterPara1: here it is a one-character string, there a full path.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).AfterPara1 = "1"
        ' AfterPara2 is built when this Sub runs, so the stored path is fixed at fill time. If
        ' what GetFolderPath(5) returns changes later, this entry keeps the old path until
        ' SetQuestion1 runs again. The name keeps the workbook's base name e01-05 and only swaps
        ' the extension to .xls, the older format the task text asks for.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).AfterPara2 = GetFolderPath(5) & "\e01-05.xls"

        ' QuestionNum goes from 4 to 5, so e01-06 is entry (0, 5). The Point1 total before this
        ' block is 10.
        QuestionNum = QuestionNum + 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionFile = "e01-06.xlsx"
        ShikenInfo(NumberOfExercise, QuestionNum).Question = "次の2つの操作を実行してください。"
        ' Like most exercises, e01-06 writes no BeforeQuestion, AfterQuestion or AfterPara field.
        ' Only e01-02, e01-05, e01-11 and e01-18 write any of them.
        ShikenInfo(NumberOfExercise, QuestionNum).SetsumonCount = 2

        '設問1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Question = "１．　ワークシート「年間」のセル範囲A19:F24をコピーし、ワークシート「店舗別」のセルA19を基準に貼り付けます。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Skill = "2"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Point1 = 1

        '設問2
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Question = "２．　グラフシート「Graph1」のグラフをワークシート「店舗別」に移動し、表の右側に配置します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID2 = Nothing
        ' This exercise gives its tasks different Skill values, "2" for copying cells between
        ' worksheets and "6" for moving the chart. Each task keeps its own value.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Skill = "6"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Point1 = 1

        ' After this increment e01-07 lands at index 6.
        QuestionNum = QuestionNum + 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionFile = "e01-07.xlsx"
        ShikenInfo(NumberOfExercise, QuestionNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(NumberOfExercise, QuestionNum).SetsumonCount = 2

        '設問1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Question = "１．　セルB6のコメントの「大森」を「川崎」に変更します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Skill = "1"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Point1 = 1

        '設問2
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Question = "２．　フッターの右側に、ブックを開くたびに更新される日付が印刷されるようにします。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Skill = "7"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Point1 = 1

        ' Index 7 for e01-08. The Point1 total before it is 14.
        QuestionNum = QuestionNum + 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionFile = "e01-08.xlsx"
        ShikenInfo(NumberOfExercise, QuestionNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(NumberOfExercise, QuestionNum).SetsumonCount = 2

        '設問1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Question = "１．　セル範囲D4:I21に、条件付き書式のデータバーのグラデーションの「紫のデータバー」を適用します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Skill = "8"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Point1 = 1

        '設問2
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Question = "２．　シート見出しに「紫、アクセント4」の色を付けます。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Skill = "4"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Point1 = 1

        ' QuestionNum becomes 8 for e01-09. The Point1 total before it is 16.
        QuestionNum = QuestionNum + 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionFile = "e01-09.xlsx"
        ShikenInfo(NumberOfExercise, QuestionNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(NumberOfExercise, QuestionNum).SetsumonCount = 2

        '設問1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Question = "１．　セルB8の日付を「平成○○年○○月○○日」という形式で表示します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID2 = Nothing
        ' Skill "3" is the second most used value, with seven tasks: e01-09 task 1, e01-10 task 2,
        ' both tasks of e01-12, e01-15 task 1, e01-18 task 1 and e01-19 task 2.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Skill = "3"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Point1 = 1

        '設問2
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Question = "２．　タイトルの図形を「星とリボン」の「横巻き」に変更し、文字が1行に表示されるように横幅を調整します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Skill = "6"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Point1 = 1

        ' Index 9 for e01-10, the tenth of twenty entries. The Point1 total before this block is
        ' 18.
        QuestionNum = QuestionNum + 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionFile = "e01-10.xlsx"
        ShikenInfo(NumberOfExercise, QuestionNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(NumberOfExercise, QuestionNum).SetsumonCount = 2

        '設問1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Question = "１．　関数を使用して、店別合計とプラン別合計を求めます。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Skill = "5"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Point1 = 1

        '設問2
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Question = "２．　セル範囲A1:E1を結合して、タイトルの文字を中央に配置します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Skill = "3"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Point1 = 1

        ' e01-11 takes index 10 after this increment. The Point1 total before it is 20.
        QuestionNum = QuestionNum + 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionFile = "e01-11.xlsx"
        ShikenInfo(NumberOfExercise, QuestionNum).Question = "次の2つの操作を実行してください。"
        ' Task 2 of e01-11 saves to a file name of its own, not the workbook's base name. Unlike
        ' e01-05, renaming this QuestionFile does not require changing the stored path.
        ShikenInfo(NumberOfExercise, QuestionNum).SetsumonCount = 2

        '設問1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Question = "１．　ワークシート「Sheet1」の名前を「受講料」に変更します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Skill = "4"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Point1 = 1

        '設問2
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Question = "２．　［ドキュメント］フォルダーにワークシートを「レッスン紹介」という名前で、XPS文書として保存します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Skill = "7"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Point1 = 1
        ' Check 115 reads its path from AfterPara1 alone. The folder, the file name and the .xps
        ' extension must match what the task text tells the user to save, or the stored path and
        ' the saved file will differ.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).AfterQuestion = AfterQuestion.CloseDelPdfXps
        ' The literal starts with a backslash, so the joined path has a single separator only if
        ' GetFolderPath(5) returns a folder without a trailing one. A value ending in a backslash
        ' would give a doubled separator here and in e01-05's AfterPara2, which uses the same
        ' call.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).AfterPara1 = GetFolderPath(5) & "\レッスン紹介.xps"

        ' Index 11 for e01-12. The Point1 total is 22 at the end of e01-11.
        QuestionNum = QuestionNum + 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionFile = "e01-12.xlsx"
        ShikenInfo(NumberOfExercise, QuestionNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(NumberOfExercise, QuestionNum).SetsumonCount = 2

        '設問1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Question = "１．　セル範囲A9:J9のセルのスタイルを「見出し2」に変更します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Skill = "3"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Point1 = 1

        '設問2
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Question = "２．　ワークシートの印刷の向きを「横」に変更し、ページの水平方向の中央に印刷する設定にします。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID2 = Nothing
        ' Both tasks of e01-12 carry Skill "3". Besides e01-01, e01-16 and e01-20, it is the only
        ' exercise whose two tasks share one value.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Skill = "3"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Point1 = 1

        ' Index 12 for e01-13. The Point1 total before it is 24.
        QuestionNum = QuestionNum + 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionFile = "e01-13.xlsx"
        ShikenInfo(NumberOfExercise, QuestionNum).Question = "次の2つの操作を実行してください。"
        ' Both tasks of e01-13 work on the formula entered in C4. Like e01-16, it is a block where
        ' task 2 acts on what task 1 creates.
        ShikenInfo(NumberOfExercise, QuestionNum).SetsumonCount = 2

        '設問1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Question = "１．　セルB4の定価とセルE4の掛け率から、値引後金額を求める数式をセルC4に入力します。" & vbCrLf & _
                "　　　その際、数式をセル範囲C5:C8にコピーしても正しい結果が求められるようにセル参照を指定します。"
        ' The task text above is joined with vbCrLf, so it shows on two lines. The second line
        ' begins with full-width spaces so it sits under the text of the first.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID2 = Nothing
        ' The vbCrLf sits inside one Question string, so the two displayed lines are still one
        ' task. It adds no QuestionInfo entry, and SetsumonCount stays 2.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Skill = "5"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Point1 = 1

        '設問2
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Question = "２．　セルC4の数式を、セル範囲C5:C8にコピーします。"
        ' The task above copies the formula that task 1 enters in C4, so it relies on task 1 being
        ' done first. Keep the two tasks in this order.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID2 = Nothing
        ' Though task 2 depends on task 1, it has its own Skill, "2" against "5". Only the order
        ' of the two tasks ties them together, not any shared field.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Skill = "2"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Point1 = 1

        ' Index 13 for e01-14.
        QuestionNum = QuestionNum + 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionFile = "e01-14.xlsx"
        ShikenInfo(NumberOfExercise, QuestionNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(NumberOfExercise, QuestionNum).SetsumonCount = 2

        '設問1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Question = "１．　「地区別集計」という名前で登録されている範囲に、「オレンジ、アクセント6、白+基本色60％」の塗りつぶしの色を付けます。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Skill = "1"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Point1 = 1

        '設問2
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Question = "２．　セルG34の文字列「店舗マップ」に、Webページ「http://www.abcd.com/map」へのハイパーリンクを設定します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID2 = Nothing
        ' The second task's text contains a web address. It is stored as plain text inside the
        ' Question string and is not used by any other line of this Sub.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Skill = "2"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Point1 = 1

        ' Index 14 for e01-15. The Point1 total before it is 28.
        QuestionNum = QuestionNum + 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionFile = "e01-15.xlsx"
        ShikenInfo(NumberOfExercise, QuestionNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(NumberOfExercise, QuestionNum).SetsumonCount = 2

        '設問1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Question = "１．　3行目がタイトル行として繰り返し印刷されるように設定します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Skill = "3"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Point1 = 1

        '設問2
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Question = "２．　ブックをページレイアウトビューで表示します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Skill = "4"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Point1 = 1

        ' Index 15 for e01-16, the last two-task exercise before the single-task one.
        QuestionNum = QuestionNum + 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionFile = "e01-16.xlsx"
        ShikenInfo(NumberOfExercise, QuestionNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(NumberOfExercise, QuestionNum).SetsumonCount = 2

        '設問1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Question = "１．　ワークシートに「集合関係」の「基本ベン図」のSmartArtグラフィックを挿入して、中央上側の図形に「クッキング」、右側の図形に「ブレッド」、左側の図形に「製菓」と入力します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID2 = Nothing
        ' Both tasks of e01-16 use Skill "6", which brings that value to its final count of 8.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Skill = "6"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Point1 = 1

        '設問2
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Question = "２．　SmartArtグラフィックを表の下に移動し、SmartArtグラフィックの色を「カラフル-アクセント5から6」に変更します。"
        ' The task above moves and recolours the SmartArt graphic that task 1 inserts, so it only
        ' makes sense after task 1. Keep the two tasks in this order.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Skill = "6"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).SyouTask = 1
        ' The Point1 total is 32 here: sixteen exercises times two tasks.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Point1 = 1

        ' e01-17 takes index 16 after this increment.
        QuestionNum = QuestionNum + 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionFile = "e01-17.xlsx"
        ' Single-task exercise: the header states no count and SetsumonCount is 1, so only
        ' QuestionInfo(0) is written. QuestionInfo(1) of this entry is left as it was.
        ShikenInfo(NumberOfExercise, QuestionNum).Question = "次の操作を実行してください。"
        ' Any code that walks the tasks of this entry has to stop at SetsumonCount.
        ' QuestionInfo(1) is not rewritten here and may still hold data from an earlier fill.
        ShikenInfo(NumberOfExercise, QuestionNum).SetsumonCount = 1

        ' VB string literals have no escape sequences, so \0 and \600 are stored as a backslash
        ' followed by digits, not as control characters.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Question = "１．　セルD9に、セルD7が１万円以上の場合は\0、1万円未満の場合は\600と表示される数式を入力します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Skill = "5"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).SyouTask = 1
        ' This exercise adds only 1 to the Point1 total, taking it from 32 to 33. From here each
        ' exercise adds 2 again, so the total goes to 35, 37 and then 39.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Point1 = 1

        ' Index 17 for e01-18. The single-task exercise still used exactly one index, so the rule
        ' of one increment per exercise is unchanged by it.
        QuestionNum = QuestionNum + 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionFile = "e01-18.xlsx"
        ShikenInfo(NumberOfExercise, QuestionNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(NumberOfExercise, QuestionNum).SetsumonCount = 2

        '設問1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Question = "１．　ワークシートの内容が1ページに収まって印刷されるように、拡大縮小の設定をします。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Skill = "3"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Point1 = 1

        '設問2
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Question = "２．　5分ごとに自動回復用データが保存されるように設定を変更します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID2 = Nothing
        ' Skill "1" is used by four tasks: task 2 of e01-02, task 1 of e01-07 and e01-14, and this
        ' one.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Skill = "1"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Point1 = 1
        ' The before and after numbers are chosen separately, and neither is derived from the
        ' other: 116 before and 121 after here, 123 before and 122 after on e01-02.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).BeforeQuestion = BeforeQuestion.SaveAutoRecover
        ' This is the last BeforeQuestion or AfterQuestion write in the Sub. From e01-19 on, tasks
        ' write only Question, the Keyword and ContextID fields, Skill, Rank, SyouTask and Point1.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).AfterQuestion = AfterQuestion.RestoreAutoRecover

        ' Index 18 for e01-19. The Point1 total before it is 35.
        QuestionNum = QuestionNum + 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionFile = "e01-19.xlsx"
        ShikenInfo(NumberOfExercise, QuestionNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(NumberOfExercise, QuestionNum).SetsumonCount = 2

        '設問1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Question = "１．　名簿のデータを、「フリガナ」のあいうえお順で並べ替えます。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID2 = Nothing
        ' This is the third and last Skill "8" task of the set.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Skill = "8"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Point1 = 1

        '設問2
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Question = "２．　E列を再表示します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Skill = "3"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Point1 = 1

        ' QuestionNum reaches 19 here. That is its final value and the upper index the summary
        ' requires.
        QuestionNum = QuestionNum + 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionFile = "e01-20.xlsx"
        ShikenInfo(NumberOfExercise, QuestionNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(NumberOfExercise, QuestionNum).SetsumonCount = 2

        '設問1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Question = "１．　セルE4に、セルC4の値が表示される数式を入力します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).ContextID2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Skill = "5"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(0).Point1 = 1

        '設問2
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Question = "２．　セルE5に差引残高を求める数式を入力します。その際、数式をセル範囲E6:E9にコピーしても正しい結果が求められるようにセル参照を指定します。"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID1 = Nothing
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).ContextID2 = Nothing
        ' Both tasks of e01-20 carry Skill "5", giving that value its fifth and sixth uses.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Skill = "5"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).SyouTask = 1
        ' After this write the Point1 total is 39 and QuestionNum stays at 19. The Sub writes
        ' nothing at index 20 or higher and nothing in any row other than 0.
        ShikenInfo(NumberOfExercise, QuestionNum).QuestionInfo(1).Point1 = 1

    End Sub

End Module
