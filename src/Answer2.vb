' Grades twenty Excel tasks by reading the state of a workbook open in ExcelControl.MyApp through
' the Excel interop object model. CheckQ2 turns a zero-based question index into a call to one of
' twenty private checkers. Each checker grades two parts through the shared Q1 and Q2. It sets
' each one to its starting value and clears it when a comparison fails. Several checkers first
' save the workbook, unzip QuestionFileName into a mostemp folder under GetFolderPath(5), search
' drawing XML as plain text, and then delete that folder. Every private checker opens with On
' Error Resume Next, so a runtime error never stops a check and execution moves on to the next
' statement.
Imports Excel = Microsoft.Office.Interop.Excel

Module Answer2

    ''' <summary>
    ''' 問2の正誤判定を行います。
    ''' </summary>
    ''' <param name="QuestionIndex">問題番号</param>
    ''' <returns>問題の正誤</returns>
    Public Function CheckQ2(ByVal QuestionIndex As Short) As Boolean

        ' The index is zero-based, so 0 selects CheckQ201 and 19 selects CheckQ220. Any value
        ' outside 0 to 19 matches no Case, and CheckQ2 keeps its default of False. QuestionIndex
        ' is passed ByVal, so adding 1 does not change the caller's variable.
        QuestionIndex = QuestionIndex + 1
        Select Case QuestionIndex
            Case 1
                CheckQ2 = CheckQ201()
            Case 2
                CheckQ2 = CheckQ202()
            Case 3
                CheckQ2 = CheckQ203()
            Case 4
                CheckQ2 = CheckQ204()
            Case 5
                CheckQ2 = CheckQ205()
            Case 6
                CheckQ2 = CheckQ206()
            Case 7
                CheckQ2 = CheckQ207()
            Case 8
                CheckQ2 = CheckQ208()
            Case 9
                CheckQ2 = CheckQ209()
            Case 10
                CheckQ2 = CheckQ210()
            Case 11
                CheckQ2 = CheckQ211()
            Case 12
                CheckQ2 = CheckQ212()
            Case 13
                CheckQ2 = CheckQ213()
            Case 14
                CheckQ2 = CheckQ214()
            Case 15
                CheckQ2 = CheckQ215()
            Case 16
                CheckQ2 = CheckQ216()
            Case 17
                CheckQ2 = CheckQ217()
            Case 18
                CheckQ2 = CheckQ218()
            Case 19
                CheckQ2 = CheckQ219()
            Case 20
                CheckQ2 = CheckQ220()
        End Select

    End Function

    ''' <summary>
    ''' 問2-1の正誤判定を行います。
    ''' </summary>
    ''' <returns>問題の正誤</returns>
    Private Function CheckQ201() As Boolean

        On Error Resume Next

        ' Part one passes only when the print title rows are exactly "$3:$3" and no print title
        ' columns are set.
        Q1 = True
        Dim ws As Object
        Dim mBar As Object
        Dim mLen As Integer

        ws = ExcelControl.MyApp.Worksheets("注文4月")
        If ws.PageSetup.PrintTitleRows <> "$3:$3" Then Q1 = False
        If ws.PageSetup.PrintTitleColumns <> "" Then Q1 = False

        ' Part two walks J4:J47. Each cell there needs a first rule that is a solid data bar with
        ' automatic minimum and maximum, the expected bar colour and a tint of zero. A cell with
        ' no rules at all also clears Q2.
        Q2 = True

        For mLen = 4 To 47
            If ws.Cells(mLen, 10).FormatConditions.Count <> 0 Then
                ' Only the first rule of each cell is inspected, so any extra rules on the same
                ' cell are not graded here.
                mBar = ws.Cells(mLen, 10).FormatConditions(1)

                If mBar.Type <> Excel.XlFormatConditionType.xlDataBar Then Q2 = False
                If mBar.MinPoint.Type <> Excel.XlConditionValueTypes.xlConditionValueAutomaticMin Then Q2 = False
                If mBar.MaxPoint.Type <> Excel.XlConditionValueTypes.xlConditionValueAutomaticMax Then Q2 = False
                If mBar.BarColor.Color <> &H28B6FF Then Q2 = False
                If mBar.BarColor.TintAndShade <> 0 Then Q2 = False
                If mBar.BarFillType <> Excel.XlDataBarFillType.xlDataBarFillSolid Then Q2 = False
            Else
                Q2 = False

            End If
        Next

        ' The cells around J4:J47 must carry no rules. These are A4:I47, K1:K47 and row 48 from A
        ' to K, so a bar applied to a wider range fails.
        If ws.Range("A4:I47").FormatConditions.Count <> 0 Then
            Q2 = False
        End If

        If ws.Range("K1:K47").FormatConditions.Count <> 0 Then
            Q2 = False
        End If

        If ws.Range("A48:K48").FormatConditions.Count <> 0 Then
            Q2 = False
        End If

    End Function

    ''' <summary>
    ''' 問2-2の正誤判定を行います。
    ''' </summary>
    ''' <returns>問題の正誤</returns>
    Private Function CheckQ202() As Boolean

        On Error Resume Next

        ' Part one checks that three copied blocks, starting at rows 10, 17 and 24, match the
        ' format of the template rows 4 to 7.
        Q1 = True
        Dim ws As Excel.Worksheet
        Dim mBlock As Integer
        Dim mColumn As Integer
        Dim mRow As Integer
        Dim mRowBase As Integer
        Dim sGroup1 As Excel.SparklineGroup
        Dim sGroup2 As Excel.SparklineGroup
        Dim sGroup3 As Excel.SparklineGroup
        Dim sGroup4 As Excel.SparklineGroup
        Dim mRow2 As Integer

        ws = ExcelControl.MyApp.Worksheets(1)

        '体力テスト得点表のフォーマット確認

        For mBlock = 1 To 3
            For mRow = 0 To 4
                ' After the first mismatch, this exits the row loop. The block loop still runs,
                ' but each later row loop exits at once.
                If Q1 = False Then Exit For
                ' mRow 0 to 4 maps to template rows 4 to 8, and row 8 is redirected to 6. So the
                ' fifth row of each block is compared with row 6. For example, block 2 with mRow 4
                ' compares row 6 with row 21.
                mRow2 = mRow + 4
                If mRow2 = 8 Then mRow2 = 6

                Select Case mBlock
                    Case 1
                        mRowBase = 10
                    Case 2
                        mRowBase = 17
                    Case 3
                        mRowBase = 24
                        ' Block three has only four rows, 24 to 27. At mRow 4 this Exit For leaves
                        ' the row loop, which encloses the Select, before any comparison is made.
                        If mRow = 4 Then Exit For
                End Select

                ' In columns C to K, the fill colour, the bold setting and the line style of all
                ' four edge borders must equal those of the template cell.
                For mColumn = 3 To 11
                    If (ws.Cells(mRow2, mColumn).Interior.Color <> ws.Cells(mRowBase + mRow, mColumn).Interior.Color) Then Q1 = False
                    If (ws.Cells(mRow2, mColumn).Font.Bold <> ws.Cells(mRowBase + mRow, mColumn).Font.Bold) Then Q1 = False
                    If (ws.Cells(mRow2, mColumn).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle <> ws.Cells(mRowBase + mRow, mColumn).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle) Then Q1 = False
                    If (ws.Cells(mRow2, mColumn).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle <> ws.Cells(mRowBase + mRow, mColumn).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle) Then Q1 = False
                    If (ws.Cells(mRow2, mColumn).Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle <> ws.Cells(mRowBase + mRow, mColumn).Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle) Then Q1 = False
                    If (ws.Cells(mRow2, mColumn).Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle <> ws.Cells(mRowBase + mRow, mColumn).Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle) Then Q1 = False

                    If mColumn = 11 Then
                        ' Column K is the exception for values: its value must differ from the
                        ' template's. So a block that copies the template's K value fails.
                        If (ws.Cells(mRow2, mColumn).value = ws.Cells(mRowBase + mRow, mColumn).value) Then Q1 = False
                    End If

                    If Q1 = False Then Exit For

                Next

            Next
        Next

        Q2 = True

        'スパークライングループのオブジェクトを取得
        '1行飛びだとTypeがわからないので、直接指定したSourceDataで取得
        sGroup1 = ws.Range("L8").SparklineGroups(1)
        sGroup2 = ws.Range("L15").SparklineGroups(1)
        sGroup3 = ws.Range("L22").SparklineGroups(1)
        sGroup4 = ws.Range("L28").SparklineGroups(1)

        ' mSourceData is the source text that a single group spanning all four rows reports. Each
        ' of the four tests below also reads sGroup1's source. So when L8's group reports this
        ' combined text, every test goes on to its column-type check whatever the other groups
        ' report.
        Dim mSourceData As String
        mSourceData = "E8:J8,E15:J15,E22:J22,E28:J28"

        ' For separate groups, L8's group passes when its source is "E8:J8" and its type is
        ' column. L15, L22 and L28 are paired with their own rows in the same way.
        If sGroup1.SourceData <> "E8:J8" And sGroup1.SourceData <> mSourceData Then
            Q2 = False
        Else
            If sGroup1.Type <> Excel.XlSparkType.xlSparkColumn Then Q2 = False
        End If
        If sGroup2.SourceData <> "E15:J15" And sGroup1.SourceData <> mSourceData Then
            Q2 = False
        Else
            If sGroup2.Type <> Excel.XlSparkType.xlSparkColumn Then Q2 = False
        End If
        If sGroup3.SourceData <> "E22:J22" And sGroup1.SourceData <> mSourceData Then
            Q2 = False
        Else
            If sGroup3.Type <> Excel.XlSparkType.xlSparkColumn Then Q2 = False
        End If
        If sGroup4.SourceData <> "E28:J28" And sGroup1.SourceData <> mSourceData Then
            Q2 = False
        Else
            If sGroup4.Type <> Excel.XlSparkType.xlSparkColumn Then Q2 = False
        End If

        ''L列にSparkLineGroupがあるのは8, 15, 22, 28行のみのはず
        For mRow = 1 To 27
            If mRow = 8 Or mRow = 15 Or mRow = 22 Or mRow = 28 Then Continue For
            ' Any cell in column L from rows 1 to 27 that holds a sparkline group, other than the
            ' four expected rows, clears Q2. The loop stops at 27, so the skip for row 28 is never
            ' reached.
            If ws.Cells(mRow, 12).SparklineGroups.Count <> 0 Then
                Q2 = False
            End If
        Next

    End Function

    ''' <summary>
    ''' 問2-3の正誤判定を行います。
    ''' </summary>
    ''' <returns>問題の正誤</returns>
    Private Function CheckQ203() As Boolean

        On Error Resume Next

        ' Part one checks the sort of rows 4 to 18. Column C must run in descending text order,
        ' and rows with the same C text must not decrease in column E.
        Q1 = True

        Dim ws As Object
        Dim mRow As Integer
        Dim mStr1 As String
        Dim mStr2 As String

        ws = ExcelControl.MyApp.Worksheets(1)

        For mRow = 4 To 17
            mStr1 = ws.Cells(mRow, 3).Text
            mStr2 = ws.Cells(mRow + 1, 3).Text
            ' StrComp with CompareMethod.Text ignores case. A result below 0 means the upper row
            ' sorts before the lower row, which breaks the descending order and ends the scan.
            If StrComp(mStr1, mStr2, CompareMethod.Text) < 0 Then '優先順位があいまい
                Q1 = False
                Exit For
            ElseIf mStr1 = mStr2 Then
                Dim mVal1 As Integer
                Dim mVal2 As Integer
                mVal1 = ws.Cells(mRow, 5).Value
                ' For tied types, E values such as 579 then 600 pass, while 600 then 579 fail.
                mVal2 = ws.Cells(mRow + 1, 5).Value
                If mVal1 > mVal2 Then '優先順位がめちゃくちゃ
                    Q1 = False
                    Exit For
                End If
            End If
        Next

        ' Row 3, the header, and rows 4, 10 and 15 are spot-checked by substring in columns B to
        ' E. Other rows leave the expected strings empty, so no check applies to them. Reaching
        ' row 16 ends the loop, so rows 16 to 18 are never visited.
        For mRow = 3 To 18
            Dim NumStr As String = ""
            Dim ShuStr As String = ""
            Dim MenStr As String = ""
            Dim EneStr As String = ""

            Select Case mRow
                Case 3 'タイトル
                    NumStr = "No"
                    ShuStr = "種別"
                    MenStr = "メニュー"
                    EneStr = "エネルギー"
                Case 4
                    NumStr = "15"
                    ShuStr = "和食"
                    MenStr = "カレーうどん"
                    EneStr = "579"
                Case 10
                    NumStr = "16"
                    ShuStr = "洋食"
                    MenStr = "えびグラタン"
                    EneStr = "650"
                Case 15
                    NumStr = "4"
                    ShuStr = "中華"
                    MenStr = "しょうゆラーメン"
                    EneStr = "419"
                Case 16
                    Exit For
            End Select

            ' IndexOf returns 0 when the cell text starts with the expected string, so only a
            ' result below 0 means the string is absent. VB's And does not short-circuit, so
            ' IndexOf still runs when the expected string is empty. The NumStr test makes the row
            ' fail anyway only when NumStr is not empty.
            If NumStr <> "" And ws.Cells(mRow, 2).Text.IndexOf(NumStr) < 0 Then
                Q1 = False
            End If
            If ShuStr <> "" And ws.Cells(mRow, 3).Text.IndexOf(ShuStr) < 0 Then
                Q1 = False
            End If
            If MenStr <> "" And ws.Cells(mRow, 4).Text.IndexOf(MenStr) < 0 Then
                Q1 = False
            End If
            If EneStr <> "" And ws.Cells(mRow, 5).Text.IndexOf(EneStr) < 0 Then
                Q1 = False
            End If
        Next

        Q2 = True

        Dim mCom As String
        mCom = ws.Range("B3").Comment.Text
        ' Part two needs B3's comment to be exactly the two lines shown, joined by an LF, and the
        ' sheet must hold exactly one comment.
        If mCom <> "山田:" & vbLf & "Noは人気順です。" Then Q2 = False

        If ws.Comments.Count <> 1 Then Q2 = False

    End Function

    ''' <summary>
    ''' 問2-4の正誤判定を行います。
    ''' </summary>
    ''' <returns>問題の正誤</returns>
    Private Function CheckQ204() As Boolean

        On Error Resume Next

        Q1 = True

        ' The sheet 案内 is activated, but the shapes below are taken from Worksheets(1) by index,
        ' and the third shape is read as the group.
        ExcelControl.MyApp.Worksheets("案内").Activate()

        Dim mGroup As Object
        Dim mShape2 As Excel.Shape

        mGroup = ExcelControl.MyApp.Worksheets(1).Shapes(3)
        mShape2 = ExcelControl.MyApp.Worksheets(1).Shapes(2)

        ' The group must hold exactly five items.
        If mGroup.GroupItems.Count <> 5 Then Q1 = False

        ' 各要素の相対位置を確認
        ' 3つの円の順序
        If mGroup.GroupItems(1).Left <= mGroup.GroupItems(2).Left Then
            Q1 = False
        ElseIf mGroup.GroupItems(2).Left <= mGroup.GroupItems(3).Left Then
            Q1 = False
        End If

        ' Top must strictly increase from item 1 to item 3. Together with Left strictly
        ' decreasing, this places item 1 at the upper right and item 3 at the lower left.
        If mGroup.GroupItems(1).Top >= mGroup.GroupItems(2).Top Then
            Q1 = False
        ElseIf mGroup.GroupItems(2).Top >= mGroup.GroupItems(3).Top Then
            Q1 = False
        End If

        ' 帯の幅
        If mGroup.GroupItems(4).Left < mGroup.GroupItems(2).Left Then
            ' Item 4 must not start left of item 2, and item 5 must start strictly between item 3
            ' and item 1. The ElseIf chain stops at the first failure.
            Q1 = False
        ElseIf mGroup.GroupItems(5).Left <= mGroup.GroupItems(3).Left Then
            Q1 = False
        ElseIf mGroup.GroupItems(5).Left >= mGroup.GroupItems(1).Left Then
            Q1 = False
        End If

        ' Items 4 and 5 may each be at most 50 points wide.
        If mGroup.GroupItems(4).Width > 50 Then
            Q1 = False
        ElseIf mGroup.GroupItems(5).Width > 50 Then
            Q1 = False
        End If

        ' テキストの中身があることの確認
        If mGroup.GroupItems(1).TextFrame2.TextRange.Text.IndexOf("申込みフォーム") < 0 Then Q1 = False
        If mGroup.GroupItems(2).TextFrame2.TextRange.Text.IndexOf("Eメール") < 0 Then Q1 = False
        If mGroup.GroupItems(3).TextFrame2.TextRange.Text.IndexOf("確認メール") < 0 Then Q1 = False

        ' グラデーションリボン: 上に曲がったリボン (位置: 4)
        If mGroup.GroupItems(1).Fill.ForeColor.RGB <> &HA1A2FF Then Q1 = False
        ' Fill type, texture type, gradient style and reflection type are compared as raw numbers
        ' against the values shown.
        If mGroup.GroupItems(1).Fill.Type <> 3 Then Q1 = False
        If mGroup.GroupItems(1).Fill.TextureType <> -2 Then Q1 = False
        If mGroup.GroupItems(1).Fill.GradientStyle <> 1 Then Q1 = False
        If mGroup.GroupItems(1).Reflection.Type <> 0 Then Q1 = False

        ' 光彩
        If mGroup.GroupItems(1).Shadow.Visible <> -1 Then Q1 = False
        If mGroup.GroupItems(1).Shadow.Style <> Microsoft.Office.Core.MsoShadowStyle.msoShadowStyleOuterShadow Then Q1 = False
        If mGroup.GroupItems(1).Shadow.Type <> Microsoft.Office.Core.MsoShadowType.msoShadowMixed Then Q1 = False
        If mGroup.GroupItems(1).Shadow.Size <> 100 Then Q1 = False
        ' The horizontal shadow offset goes to ValueCheckWithError against 0, with a third
        ' argument of 0.0000001.
        If ValueCheckWithError(mGroup.GroupItems(1).Shadow.OffsetX, 0, 0.0000001) = False Then Q1 = False

        ' 線
        If mGroup.GroupItems(1).Line.ForeColor.RGB <> &HFFFFFF Then Q1 = False

        ' Sheet lable color check
        Q2 = True
        ' Part two requires 案内 to have no tab colour, so that Tab.Color reads as False. Sheets 2,
        ' 3 and 4 must each have a tab colour.
        If ExcelControl.MyApp.Worksheets("案内").Tab.Color <> False Then Q2 = False

        Dim mi As Integer
        Dim mj As Integer
        For mi = 2 To 3
            If ExcelControl.MyApp.Worksheets(mi).Tab.Color = False Then Q2 = False

            For mj = mi + 1 To 4
                If ExcelControl.MyApp.Worksheets(mj).Tab.Color = False Then Q2 = False

                ' The nested loops compare the pairs (2,3), (2,4) and (3,4). Any two sheets
                ' sharing a tab colour fail.
                If ExcelControl.MyApp.Worksheets(mi).Tab.Color = ExcelControl.MyApp.Worksheets(mj).Tab.Color Then Q2 = False

            Next

        Next

    End Function

    ''' <summary>
    ''' 問2-5の正誤判定を行います。
    ''' </summary>
    ''' <returns>問題の正誤</returns>
    Private Function CheckQ205() As Boolean

        On Error Resume Next

        Q1 = True

        Dim WorkStr As String
        Dim WorkStr2 As String

        ' Both formulas are uppercased and stripped of spaces before comparison. For example,
        ' "=max( 販売価格 )" becomes "=MAX(販売価格)".
        WorkStr = ExcelControl.MyApp.Worksheets(1).Range("E8").Formula.ToUpper
        WorkStr2 = ExcelControl.MyApp.Worksheets(1).Range("G8").Formula.ToUpper

        WorkStr = WorkStr.Replace(" ", "")
        WorkStr2 = WorkStr2.Replace(" ", "")

        ' E8 must take MAX and G8 must take MIN over the name 販売価格, and no other formula is
        ' accepted.
        If WorkStr <> "=MAX(販売価格)" Then Q1 = False
        If WorkStr2 <> "=MIN(販売価格)" Then Q1 = False

        Q2 = True
        Dim PageS As Object
        Dim WorkStr3 As String
        Dim WorkStr4 As String

        ' Part two checks the header and footer codes with spaces removed. The centre footer must
        ' be the sheet-name code &A and the right footer "Page&P", so "Page &P" passes. The right
        ' header must be the date code &D, and the left and centre header and footer parts must
        ' stay empty.
        PageS = ExcelControl.MyApp.Worksheets(1).PageSetup
        If PageS.LeftFooter <> "" Then Q2 = False
        WorkStr3 = PageS.CenterFooter.Replace(" ", "")
        If WorkStr3 <> "&A" Then Q2 = False
        WorkStr4 = PageS.RightFooter.Replace(" ", "")
        If WorkStr4 <> "Page&P" Then Q2 = False

        WorkStr4 = PageS.RightHeader.Replace(" ", "")
        If WorkStr4 <> "&D" Then Q2 = False
        If PageS.LeftHeader <> "" Then Q2 = False
        If PageS.CenterHeader <> "" Then Q2 = False

    End Function

    ''' <summary>
    ''' 問2-6の正誤判定を行います。
    ''' </summary>
    ''' <returns>問題の正誤</returns>
    Private Function CheckQ206() As Boolean

        On Error Resume Next

        ' Q1 starts False and becomes True only when the workbook holds a name called イベントA_4月3週.
        Q1 = False

        Dim ws As Excel.Worksheet
        Dim myName As Excel.Name
        Dim mRow As Integer
        Dim mCol As Integer
        Dim mFC1 As Excel.FormatCondition
        Dim mFC2 As Excel.FormatCondition
        Dim str1 As String

        ' 名前確認
        For Each myName In ExcelControl.MyApp.Workbooks(1).Names
            If myName.Name = "イベントA_4月3週" Then
                Q1 = True
                str1 = myName.RefersTo
                ' Quotes and dollar signs are removed, so "='4月'!$C$10:$C$16" becomes
                ' "=4月!C10:C16". This lets absolute or relative forms, with or without quotes,
                ' pass.
                str1 = str1.Replace("'", "")
                str1 = str1.Replace("$", "")
                If str1 <> "=4月!C10:C16" Then Q1 = False
                Exit For
            End If
        Next

        Q2 = True
        ws = ExcelControl.MyApp.Worksheets("4月")
        ' Every cell of C3:D16 needs both rules; a cell with fewer fails the part.
        For mRow = 3 To 16
            For mCol = 3 To 4
                ' More than one rule is required, and a cell with three or more rules also passes
                ' this test.
                If ws.Cells(mRow, mCol).FormatConditions.Count > 1 Then
                    ' Rule order is not fixed. The rule whose Formula1 holds "400" after position
                    ' 0 becomes mFC1. For example, "=400" has "400" at index 1, so that rule
                    ' becomes mFC1.
                    If ws.Cells(mRow, mCol).FormatConditions(1).Formula1.IndexOf("400") > 0 Then
                        mFC1 = ws.Cells(mRow, mCol).FormatConditions(1)
                        mFC2 = ws.Cells(mRow, mCol).FormatConditions(2)
                    Else
                        mFC1 = ws.Cells(mRow, mCol).FormatConditions(2)
                        mFC2 = ws.Cells(mRow, mCol).FormatConditions(1)
                    End If

                    ' mFC1 must be a cell-value rule for greater than or equal to 400, with the
                    ' expected fill, bold on and italic off. mFC2 must be a cell-value rule for
                    ' less than 200 with font colour &HFF.
                    If mFC1.Type <> Excel.XlFormatConditionType.xlCellValue Then Q2 = False
                    If mFC1.Operator <> Excel.XlFormatConditionOperator.xlGreaterEqual Then Q2 = False
                    If mFC1.Formula1 <> "=400" Then Q2 = False
                    If mFC1.Interior.Color <> 49407 Then Q2 = False
                    If mFC1.Font.Bold <> True Then Q2 = False
                    If mFC1.Font.Italic <> False Then Q2 = False

                    If mFC2.Type <> Excel.XlFormatConditionType.xlCellValue Then Q2 = False
                    If mFC2.Operator <> Excel.XlFormatConditionOperator.xlLess Then Q2 = False
                    If mFC2.Formula1 <> "=200" Then Q2 = False
                    If mFC2.Font.Color <> &HFF Then Q2 = False
                    ' mFC1's font colour and mFC2's bold must both read back as DBNull.
                    If IsDBNull(mFC1.Font.Color) = False Then Q2 = False
                    If IsDBNull(mFC2.Font.Bold) = False Then Q2 = False
                Else
                    Q2 = False
                End If
            Next
        Next

        ' The cells bordering C3:D16 on every side must carry no rules, so rules applied past the
        ' data range fail.
        If ws.Range("C2:D2").FormatConditions.Count <> 0 Then Q2 = False
        If ws.Range("B3:B17").FormatConditions.Count <> 0 Then Q2 = False
        If ws.Range("C17:D17").FormatConditions.Count <> 0 Then Q2 = False
        If ws.Range("E3:E17").FormatConditions.Count <> 0 Then Q2 = False

    End Function

    ''' <summary>
    ''' 問2-7の正誤判定を行います。
    ''' </summary>
    ''' <returns>問題の正誤</returns>
    Private Function CheckQ207() As Boolean

        On Error Resume Next

        Q1 = True

        ' The first window must be in page break preview. Its zoom goes to ValueCheckWithError
        ' with 80 and a third argument of 0.1.
        If ExcelControl.MyApp.Windows(1).View <> Excel.XlWindowView.xlPageBreakPreview Then Q1 = False
        If ValueCheckWithError(ExcelControl.MyApp.Windows(1).Zoom, 80, 0.1) = False Then Q1 = False

        ' There must be exactly one custom view, named 全体イメージ, and it must include print settings.
        ' The ElseIf chain stops at the first failure.
        If ExcelControl.MyApp.Workbooks(1).CustomViews.Count <> 1 Then
            Q1 = False
        ElseIf ExcelControl.MyApp.Workbooks(1).CustomViews(1).Name <> "全体イメージ" Then
            Q1 = False
        ElseIf ExcelControl.MyApp.Workbooks(1).CustomViews(1).PrintSettings = False Then
            Q1 = False
        End If

        Q2 = True
        Dim wb As Object

        wb = ExcelControl.MyApp.Workbooks(1)
        ' Part two needs no comments on the active sheet, the five built-in properties below read
        ' as empty strings, and a non-empty right header on sheet 1.
        If ExcelControl.MyApp.ActiveSheet.Comments.Count > 0 Then Q2 = False

        ' These properties are looked up by their English built-in names.
        If wb.BuiltinDocumentProperties("Author").Value <> "" Then Q2 = False
        If wb.BuiltinDocumentProperties("Title").Value <> "" Then Q2 = False
        If wb.BuiltinDocumentProperties("Keywords").Value <> "" Then Q2 = False
        If wb.BuiltinDocumentProperties("Comments").Value <> "" Then Q2 = False
        If wb.BuiltinDocumentProperties("Last author").Value <> "" Then Q2 = False

        Dim PageS As Object

        PageS = ExcelControl.MyApp.Worksheets(1).PageSetup
        If PageS.RightHeader = "" Then Q2 = False

    End Function

    ''' <summary>
    ''' 問2-8の正誤判定を行います。
    ''' </summary>
    ''' <returns>問題の正誤</returns>
    Private Function CheckQ208() As Boolean

        On Error Resume Next

        Q1 = True

        Dim ws As Excel.Worksheet
        Dim WorkStr As String

        ws = ExcelControl.MyApp.Worksheets("分析")
        ' The formula is uppercased and stripped of $, spaces and quotes. So
        ' "=('2009年'!$P$11-'2008年'!$P$11)/'2008年'!$P$11" becomes the expected text.
        WorkStr = ws.Range("G13").Formula.ToUpper

        WorkStr = WorkStr.Replace("$", "")
        WorkStr = WorkStr.Replace(" ", "")
        WorkStr = WorkStr.Replace("'", "")
        If WorkStr <> "=(2009年!P11-2008年!P11)/2008年!P11" Then Q1 = False

        Q2 = True

        Dim win As Excel.Window

        ' The sheet 2010年 is activated first, so that ActiveWindow reports the split on that
        ' sheet.
        ExcelControl.MyApp.Worksheets("2010年").Activate()

        win = ExcelControl.MyApp.ActiveWindow
        ' Only a vertical split passes: exactly two panes, SplitRow 0 and a non-zero SplitColumn.
        If win.Split = True Then
            If win.Panes.Count <> 2 Then Q2 = False
            If win.SplitRow <> 0 Then Q2 = False
            If win.SplitColumn = 0 Then Q2 = False
        Else
            Q2 = False
        End If

    End Function

    ''' <summary>
    ''' 問2-9の正誤判定を行います。
    ''' </summary>
    ''' <returns>問題の正誤</returns>
    Private Function CheckQ209() As Boolean

        On Error Resume Next

        Q1 = True

        Dim ws As Excel.Worksheet
        Dim mRow As Integer
        Dim fStr1 As String
        Dim fStr2 As String
        Dim fStr3 As String

        ws = ExcelControl.MyApp.Worksheets("注文4月")

        ' For each row from 4 to 47, the formulas must match exactly. For row 4 these are
        ' "=H4*$I$1" in I, "=F4*G4" in H and "=H4-I4" in J.
        For mRow = 4 To 47
            fStr1 = "=H" & mRow.ToString & "*$I$1"
            If ws.Cells(mRow, 9).Formula <> fStr1 Then
                Q1 = False
                Exit For
            End If
            fStr2 = "=F" & mRow.ToString & "*G" & mRow.ToString
            If ws.Cells(mRow, 8).Formula <> fStr2 Then
                Q1 = False
            End If
            fStr3 = "=H" & mRow.ToString & "-I" & mRow.ToString
            If ws.Cells(mRow, 10).Formula <> fStr3 Then
                Q1 = False
            End If
        Next

        ' I48 must stay empty, so filling the formula one row too far fails.
        If ws.Cells(48, 9).Formula <> "" Then Q1 = False

        Q2 = True

        ' Part two needs exactly two worksheets: the first hidden and the second visible and named
        ' 注文4月. Visible is compared with False and True, which are the values of xlSheetHidden and
        ' xlSheetVisible. So a very hidden sheet, whose value is 2, does not pass as hidden.
        If ExcelControl.MyApp.Worksheets.Count <> 2 Then Q2 = False
        If ExcelControl.MyApp.Worksheets(1).Visible <> False Then Q2 = False
        If ExcelControl.MyApp.Worksheets(2).Visible <> True Then Q2 = False
        If ExcelControl.MyApp.Worksheets(2).Name <> "注文4月" Then Q2 = False

    End Function

    ''' <summary>
    ''' 問2-10の正誤判定を行います。
    ''' </summary>
    ''' <returns>問題の正誤</returns>
    Private Function CheckQ210() As Boolean

        On Error Resume Next

        ' Q1 becomes True only if I5 holds one of the two forms of the IF test. Either form,
        ' H5>=E5 or E5<=H5, is accepted.
        Q1 = False

        If ExcelControl.MyApp.Worksheets(1).Range("I5").Formula = "=IF(H5>=E5,""好調"",""不振"")" Then Q1 = True
        If ExcelControl.MyApp.Worksheets(1).Range("I5").Formula = "=IF(E5<=H5,""好調"",""不振"")" Then Q1 = True

        ' I5's top border weight must equal I6's. I4 must also hold the H4>=E4 form exactly.
        If ExcelControl.MyApp.Worksheets(1).Range("I5").Borders(Excel.XlBordersIndex.xlEdgeTop).Weight <> ExcelControl.MyApp.Worksheets(1).Range("I6").Borders(Excel.XlBordersIndex.xlEdgeTop).Weight Then Q1 = False
        If ExcelControl.MyApp.Worksheets(1).Range("I4").Formula <> "=IF(H4>=E4,""好調"",""不振"")" Then Q1 = False

        Dim mRow As Integer

        For mRow = 4 To 16
            ' From H4 to H16, the formula must contain "=ROUNDDOWN(G" somewhere, since IndexOf
            ' below 0 means the text is absent.
            If ExcelControl.MyApp.Worksheets(1).Cells(mRow, 8).Formula.IndexOf("=ROUNDDOWN(G") < 0 Then Q1 = False
        Next

        For mRow = 6 To 16
            ' Cells I6 to I16 must stay empty, so the IF formula must exist only in I4 and I5.
            If ExcelControl.MyApp.Worksheets(1).Cells(mRow, 9).Formula <> "" Then Q1 = False
        Next

        ' Part two checks the sizes of shapes 1 to 4 of sheet 1, taken by index.
        Q2 = True

        Dim shp1 As Excel.Shape
        Dim shp2 As Excel.Shape
        Dim shp3 As Excel.Shape
        Dim shp4 As Excel.Shape

        shp1 = ExcelControl.MyApp.Worksheets(1).Shapes(1)
        shp2 = ExcelControl.MyApp.Worksheets(1).Shapes(2)
        shp3 = ExcelControl.MyApp.Worksheets(1).Shapes(3)
        shp4 = ExcelControl.MyApp.Worksheets(1).Shapes(4)

        If ValueCheckWithError(shp3.Width, 374.4, 0.5) = False Then Q2 = False
        If ValueCheckWithError(shp3.Height, 292, 0.5) = False Then Q2 = False

        ' Shape 1 is checked against 662 × 37.5 / 100 = 248.25 for width and 466 × 37.5 / 100 =
        ' 174.75 for height, each with a third argument of 3.
        If ValueCheckWithError(shp1.Width, 662.0 * 37.5 / 100, 3) = False Then Q2 = False
        If ValueCheckWithError(shp1.Height, 466.0 * 37.5 / 100, 3) = False Then Q2 = False

        If ValueCheckWithError(shp2.Width, 185.86, 3) = False Then Q2 = False
        If ValueCheckWithError(shp2.Height, 33.53, 3) = False Then Q2 = False

        If ValueCheckWithError(shp4.Width, 54, 3) = False Then Q2 = False
        If ValueCheckWithError(shp4.Height, 28, 3) = False Then Q2 = False

    End Function

    ''' <summary>
    ''' 問2-11の正誤判定を行います。
    ''' </summary>
    ''' <returns>問題の正誤</returns>
    Private Function CheckQ211() As Boolean

        On Error Resume Next

        Q1 = True
        Dim filter1 As Excel.Filter
        Dim filter2 As Excel.Filter

        Dim ws As Object

        ws = ExcelControl.MyApp.Worksheets(1)

        ExcelControl.MyApp.Worksheets(1).Range("B6").Select()

        ' Filters are indexed by column position within the AutoFilter range, so 4 and 5 are the
        ' range's fourth and fifth columns.
        filter1 = ExcelControl.MyApp.Worksheets(1).AutoFilter.Filters(4)
        filter2 = ExcelControl.MyApp.Worksheets(1).AutoFilter.Filters(5)

        ' Both filters must be on. Their single criteria must be exactly "<3000" and ">=20", and
        ' each Operator must be 0. The ElseIf chain stops at the first mismatch.
        If filter1.On = True And filter2.On = True Then
            If filter1.Criteria1 <> "<3000" Then
                Q1 = False
            ElseIf filter2.Criteria1 <> ">=20" Then
                Q1 = False
            ElseIf filter1.Operator <> 0 Then
                Q1 = False
            ElseIf filter2.Operator <> 0 Then
                Q1 = False
            End If
        Else
            Q1 = False
        End If

        ' Filters 1, 2, 3 and 6 must be off. Columns beyond the sixth are not examined.
        If ws.AutoFilter.Filters(1).On = True Then Q1 = False
        If ws.AutoFilter.Filters(2).On = True Then Q1 = False
        If ws.AutoFilter.Filters(3).On = True Then Q1 = False
        If ws.AutoFilter.Filters(6).On = True Then Q1 = False

    End Function


    ''' <summary>
    ''' 問2-12の正誤判定を行います。
    ''' </summary>
    ''' <returns>問題の正誤</returns>
    Private Function CheckQ212() As Boolean

        On Error Resume Next

        Q1 = True

        ' The workbook is saved so that the file on disk matches the open state. Then the xlsx,
        ' which is a zip package, is unpacked into mostemp so drawing1.xml can be searched as
        ' text.
        ExcelControl.MyApp.Workbooks(1).Save()

        DecompressFile(GetFolderPath(5) & "\" & QuestionFileName, GetFolderPath(5) & "\" & "mostemp")

        Dim strInput As String
        Dim strFilePath As String

        strFilePath = GetFolderPath(5) & "\mostemp\xl\drawings\drawing1.xml"
        strInput = ReadTextFile(strFilePath)

        ' drawing1.xml must contain a brightnessContrast element with bright and contrast both set
        ' to 20000, and a backgroundRemoval element.
        If strInput.IndexOf(":brightnessContrast bright=""20000"" contrast=""20000""") < 0 Then Q1 = False
        If strInput.IndexOf(":backgroundRemoval") < 0 Then Q1 = False

        ' The temporary folder and its contents are removed before the object model checks, so the
        ' next unpacking into mostemp does not mix with old files.
        System.IO.Directory.Delete(GetFolderPath(5) & "\mostemp", True)

        Dim mShape As Excel.Shape

        mShape = ExcelControl.MyApp.Worksheets(1).Shapes(1)

        ' The picture's Brightness and Contrast must each be exactly 0.5.
        If mShape.PictureFormat.Brightness <> 0.5 Then Q1 = False
        If mShape.PictureFormat.Contrast <> 0.5 Then Q1 = False

        ' Q2 starts False and becomes True only when a style named 見出し 2 exists. mCnt keeps that
        ' style's index so its font colour can be compared with 5066944.
        Q2 = False
        Dim i As Integer
        Dim mStyle As Excel.Styles
        Dim mCnt As Integer

        mStyle = ExcelControl.MyApp.Workbooks(1).Styles

        mCnt = 0
        For i = 1 To mStyle.Count
            If (mStyle(i).Name = "見出し 2") Then
                mCnt = i
                Q2 = True
                Exit For
            End If
        Next i

        If Q2 = True Then
            If mStyle(mCnt).Font.Color <> 5066944 Then Q2 = False
        End If

    End Function

    ''' <summary>
    ''' 問2-13の正誤判定を行います。
    ''' </summary>
    ''' <returns>問題の正誤</returns>
    Private Function CheckQ213() As Boolean

        On Error Resume Next

        Q1 = True

        Dim WorkStr As String
        Dim mFormat As String
        Dim mFont As Excel.Font
        Dim ws As Excel.Worksheet

        ws = ExcelControl.MyApp.Worksheets("集計")

        ' F20 must evaluate to 800790 through a formula. The formula must start with "=", refer to
        ' P11 and not contain "790". For example, "=800790" holds "790" at index 4 and fails.
        If ws.Range("F20").Value <> 800790 Then Q1 = False
        WorkStr = ws.Range("F20").Formula

        If WorkStr.IndexOf("P11") < 0 Then Q1 = False
        If WorkStr.IndexOf("=") <> 0 Then Q1 = False
        If WorkStr.IndexOf("790") > 0 Then Q1 = False

        Q2 = True

        ' Part two checks F20's format and font. The number format must contain "#,##0" and no
        ' backslash, and the displayed text must start with "800,".
        mFormat = ws.Range("F20").NumberFormat
        mFont = ws.Range("F20").Font

        WorkStr = ws.Range("F20").Text

        If mFont.Bold <> True Then Q2 = False
        If mFormat.IndexOf("#,##0") < 0 Then Q2 = False
        If mFormat.IndexOf("\") >= 0 Then Q2 = False
        If WorkStr.IndexOf("800,") <> 0 Then Q2 = False
        If mFont.Italic <> False Then Q2 = False
        ' -4142 is the value of xlUnderlineStyleNone, so any underline fails. Bold must be on,
        ' italic off, colour 0 and size 12.
        If mFont.Underline <> -4142 Then Q2 = False
        If mFont.Color <> 0 Then Q2 = False
        If mFont.Size <> 12 Then Q2 = False

    End Function

    ''' <summary>
    ''' 問2-14の正誤判定を行います。
    ''' </summary>
    ''' <returns>問題の正誤</returns>
    Private Function CheckQ214() As Boolean

        On Error Resume Next

        Q1 = True

        Dim shp As Excel.Shape
        shp = ExcelControl.MyApp.Worksheets("体力テスト").Shapes(1)

        ' The workbook is saved and unpacked again so that drawing3.xml can be read as text. That
        ' file must name a shape 円形吹き出し 7.
        ExcelControl.MyApp.Workbooks(1).Save()
        DecompressFile(GetFolderPath(5) & "\" & QuestionFileName, GetFolderPath(5) & "\" & "mostemp")

        Dim mStrDraw1 As String
        Dim mPos As Integer
        Dim mStrCy As String
        Dim mCy As Integer

        mStrDraw1 = ReadTextFile(GetFolderPath(5) & "\mostemp\xl\drawings\drawing3.xml")

        If mStrDraw1.IndexOf("name=""円形吹き出し 7""") < 0 Then Q1 = False

        ' Only the first cy attribute in the file is read, whichever element holds it. Up to 10
        ' characters after the opening quote are taken, and the text is cut at the next quote. For
        ' example, cy="720000" gives 720000, which is compared with 960 × 750 = 720000 using a
        ' third argument of 10000.
        mPos = mStrDraw1.IndexOf("cy=""")
        mStrCy = mStrDraw1.Substring(mPos + 4, 10)
        mStrCy = mStrCy.Substring(0, mStrCy.IndexOf(""""))
        mCy = CInt(mStrCy)
        If ValueCheckWithError(mCy, 960 * 750, 10000) = False Then Q1 = False

        System.IO.Directory.Delete(GetFolderPath(5) & "\mostemp", True)

        Q2 = True

        Dim mPageS As Excel.PageSetup
        Dim mPdfFile As String
        Dim mSize As Integer

        ' Part two needs the sheet 体力要素の説明 set to landscape, and トレーニング例.pdf present in the same
        ' folder as the question file.
        mPageS = ExcelControl.MyApp.Worksheets("体力要素の説明").PageSetup
        If mPageS.Orientation <> Excel.XlPageOrientation.xlLandscape Then Q2 = False

        mPdfFile = GetFolderPath(5) & "\トレーニング例.pdf"

        If FileExist(mPdfFile) = False Then
            Q2 = False
        End If

        mSize = Get_File_Size(mPdfFile)
        ' The PDF's size goes to ValueCheckWithError with 59002 and a third argument of 9000.
        If ValueCheckWithError(mSize, 59002, 9000) = False Then Q2 = False

    End Function

    ''' <summary>
    ''' 問2-15の正誤判定を行います。
    ''' </summary>
    ''' <returns>問題の正誤</returns>
    Private Function CheckQ215() As Boolean

        On Error Resume Next

        Q1 = True

        Dim ws As Excel.Worksheet
        Dim rg As Excel.Range
        Dim i As Integer

        ws = ExcelControl.MyApp.Worksheets("注文4月")

        ' Column D must no longer contain any cell whose whole value is "104". The remaining
        ' part-one checks run only when that holds.
        rg = ws.Range("D:D").Find("104", LookAt:=Excel.XlLookAt.xlWhole)

        If rg Is Nothing = False Then Q1 = False

        If Q1 = True Then

            ws.Range("D:D").Select()
            ' The first whole-cell "106" is found within the selected column D. FindNext reuses
            ' that search's settings and wraps back to the start, so five further hits may repeat
            ' earlier cells.
            rg = ExcelControl.MyApp.Selection.Find(What:="106", LookAt:=Excel.XlLookAt.xlWhole)

            If rg Is Nothing = True Then Q1 = False

            For i = 1 To 5
                rg = ws.Cells.FindNext(rg)
                If rg Is Nothing = True Then Q1 = False
                ' Each of the five FindNext hits must lie in column D and below row 9.
                If rg.Column <> 4 Then Q1 = False
                If rg.Row <= 9 Then Q1 = False
            Next

            rg = ws.Range("A1:H47").Find("106", LookAt:=Excel.XlLookAt.xlPart)
            ' The first partial "106" found in A1:H47 must lie in column D or to its right.
            If rg.Column < 4 Then Q1 = False

            rg = ws.Range("A1:C47").Find("104", LookAt:=Excel.XlLookAt.xlPart)
            ' After 44 FindNext steps from a partial "104" search in A1:C47, the hit fails only if
            ' it is neither in row 4 nor in column B. For example, a hit at B20 passes because its
            ' column is 2.
            For i = 1 To 44
                rg = ws.Cells.FindNext(rg)
            Next
            If rg Is Nothing = True Then
                Q1 = False
            ElseIf rg.Row <> 4 And rg.Column <> 2 Then
                Q1 = False
            End If
        End If

        Q2 = True

        ' Part two needs exactly one hyperlink on the sheet. It must point inside the workbook to
        ' 商品一覧!A1 and show 商品一覧. The ElseIf chain stops at the first mismatch.
        If ws.Hyperlinks.Count <> 1 Then
            Q2 = False
        ElseIf ws.Hyperlinks(1).SubAddress <> "商品一覧!A1" Then
            Q2 = False
        ElseIf ws.Hyperlinks(1).TextToDisplay <> "商品一覧" Then
            Q2 = False
        End If
    End Function


    ''' <summary>
    ''' 問2-16の正誤判定を行います。
    ''' </summary>
    ''' <returns>問題の正誤</returns>
    Private Function CheckQ216() As Boolean

        On Error Resume Next

        Q1 = True

        Dim ws As Excel.Worksheet
        Dim ws2 As Excel.Worksheet
        Dim i As Integer

        ws = ExcelControl.MyApp.Worksheets("2008年")
        ws2 = ExcelControl.MyApp.Worksheets("集計")

        For i = 4 To 10
            ' From rows 4 to 10, 集計 column B must equal 2008年 column P in value but differ in fill
            ' colour. Columns C and D of 集計 must be empty, and the A labels of both sheets must
            ' match.
            If ws.Cells(i, 16).Value <> ws2.Cells(i, 2).Value Then Q1 = False
            If ws.Cells(i, 16).Interior.color = ws2.Cells(i, 2).Interior.color Then Q1 = False

            If ws2.Cells(i, 3).Value <> "" Then Q1 = False
            If ws2.Cells(i, 4).Value <> "" Then Q1 = False
            If ws.Cells(i, 1).Value <> ws2.Cells(i, 1).Value Then Q1 = False

        Next
        ' The formula in B11 must refer to B4:B10.
        If ws2.Range("B11").Formula.IndexOf("B4:B10") < 0 Then Q1 = False

        Q2 = True

        ws = ExcelControl.MyApp.Worksheets("2010年")

        If ws.Columns("B:B").Hidden <> True Then Q2 = False
        If ws.Columns("C:C").Hidden <> True Then Q2 = False
        If ws.Columns("D:D").Hidden <> True Then Q2 = False
        If ws.Columns("E:E").Hidden <> True Then Q2 = False
        If ws.Columns("F:F").Hidden <> True Then Q2 = False
        If ws.Columns("G:G").Hidden <> True Then Q2 = False
        If ws.Columns("I:I").Hidden <> True Then Q2 = False
        If ws.Columns("J:J").Hidden <> True Then Q2 = False
        If ws.Columns("K:K").Hidden <> True Then Q2 = False
        If ws.Columns("L:L").Hidden <> True Then Q2 = False
        If ws.Columns("M:M").Hidden <> True Then Q2 = False
        If ws.Columns("N:N").Hidden <> True Then Q2 = False

        If ws.Columns("A:A").Hidden <> False Then Q2 = False
        If ws.Columns("H:H").Hidden <> False Then Q2 = False
        If ws.Columns("O:O").Hidden <> False Then Q2 = False
        If ws.Columns("P:P").Hidden <> False Then Q2 = False
        If ws.Columns("Q:Q").Hidden <> False Then Q2 = False

    End Function

    ''' <summary>
    ''' 問2-17の正誤判定を行います。
    ''' </summary>
    ''' <returns>問題の正誤</returns>
    Private Function CheckQ217() As Boolean

        On Error Resume Next

        Q1 = True

        ' The workbook is saved and unpacked again. drawing1.xml must hold a sharpenSoften element
        ' with amount 50000 and an artisticTexturizer element.
        ExcelControl.MyApp.Workbooks(1).Save()
        DecompressFile(GetFolderPath(5) & "\" & QuestionFileName, GetFolderPath(5) & "\" & "mostemp")

        Dim strInput As String
        Dim strFilePath As String

        strFilePath = GetFolderPath(5) & "\mostemp\xl\drawings\drawing1.xml"
        strInput = ReadTextFile(strFilePath)

        If strInput.IndexOf(":sharpenSoften amount=""50000""") < 0 Then Q1 = False
        If strInput.IndexOf(":artisticTexturizer/") < 0 Then Q1 = False

        System.IO.Directory.Delete(GetFolderPath(5) & "\mostemp", True)

        Q2 = True
        Dim ws As Excel.Worksheet
        Dim rg As Excel.Range

        ws = ExcelControl.MyApp.Worksheets(1)
        rg = ExcelControl.MyApp.Worksheets(1).Range("B1:G1")

        ' B1:G1 must be merged, with horizontal alignment General or Left and vertical alignment
        ' centred.
        If rg.MergeCells = False Then Q2 = False
        If rg.HorizontalAlignment <> Excel.XlHAlign.xlHAlignGeneral And rg.HorizontalAlignment <> Excel.XlHAlign.xlHAlignLeft Then Q2 = False
        If rg.VerticalAlignment <> Excel.XlVAlign.xlVAlignCenter Then Q2 = False

        ' A1, H1 and B2 must not be merged, so a merge that reaches past B1:G1 fails.
        If ws.Range("A1").MergeCells = True Then Q2 = False
        If ws.Range("H1").MergeCells = True Then Q2 = False
        If ws.Range("B2").MergeCells = True Then Q2 = False

    End Function

    ''' <summary>
    ''' 問2-18の正誤判定を行います。
    ''' </summary>
    ''' <returns>問題の正誤</returns>
    Private Function CheckQ218() As Boolean

        On Error Resume Next

        Q1 = True

        Dim ws As Excel.Worksheet
        Dim WorkStr As String

        ws = ExcelControl.MyApp.Worksheets(1)
        ' G3 is read through FormulaArray, and its text must be exactly "=SUM(金額)".
        WorkStr = ws.Range("G3").FormulaArray

        If WorkStr <> "=SUM(金額)" Then Q1 = False

        Q2 = True

        ' Exactly two comments must exist: D9's must contain キャンペーン商品 and D13's must contain 新商品.
        If ws.Comments.Count <> 2 Then Q2 = False
        If ws.Cells(9, 4).Comment.Text.IndexOf("キャンペーン商品") < 0 Then Q2 = False
        If ws.Cells(13, 4).Comment.Text.IndexOf("新商品") < 0 Then Q2 = False

    End Function

    ''' <summary>
    ''' 問2-19の正誤判定を行います。
    ''' </summary>
    ''' <returns>問題の正誤</returns>
    Private Function CheckQ219() As Boolean

        On Error Resume Next

        Q1 = True

        Dim PageS As Excel.PageSetup
        Dim PageS2 As Excel.PageSetup
        Dim PageS3 As Excel.PageSetup
        Dim PageS4 As Excel.PageSetup
        Dim str1 As String
        Dim str2 As String
        Dim ws As Excel.Worksheet
        Dim i As Integer

        PageS = ExcelControl.MyApp.Worksheets("案内").PageSetup

        ' The margins of 案内 are in points. Each one goes to ValueCheckWithError with its expected
        ' value and a third argument of 0.1.
        If ValueCheckWithError(PageS.TopMargin, 99.21, 0.1) = False Then Q1 = False
        If ValueCheckWithError(PageS.BottomMargin, 99.21, 0.1) = False Then Q1 = False
        If ValueCheckWithError(PageS.RightMargin, 56.69, 0.1) = False Then Q1 = False
        If ValueCheckWithError(PageS.LeftMargin, 56.69, 0.1) = False Then Q1 = False
        If ValueCheckWithError(PageS.HeaderMargin, 28.35, 0.1) = False Then Q1 = False
        If ValueCheckWithError(PageS.FooterMargin, 28.35, 0.1) = False Then Q1 = False

        PageS2 = ExcelControl.MyApp.Worksheets(2).PageSetup
        PageS3 = ExcelControl.MyApp.Worksheets(3).PageSetup
        PageS4 = ExcelControl.MyApp.Worksheets(4).PageSetup

        ' Sheet 2's top margin goes to ValueCheckWithError against 54. Its top, left and header
        ' margins are checked against sheet 3, and its bottom, right and footer margins against
        ' sheet 4. So sheets 2, 3 and 4 must share the same margins.
        If ValueCheckWithError(PageS2.TopMargin, 54, 0.1) = False Then Q1 = False
        If ValueCheckWithError(PageS2.TopMargin, PageS3.TopMargin, 0.1) = False Then Q1 = False
        If ValueCheckWithError(PageS2.BottomMargin, PageS4.BottomMargin, 0.1) = False Then Q1 = False
        If ValueCheckWithError(PageS2.LeftMargin, PageS3.LeftMargin, 0.1) = False Then Q1 = False
        If ValueCheckWithError(PageS2.RightMargin, PageS4.RightMargin, 0.1) = False Then Q1 = False
        If ValueCheckWithError(PageS2.HeaderMargin, PageS3.HeaderMargin, 0.1) = False Then Q1 = False
        If ValueCheckWithError(PageS2.FooterMargin, PageS4.FooterMargin, 0.1) = False Then Q1 = False

        Q2 = True

        ws = ExcelControl.MyApp.Worksheets("予約表4月")
        For i = 5 To 33
            str1 = ws.Cells(i, 7).Formula
            ' For row 5 the expected text is "=SUM(C5:F5)", and the comparison is exact.
            str2 = "=SUM(C" & i & ":F" & i & ")"
            If str1 <> str2 Then Q2 = False
            ' In each row, F and G must have the same fill. F must contain no "=" anywhere, and H
            ' must be empty.
            If ws.Cells(i, 6).Interior.Color <> ws.Cells(i, 7).Interior.Color Then Q2 = False

            If ws.Cells(i, 6).Formula.IndexOf("=") >= 0 Then Q2 = False
            If ws.Cells(i, 8).Formula <> "" Then Q2 = False

        Next

        ' G34 must be empty, so filling the SUM formula past row 33 fails.
        If ws.Cells(34, 7).Formula <> "" Then Q2 = False

    End Function

    ''' <summary>
    ''' 問2-20の正誤判定を行います。
    ''' </summary>
    ''' <returns>問題の正誤</returns>
    Private Function CheckQ220() As Boolean

        On Error Resume Next

        Q1 = True

        Dim bookFrom As Excel.Workbook
        Dim bookTo As Excel.Workbook
        Dim ws As Excel.Worksheet

        ' The question workbook is looked up by its file name, and the target by the name
        ' 体力バランス判定.xlsx. Both must be open in the same Excel instance.
        bookFrom = ExcelControl.MyApp.Workbooks(QuestionFileName)
        bookTo = ExcelControl.MyApp.Workbooks("体力バランス判定.xlsx")

        ws = ExcelControl.MyApp.Workbooks("体力バランス判定.xlsx").Worksheets(2)

        bookTo.Activate()

        ' The target workbook must hold exactly three sheets, in this order. The ElseIf chain
        ' stops at the first name that does not match.
        If bookTo.Worksheets.Count <> 3 Then
            Q1 = False
        ElseIf bookTo.Worksheets(1).Name <> "体力要素の説明" Then
            Q1 = False
        ElseIf bookTo.Worksheets(2).Name <> "体力テスト" Then
            Q1 = False
        ElseIf bookTo.Worksheets(3).Name <> "トレーニング前後判定" Then
            Q1 = False
        End If

        ' In the target's 体力テスト sheet, A1 must contain ■体力テスト得点表. The question workbook must still
        ' hold exactly two sheets, 身長と体重 and 体力テスト.
        If bookTo.Worksheets("体力テスト").Range("A1").Value.IndexOf("■体力テスト得点表") < 0 Then Q1 = False
        bookFrom.Activate()
        If bookFrom.Worksheets.Count <> 2 Then Q1 = False
        If bookFrom.Worksheets(1).Name <> "身長と体重" Then Q1 = False
        If bookFrom.Worksheets(2).Name <> "体力テスト" Then Q1 = False

    End Function

End Module
