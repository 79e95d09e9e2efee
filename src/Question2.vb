''' <summary>
''' Fills row 1 of the shared ShikenInfo table with twenty Excel practice tasks. Each task names a
''' workbook file, a lead instruction and one or two sub-questions, and each sub-question carries
''' its own text and classification fields. SetQuestion2 runs straight through with no branches or
''' loops: it fixes Problem at 1, starts No at 0 and adds one to No at the top of every later block,
''' so entries land at (1,0) through (1,19) in the order they are written. Every entry sets
''' QuestionFile, Question and SetsumonCount, then the same eight fields for each QuestionInfo slot
''' it uses. Two sub-questions also attach before and after actions with parameters, and in the last
''' entry one parameter is copied from another, so the order of those assignments matters.
''' </summary>
Module Question2

    ''' <summary>
    ''' Writes only into the ShikenInfo table and returns nothing. Any field not assigned here keeps
    ''' whatever value the table already held, so calling the routine a second time rewrites the
    ''' same twenty entries with identical values and leaves all other fields as they were.
    ''' </summary>
    Public Sub SetQuestion2()

        '=========================================================================
        '   (2-1-A-1) 2-a-1
        '=========================================================================
        Dim Problem As Short = 1
        ' No is the second index. It is never reset and only grows by one at the top of each later
        ' block, so block order alone decides each entry's slot. Inserting a block in the middle
        ' moves every later entry up by one, and removing one leaves the last slot, (1,19),
        ' holding its old contents.
        Dim No As Short = 0
        ' Entry (1,0). For the first nineteen entries the workbook name follows the pattern
        ' e02-NN.xlsx, with NN equal to No + 1 written as two digits. Here No = 0, which gives
        ' e02-01.xlsx.
        ShikenInfo(Problem, No).QuestionFile = "e02-01.xlsx"
        ShikenInfo(Problem, No).Question = "次の2つの操作を実行してください。"
        ' SetsumonCount is kept equal to the number of QuestionInfo slots the block fills, here
        ' slots 0 and 1. If a sub-question is added or dropped, this count must change with it, or
        ' it will no longer match the slots actually written.
        ShikenInfo(Problem, No).SetsumonCount = 2

        '---------------------------------------------------------------------------------------------------------------
        '   設問1：３．
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(0).Question = "１．　ワークシート「注文4月」のテーブルの見出しの行を印刷タイトルに設定します。"
        ' Keyword1 and Keyword2 are left as Nothing and both context IDs are set to 0, as in every
        ' other sub-question in this routine. None of the entries here supplies keywords or
        ' context IDs.
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID2 = 0
        ' Skill is stored as a one-character string, not as a number. Across this routine the
        ' values run from "1" to "8", and this print-title sub-question uses "3".
        ShikenInfo(Problem, No).QuestionInfo(0).Skill = "3"
        ' Rank, SyouTask and Point1 are the same for every sub-question in this routine ("A", 1
        ' and 1). Only the question text and the Skill value tell one sub-question from another.
        ShikenInfo(Problem, No).QuestionInfo(0).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(0).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(0).Point1 = 1

        '---------------------------------------------------------------------------------------------------------------
        '   設問2：１．　条件付き書式のデバーの塗りつぶし
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(1).Question = "２．　ワークシート「注文4月」の「値引後金額」の列に条件付き書式のデータバーの塗り" & _
            "つぶし（単色）の「オレンジのデータバー」を適用します。"
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID2 = 0
        ' The data-bar sub-question in slot 1 is tagged Skill "8", while slot 0 of this entry is
        ' tagged "3". This shows that one entry can mix skills across its sub-questions.
        ShikenInfo(Problem, No).QuestionInfo(1).Skill = "8"
        ShikenInfo(Problem, No).QuestionInfo(1).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(1).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(1).Point1 = 1

        '=========================================================================
        '   (2-1-A-2) 2-a-2
        '=========================================================================
        No += 1
        ' Entry (1,1), reached after the first increment. No = 1 gives e02-02.xlsx. The lead text
        ' for a two-part task is repeated word for word in every such block rather than stored
        ' once, so changing its wording means editing each block.
        ShikenInfo(Problem, No).QuestionFile = "e02-02.xlsx"
        ShikenInfo(Problem, No).Question = "次の2つの操作を実行してください。"
        ShikenInfo(Problem, No).SetsumonCount = 2

        '---------------------------------------------------------------------------------------------------------------
        '   設問1：４．　書式のコピー/貼り付け
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(0).Question = "１．　書式のコピー/貼り付けを使用して、セル範囲C4:K7の書式を、セル範囲C10:K14、" & _
            "C17:K21、C24:K27にコピーします。"
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID2 = 0
        ' The format-copy sub-question, which spans four cell ranges, is tagged Skill "3", the
        ' same tag as the print-title sub-question in entry (1,0).
        ShikenInfo(Problem, No).QuestionInfo(0).Skill = "3"
        ShikenInfo(Problem, No).QuestionInfo(0).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(0).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(0).Point1 = 1

        '---------------------------------------------------------------------------------------------------------------
        '   設問2：６．　スパークライン
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(1).Question = "２．　セルL8、L15、L22、L28に4月から9月の集客数を表す縦棒スパークラインを作成しま" & _
            "す。"
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID2 = 0
        ' The sparkline sub-question is tagged Skill "6". Its text above is split across two
        ' source lines with & _ only to keep the lines short, so the stored string has no line
        ' break at the split.
        ShikenInfo(Problem, No).QuestionInfo(1).Skill = "6"
        ShikenInfo(Problem, No).QuestionInfo(1).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(1).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(1).Point1 = 1

        '=========================================================================
        '   (2-1-A-3) 2-a-3
        '=========================================================================
        No += 1
        ' Entry (1,2): No = 2 gives e02-03.xlsx. Both of its sub-questions work on data that is
        ' already in the workbook.
        ShikenInfo(Problem, No).QuestionFile = "e02-03.xlsx"
        ShikenInfo(Problem, No).Question = "次の2つの操作を実行してください。"
        ShikenInfo(Problem, No).SetsumonCount = 2

        '---------------------------------------------------------------------------------------------------------------
        '   設問1：１．　並べ替え
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(0).Question = "１．　テーブルのデータを「種別」の降順に、「種別」が同じ場合は「エネルギー」の昇順" & _
            "に並べ替えます。"
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID2 = 0
        ' The two-key sort (descending on one column, with ascending order on a second column to
        ' break ties) is tagged Skill "8". It still counts as a single sub-question.
        ShikenInfo(Problem, No).QuestionInfo(0).Skill = "8"
        ShikenInfo(Problem, No).QuestionInfo(0).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(0).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(0).Point1 = 1

        '---------------------------------------------------------------------------------------------------------------
        '   設問2：１．　コメント
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(1).Question = "２．　セルB3のコメント「Noは売上順です。」を「Noは人気順です。」に変更します。"
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID2 = 0
        ' The sub-question that rewrites the comment text in cell B3 from one sentence to another
        ' is tagged Skill "7".
        ShikenInfo(Problem, No).QuestionInfo(1).Skill = "7"
        ShikenInfo(Problem, No).QuestionInfo(1).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(1).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(1).Point1 = 1

        '=========================================================================
        '   (2-1-A-4) 2-a-4
        '=========================================================================
        No += 1
        ' Entry (1,3): No = 3 gives e02-04.xlsx. Its first sub-question works on a SmartArt
        ' graphic and its second on worksheet tabs.
        ShikenInfo(Problem, No).QuestionFile = "e02-04.xlsx"
        ShikenInfo(Problem, No).Question = "次の2つの操作を実行してください。"
        ShikenInfo(Problem, No).SetsumonCount = 2

        '---------------------------------------------------------------------------------------------------------------
        '   設問1：１．　SmartArtグラフィック
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(0).Question = "１．　ワークシート「案内」のSmartArtグラフィックのレイアウトを「段違いステップ」に" & _
            "、スタイルを「パステル」に変更し、方向を右から左に反転します。"
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID2 = 0
        ' The SmartArt sub-question asks for three changes at once (layout, style and reversed
        ' direction), but it is stored as one slot tagged Skill "6", with Point1 of 1 like every
        ' other sub-question.
        ShikenInfo(Problem, No).QuestionInfo(0).Skill = "6"
        ShikenInfo(Problem, No).QuestionInfo(0).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(0).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(0).Point1 = 1

        '---------------------------------------------------------------------------------------------------------------
        '   設問2：４．　シートの見出し
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(1).Question = "２．　各月の予約表のシート見出しに異なる色を設定します。"
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID2 = 0
        ' Giving each monthly sheet tab its own colour is tagged Skill "4".
        ShikenInfo(Problem, No).QuestionInfo(1).Skill = "4"
        ShikenInfo(Problem, No).QuestionInfo(1).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(1).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(1).Point1 = 1

        '=========================================================================
        '   (2-1-A-5) 2-a-5
        '=========================================================================
        No += 1
        ' Entry (1,4): No = 4 gives e02-05.xlsx.
        ShikenInfo(Problem, No).QuestionFile = "e02-05.xlsx"
        ShikenInfo(Problem, No).Question = "次の2つの操作を実行してください。"
        ShikenInfo(Problem, No).SetsumonCount = 2

        '---------------------------------------------------------------------------------------------------------------
        '   設問1：１．　名前（範囲）
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(0).Question = "１．　セルE8に最高価格、セルG8に最低価格を求める数式を入力します。なお数式には範" & _
            "囲として登録されている名前を使用します。"
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID2 = 0
        ' The maximum and minimum price formulas in E8 and G8, which must use a registered range
        ' name, are tagged Skill "5". The other formula sub-questions later in this routine use
        ' the same tag.
        ShikenInfo(Problem, No).QuestionInfo(0).Skill = "5"
        ShikenInfo(Problem, No).QuestionInfo(0).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(0).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(0).Point1 = 1

        '---------------------------------------------------------------------------------------------------------------
        '   設問2：２．　ヘッダー、フッター
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(1).Question = "２．　フッターに「シート名, Page 1」の形式で表示するフィールドを追加します。さらに" & _
            "ヘッダーの右側に、今日の日付を表示するフィールドを追加します。"
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID2 = 0
        ' Adding a sheet-name and page footer field and a header date field is tagged Skill "1".
        ShikenInfo(Problem, No).QuestionInfo(1).Skill = "1"
        ShikenInfo(Problem, No).QuestionInfo(1).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(1).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(1).Point1 = 1

        '=========================================================================
        '   (2-1-A-6) 2-a-6
        '=========================================================================
        No += 1
        ' Entry (1,5): No = 5 gives e02-06.xlsx.
        ShikenInfo(Problem, No).QuestionFile = "e02-06.xlsx"
        ShikenInfo(Problem, No).Question = "次の2つの操作を実行してください。"
        ShikenInfo(Problem, No).SetsumonCount = 2

        '---------------------------------------------------------------------------------------------------------------
        '   設問1：２．　範囲の再定義
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(0).Question = "１．　「イベントA_4月3週」という名前で登録されているセル範囲がイベントAの4月3週の" & _
            "データのみを含むように変更します。"
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID2 = 0
        ' Narrowing an existing named range so it covers only one event's week of data is tagged
        ' Skill "5".
        ShikenInfo(Problem, No).QuestionInfo(0).Skill = "5"
        ShikenInfo(Problem, No).QuestionInfo(0).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(0).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(0).Point1 = 1

        '---------------------------------------------------------------------------------------------------------------
        '   設問2：１．　条件付き書式
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(1).Question = "２．　条件付き書式で独自のルールを作成して、「来場者数」の値が400以上のセルに文字" & _
            "の太字、オレンジの塗りつぶし（一覧の一番下、左から3番目）の書式を適用し、200未満のセルには文字の色に標準の色の赤の書式を適用します（注意：" & _
            "指示された設定を除いて、既定の設定をそのまま使用します）。"
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID2 = 0
        ' The conditional-format text is built from three joined pieces. It defines two rules (400
        ' or more, and under 200), yet both are stored in a single slot worth one point and tagged
        ' Skill "8".
        ShikenInfo(Problem, No).QuestionInfo(1).Skill = "8"
        ShikenInfo(Problem, No).QuestionInfo(1).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(1).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(1).Point1 = 1

        '=========================================================================
        '   (2-1-A-7) 2-a-7
        '=========================================================================
        No += 1
        ' Entry (1,6): No = 6 gives e02-07.xlsx.
        ShikenInfo(Problem, No).QuestionFile = "e02-07.xlsx"
        ShikenInfo(Problem, No).Question = "次の2つの操作を実行してください。"
        ShikenInfo(Problem, No).SetsumonCount = 2

        '---------------------------------------------------------------------------------------------------------------
        '   設問1：３．　改ページプレビューとユーザー設定のビュー、１．　ページ設定
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(0).Question = "１．　改ページプレビューで表示し、表示倍率を80パーセントに設定します。この設定をユー" & _
            "ザー設定のビューとして「全体イメージ」という名前で保存します" & vbCrLf & _
            "　　　（注意：指示された設定を除いて、既定の設定をそのまま使用します）。"
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID2 = 0
        ' Slot 0's text is the only one in this routine with an embedded vbCrLf. The bracketed
        ' note therefore shows on its own line, led by full-width spaces that line it up under the
        ' instruction. Its banner names two topics, but it is still one sub-question, tagged Skill
        ' "4".
        ShikenInfo(Problem, No).QuestionInfo(0).Skill = "4"
        ShikenInfo(Problem, No).QuestionInfo(0).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(0).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(0).Point1 = 1

        '---------------------------------------------------------------------------------------------------------------
        '   設問2：２．　ドキュメント検査
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(1).Question = "２．　ブックに個人情報がないかどうかを検査して、コメントとプロパティのみ削除します" & _
            "。操作が終了したらダイアログボックスを閉じます。"
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID2 = 0
        ' The sub-question that inspects the workbook, removes only comments and properties, and
        ' then closes the dialog is tagged Skill "1".
        ShikenInfo(Problem, No).QuestionInfo(1).Skill = "1"
        ShikenInfo(Problem, No).QuestionInfo(1).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(1).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(1).Point1 = 1

        '=========================================================================
        '   (2-1-A-8) 2-a-8
        '=========================================================================
        No += 1
        ' Entry (1,7): No = 7 gives e02-08.xlsx.
        ShikenInfo(Problem, No).QuestionFile = "e02-08.xlsx"
        ShikenInfo(Problem, No).Question = "次の2つの操作を実行してください。"
        ShikenInfo(Problem, No).SetsumonCount = 2

        '---------------------------------------------------------------------------------------------------------------
        '   設問1：１．　括弧
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(0).Question = "１．　ワークシート「分析」のセルG13の数式の計算の優先順位をかっこを使用して変更し、" & _
            "2008年から2009年の正しい売上高増加率を求めます。"
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID2 = 0
        ' Adding parentheses to the formula in G13 so that it yields the correct growth rate is
        ' tagged Skill "5".
        ShikenInfo(Problem, No).QuestionInfo(0).Skill = "5"
        ShikenInfo(Problem, No).QuestionInfo(0).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(0).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(0).Point1 = 1

        '---------------------------------------------------------------------------------------------------------------
        '   設問2：２．　ウィンドウ枠の分割
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(1).Question = "２．　ワークシート「2010年」が2つのウィンドウ枠に表示されるように、任意の位置で垂直" & _
            "方向に分割します。"
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID2 = 0
        ' Splitting the sheet vertically into two panes at any position is tagged Skill "4".
        ShikenInfo(Problem, No).QuestionInfo(1).Skill = "4"
        ShikenInfo(Problem, No).QuestionInfo(1).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(1).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(1).Point1 = 1

        '=========================================================================
        '   (2-1-A-9) 2-a-9
        '=========================================================================
        No += 1
        ' Entry (1,8): No = 8 gives e02-09.xlsx.
        ShikenInfo(Problem, No).QuestionFile = "e02-09.xlsx"
        ShikenInfo(Problem, No).Question = "次の2つの操作を実行してください。"
        ShikenInfo(Problem, No).SetsumonCount = 2

        '---------------------------------------------------------------------------------------------------------------
        '   設問1：１．　セル参照
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(0).Question = "１．　ワークシート「注文4月」のセルI4の数式を編集して、数式をセルI47までコピーし" & _
            "ても正しい結果が求められるようにセル参照を指定します。この数式をセルI47までコピーします。"
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID2 = 0
        ' Changing the cell references in I4 so the formula still works when copied down to I47,
        ' then copying it, is a single sub-question tagged Skill "5".
        ShikenInfo(Problem, No).QuestionInfo(0).Skill = "5"
        ShikenInfo(Problem, No).QuestionInfo(0).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(0).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(0).Point1 = 1

        '---------------------------------------------------------------------------------------------------------------
        '   設問2：２．　非表示
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(1).Question = "２．　ワークシート「商品一覧」を非表示にします。"
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID2 = 0
        ' Hiding one worksheet is tagged Skill "4", the same as the pane split in the previous
        ' entry.
        ShikenInfo(Problem, No).QuestionInfo(1).Skill = "4"
        ShikenInfo(Problem, No).QuestionInfo(1).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(1).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(1).Point1 = 1

        '=========================================================================
        '   (2-1-A-10)
        '=========================================================================
        No += 1
        ' Entry (1,9): No = 9 gives e02-10.xlsx. Its banner carries only the first label. From the
        ' next block on, the second banner label runs one behind the first (for example 2-1-A-11
        ' beside 2-a-10), while file names keep following No + 1.
        ShikenInfo(Problem, No).QuestionFile = "e02-10.xlsx"
        ShikenInfo(Problem, No).Question = "次の2つの操作を実行してください。"
        ShikenInfo(Problem, No).SetsumonCount = 2

        '---------------------------------------------------------------------------------------------------------------
        '   設問1：３．関数
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(0).Question = "１．　セルI5の数式を変更して、「今月打率」列の値を「先月打率」列の値と比較した傾向" & _
            "を正しく表示します。"
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID2 = 0
        ' Correcting the trend formula in I5, which compares this month's batting average with
        ' last month's, is tagged Skill "5".
        ShikenInfo(Problem, No).QuestionInfo(0).Skill = "5"
        ShikenInfo(Problem, No).QuestionInfo(0).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(0).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(0).Point1 = 1

        '---------------------------------------------------------------------------------------------------------------
        '   設問2：２．　グラフ
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(1).Question = "２．　グラフの高さと幅を130％に拡大します。"
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID2 = 0
        ' Enlarging the chart's height and width to 130 percent is tagged Skill "6".
        ShikenInfo(Problem, No).QuestionInfo(1).Skill = "6"
        ShikenInfo(Problem, No).QuestionInfo(1).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(1).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(1).Point1 = 1

        '=========================================================================
        '   (2-1-A-11) 2-a-10
        '=========================================================================
        No += 1
        ' Entry (1,10): No = 10 gives e02-11.xlsx. It is the only single-part task among the e02
        ' files, so its lead text drops the word for two and its SetsumonCount is 1.
        ShikenInfo(Problem, No).QuestionFile = "e02-11.xlsx"
        ShikenInfo(Problem, No).Question = "次の操作を実行してください。"
        ' Only QuestionInfo(0) is filled for this entry. Slot 1 is not written here, so a count of
        ' 1 is what marks that slot as outside the task.
        ShikenInfo(Problem, No).SetsumonCount = 1

        '---------------------------------------------------------------------------------------------------------------
        '   設問1：１．オートフィルター
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(0).Question = "１．　オートフィルターを使って、単価が「3000円未満」で、数量が「20以上」のレコードだ" & _
            "けを表示します。"
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID2 = 0
        ' The filter with two conditions (unit price under 3000 and quantity of 20 or more) is
        ' tagged Skill "8", like the sort and replace sub-questions.
        ShikenInfo(Problem, No).QuestionInfo(0).Skill = "8"
        ShikenInfo(Problem, No).QuestionInfo(0).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(0).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(0).Point1 = 1

        '=========================================================================
        '   (2-1-A-12) 2-a-11
        '=========================================================================
        No += 1
        ' Entry (1,11): No = 11 gives e02-12.xlsx.
        ShikenInfo(Problem, No).QuestionFile = "e02-12.xlsx"
        ShikenInfo(Problem, No).Question = "次の2つの操作を実行してください。"
        ShikenInfo(Problem, No).SetsumonCount = 2

        '---------------------------------------------------------------------------------------------------------------
        '   設問1：３．　図
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(0).Question = "１．　ワークシート「案内」の画像の背景を、下辺を現在の位置まで残して削除します。画像" & _
            "の明るさとコントラストを+20％に修整します。"
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID2 = 0
        ' Removing the image background while keeping the bottom edge, and raising brightness and
        ' contrast by 20 percent, form one sub-question tagged Skill "6".
        ShikenInfo(Problem, No).QuestionInfo(0).Skill = "6"
        ShikenInfo(Problem, No).QuestionInfo(0).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(0).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(0).Point1 = 1

        '---------------------------------------------------------------------------------------------------------------
        '   設問2：２．　テーマ
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(1).Question = "２．　ワークシート「予約表4月」で、「見出し2」スタイルのフォントの色を「赤、" & _
            "アクセント2」に変更します（注意：指示された設定を除いて、既定の設定をそのまま使用します）。"
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID2 = 0
        ' The banner says theme, but the text asks to change a cell style's font colour, and the
        ' sub-question is tagged Skill "3". Go by the text and tag, not the banner.
        ShikenInfo(Problem, No).QuestionInfo(1).Skill = "3"
        ShikenInfo(Problem, No).QuestionInfo(1).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(1).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(1).Point1 = 1

        '=========================================================================
        '   (2-1-A-13) 2-a-12
        '=========================================================================
        No += 1
        ' Entry (1,12): No = 12 gives e02-13.xlsx.
        ShikenInfo(Problem, No).QuestionFile = "e02-13.xlsx"
        ShikenInfo(Problem, No).Question = "次の2つの操作を実行してください。"
        ShikenInfo(Problem, No).SetsumonCount = 2

        '---------------------------------------------------------------------------------------------------------------
        '   設問1：２．　関数を使った演算
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(0).Question = "１．　ワークシート「集計」のセルF20に、他の3つのワークシートのセルP11の値を合計す" & _
            "る数式を入力します。"
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID2 = 0
        ' Summing cell P11 across the other three sheets into F20 on the summary sheet is tagged
        ' Skill "5".
        ShikenInfo(Problem, No).QuestionInfo(0).Skill = "5"
        ShikenInfo(Problem, No).QuestionInfo(0).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(0).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(0).Point1 = 1
        '---------------------------------------------------------------------------------------------------------------
        '   設問2：１．　表示形式
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(1).Question = "２．　セルF20の数値が、太字、桁区切りスタイルで表示されるように設定します。"
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID2 = 0
        ' Slot 1 formats the same cell, F20, that slot 0 fills with a formula, so the two
        ' sub-questions act on one cell in turn. This sub-question is tagged Skill "3".
        ShikenInfo(Problem, No).QuestionInfo(1).Skill = "3"
        ShikenInfo(Problem, No).QuestionInfo(1).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(1).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(1).Point1 = 1

        '=========================================================================
        '   (2-1-A-14) 2-a-13
        '=========================================================================
        No += 1
        ' Entry (1,13): No = 13 gives e02-14.xlsx. It is the only e02 entry that attaches before
        ' and after actions to a sub-question.
        ShikenInfo(Problem, No).QuestionFile = "e02-14.xlsx"
        ShikenInfo(Problem, No).Question = "次の2つの操作を実行してください。"
        ShikenInfo(Problem, No).SetsumonCount = 2

        '---------------------------------------------------------------------------------------------------------------
        '   設問1：６．　図形の書式設定とサイズ
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(0).Question = "１．　ワークシート「体力テスト」のグラフ内の吹き出しの形を「円形吹き出し」に変更し" & _
            "、高さを2cmに設定します。"
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID2 = 0
        ' Changing the callout shape and setting its height to 2 cm is tagged Skill "6".
        ShikenInfo(Problem, No).QuestionInfo(0).Skill = "6"
        ShikenInfo(Problem, No).QuestionInfo(0).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(0).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(0).Point1 = 1

        '---------------------------------------------------------------------------------------------------------------
        '   設問2：５．　印刷とファイル保存
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(1).Question = "２．　ワークシート「体力要素の説明」の印刷の向きを「横」にし、［ドキュメント］フォル" & _
            "ダーに「トレーニング例」という名前で、PDFとして保存します。"
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID2 = 0
        ' Switching the print orientation to landscape and saving the sheet as a PDF is tagged
        ' Skill "7".
        ShikenInfo(Problem, No).QuestionInfo(1).Skill = "7"
        ShikenInfo(Problem, No).QuestionInfo(1).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(1).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(1).Point1 = 1
        ' Only slot 1 of this entry sets BeforeQuestion, BeforePara1, AfterQuestion and
        ' AfterPara1. Every other sub-question in the e02 files leaves these fields unassigned
        ' here.
        ShikenInfo(Problem, No).QuestionInfo(1).BeforeQuestion = BeforeQuestion.CheckPDFAddIn
        ' BeforePara1 holds a message, not a path. It says that answering sub-question 2 needs an
        ' add-in able to save in PDF format, and it pairs with the CheckPDFAddIn action above.
        ShikenInfo(Problem, No).QuestionInfo(1).BeforePara1 = "この問題の設問2を解答するには、PDF形式の保存に対応したアドインプログラムが必要です。"
        ShikenInfo(Problem, No).QuestionInfo(1).AfterQuestion = AfterQuestion.CloseDelPdfXps
        ' The after-action parameter is built from GetFolderPath(5) plus the file name the
        ' question tells the user to save under, with a .pdf extension. If the file name in the
        ' question text changes, this path must change to match it.
        ShikenInfo(Problem, No).QuestionInfo(1).AfterPara1 = GetFolderPath(5) & "\トレーニング例.pdf"

        '=========================================================================
        '   (2-1-A-15) 2-b-1
        '=========================================================================
        No += 1
        ' Entry (1,14): No = 14 gives e02-15.xlsx.
        ShikenInfo(Problem, No).QuestionFile = "e02-15.xlsx"
        ShikenInfo(Problem, No).Question = "次の2つの操作を実行してください。"
        ShikenInfo(Problem, No).SetsumonCount = 2

        '---------------------------------------------------------------------------------------------------------------
        '   設問1：５．　置換
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(0).Question = "１．　置換機能を使用して、ワークシート「注文4月」の「商品番号」列にある「104」をす" & _
            "べて「106」に置換します。"
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID2 = 0
        ' Replacing every 104 with 106 in one column through the replace feature is tagged Skill
        ' "8".
        ShikenInfo(Problem, No).QuestionInfo(0).Skill = "8"
        ShikenInfo(Problem, No).QuestionInfo(0).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(0).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(0).Point1 = 1

        '---------------------------------------------------------------------------------------------------------------
        '   設問2：２．　ハイパーリンク
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(1).Question = "２．　ワークシート「注文4月」のセルE1に設定されているハイパーリンクのリンク先を、" & _
            "ワークシート「商品一覧」のセルA1に変更します。"
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID2 = 0
        ' Pointing the hyperlink in E1 at cell A1 of another sheet is tagged Skill "2".
        ShikenInfo(Problem, No).QuestionInfo(1).Skill = "2"
        ShikenInfo(Problem, No).QuestionInfo(1).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(1).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(1).Point1 = 1

        '=========================================================================
        '   (2-1-A-16) 2-b-2
        '=========================================================================
        No += 1
        ' Entry (1,15): No = 15 gives e02-16.xlsx.
        ShikenInfo(Problem, No).QuestionFile = "e02-16.xlsx"
        ShikenInfo(Problem, No).Question = "次の2つの操作を実行してください。"
        ShikenInfo(Problem, No).SetsumonCount = 2

        '---------------------------------------------------------------------------------------------------------------
        '   設問1：２．　セービングオプション
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(0).Question = "１．　ワークシート「2008年」のセル範囲P4:P10の値のみを、ワークシート「集計」のセル" & _
            "範囲B4:B10にコピーします。"
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID2 = 0
        ' The banner names a different topic, but the text asks to copy only the values of P4:P10
        ' into B4:B10 on another sheet. The sub-question is tagged Skill "2".
        ShikenInfo(Problem, No).QuestionInfo(0).Skill = "2"
        ShikenInfo(Problem, No).QuestionInfo(0).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(0).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(0).Point1 = 1

        '---------------------------------------------------------------------------------------------------------------
        '   設問2：４．　列の基本操作
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(1).Question = "２．　ワークシート「2010年」のB列～G列、I列～N列を非表示にします。"
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(Problem, No).QuestionInfo(1).Skill = "3"
        ShikenInfo(Problem, No).QuestionInfo(1).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(1).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(1).Point1 = 1

        '=========================================================================
        '   (2-1-A-17) 2-b-3
        '=========================================================================
        No += 1
        ' Entry (1,16): No = 16 gives e02-17.xlsx.
        ShikenInfo(Problem, No).QuestionFile = "e02-17.xlsx"
        ShikenInfo(Problem, No).Question = "次の2つの操作を実行してください。"
        ShikenInfo(Problem, No).SetsumonCount = 2

        '---------------------------------------------------------------------------------------------------------------
        '   設問1：２．　図
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(0).Question = "１．　画像を「シャープネス50％」に修整し、アート効果の「テクスチャライザー」を設" & _
            "定します。"
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID2 = 0
        ' Setting image sharpness to 50 percent and applying an art effect is tagged Skill "6".
        ShikenInfo(Problem, No).QuestionInfo(0).Skill = "6"
        ShikenInfo(Problem, No).QuestionInfo(0).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(0).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(0).Point1 = 1

        '---------------------------------------------------------------------------------------------------------------
        '   設問2：３．　セルの書式設定
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(1).Question = "２．　セル範囲B1:G1を結合して、文字列を左揃えにします。"
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID2 = 0
        ' Merging B1:G1 and left-aligning the text is tagged Skill "3".
        ShikenInfo(Problem, No).QuestionInfo(1).Skill = "3"
        ShikenInfo(Problem, No).QuestionInfo(1).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(1).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(1).Point1 = 1

        '=========================================================================
        '   (2-1-A-18) 2-b-4
        '=========================================================================
        No += 1
        ' Entry (1,17): No = 17 gives e02-18.xlsx.
        ShikenInfo(Problem, No).QuestionFile = "e02-18.xlsx"
        ShikenInfo(Problem, No).Question = "次の2つの操作を実行してください。"
        ShikenInfo(Problem, No).SetsumonCount = 2

        '---------------------------------------------------------------------------------------------------------------
        '   設問1：２．　名前（範囲）
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(0).Question = "１．　登録されている名前を使って、セルG3に「金額」の列の値を合計する数式を入力し" & _
            "ます。"
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID2 = 0
        ' Entering a total formula in G3 with a registered name is tagged Skill "5", the same as
        ' the named-range task in entry (1,4).
        ShikenInfo(Problem, No).QuestionInfo(0).Skill = "5"
        ShikenInfo(Problem, No).QuestionInfo(0).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(0).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(0).Point1 = 1

        '---------------------------------------------------------------------------------------------------------------
        '   設問2：２．　コメント
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(1).Question = "２．　C列、E列、F列のすべてのコメントを削除します。"
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID2 = 0
        ' Deleting every comment in three columns is tagged Skill "7", like the comment edit in
        ' entry (1,2).
        ShikenInfo(Problem, No).QuestionInfo(1).Skill = "7"
        ShikenInfo(Problem, No).QuestionInfo(1).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(1).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(1).Point1 = 1

        '=========================================================================
        '   (2-1-A-19) 2-b-5
        '=========================================================================
        No += 1
        ' Entry (1,18): No = 18 gives e02-19.xlsx. It is the last entry that follows the e02-NN
        ' naming pattern.
        ShikenInfo(Problem, No).QuestionFile = "e02-19.xlsx"
        ShikenInfo(Problem, No).Question = "次の2つの操作を実行してください。"
        ShikenInfo(Problem, No).SetsumonCount = 2

        '---------------------------------------------------------------------------------------------------------------
        '   設問1：２．　ページ設定
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(0).Question = "１．　ワークシート「案内」の上下の余白を3.5cm、左右の余白を2cm、ヘッダー、フッター" & _
            "の余白を1cmに設定します。"
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID2 = 0
        ' Setting the page, header and footer margins in centimetres is tagged Skill "3".
        ShikenInfo(Problem, No).QuestionInfo(0).Skill = "3"
        ShikenInfo(Problem, No).QuestionInfo(0).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(0).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(0).Point1 = 1

        '---------------------------------------------------------------------------------------------------------------
        '   設問2：８．　フィルハンドル
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(1).Question = "２．　オートフィルを使用して、ワークシート「予約表4月」のセルG4を書式を含まず" & _
            "にデータの最終行までコピーします。"
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(1).ContextID2 = 0
        ' Filling G4 down to the last data row without its formatting is tagged Skill "2".
        ShikenInfo(Problem, No).QuestionInfo(1).Skill = "2"
        ShikenInfo(Problem, No).QuestionInfo(1).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(1).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(1).Point1 = 1

        '=========================================================================
        '   (2-1-A-20) 2-b-6
        '=========================================================================
        No += 1
        ' Entry (1,19), the final one. It breaks the e02-NN pattern and opens the source workbook
        ' named in the instruction. Its sheet is copied into a second workbook that is prepared by
        ' the before action below.
        ShikenInfo(Problem, No).QuestionFile = "体力測定.xlsx"
        ShikenInfo(Problem, No).Question = "次の操作を実行してください。"
        ' This is a single-part task, like entry (1,10), so only slot 0 is filled.
        ShikenInfo(Problem, No).SetsumonCount = 1

        '---------------------------------------------------------------------------------------------------------------
        '   設問1：３．　シートのコピー、４．シートの挿入
        '---------------------------------------------------------------------------------------------------------------
        ShikenInfo(Problem, No).QuestionInfo(0).Question = "１．　ブック「体力測定.xlsx」のワークシート「体力テスト」をコピーして、ブック「" & _
            "体力バランス判定.xlsx」のワークシート「体力要素の説明」と「トレーニング前後判定」の間にコピーします。"
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(Problem, No).QuestionInfo(0).ContextID2 = 0
        ' Copying a sheet into a specific position in another workbook is tagged Skill "4".
        ShikenInfo(Problem, No).QuestionInfo(0).Skill = "4"
        ShikenInfo(Problem, No).QuestionInfo(0).Rank = "A"
        ShikenInfo(Problem, No).QuestionInfo(0).SyouTask = 1
        ShikenInfo(Problem, No).QuestionInfo(0).Point1 = 1
        ' CopyOpenFile receives two paths. BeforePara1 is the second workbook under SourceDir, and
        ' BeforePara2 is the same file name under GetFolderPath(5).
        ShikenInfo(Problem, No).QuestionInfo(0).BeforeQuestion = BeforeQuestion.CopyOpenFile
        ShikenInfo(Problem, No).QuestionInfo(0).BeforePara1 = SourceDir & "\体力バランス判定.xlsx"
        ShikenInfo(Problem, No).QuestionInfo(0).BeforePara2 = GetFolderPath(5) & "\体力バランス判定.xlsx"
        ShikenInfo(Problem, No).QuestionInfo(0).AfterQuestion = AfterQuestion.CloseDelFile
        ' AfterPara1 is assigned the string "1". Like the other parameter fields, it takes text
        ' rather than a number.
        ShikenInfo(Problem, No).QuestionInfo(0).AfterPara1 = "1"
        ' AfterPara2 is read back from BeforePara2 rather than rebuilt, so the after action gets
        ' exactly the path the before action used. This assignment must stay below the BeforePara2
        ' assignment, or it would copy whatever value that field held beforehand.
        ShikenInfo(Problem, No).QuestionInfo(0).AfterPara2 = ShikenInfo(Problem, No).QuestionInfo(0).BeforePara2

    End Sub

End Module
