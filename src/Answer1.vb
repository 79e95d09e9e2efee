' Grades twenty Excel exercises by inspecting the open workbook through the Excel object model
' reached via MyApp. CheckQ1 maps a zero-based question index to one of the private routines
' CheckQ101 to CheckQ120. Each routine judges two parts of a task and writes the verdicts into the
' shared flags Q1 and Q2. It usually starts a flag at True and clears it on any mismatch. Every
' routine runs under On Error Resume Next, so a failing Excel call moves on to the next statement
' instead of throwing. A few checks also read files from disk: the Office UI customization file,
' an exported XPS file, or the XML of the saved workbook unpacked to a temporary folder.
Imports System.IO
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports System.Text

''' <summary>
''' Holds the dispatcher and all twenty checks. Every check overwrites the same Q1 and Q2, so their
''' values describe only the check that ran last. None of the checks assigns a return value, so each
''' returns False.
''' </summary>
Module Answer1

    ''' <summary>
    ''' QuestionIndex is zero-based: 0 selects CheckQ101 and 19 selects CheckQ120. Any other value
    ''' matches no case, so the function ends without a Return, yields False and leaves Q1 and Q2
    ''' untouched.
    ''' </summary>
    Public Function CheckQ1(ByVal QuestionIndex As Int16) As Boolean
        ' The parameter is ByVal, so only the local copy shifts; a caller's 4 becomes 5 and runs
        ' CheckQ105.
        QuestionIndex = QuestionIndex + 1
        Select Case QuestionIndex
            Case 1            'Q101
                Return CheckQ101()
            Case 2            'Q102
                Return CheckQ102()
            Case 3            'Q103
                Return CheckQ103()
            Case 4            'Q104
                Return CheckQ104()
            Case 5            'Q105
                Return CheckQ105()
            Case 6            'Q106
                Return CheckQ106()
            Case 7            'Q107
                Return CheckQ107()
            Case 8            'Q108
                Return CheckQ108()
            Case 9            'Q109
                Return CheckQ109()
            Case 10            'Q110
                Return CheckQ110()
            Case 11          'Q111
                Return CheckQ111()
            Case 12          'Q112
                Return CheckQ112()
            Case 13          'Q113
                Return CheckQ113()
            Case 14          'Q114
                Return CheckQ114()
            Case 15          'Q115
                Return CheckQ115()
            Case 16          'Q116
                Return CheckQ116()
            Case 17          'Q117
                Return CheckQ117()
            Case 18          'Q118
                Return CheckQ118()
            Case 19          'Q119
                Return CheckQ119()
            Case 20 'Q120
                Return CheckQ120()
        End Select
    End Function

    ''' <summary>
    ''' Part one checks the first sparkline group of F4:F9 on the first sheet: source B4:E9, Type 1
    ''' and six sparklines, one for each of rows 4 to 9. Part two, the series colour, is judged only
    ''' after part one passed.
    ''' </summary>
    Private Function CheckQ101() As Boolean
        Dim SparkLineGroup As Excel.SparklineGroup
        ' From here on, a COM error skips to the next statement instead of raising.
        On Error Resume Next
        '
        Q1 = True
        '
        SparkLineGroup = MyApp.Worksheets(1).Range("$F$4:$F$9").SparklineGroups(1)
        '
        If SparkLineGroup.SourceData <> "B4:E9" Then Q1 = False
        If SparkLineGroup.Type <> 1 Then Q1 = False
        ' Count is the number of sparklines in the group: six, one per cell of F4:F9.
        If SparkLineGroup.Count <> 6 Then Q1 = False
        '
        Q2 = True
        '
        If Not Q1 Then
            ' The colour is never credited when the group itself is wrong, so Q2 True implies Q1
            ' True.
            Q2 = False
        ElseIf SparkLineGroup.SeriesColor.ColorIndex <> 10 Then
            ' ColorIndex is a palette index, not an RGB value.
            Q2 = False
        End If
        '
        Exit Function
    End Function

    ''' <summary>
    ''' Part one expects B33 to hold exactly the MIN formula over the named range, with A33, C33 and
    ''' B34 left empty so that the formula sits in one cell only. Part two scans the Office UI
    ''' customization file for a ribbon section in which the recent-file control is followed closely
    ''' by a visible print-preview control, with no custom tab element.
    ''' </summary>
    Private Function CheckQ102() As Boolean
        On Error Resume Next
        '
        Q1 = True
        '
        If MyApp.Worksheets(1).Range("B33").Formula <> "=MIN(千葉前期)" Then Q1 = False
        ' An empty Formula means an empty cell, so any content in a neighbouring cell fails the
        ' part.
        If MyApp.Worksheets(1).Range("A33").Formula <> "" Then Q1 = False
        If MyApp.Worksheets(1).Range("C33").Formula <> "" Then Q1 = False
        If MyApp.Worksheets(1).Range("B34").Formula <> "" Then Q1 = False
        '
        Q2 = False
        '
        Dim FilePath As String
        ' Q2 was set False above, so a missing file leaves the part failed when the function exits
        ' below.
        FilePath = OfficeUIFile
        '
        If Not FileExist(FilePath) Then
            '
            Q2 = False
            Exit Function
            '
        End If
        '
        Dim Content As String
        ' Starts as an empty array and is resized once the file length is known.
        Dim MyData(-1) As Byte
        Dim fs As New FileStream(FilePath, FileMode.Open, FileAccess.Read)
        ' ReDim takes an upper bound, hence Length - 1; a 300-byte file gives indices 0 to 299.
        ReDim MyData(fs.Length - 1)
        fs.Read(MyData, 0, MyData.Length)
        fs.Close()
        ' The whole file is held in memory and decoded as UTF-8 before any search.
        Content = Encoding.UTF8.GetString(MyData)

        '
        Dim Search1, Search2, Search3, Search4, Search5 As String
        ' The first four markers must appear in this order: ribbon open, recent-file control,
        ' visible print preview closing the shared controls, ribbon close. The fifth, a tab
        ' element, must not appear.
        Search1 = "<mso:ribbon>"
        Search2 = "mso:control idQ=""mso:FileOpenRecentFile"
        Search3 = "idQ=""mso:PrintPreviewAndPrint"" visible=""true""/></mso:sharedControls>"
        Search4 = "</mso:ribbon>"
        Search5 = "<mso:tab "
        '
        Dim s1, s2, s3, s4 As Integer
        ' IndexOf returns -1 for a missing marker, which the order test below treats as a failure.
        s1 = Content.IndexOf(Search1)
        s2 = Content.IndexOf(Search2)
        s3 = Content.IndexOf(Search3)
        s4 = Content.IndexOf(Search4)
        '
        If s3 > 0 Then
            '
            Q2 = True
            '
            If s1 < 0 Or s2 < 0 Or s3 < 0 Or s4 < 0 Then
                ' Q2 is set True only when the print-preview marker is found past position 0;
                ' otherwise it keeps the False set earlier.
                Q2 = False
            ElseIf s1 > s2 Then
                ' Together with the next two branches, this requires s1 < s2 < s3 < s4.
                Q2 = False
            ElseIf s2 > s3 Then
                Q2 = False
            ElseIf s3 > s4 Then
                Q2 = False
            End If
            '
            If s3 > s2 + 80 + 40 Then Q2 = False
            ' Like the line before, this allows at most 80 + 40 = 120 characters between markers;
            ' with s3 = 600, s4 may be at most 720.
            If s4 > s3 + 80 + 40 Then Q2 = False
            ' A tab element found at any position greater than 0 fails the part.
            If Content.IndexOf(Search5) > 0 Then Q2 = False
        End If
        '
        Exit Function
    End Function

    ''' <summary>
    ''' Part one needs a legend on the named chart of the first sheet whose box lies near a target
    ''' position and size. Part two needs the workbook shown in exactly two windows, captioned with
    ''' the workbook name plus ":1" and ":2" in either order, with at least one of them maximized.
    ''' </summary>
    Private Function CheckQ103() As Boolean
        Dim Chart As Object
        Dim Wins As Object
        On Error Resume Next
        '
        Q1 = True
        '
        Chart = MyApp.Worksheets(1).ChartObjects("グラフ 1").Chart
        '
        If Chart.HasLegend = True Then
            '
            If Not ValueCheckWithError(Chart.Legend.Top, 200, 10) Then Q1 = False
            If Not ValueCheckWithError(Chart.Legend.Left, 124, 10) Then Q1 = False
            If Not ValueCheckWithError(Chart.Legend.Width, 159, 5) Then Q1 = False
            ' Each dimension has its own target and allowance: Top 200 and 10, Left 124 and 10,
            ' Width 159 and 5, Height 18 and 2, all passed to ValueCheckWithError.
            If Not ValueCheckWithError(Chart.Legend.Height, 18, 2) Then Q1 = False
            '
        Else
            '
            Q1 = False
            '
        End If
        '
        Q2 = True
        '
        Wins = MyApp.Workbooks(1)
        '
        If Wins.Windows.Count = 2 Then
            '
            If Wins.Windows(1).Caption <> MyApp.Workbooks(1).Name & ":1" And _
                Wins.Windows(2).Caption <> MyApp.Workbooks(1).Name & ":1" Then Q2 = False
            ' Each caption test fails only if neither window carries that caption, so the two
            ' windows may come in either order.
            If Wins.Windows(1).Caption <> MyApp.Workbooks(1).Name & ":2" And _
                Wins.Windows(2).Caption <> MyApp.Workbooks(1).Name & ":2" Then Q2 = False
            ' Likewise, only one of the two windows needs to be maximized.
            If Wins.Windows(1).WindowState <> Excel.XlWindowState.xlMaximized And _
                Wins.Windows(2).WindowState <> Excel.XlWindowState.xlMaximized Then Q2 = False
            '
        Else
            '
            Q2 = False
            '
        End If
        '
        Exit Function
    End Function

    ''' <summary>
    ''' Part one checks the picture settings and fill of the second shape. If those pass, it saves
    ''' the workbook, unpacks the saved file into a temporary mostemp folder under Documents and
    ''' searches drawing1.xml for a specific accent3 tint and saturation element. Part two expects
    ''' AutoFilter criteria on columns 4 and 7 only, and no table objects on the sheet.
    ''' </summary>
    Private Function CheckQ104() As Boolean
        Dim PictureFormat As Excel.PictureFormat
        Dim Shape As Excel.Shape
        Dim Drawing1XML As String
        Dim FolderPath As String
        Dim Search As String
        On Error Resume Next
        '
        Q1 = True
        '
        PictureFormat = MyApp.Worksheets(1).Shapes(2).PictureFormat
        ' Shapes are addressed by position, so a shape added or removed before this one changes
        ' which shape is checked.
        Shape = MyApp.Worksheets(1).Shapes(2)
        '
        If PictureFormat.ColorType <> MsoPictureColorType.msoPictureAutomatic Then Q1 = False
        If PictureFormat.Brightness <> 0.5 Then Q1 = False
        If PictureFormat.Contrast <> 0.5 Then Q1 = False
        If Shape.Fill.ForeColor.SchemeColor <> 9 Then Q1 = False
        If Shape.Fill.ForeColor.RGB <> 16777215 Then Q1 = False
        If Shape.Fill.BackColor.SchemeColor <> 9 Then Q1 = False
        If Shape.Fill.BackColor.RGB <> 16777215 Then Q1 = False
        '
        If Q1 Then
            ' Saving first makes the file on disk reflect the current state; without it, the
            ' unpacked XML would show the last saved version.
            MyApp.Workbooks(1).Save()
            '
            DecompressFile(GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & QuestionFileName, _
                            GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\mostemp")
            '
            Drawing1XML = ReadTextFile(GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\mostemp\xl\drawings\drawing1.xml")
            ' The element is matched as one literal substring, so its attribute order and spacing
            ' must match exactly.
            Search = "<a:schemeClr val=""accent3""><a:tint val=""45000""/><a:satMod val=""400000""/>"
            '
            If Drawing1XML.IndexOf(Search) < 0 Then Q1 = False
            '
            System.IO.Directory.Delete(GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\mostemp", True)
        End If
        '
        Q2 = True

        '
        MyApp.Worksheets(1).Range("A10").Select()
        Dim Sheet As Object
        Sheet = MyApp.Worksheets(1)
        Dim Filter1, Filter2 As Excel.Filter
        ' Filters are indexed by column position within the AutoFilter range, here 4 and 7.
        Filter1 = MyApp.Worksheets(1).AutoFilter.Filters(4)
        Filter2 = MyApp.Worksheets(1).AutoFilter.Filters(7)
        If Filter1.[On] And Filter2.[On] Then
            ' The criteria text includes its operator prefix as Excel stores it, so "=" and ">="
            ' are part of the match.
            If Filter1.Criteria1 <> "=徒歩" Then
                Q2 = False
            ElseIf Filter2.Criteria1 <> ">=50" Then
                Q2 = False
            ElseIf Filter1.Operator <> 0 Then
                Q2 = False
            ElseIf Filter2.Operator <> 0 Then
                Q2 = False
            End If
        Else
            Q2 = False
        End If

        ' These lines require that columns 1 to 3, 5, 6 and 8 to 10 have no active filter.
        If Sheet.AutoFilter.Filters.Item(1).[On] = True Then Q2 = False
        If Sheet.AutoFilter.Filters.Item(2).[On] = True Then Q2 = False
        If Sheet.AutoFilter.Filters.Item(3).[On] = True Then Q2 = False
        If Sheet.AutoFilter.Filters.Item(5).[On] = True Then Q2 = False
        If Sheet.AutoFilter.Filters.Item(6).[On] = True Then Q2 = False
        If Sheet.AutoFilter.Filters.Item(8).[On] = True Then Q2 = False
        If Sheet.AutoFilter.Filters.Item(9).[On] = True Then Q2 = False
        If Sheet.AutoFilter.Filters.Item(10).[On] = True Then Q2 = False
        '
        If MyApp.Worksheets(1).listobjects.Count <> 0 Then Q2 = False
        '
        Exit Function
    End Function

    Private Function CheckQ105() As Boolean
        On Error Resume Next
        '
        Q1 = True
        ' Part one expects the month headers to run from E3 to I3 and stop there. J3 must be
        ' empty, must not have fill colour 4626167 and must have no top, bottom or right border.
        Dim sheet As Object
        sheet = MyApp.Worksheets(1)
        If sheet.Range("E3").Value <> "2月" Then Q1 = False
        If sheet.Range("F3").Value <> "3月" Then Q1 = False
        If sheet.Range("G3").Value <> "4月" Then Q1 = False
        If sheet.Range("H3").Value <> "5月" Then Q1 = False
        If sheet.Range("I3").Value <> "6月" Then Q1 = False
        If sheet.Range("J3").Value <> "" Then Q1 = False
        If sheet.Range("J3").Interior.Color = 4626167 Then Q1 = False
        If sheet.Range("J3").Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle <> Excel.Constants.xlNone Then Q1 = False
        If sheet.Range("J3").Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle <> Excel.Constants.xlNone Then Q1 = False
        If sheet.Range("J3").Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle <> Excel.Constants.xlNone Then Q1 = False
        '
        Q2 = True
        ' Part two only passes the bare file name e01-05.xls to FileExist, with no folder.
        If Not FileExist("e01-05.xls") Then Q2 = False
        '
        Exit Function
    End Function

    ''' <summary>
    ''' Part one compares the two named sheets cell by cell over rows 18 to 25 and columns A to G,
    ''' by value and fill. It also compares bold and formula in rows 20 and 24 for columns B to G,
    ''' and the outer border styles of A19:F24. Part two needs a chart object on the second sheet
    ''' whose left edge is at least 350.25 points, and no sheet named Graph1.
    ''' </summary>
    Private Function CheckQ106() As Boolean
        On Error Resume Next
        '
        Q1 = True
        '
        Dim sheet1, sheet2 As Object
        Dim i, j As Integer
        sheet1 = MyApp.Worksheets("年間")
        sheet2 = MyApp.Worksheets("店舗別")
        '
        For j = 1 To 7
            ' j is the column (A to G) and i is the row, so 7 × 8 = 56 cells are compared.
            For i = 18 To 25
                If sheet1.cells(i, j).Value <> sheet2.cells(i, j).Value Then Q1 = False
                If sheet1.cells(i, j).Interior.ColorIndex <> sheet2.cells(i, j).Interior.ColorIndex Then Q1 = False
            Next
            '
            If j <> 1 Then
                ' Column A is skipped for the bold and formula comparisons.
                If sheet1.cells(20, j).Font.Bold <> sheet2.cells(20, j).Font.Bold Then Q1 = False
                If sheet1.cells(24, j).Formula <> sheet2.cells(24, j).Formula Then Q1 = False
            End If
            '
        Next
        '
        If sheet1.Range("A19:F24").Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle <> sheet2.Range("A19:F24").Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle Then Q1 = False
        ' Each border test reads one edge's LineStyle for the whole A19:F24 block on both sheets.
        If sheet1.Range("A19:F24").Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle <> sheet2.Range("A19:F24").Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle Then Q1 = False
        If sheet1.Range("A19:F24").Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle <> sheet2.Range("A19:F24").Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle Then Q1 = False
        If sheet1.Range("A19:F24").Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle <> sheet2.Range("A19:F24").Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle Then Q1 = False
        '
        Q2 = True
        If sheet2.ChartObjects.Count > 0 Then
            ' Only the first chart object's position is checked.
            If sheet2.ChartObjects(1).Left < 350.25 Then
                '
                Q2 = False
                '
            End If
            '
            Dim sheetdata As Object
            ' Sheets includes chart sheets as well as worksheets, so a chart sheet named Graph1 is
            ' caught here.
            For Each sheetdata In MyApp.Workbooks(1).Sheets
                If sheetdata.Name = "Graph1" Then
                    Q2 = False
                End If
            Next
            '
        Else
            Q2 = False
        End If
        '
        Exit Function
    End Function

    Private Function CheckQ107() As Boolean
        On Error Resume Next
        '
        Q1 = True
        '
        Dim Text As String
        ' Without a comment on B6 this read raises and is skipped, leaving Text as Nothing;
        ' Nothing then compares unequal to the expected text, so the part fails.
        Text = MyApp.Worksheets(1).Range("B6").Comment.Text
        ' The two lines must be separated by a single line feed.
        If Text <> "鈴木:" & vbLf & "9/1に川崎に移転予定" Then Q1 = False
        ' Exactly one comment may exist on the sheet, the one on B6.
        If MyApp.Worksheets(1).Comments.Count <> 1 Then Q1 = False
        '
        Q2 = True
        Dim PageSetup As Object
        PageSetup = MyApp.Worksheets(1).PageSetup
        If PageSetup.RightHeader <> "" Then Q2 = False
        If PageSetup.LeftHeader <> "" Then Q2 = False
        If PageSetup.CenterHeader <> "" Then Q2 = False
        ' &D is the page-setup code for the current date; every other header and footer section
        ' must be empty.
        If PageSetup.RightFooter <> "&D" Then Q2 = False
        If PageSetup.LeftFooter <> "" Then Q2 = False
        If PageSetup.CenterFooter <> "" Then Q2 = False
        '
        Exit Function
    End Function

    ''' <summary>
    ''' Part one needs each cell of D4:I21 to carry, as its first format condition, a gradient data
    ''' bar with automatic minimum and maximum, colour 8061142 and zero tint. The ranges around that
    ''' block must carry no conditions. Part two checks the sheet tab colour and zero tint.
    ''' </summary>
    Private Function CheckQ108() As Boolean
        On Error Resume Next
        '
        Q1 = True
        '
        Dim i, j As Integer
        Dim FormatCondition As Object
        ' Rows 4 to 21 and columns D (4) to I (9) give 18 × 6 = 108 cells.
        For i = 4 To 21
            For j = 4 To 9
                ' A cell with no conditions fails the part, and only the first condition of each
                ' cell is examined.
                If MyApp.Worksheets(1).Cells(i, j).FormatConditions.Count <> 0 Then
                    FormatCondition = MyApp.Worksheets(1).Cells(i, j).FormatConditions(1)
                    If FormatCondition.Type <> Excel.XlFormatConditionType.xlDatabar Then Q1 = False
                    If FormatCondition.MinPoint.Type <> Excel.XlConditionValueTypes.xlConditionValueAutomaticMin Then Q1 = False
                    If FormatCondition.MaxPoint.Type <> Excel.XlConditionValueTypes.xlConditionValueAutomaticMax Then Q1 = False
                    If FormatCondition.BarColor.Color <> 8061142 Then Q1 = False
                    If FormatCondition.BarColor.TintAndShade <> 0 Then Q1 = False
                    If FormatCondition.BarFillType <> Excel.XlDataBarFillType.xlDataBarFillGradient Then Q1 = False
                Else
                    Q1 = False
                End If
            Next
        Next
        '
        If MyApp.Worksheets(1).Range("A1:C27").FormatConditions.Count <> 0 Then Q1 = False
        ' Together with the line before, these four ranges surround D4:I21 on every side (columns
        ' A to C, rows 1 to 3, rows 22 to 27, and column J), so the rule must not spill over.
        If MyApp.Worksheets(1).Range("D1:I3").FormatConditions.Count <> 0 Then Q1 = False
        If MyApp.Worksheets(1).Range("D22:I27").FormatConditions.Count <> 0 Then Q1 = False
        If MyApp.Worksheets(1).Range("J1:J22").FormatConditions.Count <> 0 Then Q1 = False
        '
        Q2 = True
        '
        If MyApp.Worksheets(1).Tab.Color <> 10642560 Then Q2 = False
        If MyApp.Worksheets(1).Tab.TintAndShade <> 0 Then Q2 = False
    End Function

    Private Function CheckQ109() As Boolean

        Dim SheetShape As Excel.Shape
        Dim ActiveSheet As Excel.Worksheet
        On Error Resume Next
        ' This check starts Q1 at False, because a match on any one of the patterns below sets it.
        Q1 = False
        ActiveSheet = MyApp.Worksheets(1)

        ' The four patterns differ only in one- or two-digit month and day; IndexOf accepts them
        ' anywhere within B8's local number format.
        If ActiveSheet.Range("B8").NumberFormatLocal.IndexOf("ggge""年""m""月""d""日""") >= 0 Then
            Q1 = True
        ElseIf ActiveSheet.Range("B8").NumberFormatLocal.IndexOf("ggge""年""mm""月""dd""日""") >= 0 Then
            Q1 = True
        ElseIf ActiveSheet.Range("B8").NumberFormatLocal.IndexOf("ggge""年""m""月""dd""日""") >= 0 Then
            Q1 = True
        ElseIf ActiveSheet.Range("B8").NumberFormatLocal.IndexOf("ggge""年""mm""月""d""日""") >= 0 Then
            Q1 = True
        End If
        Q2 = True
        ' The first shape must be an autoshape with this exact name, at most 74 points tall and at
        ' least 330 points wide.
        SheetShape = MyApp.Worksheets(1).Shapes(1)
        If SheetShape.Type <> MsoShapeType.msoAutoShape Then Q2 = False
        If SheetShape.Name <> "Horizontal Scroll 2" Then Q2 = False
        If SheetShape.Height > 74 Then Q2 = False
        If SheetShape.Width < 330 Then Q2 = False
        Exit Function

    End Function

    ''' <summary>
    ''' Part one needs E10 to evaluate to 2969, SUM formulas over rows 4 to 9 in B10:D10, row SUMs
    ''' from column B to D in E4:E9, and nothing in A11:F11 or F1:F11. Part two needs A1:E1 merged
    ''' and centred both ways, with F1, A2, E2 and F2 outside any merge.
    ''' </summary>
    Private Function CheckQ110() As Boolean
        On Error Resume Next
        '
        Q1 = True
        '
        If MyApp.Worksheets(1).Cells(10, 5).Value <> 2969 Then Q1 = False
        '
        Dim Index As Integer
        Dim Formula As String
        For Index = 2 To 4
            Formula = MyApp.Worksheets(1).Cells(10, Index).Formula
            ' Dollar signs are removed so absolute and relative references match alike;
            ' =SUM($B$4:$B$9) becomes =SUM(B4:B9).
            Formula = Replace(Formula, "$", "")
            '
            If Formula.IndexOf("=SUM(") < 0 Then Q1 = False
            ' "4:" and "9)" fix the row span but not the column, so =SUM(C4:C9) passes for column
            ' C.
            If Formula.IndexOf("4:") < 0 Then Q1 = False
            If Formula.IndexOf("9)") < 0 Then Q1 = False
            '
        Next
        '
        For Index = 4 To 9
            Formula = MyApp.Worksheets(1).Cells(Index, 5).Formula
            Formula = Replace(Formula, "$", "")
            '
            If Formula.IndexOf("=SUM(B") < 0 Then Q1 = False
            If Formula.IndexOf(":D") < 0 Then Q1 = False
            '
        Next
        '
        For Index = 1 To 6
            ' Row 11, columns A to F, must be empty.
            Formula = MyApp.Worksheets(1).Cells(11, Index).Formula
            If Formula <> "" Then Q1 = False
        Next
        '
        For Index = 1 To 11
            ' Column F, rows 1 to 11, must be empty.
            Formula = MyApp.Worksheets(1).Cells(Index, 6).Formula
            If Formula <> "" Then Q1 = False
        Next
        '
        Q2 = True
        Dim ActiveSheet As Excel.Worksheet
        ActiveSheet = MyApp.Worksheets(1)
        ' MergeCells on the range is True only when A1:E1 is merged.
        If ActiveSheet.Range("A1:E1").MergeCells = False Then Q2 = False
        If ActiveSheet.Range("A1:E1").HorizontalAlignment <> Excel.Constants.xlCenter Then Q2 = False
        If ActiveSheet.Range("A1:E1").VerticalAlignment <> Excel.Constants.xlCenter Then Q2 = False
        ' These four cells must not belong to any merged area, so the merge covers exactly A1:E1.
        If ActiveSheet.Range("F1").MergeCells = True Then Q2 = False
        If ActiveSheet.Range("A2").MergeCells = True Then Q2 = False
        If ActiveSheet.Range("E2").MergeCells = True Then Q2 = False
        If ActiveSheet.Range("F2").MergeCells = True Then Q2 = False
        '
        Exit Function
    End Function

    Private Function CheckQ111() As Boolean
        On Error Resume Next
        Q1 = True
        '
        If MyApp.Worksheets(1).name <> "受講料" Then Q1 = False
        '
        Dim FilePath As String
        ' Part one checks the first sheet's name. Part two needs an XPS file in the user's
        ' Documents folder whose size is passed to ValueCheckWithError with target 45956 and
        ' allowance 5000.
        Dim FileSize As Int32
        Q2 = True
        '
        FilePath = GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\レッスン紹介.xps"
        '
        If Not FileExist(FilePath) Then
            ' The size check below still runs for a missing file, but nothing sets Q2 back to True
            ' afterwards.
            Q2 = False
        End If
        FileSize = Get_File_Size(FilePath)
        If Not ValueCheckWithError(FileSize, 45956, 5000) Then Q2 = False
        Exit Function
    End Function

    Private Function CheckQ112() As Boolean
        Dim PageSetup As Excel.PageSetup
        On Error Resume Next
        Q1 = True
        '
        Dim Ranges As Excel.Range
        Ranges = MyApp.Worksheets(1).Range("$A$9:$J$9")
        ' On a multi-cell range, Font properties give one common value only when every cell
        ' agrees, so these checks cover the whole row A9:J9.
        If Ranges.Font.Bold <> True Then Q1 = False
        If Ranges.Font.ThemeColor <> 4 Then Q1 = False
        If Ranges.Font.ThemeFont <> Excel.XlThemeFont.xlThemeFontMinor Then Q1 = False
        ' The bottom edge must use theme colour 5, while the other edges compare Color with 0.
        If Ranges.Borders(Excel.XlBordersIndex.xlEdgeBottom).ThemeColor <> 5 Then Q1 = False
        If Ranges.Borders(Excel.XlBordersIndex.xlEdgeTop).Color <> 0 Then Q1 = False
        If Ranges.Borders(Excel.XlBordersIndex.xlEdgeLeft).Color <> 0 Then Q1 = False
        If Ranges.Borders(Excel.XlBordersIndex.xlEdgeRight).Color <> 0 Then Q1 = False
        If Ranges.Borders(Excel.XlBordersIndex.xlInsideHorizontal).Color <> 0 Then Q1 = False
        If Ranges.Font.Size <> 13 Then Q1 = False
        ' The cells just outside the row (A8, A10, K9, J10) must not be bold, so the formatting
        ' stays on row 9.
        If MyApp.Worksheets(1).Range("A8").Font.Bold <> False Then Q1 = False
        If MyApp.Worksheets(1).Range("A10").Font.Bold <> False Then Q1 = False
        If MyApp.Worksheets(1).Range("K9").Font.Bold <> False Then Q1 = False
        If MyApp.Worksheets(1).Range("J10").Font.Bold <> False Then Q1 = False
        '
        Q2 = True
        PageSetup = MyApp.Worksheets(1).PageSetup
        ' The page must be landscape, centred horizontally but not vertically.
        If PageSetup.Orientation <> Excel.XlPageOrientation.xlLandscape Then Q2 = False
        If Not PageSetup.CenterHorizontally Then Q2 = False
        If PageSetup.CenterVertically Then Q2 = False
        '
        Exit Function
    End Function

    ''' <summary>
    ''' Walks C4:C8 on the named sheet. Each cell must be a formula that multiplies using the text
    ''' E$4, and its value must equal E4 times column B of the same row. A failure in row 4 clears
    ''' both parts, a failure in a later row clears only part two, so part one judges the first
    ''' formula and part two its copies. Part two also needs B9, C9 and D4 empty.
    ''' </summary>
    Private Function CheckQ113() As Boolean
        Dim Index As Integer
        Dim Formula As String
        On Error Resume Next
        Q1 = True
        Q2 = True
        '
        Dim sheet As Object
        sheet = MyApp.Worksheets("値引表")
        Dim SetPrice As Double
        ' E4 is read once; with E4 = 0.9 and B5 = 2000, C5 must equal exactly 1800.
        SetPrice = sheet.Range("E4").value
        Dim br As Boolean
        br = True
        '
        For Index = 4 To 8
            ' The row verdict is reset for each row.
            br = True
            Formula = sheet.Cells(Index, 3).Formula
            ' The formula must start with "=" at position 0 and contain "*".
            If Formula.IndexOf("=") <> 0 Then
                br = False
            ElseIf Formula.IndexOf("*") < 0 Then
                br = False
            End If
            '
            If sheet.Cells(Index, 3).value <> SetPrice * sheet.Cells(Index, 2).value Then
                ' The cell value differs from E4 times this row's B cell.
                br = False
            End If
            '
            If Formula.IndexOf("E$4") < 0 Then
                ' A relative E4 fails here, while $E$4 also contains the text E$4 and passes.
                br = False
            End If
            '
            If br = False Then
                ' Row 4 is the first formula, so its failure clears part one as well.
                If Index = 4 Then
                    Q1 = False
                    Q2 = False
                Else
                    Q2 = False
                End If
                ' Stops at the first bad row, so later rows cannot change the result.
                Exit For
            End If
            '
        Next
        '
        If sheet.Range("B9").Formula <> "" Then Q2 = False
        ' No formula may spill into row 9 or into D4.
        If sheet.Range("C9").Formula <> "" Then Q2 = False
        If sheet.Range("D4").Formula <> "" Then Q2 = False

        '
        Exit Function
    End Function

    Private Function CheckQ114() As Boolean
        Dim ActiveSheet As Excel.Worksheet
        Dim MyName As Excel.Name
        On Error Resume Next
        Q1 = True
        '
        ActiveSheet = MyApp.Worksheets("売上一覧")
        ' Part one looks up the workbook name "地区別集計" and checks the fill and font of the range it
        ' refers to. F30 and A3 must not share C24's fill, and four strips within rows 23 to 29
        ' and columns A to H must have Interior.Color 16777215. Part two needs one hyperlink on
        ' G34 with the given address and display text and no sub-address, and no links on the
        ' cells around it.
        MyName = Nothing
        ' If no name matches, MyName keeps the last name visited, so the test after the loop
        ' fails. With no names at all, MyName stays Nothing and the reads below raise and are
        ' skipped.
        For Each mn As Excel.Name In MyApp.Workbooks(1).Names
            MyName = mn
            If MyName.Name = "地区別集計" Then
                Exit For
            End If
        Next
        If MyName.Name <> "地区別集計" Then Q1 = False
        '
        If MyName.RefersToRange.Interior.ColorIndex <> 40 Then Q1 = False
        If MyName.RefersToRange.Interior.PatternColor <> 0 Then Q1 = False
        If MyName.RefersToRange.Interior.ThemeColor <> 10 Then Q1 = False
        ' Tint must be near 0.6, with an allowance of 0.02 passed to ValueCheckWithError.
        If Not ValueCheckWithError(MyName.RefersToRange.Interior.TintAndShade, 0.6, 0.02) Then Q1 = False
        If MyName.RefersToRange.Font.Color <> 0 Then Q1 = False
        ' F30 and A3 must not carry C24's fill colour.
        If ActiveSheet.Range("F30").Interior.Color = ActiveSheet.Range("C24").Interior.Color Then Q1 = False
        If ActiveSheet.Range("A3").Interior.Color = ActiveSheet.Range("C24").Interior.Color Then Q1 = False
        ' On a multi-cell range, Interior.Color gives one value only when all cells share it, so
        ' each strip must be uniform.
        If ActiveSheet.Range("B23:B29").Interior.Color <> 16777215 Then Q1 = False
        If ActiveSheet.Range("H23:H29").Interior.Color <> 16777215 Then Q1 = False
        If ActiveSheet.Range("A23:H23").Interior.Color <> 16777215 Then Q1 = False
        If ActiveSheet.Range("A29:H29").Interior.Color <> 16777215 Then Q1 = False
        '
        Q2 = True
        '
        If ActiveSheet.Range("G34").Hyperlinks.Count = 1 Then
            If ActiveSheet.Range("G34").Hyperlinks(1).Address <> "http://www.abcd.com/map" Then Q2 = False
            ' SubAddress must be Nothing for the part to pass.
            If Not IsNothing(ActiveSheet.Range("G34").Hyperlinks(1).SubAddress) Then Q2 = False
            If ActiveSheet.Range("G34").Hyperlinks(1).TextToDisplay <> "店舗マップ" Then Q2 = False
        Else
            Q2 = False
        End If
        Dim Index As Integer
        ' Together with the three lines after the loop, this requires no hyperlinks on H33:H36,
        ' G33, G35 or F34, so the link sits on G34 alone.
        For Index = 33 To 36
            If ActiveSheet.Cells(Index, 8).Hyperlinks.Count <> 0 Then Q2 = False
        Next
        If ActiveSheet.Range("G33").Hyperlinks.Count <> 0 Then Q2 = False
        If ActiveSheet.Range("G35").Hyperlinks.Count <> 0 Then Q2 = False
        If ActiveSheet.Range("F34").Hyperlinks.Count <> 0 Then Q2 = False
        Exit Function
    End Function

    Private Function CheckQ115() As Boolean
        Dim ActiveSheet As Excel.PageSetup
        On Error Resume Next
        '
        Q1 = True
        ActiveSheet = MyApp.Worksheets(1).PageSetup
        ' Part one compares the print-title rows as address text, $3:$3, and requires no title
        ' columns. Part two needs the application's first window in page layout view.
        If ActiveSheet.PrintTitleRows <> "$3:$3" Then Q1 = False
        If ActiveSheet.PrintTitleColumns <> "" Then Q1 = False
        Q2 = True
        If MyApp.Windows(1).View <> Excel.XlWindowView.xlPageLayoutView Then Q2 = False
        Exit Function
    End Function

    Private Function CheckQ116() As Boolean
        Dim shp, chartshp As Object
        On Error Resume Next

        Q1 = True
        Q2 = True
        ' Part one finds a SmartArt shape with exactly three oval nodes carrying the given texts.
        ' The first node must lie above the other two, which share one top edge. Part two checks
        ' the graphic's top position and each node's fill colour. A missing graphic, or one with a
        ' different node count, fails both parts.
        chartshp = Nothing
        ' Later matches overwrite earlier ones, so with several SmartArt shapes the last one is
        ' checked.
        For Each shp In MyApp.Worksheets(1).shapes
            If shp.Type = MsoShapeType.msoSmartArt Then
                chartshp = shp
            End If
        Next
        '
        If chartshp IsNot Nothing Then
            If chartshp.GroupItems.Count = 3 Then
                If chartshp.GroupItems(1).AutoShapeType <> MsoAutoShapeType.msoShapeOval Then Q1 = False
                If chartshp.GroupItems(2).AutoShapeType <> MsoAutoShapeType.msoShapeOval Then Q1 = False
                If chartshp.GroupItems(3).AutoShapeType <> MsoAutoShapeType.msoShapeOval Then Q1 = False
                If chartshp.GroupItems(1).TextFrame2.TextRange.Text <> "クッキング" Then Q1 = False
                If chartshp.GroupItems(2).TextFrame2.TextRange.Text <> "ブレッド" Then Q1 = False
                If chartshp.GroupItems(3).TextFrame2.TextRange.Text <> "製菓" Then Q1 = False
                ' Node 1 must not sit lower than nodes 2 or 3, and nodes 2 and 3 must have equal
                ' Top values.
                If chartshp.GroupItems(1).Top > chartshp.GroupItems(2).Top Then Q1 = False
                If chartshp.GroupItems(1).Top > chartshp.GroupItems(3).Top Then Q1 = False
                If chartshp.GroupItems(2).Top <> chartshp.GroupItems(3).Top Then Q1 = False
                ' Fails only when a gap separates them; node 1 at Top 100 with Height 50 ends at
                ' 150, so node 2 may start at 150 or above, but not at 151.
                If chartshp.GroupItems(1).Top + chartshp.GroupItems(1).Height < chartshp.GroupItems(2).Top Then Q1 = False
                ' The same touch-or-overlap test, applied horizontally between node 2's right edge
                ' and node 3's left edge.
                If chartshp.GroupItems(2).Left + chartshp.GroupItems(2).Width < chartshp.GroupItems(3).Left Then Q1 = False
                ' The graphic's top must be at least 126.75 points.
                If chartshp.Top < 126.75 Then Q2 = False
                If chartshp.GroupItems(1).Fill.ForeColor.RGB <> 13020235 Then Q2 = False
                If chartshp.GroupItems(2).Fill.ForeColor.RGB <> 4645216 Then Q2 = False
                If chartshp.GroupItems(3).Fill.ForeColor.RGB <> 4626167 Then Q2 = False
            Else
                Q1 = False
                Q2 = False
            End If
        Else
            '
            Q1 = False
            Q2 = False
            '
        End If
        Exit Function
    End Function

    Private Function CheckQ117() As Boolean
        On Error Resume Next
        Q1 = True
        '
        Dim Range As Excel.Range
        Dim Formula As String
        Range = MyApp.Worksheets(1).Range("D9")
        ' Part one checks the formula in D9 with its dollar signs removed. It accepts two exact IF
        ' forms outright; otherwise it needs an IF that mentions D7, 600 and one of four spellings
        ' of the 10000 threshold. The displayed text must start with \0, and C8:E10 must be empty
        ' apart from C9 and D9.
        Formula = Range.Formula
        Formula = Replace(Formula, "$", "")
        ' IndexOf = 0 means the formula begins with that text.
        If Formula.IndexOf("=IF(D7>=10000,0,600)") = 0 Then
            Q1 = True
        ElseIf Formula.IndexOf("=IF(D7<10000,600,0)") = 0 Then
            Q1 = True
        Else
            If Formula.IndexOf("=IF(") <> 0 Then Q1 = False
            If Formula.IndexOf("D7") < 0 Then Q1 = False
            If Formula.IndexOf("600") < 0 Then Q1 = False
            ' Fails only when none of the four equivalent comparisons D7>=10000, D7<10000,
            ' 10000<=D7 or 10000>D7 appears.
            If Formula.IndexOf("D7>=10000") < 0 And _
                Formula.IndexOf("D7<10000") < 0 And _
                Formula.IndexOf("10000<=D7") < 0 And _
                Formula.IndexOf("10000>D7") < 0 Then Q1 = False
            ' Any backslash after the first character fails the part.
            If Formula.IndexOf("\") > 0 Then Q1 = False
        End If
        ' Text is the displayed string, so this tests the result and the number format together.
        If Range.Text.IndexOf("\0") <> 0 Then Q1 = False
        '
        Dim Index1, Index2 As Integer
        ' Scans rows 8 to 10 and columns C to E, skipping D9 and C9; D9 fails the outer test and
        ' C9 lands in the empty branch.
        For Index1 = 8 To 10
            For Index2 = 3 To 5
                If Index1 <> 9 Or Index2 <> 4 Then
                    If Index1 = 9 And Index2 = 3 Then
                    Else
                        If MyApp.Worksheets(1).cells(Index1, Index2).Formula <> "" Then Q1 = False
                    End If
                End If
            Next
        Next
        '
        Exit Function
    End Function

    Private Function CheckQ118() As Boolean
        Dim PageSetup As Object
        On Error Resume Next
        Q1 = True
        '
        PageSetup = MyApp.Worksheets(1).PageSetup
        ' Zoom is False when scaling follows the FitToPages settings, so a numeric zoom fails part
        ' one.
        If PageSetup.Zoom = False Then
            ' The printout must fit one page wide and one page tall.
            If PageSetup.FitToPagesWide <> 1 Then Q1 = False
            If PageSetup.FitToPagesTall <> 1 Then Q1 = False
        Else
            Q1 = False
        End If
        '
        Q2 = True
        ' Part two needs AutoRecover enabled, with its Time, in minutes, set to 5.
        If Not MyApp.AutoRecover.Enabled Then Q2 = False
        If MyApp.AutoRecover.time <> 5 Then Q2 = False
        Exit Function
    End Function

    Private Function CheckQ119() As Boolean
        On Error Resume Next
        Q1 = True

        Dim StrValue1, StrValue2, SearchChar As String
        Dim Row As Integer
        Dim ActiveSheet As Object
        Dim b As Boolean

        ' Part one needs C4:C75 sorted in ascending order by displayed text. It then spot-checks
        ' rows 3, 4, 30 and 75 across columns A to F for header and record text. Part two needs
        ' column E not hidden.
        ActiveSheet = MyApp.Worksheets(1)
        '
        Row = 4
        ' Compares each row with the next, so rows 4 to 74 form 71 pairs covering C4:C75; the
        ' first descent stops the scan.
        While Row <= 74
            StrValue1 = ActiveSheet.Cells(Row, 3).Text
            StrValue2 = ActiveSheet.Cells(Row + 1, 3).Text
            ' In text-compare mode StrComp ignores case; a positive result means the upper cell
            ' sorts after the lower one.
            If StrComp(StrValue1, StrValue2, CompareMethod.Text) > 0 Then
                Q1 = False
                Exit While
            End If
            Row = Row + 1
        End While

        Row = 3
        ' Only rows 3, 4, 30 and 75 have expected text; for every other row SearchChar stays empty
        ' and b skips the check.
        While Row <= 75
            SearchChar = ""
            Select Case Row
                Case 3
                    SearchChar = "会員ID"

                Case 4
                    SearchChar = "61"
                Case 30
                    SearchChar = "45"
                Case 75
                    SearchChar = "63"
            End Select
            '
            b = SearchChar <> ""
            ' And, not AndAlso, so the cell text is read even when b is False; only the combined
            ' result decides.
            If b And ActiveSheet.cells(Row, 1).Text.indexof(SearchChar) < 0 Then
                Q1 = False
            End If
            '
            SearchChar = ""
            Select Case Row
                Case 3
                    SearchChar = "氏名"

                Case 4
                    SearchChar = "相川　譲"
                Case 30
                    SearchChar = "斉藤　正美"
                Case 75
                    SearchChar = "吉田　美和子"
            End Select
            '
            b = SearchChar <> ""
            If b And ActiveSheet.cells(Row, 2).Text.indexof(SearchChar) < 0 Then
                Q1 = False
            End If
            '
            SearchChar = ""
            Select Case Row
                Case 3
                    SearchChar = "フリガナ"

                Case 4
                    SearchChar = "アイカワ　ユズル"
                Case 30
                    SearchChar = "サイトウ　マサミ"
                Case 75
                    SearchChar = "ヨシダ　ミワコ"
            End Select
            '
            b = SearchChar <> ""
            If b And ActiveSheet.cells(Row, 3).Text.indexof(SearchChar) < 0 Then
                Q1 = False
            End If
            '
            SearchChar = ""
            Select Case Row
                Case 3
                    SearchChar = "都道府県"

                Case 4
                    SearchChar = "神奈川県"
                Case 30
                    SearchChar = "東京都"
                Case 75
                    SearchChar = "埼玉県"
            End Select
            '
            b = SearchChar <> ""
            If b And ActiveSheet.cells(Row, 4).Text.indexof(SearchChar) < 0 Then
                Q1 = False
            End If
            '
            SearchChar = ""
            Select Case Row
                Case 3
                    SearchChar = "住所"

                Case 4
                    SearchChar = "川崎市川崎X"
                Case 30
                    SearchChar = "新宿区横寺町X"
                Case 75
                    SearchChar = "さいたま市北区宮原町"
            End Select
            '
            b = SearchChar <> ""
            If b And ActiveSheet.cells(Row, 5).Text.indexof(SearchChar) < 0 Then
                Q1 = False
            End If
            '
            SearchChar = ""
            Select Case Row
                Case 3
                    SearchChar = "備考"

                ' Column F's record rows expect empty strings, so only its row-3 header is
                ' actually tested.
                Case 4
                    SearchChar = ""
                Case 30
                    SearchChar = ""
                Case 75
                    SearchChar = ""
            End Select
            '
            b = SearchChar <> ""
            If b And ActiveSheet.cells(Row, 6).Text.indexof(SearchChar) < 0 Then
                Q1 = False
            End If
            '
            Row = Row + 1
        End While
        '
        Q2 = True
        ' Part two fails only when column E is hidden.
        If MyApp.Worksheets(1).Range("E:E").EntireColumn.Hidden = True Then Q2 = False
        '
    End Function

    Private Function CheckQ120() As Boolean
        On Error Resume Next
        Q1 = True
        Dim Formula As String
        Dim Range As Excel.Range
        Dim row As Integer
        Range = MyApp.Worksheets(1).Range("E4")
        Formula = Range.Formula
        Formula = Replace(Formula, "$", "")
        ' Part one needs E4 to begin with =C4 once dollar signs are removed. Part two, judged only
        ' after part one passed, needs E5 to be a relative formula using C5, D5, + and -, with
        ' value 124000, and E6:E9 not starting with "=".
        If Formula.IndexOf("=C4") <> 0 Then Q1 = False
        '
        Q2 = True
        If Not Q1 Then
            Q2 = False
        Else
            '
            For row = 5 To 5
                Formula = MyApp.Worksheets(1).Cells(row, 5).Formula
                Formula = Replace(Formula, "$", "")
                ' The formula must start with "=" and contain both "+" and "-".
                If Formula.IndexOf("=") <> 0 Then Q2 = False
                If Formula.IndexOf("+") < 0 Then Q2 = False
                If Formula.IndexOf("-") < 0 Then Q2 = False
            Next
            '
            Formula = MyApp.Worksheets(1).Cells(5, 5).Formula
            ' Unlike the loop above, this reads the formula with its dollar signs kept, so any
            ' absolute reference fails.
            If Formula.IndexOf("$") >= 0 Then Q2 = False
            If Formula.IndexOf("C5") < 0 Then Q2 = False
            If Formula.IndexOf("D5") < 0 Then Q2 = False
            '
            If MyApp.Worksheets(1).Cells(5, 5).Value <> 124000 Then Q2 = False
            '
            For row = 6 To 9
                Formula = MyApp.Worksheets(1).Cells(row, 5).Formula
                ' A formula starting with "=" in any of E6:E9 fails the part, so those cells must
                ' not hold formulas.
                If Formula.IndexOf("=") = 0 Then Q2 = False
            Next
            '
        End If
        '
        Exit Function
    End Function

End Module
