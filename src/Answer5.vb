' Grades twenty spreadsheet exercises by inspecting the live Excel workbooks reached through
' MyApp. CheckQ5 turns a zero-based question index into one of the twenty CheckQ5xx routines. Each
' routine opens with On Error Resume Next, so a missing sheet, shape or property does not halt
' grading. Each routine first sets Q1 and, in most routines, Q2 to a starting value, then sets
' them False whenever a value, formula, format, page setting, window layout or saved-file detail
' differs from the expected answer. Two routines save the workbook and unzip it into a temporary
' mostemp folder to search the drawing XML, then delete that folder.
Imports Microsoft.Office.Interop

Module Answer5
    ''' <summary>
    ''' QuestionIndex arrives zero-based and is shifted by one before the Select, so 0 runs
    ''' CheckQ501 and 19 runs CheckQ520. An index outside 0 to 19 matches no Case, so no checker
    ''' runs and the function keeps its default False.
    ''' </summary>
    Function CheckQ5(ByVal QuestionIndex As Int16) As Boolean
        QuestionIndex += 1

        Select Case QuestionIndex
            Case 1
                CheckQ5 = CheckQ501()
            Case 2
                CheckQ5 = CheckQ502()
            Case 3
                CheckQ5 = CheckQ503()
            Case 4
                CheckQ5 = CheckQ504()
            Case 5
                CheckQ5 = CheckQ505()
            Case 6
                CheckQ5 = CheckQ506()
            Case 7
                CheckQ5 = CheckQ507()
            Case 8
                CheckQ5 = CheckQ508()
            Case 9
                CheckQ5 = CheckQ509()
            Case 10
                CheckQ5 = CheckQ510()
            Case 11
                CheckQ5 = CheckQ511()
            Case 12
                CheckQ5 = CheckQ512()
            Case 13
                CheckQ5 = CheckQ513()
            Case 14
                CheckQ5 = CheckQ514()
            Case 15
                CheckQ5 = CheckQ515()
            Case 16
                CheckQ5 = CheckQ516()
            Case 17
                CheckQ5 = CheckQ517()
            Case 18
                CheckQ5 = CheckQ518()
            Case 19
                CheckQ5 = CheckQ519()
            Case 20
                CheckQ5 = CheckQ520()
        End Select
    End Function

    ''' <summary>
    ''' Compares the top block of the 申込数 sheet, rows 1 to 10 and columns A to E, with its two
    ''' copies 10 and 20 rows below. Fill colour and all four edge borders must match. Body values
    ''' must differ.
    ''' </summary>
    Private Function CheckQ501() As Boolean

        On Error Resume Next
        Dim i As Int32
        Dim j As Int32
        Dim k As Int32
        Dim MyWorkSheet As Excel.Worksheet
        Q1 = True
        MyWorkSheet = MyApp.Worksheets("申込数")

        ' k is the row in the top block, j is the column and i picks the copy. For example, k=3,
        ' j=2 compares B3 with B13 when i=1 and with B23 when i=2.
        For k = 1 To 10
            For j = 1 To 5
                For i = 1 To 2
                    If MyWorkSheet.Cells(k, j).Interior.Color <> MyWorkSheet.Cells(k + (i * 10), j).Interior.Color Then
                        Q1 = False
                    End If
                    If MyWorkSheet.Cells(k, j).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle <> MyWorkSheet.Cells(k + (i * 10), j).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle Then
                        Q1 = False
                    End If
                    If MyWorkSheet.Cells(k, j).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle <> MyWorkSheet.Cells(k + (i * 10), j).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle Then
                        Q1 = False
                    End If
                    If MyWorkSheet.Cells(k, j).Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle <> MyWorkSheet.Cells(k + (i * 10), j).Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle Then
                        Q1 = False
                    End If
                    If MyWorkSheet.Cells(k, j).Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle <> MyWorkSheet.Cells(k + (i * 10), j).Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle Then
                        Q1 = False
                    End If
                    ' Only rows 3 to 9 and columns B to E have their values tested. Rows 1, 2 and
                    ' 10 and column A may repeat the top block's values, but a body cell such as
                    ' C5 must differ from both C15 and C25.
                    If k > 2 And k < 10 And j > 1 Then
                        If MyWorkSheet.Cells(k, j).value = MyWorkSheet.Cells(k + (i * 10), j).value Then
                            Q1 = False
                        End If
                    End If
                Next i
            Next j
        Next k

        ' Q2 needs the first sheet's name to contain 申込数, the second sheet's name to contain 集計
        ' and the workbook to hold exactly two sheets. IndexOf matches a substring, so a name with
        ' extra characters around the text still passes.
        Q2 = True
        If MyApp.Worksheets(1).Name.IndexOf("申込数") < 0 Then
            Q2 = False
        End If
        If MyApp.Worksheets(2).Name.IndexOf("集計") < 0 Then
            Q2 = False
        End If
        If MyApp.Worksheets.Count <> 2 Then
            Q2 = False
        End If

    End Function

    ''' <summary>
    ''' H4 must match one of two formulas exactly, which differ only in writing the threshold as 20%
    ''' or 0.2. If H4 matches neither, Q1 stays False whatever rows 5 to 9 hold.
    ''' </summary>
    Private Function CheckQ502() As Boolean
        On Error Resume Next
        dim i As Int32

        Q1 = False
        If MyApp.Worksheets(1).Range("H4").Formula = "=IF(G4>=20%,""↑"",""↓"")" Then
            Q1 = True
        ElseIf MyApp.Worksheets(1).Range("H4").Formula = "=IF(G4>=0.2,""↑"",""↓"")" Then
            Q1 = True
        End If

        ' Rows 5 to 9 are matched in two pieces, because each row's formula refers to its own G
        ' row and cannot be compared as one fixed string. Either threshold spelling is accepted. A
        ' row failing either piece sets Q1 False.
        For i = 5 To 9
            If MyApp.Worksheets(1).Cells(i, 8).Formula.IndexOf("=IF(G") < 0 Then
                Q1 = False
            End If
            If (MyApp.Worksheets(1).Cells(i, 8).Formula.IndexOf(">=20%,""↑"",""↓"")") < 0) And (MyApp.Worksheets(1).Cells(i, 8).Formula.IndexOf(">=0.2,""↑"",""↓"")") < 0) Then
                Q1 = False
            End If
        Next i

    End Function

    ''' <summary>
    ''' Checks for line sparklines in J12, J18 and J24 of the first sheet, no sparklines elsewhere
    ''' in J1:J27, and a PDF export of a bounded size.
    ''' </summary>
    Private Function CheckQ503() As Boolean
        On Error Resume Next
        dim i As Int32
        dim FilePath As String
        Dim FileSize As Int32
        Dim spgrp As Excel.SparklineGroup
        Dim spgrp1 As Excel.SparklineGroup
        Dim spgrp2 As Excel.SparklineGroup
        Dim SourceAddress As String

        Q1 = True
        spgrp = MyApp.Worksheets(1).Range("J12").SparklineGroups(1)
        spgrp1 = MyApp.Worksheets(1).Range("J18").SparklineGroups(1)
        spgrp2 = MyApp.Worksheets(1).Range("J24").SparklineGroups(1)
        ' SourceAddress is the combined three-range address, accepted as a second form of
        ' SourceData beside each cell's own row range.
        SourceAddress = "D12:I12,D18:I18,D24:I24"
        ' Type is read only when the source address test passes. A group whose source fails sets
        ' Q1 False without its type being checked.
        If (spgrp.SourceData <> "D12:I12") And (spgrp.SourceData <> SourceAddress) Then
            Q1 = False
        Else
            If spgrp.Type <> Excel.XlSparkType.xlSparkLine Then
                Q1 = False
            End If
        End If

        If (spgrp1.SourceData <> "D18:I18") And (spgrp.SourceData <> SourceAddress) Then
            Q1 = False
        Else
            If spgrp1.Type <> Excel.XlSparkType.xlSparkLine Then
                Q1 = False
            End If
        End If

        If (spgrp2.SourceData <> "D24:I24") And (spgrp.SourceData <> SourceAddress) Then
            Q1 = False
        Else
            If spgrp2.Type <> Excel.XlSparkType.xlSparkLine Then
                Q1 = False
            End If
        End If

        ' Any sparkline group found on another row of column J, from row 1 to 27, sets Q1 False.
        For i = 1 To 27
            If i <> 12 And i <> 18 And i <> 24 Then
                If MyApp.Worksheets(1).Cells(i, 10).SparklineGroups.Count <> 0 Then
                    Q1 = False
                End If
            End If
        Next i

        Q2 = True
        ' The PDF is looked for under a fixed name in the folder returned by GetFolderPath(5). Its
        ' size from Get_File_Size is passed with 50159 and 16788 to ValueCheckWithError, and a
        ' False result sets Q2 False.
        FilePath = GetFolderPath(5) & "\" & "支店別売上集計.pdf"
        If Not (FileExist(FilePath)) Then
            Q2 = False
        End If
        FileSize = Get_File_Size(FilePath)
        If Not (ValueCheckWithError(FileSize, 50159, 16788)) Then
            Q2 = False
        End If
    End Function

    Private Function CheckQ504() As Boolean
        On Error Resume Next
        dim i As Int32
        Dim MyName As Excel.Name
        Dim fRange As String
        dim StrRangeName As String

        ' Scans the workbook's defined names for 講座名 and stops at the first match. Quotes and
        ' dollar signs are stripped before the comparison, so a stored reference of
        ' ='パソコン講習'!$C$5:$C$20 becomes =パソコン講習!C5:C20 and passes. If the name is absent, Q1 stays
        ' False.
        Q1 = False
        For Each MyName In MyApp.Workbooks(1).Names
            If MyName.Name = "講座名" Then
                Q1 = True
                StrRangeName = MyName.RefersTo
                StrRangeName = StrRangeName.Replace("'", "")
                StrRangeName = StrRangeName.Replace("$", "")
                If StrRangeName <> "=パソコン講習!C5:C20" Then
                    Q1 = False
                End If
                Exit For
            End If
        Next

        Q2 = True
        ' If F18 has no comment, reading Comment.Text fails and the assignment is skipped, leaving
        ' fRange as Nothing. VB compares Nothing as an empty string, so it differs from the
        ' expected text and Q2 becomes False. The sheet must also hold exactly one comment.
        fRange = MyApp.Worksheets(1).Range("F18").Comment.Text
        If fRange <> "10人に増員" Then
            Q2 = False
        End If
        If MyApp.Worksheets(1).Comments.Count <> 1 Then
            Q2 = False
        End If

    End Function

    ''' <summary>
    ''' A1:D1 must be merged, right-aligned and vertically centred in the first sheet.
    ''' </summary>
    Private Function CheckQ505() As Boolean
        On Error Resume Next

        Dim MyWorkSheet As Excel.Worksheet
        Dim MyShape As Excel.Shape

        Q1 = True
        MyWorkSheet = MyApp.Worksheets(1)

        If MyWorkSheet.Range("A1:D1").MergeCells = False Then
            Q1 = False
        End If

        If MyWorkSheet.Range("A1:D1").HorizontalAlignment <> Excel.Constants.xlRight Then
            Q1 = False
        End If

        If MyWorkSheet.Range("A1:D1").VerticalAlignment <> Excel.Constants.xlCenter Then
            Q1 = False
        End If

        ' E1, A2 and C2 must stay unmerged, so a merge that spreads past A1:D1 or into row 2 sets
        ' Q1 False.
        If MyWorkSheet.Range("E1").MergeCells = True Then
            Q1 = False
        End If

        If MyWorkSheet.Range("A2").MergeCells = True Then
            Q1 = False
        End If

        If MyWorkSheet.Range("C2").MergeCells = True Then
            Q1 = False
        End If

        Q2 = True
        ' Only the first shape on the sheet is measured. Its width and height go to
        ' ValueCheckWithError against 358.05 and 223.57, each with 3.
        MyShape = MyApp.Worksheets(1).Shapes(1)

        If ValueCheckWithError(MyShape.Width, 358.05, 3) = False Then
            Q2 = False
        End If
        If ValueCheckWithError(MyShape.Height, 223.57, 3) = False Then
            Q2 = False
        End If

    End Function

    ''' <summary>
    ''' Q1 needs five document properties, all six header and footer sections of the first sheet, to
    ''' be empty, and the workbook to hold exactly two sheets.
    ''' </summary>
    Private Function CheckQ506() As Boolean
        On Error Resume Next
        Dim MyPageSetup As Object
        Q1 = True
        If MyApp.Workbooks(1).BuiltinDocumentProperties("Author").Value <> "" Then
            Q1 = False
        End If
        If MyApp.Workbooks(1).BuiltinDocumentProperties("Title").Value <> "" Then
            Q1 = False
        End If
        If MyApp.Workbooks(1).BuiltinDocumentProperties("Keywords").Value <> "" Then
            Q1 = False
        End If
        If MyApp.Workbooks(1).BuiltinDocumentProperties("Comments").Value <> "" Then
            Q1 = False
        End If
        If MyApp.Workbooks(1).BuiltinDocumentProperties("Last author").Value <> "" Then
            Q1 = False
        End If

        MyPageSetup = MyApp.Worksheets(1).PageSetup

        If MyPageSetup.RightHeader <> "" Then
            Q1 = False
        End If
        If MyPageSetup.LeftHeader <> "" Then
            Q1 = False
        End If
        If MyPageSetup.CenterHeader <> "" Then
            Q1 = False
        End If
        If MyPageSetup.RightFooter <> "" Then
            Q1 = False
        End If
        If MyPageSetup.LeftFooter <> "" Then
            Q1 = False
        End If
        If MyPageSetup.CenterFooter <> "" Then
            Q1 = False
        End If

        If MyApp.Worksheets.Count <> 2 Then
            Q1 = False
        End If

        Q2 = True
        ' Saving first puts the workbook's current state on disk before DecompressFile extracts
        ' the package at QuestionFileName into mostemp. Without the save, an unsaved picture edit
        ' would be missing from drawing1.xml.
        MyApp.Workbooks(1).Save()
        DecompressFile(GetFolderPath(5) & "\" & QuestionFileName, GetFolderPath(5) & "\mostemp")
        Dim MyFileStr As String
        MyFileStr = ReadTextFile(GetFolderPath(5) & "\mostemp\xl\drawings\drawing1.xml")
        ' The effect names are searched with a leading colon, so any XML namespace prefix is
        ' accepted. The sharpenSoften attribute must carry exactly that amount, written with
        ' double quotes.
        If MyFileStr.IndexOf(":artisticCement") < 0 Then
            Q2 = False
        End If
        If MyFileStr.IndexOf("sharpenSoften amount=""-50000""") < 0 Then
            Q2 = False
        End If
        ' Passing True deletes mostemp together with all its extracted contents, so the extraction
        ' starts again on the next check.
        System.IO.Directory.Delete(GetFolderPath(5) & "\mostemp", True)

    End Function

    ''' <summary>
    ''' The first window must be in page break preview. Its Zoom goes to ValueCheckWithError with 90
    ''' and 0.1.
    ''' </summary>
    Private Function CheckQ507() As Boolean
        On Error Resume Next

        Q1 = True
        If MyApp.Windows(1).View <> Excel.XlWindowView.xlPageBreakPreview Then
            Q1 = False
        End If
        If ValueCheckWithError(MyApp.Windows(1).Zoom, 90, 0.1) = False Then
            Q1 = False
        End If

        Q2 = True

        ' The ElseIf chain reads CustomViews(1) only once exactly one custom view exists. That
        ' view must have the expected name and must include print settings.
        If MyApp.Workbooks(1).CustomViews.Count <> 1 Then
            Q2 = False
        ElseIf MyApp.Workbooks(1).CustomViews(1).Name <> "印刷イメージ" Then
            Q2 = False
        ElseIf MyApp.Workbooks(1).CustomViews(1).PrintSettings = False Then
            Q2 = False
        End If

    End Function

    Private Function CheckQ508() As Boolean
        On Error Resume Next
        dim i As Int32
        Dim MyPageSetup As Excel.PageSetup
        Dim RangeCaption As Excel.Filter
        Dim RangeValue As Excel.Filter
        Dim SaveWorkSheet As Object

        ' Each of the six margins of the first sheet goes to ValueCheckWithError with its expected
        ' value and 0.1. Top and bottom share one value, left and right share another, and header
        ' and footer share a third.
        Q1 = True
        MyPageSetup = MyApp.Worksheets(1).PageSetup
        If ValueCheckWithError(MyPageSetup.TopMargin, 56.693, 0.1) = False Then
            Q1 = False
        End If
        If ValueCheckWithError(MyPageSetup.BottomMargin, 56.693, 0.1) = False Then
            Q1 = False
        End If
        If ValueCheckWithError(MyPageSetup.RightMargin, 28.347, 0.1) = False Then
            Q1 = False
        End If
        If ValueCheckWithError(MyPageSetup.LeftMargin, 28.347, 0.1) = False Then
            Q1 = False
        End If
        If ValueCheckWithError(MyPageSetup.HeaderMargin, 14.173, 0.1) = False Then
            Q1 = False
        End If
        If ValueCheckWithError(MyPageSetup.FooterMargin, 14.173, 0.1) = False Then
            Q1 = False
        End If

        Q2 = True
        ' SaveWorkSheet holds the same first sheet as an Object, so the later per-column filter
        ' tests reach AutoFilter through late binding.
        SaveWorkSheet = MyApp.Worksheets(1)
        MyApp.Worksheets(1).Range("A3").Select()
        RangeCaption = MyApp.Worksheets(1).AutoFilter.Filters(5)
        RangeValue = MyApp.Worksheets(1).AutoFilter.Filters(7)
        ' Columns 5 and 7 of the AutoFilter range must both be filtered, column 5 on an equality
        ' with 缶詰 and column 7 on >=200. Both must report Operator 0. If either filter is off, Q2
        ' is set False without the criteria being read.
        If (RangeCaption.On) And (RangeValue.On) Then
            If (RangeCaption.Criteria1 <> "=缶詰") Then
                Q2 = False
            ElseIf RangeValue.Criteria1 <> ">=200" Then
                Q2 = False
            ElseIf RangeCaption.Operator <> 0 Then
                Q2 = False
            ElseIf RangeValue.Operator <> 0 Then
                Q2 = False
            End If
        Else
            Q2 = False
        End If
        ' Every other filter column from 1 to 10 must be off, so an extra criterion on any other
        ' column sets Q2 False.
        If SaveWorkSheet.AutoFilter.Filters(1).On = True Then
            Q2 = False
        End If
        If SaveWorkSheet.AutoFilter.Filters(2).On = True Then
            Q2 = False
        End If
        If SaveWorkSheet.AutoFilter.Filters(3).On = True Then
            Q2 = False
        End If
        If SaveWorkSheet.AutoFilter.Filters(4).On = True Then
            Q2 = False
        End If
        If SaveWorkSheet.AutoFilter.Filters(6).On = True Then
            Q2 = False
        End If
        If SaveWorkSheet.AutoFilter.Filters(8).On = True Then
            Q2 = False
        End If
        If SaveWorkSheet.AutoFilter.Filters(9).On = True Then
            Q2 = False
        End If
        If SaveWorkSheet.AutoFilter.Filters(10).On = True Then
            Q2 = False
        End If

    End Function

    ''' <summary>
    ''' Checks F4:F12 for a share formula dividing each row's E cell by E13, shown with a percent
    ''' sign, with G4:G12 and F13 left empty.
    ''' </summary>
    Private Function CheckQ509() As Boolean
        On Error Resume Next
        dim i As Int32
        Dim StrFormula As String
        dim SumFormula As String
        Q1 = True
        For i = 4 To 12
            StrFormula = MyApp.Worksheets(1).Cells(i, 6).Formula
            SumFormula = "=E" & i.ToString & "/E13"
            ' The formula must contain E$13 and, with every $ removed, equal =E{row}/E13. For row
            ' 7, =E7/E$13 passes. =E7/$E$13 also passes, because $E$13 contains E$13. =E7/E13
            ' fails the first test.
            If StrFormula.IndexOf("E$13") < 0 Then
                Q1 = False
            End If
            If StrFormula.Replace("$", "") <> SumFormula Then
                Q1 = False
            End If
            If StrFormula.IndexOf("E$4") = 0 Then
                Q1 = False
            End If
            ' Text is the displayed value, so the cell needs a format that shows a percent sign.
            If MyApp.Worksheets(1).Cells(i, 6).Text.IndexOf("%") < 0 Then
                Q1 = False
            End If
            ' G4:G12 and F13 must hold no formula, so filling past the intended range sets Q1
            ' False.
            If MyApp.Worksheets(1).Cells(i, 7).Formula <> "" Then
                Q1 = False
            End If
        Next
        If MyApp.Worksheets(1).Cells(13, 6).Formula <> "" Then
            Q1 = False
        End If

    End Function

    ''' <summary>
    ''' Q1 needs exactly one comment on 検討事項, with the expected text in C8. Q2 checks two
    ''' value-based conditional formats on D4:D13 of 参加人数.
    ''' </summary>
    Private Function CheckQ510() As Boolean
        On Error Resume Next
        dim i As Int32
        dim StrRange As String
        Dim MyFormat As Excel.FormatCondition
        Dim MyFormat2 As Excel.FormatCondition
        Dim CmntCount As Int32
        Dim MyWorkSheet As Excel.Worksheet

        Q1 = True
        MyWorkSheet = MyApp.Worksheets("検討事項")
        CmntCount = MyWorkSheet.Comments.Count
        If CmntCount <> 1 Then
            Q1 = False
        End If
        If MyWorkSheet.Cells(8, 3).Comment.Text <> "値上げを検討" Then
            Q1 = False
        End If

        Q2 = True
        MyWorkSheet = MyApp.Worksheets("参加人数")
        For i = 4 To 13
            StrRange = "D" & i.ToString
            If MyWorkSheet.Range(StrRange).FormatConditions.Count > 0 Then
                ' The rule whose Formula1 contains 250 is treated as the upper rule, whichever of
                ' the two was created first. For example, =250 gives IndexOf 1, so rule 1 becomes
                ' MyFormat and rule 2 becomes MyFormat2. Otherwise the roles swap.
                If MyWorkSheet.Range(StrRange).FormatConditions(1).Formula1.IndexOf("250") > 0 Then
                    MyFormat = MyWorkSheet.Range(StrRange).FormatConditions(1)
                    MyFormat2 = MyWorkSheet.Range(StrRange).FormatConditions(2)
                Else
                    MyFormat = MyWorkSheet.Range(StrRange).FormatConditions(2)
                    MyFormat2 = MyWorkSheet.Range(StrRange).FormatConditions(1)
                End If

                ' The upper rule must be a cell-value test, greater than or equal to =250, with
                ' fill 192 and font 65535. The lower rule must be less than or equal to =100, with
                ' fill &H50D092.
                If MyFormat.Type <> Excel.XlFormatConditionType.xlCellValue Then
                    Q2 = False
                End If
                If MyFormat.Operator <> Excel.XlFormatConditionOperator.xlGreaterEqual Then
                    Q2 = False
                End If
                If MyFormat.Formula1 <> "=250" Then
                    Q2 = False
                End If
                If MyFormat.Interior.Color <> 192 Then
                    Q2 = False
                End If
                If MyFormat.Font.Color <> 65535 Then
                    Q2 = False
                End If


                If MyFormat2.Type <> Excel.XlFormatConditionType.xlCellValue Then
                    Q2 = False
                End If
                If MyFormat2.Operator <> Excel.XlFormatConditionOperator.xlLessEqual Then
                    Q2 = False
                End If
                If MyFormat2.Formula1 <> "=100" Then
                    Q2 = False
                End If
                If MyFormat2.Interior.Color <> &H50D092 Then
                    Q2 = False
                End If
            Else
                Q2 = False
            End If
        Next

        ' C3:C15, E3:E15, D3 and D14 must carry no conditional format, so rules applied to a range
        ' wider than D4:D13 set Q2 False.
        For i = 3 To 15
            If MyWorkSheet.Cells(i, 3).FormatConditions.Count <> 0 Then
                Q2 = False
            End If
            If MyWorkSheet.Cells(i, 5).FormatConditions.Count <> 0 Then
                Q2 = False
            End If
        Next

        If MyWorkSheet.Range("D3").FormatConditions.Count <> 0 Then
            Q2 = False
        End If

        If MyWorkSheet.Range("D14").FormatConditions.Count <> 0 Then
            Q2 = False
        End If

    End Function

    ''' <summary>
    ''' Activates 定員 and treats its first shape as a group. The tests read positions, texts and
    ''' colours of group items 1 to 5.
    ''' </summary>
    Private Function CheckQ511() As Boolean
        On Error Resume Next
        dim i As Int32
        Dim shp As Object
        Dim ArrayGroup() As String

        Q1 = True
        MyApp.Worksheets("定員").Activate()
        shp = MyApp.Worksheets("定員").Shapes(1)

        ' Item 1 must start within item 5's horizontal span and end within item 2's span, so it
        ' stretches from the leftmost box to the rightmost box.
        If shp.GroupItems(1).Left < shp.GroupItems(5).Left Then
            Q1 = False
        ElseIf shp.GroupItems(1).Left > shp.GroupItems(5).Left + shp.GroupItems(5).Width Then
            Q1 = False
        End If
        If shp.GroupItems(1).Left + shp.GroupItems(1).Width < shp.GroupItems(2).Left Then
            Q1 = False
        ElseIf shp.GroupItems(1).Left + shp.GroupItems(1).Width > shp.GroupItems(2).Left + shp.GroupItems(2).Width Then
            Q1 = False
        End If

        If shp.GroupItems(2).TextFrame2.TextRange.Text.IndexOf("未就園児") < 0 Then
            Q1 = False
        End If
        If shp.GroupItems(3).TextFrame2.TextRange.Text.IndexOf("小学校低学年") < 0 Then
            Q1 = False
        End If
        If shp.GroupItems(4).TextFrame2.TextRange.Text.IndexOf("小学校高学年") < 0 Then
            Q1 = False
        End If
        If shp.GroupItems(5).TextFrame2.TextRange.Text.IndexOf("中学生以上") < 0 Then
            Q1 = False
        End If

        If shp.GroupItems(1).Fill.ForeColor.RGB <> &HE8D8D0 Then
            Q1 = False
        End If
        If shp.GroupItems(1).Line.ForeColor.RGB <> &HBD814F Then
            Q1 = False
        End If
        If shp.GroupItems(2).Fill.ForeColor.RGB <> &HBD814F Then
            Q1 = False
        End If
        If shp.GroupItems(2).Line.ForeColor.RGB <> &HFFFFFF Then
            Q1 = False
        End If

        ' Items 5, 4, 3 and 2 must run left to right without overlap. For example, item 5 at Left
        ' 10 with Width 50 ends at 60, so item 4 must start at 60 or later.
        If shp.GroupItems(5).Left + shp.GroupItems(5).Width > shp.GroupItems(4).Left Then
            Q1 = False
        ElseIf shp.GroupItems(4).Left + shp.GroupItems(4).Width > shp.GroupItems(3).Left Then
            Q1 = False
        ElseIf shp.GroupItems(3).Left + shp.GroupItems(3).Width > shp.GroupItems(2).Left Then
            Q1 = False
        End If

        Q2 = True
        Dim GrpWorkSheet As Excel.Worksheet
        Dim StrItemName() As String = {"未就園児", "小学校低学年", "小学校高学年", "中学生以上"}
        Dim j As Int32
        GrpWorkSheet = MyApp.Worksheets("受講者数")

        ' B3:E3 of 受講者数 must copy A1's fill and B3's font colour, and must hold the four labels in
        ' order. StrItemName is zero-based, so B3 gets StrItemName(0). The bottom and right
        ' borders must match the cell to the left, and B3 is compared with A3.
        For i = 2 To 5
            If GrpWorkSheet.Cells(3, i).Interior.Color <> GrpWorkSheet.Range("A1").Interior.Color Then
                Q2 = False
            End If
            If GrpWorkSheet.Cells(3, i).Font.Color <> GrpWorkSheet.Range("B3").Font.Color Then
                Q2 = False
            End If
            If GrpWorkSheet.Cells(3, i).Value <> StrItemName(i - 2) Then
                Q2 = False
            End If
            If GrpWorkSheet.Cells(3, i).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle <> GrpWorkSheet.Cells(3, i - 1).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle Then
                Q2 = False
            End If

            If GrpWorkSheet.Cells(3, i).Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle <> GrpWorkSheet.Cells(3, i - 1).Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle Then
                Q2 = False
            End If
        Next

        ' Every other cell in A2:F7 must differ from B3 in both fill and font colour. The skip
        ' covers A3:E3, so F3 and A3 are still tested.
        For j = 2 To 7
            For i = 1 To 6
                If j = 3 And i <= 5 Then
                Else
                    If GrpWorkSheet.Cells(j, i).Interior.Color = GrpWorkSheet.Range("B3").Interior.Color Then
                        Q2 = False
                    End If
                    If GrpWorkSheet.Cells(j, i).Font.Color = GrpWorkSheet.Range("B3").Font.Color Then
                        Q2 = False
                    End If
                End If
            Next i
        Next j

    End Function

    ''' <summary>
    ''' B4 of 全店集計 must evaluate to 2051 from a formula that refers to B4 and does not contain the
    ''' number as a literal.
    ''' </summary>
    Private Function CheckQ512() As Boolean
        On Error Resume Next
        dim i As Int32
        dim StrFormula As String
        Dim j As Int32
        Dim MyWorkSheet As Excel.Worksheet

        Q1 = True
        MyWorkSheet = MyApp.Worksheets("全店集計")
        If MyWorkSheet.Range("B4").Value <> 2051 Then
            Q1 = False
        End If
        StrFormula = MyWorkSheet.Range("B4").Formula
        ' The formula must begin with "=" and must contain B4. A literal 2051 anywhere after the
        ' first character sets Q1 False, so =2051 fails because IndexOf returns 1.
        If StrFormula.IndexOf("B4") < 0 Then
            Q1 = False
        End If
        If StrFormula.IndexOf("=") <> 0 Then
            Q1 = False
        End If
        If StrFormula.IndexOf("2051") > 0 Then
            Q1 = False
        End If

        Q2 = True
        ' The 全店集計 tab colour must compare equal to False. The nested loops then compare the tabs
        ' of sheets 1 to 4 in all six pairs, and any two equal colours set Q2 False.
        If MyWorkSheet.Tab.Color <> False Then
            Q2 = False
        End If
        For i = 1 To 3
            For j = i + 1 To 4
                If MyApp.Worksheets(i).Tab.Color = MyApp.Worksheets(j).Tab.Color Then
                    Q2 = False
                End If
            Next j
        Next i

    End Function

    ''' <summary>
    ''' Checks the sort order and fixed rows of ギフト, then the print title settings of お好みギフト.
    ''' </summary>
    Private Function CheckQ513() As Boolean
        On Error Resume Next
        dim i As Int32
        Dim StrItem As String
        dim StrItem1 As String
        Dim i1 As Int32
        Dim i2 As Int32
        Dim MyWorkSheet As Object

        Q1 = True
        MyWorkSheet = MyApp.Worksheets("ギフト")
        ' Column B text from row 4 to 32 must be in ascending case-insensitive order, and rows
        ' with equal text must be descending by column D. For example, D values 3500 then 5000
        ' under the same text fail. The pair starting at row 11 is skipped. The first failure
        ' exits the loop.
        For i = 4 To 31
            If i <> 11 Then
                StrItem = MyWorkSheet.Cells(i, 2).Text
                StrItem1 = MyWorkSheet.Cells(i + 1, 2).Text
                If StrComp(StrItem, StrItem1, CompareMethod.Text) > 0 Then
                    Q1 = False
                    Exit For
                Else
                    If StrItem = StrItem1 Then
                        i1 = MyWorkSheet.Cells(i, 4).Value
                        i2 = MyWorkSheet.Cells(i + 1, 4).Value
                        If i1 < i2 Then
                            Q1 = False
                            Exit For
                        End If
                    End If
                End If
            End If
        Next i

        ' The four strings are declared with initializers inside the loop, so they reset to empty
        ' on every pass. Rows other than 3, 4, 7 and 12 therefore skip all four tests. Row 13 ends
        ' the loop.
        For i = 3 To 32
            Dim StrPdCd As String = ""
            Dim StrPdName As String = ""
            Dim StrPdKind As String = ""
            Dim StrPrice As String = ""
            Select Case i
                Case 3
                    StrPdCd = "商品コード"
                    StrPdKind = "商品区分"
                    StrPdName = "商品名"
                    StrPrice = "小売価格"
                Case 4
                    StrPdCd = "UG-03"
                    StrPdKind = "お好みギフト"
                    StrPdName = "カトレアコース"
                    StrPrice = "21,000"
                Case 7
                    StrPdCd = "TG-24"
                    StrPdKind = "甘味類"
                    StrPdName = "ゼリー詰め合わせSF35"
                    StrPrice = "3,500"
                Case 12
                    StrPdCd = "TG-04"
                    StrPdKind = "コーヒー・お茶"
                    StrPdName = "コーヒー詰め合わせセットCS50"
                    StrPrice = "5,000"
                Case 13
                    Exit For
            End Select

            If (StrPdCd <> "") And (MyWorkSheet.Cells(i, 1).Text.IndexOf(StrPdCd) < 0) Then
                Q1 = False
            End If

            If (StrPdKind <> "") And (MyWorkSheet.Cells(i, 2).Text.IndexOf(StrPdKind) < 0) Then
                Q1 = False
            End If

            If (StrPdName <> "") And (MyWorkSheet.Cells(i, 3).Text.IndexOf(StrPdName) < 0) Then
                Q1 = False
            End If

            If (StrPrice <> "") And (MyWorkSheet.Cells(i, 4).Text.IndexOf(StrPrice) < 0) Then
                Q1 = False
            End If
        Next i

        Q2 = True
        MyWorkSheet = MyApp.Worksheets("お好みギフト")
        ' Row 3 must repeat as the print title row, and no title columns may be set.
        If MyWorkSheet.PageSetup.PrintTitleRows <> "$3:$3" Then
            Q2 = False
        End If

        If MyWorkSheet.PageSetup.PrintTitleColumns <> "" Then
            Q2 = False
        End If

    End Function

    ''' <summary>
    ''' B7:B10 must equal B14:B17 in value but differ in fill. A7 must differ from A14, and each of
    ''' C7:C10 must differ from its row in C14:C17.
    ''' </summary>
    Private Function CheckQ514() As Boolean
        On Error Resume Next
        dim i As Int32
        Dim StrFormula As String

        Q1 = True
        For i = 0 To 3
            If MyApp.Worksheets(1).Cells(i + 7, 2).Value <> MyApp.Worksheets(1).Cells(i + 14, 2).Value Then
                Q1 = False
            End If
            If MyApp.Worksheets(1).Cells(i + 7, 2).Interior.color = MyApp.Worksheets(1).Cells(i + 14, 2).Interior.color Then
                Q1 = False
            End If
        Next i
        If MyApp.Worksheets(1).Cells(7, 1).Value = MyApp.Worksheets(1).Cells(14, 1).Value Then
            Q1 = False
        End If
        For i = 0 To 3
            If MyApp.Worksheets(1).Cells(i + 7, 3).Value = MyApp.Worksheets(1).Cells(i + 14, 3).Value Then
                Q1 = False
            End If
        Next i

        Q2 = True
        ' F11 must begin with "=". The test for 前期売上 runs only when that first test passes. SUM is
        ' required in either case.
        StrFormula = MyApp.Worksheets(1).Range("F11").Formula
        If StrFormula.IndexOf("=") <> 0 Then
            Q2 = False
        ElseIf StrFormula.IndexOf("前期売上") < 0 Then
            Q2 = False
        End If
        If StrFormula.IndexOf("SUM") < 0 Then
            Q2 = False
        End If

    End Function

    Private Function CheckQ515() As Boolean
        On Error Resume Next
        Dim MyWorkSheet As Excel.Worksheet

        Q1 = True
        MyWorkSheet = MyApp.Worksheets(1)
        If MyWorkSheet.Columns("B:B").Hidden <> True Then
            Q1 = False
        End If
        If MyWorkSheet.Columns("E:E").Hidden <> True Then
            Q1 = False
        End If
        If MyWorkSheet.Columns("I:I").Hidden <> True Then
            Q1 = False
        End If
        If MyWorkSheet.Columns("A:A").Hidden <> False Then
            Q1 = False
        End If
        If MyWorkSheet.Columns("C:C").Hidden <> False Then
            Q1 = False
        End If
        If MyWorkSheet.Columns("D:D").Hidden <> False Then
            Q1 = False
        End If
        If MyWorkSheet.Columns("F:F").Hidden <> False Then
            Q1 = False
        End If
        If MyWorkSheet.Columns("G:G").Hidden <> False Then
            Q1 = False
        End If
        If MyWorkSheet.Columns("H:H").Hidden <> False Then
            Q1 = False
        End If
        If MyWorkSheet.Columns("J:J").Hidden <> False Then
            Q1 = False
        End If
        If MyWorkSheet.Columns("K:K").Hidden <> False Then
            Q1 = False
        End If


        Q2 = True
        Dim MyWindow As Excel.Window

        ' The active window must be split, not frozen, into exactly two panes by a row split with
        ' no column split. A window without a split sets Q2 False at once.
        MyWindow = MyApp.ActiveWindow
        If MyWindow.Split Then
            If MyWindow.Panes.Count <> 2 Then
                Q2 = False
            End If
            If MyWindow.SplitRow = 0 Then
                Q2 = False
            End If
            If MyWindow.SplitColumn <> 0 Then
                Q2 = False
            End If
            If MyWindow.FreezePanes Then
                Q2 = False
            End If
        Else
            Q2 = False
        End If

    End Function

    Private Function CheckQ516() As Boolean
        On Error Resume Next
        dim i As Int32
        Dim StrFormula As String
        Dim MyWorkSheet As Excel.Worksheet

        Q1 = True
        MyWorkSheet = MyApp.Worksheets("売上")
        ' F5 is upper-cased and stripped of $ and spaces before testing, so absolute references
        ' and spacing do not affect the match.
        StrFormula = MyWorkSheet.Range("F5").Formula.ToUpper
        StrFormula = StrFormula.Replace("$", "")
        StrFormula = StrFormula.Replace(" ", "")

        If StrFormula = "=E5*(料金表!C4+料金表!D4)" Then
            Q1 = True
        Else
            ' When F5 is not the exact form, three tests accept reordered equivalents. For
            ' example, =(料金表!$D$4+料金表!$C$4)*E5 normalises to =(料金表!D4+料金表!C4)*E5. That begins with
            ' =(料金表!, contains )*E5 and contains the sum in the reversed order, so Q1 stays True.
            If (StrFormula.IndexOf("=E5*") <> 0) And (StrFormula.IndexOf("=(料金表!") <> 0) Then
                Q1 = False
            End If
            If (StrFormula.IndexOf("=E5*(") < 0) And (StrFormula.IndexOf(")*E5") < 0) Then
                Q1 = False
            End If
            If (StrFormula.IndexOf("(料金表!C4+料金表!D4)") < 0) And (StrFormula.IndexOf("(料金表!D4+料金表!C4)") < 0) Then
                Q1 = False
            End If
        End If

        ' F6:F14 must contain no parenthesis, and G4:G12 must stay empty.
        For i = 6 To 14
            If MyWorkSheet.Cells(i, 6).Formula.IndexOf("(") >= 0 Then
                Q1 = False
            End If
            If MyWorkSheet.Cells(i - 2, 7).Formula <> "" Then
                Q1 = False
            End If
        Next i

        Q2 = True
        Dim MyWorkSheet2 As Excel.Worksheet
        MyWorkSheet2 = MyApp.Worksheets("料金表")
        ' 料金表 must hold exactly one hyperlink, pointing to A1 of 検討事項 with the expected display
        ' text. The hyperlink is read only when the count is one.
        If MyWorkSheet2.Hyperlinks.Count <> 1 Then
            Q2 = False
        Else
            If MyWorkSheet2.Hyperlinks(1).SubAddress <> "検討事項!A1" Then
                Q2 = False
            End If
            If MyWorkSheet2.Hyperlinks(1).TextToDisplay <> "検討事項のシート" Then
                Q2 = False
            End If
        End If

    End Function

    ''' <summary>
    ''' Q1 checks the data bars in G4:G22 and the absence of conditional formats elsewhere. Q2
    ''' checks the MAX and MIN formulas in F24 and F25.
    ''' </summary>
    Private Function CheckQ517() As Boolean
        On Error Resume Next
        dim i As Int32
        Dim CF As Object
        Dim StrABF As String
        Dim StrAF As String

        Q1 = True
        For i = 4 To 22
            If MyApp.Worksheets(1).Cells(i, 7).FormatConditions.Count = 0 Then
                Q1 = False
            Else
                CF = MyApp.Worksheets(1).Cells(i, 7).FormatConditions(1)
                If CF.Type <> Excel.XlFormatConditionType.xlDatabar Then
                    Q1 = False
                End If
                If CF.MinPoint.Type <> Excel.XlConditionValueTypes.xlConditionValueAutomaticMin Then
                    Q1 = False
                End If
                If CF.MaxPoint.Type <> Excel.XlConditionValueTypes.xlConditionValueAutomaticMax Then
                    Q1 = False
                End If
                ' Only the first condition of each cell is read. It must be a gradient data bar
                ' with automatic minimum and maximum, tint 0 and bar colour
                ' &H5A*&H10000+&H55*&H100+&HFF, which is 5898240+21760+255, or 5920255.
                If CF.BarColor.Color <> &H5A * &H10000 + &H55 * &H100 + &HFF Then
                    Q1 = False
                End If
                If CF.BarColor.TintAndShade <> 0 Then
                    Q1 = False
                End If
                If CF.BarFillType <> Excel.XlDataBarFillType.xlDataBarFillGradient Then
                    Q1 = False
                End If
            End If
        Next i
        ' The three blocks A4:F22, H1:H22 and A23:H25 surround column G, and each must report zero
        ' conditions.
        If MyApp.Worksheets(1).Range("A4:F22").FormatConditions.Count <> 0 Then
            Q1 = False
        End If
        If MyApp.Worksheets(1).Range("H1:H22").FormatConditions.Count <> 0 Then
            Q1 = False
        End If
        If MyApp.Worksheets(1).Range("A23:H25").FormatConditions.Count <> 0 Then
            Q1 = False
        End If

        Q2 = True
        ' Upper-casing and removing spaces means =max( F4:F22 ) is accepted, but absolute
        ' references such as $F$4 are not stripped and would fail.
        StrABF = MyApp.Worksheets(1).Range("F24").Formula.ToUpper
        StrAF = MyApp.Worksheets(1).Range("F25").Formula.ToUpper
        StrABF = StrABF.Replace(" ", "")
        StrAF = StrAF.Replace(" ", "")
        If StrABF <> "=MAX(F4:F22)" Then
            Q2 = False
        End If
        If StrAF <> "=MIN(F4:F22)" Then
            Q2 = False
        End If

    End Function

    Private Function CheckQ518() As Boolean
        On Error Resume Next
        Dim MyPageSetup As Object
        Dim MyRange As Excel.Range
        Dim StrTemp As String
        Dim StrTemp1 As String

        Q1 = True
        MyApp.Worksheets(1).Range("I:I").Select()
        MyRange = MyApp.Selection.Find(What:="斉藤")
        If (MyRange Is Nothing) = False Then
            Q1 = False
        End If

        If Q1 = True Then
            MyApp.Worksheets(1).Range("I:I").Select()
            MyRange = MyApp.Selection.Find(What:="佐藤")
            If (MyRange Is Nothing) Then
                Q1 = False
            End If

            Dim i As Int32

            For i = 1 To 10
                MyRange = MyApp.Worksheets(1).Cells.FindNext(MyRange)
                If (MyRange Is Nothing) Then
                    Q1 = False
                End If
                If MyRange.Column <> 9 Then
                    Q1 = False
                End If
                If MyRange.Row <= 5 Then
                    Q1 = False
                End If
            Next i

            ' MyApp.Range searches A1:H100 of the active sheet, and the second text must not
            ' appear there.
            MyRange = MyApp.Range("A1:H100").Find("佐藤")
            If (MyRange Is Nothing) = False Then
                Q1 = False
            End If

            ' A whole-sheet Find for the first text followed by three FindNext calls must land on
            ' C5, so the search order depends on where that text appears on the sheet.
            MyRange = MyApp.Worksheets(1).Cells.Find(What:="斉藤")
            MyRange = MyApp.Worksheets(1).Cells.FindNext(MyRange)
            MyRange = MyApp.Worksheets(1).Cells.FindNext(MyRange)
            MyRange = MyApp.Worksheets(1).Cells.FindNext(MyRange)
            If (MyRange Is Nothing) Then
                Q1 = False
            Else
                If (MyRange.Row <> 5) Or (MyRange.Column <> 3) Then
                    Q1 = False
                End If
            End If
        End If


        Q2 = True
        MyPageSetup = MyApp.Worksheets(1).PageSetup
        If MyPageSetup.LeftHeader <> "" Then
            Q2 = False
        End If
        ' Spaces are removed before comparison. &D is the header code for the current date and &P
        ' is the code for the page number.
        StrTemp1 = MyPageSetup.CenterHeader.Replace(" ", "")
        If StrTemp1 <> "作成者:田中一郎&D" Then
            Q2 = False
        End If
        StrTemp = MyPageSetup.RightHeader.Replace(" ", "")
        If StrTemp <> "&Pページ" Then
            Q2 = False
        End If
        If MyPageSetup.RightFooter <> "" Then
            Q2 = False
        End If
        If MyPageSetup.LeftFooter <> "" Then
            Q2 = False
        End If
        If MyPageSetup.CenterFooter <> "" Then
            Q2 = False
        End If

    End Function

    ''' <summary>
    ''' Q1 needs the workbook style 見出し 2 to exist, with font colour 192*256*256+112*256, which is
    ''' 12582912+28672, or 12611584.
    ''' </summary>
    Private Function CheckQ519() As Boolean
        On Error Resume Next
        dim i As Int32
        Dim Style2 As Object

        Q1 = False
        Dim StyleIndex As Int32 = 0
        Dim StyleName As String

        Style2 = MyApp.Workbooks(1).Styles
        ' The loop stops at the first style with the exact name and keeps its index. If no style
        ' matches, Q1 stays False and the colour is never read.
        For i = 1 To Style2.Count
            If Style2(i).Name = "見出し 2" Then
                StyleIndex = i
                Q1 = True
                Exit For
            End If
        Next i

        If Q1 Then
            If Style2(StyleIndex).Font.Color <> 192 * 256 * 256 + 112 * 256 Then
                Q1 = False
            End If
        End If

        Q2 = True
        ' The same save, extract and delete sequence as in CheckQ506 runs here. StyleName holds
        ' the drawing XML text, which must contain both effect names.
        MyApp.Workbooks(1).Save()
        DecompressFile(GetFolderPath(5) & "\" & QuestionFileName, GetFolderPath(5) & "\mostemp")
        StyleName = ReadTextFile(GetFolderPath(5) & "\mostemp\xl\drawings\drawing1.xml")
        If StyleName.IndexOf(":backgroundRemoval") < 0 Then
            Q2 = False
        End If
        If StyleName.IndexOf(":artisticLineDrawing") < 0 Then
            Q2 = False
        End If
        System.IO.Directory.Delete(GetFolderPath(5) & "\mostemp", True)

    End Function

    ''' <summary>
    ''' Works across three open workbooks: the one named by QuestionFileName, 月別集計.xlsx and
    ''' 店舗別売上.xlsx.
    ''' </summary>
    Private Function CheckQ520() As Boolean
        On Error Resume Next
        Dim MyWorkBook As Excel.Workbook
        Dim MyWorkBook2 As Excel.Workbook
        Dim MyWorkSheet As Excel.Worksheet

        Q1 = True
        MyWorkBook = MyApp.Workbooks(QuestionFileName)
        MyWorkBook2 = MyApp.Workbooks("月別集計.xlsx")
        MyWorkSheet = MyApp.Workbooks("店舗別売上.xlsx").Worksheets(1)

        MyWorkBook2.Activate()
        ' 月別集計 must hold three sheets named for the three months in order, with the expected title
        ' text in A1 of 4月集計. The question workbook must hold four sheets, and its first sheet
        ' must be 4月集計.
        If MyWorkBook2.Worksheets.Count <> 3 Then
            Q1 = False
        Else
            If (MyWorkBook2.Worksheets(1).Name <> "4月集計") Or (MyWorkBook2.Worksheets(2).Name <> "5月集計") Then
                Q1 = False
            End If
        End If
        If MyWorkBook2.Worksheets("4月集計").Range("A1").Value.IndexOf("レンタルDVD店舗別貸出本数（4月）") < 0 Then
            Q1 = False
        End If
        If MyWorkBook2.Worksheets(3).Name <> "6月集計" Then
            Q1 = False
        End If

        MyWorkBook.Activate()
        If MyWorkBook.Worksheets.Count <> 4 Then
            Q1 = False
        End If
        If MyWorkBook.Worksheets(1).Name <> "4月集計" Then
            Q1 = False
        End If

        Q2 = True
        If MyApp.Windows.Count <> 2 Then
            Q2 = False
        End If
        ' Here a True result from ValueCheckWithError on the two Top values sets Q2 False, the
        ' reverse sense of the other calls. The windows' tops must therefore not pass that
        ' comparison with 100.
        If ValueCheckWithError(MyApp.Windows(1).Top, MyApp.Windows(2).Top, 100) = True Then
            Q2 = False
        End If
        ' Whichever window sits higher has its Height compared with the lower window's Top. Left
        ' and Width are then compared between the windows with 30.
        If MyApp.Windows(1).Top < MyApp.Windows(2).Top Then
            If ValueCheckWithError(MyApp.Windows(1).Height, MyApp.Windows(2).Top, 100) = False Then
                Q2 = False
            End If
        Else
            If ValueCheckWithError(MyApp.Windows(2).Height, MyApp.Windows(1).Top, 100) = False Then
                Q2 = False
            End If
        End If
        If ValueCheckWithError(MyApp.Windows(1).Left, MyApp.Windows(2).Left, 30) = False Then
            Q2 = False
        End If
        If ValueCheckWithError(MyApp.Windows(1).Width, MyApp.Windows(2).Width, 30) = False Then
            Q2 = False
        End If
        ' Each caption test fails only when neither window contains the text. One window must show
        ' 月别集計 and one must show e05-.
        If (MyApp.Windows(1).Caption.IndexOf("月別集計") < 0) And (MyApp.Windows(2).Caption.IndexOf("月別集計") < 0) Then
            Q2 = False
        End If
        If (MyApp.Windows(1).Caption.IndexOf("e05-") < 0) And (MyApp.Windows(2).Caption.IndexOf("e05-") < 0) Then
            Q2 = False
        End If

    End Function

End Module
