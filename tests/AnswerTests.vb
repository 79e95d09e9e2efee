Imports System.Windows.Forms

' From the report of mock test 2, question 3 selected: retry, standard answer and answer movie.
Public Class AnswerTests
    ''' <summary>
    ''' Opens the menu, starts mock test 2 and ends it at once, which leaves the total-score report
    ''' up; before returning it, the report must show question 3 with the text held in ShikenInfo(1,
    ''' 2).
    ''' </summary>
    Private Function ReportOfTest2() As frmTotalScore
        StartMenu()
        Global.EXCEL2010.My.MyProject.Forms.frmMenu.cmdTest2.PerformClick()
        Global.EXCEL2010.My.MyProject.Forms.frmQuestion.cmdEnd.PerformClick()
        Dim Report = Global.EXCEL2010.My.MyProject.Forms.frmTotalScore
        Activated(Report)
        ' The third column of the question row.
        Click(Report.Image1, New MouseEventArgs(MouseButtons.Left, 1, 125, 335, 0))
        Assert.StartsWith("問題3" & vbCrLf & ShikenInfo(1, 2).Question, Report.textDispBox.Text)
        Return Report
    End Function

    <Fact>
    Public Sub RetryAsksTheQuestionAgainAndComesBack()
        Dim Report = ReportOfTest2()
        Report.RetryButton.PerformClick()
        ' Retrying hides the report while the question is redone with HintMode 2 and its own
        ' workbook open; grading with cmdSaiten brings the report back.
        Assert.False(Report.Visible)
        Assert.Equal(2, CInt(HintMode))
        Assert.Equal("e02-03.xlsx", ExcelControl.MyApp.ActiveWorkbook.Name)
        Global.EXCEL2010.My.MyProject.Forms.frmQuestion.cmdSaiten.PerformClick()
        Assert.True(Report.Visible)
        ' A Date that was never written is in year 1, so a later year shows that grading the retry
        ' stored a time in ScoreInfo(2) of the first history entry.
        Assert.True(HistoryInfo(0).ScoreInfo(2).DateTime.Year > 2000)
        Report.cmdClose.PerformClick()
    End Sub

    <Fact>
    Public Sub StandardAnswerOpensTheHelpAtTheQuestionsContext()
        Dim Report = ReportOfTest2()
        Dim Help As String = IO.Path.Combine(Global.EXCEL2010.My.MyProject.Application.Info.DirectoryPath, "標準解答.CHM")
        ' With the help file gone, the click must still make the help call and then report that
        ' the standard answer screen could not be opened.
        IO.File.Delete(Help)
        Dim Said As String = NativeOutput(2, Sub() Report.cmdStandardAnswer.PerformClick())
        Assert.Contains("標準解答.CHM command=15 context=203", Said)
        Assert.Contains("標準解答画面を開けませんでした。", Messages)

        IO.File.WriteAllText(Help, "")
        Messages.Clear()
        Report.cmdStandardAnswer.PerformClick()
        Assert.Empty(Messages)
        IO.File.Delete(Help)
        Report.cmdClose.PerformClick()
    End Sub

    <Fact>
    Public Sub MovieStartsThePlayerOrAsksForTheMovieFiles()
        Dim Report = ReportOfTest2()
        Assert.True(Report.cmdMovie.Visible)
        Dim MovieFolder As String = MOSCommon.MOSCommon.GetFolderPath(55) & "\" & HDDMoviePathStr & "\" & ProductDirStr
        ' With no movie folder and no remembered path, the click must fall back to asking for the
        ' install DVD.
        If IO.Directory.Exists(MovieFolder) Then IO.Directory.Delete(MovieFolder, True)
        MovieSfnPath = ""
        Report.cmdMovie.PerformClick()
        Assert.Contains("動画解答ファイルがインストールされていません。" & vbCrLf & "インストールDVDをドライブに挿入してください。", Messages)

        IO.Directory.CreateDirectory(MovieFolder)
        ' A single .sfn file in the folder is enough to start the player, which is expected to be
        ' asked for the selected question's movie, not for the file written here.
        IO.File.WriteAllText(MovieFolder & "\mosexcel_01_01.sfn", "")
        Try
            Dim Played As String = NativeOutput(1, Sub() Report.cmdMovie.PerformClick(), 3)
            Assert.Contains("SfnPlayer: ", Played)
            Assert.Contains("mosexcel_02_03.sfn", Played)
        Finally
            ' Removes the whole movie tree and the remembered path, so a later test finds nothing
            ' installed.
            IO.Directory.Delete(MOSCommon.MOSCommon.GetFolderPath(55) & "\" & HDDMoviePathStr, True)
            MovieSfnPath = ""
        End Try
        Report.cmdClose.PerformClick()
    End Sub
End Class
