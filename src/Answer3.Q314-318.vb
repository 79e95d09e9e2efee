' These functions inspect an open Excel workbook through MyApp, mostly its first worksheet, and
' grade two groups of settings per question into Q1 and Q2. Each function starts a group at True
' and sets it to False on any mismatch, so one failed check fails the whole group. On Error Resume
' Next keeps a failing COM call from stopping the remaining checks.
Imports Microsoft.Office.Interop
Imports MOSCommon

Partial Module Answer3
#Region "MOS2003Excel_Expert"
    Private Function CheckQ314() As Boolean
        On Error Resume Next
        Q1 = True
        ' Indexing Shapes by its own Count picks the shape at the last index of the collection.
        With CType(MyApp.Worksheets(1).Shapes(MyApp.Worksheets(1).Shapes.Count), Excel.Shape)
            If .Type <> Microsoft.Office.Core.MsoShapeType.msoAutoShape Then Q1 = False
            If .Name <> "Oval Callout 2" Then Q1 = False
            Select Case .TextFrame2.TextRange.Text
                ' The text is accepted with or without one trailing line feed.
                Case "一番人気はクリスマス会！", "一番人気はクリスマス会！" & vbLf
                Case Else : Q1 = False
            End Select
            Const top As Double = 200, topE As Double = 50
            Const left As Double = 530, leftE As Double = 70
            ' The bottom edge (Top + Height) is compared with 200 with an allowance of 50, and the
            ' horizontal centre with 530 with an allowance of 70. For example, Top 120 and Height
            ' 60 give a bottom edge of 180.
            If Not ValueCheckWithError(.Top + .Height, top, topE) Then Q1 = False
            If Not ValueCheckWithError(.Left + .Width / 2, left, leftE) Then Q1 = False
        End With
        Q2 = True
        With CType(MyApp.Worksheets(1).ChartObjects(1).Chart, Excel.Chart)
            If .ChartStyle <> 29 Then Q2 = False
            If .ChartType <> Excel.XlChartType.xlColumnClustered Then Q2 = False
        End With
    End Function

    Private Function CheckQ315() As Boolean
        On Error Resume Next
        Q1 = True
        Q1 = True
        With MyApp.Worksheets(1)
            ' Only K2 must wrap; K3, K4 and L2 must not, so wrapping applied to a wider range
            ' fails.
            If .Range("K2").WrapText <> True Then Q1 = False
            If .Range("K3").WrapText = True Then Q1 = False
            If .Range("K4").WrapText = True Then Q1 = False
            If .Range("L2").WrapText = True Then Q1 = False
        End With

        Q2 = True
        If MyApp.Windows(1).View <> Excel.XlWindowView.xlPageBreakPreview Then Q2 = False
        If MyApp.Worksheets(1).PageSetup.PrintArea <> "$A$1:$I$41" Then Q2 = False
        ' The print area must fit on exactly one page.
        If MyApp.Worksheets(1).PageSetup.Pages.Count <> 1 Then Q2 = False
    End Function

    Private Function CheckQ316() As Boolean
        On Error Resume Next
        Q1 = True
        ' A3 is the reference format. The range A23:D23 must match A3's bold setting, fill colour
        ' and all four edge borders.
        Dim rangeA3 As Excel.Range = MyApp.Worksheets(1).Range("A3")
        Dim rangeA23 As Excel.Range = MyApp.Worksheets(1).Range("A23:D23")
        If rangeA3.Font.Bold <> rangeA23.Font.Bold Then Q1 = False
        If rangeA3.Interior.Color <> rangeA23.Interior.Color Then Q1 = False
        If rangeA3.Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle <> rangeA23.Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle Then Q1 = False
        If rangeA3.Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle <> rangeA23.Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle Then Q1 = False
        If rangeA3.Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle <> rangeA23.Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle Then Q1 = False
        If rangeA3.Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle <> rangeA23.Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle Then Q1 = False
        ' Every other cell in A22:F28 must differ from A3 in bold, fill and bottom border. For
        ' example, E23 (i=23, j=5) is checked, while B23 is skipped by the GoTo.
        For i = 22 To 28
            For j = 1 To 6
                If i = 23 And j <= 4 Then GoTo Next_Line
                If MyApp.Worksheets(1).Cells(i, j).Font.Bold = rangeA3.Font.Bold Then Q1 = False
                If MyApp.Worksheets(1).Cells(i, j).Interior.Color = rangeA3.Interior.Color Then Q1 = False
                If MyApp.Worksheets(1).Cells(i, j).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = rangeA3.Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle Then Q1 = False
