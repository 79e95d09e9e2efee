''' <summary>
''' This module only fills in data and allocates nothing. ShikenInfo must already reach index (2,
''' 19), and each QuestionInfo must already hold at least two entries, or the first write to a
''' missing slot fails.
''' </summary>
Module Question3

    ''' <summary>
    ''' 設問情報を設定する: 第2回
    ''' </summary>
    Public Sub SetQuestion3()
        ' Every entry written here goes under the first index 2, this round's slot. Any other
        ' setup routine that also writes to index 2 would overwrite these values, and whichever
        ' runs last wins.
        Dim iYear As Short = 2
        ' iNum is the second index and runs from 0 to 19, one per task. It changes only at the
        ' increments between blocks. The file number is iNum + 1, so iNum 15 opens e03-16.xlsx.
        ' Inserting or removing a block moves every later task to a new index.
        Dim iNum As Short = 0
        ' Each block sets the workbook, the stem text, SetsumonCount, and then one QuestionInfo
        ' entry per step. SetsumonCount must equal the number of QuestionInfo entries filled, here
        ' 2, entries 0 and 1.
        ShikenInfo(iYear, iNum).QuestionFile = "e03-01.xlsx"
        ' The stem is the same literal in all eighteen two-step blocks. The two one-step blocks,
        ' at iNum 8 and 18, use the shorter stem without 「2つの」. No shared constant holds this
        ' wording, so changing it means editing each copy.
        ShikenInfo(iYear, iNum).Question = "次の2つの操作を実行してください。"
        ' Nothing in this sub reads SetsumonCount back, so writing it before the entries it counts
        ' does no harm; only the values left when the sub ends matter. No block here writes
        ' QuestionInfo(2) or any higher entry.
        ShikenInfo(iYear, iNum).SetsumonCount = 2
        ' The full-width prefix 「１．」 equals the QuestionInfo index plus one. When entries are
        ' reordered, renumber the text with them.
        ShikenInfo(iYear, iNum).QuestionInfo(0).Question = "１．　画像の明るさを+20%、コントラストを-20％に変更します。"
        ' Keyword1, Keyword2 and both ContextIDs are Nothing and 0 for every step in this round.
        ' Writing them explicitly clears any value left in the entry from before.
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID2 = 0
        ' Skill is stored as a string, "1" to "8" in this round, not as a number. Keep the quotes
        ' when editing.
        ShikenInfo(iYear, iNum).QuestionInfo(0).Skill = "6"
        ' Rank is "A", and SyouTask and Point1 are 1, for every step in this round.
        ShikenInfo(iYear, iNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(0).Point1 = 1
        ' This sub fills 38 step entries, and only four of them get Before or After settings. All
        ' four are QuestionInfo(1): this step, and the second steps of e03-06, e03-16 and e03-17.
        ShikenInfo(iYear, iNum).QuestionInfo(1).Question = "２．　［ホーム］タブの右側に「よく使う」という名前のタブを作成し、「保存」グループを作成して、［名前を付けて保存］ボタンを登録します。"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).Skill = "1"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Point1 = 1
        ' BeforeQuestion and AfterQuestion are set only on a few steps. On all other steps this
        ' sub leaves them, and the Para fields, untouched, so they keep whatever value the entry
        ' already had. No Para values are given with 123 and 122.
        ShikenInfo(iYear, iNum).QuestionInfo(1).BeforeQuestion = BeforeQuestion.SaveOfficeUIFile
        ' Both halves of the Save and Restore pair go into the same entry, QuestionInfo(1) of
        ' ShikenInfo(2, 0). If this step moves to another index, move both lines with it, or one
        ' entry ends up holding only half of the pair.
        ShikenInfo(iYear, iNum).QuestionInfo(1).AfterQuestion = AfterQuestion.RestoreOfficeUIFile

        ' Advance to the next task slot. Without this line the next block would overwrite the
        ' previous task.
        iNum = iNum + 1
        ' From here on, each block repeats the same layout. Only the workbook, texts, Skill values
        ' and the occasional before/after settings differ.
        ShikenInfo(iYear, iNum).QuestionFile = "e03-02.xlsx"
        ' Every later block writes the same header fields in the same order as the first block. If
        ' a block leaves out one of these writes, that field of its slot keeps the value it
        ' already had, because nothing here resets a slot as a whole.
        ShikenInfo(iYear, iNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(iYear, iNum).SetsumonCount = 2
        ShikenInfo(iYear, iNum).QuestionInfo(0).Question = "１．　ワークシート「前期」のセルF4を参照する数式を、ワークシート「年間集計」のセルC4に入力します。"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).Skill = "5"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(0).Point1 = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Question = "２．　ワークシート「年間集計」をワークシート「前期」の前に移動します。"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID2 = 0
        ' Each entry holds its own Skill, and the two steps of one task need not agree: here step
        ' 1 has "5" and step 2 has "4". Nothing in this sub checks one value against another or
        ' derives one from another.
        ShikenInfo(iYear, iNum).QuestionInfo(1).Skill = "4"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Point1 = 1

        ' This is the second increment: iNum goes from 1 to 2, so the block below fills
        ' ShikenInfo(2, 2) with e03-03.xlsx.
        iNum = iNum + 1
        ' Every workbook name in this sub starts with e03-, while the first index is 2. Only the
        ' two-digit part changes, running from 01 to 20 across the twenty blocks.
        ShikenInfo(iYear, iNum).QuestionFile = "e03-03.xlsx"
        ShikenInfo(iYear, iNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(iYear, iNum).SetsumonCount = 2
        ShikenInfo(iYear, iNum).QuestionInfo(0).Question = "１．　セル範囲H2:H41に、条件付き書式のカラースケール「緑、白、赤のカラースケール」を適用します。"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID2 = 0
        ' This is the first Skill "8" in the round. It is set on four entries in all: this one,
        ' step 1 of e03-08, and both steps of e03-20.
        ShikenInfo(iYear, iNum).QuestionInfo(0).Skill = "8"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(0).Point1 = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Question = "２．　列見出しの行とA列～B列を固定し、常に表示されるようにします。"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).Skill = "4"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Point1 = 1

        ' iNum is now 3, and e03-04.xlsx goes into ShikenInfo(2, 3). Each increment is a plain
        ' addition on a Short, and the largest value reached is 19, far inside that type's range.
        iNum = iNum + 1
        ShikenInfo(iYear, iNum).QuestionFile = "e03-04.xlsx"
        ShikenInfo(iYear, iNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(iYear, iNum).SetsumonCount = 2
        ShikenInfo(iYear, iNum).QuestionInfo(0).Question = "１．　ワークシート「Sheet2」、「Sheet3」を削除します。"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID2 = 0
        ' Both steps of e03-04 carry Skill "4". This is one of four tasks whose two steps share a
        ' value; the others are e03-07 and e03-14 with "6", and e03-20 with "8".
        ShikenInfo(iYear, iNum).QuestionInfo(0).Skill = "4"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(0).Point1 = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Question = "２．　ワークシート「4月」、「5月」、「6月」を作業グループにします。"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).Skill = "4"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Point1 = 1

        ' iNum moves to 4 for e03-05.xlsx. This block is the first to use Skill "3", which becomes
        ' the most frequent value in the round, set on nine of the 38 entries.
        iNum = iNum + 1
        ShikenInfo(iYear, iNum).QuestionFile = "e03-05.xlsx"
        ShikenInfo(iYear, iNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(iYear, iNum).SetsumonCount = 2
        ShikenInfo(iYear, iNum).QuestionInfo(0).Question = "１．　セルA1に設定されている書式を新しく「一覧表タイトル」という名前のスタイルとして登録します。"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).Skill = "3"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(0).Point1 = 1
        ' The $ signs in $D$3:$D$16 are ordinary characters. The literal has no leading $ before
        ' its opening quote, so Visual Basic does no interpolation and stores the text exactly as
        ' written.
        ShikenInfo(iYear, iNum).QuestionInfo(1).Question = "２．　総計には「金額」という名前を使って合計を求める関数が入力されています。「金額」という名前で登録されているセル範囲を$D$3:$D$16に変更します。"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).Skill = "5"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Point1 = 1

        ' iNum becomes 5, and this block fills ShikenInfo(2, 5) with e03-06.xlsx. It is one of the
        ' four tasks that carry an extra setting on step 2.
        iNum = iNum + 1
        ShikenInfo(iYear, iNum).QuestionFile = "e03-06.xlsx"
        ShikenInfo(iYear, iNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(iYear, iNum).SetsumonCount = 2
        ShikenInfo(iYear, iNum).QuestionInfo(0).Question = "１．　すべてのワークシートのフリガナの列を非表示にします。"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).Skill = "3"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(0).Point1 = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Question = "２．　ブックのプロパティのタイトルを「会員名簿」とします。"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID2 = 0
        ' Skill "1" appears on four entries, and each is a second step: e03-01, this one, e03-12
        ' and e03-16. Three of those four also get a Before or After setting; e03-12's step does
        ' not.
        ShikenInfo(iYear, iNum).QuestionInfo(1).Skill = "1"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Point1 = 1
        ' Only AfterPara1 goes with AfterQuestion 100, and no BeforeQuestion is set for this step.
        ShikenInfo(iYear, iNum).QuestionInfo(1).AfterQuestion = AfterQuestion.CloseCommandBars
        ' Unlike the other Para values in this round, this is a literal string, not a file path.
        ShikenInfo(iYear, iNum).QuestionInfo(1).AfterPara1 = "Property Editor"

        ' iNum is 6 here, giving ShikenInfo(2, 6) the workbook e03-07.xlsx. After e03-06's extra
        ' AfterQuestion and AfterPara1 lines, the block layout returns to the plain pattern.
        iNum = iNum + 1
        ShikenInfo(iYear, iNum).QuestionFile = "e03-07.xlsx"
        ShikenInfo(iYear, iNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(iYear, iNum).SetsumonCount = 2
        ShikenInfo(iYear, iNum).QuestionInfo(0).Question = "１．　担当者別の売上動向を表すスパークラインを折れ線グラフに変更します。"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).Skill = "6"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(0).Point1 = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Question = "２．　スパークラインの折れ線グラフの最高売上に頂点を表示します。"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID2 = 0
        ' This is the second "6" in this task. Skill "6" is set on six entries in total, more than
        ' any other value except "3".
        ShikenInfo(iYear, iNum).QuestionInfo(1).Skill = "6"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Point1 = 1

        ' iNum reaches 7 for e03-08.xlsx. This is the last two-step task before the first one-step
        ' task, which sits at index 8.
        iNum = iNum + 1
        ShikenInfo(iYear, iNum).QuestionFile = "e03-08.xlsx"
        ShikenInfo(iYear, iNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(iYear, iNum).SetsumonCount = 2
        ShikenInfo(iYear, iNum).QuestionInfo(0).Question = "１．　「単価」の列のセルに表示されているアイコンが、緑の丸、黄色の三角、赤のひし形の順に上から並ぶようにレコードを並べ替えます。"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).Skill = "8"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(0).Point1 = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Question = "２．　列見出しの行を印刷タイトルに設定します。"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).Skill = "3"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Point1 = 1

        ' iNum becomes 8. This slot, ShikenInfo(2, 8), holds the first of the round's two one-step
        ' tasks; the other is at index 18.
        iNum = iNum + 1
        ShikenInfo(iYear, iNum).QuestionFile = "e03-09.xlsx"
        ShikenInfo(iYear, iNum).Question = "次の操作を実行してください。"
        ' This task has a single step: SetsumonCount is 1, the stem drops 「2つの」, and only
        ' QuestionInfo(0) is filled. Raising the count means filling QuestionInfo(1) and changing
        ' the stem to match.
        ShikenInfo(iYear, iNum).SetsumonCount = 1
        ' Only QuestionInfo(0) is written for ShikenInfo(2, 8). Its QuestionInfo(1) keeps whatever
        ' it held before this sub ran, text and Skill included, so that entry may not be blank
        ' after this sub runs.
        ShikenInfo(iYear, iNum).QuestionInfo(0).Question = "１．　セルG4の値が90以上またはセルK4の値がセルG4の値以上のときは「良」、そうでないときは空白を表示する関数をセルM4に入力します。"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).Skill = "5"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(0).Point1 = 1

        iNum = iNum + 1
        ' The QuestionFile numbers run in step with iNum, so e03-10.xlsx sits at iNum 9. A gap or
        ' repeat in the numbering would break that pairing.
        ShikenInfo(iYear, iNum).QuestionFile = "e03-10.xlsx"
        ShikenInfo(iYear, iNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(iYear, iNum).SetsumonCount = 2
        ShikenInfo(iYear, iNum).QuestionInfo(0).Question = "１．　「御注文書」という文字列のフォントを「HG創英角ゴシックUB」、フォントサイズを「22ポイント」に設定します。"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).Skill = "3"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(0).Point1 = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Question = "２．　ワークシート「注文書」のセルB7に、ワークシート「ギフト」のセルA1へのハイパーリンクを設定します。"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID2 = 0
        ' This is the first Skill "2" in the round. It is used three times: here, on step 1 of
        ' e03-11 and on step 1 of e03-16.
        ShikenInfo(iYear, iNum).QuestionInfo(1).Skill = "2"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Point1 = 1

        ' iNum moves to 10 for e03-11.xlsx. This task pairs Skill "2" with "6", a combination that
        ' appears nowhere else in the round.
        iNum = iNum + 1
        ShikenInfo(iYear, iNum).QuestionFile = "e03-11.xlsx"
        ShikenInfo(iYear, iNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(iYear, iNum).SetsumonCount = 2
        ShikenInfo(iYear, iNum).QuestionInfo(0).Question = "１．　オートフィルを使用して、セルの書式を適用せずに、セル範囲B4:B16に曜日を入力します。"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).Skill = "2"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(0).Point1 = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Question = "２．　日付別に各イベントの来場者数を比較する3-D集合縦棒グラフを作成し、表の右側に配置します。"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).Skill = "6"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Point1 = 1

        ' iNum is 11, and the block fills ShikenInfo(2, 11) with e03-12.xlsx. Neither of its steps
        ' has Before or After lines.
        iNum = iNum + 1
        ShikenInfo(iYear, iNum).QuestionFile = "e03-12.xlsx"
        ShikenInfo(iYear, iNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(iYear, iNum).SetsumonCount = 2
        ShikenInfo(iYear, iNum).QuestionInfo(0).Question = "１．　「売上_5月」という名前で登録されているセル範囲を印刷範囲に設定します。"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).Skill = "3"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(0).Point1 = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Question = "２．　枠線と行列番号を印刷する設定にします。"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).Skill = "1"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Point1 = 1

        ' iNum becomes 12 for e03-13.xlsx.
        iNum = iNum + 1
        ShikenInfo(iYear, iNum).QuestionFile = "e03-13.xlsx"
        ShikenInfo(iYear, iNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(iYear, iNum).SetsumonCount = 2
        ShikenInfo(iYear, iNum).QuestionInfo(0).Question = "１．　関数を使用して、各科目の平均点を求めます。"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).Skill = "5"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(0).Point1 = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Question = "２．　セルA11に「小数点以下第何位まで表示しますか？」というコメントを追加します。"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID2 = 0
        ' This is the first Skill "7". Only two entries use it: this step and step 2 of e03-17.
        ShikenInfo(iYear, iNum).QuestionInfo(1).Skill = "7"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Point1 = 1

        ' iNum becomes 13, so ShikenInfo(2, 13) takes e03-14.xlsx. Both of its steps use Skill
        ' "6".
        iNum = iNum + 1
        ShikenInfo(iYear, iNum).QuestionFile = "e03-14.xlsx"
        ShikenInfo(iYear, iNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(iYear, iNum).SetsumonCount = 2
        ShikenInfo(iYear, iNum).QuestionInfo(0).Question = "１．　サンタクロースのイラストの上に、円形吹き出しを作成し、「一番人気はクリスマス会！」と入力します。"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).Skill = "6"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(0).Point1 = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Question = "２．　棒グラフのスタイルを「スタイル29」に変更します。"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).Skill = "6"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Point1 = 1

        ' iNum becomes 14, and e03-15.xlsx goes to ShikenInfo(2, 14).
        iNum = iNum + 1
        ShikenInfo(iYear, iNum).QuestionFile = "e03-15.xlsx"
        ShikenInfo(iYear, iNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(iYear, iNum).SetsumonCount = 2
        ShikenInfo(iYear, iNum).QuestionInfo(0).Question = "１．　セルK2に入力されている文字列を折り返して表示します。"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).Skill = "3"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(0).Point1 = 1
        ' The bracketed note at the end belongs to the step 2 string and is not a separate step.
        ' SetsumonCount therefore stays 2 for this task, even though this text gives two
        ' instructions.
        ShikenInfo(iYear, iNum).QuestionInfo(1).Question = "２．　改ページプレビューを使用して、セル範囲A1:I41だけが1ページに印刷され、その他のデータは印刷されないようにします（注意：設定後、改ページプレビューはそのまま表示しておきます）。"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).Skill = "4"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Point1 = 1

        ' iNum becomes 15. The block for e03-16.xlsx is the only one whose step settings include
        ' paths built from both SourceDir and GetFolderPath.
        iNum = iNum + 1
        ShikenInfo(iYear, iNum).QuestionFile = "e03-16.xlsx"
        ShikenInfo(iYear, iNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(iYear, iNum).SetsumonCount = 2
        ShikenInfo(iYear, iNum).QuestionInfo(0).Question = "１．　セルA3の書式をセル範囲A23:D23にコピーします。"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).Skill = "2"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(0).Point1 = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Question = "２．　ヘッダーの右側に、［ピクチャ］フォルダーに保存されている画像ファイル「部外秘.gif」を挿入します。"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).Skill = "1"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Point1 = 1
        ' BeforeQuestion 101 carries two paths and AfterQuestion 107 carries one, and all three
        ' end in 部外秘.gif.
        ShikenInfo(iYear, iNum).QuestionInfo(1).BeforeQuestion = BeforeQuestion.CopyFile
        ' SourceDir and GetFolderPath are read once, when this sub runs, and the joined string is
        ' stored. If SourceDir changes later, this stored path does not follow until SetQuestion3
        ' runs again.
        ShikenInfo(iYear, iNum).QuestionInfo(1).BeforePara1 = SourceDir & "\部外秘.gif"
        ' The file name here must stay the same as in BeforePara1 and in AfterPara1 below, and
        ' must match 部外秘.gif in the task text. Only the folder differs: SourceDir versus
        ' GetFolderPath(39).
        ShikenInfo(iYear, iNum).QuestionInfo(1).BeforePara2 = GetFolderPath(39) & "\部外秘.gif"
        ' This step's index is fixed at QuestionInfo(1), and so are its paths, just as with the
        ' CopyFile setting above. If the header-image step moves to index 0, all five Before and
        ' After lines must move with it.
        ShikenInfo(iYear, iNum).QuestionInfo(1).AfterQuestion = AfterQuestion.DelFile
        ' This is the same path as BeforePara2, so the before and after settings for this step
        ' refer to one file. Change both together.
        ShikenInfo(iYear, iNum).QuestionInfo(1).AfterPara1 = GetFolderPath(39) & "\部外秘.gif"

        ' iNum becomes 16 for e03-17.xlsx, the last task in the round with Before or After
        ' settings.
        iNum = iNum + 1
        ShikenInfo(iYear, iNum).QuestionFile = "e03-17.xlsx"
        ShikenInfo(iYear, iNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(iYear, iNum).SetsumonCount = 2
        ShikenInfo(iYear, iNum).QuestionInfo(0).Question = "１．　セルA1～D1の結合を解除して、タイトルをセルA1の左揃えで配置します。"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).Skill = "3"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(0).Point1 = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Question = "２．　［ドキュメント］フォルダーにワークシートを「会員名簿」という名前で、PDFとして保存します。"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).Skill = "7"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Point1 = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Point1 = 1
        ' This step has both a before and an after setting: 130 carries a message text, and 115
        ' carries a file path.
        ShikenInfo(iYear, iNum).QuestionInfo(1).BeforeQuestion = BeforeQuestion.CheckPDFAddIn
        ' This message names 設問2, so it only holds while the PDF step stays at QuestionInfo(1). If
        ' the step moves, reword the text.
        ShikenInfo(iYear, iNum).QuestionInfo(1).BeforePara1 = "この問題の設問2を解答するには、PDF形式の保存に対応したアドインプログラムが必要です。"
        ' The after path uses GetFolderPath(5), a different argument from the GetFolderPath(39) in
        ' e03-16's step 2. Like the other joined paths, it is evaluated once, when this sub runs.
        ShikenInfo(iYear, iNum).QuestionInfo(1).AfterQuestion = AfterQuestion.CloseDelPdfXps
        ' The file name 会員名簿.pdf repeats the name the task text gives for the saved PDF. Renaming
        ' one without the other leaves this path pointing at a different file.
        ShikenInfo(iYear, iNum).QuestionInfo(1).AfterPara1 = GetFolderPath(5) & "\会員名簿.pdf"

        ' iNum becomes 17 for e03-18.xlsx. Both steps refer to cell H4: step 1 enters the formula
        ' there, and step 2 sets how that cell's value is displayed.
        iNum = iNum + 1
        ShikenInfo(iYear, iNum).QuestionFile = "e03-18.xlsx"
        ShikenInfo(iYear, iNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(iYear, iNum).SetsumonCount = 2
        ShikenInfo(iYear, iNum).QuestionInfo(0).Question = "１．　セルH4に、売上合計に対する構成比を計算する数式を入力します。その際、数式をセル範囲H5:H10にコピーしても正しい結果が求められるようにセル参照を指定します。"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).Skill = "5"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(0).Point1 = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Question = "２．　セルH4の値が小数点以下第1位までのパーセントスタイルで表示されるように設定します。"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).Skill = "3"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(1).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Point1 = 1

        ' iNum becomes 18. ShikenInfo(2, 18) holds the second one-step task, and its stem and
        ' count match those at index 8.
        iNum = iNum + 1
        ShikenInfo(iYear, iNum).QuestionFile = "e03-19.xlsx"
        ShikenInfo(iYear, iNum).Question = "次の操作を実行してください。"
        ' This is a single-step task like e03-09, so the stem, the count of 1 and the lone
        ' QuestionInfo(0) must change together.
        ShikenInfo(iYear, iNum).SetsumonCount = 1
        ' As at index 8, QuestionInfo(1) of this slot is not written, so whatever it held before
        ' this sub ran stays there.
        ShikenInfo(iYear, iNum).QuestionInfo(0).Question = "１．　印刷の向きを「横」にし、「140％」の拡大率で印刷される設定にします。"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).Skill = "3"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(0).Point1 = 1

        ' The last increment takes iNum to 19, the highest second index written. A twenty-first
        ' block would need ShikenInfo to reach (2, 20), beyond the bound stated for this module.
        iNum = iNum + 1
        ShikenInfo(iYear, iNum).QuestionFile = "e03-20.xlsx"
        ShikenInfo(iYear, iNum).Question = "次の2つの操作を実行してください。"
        ShikenInfo(iYear, iNum).SetsumonCount = 2
        ShikenInfo(iYear, iNum).QuestionInfo(0).Question = "１．　フィルター状態のままで、適用されているすべての条件と並べ替えを解除し、全レコードを表示します。"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(0).Skill = "8"
        ShikenInfo(iYear, iNum).QuestionInfo(0).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(0).SyouTask = 1
        ShikenInfo(iYear, iNum).QuestionInfo(0).Point1 = 1
        ShikenInfo(iYear, iNum).QuestionInfo(1).Question = "２．　条件付き書式を使用して、年間売上が平均より上のレコードのセルに「濃い緑の文字、緑の背景」の書式を適用にします。"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(iYear, iNum).QuestionInfo(1).ContextID2 = 0
        ' Across the 38 entries filled here, the Skill counts are "3" nine times, "6" six, "4" and
        ' "5" five each, "1" and "8" four each, "2" three and "7" two. These add up to 38.
        ShikenInfo(iYear, iNum).QuestionInfo(1).Skill = "8"
        ShikenInfo(iYear, iNum).QuestionInfo(1).Rank = "A"
        ShikenInfo(iYear, iNum).QuestionInfo(1).SyouTask = 1
        ' Each of the 38 entries sets Point1 to 1, so summing Point1 over the entries this sub
        ' fills at index 2 gives 38.
        ShikenInfo(iYear, iNum).QuestionInfo(1).Point1 = 1
    End Sub

End Module
