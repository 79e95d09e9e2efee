Imports System.Windows.Forms

''' <summary>
''' Checks the skill analysis for a scored test and for an empty slot.
''' </summary>
Public Class SkillAnswerTests
    ' The percentages that frmSkillAnswer shows, skill 1 to 8.
    Private Function Shown(ByVal Analysis As frmSkillAnswer) As List(Of String)
        ' The column is found by its x position 430 and ordered by Top, so a moved label would
        ' drop out of or reorder the list.
        Return Analysis.Controls.OfType(Of Label)().Where(Function(l) l.Left = 430).OrderBy(Function(l) l.Top).Select(Function(l) l.Text).ToList()
    End Function

    <Fact>
    Public Sub AnalysisShowsThePercentagesOfAScoredTest()
        StartProgram()
        ' Mock test 1 with every sub-question of skill 6 right and all others wrong.
        ClearTotal()
        For i As Short = 0 To 19
            With HistoryInfo(0).ScoreInfo(i)
                .ChapterNumber = 0
                .QuestionNumber = i
                ' A sub-question is marked right only when its skill is exactly "6", so skill 6
                ' scores all and the rest none.
                For j As Integer = 0 To ShikenInfo(0, i).SetsumonCount - 1
                    .Setsumon(j) = (ShikenInfo(0, i).QuestionInfo(j).Skill = "6")
                Next
            End With
        Next
        ' CalcScore and then MoveScoreInfo store the test filled in slot 0, which the report reads
        ' as slot 1.
        CalcScore()
        MoveScoreInfo()

        Dim Report = Global.EXCEL2010.My.MyProject.Forms.frmTotalScore
        Dim Analysis = Global.EXCEL2010.My.MyProject.Forms.frmSkillAnswer
        Report.HistoryIndex = 1
        Report.Show()
        ' The analysis link is a label with no PerformClick; opening it hides the report.
        Click(Report.lblAnalysis)
        Assert.True(Analysis.Visible)
        Assert.False(Report.Visible)
        Activated(Analysis)
        Dim Percent = Shown(Analysis)
        Assert.Equal(8, Percent.Count)
        ' Index 5 is skill 6, all right, so 100％; index 0 is skill 1, all wrong, so 0％.
        Assert.Equal("100％", Percent(5))
        Assert.Equal("0％", Percent(0))

        ' A saved slot with no test in it shows nothing earned.
        HistoryInfo(10) = New History
        ' An initialized History holds no questions, so every skill shows 0％.
        HistoryInfo(10).Initialize()
        Analysis.HistoryIndex = 10
        Activated(Analysis)
        Assert.All(Shown(Analysis), Sub(p) Assert.Equal("0％", p))
        Analysis.cmdClose.PerformClick()
        Assert.True(Global.EXCEL2010.My.MyProject.Forms.frmMenu.Visible)
    End Sub
End Class

Public Class PrintTests
    <Fact>
    Public Sub NameAndCountAreRequired()
        StartProgram()
        Dim Report = Global.EXCEL2010.My.MyProject.Forms.frmTotalScore
        Dim Dialog = Global.EXCEL2010.My.MyProject.Forms.dlgPrint
        Report.HistoryIndex = 1
        Report.Show()
        Report.cmdPrint.PerformClick()
        Assert.True(Dialog.Visible)

        ' An empty name is refused with a message and the dialog stays open; an empty copy count
        ' is refused the same way.
        Dialog.txtName.Text = ""
        Dialog.cmdPrint.PerformClick()
        Assert.Contains("氏名を入力してください。", Messages)
        Assert.True(Dialog.Visible)

        Dialog.txtName.Text = "山田花子"
        Dialog.txtCopies.Text = ""
        Dialog.cmdPrint.PerformClick()
        Assert.Contains("部数を数字で入力してください。", Messages)
        Assert.True(Dialog.Visible)

        Dialog.cmdCancel.PerformClick()
        Assert.False(Dialog.Visible)
    End Sub

    <Fact>
    Public Sub ThePageHoldsTheReportAndTheName()
        StartProgram()
        Dim Dialog = Global.EXCEL2010.My.MyProject.Forms.dlgPrint
        Dim Report = Global.EXCEL2010.My.MyProject.Forms.frmTotalScore
        Report.HistoryIndex = 1
        Report.Show()
        Activated(Report)
        Dim Pages As New List(Of Drawing.Bitmap)
        ' The page is drawn twice by calling PrintPage straight onto an 850 x 1100 bitmap with
        ' margins at 50,50 and 750 x 1000, once with no name and once with one.
        For Each Name As String In {"", "山田花子"}
            DF_HikenHinterName = Name
            Dim Page As New Drawing.Bitmap(850, 1100)
            Using g As Drawing.Graphics = Drawing.Graphics.FromImage(Page)
                g.Clear(Drawing.Color.White)
                Dialog.PrintDocument1_PrintPage(Dialog.PrintDocument1, New Drawing.Printing.PrintPageEventArgs(g, New Drawing.Rectangle(50, 50, 750, 1000), New Drawing.Rectangle(0, 0, 850, 1100), New Drawing.Printing.PageSettings()))
            End Using
            Pages.Add(Page)
        Next
        ' Only the name line differs between the two pages.
        Dim NameLine = Enumerable.Range(140, 200).Where(Function(x) Pages(0).GetPixel(x, 60) <> Pages(1).GetPixel(x, 60)).Count()
        Assert.True(NameLine > 0)

        ' The verdict is on the page, where the report shows it below the name line.
        Dim Scale As Double = Math.Min(750 / Report.Width, 960 / Report.Height)
        Dim Verdict As Drawing.Rectangle = Report.lblHantei.Bounds
        ' The verdict label's bounds are scaled and shifted by 50 left and 90 down, and pixels
        ' with red under 128 count as ink.
        Dim Inked = Enumerable.Range(CInt(50 + Verdict.Left * Scale), CInt(Verdict.Width * Scale)).Sum(Function(x) Enumerable.Range(CInt(90 + Verdict.Top * Scale), CInt(Verdict.Height * Scale)).Count(Function(y) Pages(1).GetPixel(x, y).R < 128))
        Assert.True(Inked > 0)
        Report.Hide()
    End Sub
End Class
