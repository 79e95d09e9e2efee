' Shows the result of one mock test, the history entry HistoryInfo(HistoryIndex) that the caller
' sets before showing the form. Each activation does two things. Disp_ScoreBar recomputes a
' 1000-point score and the pass verdict. Disp_CorrectMatrix redraws the per-question
' correct/incorrect grid and the review check marks. A click on the grid row picks a question,
' copies its numbers into the shared QuestionNoNow, BunruiNo and QuestionNo, and enables the
' answer, movie and retry buttons; the answer and movie buttons read BunruiNo and QuestionNo. A
' click on the mark row toggles that question's Mark flag in the history entry itself.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmTotalScore
	Inherits System.Windows.Forms.Form
	''問題インデクスシート番号
	Public HistoryIndex As Short
	''再挑戦シートインデックス
	Public RetryIndex As Integer

	''' <summary>
	''' Indexed by question 0 to 19, one pair per grid column; one image shows Mark set and the
	''' other shows Mark clear.
	''' </summary>
	Private imgCheckYesArray(20) As System.Windows.Forms.PictureBox
	Private imgCheckNoArray(20) As System.Windows.Forms.PictureBox

	Const BARAREA_TOP As Integer = 209
	Const BARAREA_HEIGHT As Integer = -209084
	Const BARAREA_LEFT As Integer = 133
	Const BARAREA_WIDTH As Integer = 650

	''' <summary>
	''' Top of the check-mark row; Image1_Click treats clicks from here down through one check image
	''' height (16) as mark toggles.
	''' </summary>
	Const MARKAREA_TOP As Integer = 471

	''' <summary>
	''' Grid click band runs from y 325 to 354 and from x 66 to 778, split into MAX_COL equal
	''' columns of about 23.7 pixels; only the first 20 columns hold questions.
	''' </summary>
	Const AREA_TOP As Integer = 325
	Const AREA_HEIGHT As Integer = 29
	Const AREA_LEFT As Integer = 66
	Const AREA_WIDTH As Integer = 712
	Const MAX_COL As Integer = 30

	Private Sub frmTotalScore_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Integer

		' Only indices 0 to 19 are filled; the images start hidden and are placed later by
		' Disp_CorrectMatrix.
		For i = 0 To 19
			imgCheckYesArray(i) = New System.Windows.Forms.PictureBox
			imgCheckYesArray(i).Image = bmpCheckYes.Image
			imgCheckYesArray(i).Width = 15
			imgCheckYesArray(i).Height = 16
			imgCheckYesArray(i).Visible = False
			Me.Controls.Add(imgCheckYesArray(i))

			imgCheckNoArray(i) = New System.Windows.Forms.PictureBox
			imgCheckNoArray(i).Image = bmpCheckNo.Image
			imgCheckNoArray(i).Width = 15
			imgCheckNoArray(i).Height = 16
			imgCheckNoArray(i).Visible = False
			Me.Controls.Add(imgCheckNoArray(i))
		Next


		''再挑戦、解答ボタンを非表示とする
		RetryIndex = -1

		cmdStandardAnswer.Visible = False
		RetryButton.Visible = False
		textDispBox.Text = ""
	End Sub

	Private Sub frmTotalScore_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
		' Reset on every activation, so the test below always holds: any question picked earlier
		' is cleared and its buttons are hidden when the form comes back into view.
		RetryIndex = -1

		If (HistoryInfo(HistoryIndex).Randum = 1) Then
			Me.Text = My.Resources.RANDUMCOURCE
		Else
			' Title uses the chapter number plus one in full-width digits, e.g. ChapterNo 2 gives
			' 第３回.
			Me.Text = "第" & StrConv(HistoryInfo(HistoryIndex).ChapterNo + 1, VbStrConv.Wide) & "回模擬テスト結果"
		End If

		If (RetryIndex < 0) Then

			''再挑戦、解答ボタンを非表示とする
			cmdStandardAnswer.Visible = False
			cmdMovie.Visible = False
			RetryButton.Visible = False

			cmdStandardAnswer.Enabled = False
			cmdMovie.Enabled = False
			RetryButton.Enabled = False

			textDispBox.Text = ""

		End If

		' Both redraws run on each activation, so the display follows whatever entry HistoryIndex
		' names at that moment.
		Call Disp_ScoreBar()
		Call Disp_CorrectMatrix()

	End Sub

	Private Sub frmTotalScore_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
		On Error Resume Next

	End Sub

	Private Sub lblAnalysis_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblAnalysis.Click
		frmSkillAnswer.HistoryIndex = HistoryIndex
		frmSkillAnswer.Top = Me.Top
		frmSkillAnswer.Left = Me.Left
		frmSkillAnswer.Height = Me.Height
		frmSkillAnswer.Show()
		Me.Visible = False
	End Sub

	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		' Hides rather than closes, so the form and its fields stay alive for the next Show.
		RetryIndex = -1

		frmMenu.Visible = True
		Me.Visible = False
	End Sub

	Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
		dlgPrint.Visible = True
	End Sub

	''' <summary>
	''' Earned points are summed over the 20 questions. A question adds its Score when its Correct
	''' flag is set, plus Point1 of each sub-question k below SetsumonCount whose Setsumon(k) is
	''' set. AllPoint sums the same values ignoring the flags.
	''' </summary>
	Private Sub Disp_ScoreBar()
		On Error Resume Next

		Dim i As Short
		Dim k As Short

		Dim AllPoint As Short
		Dim SelectPoint As Short

		AllPoint = 0
		SelectPoint = 0

		''全問題の満点合計、正解問題の配点累積の取得
		For i = 0 To 19
			If (HistoryInfo(HistoryIndex).ScoreInfo(i).Correct = True) Then
				SelectPoint = SelectPoint + ShikenInfo(HistoryInfo(HistoryIndex).ScoreInfo(i).ChapterNumber, HistoryInfo(HistoryIndex).ScoreInfo(i).QuestionNumber).Score
			End If

			AllPoint = AllPoint + ShikenInfo(HistoryInfo(HistoryIndex).ScoreInfo(i).ChapterNumber, HistoryInfo(HistoryIndex).ScoreInfo(i).QuestionNumber).Score

			For k = 0 To ShikenInfo(HistoryInfo(HistoryIndex).ScoreInfo(i).ChapterNumber, HistoryInfo(HistoryIndex).ScoreInfo(i).QuestionNumber).SetsumonCount - 1
				If (HistoryInfo(HistoryIndex).ScoreInfo(i).Setsumon(k) = True) Then
					SelectPoint = SelectPoint + ShikenInfo(HistoryInfo(HistoryIndex).ScoreInfo(i).ChapterNumber, HistoryInfo(HistoryIndex).ScoreInfo(i).QuestionNumber).QuestionInfo(k).Point1
				End If

				AllPoint = AllPoint + ShikenInfo(HistoryInfo(HistoryIndex).ScoreInfo(i).ChapterNumber, HistoryInfo(HistoryIndex).ScoreInfo(i).QuestionNumber).QuestionInfo(k).Point1
			Next
		Next

		'100％の時に正解1000点となるように　正解点数／満点点数＊１０００とする
		SelectPoint = SelectPoint / AllPoint * 1000

		'total Score表示
		lblTotalScore.Text = SelectPoint
		' The ratio is scaled by floating-point division and rounded into the Short. For example,
		' 57 of 80 points gives 712.5, stored as 712 by banker's rounding, which falls below the
		' 750 pass line.
		If (SelectPoint >= 750) Then
			lblHantei.Text = GOUKAKU_COMMENT
		Else
			lblHantei.Text = FUGOUKAKU_COMMENT
		End If
		imgScoreBar.Left = BARAREA_LEFT

		' Bar length is proportional to the score over 650 pixels: a score of 750 gives 487.5,
		' rounded to 488.
		imgScoreBar.Width = BARAREA_WIDTH * SelectPoint / 1000

	End Sub

	Private Sub Disp_CorrectMatrix()
		On Error Resume Next

		Dim i As Short
		Dim Counter As Short

		' imgCorrect and imgUncorrect are control arrays grown on demand to indices 0 to 80. Every
		' entry is hidden first, so marks from a previously shown entry do not linger.
		For i = 0 To 80
			If (imgCorrect.Count <= i) Then
				imgCorrect.Load(i)
			End If
			imgCorrect(i).Visible = False
			If (imgUncorrect.Count <= i) Then
				imgUncorrect.Load(i)
			End If
			imgUncorrect(i).Visible = False
		Next

		Dim j As Short
		Dim k As Short
		Dim cpImageX, cpImageY As Integer

		Dim midX As Integer

		' Counter numbers grid cells across all questions in order. It advances even for a k at or
		' past SetsumonCount, so each question consumes one image slot per Setsumon element,
		' whether drawn or not.
		Counter = 0
		For j = 0 To 19
			For k = LBound(HistoryInfo(HistoryIndex).ScoreInfo(j).Setsumon) To UBound(HistoryInfo(HistoryIndex).ScoreInfo(j).Setsumon)
				' Column j sits at 68 + 24j minus a quarter pixel per column, rounded to Integer;
				' e.g. j = 5 gives 186.75, so 187. Rows are 26 pixels apart, starting at 358.
				cpImageX = 68 + (24 * j) - (j / 4)
				'チェックボタンも表示するための位置ずれ
				cpImageY = 358 + (26 * k)

				' cpImageX depends only on j, so midX holds the column x after the inner loop; the
				' check marks below reuse it.
				midX = cpImageX
				' Sub-questions beyond the question's SetsumonCount stay blank.
				If (ShikenInfo(HistoryInfo(HistoryIndex).ScoreInfo(j).ChapterNumber, HistoryInfo(HistoryIndex).ScoreInfo(j).QuestionNumber).SetsumonCount - 1 >= k) Then
					If (HistoryInfo(HistoryIndex).ScoreInfo(j).Setsumon(k) = True) Then
						'○の表示
						'マークシートの「○」の位置に移動
						imgCorrect(Counter).SetBounds(midX, cpImageY, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
						imgCorrect(Counter).Visible = True
						imgCorrect(Counter).BringToFront()
					Else
						'×の表示
						'マークシートの「×」の位置に移動
						imgUncorrect(Counter).SetBounds(midX, cpImageY, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
						imgUncorrect(Counter).Visible = True
						imgUncorrect(Counter).BringToFront()
					End If
				End If
				Counter = Counter + 1

			Next 'k番目の設問（1〜5）をひとつずつ見て、「○」か「×」かを調べていく

			'チェックマーク
			imgCheckYesArray(j).Visible = False
			imgCheckYesArray(j).BringToFront()
			imgCheckYesArray(j).Left = midX + 3
			imgCheckYesArray(j).Top = MARKAREA_TOP

			imgCheckYesArray(j).Enabled = False
			imgCheckNoArray(j).Visible = False
			imgCheckNoArray(j).BringToFront()
			imgCheckNoArray(j).Left = midX + 3
			imgCheckNoArray(j).Top = MARKAREA_TOP

			imgCheckNoArray(j).Enabled = False
			If (HistoryInfo(HistoryIndex).ScoreInfo(j).Mark > 0) Then
				imgCheckYesArray(j).Visible = True
			Else
				imgCheckNoArray(j).Visible = True
			End If

		Next 'ひとつの問題（問題1）に「○、×」を表示し終えたので、次の問題へ

	End Sub

	Private Sub Image1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Image1.Click
		On Error Resume Next
		Dim ptx, pty As Integer

		' The click arguments are read as MouseEventArgs to get the point within Image1.
		Dim ME2 As MouseEventArgs
		ME2 = e
		ptx = ME2.X
		pty = ME2.Y

		If (pty >= AREA_TOP And pty <= AREA_TOP + AREA_HEIGHT) Then
			If (ptx < AREA_LEFT Or ptx > AREA_LEFT + AREA_WIDTH) Then
				Exit Sub
			End If

			' Column from x: e.g. x = 300 gives (300 - 66) * 30 / 712 = 9.86, so column 9, shown
			' as question 10. Columns 20 to 29 are the empty right part of the band.
			RetryIndex = Int((ptx - AREA_LEFT) * MAX_COL / AREA_WIDTH)
			If (RetryIndex >= 20) Then
				MsgBox("その問題はありません。")
				Exit Sub
			End If

			' These shared values select the question for the standard answer and movie buttons.
			QuestionNoNow = HistoryInfo(HistoryIndex).ScoreInfo(RetryIndex).Number
			BunruiNo = HistoryInfo(HistoryIndex).ScoreInfo(RetryIndex).ChapterNumber
			QuestionNo = HistoryInfo(HistoryIndex).ScoreInfo(RetryIndex).QuestionNumber

			textDispBox.Text = "問題" & (RetryIndex + 1).ToString() & vbCrLf & GetAskString()

			cmdStandardAnswer.Visible = True
			RetryButton.Visible = True

			cmdStandardAnswer.Enabled = True
			RetryButton.Enabled = True

			' The movie button appears only when SupportMovie reports true; otherwise it stays
			' hidden as Activated left it.
			If (SupportMovie() = True) Then
				cmdMovie.Visible = True
				cmdMovie.Enabled = True
			End If

		End If

		' Second band toggles the review mark. Its y range 471 to 487 does not overlap the grid
		' band 325 to 354, so a click acts on at most one band.
		If (pty >= MARKAREA_TOP And pty <= MARKAREA_TOP + imgCheckYesArray(0).Height) Then

			If (ptx < AREA_LEFT Or ptx > AREA_LEFT + AREA_WIDTH) Then
				Exit Sub
			End If

			RetryIndex = Int((ptx - AREA_LEFT) * MAX_COL / AREA_WIDTH)
			If (RetryIndex >= 20) Then
				MsgBox("その問題はありません。")
				Exit Sub
			End If

			' Writes straight into the history entry and swaps the visible check image to match,
			' using the same rule as Disp_CorrectMatrix: Mark above zero means checked.
			If (HistoryInfo(HistoryIndex).ScoreInfo(RetryIndex).Mark > 0) Then
				HistoryInfo(HistoryIndex).ScoreInfo(RetryIndex).Mark = 0
				imgCheckYesArray(RetryIndex).Visible = False
				imgCheckNoArray(RetryIndex).Visible = True
			Else
				HistoryInfo(HistoryIndex).ScoreInfo(RetryIndex).Mark = 1
				imgCheckYesArray(RetryIndex).Visible = True
				imgCheckNoArray(RetryIndex).Visible = False
			End If

		End If


	End Sub

	Private Sub RetryButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RetryButton.Click
		On Error Resume Next
		' This form is hidden before AskQuestion runs, in retry hint mode with RandumFlag off.
		Me.Cursor = Cursors.WaitCursor

		Me.Visible = False

		HintMode = HintModeList.RETRY
		RandumFlag = False

		Call AskQuestion()

		Me.Cursor = Cursors.Arrow

	End Sub

	Private Sub cmdStandardAnswer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStandardAnswer.Click
		On Error Resume Next
		Dim retID As Integer
		' Context ID is BunruiNo + 1 followed by QuestionNo + 1 in two digits, because + binds
		' before &: BunruiNo 2 and QuestionNo 4 give "305". A zero return means the help page did
		' not open.
		retID = Show_HTMLHelp_ConTextID(Me.Handle.ToInt32, InstallDir & STANDARD_ANSWER, BunruiNo + 1 & VB6.Format(QuestionNo + 1, "00"))
		If (retID = 0) Then
			MsgBox("標準解答画面を開けませんでした。", MsgBoxStyle.Critical, My.Application.Info.Title)
			Call Close_HTMLHelp()
		End If

	End Sub

	Private Sub cmdMovie_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMovie.Click
		On Error Resume Next
		' Plays only when SearchMovieDir finds the movie files; otherwise the user is asked to
		' insert the install disc.
		If (SearchMovieDir() = True) Then
			ExcelControl.PlayHelpMovie(BunruiNo, QuestionNo)
		Else
			ErrorReportDisp("動画解答ファイルがインストールされていません。" & vbCrLf & "インストールDVDをドライブに挿入してください。")
		End If

	End Sub
	''' <summary>
	''' Each button swaps to its own hover image, Images 0 to 4 in the order close, print, standard
	''' answer, retry, movie. MouseLeave puts back the button's BackgroundImage.
	''' </summary>
	Private Sub cmdClose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.MouseEnter
		On Error Resume Next
		cmdClose.Image = ButtonImageOver.Images(0)
	End Sub

	Private Sub cmdClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.MouseLeave
		On Error Resume Next
		cmdClose.Image = cmdClose.BackgroundImage
	End Sub
	Private Sub cmdPrint_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.MouseEnter
		On Error Resume Next
		cmdPrint.Image = ButtonImageOver.Images(1)
	End Sub

	Private Sub cmdPrint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.MouseLeave
		On Error Resume Next
		cmdPrint.Image = cmdPrint.BackgroundImage
	End Sub
	Private Sub cmdStandardAnswer_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStandardAnswer.MouseEnter
		On Error Resume Next
		cmdStandardAnswer.Image = ButtonImageOver.Images(2)
	End Sub

	Private Sub cmdStandardAnswer_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStandardAnswer.MouseLeave
		On Error Resume Next
		cmdStandardAnswer.Image = cmdStandardAnswer.BackgroundImage
	End Sub

	Private Sub RetryButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles RetryButton.MouseEnter
		On Error Resume Next
		RetryButton.Image = ButtonImageOver.Images(3)
	End Sub

	Private Sub RetryButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RetryButton.MouseLeave
		On Error Resume Next
		RetryButton.Image = RetryButton.BackgroundImage
	End Sub
	Private Sub cmdMovie_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMovie.MouseEnter
		On Error Resume Next
		cmdMovie.Image = ButtonImageOver.Images(4)
	End Sub

	Private Sub cmdMovie_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMovie.MouseLeave
		On Error Resume Next
		cmdMovie.Image = cmdMovie.BackgroundImage
	End Sub

	Private Sub frmTotalScore_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
		On Error Resume Next

	End Sub
End Class
