Imports Excel = Microsoft.Office.Interop.Excel

' CheckQ308, CheckQ319 and CheckQ320 grade e03-08, e03-19 and e03-20 through CheckQuestion, on a
' stand-in workbook set right and then set wrong.
Public Class GradingTests
    Private Function Grade(ByVal Question As Short) As Boolean
        BunruiNo = 2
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
        Sheet.Range("E4:E30").Row = 4
        Sheet.Range("E4:E30").Column = 5
        Sheet.Cells(3, 5).Value = "単価"
        Sheet.PageSetup.PrintTitleRows = "$3:$3"
        Assert.True(Grade(7))

        ' Yellow above green is the wrong order.
        Sheet.Sort.SortFields(1).SortOnValue.Index = 2
        Sheet.Sort.SortFields(2).SortOnValue.Index = 3
        Assert.False(Grade(7))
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
End Class
