Imports Excel = Microsoft.Office.Interop.Excel
Partial Module Answer3
    ''' <summary>
    ''' Q1 reads the sheet's sort state: the first two levels sort the 単価 column of the table,
    ''' whose headings stand in row 3, by icon, the green circle (the set's third icon) on top, then
    ''' the yellow triangle (its second). Q2 needs the heading row as the print title.
    ''' </summary>
    Private Function CheckQ308() As Boolean
        On Error Resume Next
        Q1 = True
        With MyApp.Worksheets(1).Sort
            If .SortFields.Count < 2 Then Q1 = False
            If MyApp.Worksheets(1).Cells(3, .SortFields(1).Key.Column).Value <> "単価" Then Q1 = False
            If .SortFields(2).Key.Column <> .SortFields(1).Key.Column Then Q1 = False
            If .SortFields(1).SortOn <> Excel.XlSortOn.xlSortOnIcon Then Q1 = False
            If .SortFields(2).SortOn <> Excel.XlSortOn.xlSortOnIcon Then Q1 = False
            If .SortFields(1).SortOnValue.Index <> 3 Then Q1 = False
            If .SortFields(2).SortOnValue.Index <> 2 Then Q1 = False
            ' For an icon, ascending order puts the rows with it on top.
            If .SortFields(1).Order <> Excel.XlSortOrder.xlAscending Then Q1 = False
            If .SortFields(2).Order <> Excel.XlSortOrder.xlAscending Then Q1 = False
        End With
        Q2 = True
        If MyApp.Worksheets(1).PageSetup.PrintTitleRows <> "$3:$3" Then Q2 = False
    End Function

    ''' <summary>
    ''' One task: landscape, printed at 140 %.
    ''' </summary>
    Private Function CheckQ319() As Boolean
        On Error Resume Next
        Q1 = True
        With MyApp.Worksheets(1).PageSetup
            If .Orientation <> Excel.XlPageOrientation.xlLandscape Then Q1 = False
            If .Zoom <> 140 Then Q1 = False
        End With
    End Function

    ''' <summary>
    ''' Q1 needs the filter buttons kept with no column filtered and no sort left. Q2 needs one
    ''' above-average rule with the preset dark green text (RGB 0, 97, 0) on green fill (RGB 198,
    ''' 239, 206).
    ''' </summary>
    Private Function CheckQ320() As Boolean
        On Error Resume Next
        Dim i As Integer
        Q1 = True
        With MyApp.Worksheets(1)
            If .AutoFilterMode <> True Then Q1 = False
            For i = 1 To .AutoFilter.Filters.Count
                If .AutoFilter.Filters(i).On = True Then Q1 = False
            Next
            If .AutoFilter.Sort.SortFields.Count <> 0 Then Q1 = False
        End With
        Q2 = True
        With MyApp.Worksheets(1).Cells
            If .FormatConditions.Count <> 1 Then Q2 = False
            If .FormatConditions(1).Type <> Excel.XlFormatConditionType.xlAboveAverageCondition Then Q2 = False
            If .FormatConditions(1).AboveBelow <> Excel.XlAboveBelow.xlAboveAverage Then Q2 = False
            If .FormatConditions(1).Font.Color <> RGB(0, 97, 0) Then Q2 = False
            If .FormatConditions(1).Interior.Color <> RGB(198, 239, 206) Then Q2 = False
        End With
    End Function
End Module
