' Form whose score button takes its picture and its action from the shared HintMode value, while
' the back button returns to frmMenu. Each picture comes from ButtonImage, or from ButtonImageOver
' while the pointer is over the button, so both image lists must keep the same index order.
Option Strict Off
Option Explicit On
Friend Class frmFinish
	Inherits System.Windows.Forms.Form
	
	Private Sub frmFinish_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
	End Sub
	
	Private Sub frmFinish_Activated(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		
		' HONBAN uses picture 0, HINT picture 1, and every other mode, such as RETRY and SKILL,
		' picture 2; the MouseEnter and MouseLeave handlers repeat this mapping, so all three must
		' change together.
		Select Case HintMode
			Case HintModeList.HONBAN
				cmdScore.Image = ButtonImage.Images.Item(0)
			Case HintModeList.HINT
				cmdScore.Image = ButtonImage.Images.Item(1)
			Case Else
				cmdScore.Image = ButtonImage.Images.Item(2)
		End Select
		
		' Reset on each activation, not just on first load, so these controls are hidden again
		' whenever the form comes back to the front.
		lblComment1.Visible = False
		lblComment2.Visible = False
		cmdSend.Visible = False
		cmdPrintOut.Visible = False
		
	End Sub
	
	'戻るボタンが押された時の処理
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		
		frmMenu.Visible = True
		Me.Visible = False
		
	End Sub
	
	'採点するボタンが押されたときの処理
	Private Sub cmdScore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdScore.Click
		
		Select Case HintMode
			Case HintModeList.HONBAN
				
				' Only this mode recomputes the score, whereas RETRY opens frmTotalScore without
				' recalculating; HistoryIndex is set before Show is called.
				Call CalcScore()
				Call MoveScoreInfo()
                frmTotalScore.HistoryIndex = 1
                frmTotalScore.Show()
				
			Case HintModeList.HINT
				frmMenu.Visible = True
			Case HintModeList.RETRY
                frmTotalScore.Show()
			Case HintModeList.SKILL
                frmSkillAnswer.Show()
		End Select
		
		' Runs for every mode; with a HintMode outside the four listed cases, this handler shows
		' no other form.
		Me.Visible = False
		
	End Sub
	
	'結果の送信方法が押された時の処理
	Private Sub cmdSend_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSend.Click
		
	End Sub
	
	'結果レポートを印刷が押された時の処理
	Private Sub cmdPrintOut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintOut.Click
	End Sub
	
	Private Sub cmdScore_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdScore.MouseEnter
		
		Select Case HintMode
			Case HintModeList.HONBAN
				cmdScore.Image = ButtonImageOver.Images.Item(0)
			Case HintModeList.HINT
				cmdScore.Image = ButtonImageOver.Images.Item(1)
			Case Else
				cmdScore.Image = ButtonImageOver.Images.Item(2)
		End Select
		
	End Sub
	
	Private Sub cmdScore_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdScore.MouseLeave
		
		Select Case HintMode
			Case HintModeList.HONBAN
				cmdScore.Image = ButtonImage.Images.Item(0)
			Case HintModeList.HINT
				cmdScore.Image = ButtonImage.Images.Item(1)
			Case Else
				cmdScore.Image = ButtonImage.Images.Item(2)
		End Select
		
	End Sub
	
	''' <summary>
	''' Index 3 in both image lists is the back button's picture, kept apart from the score pictures
	''' 0 to 2.
	''' </summary>
	Private Sub cmdCancel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.MouseEnter
		
		cmdCancel.Image = ButtonImageOver.Images.Item(3)
		
	End Sub
	
	Private Sub cmdCancel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.MouseLeave
		
		cmdCancel.Image = ButtonImage.Images.Item(3)
		
	End Sub
End Class
