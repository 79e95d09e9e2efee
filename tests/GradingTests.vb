Imports Excel = Microsoft.Office.Interop.Excel

' The graders through CheckQuestion, on a stand-in workbook set right and then set wrong.
Public Class GradingTests
    ''' <summary>
    ''' Points the grader at a chapter and question, resets QuestionNoNow to 0 and runs
    ''' CheckQuestion; the chapter is 2 unless given.
    ''' </summary>
    Private Function Grade(ByVal Question As Short, Optional ByVal Chapter As Short = 2) As Boolean
        BunruiNo = Chapter
        QuestionNo = Question
        QuestionNoNow = 0
        Return CheckQuestion()
    End Function

    Private Function OpenWorkbook() As Object
        SetEnvironment()
        SetQuestion()
        ExcelControl.MyApp = New Excel.Application
        ExcelControl.MyApp.Workbooks.Open("e03.xlsx")
        Return ExcelControl.MyApp.Worksheets(1)
    End Function

    <Fact>
    Public Sub IconSortAndPrintTitles()
        Dim Sheet As Object = OpenWorkbook()
        With Sheet.Sort
            .SortFields(1).Key = Sheet.Range("E4:E30")
            .SortFields(2).Key = Sheet.Range("E4:E30")
            .SortFields(1).SortOn = Excel.XlSortOn.xlSortOnIcon
            .SortFields(2).SortOn = Excel.XlSortOn.xlSortOnIcon
            .SortFields(1).SortOnValue.Index = 3
            .SortFields(2).SortOnValue.Index = 2
            .SortFields(1).Order = Excel.XlSortOrder.xlAscending
            .SortFields(2).Order = Excel.XlSortOrder.xlAscending
        End With
        ' Reading Range("E4:E30") again gives back the bag already used as both sort keys, so its
        ' Row and Column are what the grader sees on those keys.
        Sheet.Range("E4:E30").Row = 4
        Sheet.Range("E4:E30").Column = 5
        Sheet.Cells(3, 5).Value = "単価"
        Sheet.PageSetup.PrintTitleRows = "$3:$3"
        Assert.True(Grade(7))

        ' Yellow above green is the wrong order.
        Sheet.Sort.SortFields(1).SortOnValue.Index = 2
        Sheet.Sort.SortFields(2).SortOnValue.Index = 3
        Assert.False(Grade(7))
        ' Only the icon order is wrong here, and the test expects Q2 to stay true while the
        ' question as a whole fails.
        Assert.True(Q2)
    End Sub

    <Fact>
    Public Sub LandscapeAt140Percent()
        Dim Sheet As Object = OpenWorkbook()
        Sheet.PageSetup.Orientation = Excel.XlPageOrientation.xlLandscape
        Sheet.PageSetup.Zoom = 140
        Assert.True(Grade(18))

        Sheet.PageSetup.Zoom = 100
        Assert.False(Grade(18))
    End Sub

    <Fact>
    Public Sub FilterClearedAndAboveAverageRule()
        Dim Sheet As Object = OpenWorkbook()
        Sheet.AutoFilterMode = True
        ' Both items become Filter bags of the AutoFilter's Filters collection; with both off, no
        ' column stays filtered.
        Sheet.AutoFilter.Filters(1).On = False
        Sheet.AutoFilter.Filters(2).On = False
        With Sheet.Cells.FormatConditions(1)
            .Type = Excel.XlFormatConditionType.xlAboveAverageCondition
            .AboveBelow = Excel.XlAboveBelow.xlAboveAverage
            .Font.Color = RGB(0, 97, 0)
            .Interior.Color = RGB(198, 239, 206)
        End With
        Assert.True(Grade(19))

        ' A column still filtered, and a light red fill.
        Sheet.AutoFilter.Filters(2).On = True
        Sheet.Cells.FormatConditions(1).Interior.Color = RGB(255, 199, 206)
        Assert.False(Grade(19))
        Assert.False(Q1)
        Assert.False(Q2)
    End Sub

    <Fact>
    Public Sub TrendFormulaKeepsItsLabels()
        Dim Sheet As Object = OpenWorkbook()
        For Row As Integer = 4 To 16
            Sheet.Cells(Row, 8).Formula = "=ROUNDDOWN(G" & Row & ",3)"
            Sheet.Cells(Row, 9).Formula = ""
        Next
        Sheet.Range("I4").Formula = "=IF(H4>=E4,""好調"",""不振"")"
        Sheet.Range("I5").Borders(Excel.XlBordersIndex.xlEdgeTop).Weight = 2
        Sheet.Range("I6").Borders(Excel.XlBordersIndex.xlEdgeTop).Weight = 2
        ' I5 states the same comparison reversed, E5<=H5 against H4>=E4, with the labels in the
        ' same places, so it must still count as correct.
        Sheet.Range("I5").Formula = "=IF(E5<=H5,""好調"",""不振"")"
        Grade(9, 1)
        Assert.True(Q1)

        ' The same condition with the labels swapped gives the opposite trend.
        Sheet.Range("I5").Formula = "=IF(E5<=H5,""不振"",""好調"")"
        Grade(9, 1)
        Assert.False(Q1)
    End Sub

    <Fact>
    Public Sub CopiedFormulasAreNotPlainValues()
        Dim Sheet As Object = OpenWorkbook()
        For Row As Integer = 5 To 10
            Sheet.Cells(Row, 6).Formula = "=B" & Row & "*E" & Row & "-$F$12"
        Next
        Sheet.Range("F5").Formula = "=B5*E5-$F$12"
        Sheet.Range("F5").Value = 111000
        Grade(14, 3)
        Assert.True(Q2)

        ' A bare number written as row 8's formula turns one copied cell into a constant, which Q2
        ' must reject.
        Sheet.Cells(8, 6).Formula = "98000"
        Grade(14, 3)
        Assert.False(Q2)
    End Sub

    <Fact>
    Public Sub ThresholdAsPercentOrDecimal()
        Dim Sheet As Object = OpenWorkbook()
        Sheet.Range("H4").Formula = "=IF(G4>=20%,""↑"",""↓"")"
        For Row As Integer = 5 To 9
            ' Row 7 writes the threshold as 0.2 and the other rows as 20%; both forms must pass.
            Sheet.Cells(Row, 8).Formula = "=IF(G" & Row & If(Row = 7, ">=0.2", ">=20%") & ",""↑"",""↓"")"
        Next
        Grade(1, 4)
        Assert.True(Q1)

        ' A 30% threshold in a single row is enough to fail Q1.
        Sheet.Cells(9, 8).Formula = "=IF(G9>=30%,""↑"",""↓"")"
        Grade(1, 4)
        Assert.False(Q1)
    End Sub

    <Fact>
    Public Sub EachCellNeedsBothRules()
        OpenWorkbook()
        Dim Sheet As Object = ExcelControl.MyApp.Worksheets("4月")
        For Row As Integer = 3 To 16
            For Column As Integer = 3 To 4
                With Sheet.Cells(Row, Column).FormatConditions(1)
                    .Type = Excel.XlFormatConditionType.xlCellValue
                    .Operator = Excel.XlFormatConditionOperator.xlGreaterEqual
                    .Formula1 = "=400"
                    .Interior.Color = 49407
                    .Font.Bold = True
                    .Font.Italic = False
                    .Font.Color = DBNull.Value
                End With
                With Sheet.Cells(Row, Column).FormatConditions(2)
                    .Type = Excel.XlFormatConditionType.xlCellValue
                    .Operator = Excel.XlFormatConditionOperator.xlLess
                    .Formula1 = "=200"
                    .Font.Color = &HFF
                    .Font.Bold = DBNull.Value
                End With
            Next
        Next
        Grade(5, 1)
        Assert.True(Q2)

        ' The last cell keeps only the first rule.
        Sheet.Cells(16, 4).FormatConditions.Count = 1
        Grade(5, 1)
        Assert.False(Q2)
    End Sub

    ' The print area of e03-12 must be set, and lie inside the range named 売上_5月.
    Private Function PrintAreaIsGraded(ByVal Area As String, ByVal ParamArray Names() As String) As Boolean
        Dim Sheet As Object = OpenWorkbook()
        For i As Integer = 0 To Names.Length - 1
            ' Names(i + 1) makes one Name item for each given name, all referring to the same 5月
            ' range, so calls differ only in which names exist and in the area.
            ExcelControl.MyApp.Workbooks(1).Names(i + 1).Name = Names(i)
            ExcelControl.MyApp.Workbooks(1).Names(i + 1).RefersTo = "='5月'!$A$1:$F$20"
        Next
        Sheet.PageSetup.PrintArea = Area
        ExcelControl.MyApp.Windows(1).View = Excel.XlWindowView.xlNormalView
        Grade(11)
        Return Q1
    End Function

    <Fact>
    Public Sub PrintAreaOfTheNamedRange()
        ' Passes with the area set and 売上_5月 present; fails with no area, and fails when that name
        ' is absent even though the area is the same.
        Assert.True(PrintAreaIsGraded("$A$1:$F$20", "印刷用", "売上_5月"))
        Assert.False(PrintAreaIsGraded("", "売上_5月"))
        Assert.False(PrintAreaIsGraded("$A$1:$F$20", "売上_4月", "印刷用"))
    End Sub
End Class
