Option Strict Off
Option Explicit On
Friend Class dlgPrint
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Wrappers around the text boxes that raise ValidateError when their input is invalid.
	''' </summary>
	Private WithEvents NameBox As New CTextBoxS
	Private WithEvents CopiesBox As New CTextBoxN

	Private Sub dlgPrint_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		NameBox.TextBox = txtName
		CopiesBox.TextBox = txtCopies
		txtName.Text = DF_HikenHinterName
	End Sub

	Private Sub NameBox_ValidateError(ByRef Cancel As Boolean) Handles NameBox.ValidateError
		Call MsgBoxError("氏名を入力してください。")
		' Setting Cancel keeps focus in the box and makes ValidateChildren fail, so nothing is
		' printed.
		Cancel = True
	End Sub

	Private Sub CopiesBox_ValidateError(ByRef Cancel As Boolean) Handles CopiesBox.ValidateError
		Call MsgBoxError("部数を数字で入力してください。")
		Cancel = True
	End Sub

	Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
		Dim i As Short
		If Not Me.ValidateChildren() Then Exit Sub
		' Stored before printing because PrintPage reads the name from DF_HikenHinterName.
		DF_HikenHinterName = txtName.Text
		Try
			For i = 1 To CShort(txtCopies.Text)
				' Each Print produces one page, since PrintPage sets HasMorePages to False. The
				' copies are sent as separate jobs.
				PrintDocument1.Print()
			Next
		Catch ex As Exception
			Call MsgBoxError("印刷できませんでした。" & vbCrLf & ex.Message)
			Exit Sub
		End Try
		' The dialog is hidden, not closed, only after every copy is sent. A failure leaves it
		' open.
		Me.Visible = False
	End Sub

	' 結果レポートの画面と氏名を一枚に印刷する
	Friend Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
		Dim Area As System.Drawing.Rectangle = e.MarginBounds
		Using Report As New System.Drawing.Bitmap(frmTotalScore.Width, frmTotalScore.Height)
			frmTotalScore.DrawToBitmap(Report, New System.Drawing.Rectangle(0, 0, Report.Width, Report.Height))
			' Mono draws the form without its controls: they follow, back to front
			For i As Integer = frmTotalScore.Controls.Count - 1 To 0 Step -1
				With frmTotalScore.Controls(i)
					If .Visible Then .DrawToBitmap(Report, .Bounds)
				End With
			Next
			' The top 40 units hold the name line, and the report is scaled to fit the rest while
			' keeping its proportions. For example, a 650×900 area and an 800×600 report give
			' min(0.8125, 1.43) = 0.8125, so the image is drawn at 650×487.5.
			Dim Scale As Single = Math.Min(Area.Width / Report.Width, (Area.Height - 40) / Report.Height)
			e.Graphics.DrawImage(Report, Area.Left, Area.Top + 40, Report.Width * Scale, Report.Height * Scale)
		End Using
		Using NameFont As New System.Drawing.Font(Me.Font.FontFamily, 14)
			e.Graphics.DrawString("氏名　" & DF_HikenHinterName, NameFont, System.Drawing.Brushes.Black, Area.Left, Area.Top)
		End Using
		e.HasMorePages = False
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Visible = False
	End Sub
End Class