Next_Line:
            Next
        Next
        ' A23 must be empty and D23 must hold the given text.
        If MyApp.Worksheets(1).Range("A23").Value <> "" Then Q1 = False
        If MyApp.Worksheets(1).Range("D23").Value <> "合計" Then Q1 = False

        Q2 = True
        With MyApp.Worksheets(1).PageSetup
            ' "&G" is Excel's header code for a picture, so the right header may contain only the
            ' picture. All other headers and footers must be empty.
            If .RightHeader <> "&G" Then Q2 = False
            If .LeftHeader <> "" Then Q2 = False
            If .CenterHeader <> "" Then Q2 = False
            If .RightFooter <> "" Then Q2 = False
            If .LeftFooter <> "" Then Q2 = False
            If .CenterFooter <> "" Then Q2 = False
            ' IndexOf only requires the file name to appear somewhere in the picture's path, so a
            ' full path is accepted.
            If .RightHeaderPicture.Filename.IndexOf("部外秘.gif") < 0 Then Q2 = False
            If .LeftHeaderPicture.Filename <> "" Then Q2 = False
            If .CenterHeaderPicture.Filename <> "" Then Q2 = False
        End With
    End Function

    Private Function CheckQ317() As Boolean
        On Error Resume Next
        Q1 = True
        With MyApp.Worksheets(1)
            If .Range("A1:D1").MergeCells <> False Then Q1 = False
            If .Range("A1").HorizontalAlignment <> Excel.XlHAlign.xlHAlignLeft And .Range("A1").HorizontalAlignment <> Excel.XlHAlign.xlHAlignGeneral Then Q1 = False
        End With

        Q2 = True
        ' The PDF must exist in the folder returned by GetFolderPath(5). Its byte size is then
        ' compared with 49853.5 with an allowance of 5875.
        Dim fileName As String = GetFolderPath(5) & "\会員名簿.pdf"
        If Not FileExist(fileName) Then Q2 = False
        Dim fileSize As Integer = Get_File_Size(fileName)
        If Not ValueCheckWithError(fileSize, 49853.5, 5875) Then Q2 = False
    End Function

    Private Function CheckQ318() As Boolean
        On Error Resume Next
        Q1 = True
        With MyApp.Worksheets(1)
            Dim formulaH4 As String = .Range("H4").Formula
            ' The exact absolute form passes at once. Otherwise, after removing every "$" the
            ' formula must read =G4/G10, the row 10 must be fixed, and "$4" must not appear past
            ' index 0. Worked cases: "=G4/G$10" passes; "=$G$4/$G$10" fails because "$4" is found
            ' at index 3; "=G4/$G10" fails because it contains no "$10".
            If formulaH4 = "=G4/$G$10" Then
                Q1 = True
            ElseIf formulaH4.Replace("$", "") = "=G4/G10" Then
                If formulaH4.IndexOf("$10") < 0 Then Q1 = False
                If formulaH4.IndexOf("$4") > 0 Then Q1 = False
            Else
                Q1 = False
            End If
            ' I4 and H5:H20 must have no formula.
            If .Range("I4").Formula <> "" Then Q1 = False
            For i = 5 To 20
                If .Cells(i, 8).Formula <> "" Then Q1 = False
            Next

            Q2 = True
            ' NumberFormatLocal returns the format in the user's locale. H4 must be exactly
            ' "0.0%", and I4, G4 and H5:H22 must not use it.
            Dim rangeH4NumberFormat As String = .Range("H4").NumberFormatLocal
            Const numberGr As String = "0.0%"
            If rangeH4NumberFormat <> numberGr Then Q2 = False
            If .Range("I4").NumberFormatLocal = numberGr Then Q2 = False
            If .Range("G4").NumberFormatLocal = numberGr Then Q2 = False
            For i = 5 To 22
                If .Cells(i, 8).NumberFormatLocal = numberGr Then Q2 = False
            Next
        End With
    End Function
#End Region
End Module
