''' <summary>
''' Fills one group of exam entries in the shared ShikenInfo table: the first index stays at 4 and
''' the second runs from 0 to 19, giving twenty problems whose workbooks are named e05-01.xlsx
''' through e05-20.xlsx. Each problem gets a workbook file name, a heading, a SetsumonCount, and
''' that many QuestionInfo slots. Each slot is filled with the task text, Skill, Rank, SyouTask and
''' Point1, with both keywords set to Nothing and both ContextID values set to 0. Two slots also
''' carry BeforeQuestion/AfterQuestion settings with string parameters: the PDF task in problem 3
''' and the sheet-copy task in problem 20. The code is straight-line assignment with no branches.
''' The only ordering rule is that i2 is increased once before each new problem block, and the table
''' must accept index (4, 19) and QuestionInfo(1) when SetQuestion5 runs.
''' </summary>
Module Question5
    Public Sub SetQuestion5()

        ' In VB.NET the As Short clause applies to every name in the list, so i1 and i2 are both
        ' Short. i1 selects the group and stays 4 for the whole method, while i2 is the problem
        ' position within that group.
        Dim i1, i2 As Short

        '問題の種類1,問題1
        i1 = 4 : i2 = 0
        ' Problem 1 is stored at (4, 0). Throughout this module the two-digit suffix of
        ' QuestionFile is i2 + 1, so e05-01 goes with i2 = 0 and e05-20 with i2 = 19.
        ShikenInfo(i1, i2).QuestionFile = "e05-01.xlsx"
        ' This is the heading shared by the numbered sub-questions. It asks for two operations
        ' here because SetsumonCount is 2 on the next line, and the one-part problems use the
        ' shorter single-operation wording instead.
        ShikenInfo(i1, i2).Question = "次の2つの操作を実行してください。"
        ' SetsumonCount equals the number of QuestionInfo slots this block fills: 2 here, so slots
        ' 0 and 1 are both written. If a sub-question is added or removed, the count, the slots
        ' and the heading wording must change together.
        ShikenInfo(i1, i2).SetsumonCount = 2

        ' Each task text starts with a full-width ordinal equal to the slot index plus one, so
        ' QuestionInfo(0) starts with １． and QuestionInfo(1) starts with ２．.
        ShikenInfo(i1, i2).QuestionInfo(0).Question = "１．　書式のコピー/貼り付けを使用して、ワークシート「申込数」のセル範囲A2:E9の書式を、セル範囲A12:E19、A22:E29にコピーします。"
        ' Every slot in this module sets both keywords to Nothing and both ContextID values to 0.
        ' None of the twenty problems gives them any other value.
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID2 = 0
        ' Skill is stored as a one-character string, not as a number. The values "1" through "8"
        ' all appear in this module, and no other value does.
        ShikenInfo(i1, i2).QuestionInfo(0).Skill = "3"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(0).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(0).SyouTask = 1
        ' Rank "A", SyouTask 1 and Point1 1 are identical for every slot in the module, so each
        ' block below repeats this trio unchanged.
        ShikenInfo(i1, i2).QuestionInfo(0).Point1 = 1

        ' Slot 1 of problem 1 uses the same field layout as slot 0. Only the task text and Skill
        ' differ.
        ShikenInfo(i1, i2).QuestionInfo(1).Question = "２．　ワークシート「集計」をワークシート「申込数」の後ろに移動します。"
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).Skill = "4"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(1).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(1).Point1 = 1

        '問題の種類1,問題2
        i2 = i2 + 1
        ' i2 is now 1, so this block fills entry (4, 1), and its workbook is e05-02.xlsx.
        ShikenInfo(i1, i2).QuestionFile = "e05-02.xlsx"
        ' The single-operation heading goes with SetsumonCount 1. This problem and problem 9 are
        ' the only one-part problems in the module.
        ShikenInfo(i1, i2).Question = "次の操作を実行してください。"
        ' With a count of 1, only QuestionInfo(0) is written for this entry, and this method never
        ' assigns slot 1 here.
        ShikenInfo(i1, i2).SetsumonCount = 1

        ' Skill "5" also appears on problems 4, 9, 12, 14, 16 and 17, so Skill values are shared
        ' across problems rather than unique to one.
        ShikenInfo(i1, i2).QuestionInfo(0).Question = "１．　セルH4の数式を、「構成比」列の値が20%以上なら「↑」、それ以外は「↓」が表示されるように変更します。"
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).Skill = "5"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(0).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(0).Point1 = 1

        '問題の種類1,問題3
        i2 = i2 + 1
        ' Entry (4, 2), workbook e05-03.xlsx. Its second slot is the first one in the module to
        ' set BeforeQuestion and AfterQuestion.
        ShikenInfo(i1, i2).QuestionFile = "e05-03.xlsx"
        ShikenInfo(i1, i2).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i1, i2).SetsumonCount = 2

        ' A single task may name several target cells and ranges. They all stay inside one
        ' Question string, because each slot has no separate field for cell addresses.
        ShikenInfo(i1, i2).QuestionInfo(0).Question = "１．　セルJ12、J18、J24に、セル範囲D12:I12、D18:I18、D24:I24のデータをもとにして地区別売上の推移を表すスパークラインの折れ線グラフを作成します。"
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).Skill = "6"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(0).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(0).Point1 = 1

        ' The task asks for a PDF named 支店別売上集計, and AfterPara1 below ends with that same file
        ' name. The two strings must be changed together or they will name different files.
        ShikenInfo(i1, i2).QuestionInfo(1).Question = "２．　［ドキュメント］フォルダーにワークシートを「支店別売上集計」という名前で、PDFとして保存します。"
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).Skill = "7"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(1).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(1).Point1 = 1
        ' BeforeQuestion and AfterQuestion take members of enums of the same names. The BeforePara
        ' and AfterPara fields set next hold the string values paired with those members.
        ShikenInfo(i1, i2).QuestionInfo(1).BeforeQuestion = BeforeQuestion.CheckPDFAddIn
        ' With CheckPDFAddIn, BeforePara1 holds a message rather than a path. The message says
        ' that answering sub-question 2 requires an add-in that supports saving in PDF format.
        ShikenInfo(i1, i2).QuestionInfo(1).BeforePara1 = "この問題の設問2を解答するには、PDF形式の保存に対応したアドインプログラムが必要です。"
        ShikenInfo(i1, i2).QuestionInfo(1).AfterQuestion = AfterQuestion.CloseDelPdfXps
        ' The path is GetFolderPath(5), then a backslash, then the file name. It is built once,
        ' when SetQuestion5 runs, so it reflects that call's result at that moment.
        ShikenInfo(i1, i2).QuestionInfo(1).AfterPara1 = GetFolderPath(5) + "\支店別売上集計.pdf"
        '問題の種類1,問題4
        i2 = i2 + 1
        ' Entry (4, 3), workbook e05-04.xlsx. This is an ordinary two-part block with no
        ' before/after settings.
        ShikenInfo(i1, i2).QuestionFile = "e05-04.xlsx"
        ShikenInfo(i1, i2).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i1, i2).SetsumonCount = 2

        ShikenInfo(i1, i2).QuestionInfo(0).Question = "１．　「講座名」という名前で登録されているセル範囲が講座名のみを含むように変更します。"
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).Skill = "5"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(0).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(0).Point1 = 1

        ' The old and new comment texts quoted in this task exist only inside the string. No other
        ' slot field records them.
        ShikenInfo(i1, i2).QuestionInfo(1).Question = "２．　セルF18のコメント「増員を検討中」を「10人に増員」に変更します。"
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).Skill = "7"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(1).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(1).Point1 = 1

        '問題の種類1,問題5
        i2 = i2 + 1
        ' Entry (4, 4), workbook e05-05.xlsx. Both slots follow the plain layout.
        ShikenInfo(i1, i2).QuestionFile = "e05-05.xlsx"
        ShikenInfo(i1, i2).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i1, i2).SetsumonCount = 2

        ShikenInfo(i1, i2).QuestionInfo(0).Question = "１．　セル範囲A1:D1を結合して、文字列を右揃えにします。"
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).Skill = "3"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(0).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(0).Point1 = 1

        ' The 110% figure exists only inside the task text. No numeric field in the slot holds it.
        ShikenInfo(i1, i2).QuestionInfo(1).Question = "２．　グラフの高さと幅を110％に拡大します。"
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).Skill = "6"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(1).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(1).Point1 = 1

        '問題の種類1,問題6
        i2 = i2 + 1
        ' Entry (4, 5), workbook e05-06.xlsx.
        ShikenInfo(i1, i2).QuestionFile = "e05-06.xlsx"
        ShikenInfo(i1, i2).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i1, i2).SetsumonCount = 2

        ' Skill "1" on this slot is shared only with the header task in problem 18. The task text
        ' itself says the dialog box must be closed at the end.
        ShikenInfo(i1, i2).QuestionInfo(0).Question = "１．　ブックに個人情報がないかどうかを検査して、プロパティと個人情報、ヘッダーとフッターの設定のみ削除します。操作が終了したらダイアログボックスを閉じます。"
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).Skill = "1"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(0).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(0).Point1 = 1

        ShikenInfo(i1, i2).QuestionInfo(1).Question = "２．　画像を「ソフトネス50％」に修整し、アート効果の「セメント」を設定します。"
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).Skill = "6"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(1).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(1).Point1 = 1

        '問題の種類1,問題7
        i2 = i2 + 1
        ' Entry (4, 6), workbook e05-07.xlsx. Both of its slots use Skill "4".
        ShikenInfo(i1, i2).QuestionFile = "e05-07.xlsx"
        ShikenInfo(i1, i2).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i1, i2).SetsumonCount = 2

        ShikenInfo(i1, i2).QuestionInfo(0).Question = "１．　改ページプレビューで表示し、表示倍率を90パーセントに設定します。"
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).Skill = "4"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(0).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(0).Point1 = 1

        ' When a task says the default settings must otherwise be kept, that note is part of the
        ' Question string. No separate field records it.
        ShikenInfo(i1, i2).QuestionInfo(1).Question = "２．　現在の設定をユーザー設定のビューとして「印刷イメージ」という名前で保存します（注意：指示された設定を除いて、既定の設定をそのまま使用します）。"
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).Skill = "4"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(1).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(1).Point1 = 1

        '問題の種類1,問題8
        i2 = i2 + 1
        ' Entry (4, 7), workbook e05-08.xlsx.
        ShikenInfo(i1, i2).QuestionFile = "e05-08.xlsx"
        ShikenInfo(i1, i2).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i1, i2).SetsumonCount = 2

        ShikenInfo(i1, i2).QuestionInfo(0).Question = "１．　ワークシートの上下の余白を2cm、左右の余白を1cm、ヘッダー、フッターの余白を0.5cmに設定します。"
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).Skill = "3"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(0).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(0).Point1 = 1

        ' Skill "8" on this filter task matches the sort, conditional-format and replace tasks in
        ' problems 10, 13, 17 and 18.
        ShikenInfo(i1, i2).QuestionInfo(1).Question = "２．　オートフィルターを使って、分類が「缶詰」で、販売数が「200以上」のレコードだけを表示します。"
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).Skill = "8"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(1).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(1).Point1 = 1

        '問題の種類1,問題9
        i2 = i2 + 1
        ' Entry (4, 8), workbook e05-09.xlsx. This is the second one-part problem, so only slot 0
        ' follows.
        ShikenInfo(i1, i2).QuestionFile = "e05-09.xlsx"
        ShikenInfo(i1, i2).Question = "次の操作を実行してください。"
        ShikenInfo(i1, i2).SetsumonCount = 1

        ' This single slot holds two steps, editing F4 and then copying down to F12, because
        ' SetsumonCount 1 leaves no second slot.
        ShikenInfo(i1, i2).QuestionInfo(0).Question = "１．　セルF4の数式を編集して、数式をセルF12までコピーしても正しい結果が求められるようにセル参照を指定します。この数式をセルF12までコピーします。"
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).Skill = "5"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(0).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(0).Point1 = 1

        '問題の種類1,問題10
        i2 = i2 + 1
        ' Entry (4, 9), workbook e05-10.xlsx.
        ShikenInfo(i1, i2).QuestionFile = "e05-10.xlsx"
        ShikenInfo(i1, i2).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i1, i2).SetsumonCount = 2

        ShikenInfo(i1, i2).QuestionInfo(0).Question = "１．　ワークシート「検討事項」のB列とD列のすべてのコメントを削除します。"
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).Skill = "7"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(0).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(0).Point1 = 1

        ' This is the longest task text in the module. The palette positions it names, bottom row
        ' leftmost and bottom row fifth from the left, exist only in the wording, and nothing else
        ' in the slot records them.
        ShikenInfo(i1, i2).QuestionInfo(1).Question = "２．　条件付き書式で独自のルールを作成して、ワークシート「参加人数」の「人数」の値が250以上のセルに標準の色の黄色の文字、濃い赤の塗りつぶし（一覧の一番下、左端）の書式を適用し、100以下のセルには薄い緑の塗りつぶし（一覧の一番下、左から5番目）の書式を適用します（注意：指示された設定を除いて、既定の設定をそのまま使用します）。"
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).Skill = "8"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(1).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(1).Point1 = 1

        '問題の種類1,問題11
        i2 = i2 + 1
        ' Entry (4, 10), workbook e05-11.xlsx.
        ShikenInfo(i1, i2).QuestionFile = "e05-11.xlsx"
        ShikenInfo(i1, i2).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i1, i2).SetsumonCount = 2

        ShikenInfo(i1, i2).QuestionInfo(0).Question = "１．　ワークシート「定員」にあるSmartArtグラフィックのレイアウトを「矢印と長方形のプロセス」に、スタイルを「細黒枠」に変更し、方向を右から左に反転します。"
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).Skill = "6"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(0).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(0).Point1 = 1

        ' Skill "2" here is shared with slot 0 of problem 14 and slot 1 of problem 16.
        ShikenInfo(i1, i2).QuestionInfo(1).Question = "２．　オートフィルを使用して、ワークシート「受講者数」のセルB3の書式をセル範囲C3:E3にコピーします。"
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).Skill = "2"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(1).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(1).Point1 = 1

        '問題の種類1,問題12
        i2 = i2 + 1
        ' Entry (4, 11), workbook e05-12.xlsx.
        ShikenInfo(i1, i2).QuestionFile = "e05-12.xlsx"
        ShikenInfo(i1, i2).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i1, i2).SetsumonCount = 2

        ' The task refers to three other worksheets. Their names exist only in the workbook file,
        ' not in any field set here.
        ShikenInfo(i1, i2).QuestionInfo(0).Question = "１．　ワークシート「全店集計」のセルB4に、他の3つのワークシートのセルB4の値を合計する数式を入力します。"
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).Skill = "5"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(0).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(0).Point1 = 1

        ShikenInfo(i1, i2).QuestionInfo(1).Question = "２．　ワークシート「全店集計」以外のシート見出しに異なる色を設定します。"
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).Skill = "4"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(1).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(1).Point1 = 1

        '問題の種類1,問題13
        i2 = i2 + 1
        ' Entry (4, 12), workbook e05-13.xlsx.
        ShikenInfo(i1, i2).QuestionFile = "e05-13.xlsx"
        ShikenInfo(i1, i2).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i1, i2).SetsumonCount = 2

        ' The task text gives both sort keys and their directions, ascending and then descending
        ' within ties.
        ShikenInfo(i1, i2).QuestionInfo(0).Question = "１．　ワークシート「ギフト」のデータを「商品区分」の昇順に、「商品区分」が同じ場合は「小売価格」の降順に並べ替えます。"
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).Skill = "8"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(0).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(0).Point1 = 1

        ShikenInfo(i1, i2).QuestionInfo(1).Question = "２．　ワークシート「お好みギフト」の列見出しの行を印刷タイトルに設定します。"
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).Skill = "3"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(1).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(1).Point1 = 1

        '問題の種類1,問題14
        i2 = i2 + 1
        ' Entry (4, 13), workbook e05-14.xlsx.
        ShikenInfo(i1, i2).QuestionFile = "e05-14.xlsx"
        ShikenInfo(i1, i2).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i1, i2).SetsumonCount = 2

        ShikenInfo(i1, i2).QuestionInfo(0).Question = "１．　セル範囲B7:B10の値のみを、セル範囲B14:B17にコピーします。"
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).Skill = "2"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(0).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(0).Point1 = 1

        ' The defined name 前期売上 is assumed to exist in e05-14.xlsx. Nothing in this method checks
        ' for it.
        ShikenInfo(i1, i2).QuestionInfo(1).Question = "２．　登録されている「前期売上」という名前を使って、セルF11に「売上」の列の値を合計する数式を入力します。"
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).Skill = "5"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(1).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(1).Point1 = 1

        '問題の種類1,問題15
        i2 = i2 + 1
        ' Entry (4, 14), workbook e05-15.xlsx.
        ShikenInfo(i1, i2).QuestionFile = "e05-15.xlsx"
        ShikenInfo(i1, i2).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i1, i2).SetsumonCount = 2

        ShikenInfo(i1, i2).QuestionInfo(0).Question = "１．　B列、E列、I列を非表示にします。"
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).Skill = "3"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(0).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(0).Point1 = 1

        ' The task accepts any split position, and no field here restricts it.
        ShikenInfo(i1, i2).QuestionInfo(1).Question = "２．　ワークシートが2つのウィンドウ枠に表示されるように、任意の位置で水平方向に分割します。"
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).Skill = "4"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(1).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(1).Point1 = 1

        '問題の種類1,問題16
        i2 = i2 + 1
        ' Entry (4, 15), workbook e05-16.xlsx.
        ShikenInfo(i1, i2).QuestionFile = "e05-16.xlsx"
        ShikenInfo(i1, i2).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i1, i2).SetsumonCount = 2

        ShikenInfo(i1, i2).QuestionInfo(0).Question = "１．　ワークシート「売上」のセルF5の数式の計算の優先順位をかっこを使用して変更し、デラックスバスの場合の正しい売上金額を求めます。"
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).Skill = "5"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(0).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(0).Point1 = 1

        ' The sheet names in this task, 料金表 and 検討事項, must match the workbook contents. They are
        ' only text here.
        ShikenInfo(i1, i2).QuestionInfo(1).Question = "２．　ワークシート「料金表」のセル範囲C15:D15に設定されているハイパーリンクのリンク先を、ワークシート「検討事項」のセルA1に変更します。"
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).Skill = "2"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(1).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(1).Point1 = 1

        '問題の種類1,問題17
        i2 = i2 + 1
        ' Entry (4, 16), workbook e05-17.xlsx.
        ShikenInfo(i1, i2).QuestionFile = "e05-17.xlsx"
        ShikenInfo(i1, i2).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i1, i2).SetsumonCount = 2

        ShikenInfo(i1, i2).QuestionInfo(0).Question = "１．　「月平均」の列に条件付き書式のデータバーのグラデーションの「赤のデータバー」を適用します。"
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).Skill = "8"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(0).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(0).Point1 = 1

        ' This slot asks for two formulas, in F24 and F25, yet like every other slot it sets
        ' Point1 to 1.
        ShikenInfo(i1, i2).QuestionInfo(1).Question = "２．　セルF24に年間売上の最大値、セルF25に年間売上の最小値を求める数式を入力します。"
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).Skill = "5"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(1).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(1).Point1 = 1

        '問題の種類1,問題18
        i2 = i2 + 1
        ' Entry (4, 17), workbook e05-18.xlsx.
        ShikenInfo(i1, i2).QuestionFile = "e05-18.xlsx"
        ShikenInfo(i1, i2).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i1, i2).SetsumonCount = 2

        ShikenInfo(i1, i2).QuestionInfo(0).Question = "１．　置換機能を使用して、「営業担当」列にある「斉藤」をすべて「佐藤」に置換します。"
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).Skill = "8"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(0).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(0).Point1 = 1

        ' This header task is the second of the two slots with Skill "1".
        ShikenInfo(i1, i2).QuestionInfo(1).Question = "２．　ヘッダーに「作成者：田中一郎 現在の日付,1ページ」の形式で表示するフィールドを追加します。"
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).Skill = "1"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(1).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(1).Point1 = 1

        '問題の種類1,問題19
        i2 = i2 + 1
        ' Entry (4, 18), workbook e05-19.xlsx.
        ShikenInfo(i1, i2).QuestionFile = "e05-19.xlsx"
        ShikenInfo(i1, i2).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i1, i2).SetsumonCount = 2

        ShikenInfo(i1, i2).QuestionInfo(0).Question = "１．　スタイル「見出し2」のフォントの色を標準の色の青に変更します（注意：指示された設定を除いて、既定の設定をそのまま使用します）。"
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).Skill = "3"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(0).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(0).Point1 = 1

        ' The art effect named here differs from the one in problem 6. Both slots use Skill "6".
        ShikenInfo(i1, i2).QuestionInfo(1).Question = "２．　画像の背景を削除して、アート効果の「線画」を設定します。"
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).Skill = "6"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(1).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(1).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(1).Point1 = 1

        '問題の種類1,問題20
        i2 = i2 + 1
        ' Entry (4, 19) is the last one, with workbook e05-20.xlsx. The table's second dimension
        ' must reach 19 or this assignment fails.
        ShikenInfo(i1, i2).QuestionFile = "e05-20.xlsx"
        ShikenInfo(i1, i2).Question = "次の2つの操作を実行してください。"
        ShikenInfo(i1, i2).SetsumonCount = 2

        ' The task states that the workbook 月別集計 is already open. That matches the CopyOpenFile
        ' setting and the 月別集計.xlsx paths assigned just below.
        ShikenInfo(i1, i2).QuestionInfo(0).Question = "１．　ワークシート「4月集計」をコピーして、ブック「月別集計」のワークシート「5月集計」の前に挿入します（注意：ブック「月別集計」は、あらかじめ開かれています）。"
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(0).Skill = "4"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(0).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(0).SyouTask = 1
        ShikenInfo(i1, i2).QuestionInfo(0).Point1 = 1
        ' This is the second of the two slots in the module that set BeforeQuestion, and the only
        ' one whose before step takes two parameters.
        ShikenInfo(i1, i2).QuestionInfo(0).BeforeQuestion = BeforeQuestion.CopyOpenFile
        ' BeforePara1 is built from SourceDir and BeforePara2 from GetFolderPath(5). Both end in
        ' \月別集計.xlsx, so they differ only in their folder.
        ShikenInfo(i1, i2).QuestionInfo(0).BeforePara1 = SourceDir + "\月別集計.xlsx"
        ShikenInfo(i1, i2).QuestionInfo(0).BeforePara2 = GetFolderPath(5) + "\月別集計.xlsx"
        ' AfterPara2 is built exactly like BeforePara2, so both name the same destination path.
        ' AfterPara1 is the literal string "1", and its meaning is not defined in this method.
        ShikenInfo(i1, i2).QuestionInfo(0).AfterQuestion = AfterQuestion.CloseDelFile
        ShikenInfo(i1, i2).QuestionInfo(0).AfterPara1 = "1"
        ShikenInfo(i1, i2).QuestionInfo(0).AfterPara2 = GetFolderPath(5) + "\月別集計.xlsx"
        ' Slot 1 sets no before/after fields of its own. Its task text, about tiling the open
        ' workbooks vertically, refers to more than one open workbook.
        ShikenInfo(i1, i2).QuestionInfo(1).Question = "２．　開いているブックを上下に並べて表示します。上下の表示位置は問いません。"
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(i1, i2).QuestionInfo(1).Skill = "4"
        '### 2012/04/18 左上コメント Start
        ShikenInfo(i1, i2).QuestionInfo(1).Rank = "A"
        '### 2012/04/18 左上コメント End
        ShikenInfo(i1, i2).QuestionInfo(1).SyouTask = 1
        ' This is the last assignment in the method. A problem 21 would need another i2 = i2 + 1
        ' block reaching index 20, which the ShikenInfo bounds would have to allow.
        ShikenInfo(i1, i2).QuestionInfo(1).Point1 = 1

    End Sub
End Module
