''' <summary>
''' Drives the menu through each of its start buttons and checks where each path ends and what it
''' leaves in the shared results. Every test begins with StartMenu, which hides earlier forms,
''' clears the default menu instance and shows a new one so its Load runs Main. The tests then click
''' with PerformClick and read the module state the program sets (HistoryInfo, HintMode, SkillCount,
''' QuestionMax), while the dialog watcher answers message boxes and records their text in Messages.
''' Slot 0 of HistoryInfo holds the test being taken, and a finished, stored test is read back from
''' slot 1.
''' </summary>
Public Class MenuTests
    ''' <summary>
    ''' Read on every access, so after StartMenu clears the default instance this returns the new
    ''' menu rather than a closed one.
    ''' </summary>
    Private ReadOnly Property Menu As frmMenu
        Get
            Return Global.EXCEL2010.My.MyProject.Forms.frmMenu
        End Get
    End Property

    ''' <summary>
    ''' Read fresh each time as well, so it follows whatever default question panel the program has
    ''' opened.
    ''' </summary>
    Private ReadOnly Property Panel As frmQuestion
        Get
            Return Global.EXCEL2010.My.MyProject.Forms.frmQuestion
        End Get
    End Property

    <Fact>
    Public Sub RandomTestAsksTwentyDistinctQuestionsCoveringEachSkill()
        StartMenu()
        Menu.cmdRandum.PerformClick()
        Assert.True(RandumFlag)
        ' Each pick is coded as chapter * 100 + question, e.g. chapter 3 question 17 gives 317, so
        ' twenty distinct codes mean twenty different questions while question numbers stay under
        ' 100.
        Dim Picked = Enumerable.Range(0, 20).Select(Function(i) HistoryInfo(0).ScoreInfo(i).ChapterNumber * 100 + HistoryInfo(0).ScoreInfo(i).QuestionNumber).ToList()
        Assert.Equal(20, Picked.Distinct().Count())
        ' The picks aim at SkillCountMin skill by skill, so every skill is in the set.
        For Skill As Integer = 0 To 7
            Assert.True(SkillCount(Skill) > 0)
        Next
        ' The panel's text must begin with the first pick's question, so the question shown first
        ' is the first one drawn.
        Assert.StartsWith(ShikenInfo(HistoryInfo(0).ScoreInfo(0).ChapterNumber, HistoryInfo(0).ScoreInfo(0).QuestionNumber).Question, Panel.txtQuestion.Text)

        Panel.cmdEnd.PerformClick()
        Dim Report = Global.EXCEL2010.My.MyProject.Forms.frmTotalScore
        ' The report fills itself in its Activated handler, which has to be raised by hand before
        ' its title is read.
        Activated(Report)
        Assert.Equal(Global.EXCEL2010.My.Resources.RANDUMCOURCE, Report.Text)
        Report.cmdClose.PerformClick()
    End Sub

    <Fact>
    Public Sub HintModeShowsTheHintAndEndsAtTheMenuWithoutAScore()
        StartMenu()
        ' Slot 1 holds the newest stored result; its score and date are kept so the end of the
        ' test can prove a hint run stores nothing.
        Dim Saved As Short = HistoryInfo(1).TotalScore
        Dim SavedDate As Date = HistoryInfo(1).TestDate
        Menu.chkHint.Checked = True
        Menu.cmdTest4.PerformClick()
        Assert.Equal(1, CInt(HintMode))
        Assert.True(Panel.cmdHint.Visible)

        Panel.cmdEnd.PerformClick()
        Assert.True(Menu.Visible)
        Assert.Equal(SavedDate, HistoryInfo(1).TestDate)
        Assert.Equal(Saved, HistoryInfo(1).TotalScore)
        Menu.chkHint.Checked = False
    End Sub

    <Fact>
    Public Sub SkillPracticeAsksOnlyThatSkillAndEndsInTheAnalysis()
        StartMenu()
        ' Index 5 is the sixth skill, which is why the loop below looks for "6" in each question's
        ' skills.
        Menu.cboSkill.SelectedIndex = 5
        Menu.cmdSkill.PerformClick()
        Assert.Equal(3, CInt(HintMode))
        Dim Asked As Integer
        ' Capped at 21 rounds so a panel that never closes cannot loop forever; when the panel
        ' hides, Asked is the number of questions scored.
        For Asked = 0 To 20
            If Not Panel.Visible Then Exit For
            Dim Question = ShikenInfo(BunruiNo, QuestionNo)
            ' Only the first SetsumonCount entries of QuestionInfo are in use, and at least one of
            ' them must carry skill 6.
            Assert.Contains(Question.QuestionInfo.Take(Question.SetsumonCount), Function(q) q.Skill.Contains("6"))
            Panel.cmdSaiten.PerformClick()
        Next
        Assert.Equal(CInt(QuestionMax), Asked)

        ' Skill practice ends in the skill analysis instead of the score report, and closing it
        ' goes back to the menu.
        Global.EXCEL2010.My.MyProject.Forms.frmFinish.cmdScore.PerformClick()
        Assert.True(Global.EXCEL2010.My.MyProject.Forms.frmSkillAnswer.Visible)
        Global.EXCEL2010.My.MyProject.Forms.frmSkillAnswer.cmdClose.PerformClick()
        Assert.True(Menu.Visible)
    End Sub

    <Fact>
    Public Sub HowToOpensItsHelpFile()
        StartMenu()
        Dim Help As String = IO.Path.Combine(Global.EXCEL2010.My.MyProject.Application.Info.DirectoryPath, HOW_TO)
        IO.File.Delete(Help)
        ' File descriptor 2 is standard error; the missing file still reaches the native open
        ' call, whose line is checked, and the program then reports that it could not open the
        ' file.
        Dim Said As String = NativeOutput(2, Sub() Menu.cmdHowTo.PerformClick())
        Assert.Contains(HOW_TO & " command=0 context=0", Said)
        Assert.Contains(HOW_TO & "を開けませんでした。", Messages)

        ' With an empty file in place the same click opens it and raises no message; the file is
        ' deleted afterwards so later tests start without it.
        IO.File.WriteAllText(Help, "")
        Messages.Clear()
        Menu.cmdHowTo.PerformClick()
        Assert.Empty(Messages)
        IO.File.Delete(Help)
    End Sub

    <Fact>
    Public Sub ResultsAreKeptAcrossAnExitAndAStart()
        Dim OfficeFolder As String = MOSCommon.MOSCommon.GetFolderPath(28) & "\Microsoft\OFFICE"
        IO.Directory.CreateDirectory(OfficeFolder)
        ' A file already at OfficeUIFile must be moved away while the program runs and come back
        ' on exit; its content "ui" is what is checked at the end.
        IO.File.WriteAllText(ExcelControl.OfficeUIFile, "ui")
        StartMenu()
        Assert.False(IO.File.Exists(ExcelControl.OfficeUIFile))
        Menu.cmdTest5.PerformClick()
        Panel.cmdEnd.PerformClick()
        Dim Score As Short = HistoryInfo(1).TotalScore
        Global.EXCEL2010.My.MyProject.Forms.frmTotalScore.cmdClose.PerformClick()

        ' 終了 is clicked from the program's running message loop, which must then end.
        Dim TimedOut As Boolean
        ' Fires once, 200 ms into the message loop started below, and switches itself off so 終了 is
        ' clicked only once.
        Dim ClickExit As New System.Windows.Forms.Timer With {.Interval = 200, .Enabled = True}
        ' A ten-second guard: if the loop has not ended by then it sets TimedOut and forces the
        ' loop out, so a hang fails the assertion instead of blocking the run.
        Dim Limit As New System.Windows.Forms.Timer With {.Interval = 10000, .Enabled = True}
        AddHandler ClickExit.Tick, Sub()
                                       ClickExit.Enabled = False
                                       Menu.cmdExit.PerformClick()
                                   End Sub
        ' The menu is the main form, so the loop ends when 終了 closes it.
        Dim Program As New System.Windows.Forms.ApplicationContext(Menu)
        AddHandler Limit.Tick, Sub()
                                   TimedOut = True
                                   ' Mono posts the quit to the main form's window, which is gone by then.
                                   Program.MainForm = Nothing
                                   System.Windows.Forms.Application.ExitThread()
                               End Sub
        System.Windows.Forms.Application.Run(Program)
        ClickExit.Dispose()
        Limit.Dispose()
        Assert.False(TimedOut)
        ' After the exit no spreadsheet application is held and the moved file is back unchanged.
        Assert.Null(ExcelControl.MyApp)
        Assert.Equal("ui", IO.File.ReadAllText(ExcelControl.OfficeUIFile))
        IO.File.Delete(ExcelControl.OfficeUIFile)

        ' A new start reads the results back and lists the test first.
        For i As Integer = 0 To 10
            HistoryInfo(i) = New History
        Next
        StartMenu()
        Assert.Equal(Score, HistoryInfo(1).TotalScore)
        Assert.EndsWith("第５回  " & Score & "点", Menu.lstHistory.Items(0).ToString())
        Menu.lstHistory.SelectedIndex = 0
        Menu.cmdHistory.PerformClick()
        ' Opening the first list entry shows the report for slot 1, the result just stored.
        Assert.Equal(1, CInt(Global.EXCEL2010.My.MyProject.Forms.frmTotalScore.HistoryIndex))
        Assert.True(Global.EXCEL2010.My.MyProject.Forms.frmTotalScore.Visible)
        Global.EXCEL2010.My.MyProject.Forms.frmTotalScore.cmdClose.PerformClick()
    End Sub
End Class
