''' <summary>
''' Fills row 3 of the shared ShikenInfo table with twenty exercise entries, one for each workbook
''' from e04-01.xlsx to e04-20.xlsx, using a single straight-line Sub with no branches or loops.
''' SetQuestion4 moves the column index j from 0 to 19. For each entry it writes the workbook name,
''' the lead instruction, SetsumonCount and one QuestionInfo record per sub-task. A few sub-tasks
''' also get BeforeQuestion/AfterQuestion hooks with path parameters, which pair a preparation step
''' with a cleanup step on the same file. ShikenInfo, SourceDir and GetFolderPath are used here but
''' not created, so they must be ready before the call.
''' </summary>
Module Question4

    ''' <summary>
    ''' Writes only into ShikenInfo(3, 0) through ShikenInfo(3, 19). A repeat call rewrites the same
    ''' slots with the same literals, but it reads SourceDir and GetFolderPath(5) again each time.
    ''' ShikenInfo must already be sized so that index (3, 19) exists, and each entry's QuestionInfo
    ''' array must exist with at least two elements. Otherwise the first bad access throws, and the
    ''' entries after it are left unwritten. Any field that an entry does not assign keeps the value
    ''' it already held, such as the hook fields on most records.
    ''' </summary>
    Public Sub SetQuestion4()
        Dim i As Short
        Dim j As Short

        ' i stays 3 for the whole Sub, so every entry lands in the same row. j is the slot within
        ' that row and is advanced by one before each new workbook, which puts e04-20.xlsx at j =
        ' 19. Inserting or removing a block shifts every later slot, so the file suffix and j fall
        ' out of step. Today the suffix is always j + 1, so e04-10.xlsx sits at j = 9.
        i = 3
        j = 0
        ' Every entry follows the same order: workbook name, lead instruction, SetsumonCount, then
        ' one QuestionInfo record per sub-task, each with the same eight fields.
        ShikenInfo(i, j).QuestionFile = "e04-01.xlsx"
        ShikenInfo(i, j).Question = "次の2つの操作を実行してください。"
        ' SetsumonCount equals the number of QuestionInfo records written below, here indexes 0
        ' and 1. The number in the lead text agrees with it. Keep all three in step when adding or
        ' removing a sub-task.
        ShikenInfo(i, j).SetsumonCount = 2
        ' The full-width numbering prefix is part of the literal, and nothing in this Sub ties it
        ' to the QuestionInfo index. Reordering records therefore means editing the text as well.
        ShikenInfo(i, j).QuestionInfo(0).Question = "１．　ワークシート「前期」の右側に、新しいワークシートを追加します。 "
        ' In every sub-task of this Sub, Keyword1 and Keyword2 are Nothing and ContextID1 and
        ' ContextID2 are 0.
        ShikenInfo(i, j).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(0).ContextID2 = 0
        ' Skill is stored as a digit string, and across this Sub its values run from "1" to "8".
        ' Rank is always "A", SyouTask is always 1 and Point1 is always 1.
        ShikenInfo(i, j).QuestionInfo(0).Skill = "4"
        ShikenInfo(i, j).QuestionInfo(0).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(0).Point1 = 1
        ' This sub-task moves cells into the worksheet that sub-task 1 adds, so the two records
        ' depend on being done in index order.
        ShikenInfo(i, j).QuestionInfo(1).Question = "２．　ワークシート「前期」のセル範囲A13:F18を追加したワークシートのセル範囲A6:F11に移動します。"
        ShikenInfo(i, j).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(1).Skill = "2"
        ShikenInfo(i, j).QuestionInfo(1).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(1).Point1 = 1

        ' The second workbook is the first entry in this Sub to attach Before/After hooks, and it
        ' does so on both of its sub-tasks.
        j += 1
        ShikenInfo(i, j).QuestionFile = "e04-02.xlsx"
        ShikenInfo(i, j).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i, j).SetsumonCount = 2
        ShikenInfo(i, j).QuestionInfo(0).Question = "１．　クイックアクセスツールバーに［検索と選択］ボタンを追加します。"
        ShikenInfo(i, j).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(0).Skill = "1"
        ShikenInfo(i, j).QuestionInfo(0).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(0).Point1 = 1
        ' The save and restore hooks form a pair on the same record. No BeforePara or AfterPara
        ' field is set for this record, so those fields keep their earlier values.
        ShikenInfo(i, j).QuestionInfo(0).BeforeQuestion = BeforeQuestion.SaveOfficeUIFile
        ShikenInfo(i, j).QuestionInfo(0).AfterQuestion = AfterQuestion.RestoreOfficeUIFile
        ' The lead text says another workbook is already open beneath the exercise workbook. The
        ' CopyOpenFile hook on this record names that same file.
        ShikenInfo(i, j).QuestionInfo(1).Question = "２．　問題のブックの下には、ブック「パソコン講座」があらかじめ開かれています。この2つのブックを左右に並べて表示します。左右の表示位置は問いません 。"
        ShikenInfo(i, j).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(1).Skill = "4"
        ShikenInfo(i, j).QuestionInfo(1).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(1).Point1 = 1
        ' BeforePara1 is built from SourceDir and BeforePara2 from GetFolderPath(5), each followed
        ' by the same file name. Renaming the file means changing both strings.
        ShikenInfo(i, j).QuestionInfo(1).BeforeQuestion = BeforeQuestion.CopyOpenFile
        ' SourceDir is read when this line runs, so it must hold its final value before
        ' SetQuestion4 is called. The file name is joined to it with a literal backslash.
        ShikenInfo(i, j).QuestionInfo(1).BeforePara1 = SourceDir + "\パソコン講座.xlsx"
        ' Every destination path in this Sub uses argument 5, so all prepared files and their
        ' cleanup paths share one folder.
        ShikenInfo(i, j).QuestionInfo(1).BeforePara2 = GetFolderPath(5) + "\パソコン講座.xlsx"
        ShikenInfo(i, j).QuestionInfo(1).AfterQuestion = AfterQuestion.CloseDelFile
        ' AfterPara1 is the string "1" on every CloseDelFile and CloseDelWordFile hook in this
        ' Sub.
        ShikenInfo(i, j).QuestionInfo(1).AfterPara1 = "1"
        ' AfterPara2 copies BeforePara2 instead of rebuilding it, so the cleanup always names the
        ' exact file the preparation step used. This read only works because BeforePara2 is
        ' assigned first.
        ShikenInfo(i, j).QuestionInfo(1).AfterPara2 = ShikenInfo(i, j).QuestionInfo(1).BeforePara2

        ' This entry sets no hook fields, so both records keep whatever hook values they already
        ' held.
        j += 1
        ShikenInfo(i, j).QuestionFile = "e04-03.xlsx"
        ShikenInfo(i, j).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i, j).SetsumonCount = 2
        ' Sub-task 1 sorts by font colour and sub-task 2 adds sparklines. Each acts on the
        ' exercise workbook without a preparation step.
        ShikenInfo(i, j).QuestionInfo(0).Question = "１．　「地区」の列のフォントの色が赤色のレコードが表の上にくるように並べ替えます。"
        ShikenInfo(i, j).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(0).Skill = "8"
        ShikenInfo(i, j).QuestionInfo(0).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(0).Point1 = 1
        ShikenInfo(i, j).QuestionInfo(1).Question = "２．　セル範囲J4:J21に、1月から6月の売上を表すスパークラインの縦棒グラフを作成します。"
        ShikenInfo(i, j).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(1).Skill = "6"
        ShikenInfo(i, j).QuestionInfo(1).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(1).Point1 = 1

        ' This entry sets no hook fields, like the one before it.
        j += 1
        ShikenInfo(i, j).QuestionFile = "e04-04.xlsx"
        ShikenInfo(i, j).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i, j).SetsumonCount = 2
        ' The question names both the old and the new range name, and the range is C4:C7, four
        ' cells in one column.
        ShikenInfo(i, j).QuestionInfo(0).Question = "１．　セル範囲C4:C7に定義されている「料理」という名前を「クッキング」に変更します 。"
        ShikenInfo(i, j).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(0).Skill = "5"
        ShikenInfo(i, j).QuestionInfo(0).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(0).Point1 = 1
        ' Merging A1:C1 joins three cells of row 1. The text asks that the string's alignment stay
        ' as it was.
        ShikenInfo(i, j).QuestionInfo(1).Question = "２．　セル範囲A1:C1を横方向に結合します。ただし、文字列の位置は変更しません。"
        ShikenInfo(i, j).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(1).Skill = "3"
        ShikenInfo(i, j).QuestionInfo(1).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(1).Point1 = 1

        ' This is the only single-task entry in this Sub. SetsumonCount is 1, the lead text drops
        ' the count, and only QuestionInfo(0) is written, so QuestionInfo(1) is left untouched.
        j += 1
        ShikenInfo(i, j).QuestionFile = "e04-05.xlsx"
        ShikenInfo(i, j).Question = "次の操作を実行してください。"
        ShikenInfo(i, j).SetsumonCount = 1
        ' Two separate column pairs are hidden, B to C and E to F, which leaves column D visible
        ' between them.
        ShikenInfo(i, j).QuestionInfo(0).Question = "１．　B列～C列とE列～F列を非表示にします。"
        ShikenInfo(i, j).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(0).Skill = "3"
        ShikenInfo(i, j).QuestionInfo(0).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(0).Point1 = 1

        ' This entry sets no hook fields.
        j += 1
        ShikenInfo(i, j).QuestionFile = "e04-06.xlsx"
        ShikenInfo(i, j).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i, j).SetsumonCount = 2
        ShikenInfo(i, j).QuestionInfo(0).Question = "１．　ワークシート内からすべての条件付き書式を削除します。"
        ShikenInfo(i, j).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(0).Skill = "8"
        ShikenInfo(i, j).QuestionInfo(0).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(0).Point1 = 1
        ' Skill "3" is also used for the other header and page-setup tasks in this Sub, such as
        ' header size, print titles and margins.
        ShikenInfo(i, j).QuestionInfo(1).Question = "２．　設定されているヘッダーを奇数ページのみに印刷するように設定します。"
        ShikenInfo(i, j).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(1).Skill = "3"
        ShikenInfo(i, j).QuestionInfo(1).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(1).Point1 = 1

        ' Sub-task 2 links to the worksheet that sub-task 1 unhides, so the order of the records
        ' carries meaning.
        j += 1
        ShikenInfo(i, j).QuestionFile = "e04-07.xlsx"
        ShikenInfo(i, j).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i, j).SetsumonCount = 2
        ShikenInfo(i, j).QuestionInfo(0).Question = "１．　非表示になっているワークシート「お好みギフト」を再表示します。"
        ShikenInfo(i, j).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(0).Skill = "4"
        ShikenInfo(i, j).QuestionInfo(0).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(0).Point1 = 1
        ShikenInfo(i, j).QuestionInfo(1).Question = "２．　ワークシート「注文書」のセルH3に設定されているハイパーリンクのリンク先を、ワークシート「お好みギフト」のセルA1に変更します。 "
        ShikenInfo(i, j).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(1).Skill = "2"
        ShikenInfo(i, j).QuestionInfo(1).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(1).Point1 = 1

        ' The hooks are attached only to QuestionInfo(0), although sub-task 2 also works with the
        ' workbook that those hooks name.
        j += 1
        ShikenInfo(i, j).QuestionFile = "e04-08.xlsx"
        ShikenInfo(i, j).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i, j).SetsumonCount = 2
        ShikenInfo(i, j).QuestionInfo(0).Question = "１．　ワークシート「集計」をブック「店舗別売上」にコピーします（注意：ブック「店舗別売上」は、あらかじめ開かれています）。  "
        ShikenInfo(i, j).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(0).Skill = "4"
        ShikenInfo(i, j).QuestionInfo(0).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(0).Point1 = 1
        ' This uses the same copy-and-open pattern as e04-02: BeforePara1 points under SourceDir,
        ' BeforePara2 under GetFolderPath(5), and the file name is identical in both.
        ShikenInfo(i, j).QuestionInfo(0).BeforeQuestion = BeforeQuestion.CopyOpenFile
        ShikenInfo(i, j).QuestionInfo(0).BeforePara1 = SourceDir + "\店舗別売上.xlsx"
        ShikenInfo(i, j).QuestionInfo(0).BeforePara2 = GetFolderPath(5) + "\店舗別売上.xlsx"
        ShikenInfo(i, j).QuestionInfo(0).AfterQuestion = AfterQuestion.CloseDelFile
        ShikenInfo(i, j).QuestionInfo(0).AfterPara1 = "1"
        ' Unlike e04-02, AfterPara2 is rebuilt from the same expression instead of being copied
        ' from BeforePara2. Any change to the file name or folder argument must be made on both
        ' lines.
        ShikenInfo(i, j).QuestionInfo(0).AfterPara2 = GetFolderPath(5) + "\店舗別売上.xlsx"

        ' Range C10:F10 covers four cells in one row, and B6:E6 also covers four cells in one row,
        ' so the source and target shapes match for the paste-link.
        ShikenInfo(i, j).QuestionInfo(1).Question = "２．　ブック「店舗別売上」のワークシート「売上」のセル範囲C10:F10をワークシート「集計」のセル範囲B6:E6にリンク貼り付けします。"
        ShikenInfo(i, j).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(1).Skill = "2"
        ShikenInfo(i, j).QuestionInfo(1).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(1).Point1 = 1

        ' This entry sets no hook fields.
        j += 1
        ShikenInfo(i, j).QuestionFile = "e04-09.xlsx"
        ShikenInfo(i, j).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i, j).SetsumonCount = 2
        ShikenInfo(i, j).QuestionInfo(0).Question = "１．　ブックを標準ビューで表示します。"
        ShikenInfo(i, j).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(0).Skill = "4"
        ShikenInfo(i, j).QuestionInfo(0).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(0).Point1 = 1
        ' Columns A to C are three columns to repeat on every printed page.
        ShikenInfo(i, j).QuestionInfo(1).Question = "２．　A列～C列がタイトル列として繰り返し印刷されるように設定します。"
        ShikenInfo(i, j).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(1).Skill = "3"
        ShikenInfo(i, j).QuestionInfo(1).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(1).Point1 = 1

        ' This entry sets no hook fields.
        j += 1
        ShikenInfo(i, j).QuestionFile = "e04-10.xlsx"
        ShikenInfo(i, j).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i, j).SetsumonCount = 2
        ShikenInfo(i, j).QuestionInfo(0).Question = "１．　画像のアート効果を「白黒コピー」に変更します。"
        ShikenInfo(i, j).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(0).Skill = "6"
        ShikenInfo(i, j).QuestionInfo(0).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(0).Point1 = 1
        ' The text gives the fill colour's position in the palette, "bottom row, fourth from the
        ' left", and a threshold of 30 or more on the monthly average.
        ShikenInfo(i, j).QuestionInfo(1).Question = "２．　条件付き書式で独自のルールを作成して、「月平均」の値が30以上のセルに黄色の塗りつぶし（一覧の一番下、左から4番目）の書式を適用します。 "
        ShikenInfo(i, j).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(1).Skill = "8"
        ShikenInfo(i, j).QuestionInfo(1).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(1).Point1 = 1

        ' This entry sets no hook fields.
        j += 1
        ShikenInfo(i, j).QuestionFile = "e04-11.xlsx"
        ShikenInfo(i, j).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i, j).SetsumonCount = 2
        ' The validation source D8:E8 is one row of two columns. The target D9:E22 has the same
        ' two columns and runs 14 rows, from 9 to 22.
        ShikenInfo(i, j).QuestionInfo(0).Question = "１．　セル範囲D8:E8に設定されている入力規則をセル範囲D9:E22にコピーします。"
        ShikenInfo(i, j).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(0).Skill = "2"
        ShikenInfo(i, j).QuestionInfo(0).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(0).Point1 = 1
        ShikenInfo(i, j).QuestionInfo(1).Question = "２．　ヘッダーのサイズを2cmに変更します。"
        ShikenInfo(i, j).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(1).Skill = "3"
        ShikenInfo(i, j).QuestionInfo(1).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(1).Point1 = 1

        ' This entry sets no hook fields.
        j += 1
        ShikenInfo(i, j).QuestionFile = "e04-12.xlsx"
        ShikenInfo(i, j).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i, j).SetsumonCount = 2
        ShikenInfo(i, j).QuestionInfo(0).Question = "１．　ワークシート内からすべてのコメントを削除します。 "
        ShikenInfo(i, j).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(0).Skill = "7"
        ShikenInfo(i, j).QuestionInfo(0).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(0).Point1 = 1
        ' B7:D10 is 3 columns (B to D) by 4 rows (7 to 10). Swapping rows and columns gives 4
        ' columns by 3 rows, which is exactly B14:E16: B to E is 4 columns and 14 to 16 is 3 rows.
        ShikenInfo(i, j).QuestionInfo(1).Question = "２．　セル範囲B7:D10をコピーして、セル範囲B14:E16に行と列を入れ替えて貼り付けます。"
        ShikenInfo(i, j).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(1).Skill = "2"
        ShikenInfo(i, j).QuestionInfo(1).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(1).Point1 = 1

        ' Sub-task 2 saves a custom view that is meant to capture the split made in sub-task 1, so
        ' the records depend on index order.
        j += 1
        ShikenInfo(i, j).QuestionFile = "e04-13.xlsx"
        ShikenInfo(i, j).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i, j).SetsumonCount = 2
        ' The split falls between rows 9 and 10, so the upper pane shows rows 1 to 9 and the lower
        ' pane starts at row 10.
        ShikenInfo(i, j).QuestionInfo(0).Question = "１．　ウィンドウを水平方向に分割して、上のウィンドウには1～9行目、下のウィンドウには10行目から表示されるようにします。 "
        ShikenInfo(i, j).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(0).Skill = "4"
        ShikenInfo(i, j).QuestionInfo(0).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(0).Point1 = 1
        ShikenInfo(i, j).QuestionInfo(1).Question = "２．　現在のワークシートの設定をユーザー設定ビューとして「画面分割」という名前で保存します。"
        ShikenInfo(i, j).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(1).Skill = "4"
        ShikenInfo(i, j).QuestionInfo(1).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(1).Point1 = 1

        ' This entry sets no hook fields.
        j += 1
        ShikenInfo(i, j).QuestionFile = "e04-14.xlsx"
        ShikenInfo(i, j).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i, j).SetsumonCount = 2
        ' The source B6:G6 is six cells in row 6, one per sparkline point. The sparkline goes in
        ' H6, the next column to the right.
        ShikenInfo(i, j).QuestionInfo(0).Question = "１．　セルH6にセル範囲B6:G6をもとにしてスパークラインの勝敗グラフを作成します。"
        ShikenInfo(i, j).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(0).Skill = "6"
        ShikenInfo(i, j).QuestionInfo(0).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(0).Point1 = 1
        ShikenInfo(i, j).QuestionInfo(1).Question = "２．　ワークシートの左右の余白を3cmに設定します。"
        ShikenInfo(i, j).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(1).Skill = "3"
        ShikenInfo(i, j).QuestionInfo(1).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(1).Point1 = 1

        ' Only QuestionInfo(0) gets hooks here.
        j += 1
        ShikenInfo(i, j).QuestionFile = "e04-15.xlsx"
        ShikenInfo(i, j).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i, j).SetsumonCount = 2
        ShikenInfo(i, j).QuestionInfo(0).Question = "１．　セルF4に設定されているコメントを常に表示します。"
        ShikenInfo(i, j).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(0).Skill = "7"
        ShikenInfo(i, j).QuestionInfo(0).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(0).Point1 = 1
        ' The comment-indicator hooks form a pair with no parameter fields set, so the BeforePara
        ' and AfterPara values stay as previously held.
        ShikenInfo(i, j).QuestionInfo(0).BeforeQuestion = BeforeQuestion.DisplayCommentIndicatorOnly
        ShikenInfo(i, j).QuestionInfo(0).AfterQuestion = AfterQuestion.RestoreCommentIndicator
        ShikenInfo(i, j).QuestionInfo(1).Question = "２．　セルF5に、価格から会員値引額を引いた値に数量を掛けて売上金額を計算する数式を入力します。" + vbNewLine + "　　　その際、数式をセル範囲F6:F10にコピーしても正しい結果が求められるようにセル参照を指定します。"
        ShikenInfo(i, j).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(1).Skill = "5"
        ShikenInfo(i, j).QuestionInfo(1).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(1).Point1 = 1

        ' This entry sets no hook fields.
        j += 1
        ShikenInfo(i, j).QuestionFile = "e04-16.xlsx"
        ShikenInfo(i, j).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i, j).SetsumonCount = 2
        ' The palette position is given the same way as in e04-10, here fifth from the left in the
        ' bottom row, and the fill applies to whole rows where the years value is 5 or less.
        ShikenInfo(i, j).QuestionInfo(0).Question = "１．　条件付き書式で数式を入力して、「年数」の値が5以下の行全体に薄い緑（一覧の一番下、左から5番目）の塗りつぶしの書式を適用します。 "
        ShikenInfo(i, j).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(0).Skill = "8"
        ShikenInfo(i, j).QuestionInfo(0).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(0).Point1 = 1
        ShikenInfo(i, j).QuestionInfo(1).Question = "２．　画像を左右反転にします。"
        ShikenInfo(i, j).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(1).Skill = "6"
        ShikenInfo(i, j).QuestionInfo(1).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(1).Point1 = 1

        ' Only QuestionInfo(1) gets hooks, for a Word document rather than a workbook.
        j += 1
        ShikenInfo(i, j).QuestionFile = "e04-17.xlsx"
        ShikenInfo(i, j).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i, j).SetsumonCount = 2
        ShikenInfo(i, j).QuestionInfo(0).Question = "１．　セルA14に設定されているハイパーリンクの設定を削除します。"
        ShikenInfo(i, j).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(0).Skill = "2"
        ShikenInfo(i, j).QuestionInfo(0).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(0).Point1 = 1
        ' The lead text says the Word document is already open. The CopyOpenWordFile hook below
        ' names the same .docx file.
        ShikenInfo(i, j).QuestionInfo(1).Question = "２．　セルA15にWord文書「ハーブティーの入れ方」をスクリーンショットとして挿入します（注意：Word文書「ハーブティーの入れ方」は、あらかじめ開かれています）。"
        ShikenInfo(i, j).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(1).Skill = "6"
        ShikenInfo(i, j).QuestionInfo(1).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(1).Point1 = 1
        ' This is the Word counterpart of CopyOpenFile. It uses the same parameter layout:
        ' BeforePara1 under SourceDir, BeforePara2 under GetFolderPath(5), with the same file
        ' name.
        ShikenInfo(i, j).QuestionInfo(1).BeforeQuestion = BeforeQuestion.CopyOpenWordFile
        ShikenInfo(i, j).QuestionInfo(1).BeforePara1 = SourceDir + "\ハーブティーの入れ方.docx"
        ShikenInfo(i, j).QuestionInfo(1).BeforePara2 = GetFolderPath(5) + "\ハーブティーの入れ方.docx"
        ShikenInfo(i, j).QuestionInfo(1).AfterQuestion = AfterQuestion.CloseDelWordFile
        ShikenInfo(i, j).QuestionInfo(1).AfterPara1 = "1"
        ' As in e04-08, this path repeats the BeforePara2 expression instead of copying it, so the
        ' file name appears twice in this record.
        ShikenInfo(i, j).QuestionInfo(1).AfterPara2 = GetFolderPath(5) + "\ハーブティーの入れ方.docx"

        ' This entry sets no hook fields.
        j += 1
        ShikenInfo(i, j).QuestionFile = "e04-18.xlsx"
        ShikenInfo(i, j).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i, j).SetsumonCount = 2
        ' G4 holds the formula that sub-task 2 copies to G5:G10, six more rows. The reference fix
        ' in sub-task 1 is what makes that copy give correct results.
        ShikenInfo(i, j).QuestionInfo(0).Question = "１．　セルG4には平均点が全体の平均点以上であれば「合格」、それ以外は何も表示しないという数式が入力されています。数式をセル範囲G5:G10にコピーしても正しい結果が求められるようにセル参照を修正します。"
        ShikenInfo(i, j).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(0).Skill = "5"
        ShikenInfo(i, j).QuestionInfo(0).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(0).Point1 = 1
        ' The copy must leave the target cells' formatting as it is, which ties this record to the
        ' same G4 and G5:G10 ranges as sub-task 1.
        ShikenInfo(i, j).QuestionInfo(1).Question = "２．　セルの書式を適用せずに、セルG4をセル範囲G5:G10にコピーします。"
        ShikenInfo(i, j).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(1).Skill = "2"
        ShikenInfo(i, j).QuestionInfo(1).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(1).Point1 = 1

        ' This entry sets no hook fields.
        j += 1
        ShikenInfo(i, j).QuestionFile = "e04-19.xlsx"
        ShikenInfo(i, j).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i, j).SetsumonCount = 2
        ShikenInfo(i, j).QuestionInfo(0).Question = "１．　ワークシート「商品説明」を非表示にします。"
        ShikenInfo(i, j).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(0).Skill = "4"
        ShikenInfo(i, j).QuestionInfo(0).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(0).Point1 = 1
        ' The icon set is applied to E4:E12, nine cells in one column of a different worksheet
        ' from the one hidden in sub-task 1.
        ShikenInfo(i, j).QuestionInfo(1).Question = "２．　ワークシート「商品別売上」のセル範囲E4:E12に、条件付き書式のアイコンセット「3つの信号（枠なし）」を適用します。"
        ShikenInfo(i, j).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(1).Skill = "8"
        ShikenInfo(i, j).QuestionInfo(1).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(1).Point1 = 1

        ' This is the last entry, written at j = 19. A 21st entry would need ShikenInfo's second
        ' dimension to reach index 20.
        j += 1
        ShikenInfo(i, j).QuestionFile = "e04-20.xlsx"
        ShikenInfo(i, j).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i, j).SetsumonCount = 2
        ShikenInfo(i, j).QuestionInfo(0).Question = "１．　画像をシャープネス50％に修整します。"
        ShikenInfo(i, j).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(0).Skill = "6"
        ShikenInfo(i, j).QuestionInfo(0).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(0).Point1 = 1
        ' Only row 10 is hidden, so unhiding it restores the continuous row sequence around it.
        ShikenInfo(i, j).QuestionInfo(1).Question = "２．　表示されていない10行目を再表示します。 "
        ShikenInfo(i, j).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i, j).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i, j).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i, j).QuestionInfo(1).Skill = "3"
        ShikenInfo(i, j).QuestionInfo(1).Rank = "A"
        ShikenInfo(i, j).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i, j).QuestionInfo(1).Point1 = 1

    End Sub
End Module
