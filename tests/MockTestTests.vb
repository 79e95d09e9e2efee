Public Class MockTestTests
    <Fact>
    Public Sub MockTestRunsThroughItsQuestionsToTheReport()
        StartMenu()
        Dim Menu = Global.EXCEL2010.My.MyProject.Forms.frmMenu
        Dim Panel = Global.EXCEL2010.My.MyProject.Forms.frmQuestion
        Menu.cmdTest1.PerformClick()
        Assert.False(Menu.Visible)
        Assert.StartsWith(ShikenInfo(0, 0).Question, Panel.txtQuestion.Text)
        Assert.Equal("残り時間 50:00", Panel.lblTime.Text)
        Assert.Equal("e01-01.xlsx", ExcelControl.MyApp.ActiveWorkbook.Name)

        For i As Integer = 0 To 19
            Assert.Equal(i, CInt(QuestionNoNow))
            If i = 16 Then AnswerE0117()
            If i = 0 Then Panel.cmdSkip.PerformClick() Else Panel.cmdSaiten.PerformClick()
        Next
        ' The skipped question comes back after the twentieth.
        Assert.Contains("スキップした問題を表示します。", Messages)
        Assert.Equal(0, CInt(QuestionNoNow))
        Panel.cmdSaiten.PerformClick()

        Dim Finish = Global.EXCEL2010.My.MyProject.Forms.frmFinish
        Assert.True(Finish.Visible)
        Finish.cmdScore.PerformClick()
        Pump(0.3)
        Dim Report = Global.EXCEL2010.My.MyProject.Forms.frmTotalScore
        Assert.True(Report.Visible)
        Activated(Report)
        Assert.True(HistoryInfo(1).ScoreInfo(16).Correct)
        Assert.False(HistoryInfo(1).ScoreInfo(15).Correct)
        Assert.False(HistoryInfo(1).ScoreInfo(0).Correct)
        Assert.Equal(CStr(HistoryInfo(1).TotalScore), Report.lblTotalScore.Text)
        Report.cmdClose.PerformClick()
        Assert.True(Menu.Visible)
    End Sub
End Class
