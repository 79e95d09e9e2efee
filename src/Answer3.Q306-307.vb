' Grades two Excel tasks by reading the state of the open application through MyApp and setting
' the module-level flags Q1 and Q2. Each check starts its flag as True and clears it on any
' mismatch, so a flag stays True only if every condition holds. The Q306 check looks at column
' visibility on the first two sheets and the workbook's document properties. The Q307 check looks
' at the sparkline group on F4:F9.
Imports Microsoft.Office.Core
Imports Excel = Microsoft.Office.Interop.Excel
Imports VB = Microsoft.VisualBasic
Partial Module Answer3
    Private Function CheckQ306() As Boolean
        On Error Resume Next
        Q1 = True
        With MyApp.Worksheets(1)
            ' Q1 needs column B hidden on both sheets, while columns A, C and D stay visible on
            ' each.
            If .Columns("B:B").Hidden <> True Then Q1 = False
        End With
        With MyApp.Worksheets(2)
            If .Columns("B:B").Hidden <> True Then Q1 = False
        End With
        With MyApp.Worksheets(1)
            If .Columns("A:A").Hidden <> False Then Q1 = False
        End With
        With MyApp.Worksheets(1)
            If .Columns("C:C").Hidden <> False Then Q1 = False
        End With
        With MyApp.Worksheets(1)
            If .Columns("D:D").Hidden <> False Then Q1 = False
        End With
        With MyApp.Worksheets(2)
            If .Columns("A:A").Hidden <> False Then Q1 = False
        End With
        With MyApp.Worksheets(2)
            If .Columns("C:C").Hidden <> False Then Q1 = False
        End With
        With MyApp.Worksheets(2)
            If .Columns("D:D").Hidden <> False Then Q1 = False
        End With
        ' Q2 needs the Title to match exactly and the Subject, Keywords and Comments to be empty
        ' strings.
        Q2 = True
        With MyApp.Workbooks(1)
            If .BuiltinDocumentProperties("Title").Value <> "会員名簿" Then Q2 = False
        End With
        With MyApp.Workbooks(1)
            If .BuiltinDocumentProperties("Subject").Value <> "" Then Q2 = False
        End With
        With MyApp.Workbooks(1)
            If .BuiltinDocumentProperties("Keywords").Value <> "" Then Q2 = False
        End With
        With MyApp.Workbooks(1)
            If .BuiltinDocumentProperties("Comments").Value <> "" Then Q2 = False
        End With
    End Function
    Private Function CheckQ307() As Boolean
        On Error Resume Next
        Dim SparklineGroup1 As Excel.SparklineGroup
        Q1 = True
        SparklineGroup1 = MyApp.Worksheets(1).Range("$F$4:$F$9").SparklineGroups(1)
        If SparklineGroup1.Type <> Excel.XlSparkType.xlSparkLine Then Q1 = False
        Q2 = True
        ' Marker settings count only if the sparkline is already of line type.
        If Q1 = False Then Q2 = False
        ' Of the point markers, only the high point may be visible.
        If SparklineGroup1.Points.Highpoint.Visible = False Then Q2 = False
        If SparklineGroup1.Points.Firstpoint.Visible = True Then Q2 = False
        If SparklineGroup1.Points.Lastpoint.Visible = True Then Q2 = False
        If SparklineGroup1.Points.Lowpoint.Visible = True Then Q2 = False
        If SparklineGroup1.Points.Markers.Visible = True Then Q2 = False
        If SparklineGroup1.Points.Negative.Visible = True Then Q2 = False
    End Function
End Module
