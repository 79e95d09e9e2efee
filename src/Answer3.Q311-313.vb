' Grades three Excel exercises by reading the workbook open in MyApp, with each check function
' recording its verdicts in the shared flags Q1 and Q2. Each function sets a flag to True and then
' clears it when any single expectation fails. Because On Error Resume Next is active, a statement
' that raises an error is skipped instead of ending the check. CheckQ311 checks typed weekday
' cells, a border and a chart, CheckQ312 checks a named print area and print options, and
' CheckQ313 checks AVERAGE formulas and a cell comment.
Partial Module Answer3
    'Excel全問の正誤をチェックする
    'Q311-Q313
    '問題３−１１チェック
    Private Function CheckQ311() As Boolean
        ' Errors are skipped, for example when a missing chart or comment makes a property access
        ' fail.
        On Error Resume Next
        Dim i As Integer
        Dim myRange As Microsoft.Office.Interop.Excel.Borders
        Dim myChart As Microsoft.Office.Interop.Excel.Chart
        Q1 = True
        With MyApp.Worksheets(1)
            'Q1:A3:B16まで
            If .cells(3, 2).Value <> "月" Then Q1 = False
            If .cells(4, 2).Value <> "火" Then Q1 = False
            If .cells(5, 2).Value <> "水" Then Q1 = False
            If .cells(6, 2).Value <> "木" Then Q1 = False
            If .cells(7, 2).Value <> "金" Then Q1 = False
            If .cells(8, 2).Value <> "土" Then Q1 = False
            If .cells(9, 2).Value <> "日" Then Q1 = False
            If .cells(10, 2).Value <> "月" Then Q1 = False
            If .cells(11, 2).Value <> "火" Then Q1 = False
            If .cells(12, 2).Value <> "水" Then Q1 = False
            If .cells(13, 2).Value <> "木" Then Q1 = False
            If .cells(14, 2).Value <> "金" Then Q1 = False
            If .cells(15, 2).Value <> "土" Then Q1 = False
            If .cells(16, 2).Value <> "日" Then Q1 = False
            For i = 3 To 16
                ' A formula text beginning with "=" fails, so these cells must hold typed values
                ' rather than formulas.
                If .cells(i, 2).Formula.IndexOf("=") = 0 Then Q1 = False
            Next
            myRange = .cells(16, 2).Borders
            ' LineStyle 1 is xlContinuous and Weight 2 is xlThin, so B16 needs a thin solid bottom
            ' edge.
            If myRange.Item(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle <> 1 Then Q1 = False
            If myRange.Item(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).Weight <> 2 Then Q1 = False
        End With
        Q2 = True
        With MyApp.Worksheets(1)
            myChart = .ChartObjects(1).Chart
            If myChart.ChartType <> 54 Then Q2 = False
            ' PlotBy 2 is xlColumns, so each series must come from a column of the 4月 sheet.
            If myChart.PlotBy <> 2 Then Q2 = False
            If myChart.SeriesCollection.Count <> 2 Then Q2 = False
            If myChart.SeriesCollection(1).formula <> "=SERIES('4月'!$C$2,'4月'!$A$3:$A$16,'4月'!$C$3:$C$16,1)" Then Q2 = False
            If myChart.SeriesCollection(2).formula <> "=SERIES('4月'!$D$2,'4月'!$A$3:$A$16,'4月'!$D$3:$D$16,2)" Then Q2 = False
            ' Positions are in points, so the chart must start at least 180 points from the left
            ' and at most 50 points from the top.
            If .ChartObjects(1).Left < 180 Then Q2 = False
            If .ChartObjects(1).Top > 50 Then Q2 = False
        End With
    End Function

    '問題３−１２チェック
    Private Function CheckQ312() As Boolean
        On Error Resume Next
        Dim objName As Microsoft.Office.Interop.Excel.Name = Nothing

        Q1 = True
        With MyApp.Worksheets(1)
            '5 月ブックの印刷範囲を示す「印刷範囲」が設定されていない
            With .PageSetup
                ' Leaving the loop early keeps the matching Name in objName; if there is no match,
                ' it holds the last name visited, so the next test fails.
                For Each objName In MyApp.Workbooks(1).Names
                    If objName.Name = "売上_5月" Then Exit For
                Next
                If objName.Name <> "売上_5月" Then Q1 = False
                If MyApp.Worksheets(1).PageSetup.PrintArea = "" Then Q1 = False
                ' The name's RefersTo text must contain the sheet's PrintArea text, which ties the
                ' name to the print range.
                If objName.RefersTo.IndexOf(.PrintArea) < 0 Then Q1 = False
            End With
            If MyApp.Windows(1).View <> Microsoft.Office.Interop.Excel.XlWindowView.xlNormalView Then Q1 = False
            Call ExcelControl.OutputActiveMenuBar()

            Q2 = True
            With .PageSetup
                '5 月ブックの [ シート ] タブに「枠線」が「あり」に設定されている
                If .PrintGridlines = False Then Q2 = False
                '5 月ブックの [ シート ] タブに「行列番号」が「あり」に設定されている
                If .PrintHeadings = False Then Q2 = False
                '5 月ブックの [ シート ] タブに「メモ」が「なし」に設定されている
                If .PrintNotes = True Then Q2 = False
                '5 月ブックの [ シート ] タブに「コメント」が「なし」に設定されている   ←小文字が正解だった
                If Not .PrintComments = -4142 Then Q2 = False
                '5 月ブックの [ シート ] タブに「白黒印刷」が「オフ」に設定されている
                If .BlackAndWhite = True Then Q2 = False
                '5 月ブックの [ シート ] タブに「簡易印刷」が「オフ」に設定されている                   ←小文字が正解だった
                If .Draft = True Then Q2 = False
            End With
        End With
    End Function

    '問題３−１３チェック
    Private Function CheckQ313() As Boolean
        On Error Resume Next
        Dim str As String

        Q1 = True
        With MyApp.Worksheets(1)
            'B11 セルに、平均を求める「AVERAGE」関数が、「B4:B10」セル範囲を対象にするよう設定されている
            str = .Range("B11").Formula
            ' Dropping "$" lets absolute references pass, so "=AVERAGE($B$4:$B$10)" compares equal
            ' to "=AVERAGE(B4:B10)".
            str = Replace(str, "$", "")
            If str <> "=AVERAGE(B4:B10)" Then Q1 = False
            'C11 セルに、平均を求める「AVERAGE」関数が、「C4:C10」セル範囲を対象にするよう設定されている
            str = .Range("C11").Formula
            str = Replace(str, "$", "")
            If str <> "=AVERAGE(C4:C10)" Then Q1 = False
            'D11 セルに、平均を求める「AVERAGE」関数が、「D4:D10」セル範囲を対象にするよう設定されている
            str = .Range("D11").Formula
            str = Replace(str, "$", "")
            If str <> "=AVERAGE(D4:D10)" Then Q1 = False
            'E11 セルに、平均を求める「AVERAGE」関数が、「E4:E10」セル範囲を対象にするよう設定されている
            str = .Range("E11").Formula
            str = Replace(str, "$", "")
            If str <> "=AVERAGE(E4:E10)" Then Q1 = False
            'F11 セルには、計算式や関数が入っていない
            If .Range("F11").Formula <> "" Then Q1 = False
        End With
        With MyApp.Worksheets(1)
            'B12 セルには、計算式や関数が入っていない
            If .Range("B12").Formula <> "" Then Q1 = False
            'C12 セルには、計算式や関数が入っていない
            If .Range("C12").Formula <> "" Then Q1 = False
            'D12 セルには、計算式や関数が入っていない
            If .Range("D12").Formula <> "" Then Q1 = False
            'E12 セルには、計算式や関数が入っていない
            If .Range("E12").Formula <> "" Then Q1 = False
        End With

        Q2 = True
        With MyApp.Worksheets(1)
            ' The comment text usually begins with an author prefix ending in ":", followed by a
            ' line feed and the typed note.
            str = .Range("A11").Comment.Text
            'A11 セルに追加されたコメントの内容に、「小数点以下第何位まで表示しますか？」という文言が含まれている
            If str.IndexOf(":" & vbLf & "小数点以下第何位まで表示しますか？") < 0 Then Q2 = False
            ' The phrase is 17 characters after ":" and vbLf, so with ":" at index 5 the length
            ' may be at most 24, and no text may follow the phrase.
            If str.Length() > str.IndexOf(":") + 19 Then Q2 = False
        End With
    End Function

End Module
