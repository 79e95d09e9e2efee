' Grades two exercises by inspecting and probing the first worksheet of the workbook held by
' ExcelControl.MyApp, reporting results through the module-level flags Q1 and Q2 rather than a
' return value. CheckQ309 checks the formula text in M4, then temporarily overwrites G4 and K4 to
' test what M4 computes, and restores them afterwards. CheckQ310 checks font settings around B1
' and hyperlinks around B7. On Error Resume Next in both functions keeps a failing Excel call from
' raising an exception.
Partial Module Answer3

    Private Function CheckQ309() As Boolean
        On Error Resume Next
        Dim f As String
        Dim i As Integer
        Dim S1 As String
        Dim S2 As String
        Dim S3 As String
        Q1 = False

        f = ExcelControl.MyApp.Worksheets(1).Range("M4").Formula
        ' Removing "$" lets absolute references compare equal to relative ones, so
        ' "=IF(OR($G$4>=90,..." still matches the exact forms below.
        f = Replace(f, "$", "")
        If (f = "=IF(OR(G4>=90,K4>=G4),""良"","""")") Or (f = "=IF(OR(K4>=G4,G4>=90),""良"","""")") Then
            Q1 = True
        Else
            S1 = ExcelControl.MyApp.Worksheets(1).Range("G4").Formula
            S2 = ExcelControl.MyApp.Worksheets(1).Range("K4").Formula
            S3 = ExcelControl.MyApp.Worksheets(1).Range("M4").Value

            Q1 = True

            ' The formula must begin with "=IF(OR(", so IndexOf has to be exactly 0, not merely
            ' found.
            If f.IndexOf("=IF(OR(") <> 0 Then
                Q1 = False
            End If

            If f.IndexOf(",""良"","""")") < 0 Then
                Q1 = False
            End If

            If f.IndexOf("G4>=90") < 0 And f.IndexOf("90<=G4") < 0 Then
                Q1 = False
            End If

            If f.IndexOf("K4>=G4") < 0 And f.IndexOf("G4<=K4") < 0 Then
                Q1 = False
            End If

            ' With the sheet's own data, M4 is expected to show an empty string.
            If S3 <> "" Then
                Q1 = False
            End If

            ' Trace: G4=90, K4=89 makes G4>=90 true, so M4 must show "良".
            ExcelControl.MyApp.Worksheets(1).Range("G4").Value = 90
            ExcelControl.MyApp.Worksheets(1).Range("K4").Value = 89

            S3 = ExcelControl.MyApp.Worksheets(1).Range("M4").Value
            If S3 <> "良" Then
                Q1 = False
            End If

            ' Trace: G4=1, K4=1 makes only K4>=G4 true, which tests the second condition on its
            ' own.
            ExcelControl.MyApp.Worksheets(1).Range("G4").Value = 1
            ExcelControl.MyApp.Worksheets(1).Range("K4").Value = 1

            S3 = ExcelControl.MyApp.Worksheets(1).Range("M4").Value
            If S3 <> "良" Then
                Q1 = False
            End If

            ' Trace: G4=89, K4=88 makes both conditions false, so M4 must be empty.
            ExcelControl.MyApp.Worksheets(1).Range("G4").Value = 89
            ExcelControl.MyApp.Worksheets(1).Range("K4").Value = 88

            S3 = ExcelControl.MyApp.Worksheets(1).Range("M4").Value
            If S3 <> "" Then
                Q1 = False
            End If

            ' This restores the formulas saved before the probes so the learner's sheet is left
            ' unchanged; it runs only on this non-exact path.
            ExcelControl.MyApp.Worksheets(1).Range("G4").Formula = S1
            ExcelControl.MyApp.Worksheets(1).Range("K4").Formula = S2
        End If

        If ExcelControl.MyApp.Worksheets(1).Range("N4").Formula <> "" Then
            Q1 = False
        End If

        ' Columns 13 and 14 are M and N, so M5:N22 must stay empty and the answer must sit in M4
        ' alone.
        For i = 5 To 22
            If ExcelControl.MyApp.Worksheets(1).Cells(i, 13).Formula <> "" Then
                Q1 = False
            End If
            If ExcelControl.MyApp.Worksheets(1).Cells(i, 14).Formula <> "" Then
                Q1 = False
            End If
        Next
    End Function

    Private Function CheckQ310() As Boolean
        On Error Resume Next
        Q1 = True

        Dim jifont As String = "HG創英角ｺﾞｼｯｸUB"

        ' B1 must use the font in jifont at size 22, while A1, G1 and B2 must not, so the
        ' formatting is confined to B1.
        If ExcelControl.MyApp.Worksheets(1).Range("B1").Font.Name <> jifont Then
            Q1 = False
        End If
        If ExcelControl.MyApp.Worksheets(1).Range("B1").Font.Size <> 22 Then
            Q1 = False
        End If
        If ExcelControl.MyApp.Worksheets(1).Range("A1").Font.Name = jifont Then
            Q1 = False
        End If
        If ExcelControl.MyApp.Worksheets(1).Range("G1").Font.Name = jifont Then
            Q1 = False
        End If
        If ExcelControl.MyApp.Worksheets(1).Range("B2").Font.Name = jifont Then
            Q1 = False
        End If
        If ExcelControl.MyApp.Worksheets(1).Range("A1").Font.Size = 22 Then
            Q1 = False
        End If
        If ExcelControl.MyApp.Worksheets(1).Range("G1").Font.Size = 22 Then
            Q1 = False
        End If
        If ExcelControl.MyApp.Worksheets(1).Range("B2").Font.Size = 22 Then
            Q1 = False
        End If

        Q2 = True
        If ExcelControl.MyApp.Worksheets(1).Range("B7").Hyperlinks.Count = 1 Then
            ' SubAddress is the link's in-workbook target: cell A1 of sheet ギフト.
            If ExcelControl.MyApp.Worksheets(1).Range("B7").Hyperlinks(1).SubAddress <> "ギフト!A1" Then
                Q2 = False
            End If
        Else
            Q2 = False
        End If
        Dim i As Integer
        ' Columns 3 to 6 cover C7:F7; together with B6, B8 and A7, these neighbours must have no
        ' hyperlink.
        For i = 3 To 6
            If ExcelControl.MyApp.Worksheets(1).Cells(7, i).Hyperlinks.Count <> 0 Then
                Q2 = False
            End If
        Next
        If ExcelControl.MyApp.Worksheets(1).Range("B6").Hyperlinks.Count <> 0 Then
            Q2 = False
        End If
        If ExcelControl.MyApp.Worksheets(1).Range("B8").Hyperlinks.Count <> 0 Then
            Q2 = False
        End If
        If ExcelControl.MyApp.Worksheets(1).Range("A7").Hyperlinks.Count <> 0 Then
            Q2 = False
        End If
    End Function

End Module
