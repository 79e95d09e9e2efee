' Checks a learner's answers to twenty spreadsheet tasks by reading the live Excel state through
' the shared MyApp object. CheckQ4 picks one private checker from a zero-based task index. Each
' checker makes two passes. It first sets Q1 and then Q2 to True, and clears each one on every
' failed check, so one failure anywhere in a pass leaves that flag False. Every checker starts
' with On Error Resume Next, so a failing COM call does not stop it and the later checks still
' run. Two checkers save the workbook, unzip it into a temporary folder under My Documents, search
' the drawing XML, and then delete that folder.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Module Answer4
    ''' <summary>
    ''' Routes a task number to its checker and returns whatever that checker returns. An index
    ''' outside the handled range matches no Case, so nothing is assigned and the function returns
    ''' the Boolean default, False.
    ''' </summary>
    Public Function CheckQ4(ByVal QuestionIndex As Short) As Boolean

        ' The caller's index is zero-based. Adding 1 maps index 0 to CheckQ401 and index 19 to
        ' CheckQ420. ByVal keeps this change local.
        QuestionIndex = QuestionIndex + 1
        Select Case QuestionIndex
            Case 1
                CheckQ4 = CheckQ401()
            Case 2
                CheckQ4 = CheckQ402()
            Case 3
                CheckQ4 = CheckQ403()
            Case 4
                CheckQ4 = CheckQ404()
            Case 5
                CheckQ4 = CheckQ405()
            Case 6
                CheckQ4 = CheckQ406()
            Case 7
                CheckQ4 = CheckQ407()
            Case 8
                CheckQ4 = CheckQ408()
            Case 9
                CheckQ4 = CheckQ409()
            Case 10
                CheckQ4 = CheckQ410()
            Case 11
                CheckQ4 = CheckQ411()
            Case 12
                CheckQ4 = CheckQ412()
            Case 13
                CheckQ4 = CheckQ413()
            Case 14
                CheckQ4 = CheckQ414()
            Case 15
                CheckQ4 = CheckQ415()
            Case 16
                CheckQ4 = CheckQ416()
            Case 17
                CheckQ4 = CheckQ417()
            Case 18
                CheckQ4 = CheckQ418()
            Case 19
                CheckQ4 = CheckQ419()
            Case 20
                CheckQ4 = CheckQ420()
        End Select
    End Function

    ''' <summary>
    ''' Checks that the workbook has two sheets, named as required, and that the same table sits in
    ''' A6:F11 on both sheets with nothing around it.
    ''' </summary>
    Private Function CheckQ401() As Boolean
        ' From here on a thrown COM error, such as a missing second sheet, moves on to the next
        ' statement instead of ending the method.
        On Error Resume Next

        Q1 = True

        'シートの数を確認
        If MyApp.Worksheets.Count <> 2 Then Q1 = False

        'シートの名称をチェック
        If MyApp.Worksheets(1).Name <> "前期" Then Q1 = False

        ' The second sheet's name only has to contain "Sheet" somewhere, so "Sheet2" and "Sheet3"
        ' both pass.
        If MyApp.Worksheets(2).Name.IndexOf("Sheet") < 0 Then Q1 = False


        'データが２枚目のシートにコピーされているか
        Q2 = True

        'セルのデータを確認
        Dim CellData(,) As String = New String(5, 5) {}

        ' CellData is the expected table, indexed from sheet row 6 and column A, so CellData(r, c)
        ' belongs to cell (r + 6, c + 1). The figures keep their thousands separators because they
        ' are converted with CInt before the numeric compare.
        CellData(0, 0) = "" : CellData(0, 1) = "" : CellData(0, 2) = "食料品" : CellData(0, 3) = "日用品" : CellData(0, 4) = "雑貨" : CellData(0, 5) = "売上"

        CellData(1, 0) = "後期" : CellData(1, 1) = "東原店" : CellData(1, 2) = "18,560" : CellData(1, 3) = "14,320" : CellData(1, 4) = "7,550" : CellData(1, 5) = "40,430"

        CellData(2, 0) = "" : CellData(2, 1) = "西山店" : CellData(2, 2) = "22,540" : CellData(2, 3) = "18,650" : CellData(2, 4) = "8,650" : CellData(2, 5) = "49,840"

        CellData(3, 0) = "" : CellData(3, 1) = "港南店" : CellData(3, 2) = "25,400" : CellData(3, 3) = "14,230" : CellData(3, 4) = "7,690" : CellData(3, 5) = "47,320"

        CellData(4, 0) = "" : CellData(4, 1) = "川北店" : CellData(4, 2) = "20,300" : CellData(4, 3) = "14,950" : CellData(4, 4) = "6,420" : CellData(4, 5) = "41,670"

        CellData(5, 0) = "" : CellData(5, 1) = "合計" : CellData(5, 2) = "86,800" : CellData(5, 3) = "62,150" : CellData(5, 4) = "30,310" : CellData(5, 5) = "179,260"

        ' Walks the block A6:F11, one sheet row and column at a time, and applies one of three
        ' rules to each cell.
        For nRow As Integer = 6 To 11
            For nCol As Integer = 1 To 6
                ' In column A only row 7 is checked, and there the two sheets must differ: sheet 1
                ' must read 前期 and sheet 2 後期. Column A of rows 8 to 11 is not checked at all.
                If (nRow >= 7) And (nCol = 1) Then
                    If nRow = 7 Then
                        If MyApp.Worksheets(1).Cells(nRow, nCol).Value <> "前期" Then Q2 = False
                        If MyApp.Worksheets(2).Cells(nRow, nCol).Value <> "後期" Then Q2 = False
                    End If
                Else
                    ' Header row 6 and the store-name column B are text, so both sheets are
                    ' compared with the table string.
                    If (nRow = 6) Or (nCol = 2) Then
                        If MyApp.Worksheets(1).Cells(nRow, nCol).Value() <> CellData(nRow - 6, nCol - 1) Then Q2 = False
                        If MyApp.Worksheets(2).Cells(nRow, nCol).Value <> CellData(nRow - 6, nCol - 1) Then Q2 = False
                    Else
                        ' Numeric cells are checked only on the second sheet. For example, cell
                        ' (8, 3) maps to CellData(2, 2) = "22,540", which CInt turns into 22540
                        ' before the compare.
                        If MyApp.Worksheets(2).Cells(nRow, nCol).Value <> CInt(CellData(nRow - 6, nCol - 1)) Then Q2 = False
                    End If
                End If
            Next
        Next

        ' Rows 1 to 5 across columns A to H must be empty on both sheets. Together with the loops
        ' for rows 12 to 15 and columns G to J, this keeps anything from being written outside the
        ' table.
        For nRow As Integer = 1 To 5
            For nCol As Integer = 1 To 8
                If MyApp.Worksheets(1).Cells(nRow, nCol).Value <> "" Then Q2 = False
                If MyApp.Worksheets(2).Cells(nRow, nCol).Value <> "" Then Q2 = False
            Next
        Next

        For nRow As Integer = 12 To 15
            For nCol As Integer = 1 To 8
                If MyApp.Worksheets(1).Cells(nRow, nCol).Value <> "" Then Q2 = False
                If MyApp.Worksheets(2).Cells(nRow, nCol).Value <> "" Then Q2 = False
            Next
        Next

        ' Columns G to J must be empty from row 1 through row 15 on both sheets.
        For nRow As Integer = 1 To 15
            For nCol As Integer = 7 To 10
                If MyApp.Worksheets(1).Cells(nRow, nCol).Value <> "" Then Q2 = False
                If MyApp.Worksheets(2).Cells(nRow, nCol).Value <> "" Then Q2 = False
            Next
        Next

    End Function

    ''' <summary>
    ''' Q1 checks a Ribbon customisation saved in the Office UI file. Q2 checks that two windows are
    ''' laid out side by side.
    ''' </summary>
    Private Function CheckQ402() As Boolean
        On Error Resume Next

        Q1 = True

        'リボンのカスタマイズを確認
        Dim FilePath As String = OfficeUIFile

        ' With no customisation file, Q1 fails and the text search is skipped.
        If FileExist(FilePath) = False Then
            Q1 = False
        Else
            Dim RibbonStr As String = "idQ=""mso:SelectMenuExcel"" visible=""true"""
            Dim RibbonCustomString As String = ReadTextFile(FilePath)
            If RibbonCustomString.IndexOf(RibbonStr) < 0 Then Q1 = False

            ' Index is where the expected control entry starts. If the entry is missing, Index is
            ' -1 and Q1 has already been cleared.
            Dim Index As Integer = RibbonCustomString.IndexOf(RibbonStr)
            ' Searching from Index + 5 skips the matched entry's own "idQ=". Any later "idQ="mso:"
            ' entry clears Q1, so the expected control must be the last customised entry in the
            ' file.
            If RibbonCustomString.IndexOf("idQ=""mso:", Index + 5) > 0 Then Q1 = False
        End If

        'ウィンドウを並べて表示されているか
        Q2 = True

        ' Exactly two windows are required. The rest of this pass reads Windows(1) and Windows(2).
        If MyApp.Windows.Count <> 2 Then Q2 = False
        ' The two Left values are passed to ValueCheckWithError with a third argument of 100. If
        ' it returns True, Q2 is cleared.
        If ValueCheckWithError(MyApp.Windows(1).Left, MyApp.Windows(2).Left, 100) = True Then Q2 = False
        ' Whichever window is further left is the reference. Its Width is passed to
        ' ValueCheckWithError along with the other window's Left.
        If MyApp.Windows(1).Left < MyApp.Windows(2).Left Then
            If ValueCheckWithError(MyApp.Windows(1).Width, MyApp.Windows(2).Left, 100) = False Then Q2 = False
        Else
            If ValueCheckWithError(MyApp.Windows(2).Width, MyApp.Windows(1).Left, 100) = False Then Q2 = False
        End If

        ' Top is compared with a third argument of 30, and the same goes for Height on the next
        ' line.
        If ValueCheckWithError(MyApp.Windows(1).Top, MyApp.Windows(2).Top, 30) = False Then Q2 = False
        If ValueCheckWithError(MyApp.Windows(1).Height, MyApp.Windows(2).Height, 30) = False Then Q2 = False

        'タイトルを確認
        If (MyApp.Windows(1).Caption.IndexOf("パソコン講座") < 0) And (MyApp.Windows(2).Caption.IndexOf("パソコン講座") < 0) Then Q2 = False
        ' Both caption tests use And, so Q2 is cleared only when neither window's caption contains
        ' the text. One matching window is enough.
        If (MyApp.Windows(1).Caption.IndexOf("e04-") < 0) And (MyApp.Windows(2).Caption.IndexOf("e04-") < 0) Then Q2 = False


    End Function

    ''' <summary>
    ''' Q1 compares the data block A3:I21 with a fixed table. Q2 checks the sparkline group on
    ''' J4:J21.
    ''' </summary>
    Private Function CheckQ403() As Boolean
        On Error Resume Next

        Q1 = True

        '値の比較
        Dim CellData(,) As String = New String(18, 8) {}

        ' The table has 19 rows by 9 columns. Row 0 is the header row, and the later rows hold a
        ' branch code, region, store name and six monthly figures.
        CellData(0, 0) = "支店コード" : CellData(0, 1) = "地区" : CellData(0, 2) = "店名" : CellData(0, 3) = "1月"
        CellData(0, 4) = "2月" : CellData(0, 5) = "3月" : CellData(0, 6) = "4月" : CellData(0, 7) = "5月"
        CellData(0, 8) = "6月" : CellData(1, 0) = "101" : CellData(1, 1) = "東京" : CellData(1, 2) = "新宿"
        CellData(1, 3) = "25" : CellData(1, 4) = "34" : CellData(1, 5) = "22" : CellData(1, 6) = "26"
        CellData(1, 7) = "26" : CellData(1, 8) = "26" : CellData(2, 0) = "103" : CellData(2, 1) = "東京"
        CellData(2, 2) = "浅草" : CellData(2, 3) = "31" : CellData(2, 4) = "26" : CellData(2, 5) = "28"
        CellData(2, 6) = "30" : CellData(2, 7) = "28" : CellData(2, 8) = "28" : CellData(3, 0) = "105"
        CellData(3, 1) = "東京" : CellData(3, 2) = "千代田" : CellData(3, 3) = "40" : CellData(3, 4) = "35"
        CellData(3, 5) = "37" : CellData(3, 6) = "35" : CellData(3, 7) = "20" : CellData(3, 8) = "22"
        CellData(4, 0) = "108" : CellData(4, 1) = "東京" : CellData(4, 2) = "秋葉原" : CellData(4, 3) = "36"
        CellData(4, 4) = "24" : CellData(4, 5) = "29" : CellData(4, 6) = "31" : CellData(4, 7) = "30"
        CellData(4, 8) = "34" : CellData(5, 0) = "110" : CellData(5, 1) = "東京" : CellData(5, 2) = "渋谷"
        CellData(5, 3) = "22" : CellData(5, 4) = "20" : CellData(5, 5) = "30" : CellData(5, 6) = "24"
        CellData(5, 7) = "34" : CellData(5, 8) = "21" : CellData(6, 0) = "112" : CellData(6, 1) = "東京"
        CellData(6, 2) = "銀座" : CellData(6, 3) = "20" : CellData(6, 4) = "34" : CellData(6, 5) = "22"
        CellData(6, 6) = "25" : CellData(6, 7) = "29" : CellData(6, 8) = "26" : CellData(7, 0) = "115"
        CellData(7, 1) = "東京" : CellData(7, 2) = "六本木" : CellData(7, 3) = "34" : CellData(7, 4) = "29"
        CellData(7, 5) = "25" : CellData(7, 6) = "30" : CellData(7, 7) = "26" : CellData(7, 8) = "25"
        CellData(8, 0) = "117" : CellData(8, 1) = "東京" : CellData(8, 2) = "神田" : CellData(8, 3) = "28"
        CellData(8, 4) = "27" : CellData(8, 5) = "26" : CellData(8, 6) = "31" : CellData(8, 7) = "28"
        CellData(8, 8) = "28" : CellData(9, 0) = "102" : CellData(9, 1) = "千葉" : CellData(9, 2) = "習志野"
        CellData(9, 3) = "26" : CellData(9, 4) = "33" : CellData(9, 5) = "24" : CellData(9, 6) = "28"
        CellData(9, 7) = "33" : CellData(9, 8) = "30" : CellData(10, 0) = "104" : CellData(10, 1) = "神奈川"
        CellData(10, 2) = "平塚" : CellData(10, 3) = "24" : CellData(10, 4) = "35" : CellData(10, 5) = "31"
        CellData(10, 6) = "26" : CellData(10, 7) = "28" : CellData(10, 8) = "33" : CellData(11, 0) = "106"
        CellData(11, 1) = "千葉" : CellData(11, 2) = "柏" : CellData(11, 3) = "37" : CellData(11, 4) = "28"
        CellData(11, 5) = "30" : CellData(11, 6) = "29" : CellData(11, 7) = "28" : CellData(11, 8) = "35"
        CellData(12, 0) = "107" : CellData(12, 1) = "神奈川" : CellData(12, 2) = "川崎" : CellData(12, 3) = "23"
        CellData(12, 4) = "20" : CellData(12, 5) = "35" : CellData(12, 6) = "37" : CellData(12, 7) = "20"
        CellData(12, 8) = "34" : CellData(13, 0) = "109" : CellData(13, 1) = "千葉" : CellData(13, 2) = "市川"
        CellData(13, 3) = "20" : CellData(13, 4) = "26" : CellData(13, 5) = "28" : CellData(13, 6) = "22"
        CellData(13, 7) = "22" : CellData(13, 8) = "34" : CellData(14, 0) = "111" : CellData(14, 1) = "千葉"
        CellData(14, 2) = "木更津" : CellData(14, 3) = "35" : CellData(14, 4) = "30" : CellData(14, 5) = "26"
        CellData(14, 6) = "24" : CellData(14, 7) = "34" : CellData(14, 8) = "26" : CellData(15, 0) = "113"
        CellData(15, 1) = "千葉" : CellData(15, 2) = "船橋" : CellData(15, 3) = "29" : CellData(15, 4) = "24"
        CellData(15, 5) = "30" : CellData(15, 6) = "25" : CellData(15, 7) = "26" : CellData(15, 8) = "25"
        CellData(16, 0) = "114" : CellData(16, 1) = "神奈川" : CellData(16, 2) = "横浜" : CellData(16, 3) = "30"
        CellData(16, 4) = "36" : CellData(16, 5) = "24" : CellData(16, 6) = "20" : CellData(16, 7) = "26"
        CellData(16, 8) = "20" : CellData(17, 0) = "116" : CellData(17, 1) = "神奈川" : CellData(17, 2) = "厚木"
        CellData(17, 3) = "37" : CellData(17, 4) = "34" : CellData(17, 5) = "26" : CellData(17, 6) = "35"
        CellData(17, 7) = "37" : CellData(17, 8) = "25" : CellData(18, 0) = "118" : CellData(18, 1) = "神奈川"
        CellData(18, 2) = "横須賀" : CellData(18, 3) = "36" : CellData(18, 4) = "25" : CellData(18, 5) = "28"
        CellData(18, 6) = "34" : CellData(18, 7) = "35" : CellData(18, 8) = "24"

        ' Sheet row nRow maps to table row nRow - 3, so A3 matches CellData(0, 0). The compare is
        ' late-bound, which lets a numeric cell value be tested against strings such as "25".
        For nRow As Integer = 3 To 21
            For nCol As Integer = 1 To 9
                If MyApp.Worksheets(1).Cells(nRow, nCol).Value <> CellData(nRow - 3, nCol - 1) Then Q1 = False
            Next
        Next

        'スパークラインの確認
        Q2 = True

        ' Takes the first sparkline group that touches J4:J21. The ElseIf chain stops at the first
        ' property that is wrong.
        With MyApp.Worksheets(1).Range("$J$4:$J$21").SparklineGroups(1)
            If .SourceData <> "D4:I21" Then
                Q2 = False
            ElseIf .Type <> XlSparkType.xlSparkColumn Then
                Q2 = False
            ' 18 sparklines means one for each row from 4 to 21 of the source D4:I21.
            ElseIf .Count <> 18 Then
                Q2 = False
            End If
        End With

    End Function

    ''' <summary>
    ''' Q1 checks the workbook's defined names. Q2 checks the merge and alignment of the title
    ''' cells.
    ''' </summary>
    Private Function CheckQ404() As Boolean
        On Error Resume Next

        ' Unlike the other checkers, Q1 starts False here. It becomes True only when the expected
        ' name is found with the right range.
        Q1 = False

        'ユーザー設定されていて、名前とセル範囲のチェック
        Dim nm As Name = Nothing
        ' The first name that matches ends the loop, whether or not its range is $C$4:$C$7.
        For Each nm In MyApp.Workbooks(1).Names
            If nm.Name = "クッキング" Then
                If nm.RefersToRange.Address = "$C$4:$C$7" Then Q1 = True
                Exit For
            End If
        Next

        '同じブック内でユーザー設定がされていないのチェック
        For Each nm In MyApp.Workbooks(1).Names
            ' If a name 料理 also exists, Q1 is cleared no matter what the first loop found.
            If nm.Name = "料理" Then
                Q1 = False
                Exit For
            End If
        Next

        Q2 = True

        '値の比較
        Dim obSheet As Worksheet = MyApp.Worksheets(1)

        With obSheet
            ' A1:C1 must be merged, with general horizontal alignment and centred vertical
            ' alignment. D1, A2 and C2 must stay unmerged, so the merge has not spread beyond
            ' A1:C1.
            If .Range("A1:C1").MergeCells = False Then Q2 = False
            If .Range("A1:C1").HorizontalAlignment <> XlHAlign.xlHAlignGeneral Then Q2 = False
            If .Range("A1:C1").VerticalAlignment <> XlVAlign.xlVAlignCenter Then Q2 = False
            If .Range("D1").MergeCells = True Then Q2 = False
            If .Range("A2").MergeCells = True Then Q2 = False
            If .Range("C2").MergeCells = True Then Q2 = False
        End With


    End Function

    Private Function CheckQ405() As Boolean
        On Error Resume Next

        Q1 = True

        'オートフィルターではなく非表示設定"2行目までで設定している場合もあり

        'フィルター設定の列をチェック
        With MyApp.Worksheets(1)
            ' Reads the Hidden property of whole columns, so this tests column hiding, not filter
            ' state.
            If .Columns("B:B").Hidden <> True Then Q1 = False
            If .Columns("C:C").Hidden <> True Then Q1 = False
            If .Columns("E:E").Hidden <> True Then Q1 = False
            If .Columns("F:F").Hidden <> True Then Q1 = False

            If .Columns("A:A").Hidden <> False Then Q1 = False
            If .Columns("D:D").Hidden <> False Then Q1 = False
            If .Columns("G:G").Hidden <> False Then Q1 = False
            If .Columns("H:H").Hidden <> False Then Q1 = False
            If .Columns("I:I").Hidden <> False Then Q1 = False
        End With

    End Function

    ''' <summary>
    ''' Q1 checks borders and number formats on every tenth row and that no conditional formats
    ''' exist. Q2 checks odd and even page headers and footers.
    ''' </summary>
    Private Function CheckQ406() As Boolean
        On Error Resume Next

        Q1 = True

        ' Any conditional format on sheet 1 fails Q1 at once, and the border loop is skipped.
        If MyApp.Worksheets(1).Cells.FormatConditions.Count <> 0 Then
            Q1 = False
        Else
            ' With Step 10 the loop visits rows 2, 12, 22 and 32. Row 42 is past the limit of 41.
            ' These cell checks read the active sheet rather than Worksheets(1).
            For nRow As Integer = 2 To 41 Step 10
                With MyApp.ActiveSheet.Cells(nRow, 7)
                    If .Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle <> XlLineStyle.xlContinuous Then
                        Q1 = False
                        Exit For
                    End If
                End With

                With MyApp.ActiveSheet.Cells(nRow, 8)
                    If .Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle <> XlLineStyle.xlContinuous Then
                        Q1 = False
                        Exit For
                    End If

                    ' Column H must also not use a number format that contains "G/". Each Exit For
                    ' stops the row loop at the first failing cell.
                    If .NumberFormat.IndexOf("G/") >= 0 Then
                        Q1 = False
                        Exit For
                    End If
                End With
            Next
        End If

        Q2 = True

        ' PS is sheet 1's page setup. Pages(1) is an odd page and Pages(2) an even page once
        ' different odd and even headers are turned on.
        Dim PS As Excel.PageSetup = MyApp.Worksheets(1).PageSetup

        '奇数・偶数ページを違う設定であるか
        If PS.OddAndEvenPagesHeaderFooter = False Then Q2 = False

        'ヘッダー・フッターの設定
        If PS.Pages(1).LeftHeader.Text.IndexOf("企業別売上表") < 0 Then Q2 = False
        ' The title must be in the odd-page left header only. The even-page left header and every
        ' other odd-page header and footer must be empty.
        If PS.Pages(2).LeftHeader.Text <> "" Then Q2 = False

        If PS.Pages(1).CenterHeader.Text <> "" Then Q2 = False
        If PS.Pages(1).RightHeader.Text <> "" Then Q2 = False

        If PS.Pages(1).LeftFooter.Text <> "" Then Q2 = False
        If PS.Pages(1).CenterFooter.Text <> "" Then Q2 = False
        If PS.Pages(1).RightFooter.Text <> "" Then Q2 = False

    End Function

    ''' <summary>
    ''' Q1 checks the number of sheets and that the three named sheets are visible. Q2 checks that a
    ''' hyperlink in the order sheet jumps to cell A1 of the gift sheet.
    ''' </summary>
    Private Function CheckQ407() As Boolean
        On Error Resume Next

        Q1 = True

        'シートの表示
        If MyApp.Worksheets("お好みギフト").Visible = False Then Q1 = False
        If MyApp.Worksheets("注文書").Visible <> True Then Q1 = False
        If MyApp.Worksheets("ギフト").Visible <> True Then Q1 = False

        'シートの枚数
        If MyApp.Worksheets.Count <> 3 Then Q1 = False


        Q2 = True

        ' Only the first hyperlink in H3 is read. Its SubAddress must be exactly the
        ' sheet-qualified reference, quotes and case included.
        If MyApp.Worksheets("注文書").Range("H3").Hyperlinks(1).SubAddress <> "お好みギフト!A1" Then Q2 = False

    End Function

    ''' <summary>
    ''' Works across two open workbooks. Q1 checks the sheet structure of both. Q2 checks that a
    ''' summary row links to the sales sheet and shows the expected totals.
    ''' </summary>
    Private Function CheckQ408() As Boolean
        On Error Resume Next

        Q1 = True

        'ブックＩＤや後が新規ブックされているかを確認
        Dim newWB As Workbook = MyApp.Workbooks(QuestionFileName)
        Dim updateWB As Workbook = MyApp.Workbooks("店舗別売上.xlsx")

        ' Each workbook is activated before it is inspected.
        newWB.Activate()
        If newWB.Worksheets.Count <> 1 Then Q1 = False

        updateWB.Activate()
        ' The updated workbook needs two sheets, and one of them, either first or second, must be
        ' named 集計.
        If updateWB.Worksheets.Count <> 2 Then
            Q1 = False
        ElseIf (updateWB.Worksheets(1).Name <> "集計") And (updateWB.Worksheets(2).Name <> "集計") Then
            Q1 = False
        End If

        ' B5 of 集計 must contain 食料品, and one of the two sheets must be named 売上.
        If updateWB.Worksheets("集計").Range("B5").Value.IndexOf("食料品") < 0 Then Q1 = False
        If (updateWB.Worksheets(1).Name <> "売上") And (updateWB.Worksheets(2).Name <> "売上") Then Q1 = False

        'データの更新されているか確認
        Q2 = True

        ' These are the expected values for B6:E6 of 集計, in column order.
        Dim iSum() As Integer = {89050, 66730, 32310, 188090}

        updateWB.Activate()

        For nCol As Integer = 2 To 5
            ' Summary column nCol reads sales column nCol + 1 in row 10. For example, B6 must
            ' equal C10 of 売上 and hold 89050, which is iSum(0).
            If updateWB.Worksheets("集計").Cells(6, nCol).Value <> updateWB.Worksheets("売上").Cells(10, nCol + 1).Value Then Q2 = False
            If updateWB.Worksheets("集計").Cells(6, nCol).Formula.IndexOf("=売上!") <> 0 Then Q2 = False
            ' The formula must start with "=売上!", which makes the cell a live reference to the
            ' sales sheet rather than a typed value.
            If CInt(updateWB.Worksheets("集計").Cells(6, nCol).Value) <> iSum(nCol - 2) Then Q2 = False
        Next

        ' B7:G10 of the summary must stay empty.
        For nCol As Integer = 2 To 7
            For nRow As Integer = 7 To 10
                If updateWB.Worksheets("集計").Cells(nRow, nCol).Value <> "" Then Q2 = False
            Next
        Next
    End Function

    ''' <summary>
    ''' Q1 needs the first window in Normal view. Q2 needs print titles that repeat columns A to C
    ''' and no repeated rows.
    ''' </summary>
    Private Function CheckQ409() As Boolean
        On Error Resume Next

        Q1 = True
        If MyApp.Windows(1).View <> Excel.XlWindowView.xlNormalView Then Q1 = False

        Q2 = True

        Dim PS As Excel.PageSetup = MyApp.Worksheets(1).PageSetup

        ' PrintTitleRows must be empty and PrintTitleColumns exactly "$A:$C", so the absolute form
        ' is required.
        If PS.PrintTitleRows <> "" Then Q2 = False
        If PS.PrintTitleColumns <> "$A:$C" Then Q2 = False
    End Function

    ''' <summary>
    ''' Q2 is built before Q1 here. Q2 checks a conditional format on I4:I21. Q1 inspects the saved
    ''' drawing XML for an artistic picture effect.
    ''' </summary>
    Private Function CheckQ410() As Boolean
        On Error Resume Next

        Q2 = True

        With MyApp.Worksheets(1)
            For nRow As Integer = 4 To 21
                ' Each cell from I4 to I21 must carry exactly one rule, whatever rule it is. A
                ' missing rule or an extra one fails Q2.
                If .Range("I" & nRow.ToString).FormatConditions.Count = 1 Then
                    With .Range("I" & nRow.ToString).FormatConditions(1)
                        If .Priority <> 1 Then Q2 = False
                        If .Type <> XlFormatConditionType.xlCellValue Then Q2 = False
                        If .Operator <> XlFormatConditionOperator.xlGreaterEqual Then Q2 = False
                        If .Formula1 <> "=30" Then Q2 = False
                        ' RGB(255, 255, 0) is 255 + 255 × 256 = 65535, pure yellow. TintAndShade
                        ' must also be 0, so a lighter or darker shade of yellow fails.
                        If .Interior.Color <> RGB(255, 255, 0) Then Q2 = False     '黄色で立色する ※自動色は不可
                        If .Interior.TintAndShade <> 0 Then Q2 = False
                    End With
                Else
                    Q2 = False
                End If
            Next

            ' Columns G, H and J of the same rows, and I3 and I22 just outside the range, must
            ' have no rules. This limits the rule to I4:I21.
            For nRow As Integer = 4 To 21
                If .cells(nRow, 7).FormatConditions.Count <> 0 Then Q2 = False
                If .cells(nRow, 8).FormatConditions.Count <> 0 Then Q2 = False
                If .cells(nRow, 10).FormatConditions.Count <> 0 Then Q2 = False
            Next

            If .Range("I3").FormatConditions.Count <> 0 Then Q2 = False
            If .Range("I22").FormatConditions.Count <> 0 Then Q2 = False

        End With


        Q1 = True

        ' The workbook is saved before the file is unzipped, so the XML on disk shows the
        ' picture's current state.
        MyApp.Workbooks(1).Save()

        Dim sFileName As String = GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & QuestionFileName
        ' The .xlsx file in My Documents is unzipped into a mostemp folder. The drawing part of
        ' the package is read next.
        DecompressFile(sFileName, GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\mostemp")

        Dim strFile As String = ReadTextFile(GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\mostemp\xl\drawings\drawing1.xml")

        ' The effect is found by a substring that includes its namespace colon, so any namespace
        ' prefix matches.
        If strFile.IndexOf(":artisticPhotocopy") < 0 Then
            Q1 = False
        End If

        ' The temporary folder and all its contents are removed. This runs whether or not the
        ' effect was found.
        IO.Directory.Delete(GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\mostemp", True)
    End Function

    ''' <summary>
    ''' Q1 checks that the validation rules of D8 and E8 were copied down through row 22 along with
    ''' the row colours. Q2 checks the page margins and a date header.
    ''' </summary>
    Private Function CheckQ411() As Boolean
        On Error Resume Next

        Q1 = True

        Dim obSheet As Excel.Worksheet = MyApp.ActiveSheet

        ' D8 and E8 are the reference rules. Each later row must match them on type, operator and
        ' both formulas.
        Dim dv1 As Excel.Validation = obSheet.Range("D8").Validation
        Dim dv2 As Excel.Validation = obSheet.Range("E8").Validation

        ' The nested If/ElseIf chains stop at the first property that differs, though one mismatch
        ' already fails Q1.
        For nRow As Integer = 9 To 22
            With obSheet.Cells(nRow, 4)
                If .Validation.Type <> dv1.Type Then
                    Q1 = False
                Else
                    If .Validation.Operator <> dv1.Operator Then
                        Q1 = False
                    Else
                        If .Validation.Formula1 <> dv1.Formula1 Then
                            Q1 = False
                        ElseIf .Validation.Formula2 <> dv1.Formula2 Then
                            Q1 = False
                        End If
                    End If
                End If
            End With

            With obSheet.Cells(nRow, 5)
                If .Validation.Type <> dv2.Type Then
                    Q1 = False
                Else
                    If .Validation.Operator <> dv2.Operator Then
                        Q1 = False
                    Else
                        If .Validation.Formula1 <> dv2.Formula1 Then
                            Q1 = False
                        ElseIf .Validation.Formula2 <> dv2.Formula2 Then
                            Q1 = False
                        End If
                    End If
                End If
            End With

            ' The fill colours of D and E must match column B of the same row, so the copy must
            ' not have changed the row's colouring.
            If obSheet.Cells(nRow, 4).Interior.Color <> obSheet.Cells(nRow, 2).Interior.Color Then Q1 = False
            If obSheet.Cells(nRow, 5).Interior.Color <> obSheet.Cells(nRow, 2).Interior.Color Then Q1 = False
        Next

        GoTo LBL_SMS011

        For nRow As Integer = 9 To 22
            On Error GoTo LBL_SMS010

            With obSheet.Cells(nRow, 3)
                If .Validation.Type = dv1.Type Then Q1 = False
            End With

            With obSheet.Cells(nRow, 6)
                If .Validation.Type = dv2.Type Then Q1 = False
            End With

LBL_SMS010:

        Next
LBL_SMS011:

        'ページ設定の余白
        On Error Resume Next
        Q2 = True

        ' Margins are in points, at about 28.35 points per centimetre. So 56.69 is 2.0 cm, 141.73
        ' is 5.0 cm, 53.858 is 1.9 cm, 22.677 is 0.8 cm and 51.02 is 1.8 cm.
        Dim ps As Excel.PageSetup = MyApp.Worksheets(1).PageSetup
        With ps
            If ValueCheckWithError(.HeaderMargin, 56.69, 1) = False Then Q2 = False              'ヘッダー行
            If ValueCheckWithError(.TopMargin, 141.73, 1) = False Then Q2 = False              '上
            If ValueCheckWithError(.BottomMargin, 53.858, 1) = False Then Q2 = False             '下
            If ValueCheckWithError(.FooterMargin, 22.677, 1) = False Then Q2 = False             'フッター行
            If ValueCheckWithError(.RightMargin, 51.02, 1) = False Then Q2 = False              '右
            If ValueCheckWithError(.LeftMargin, 51.02, 1) = False Then Q2 = False              '　左
            ' "&D" is Excel's header code for the current date. It must be the only content of the
            ' right header.
            If .RightHeader <> "&D" Then Q2 = False
        End With
    End Function

    ''' <summary>
    ''' Q1 needs every cell comment removed from sheet 1. Q2 checks that the header block at rows 6
    ''' to 11 was transposed into the block at rows 13 to 17, including its colours.
    ''' </summary>
    Private Function CheckQ412() As Boolean
        On Error Resume Next

        Q1 = True '"All Comments not in the design sheet"

        '表定義シートに移してあるか
        If (MyApp.Worksheets(1).Comments.Count <> 0) Then
            Q1 = False
        End If


        'セルのデータを確認
        Q2 = True

        '２列目以降を　表定義シートと比較
        For nCol As Integer = 1 To 3
            For nRow As Integer = 1 To 4
                ' Compares the data cells with the row and column swapped. For example, nCol = 2
                ' and nRow = 3 compares C9 with D15, so B7:D10 maps onto B14:E16.
                If MyApp.Worksheets(1).Cells(nRow + 6, nCol + 1).Value <> MyApp.Worksheets(1).Cells(nCol + 13, nRow + 1).Value Then Q2 = False
            Next
        Next

        ' Compares cell (nRow + 5, nCol) with cell (nCol + 12, nRow), which maps A6:E11 onto
        ' A13:F17.
        For nCol As Integer = 1 To 5
            For nRow As Integer = 1 To 6
                ' The pair E6 and A17 is skipped. At nRow = 6, nCol = 5 the loop exits instead of
                ' comparing E11 with F17.
                If nRow = 1 And nCol = 5 Then
                ElseIf nRow = 6 And nCol = 5 Then
                    Exit For
                Else
                    ' For example, nRow = 2, nCol = 1 compares A7 with B13.
                    If MyApp.Worksheets(1).Cells(nRow + 5, nCol).Value <> MyApp.Worksheets(1).Cells(nCol + 12, nRow).Value Then Q2 = False
                End If
            Next
        Next

        '表定義と見出しが同じ色かチェック
        If MyApp.Worksheets(1).Range("A13:A16").Interior.Color <> MyApp.Worksheets(1).Range("A6").Interior.Color Then
            Q2 = False
        End If

        ' Data cells must take B7's fill. The loop below checks row 13 against header cell A6 and
        ' row 17 against A11.
        If MyApp.Worksheets(1).Range("B14:F16").Interior.Color <> MyApp.Worksheets(1).Range("B7").Interior.Color Then
            Q2 = False
        End If

        For nRow As Integer = 1 To 5
            If MyApp.Worksheets(1).Cells(13, nRow).Interior.Color <> MyApp.Worksheets(1).Range("A6").Interior.Color Then
                Q2 = False
            End If

            If MyApp.Worksheets(1).Cells(17, nRow).Interior.Color <> MyApp.Worksheets(1).Range("A11").Interior.Color Then
                Q2 = False
            End If
        Next
    End Function

    ''' <summary>
    ''' Q1 checks a window split below row 9 without frozen panes. Q2 checks that one custom view
    ''' was saved with the expected name.
    ''' </summary>
    Private Function CheckQ413() As Boolean
        On Error Resume Next

        Q1 = True

        'ウィンドウを分割されているか
        Dim NewWin As Window = MyApp.ActiveWindow

        ' If the active window is not split, Q1 fails at once and the pane checks are skipped.
        With NewWin
            If .Split = True Then
                ' SplitRow 9 means the top pane shows rows 1 to 9.
                If .SplitRow <> 9 Then Q1 = False

                If .Panes.Count <> 2 Then
                    Q1 = False
                Else
                    If .Panes(1).ScrollRow <> 1 Then Q1 = False
                    ' The lower pane must start at row 10, right below the split, and the upper
                    ' pane at row 1. A split that has been scrolled fails.
                    If .Panes(2).ScrollRow <> 10 Then Q1 = False
                End If

                If .FreezePanes = True Then Q1 = False
            Else
                Q1 = False
            End If
        End With


        Q2 = True

        'ユーザー設定ビューの確認
        If MyApp.ActiveWorkbook.CustomViews.Count <> 1 Then
            ' Fails if there is not exactly one custom view, or if the only view has the wrong
            ' name.
            Q2 = False
        ElseIf MyApp.ActiveWorkbook.CustomViews(1).Name <> "画面分割" Then
            Q2 = False
        End If
    End Function

    ''' <summary>
    ''' Q1 checks one sparkline in H6 built from B6:G6. Q2 checks the margins.
    ''' </summary>
    Private Function CheckQ414() As Boolean
        On Error Resume Next

        Q1 = True

        ' The ElseIf chain stops at the first wrong property: source, then type, then count.
        With MyApp.Worksheets(1).Range("$H$6").SparklineGroups(1)
            If .SourceData <> "B6:G6" Then
                Q1 = False
            ElseIf .Type <> XlSparkType.xlSparkColumnStacked100 Then
                Q1 = False
            ElseIf .Count <> 1 Then
                Q1 = False
            End If
        End With

        ' The neighbouring cells H4, H5, H7 and I6 must carry no sparkline group, so the sparkline
        ' cannot have been filled into extra cells.
        If MyApp.Worksheets(1).Range("$H$4").SparklineGroups.Count >= 1 Then Q1 = False
        If MyApp.Worksheets(1).Range("$H$5").SparklineGroups.Count >= 1 Then Q1 = False
        If MyApp.Worksheets(1).Range("$H$7").SparklineGroups.Count >= 1 Then Q1 = False
        If MyApp.Worksheets(1).Range("$I$6").SparklineGroups.Count >= 1 Then Q1 = False

        Q2 = True

        Dim PS As Excel.PageSetup = MyApp.Worksheets(1).PageSetup
        With PS
            ' In points, 85.039 is 3.0 cm, 53.858 is 1.9 cm and 22.677 is 0.8 cm.
            If ValueCheckWithError(.RightMargin, 85.039, 1) = False Then Q2 = False                  '右
            If ValueCheckWithError(.LeftMargin, 85.039, 1) = False Then Q2 = False                  '　左
            If ValueCheckWithError(.TopMargin, 53.858, 1) = False Then Q2 = False                 '上
            If ValueCheckWithError(.BottomMargin, 53.858, 1) = False Then Q2 = False                 '下
            If ValueCheckWithError(.HeaderMargin, 22.677, 1) = False Then Q2 = False                 'ヘッダー行
            If ValueCheckWithError(.FooterMargin, 22.677, 1) = False Then Q2 = False                 'フッター行
        End With
    End Function

    ''' <summary>
    ''' Q1 needs F4's comment shown at all times. Q2 checks the formula in F5 and that F6:F10 still
    ''' hold formulas.
    ''' </summary>
    Private Function CheckQ415() As Boolean
        On Error Resume Next

        'コメントの設定値
        Q1 = True

        Dim rCom As Excel.Range = MyApp.Worksheets(1).Range("F4")

        ' An error here, for example when F4 has no comment, leaves Q1 True.
        If rCom.Comment.Visible = False Then Q1 = False

        '計算式
        Q2 = True

        Dim sFml As String = MyApp.Worksheets(1).Range("F5").Formula

        ' IndexOf("=") must be 0, so the text must begin with "=" and be a formula.
        If sFml.IndexOf("=") <> 0 Then Q2 = False

        ' The row 12 reference must be fixed with $ on the row. Either fixed or relative column is
        ' accepted, and the same goes for E5 and B5 below.
        If (sFml.IndexOf("-$F$12") < 0) And (sFml.IndexOf("-F$12") < 0) Then Q2 = False
        If (sFml.IndexOf("*E5") < 0) And (sFml.IndexOf("*$E5") < 0) Then Q2 = False
        If (sFml.IndexOf("B5") < 0) And (sFml.IndexOf("$B5") < 0) Then Q2 = False

        '置き換えられていないか
        If MyApp.Worksheets(1).Range("F5").Value <> 111000 Then Q2 = False

        'ただの値に置き換えられていないか
        For nRow As Integer = 6 To 10
            ' Each cell from F6 to F10 must also start with "=", so the formula was filled down
            ' and not pasted as values.
            Dim sData As String = MyApp.Worksheets(1).Cells(nRow, 6).Formula
            If sData.IndexOf("=") <> 0 Then Q2 = False
        Next
    End Function

    ''' <summary>
    ''' Q1 checks a single expression-based conditional format over A10:J29. Q2 checks the flip,
    ''' size and position of the second shape on sheet 1.
    ''' </summary>
    Private Function CheckQ416() As Boolean
        On Error Resume Next

        Q1 = True

        'セルの内容を確認
        'FormatConditionで設定人の場合設定を確認する
        '①セルの値＝5で最も大きい数値第一条件と判定されて色が設定されている
        '②セル"H"の値以上セル"H"の値＋5までの条件と判定されて色が設定されている
        '　書式設定の応用対象を直接、又は組み合わせ複数で設定してある
        '③値＝5の条件と判定され色が設定された後、②の条件が判定され色が設定
        '　書式設定の応用対象を行2件以上　組合せの同じ条件複数で設定してある

        If MyApp.Worksheets(1).Range("A10:J29").FormatConditions.Count <> 1 Then
            Q1 = False
        Else
            'セル範囲ごとに上に記載の内容を表しているブロック
            With MyApp.Worksheets(1).Range("A10:J29").FormatConditions(1)
                ' The rule must be formula-based, not a cell-value rule.
                If .Type <> XlFormatConditionType.xlExpression Then
                    Q1 = False  '条件付き書式の設定内容
                End If

                ' The formula must refer to column H with a fixed column. It must either end in
                ' "<=5" or contain "=5>=$H", and it must contain "$H10" so that each row tests its
                ' own H cell.
                If .Formula1.IndexOf("$H") < 0 Then    '設定基準が変わっている
                    Q1 = False
                ElseIf (Right(.Formula1, 3) <> "<=5") And (.Formula1.IndexOf("=5>=$H") < 0) Then    '設定基準が変わっている
                    Q1 = False
                ElseIf .Formula1.IndexOf("$H10") < 0 Then    '列番号が固定されていない
                    Q1 = False
                End If

                If .Interior.ColorIndex <> 43 Then  '値の書式設定の背景色設定の確認
                    Q1 = False
                End If
            End With


            ' Goes over rows 9 to 29 and columns A to J. Row 9 must have no rule, and rows 10 to
            ' 29 must have one. Exit For leaves only the column loop, so the next row is still
            ' checked.
            For nRow As Integer = 9 To 29
                For nCol As Integer = 1 To 10
                    Dim fmcs As Excel.FormatCondition = MyApp.Worksheets(1).Cells(nRow, nCol).FormatConditions(1)

                    If nRow < 10 Then
                        If fmcs Is Nothing = False Then
                            Q1 = False
                            Exit For
                        End If
                    Else
                        If fmcs Is Nothing Then
                            Q1 = False
                            Exit For
                        End If
                    End If
                Next
            Next


            'セル範囲2件分は書式設定の条件が統一されているかを確認条件はOR等で組み合わせ可条件にセル範囲の全外の参照がないか
            If MyApp.Worksheets(1).Range("A1:J100").FormatConditions.Count <> 1 Then
                ' Over the wider range A1:J100 there must still be exactly one rule, so no second
                ' rule exists anywhere nearby.
                Q1 = False
            End If
        End If


        '図形の設定があっているか
        Q2 = True

        ' Shapes(2) is chosen by position in the shapes collection, not by name.
        Dim shCom As Excel.Shape = MyApp.Worksheets(1).Shapes(2)

        If shCom.HorizontalFlip <> MsoTriState.msoTrue Then Q2 = False
        If shCom.VerticalFlip <> MsoTriState.msoFalse Then Q2 = False
        If shCom.Rotation <> 0 Then Q2 = False
        ' Size and position are compared with tolerance arguments of 5, and 3 for Top.
        If ValueCheckWithError(shCom.Width, 96.45, 5) = False Then Q2 = False
        If ValueCheckWithError(shCom.Height, 101.25, 5) = False Then Q2 = False
        If ValueCheckWithError(shCom.Left, 481.5, 5) = False Then Q2 = False
        If ValueCheckWithError(shCom.Top, 4.5, 3) = False Then Q2 = False
    End Function

    ''' <summary>
    ''' Q1 needs the hyperlink removed while the text in A14 is kept. Q2 needs exactly one picture
    ''' object pasted from the document.
    ''' </summary>
    Private Function CheckQ417() As Boolean
        On Error Resume Next

        Q1 = True

        'ハイパーリンクの設定
        If MyApp.Worksheets(1).Hyperlinks.Count > 0 Then Q1 = False

        ' The text must begin with the title, since the index must be 0.
        If MyApp.Worksheets(1).Range("A14").Value.IndexOf("ハーブティーの入れ方") <> 0 Then Q1 = False

        'オブジェクトの貼付を確認
        Q2 = True

        ' The ElseIf chain stops at the first failing test: count, picture type, alt text
        ' containing the title and "Word", position, then a minimum size.
        If MyApp.Worksheets(1).Shapes.Count <> 1 Then
            Q2 = False
        ElseIf MyApp.Worksheets(1).Shapes(1).Type <> MsoShapeType.msoPicture Then
            Q2 = False
        ElseIf MyApp.Worksheets(1).Shapes(1).AlternativeText.IndexOf("ハーブティーの入れ方") < 0 Then
            Q2 = False
        ElseIf MyApp.Worksheets(1).Shapes(1).AlternativeText.IndexOf("Word") < 0 Then
            Q2 = False
        ElseIf ValueCheckWithError(MyApp.Worksheets(1).Shapes(1).Top, 179.25, 10) = False Then
            Q2 = False
        ElseIf ValueCheckWithError(MyApp.Worksheets(1).Shapes(1).Left, 0, 10) = False Then
            Q2 = False
        ElseIf MyApp.Worksheets(1).Shapes(1).Height < 277.5 Then
            Q2 = False
        ElseIf MyApp.Worksheets(1).Shapes(1).Width < 211.5 Then
            Q2 = False
        End If
    End Function

    ''' <summary>
    ''' Q1 checks the IF formula in G4 that shows 合格 against the threshold in F11. Q2 checks that
    ''' the formula was filled down G5:G10 and kept the row formatting.
    ''' </summary>
    Private Function CheckQ418() As Boolean
        On Error Resume Next

        '”合格”が正しい条件で表示されている
        Q1 = True

        Dim strFml As String = MyApp.Worksheets(1).Range("G4").Formula

        ' The two exact forms pass at once. Any other text falls through to the substring checks
        ' below.
        If (strFml = "=IF(F4>=$F$11,""合格"","""")") Or (strFml = "=IF(F4>=F$11,""合格"","""")") Then
            Q1 = True
        Else
            ' Any text with the row fixed on F11 is accepted, including "$F$11". It must also
            ' contain "=IF(".
            If strFml.IndexOf("F$11") < 0 Then Q1 = False
            If strFml.IndexOf("=IF(") < 0 Then Q1 = False
            ' The first literal becomes ,"合格","" and the second ,"","合格". Either order of the two
            ' result arguments is accepted.
            If (strFml.IndexOf(",""合格""," & """""") < 0) And (strFml.IndexOf(","""",""合格""") < 0) Then Q1 = False
        End If

        If MyApp.Worksheets(1).Range("G4").Value <> "合格" Then Q1 = False

        'オートフィルによって他のセルにコピーされているか
        Q2 = True

        ' Q2 is tested only when G4 passed.
        If Q1 = True Then
            For nRow As Integer = 5 To 10
                Dim strFml2 As String = MyApp.Worksheets(1).Cells(nRow, 7).Formula
                If strFml2.IndexOf("F$11") < 0 Then Q2 = False
                If strFml2.IndexOf("=IF(") < 0 Then Q2 = False
                If (strFml2.IndexOf(",""合格""," & """""") < 0) And (strFml2.IndexOf(","""",""合格""") < 0) Then Q2 = False

                ' Each filled cell shows 合格 or an empty string. Its fill must match column F, and
                ' column H of the same row must stay empty.
                If (MyApp.Worksheets(1).Cells(nRow, 7).Value <> "合格") And (MyApp.Worksheets(1).Cells(nRow, 7).Value <> "") Then Q2 = False

                If MyApp.Worksheets(1).Cells(nRow, 6).Interior.Color <> MyApp.Worksheets(1).Cells(nRow, 7).Interior.Color Then Q2 = False
                If MyApp.Worksheets(1).Cells(nRow, 8).Formula <> "" Then Q2 = False
            Next

            If MyApp.Worksheets(1).Range("G11").Formula <> "" Then Q2 = False
        Else
            Q2 = False '再度質問エリアに表示の前提条件を満たしていないので誤答　エラーが出るのでチェック不要
        End If
    End Function

    ''' <summary>
    ''' Q1 checks the sheet count, which sheet is hidden, and the visible sheet's name. Q2 checks a
    ''' three-icon set on E4:E12 and no rules elsewhere.
    ''' </summary>
    Private Function CheckQ419() As Boolean
        On Error Resume Next

        Q1 = True

        'シートの数を確認
        If MyApp.Worksheets.Count <> 2 Then Q1 = False

        ' The first sheet must be hidden and the second visible.
        If MyApp.Worksheets(1).Visible <> False Then Q1 = False
        If MyApp.Worksheets(2).Visible <> True Then Q1 = False

        If MyApp.Worksheets(2).Name <> "商品別売上" Then Q1 = False

        '条付き書式のチェック
        Q2 = True

        With MyApp.Worksheets(2)
            ' There must be exactly one rule over E4:E12 before its properties are read.
            If .Range("E4:E12").FormatConditions.Count <> 1 Then
                Q2 = False
            Else
                ' fmt is declared as Object, so the icon-set properties below are resolved late at
                ' run time.
                Dim fmt As Object = MyApp.Worksheets(2).Range("E4:E12").FormatConditions(1)
                If fmt.Priority <> 1 Then Q2 = False                                    '.Priorityプロパティのチェック
                If fmt.Type <> XlFormatConditionType.xlIconSets Then Q2 = False                                  '.Typeプロパティのチェック
                If fmt.ReverseOrder <> False Then Q2 = False                                '.ReverseOrderプロパティのチェック
                If fmt.ShowIconOnly <> False Then Q2 = False                                '.ShowIconOnlyプロパティのチェック

                With fmt.IconSet
                    If .Count <> 3 Then Q2 = False                                   'IconSetオブジェクトでCountのプロパティが３つかチェック
                    If .ID <> XlIconSet.xl3TrafficLights1 Then Q2 = False                       'IconSet.IDのプロパティOKであるか

                    'IconCriteriaコレクションのプロパティのチェック
                    If fmt.IconCriteria.Count <> 3 Then Q2 = False                       'IconCriteriaコレクションは３つであるか
                    ' Only the first icon criterion is checked, for its operator and its percent
                    ' value type.
                    If fmt.IconCriteria(1).Operator <> XlFormatConditionOperator.xlGreaterEqual Then Q2 = False             'アイコン1番目の条件は"次の値以上"を表す定数数値であるか
                    If fmt.IconCriteria(1).Type <> XlConditionValueTypes.xlConditionValuePercent Then Q2 = False    'アイコン1番目の条件の条件値はパーセントかを[条件付き書式ルールの編集]ダイアログのプルダウンリストの選択肢で確認
                End With
            End If

            '他の範囲に条件付き書式が設定されていないかチェック
            For nRow As Integer = 4 To 12
                ' Each cell from E4 to E12 must have exactly one rule. The blocks around the
                ' table, A1:G3, A4:D12, F4:G12 and A13:G13, must have none.
                If .Cells(nRow, 5).FormatConditions.Count <> 1 Then Q2 = False
            Next

            If .Range("A1:G3").FormatConditions.Count <> 0 Then Q2 = False
            If .Range("A4:D12").FormatConditions.Count <> 0 Then Q2 = False
            If .Range("F4:G12").FormatConditions.Count <> 0 Then Q2 = False
            If .Range("A13:G13").FormatConditions.Count <> 0 Then Q2 = False
        End With

    End Function

    ''' <summary>
    ''' Q1 looks in the saved drawing XML for a sharpen setting. Q2 checks that rows 9 to 11 are
    ''' shown.
    ''' </summary>
    Private Function CheckQ420() As Boolean
        On Error Resume Next

        Q1 = True

        '削除されているか
        MyApp.Worksheets(1).Shapes(1).Delete()

        ' The first shape on sheet 1 has just been deleted from the live workbook. The save writes
        ' that change to disk before the file is unzipped.
        MyApp.Workbooks(1).Save()

        Dim sFileName As String = GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & QuestionFileName
        ' Same unpacking as CheckQ410: the saved file goes into a mostemp folder in My Documents,
        ' and xl/drawings/drawing1.xml is read from it.
        DecompressFile(sFileName, GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\mostemp")

        Dim strFile As String = ReadTextFile(GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\mostemp\xl\drawings\drawing1.xml")

        ' DrawingML percentages are in thousandths of a percent, so amount="50000" is 50 percent.
        If strFile.IndexOf(":sharpenSoften amount=""50000""") < 0 Then
            Q1 = False
        End If

        ' The temporary folder is removed before the row checks, whatever the search found.
        IO.Directory.Delete(GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\mostemp", True)

        'セルの表示
        Q2 = True

        Dim ws As Excel.Worksheet = MyApp.Worksheets(1)
        With ws
            ' Rows 9, 10 and 11 must all be shown.
            If .Rows("10:10").Hidden <> False Then Q2 = False
            If .Rows("9:9").Hidden <> False Then Q2 = False
            If .Rows("11:11").Hidden <> False Then Q2 = False
        End With
    End Function

End Module
