''' <summary>
''' Runs mock test 1 from the menu to its report, skipping the first question, scoring the rest
''' unanswered and typing the answer to question 17 into the open workbook. The skipped question
''' returns after the twentieth, and the report then has to show question 17 right, the others wrong
''' and the stored total. TimeUpTests, also here, shortens the countdown through a private field to
''' reach the time-up form from tests 2 and 3, once by going on to the report and once by continuing
''' and then ending early.
''' </summary>
Public Class MockTestTests
    <Fact>
    Public Sub MockTestRunsThroughItsQuestionsToTheReport()
        StartMenu()
        Dim Menu = Global.EXCEL2010.My.MyProject.Forms.frmMenu
        Dim Panel = Global.EXCEL2010.My.MyProject.Forms.frmQuestion
        Menu.cmdTest1.PerformClick()
        Assert.False(Menu.Visible)
        ' A new mock test opens on chapter 0 question 0 with the full fifty minutes and its first
        ' workbook.
        Assert.StartsWith(ShikenInfo(0, 0).Question, Panel.txtQuestion.Text)
        Assert.Equal("残り時間 50:00", Panel.lblTime.Text)
        Assert.Equal("e01-01.xlsx", ExcelControl.MyApp.ActiveWorkbook.Name)

        ' QuestionNoNow follows the position: index 0 is skipped, index 16 (question 17) gets its
        ' answer, and every other question is scored blank.
        For i As Integer = 0 To 19
            Assert.Equal(i, CInt(QuestionNoNow))
            If i = 16 Then AnswerE0117()
            If i = 0 Then Panel.cmdSkip.PerformClick() Else Panel.cmdSaiten.PerformClick()
        Next
        ' The skipped question comes back after the twentieth.
        Assert.Contains("スキップした問題を表示します。", Messages)
        ' After the twentieth scoring the position returns to 0 for the skipped question.
        Assert.Equal(0, CInt(QuestionNoNow))
        Panel.cmdSaiten.PerformClick()

        Dim Finish = Global.EXCEL2010.My.MyProject.Forms.frmFinish
        Assert.True(Finish.Visible)
        Finish.cmdScore.PerformClick()
        ' Lets the program's timers run so the report is shown before it is read.
        Pump(0.3)
        Dim Report = Global.EXCEL2010.My.MyProject.Forms.frmTotalScore
        Assert.True(Report.Visible)
        Activated(Report)
        ' Only question 17 was answered, so it alone is right; its neighbour 16 and the skipped
        ' first question are wrong.
        Assert.True(HistoryInfo(1).ScoreInfo(16).Correct)
        Assert.False(HistoryInfo(1).ScoreInfo(15).Correct)
        Assert.False(HistoryInfo(1).ScoreInfo(0).Correct)
        Assert.Equal(CStr(HistoryInfo(1).TotalScore), Report.lblTotalScore.Text)
        ' Shown again for a result whose first mark differs, the first slot holds that mark alone.
        HistoryInfo(1).ScoreInfo(0).Setsumon(0) = Not HistoryInfo(1).ScoreInfo(0).Setsumon(0)
        Activated(Report)
        Assert.NotEqual(Report.imgCorrect(0).Visible, Report.imgUncorrect(0).Visible)
        Report.cmdClose.PerformClick()
        Assert.True(Menu.Visible)
    End Sub
End Class

''' <summary>
''' Tests of what happens when the countdown ends.
''' </summary>
Public Class TimeUpTests
    ' Runs the countdown down to its last second.
    Private Sub RunOutOfTime(ByVal Panel As frmQuestion)
        ' RemainTime is the panel's private countdown; set to one second, 1.5 seconds of timer
        ' ticks take it past zero.
        GetType(frmQuestion).GetField("RemainTime", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Panel, TimeSpan.FromSeconds(1))
        Pump(1.5)
    End Sub

    <Fact>
    Public Sub TimeUpScoresTheCurrentQuestionWrong()
        StartMenu()
        Dim Panel = Global.EXCEL2010.My.MyProject.Forms.frmQuestion
        Dim TimeUp = Global.EXCEL2010.My.MyProject.Forms.frmTimeUp
        Global.EXCEL2010.My.MyProject.Forms.frmMenu.cmdTest2.PerformClick()
        ' One question is scored first, so the question current at time-up is index 1.
        Panel.cmdSaiten.PerformClick()
        RunOutOfTime(Panel)
        Assert.False(Panel.Visible)
        Assert.True(TimeUp.Visible)

        TimeUp.cmdNext.PerformClick()
        Dim Report = Global.EXCEL2010.My.MyProject.Forms.frmTotalScore
        Assert.True(Report.Visible)
        ' ChapterNo is the button's number less one: test 2 stores 1 and test 3 stores 2.
        Assert.Equal(1, CInt(HistoryInfo(1).ChapterNo))
        Assert.False(HistoryInfo(1).ScoreInfo(1).Correct)
        Assert.True(HistoryInfo(1).ScoreInfo(1).DateTime.Year > 2000)
        ' A time-up stores the full fifty minutes as the time taken, and the current question is
        ' stamped and scored wrong.
        Assert.Equal(CDate("00:50:00"), HistoryInfo(1).TotalTime)
        Report.cmdClose.PerformClick()
    End Sub

    <Fact>
    Public Sub TimeUpContinuesOnceThenTheTestEndsEarly()
        StartMenu()
        Dim Panel = Global.EXCEL2010.My.MyProject.Forms.frmQuestion
        Dim TimeUp = Global.EXCEL2010.My.MyProject.Forms.frmTimeUp
        Global.EXCEL2010.My.MyProject.Forms.frmMenu.cmdTest3.PerformClick()
        RunOutOfTime(Panel)
        ' Continue asks the same question again, with no second time-up.
        TimeUp.cmdContinue.PerformClick()
        Assert.False(TimeUp.Visible)
        Assert.True(Panel.Visible)
        Assert.Equal(0, CInt(QuestionNoNow))
        ' The countdown stays off after continuing, so the test can only end by the user.
        Assert.False(Panel.Timer1.Enabled)

        Panel.cmdEnd.PerformClick()
        ' Ending asks for confirmation, which the watcher answers with its default Yes, and the
        ' unscored first question is stored as wrong.
        Assert.Contains("試験を終了しますか？", Messages)
        Dim Report = Global.EXCEL2010.My.MyProject.Forms.frmTotalScore
        Assert.True(Report.Visible)
        Assert.Equal(2, CInt(HistoryInfo(1).ChapterNo))
        Assert.False(HistoryInfo(1).ScoreInfo(0).Correct)
        Report.cmdClose.PerformClick()
    End Sub
End Class
