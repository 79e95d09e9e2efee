<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgPrint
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
	Public WithEvents lblName As System.Windows.Forms.Label
	Public WithEvents txtName As System.Windows.Forms.TextBox
	Public WithEvents lblCopies As System.Windows.Forms.Label
	Public WithEvents txtCopies As System.Windows.Forms.TextBox
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblName = New System.Windows.Forms.Label
		Me.txtName = New System.Windows.Forms.TextBox
		Me.lblCopies = New System.Windows.Forms.Label
		Me.txtCopies = New System.Windows.Forms.TextBox
		Me.cmdPrint = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
		Me.SuspendLayout()
		'
		'lblName
		'
		Me.lblName.Location = New System.Drawing.Point(16, 20)
		Me.lblName.Name = "lblName"
		Me.lblName.Size = New System.Drawing.Size(60, 20)
		Me.lblName.TabIndex = 0
		Me.lblName.Text = "氏名"
		'
		'txtName
		'
		Me.txtName.Location = New System.Drawing.Point(80, 16)
		Me.txtName.MaxLength = 20
		Me.txtName.Name = "txtName"
		Me.txtName.Size = New System.Drawing.Size(200, 24)
		Me.txtName.TabIndex = 1
		'
		'lblCopies
		'
		Me.lblCopies.Location = New System.Drawing.Point(16, 56)
		Me.lblCopies.Name = "lblCopies"
		Me.lblCopies.Size = New System.Drawing.Size(60, 20)
		Me.lblCopies.TabIndex = 2
		Me.lblCopies.Text = "部数"
		'
		'txtCopies
		'
		Me.txtCopies.Location = New System.Drawing.Point(80, 52)
		Me.txtCopies.MaxLength = 2
		Me.txtCopies.Name = "txtCopies"
		Me.txtCopies.Size = New System.Drawing.Size(60, 24)
		Me.txtCopies.TabIndex = 3
		Me.txtCopies.Text = "1"
		'
		'cmdPrint
		'
		Me.cmdPrint.Location = New System.Drawing.Point(80, 96)
		Me.cmdPrint.Name = "cmdPrint"
		Me.cmdPrint.Size = New System.Drawing.Size(96, 32)
		Me.cmdPrint.TabIndex = 4
		Me.cmdPrint.Text = "印刷"
		'
		'cmdCancel
		'
		Me.cmdCancel.CausesValidation = False
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Location = New System.Drawing.Point(184, 96)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(96, 32)
		Me.cmdCancel.TabIndex = 5
		Me.cmdCancel.Text = "キャンセル"
		'
		'PrintDocument1
		'
		Me.PrintDocument1.DocumentName = "結果レポート"
		'
		'dlgPrint
		'
		Me.AcceptButton = Me.cmdPrint
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(300, 144)
		Me.ControlBox = False
		Me.Controls.Add(Me.lblName)
		Me.Controls.Add(Me.txtName)
		Me.Controls.Add(Me.lblCopies)
		Me.Controls.Add(Me.txtCopies)
		Me.Controls.Add(Me.cmdPrint)
		Me.Controls.Add(Me.cmdCancel)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "dlgPrint"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "結果レポートの印刷"
		Me.TopMost = True
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
