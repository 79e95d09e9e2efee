' Handles the form shown when time runs out. Continue calls basMain.AskQuestion and hides the
' form. Next stops the hourglass, then acts on HintMode: it records the current question as wrong
' and shows the score, reopens the menu, or shows a score or answer form. It then closes the Excel
' question and hides itself.
Option Strict Off
Option Explicit On
Friend Class frmTimeUp
	Inherits System.Windows.Forms.Form
	
	Private Sub frmTimeUp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error Resume Next
	End Sub
	
	
	Private Sub frmTimeUp_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
		On Error Resume Next
		' Shows the form again and raises it above other windows each time it is activated.
		Me.Visible = True
		Me.BringToFront()
	End Sub
	
	Private Sub cmdContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContinue.Click
		On Error Resume Next
		basMain.AskQuestion()
		Me.Visible = False
	End Sub
	
	Public Sub cmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNext.Click
		' A step that fails is skipped and the remaining steps still run, so Excel is still closed
		' and the form hidden.
		On Error Resume Next
		'タイマーを停止します
		frmQuestion.Hourglass_Stop()
		
		Select Case HintMode
			Case HintModeList.HONBAN
				' When CancelSaitenFlag is set, the total time is recorded as zero rather than the
				' time-up value.
				If CancelSaitenFlag = True Then
					HistoryInfo(0).TotalTime = CDate("00:00:00")
				Else
					'所要時間をタイムアップ時間(50分)に設定します。
					HistoryInfo(0).TotalTime = CDate(REMAIN_TIME)
				End If
				'問題の解答済化
				HistoryInfo(0).ScoreInfo(QuestionNoNow).Correct = False
				HistoryInfo(0).ScoreInfo(QuestionNoNow).DateTime = Now
				Dim i As Short
				' Zeroes every Setsumon entry between the array's bounds, so no sub-question of
				' the timed-out question keeps a value.
				For i = LBound(HistoryInfo(0).ScoreInfo(QuestionNoNow).Setsumon) To UBound(HistoryInfo(0).ScoreInfo(QuestionNoNow).Setsumon)
					HistoryInfo(0).ScoreInfo(QuestionNoNow).Setsumon(i) = 0
				Next 
				Call basMain.CalcTotal()
				Call basMain.CalcScore()
				Call basMain.MoveScoreInfo()
				'結果表示指定
				frmTotalScore.HistoryIndex = 1
				'結果表示
				frmTotalScore.Show()
			Case HintModeList.HINT
				' The hint mode shows the menu again and records no score.
				frmMenu.Visible = True
			Case HintModeList.RETRY
				'結果表示
				frmTotalScore.HistoryIndex = 0
				frmTotalScore.Show()
			Case HintModeList.SKILL
				'解答表示
				frmSkillAnswer.HistoryIndex = 0
				frmSkillAnswer.Show()
		End Select
		'エクセルを閉じます
        Call ExcelControl.CloseQuestion()
		'自分フォームを非表示します。
		Me.Visible = False
	End Sub
	

    Private Sub cmdNext_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.MouseEnter
        ' Hovering shows overlay image 0 for Next, and image 1 for Continue; leaving restores each
        ' button's BackgroundImage.
        cmdNext.Image = ButtonImageOver.Images(0)
    End Sub

    Private Sub cmdNext_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.MouseLeave
        cmdNext.Image = cmdNext.BackgroundImage
    End Sub

    Private Sub cmdContinue_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdContinue.MouseEnter
        cmdContinue.Image = ButtonImageOver.Images(1)
    End Sub

    Private Sub cmdContinue_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdContinue.MouseLeave
        cmdContinue.Image = cmdContinue.BackgroundImage
    End Sub
End Class
