<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuestion
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public WithEvents txtQuestion As System.Windows.Forms.TextBox
	Public WithEvents lblQuestionNo As System.Windows.Forms.Label
	Public WithEvents lblTime As System.Windows.Forms.Label
	Public WithEvents cmdSaiten As System.Windows.Forms.Button
	Public WithEvents cmdSkip As System.Windows.Forms.Button
	Public WithEvents cmdEnd As System.Windows.Forms.Button
	Public WithEvents cmdHint As System.Windows.Forms.Button
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.txtQuestion = New System.Windows.Forms.TextBox
		Me.lblQuestionNo = New System.Windows.Forms.Label
		Me.lblTime = New System.Windows.Forms.Label
		Me.cmdSaiten = New System.Windows.Forms.Button
		Me.cmdSkip = New System.Windows.Forms.Button
		Me.cmdEnd = New System.Windows.Forms.Button
		Me.cmdHint = New System.Windows.Forms.Button
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.SuspendLayout()
		'
		'txtQuestion
		'
		Me.txtQuestion.BackColor = System.Drawing.SystemColors.Window
		Me.txtQuestion.Location = New System.Drawing.Point(8, 8)
		Me.txtQuestion.Multiline = True
		Me.txtQuestion.Name = "txtQuestion"
		Me.txtQuestion.ReadOnly = True
		Me.txtQuestion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtQuestion.Size = New System.Drawing.Size(600, 134)
		Me.txtQuestion.TabIndex = 0
		Me.txtQuestion.TabStop = False
		'
		'lblQuestionNo
		'
		Me.lblQuestionNo.Location = New System.Drawing.Point(620, 8)
		Me.lblQuestionNo.Name = "lblQuestionNo"
		Me.lblQuestionNo.Size = New System.Drawing.Size(150, 20)
		Me.lblQuestionNo.TabIndex = 1
		'
		'lblTime
		'
		Me.lblTime.Location = New System.Drawing.Point(620, 32)
		Me.lblTime.Name = "lblTime"
		Me.lblTime.Size = New System.Drawing.Size(150, 20)
		Me.lblTime.TabIndex = 2
		'
		'cmdSaiten
		'
		Me.cmdSaiten.Location = New System.Drawing.Point(620, 60)
		Me.cmdSaiten.Name = "cmdSaiten"
		Me.cmdSaiten.Size = New System.Drawing.Size(72, 36)
		Me.cmdSaiten.TabIndex = 3
		Me.cmdSaiten.Text = "採点"
		'
		'cmdSkip
		'
		Me.cmdSkip.Location = New System.Drawing.Point(698, 60)
		Me.cmdSkip.Name = "cmdSkip"
		Me.cmdSkip.Size = New System.Drawing.Size(72, 36)
		Me.cmdSkip.TabIndex = 4
		Me.cmdSkip.Text = "スキップ"
		'
		'cmdEnd
		'
		Me.cmdEnd.Location = New System.Drawing.Point(854, 60)
		Me.cmdEnd.Name = "cmdEnd"
		Me.cmdEnd.Size = New System.Drawing.Size(72, 36)
		Me.cmdEnd.TabIndex = 6
		Me.cmdEnd.Text = "試験終了"
		'
		'cmdHint
		'
		Me.cmdHint.Location = New System.Drawing.Point(776, 60)
		Me.cmdHint.Name = "cmdHint"
		Me.cmdHint.Size = New System.Drawing.Size(72, 36)
		Me.cmdHint.TabIndex = 5
		Me.cmdHint.Text = "ヒント"
		Me.cmdHint.Visible = False
		'
		'Timer1
		'
		Me.Timer1.Interval = 1000
		'
		'frmQuestion
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.ClientSize = New System.Drawing.Size(940, 150)
		Me.ControlBox = False
		Me.Controls.Add(Me.txtQuestion)
		Me.Controls.Add(Me.lblQuestionNo)
		Me.Controls.Add(Me.lblTime)
		Me.Controls.Add(Me.cmdSaiten)
		Me.Controls.Add(Me.cmdSkip)
		Me.Controls.Add(Me.cmdHint)
		Me.Controls.Add(Me.cmdEnd)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmQuestion"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "問題"
		Me.TopMost = True
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
