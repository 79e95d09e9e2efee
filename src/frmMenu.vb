Option Strict Off
Option Explicit On
Friend Class frmMenu
	Inherits System.Windows.Forms.Form

	' 終了処理を一度だけ行うため
	Private Ending As Boolean

	Private Sub frmMenu_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' When start-up fails, End stops the whole program before the menu is filled.
		If Not basMain.Main() Then End

		cboSkill.Items.AddRange(SkillNameList)
		cboSkill.SelectedIndex = 0
		Call DispHistory()
	End Sub

	Private Sub frmMenu_VisibleChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.VisibleChanged
		' Refreshes the list each time the menu reappears after a test or a report, so new scores
		' show.
		If Me.Visible Then Call DispHistory()
	End Sub

	Private Sub frmMenu_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		' FormClosed can be raised again while Program_End runs, and the flag keeps it to one run.
		If Ending Then Exit Sub
		Ending = True
		Call Program_End()
	End Sub

	' 保存されている成績(1～10)を日付と得点で表示する
	Private Sub DispHistory()
		Dim i As Short
		lstHistory.Items.Clear()
		For i = 1 To MAX_HISTORY
			With HistoryInfo(i)
				' A slot whose date is in 2000 or earlier, including the default date, counts as
				' empty and is skipped.
				If .TestDate.Year > 2000 Then
					' The chapter is shown 1-based in full-width digits, so ChapterNo 0 reads as
					' "第１回".
					Dim Course As String = If(.Randum = 1, My.Resources.RANDUMCOURCE, "第" & StrConv(.ChapterNo + 1, VbStrConv.Wide) & "回")
					lstHistory.Items.Add(New HistoryItem(i, Format(.TestDate, "yyyy/MM/dd HH:mm") & "  " & Course & "  " & .TotalScore & "点"))
				End If
			End With
		Next
	End Sub

	''' <summary>
	''' The list shows the ToString text, while Index carries the history slot back to
	''' cmdHistory_Click.
	''' </summary>
	Private Class HistoryItem
		Public ReadOnly Index As Short
		Private ReadOnly Text As String

		Public Sub New(ByVal Index As Short, ByVal Text As String)
			Me.Index = Index
			Me.Text = Text
		End Sub

		Public Overrides Function ToString() As String
			Return Text
		End Function
	End Class

	' 模擬テスト1～5: 分類の問題を順に出題する
	Private Sub StartMockTest(ByVal ChapterNo As Short)
		Dim i As Short
		RandumFlag = False
		BunruiNo = ChapterNo
		QuestionNo = 0
		' Slot 0 of HistoryInfo is the test being taken. Question i of the chosen chapter fills
		' position i in order.
		For i = 0 To QuestionNum - 1
			HistoryInfo(0).ScoreInfo(i).Number = i
			HistoryInfo(0).ScoreInfo(i).ChapterNumber = ChapterNo
			HistoryInfo(0).ScoreInfo(i).QuestionNumber = i
		Next
		Call StartTest(If(chkHint.Checked, HintModeList.HINT, HintModeList.HONBAN))
	End Sub

	' 試験を始める
	Private Sub StartTest(ByVal Mode As Short)
		Dim i As Short
		HintMode = Mode
		With HistoryInfo(0)
			.TestDate = Now
			.ChapterNo = BunruiNo
			.Randum = If(RandumFlag, 1, 0)
			.QuestionMode = Mode
		End With
		' The previous run's marks, skips and hourglass must be cleared before AskQuestion shows
		' the first question, or old results would carry over.
		Call ClearTotal()
		For i = 0 To UBound(HistoryInfo(0).ScoreInfo)
			HistoryInfo(0).ScoreInfo(i).Skip = 0
			HistoryInfo(0).ScoreInfo(i).Mark = 0
		Next
		SkipStatus = 0
		SkipCount = 0
		SkipTotalCount = 0
		SkipNo = 0
		QuestionNoNow = 0
		frmQuestion.Hourglass_Reset()
		Me.Visible = False
		Call AskQuestion()
	End Sub

	Private Sub cmdTest1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTest1.Click
		Call StartMockTest(0)
	End Sub

	Private Sub cmdTest2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTest2.Click
		Call StartMockTest(1)
	End Sub

	Private Sub cmdTest3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTest3.Click
		Call StartMockTest(2)
	End Sub

	Private Sub cmdTest4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTest4.Click
		Call StartMockTest(3)
	End Sub

	Private Sub cmdTest5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTest5.Click
		Call StartMockTest(4)
	End Sub

	' ランダム模擬テスト
	Private Sub cmdRandum_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRandum.Click
		RandumFlag = True
		Call AssignQuestionsByRamdum()
		' The first question in the random order sets where the test starts.
		BunruiNo = HistoryInfo(0).ScoreInfo(0).ChapterNumber
		QuestionNo = HistoryInfo(0).ScoreInfo(0).QuestionNumber
		Call StartTest(If(chkHint.Checked, HintModeList.HINT, HintModeList.HONBAN))
	End Sub

	' 技能別学習: ランダムな問題のうち、選んだ技能を含む問題を順に出題する
	Private Sub cmdSkill_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSkill.Click
		Dim i, j As Short
		SkillLevel = cboSkill.SelectedIndex + 1
		RandumFlag = True
		Call AssignQuestionsByRamdum()
		Position = -1
		QuestionMax = 0
		For i = 0 To QuestionNum - 1
			With HistoryInfo(0).ScoreInfo(i)
				For j = 0 To ShikenInfo(.ChapterNumber, .QuestionNumber).SetsumonCount - 1
					' Skill is searched as text for the skill digit, so a question counts once if
					' any of its sub-questions lists that skill.
					If 0 <> InStr(ShikenInfo(.ChapterNumber, .QuestionNumber).QuestionInfo(j).Skill, CStr(SkillLevel)) Then
						If Position < 0 Then Position = i
						QuestionMax = QuestionMax + 1
						Exit For
					End If
				Next
			End With
		Next
		' The test starts at the first matching question, not at position 0.
		BunruiNo = HistoryInfo(0).ScoreInfo(Position).ChapterNumber
		QuestionNo = HistoryInfo(0).ScoreInfo(Position).QuestionNumber
		Call StartTest(HintModeList.SKILL)
	End Sub

	' 過去の成績
	Private Sub cmdHistory_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHistory.Click
		If lstHistory.SelectedItem Is Nothing Then Exit Sub
		' SelectedItem is an Object, and .Index is read by late binding, which Option Strict Off
		' allows.
		frmTotalScore.HistoryIndex = lstHistory.SelectedItem.Index
		frmTotalScore.Show()
		Me.Visible = False
	End Sub

	' 使い方
	Private Sub cmdHowTo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHowTo.Click
		If 0 = HtmlHelp(Me.Handle.ToInt32, InstallDir & HOW_TO, HH_DISPLAY_TOPIC, 0) Then Call MsgBoxError(HOW_TO & "を開けませんでした。")
	End Sub

	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
		' Closing raises FormClosed, which runs Program_End.
		Me.Close()
	End Sub
End Class
