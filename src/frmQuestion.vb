Option Strict Off
Option Explicit On
Friend Class frmQuestion
	Inherits System.Windows.Forms.Form

	' 試験時間(50分)
	Private Shared ReadOnly TestTime As TimeSpan = CDate(REMAIN_TIME).TimeOfDay
	' 試験の残り時間。一回の試験の問題をまたいで数える
	Private RemainTime As TimeSpan = TestTime
	' タイムアップを一度表示したか
	Private TimeUpShown As Boolean

	Private Sub frmQuestion_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' 問題文は画面の下端、Excelの下に表示する
		txtQuestion.Font = New System.Drawing.Font(txtQuestion.Font.FontFamily, QuestionFontSize)
		Dim Area As System.Drawing.Rectangle = Screen.PrimaryScreen.WorkingArea
		' WorkingArea leaves out the taskbar, so the form spans the usable width and sits flush on
		' its bottom edge, keeping the height it was designed with.
		Me.SetBounds(Area.Left, Area.Bottom - Me.Height, Area.Width, Me.Height)
	End Sub

	' 試験の時間を最初に戻す
	Public Sub Hourglass_Reset()
		' Call this before each new exam; otherwise the remaining time and the time-up flag carry
		' over from the last one.
		Timer1.Enabled = False
		RemainTime = TestTime
		TimeUpShown = False
	End Sub

	' 問題を表示し、残り時間を数える
	Public Sub Question_Start()
		' QuestionNoNow counts from 0, so QuestionNoNow = 2 with QuestionMax = 10 in SKILL mode
		' shows "問題 3 / 10". RETRY shows no total.
		Select Case HintMode
			Case HintModeList.RETRY
				lblQuestionNo.Text = "問題 " & (QuestionNoNow + 1)
			Case HintModeList.SKILL
				lblQuestionNo.Text = "問題 " & (QuestionNoNow + 1) & " / " & QuestionMax
			Case Else
				lblQuestionNo.Text = "問題 " & (QuestionNoNow + 1) & " / " & CourceQuestionNum(BunruiNo)
		End Select
		cmdHint.Visible = (HintMode = HintModeList.HINT)
		Call DispRemainTime()
		Me.Show()
		Me.Activate()
		' Once time-up has been shown, the clock stays stopped and cannot run below zero.
		Timer1.Enabled = Not TimeUpShown
	End Sub

	' 時間を止め、かかった時間を成績に入れる
	Public Sub Hourglass_Stop()
		Timer1.Enabled = False
		' The elapsed time is stored as a Date counted from tick 0: a 50-minute exam with 12:30
		' left gives 00:37:30.
		HistoryInfo(0).TotalTime = New Date((TestTime - RemainTime).Ticks)
	End Sub

	Private Sub DispRemainTime()
		' TotalMinutes rather than Minutes keeps an hour or more readable: 65 minutes shows
		' "65:00", not "05:00".
		lblTime.Text = "残り時間 " & Format(Int(RemainTime.TotalMinutes), "00") & ":" & Format(RemainTime.Seconds, "00")
	End Sub

	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		' Each tick removes exactly one second, whatever Timer1's interval is. Time-up fires on
		' the tick that brings the count to zero or below.
		RemainTime = RemainTime - TimeSpan.FromSeconds(1)
		Call DispRemainTime()
		If RemainTime > TimeSpan.Zero Then Exit Sub

		' タイムアップ
		Call Hourglass_Stop()
		TimeUpShown = True
		Me.Visible = False
		frmTimeUp.Show()
	End Sub

	'採点ボタン
	Private Sub cmdSaiten_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaiten.Click
		If Not CheckModalDialog() Then Exit Sub
		Call CheckQuestion()
		' スキップした問題も採点すればスキップではなくなる
		HistoryInfo(0).ScoreInfo(QuestionNoNow).Skip = 0
		Call DispNext()
	End Sub

	'スキップボタン
	Private Sub cmdSkip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSkip.Click
		HistoryInfo(0).ScoreInfo(QuestionNoNow).Skip = 1
		' SkipCount rises on every press, even for a question that is already flagged, while the
		' flag itself only becomes 1.
		SkipCount = SkipCount + 1
		Call DispNext()
	End Sub

	'試験終了ボタン
	Private Sub cmdEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEnd.Click
		If MsgBoxYesNo("試験を終了しますか？") <> vbYes Then Exit Sub
		' The flag is set before the time-up form's handler is called, so that handler runs with
		' it already set. The exam then ends through the same path as a time-up.
		CancelSaitenFlag = True
		frmTimeUp.cmdNext_Click(cmdEnd, EventArgs.Empty)
		Me.Close()
	End Sub

	'ヒントボタン
	Private Sub cmdHint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHint.Click
		Show_HTMLHelp_ConTextID(Me.Handle.ToInt32, InstallDir & TASK_LEARN, ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(0).ContextID1)
	End Sub
End Class
