' Grades a set of Excel exercises by inspecting the workbook open in MyApp and recording two
' sub-results per question in Q1 and Q2. CheckQ3 turns an index into one of the numbered checkers.
' Each checker starts from On Error Resume Next, so a statement that raises an error is skipped
' and execution carries on with the next one. CheckQ301 also reads a ribbon customization file
' from disk and searches its text for marker strings in a required order.
Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.VisualBasic.Compatibility

Partial Module Answer3
    '******************************************
    'Purpose:   Check Question 3
    '******************************************
    Public Function CheckQ3(ByVal QuestionIndex As Short) As Boolean
        ' Callers pass a zero-based index, and adding one maps 0 to CheckQ301 and 19 to CheckQ320.
        ' An index outside 0 to 19 matches no case, so no checker runs and the Boolean result
        ' stays False.
        QuestionIndex = QuestionIndex + 1
        Select Case QuestionIndex
            Case 1
                CheckQ3 = CheckQ301()
            Case 2
                CheckQ3 = CheckQ302()
            Case 3
                CheckQ3 = CheckQ303()
            Case 4
                CheckQ3 = CheckQ304()
            Case 5
                CheckQ3 = CheckQ305()
            Case 6
                CheckQ3 = CheckQ306()
            Case 7
                CheckQ3 = CheckQ307()
            Case 8
                CheckQ3 = CheckQ308()
            Case 9
                CheckQ3 = CheckQ309()
            Case 10
                CheckQ3 = CheckQ310()
            Case 11
                CheckQ3 = CheckQ311()
            Case 12
                CheckQ3 = CheckQ312()
            Case 13
                CheckQ3 = CheckQ313()
            Case 14
                CheckQ3 = CheckQ314()
            Case 15
                CheckQ3 = CheckQ315()
            Case 16
                CheckQ3 = CheckQ316()
            Case 17
                CheckQ3 = CheckQ317()
            Case 18
                CheckQ3 = CheckQ318()
            Case 19
                CheckQ3 = CheckQ319()
            Case 20
                CheckQ3 = CheckQ320()
        End Select
    End Function
    ''' <summary>
    ''' Q1 checks the brightness and contrast of the first shape on the first worksheet, and Q2
    ''' checks the ribbon customization file.
    ''' </summary>
    Private Function CheckQ301() As Boolean
        On Error Resume Next
        Q1 = True

        With MyApp.Worksheets(1).Shapes(1)
            ' Each property is compared with its expected value, with 0.01 passed as the third
            ' argument. Both properties are checked, so one miss does not stop the other check
            ' from running.
            If ValueCheckWithError(.PictureFormat.Brightness, 0.6, 0.01) = False Then
                Q1 = False
            End If
            If ValueCheckWithError(.PictureFormat.Contrast, 0.4, 0.01) = False Then
                Q1 = False
            End If
        End With
        '------------------------------
        Q2 = False
        Dim officeUI As String
        officeUI = OfficeUIFile
        ' Q2 was already set to False, so a missing file leaves the ribbon check failed.
        If FileExist(officeUI) = False Then Exit Function
        Dim fs As System.IO.FileStream
        Dim bdata() As Byte
        fs = New System.IO.FileStream(officeUI, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        ' The whole file goes into one buffer sized from its length, so a 10-byte file gives
        ' indices 0 to 9.
        ReDim bdata(fs.Length - 1)
        fs.Read(bdata, 0, bdata.Length)
        fs.Close()

        Dim s As String
        ' The file is decoded as UTF-8 so that the Japanese label text in s2 and s3 can be found
        ' in the string.
        s = System.Text.Encoding.UTF8.GetString(bdata)

        'sample
        '<mso:tabs><mso:tab
        '<mso:groupQ label="よく使う機能" visible="true" insertAfterQ="mso:BoundSheetGroup">
        '<mso:groupQ id="mso:GroupCharacters" insertAfterQ="mso:GroupParagraph" visible="true"/>
        '<mso:groupQ id="mso:GroupParagraph" insertAfterQ="mso:GroupAlignment" visible="true"/>
        '<mso:controlQ idQ="mso:TableDeleteColumns" visible="true"/>
        '</mso:group></mso:tab>
        Dim s1 As String = "<mso:tabs><mso:tab"

        ' s2 and s3 are label prefixes, so any label beginning with these characters matches. s4
        ' needs the Save As control written with exactly this attribute order and a self-closing
        ' tag.
        Dim s2 As String = "label=""よく使う"
        Dim s3 As String = "label=""保存"
        Dim s4 As String = "idQ=""mso:FileSaveAs"" visible=""true""/>"
        Dim s5 As String = "insertBeforeQ=""mso:TabInsert"""

        Dim is1, is2, is3, is4, is5 As Integer
        Dim s_tab1, s_group1, s_control1 As String

        ' These strings look for a second occurrence of each element. The trailing space keeps
        ' mso:tabs and closing tags from matching.
        s_tab1 = "<mso:tab " 'only one "mso:tab "
        s_group1 = "<mso:group " 'only one "mso:group "
        s_control1 = "<mso:control " 'only one "mso:control "

        is1 = s.IndexOf(s1)
        is2 = s.IndexOf(s2)
        is3 = s.IndexOf(s3)
        is4 = s.IndexOf(s4)
        is5 = s.IndexOf(s5)

        ' Q2 stays False when the tabs marker is absent. Because the test is greater than 0, a
        ' marker sitting at position 0 also fails.
        If is1 > 0 Then
            Q2 = True
            ' All four later markers must exist, and the tabs, first label, second label and Save
            ' As control must appear in that order, while s5 only has to appear somewhere. For
            ' example, positions 40, 120, 300 and 410 pass, but 40, 300 and 120 fail at the second
            ' label test.
            If (is2 < 0 Or is3 < 0 Or is4 < 0 Or is5 < 0) Then
                Q2 = False
            ElseIf is1 > is2 Then
                Q2 = False
            ElseIf is2 > is3 Then
                Q2 = False
            ElseIf is3 > is4 Then
                Q2 = False
            End If

            ' The second search starts 5 characters past the first match, still inside the same
            ' tag, so a result above 0 means the element appears twice. If the element is absent,
            ' the first search returns -1, the second starts at 4 and finds nothing.
            If s.IndexOf(s_tab1, s.IndexOf(s_tab1) + 5) > 0 Then
                Q2 = False
            End If

            If s.IndexOf(s_group1, s.IndexOf(s_group1) + 5) > 0 Then
                Q2 = False
            End If
            If s.IndexOf(s_control1, s.IndexOf(s_control1) + 5) > 0 Then
                Q2 = False
            End If
        End If
    End Function
    '******************************************
    'Purpose:   Check Question 2
    '******************************************
    Private Function CheckQ302() As Boolean
        On Error Resume Next
        Q1 = True
        '-------------------------------
        Dim i As Integer
        Dim tmpStr As String
        ' Dollar signs are removed, so =前期!$F$4 and =前期!F4 both pass. D4 and C5:D8 must stay
        ' empty.
        With MyApp.Worksheets("年間集計")
            tmpStr = .Range("C4").Formula
            tmpStr = Replace(tmpStr, "$", "")
            If tmpStr <> "=前期!F4" Then Q1 = False
            If .Range("D4").Formula <> "" Then Q1 = False
            For i = 5 To 8
                If .Cells(i, 3).Formula <> "" Then Q1 = False
                If .Cells(i, 4).Formula <> "" Then Q1 = False
            Next
        End With
        '-------------------------------
        Q2 = True
        ' The sheets are checked by position, so Q2 fails if the sheet names are right but the
        ' tabs are in the wrong order.
        If MyApp.Worksheets(1).Name <> "年間集計" Then Q2 = False
        If MyApp.Worksheets(2).Name <> "前期" Then Q2 = False
        If MyApp.Worksheets(3).Name <> "後期" Then Q2 = False
    End Function
    '******************************************
    'Purpose:   Check Question 3
    '******************************************
    Private Function CheckQ303() As Boolean
        On Error Resume Next
        Q1 = True
        Dim oCond As Object
        Dim i As Integer
        ' Each cell H2 to H41 must carry exactly one rule: a three-point color scale of lowest
        ' value, percentile and highest value, with the listed colors and zero tint. A cell with
        ' no rule or with two rules clears Q1.
        For i = 2 To 41
            If MyApp.Worksheets(1).Cells(i, 8).FormatConditions.Count = 1 Then
                oCond = MyApp.Worksheets(1).Cells(i, 8).FormatConditions(1)
                If oCond.Type <> XlFormatConditionType.xlColorScale Then Q1 = False
                If oCond.ColorScaleCriteria.Count <> 3 Then Q1 = False
                If oCond.ColorScaleCriteria(1).Type <> XlConditionValueTypes.xlConditionValueLowestValue Then Q1 = False
                If oCond.ColorScaleCriteria(1).FormatColor.Color <> 7039480 Then Q1 = False
                If oCond.ColorScaleCriteria(1).FormatColor.TintAndShade <> 0 Then Q1 = False
                If oCond.ColorScaleCriteria(2).Type <> XlConditionValueTypes.xlConditionValuePercentile Then Q1 = False
                If oCond.ColorScaleCriteria(2).FormatColor.Color <> 16776444 Then Q1 = False
                If oCond.ColorScaleCriteria(2).FormatColor.TintAndShade <> 0 Then Q1 = False
                If oCond.ColorScaleCriteria(3).Type <> XlConditionValueTypes.xlConditionValueHighestValue Then Q1 = False
                If oCond.ColorScaleCriteria(3).FormatColor.Color <> 8109667 Then Q1 = False
                If oCond.ColorScaleCriteria(3).FormatColor.TintAndShade <> 0 Then Q1 = False
            Else
                Q1 = False
            End If
        Next
        If MyApp.Worksheets(1).Range("H1").FormatConditions.Count <> 0 Then Q1 = False
        If MyApp.Worksheets(1).Range("H42").FormatConditions.Count <> 0 Then Q1 = False
        If MyApp.Worksheets(1).Range("G1:G42").FormatConditions.Count <> 0 Then Q1 = False
        If MyApp.Worksheets(1).Range("I1:I42").FormatConditions.Count <> 0 Then Q1 = False
        '-------------------------------------------------------------
        Q2 = True
        ' Q2 requires panes frozen in the first window, with the split after column 2 and row 1.
        If MyApp.Windows(1).FreezePanes = False Then Q2 = False
        If MyApp.Windows(1).SplitColumn <> 2 Then Q2 = False
        If MyApp.Windows(1).SplitRow <> 1 Then Q2 = False
    End Function
    '******************************************
    'Purpose:   Check Question 4
    '******************************************
    Private Function CheckQ304() As Boolean
        On Error Resume Next
        Q1 = True
        ' Q1 needs exactly three sheets, named in this order.
        If MyApp.Worksheets.Count <> 3 Then Q1 = False
        If MyApp.Worksheets(1).Name <> "4月" Then Q1 = False
        If MyApp.Worksheets(2).Name <> "5月" Then Q1 = False
        If MyApp.Worksheets(3).Name <> "6月" Then Q1 = False
        Q2 = True
        ' Q2 requires all three sheets to be grouped, counted through the selected sheets of the
        ' active window.
        If MyApp.ActiveWindow.SelectedSheets.Count <> 3 Then Q2 = False
    End Function
    '******************************************
    'Purpose:   Check Question 5
    '******************************************
    Private Function CheckQ305() As Boolean
        On Error Resume Next
        Q1 = True

        Dim i, iStyle As Integer
        iStyle = 0
        Dim oStyle As Style
        Dim oStyles As Styles
        oStyles = MyApp.Workbooks(1).Styles
        ' Every style is scanned by index. If several share the name, the last match wins, and 0
        ' means the style was not found.
        For i = 1 To oStyles.Count
            If oStyles(i).Name = "一覧表タイトル" Then
                iStyle = i
            End If
        Next
        If iStyle = 0 Then
            Q1 = False
        Else
            oStyle = oStyles(iStyle)
            ' The font color, bold setting, size 14 and fill color of the found style must all
            ' match.
            If oStyles(iStyle).Font.Color <> 15921906 Then Q1 = False
            If oStyles(iStyle).Font.Bold <> True Then Q1 = False
            If oStyles(iStyle).Font.Size <> 14 Then Q1 = False
            If oStyles(iStyle).Interior.Color <> 8210719 Then Q1 = False
        End If
        '------------------------------------
        Q2 = False
        Dim tmp As Excel.Name
        ' Q2 becomes True only when the name 金額 exists. Quotes and dollar signs are stripped, so
        ' ='6月'!$D$3:$D$16 compares equal to =6月!D3:D16, and the loop stops at the first match.
        For Each tmp In MyApp.Workbooks(1).Names
            If tmp.Name = "金額" Then
                Q2 = True
                Dim s As String
                s = tmp.RefersTo
                s = s.Replace("'", "")
                s = s.Replace("$", "")
                If s <> "=6月!D3:D16" Then Q2 = False
                Exit For
            End If
        Next
    End Function
End Module
