<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu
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
	Public WithEvents cmdTest1 As System.Windows.Forms.Button
	Public WithEvents cmdTest2 As System.Windows.Forms.Button
	Public WithEvents cmdTest3 As System.Windows.Forms.Button
	Public WithEvents cmdTest4 As System.Windows.Forms.Button
	Public WithEvents cmdTest5 As System.Windows.Forms.Button
	Public WithEvents cmdRandum As System.Windows.Forms.Button
	Public WithEvents chkHint As System.Windows.Forms.CheckBox
	Public WithEvents cboSkill As System.Windows.Forms.ComboBox
	Public WithEvents cmdSkill As System.Windows.Forms.Button
	Public WithEvents lstHistory As System.Windows.Forms.ListBox
	Public WithEvents cmdHistory As System.Windows.Forms.Button
	Public WithEvents cmdHowTo As System.Windows.Forms.Button
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents lblSkill As System.Windows.Forms.Label
	Public WithEvents lblHistory As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.cmdTest1 = New System.Windows.Forms.Button
		Me.cmdTest2 = New System.Windows.Forms.Button
		Me.cmdTest3 = New System.Windows.Forms.Button
		Me.cmdTest4 = New System.Windows.Forms.Button
		Me.cmdTest5 = New System.Windows.Forms.Button
		Me.cmdRandum = New System.Windows.Forms.Button
		Me.chkHint = New System.Windows.Forms.CheckBox
		Me.lblSkill = New System.Windows.Forms.Label
		Me.cboSkill = New System.Windows.Forms.ComboBox
		Me.cmdSkill = New System.Windows.Forms.Button
		Me.lblHistory = New System.Windows.Forms.Label
		Me.lstHistory = New System.Windows.Forms.ListBox
		Me.cmdHistory = New System.Windows.Forms.Button
		Me.cmdHowTo = New System.Windows.Forms.Button
		Me.cmdExit = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'cmdTest1
		'
		Me.cmdTest1.Location = New System.Drawing.Point(24, 24)
		Me.cmdTest1.Name = "cmdTest1"
		Me.cmdTest1.Size = New System.Drawing.Size(180, 36)
		Me.cmdTest1.TabIndex = 0
		Me.cmdTest1.Text = "第１回模擬テスト"
		'
		'cmdTest2
		'
		Me.cmdTest2.Location = New System.Drawing.Point(24, 68)
		Me.cmdTest2.Name = "cmdTest2"
		Me.cmdTest2.Size = New System.Drawing.Size(180, 36)
		Me.cmdTest2.TabIndex = 1
		Me.cmdTest2.Text = "第２回模擬テスト"
		'
		'cmdTest3
		'
		Me.cmdTest3.Location = New System.Drawing.Point(24, 112)
		Me.cmdTest3.Name = "cmdTest3"
		Me.cmdTest3.Size = New System.Drawing.Size(180, 36)
		Me.cmdTest3.TabIndex = 2
		Me.cmdTest3.Text = "第３回模擬テスト"
		'
		'cmdTest4
		'
		Me.cmdTest4.Location = New System.Drawing.Point(24, 156)
		Me.cmdTest4.Name = "cmdTest4"
		Me.cmdTest4.Size = New System.Drawing.Size(180, 36)
		Me.cmdTest4.TabIndex = 3
		Me.cmdTest4.Text = "第４回模擬テスト"
		'
		'cmdTest5
		'
		Me.cmdTest5.Location = New System.Drawing.Point(24, 200)
		Me.cmdTest5.Name = "cmdTest5"
		Me.cmdTest5.Size = New System.Drawing.Size(180, 36)
		Me.cmdTest5.TabIndex = 4
		Me.cmdTest5.Text = "第５回模擬テスト"
		'
		'cmdRandum
		'
		Me.cmdRandum.Location = New System.Drawing.Point(24, 244)
		Me.cmdRandum.Name = "cmdRandum"
		Me.cmdRandum.Size = New System.Drawing.Size(180, 36)
		Me.cmdRandum.TabIndex = 5
		Me.cmdRandum.Text = "ランダム模擬テスト"
		'
		'chkHint
		'
		Me.chkHint.BackColor = System.Drawing.Color.Transparent
		Me.chkHint.Location = New System.Drawing.Point(24, 290)
		Me.chkHint.Name = "chkHint"
		Me.chkHint.Size = New System.Drawing.Size(180, 24)
		Me.chkHint.TabIndex = 6
		Me.chkHint.Text = "ヒントモード"
		Me.chkHint.UseVisualStyleBackColor = False
		'
		'lblSkill
		'
		Me.lblSkill.BackColor = System.Drawing.Color.Transparent
		Me.lblSkill.Location = New System.Drawing.Point(232, 24)
		Me.lblSkill.Name = "lblSkill"
		Me.lblSkill.Size = New System.Drawing.Size(260, 20)
		Me.lblSkill.TabIndex = 7
		Me.lblSkill.Text = "技能別学習"
		'
		'cboSkill
		'
		Me.cboSkill.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboSkill.Location = New System.Drawing.Point(232, 48)
		Me.cboSkill.Name = "cboSkill"
		Me.cboSkill.Size = New System.Drawing.Size(260, 24)
		Me.cboSkill.TabIndex = 8
		'
		'cmdSkill
		'
		Me.cmdSkill.Location = New System.Drawing.Point(232, 80)
		Me.cmdSkill.Name = "cmdSkill"
		Me.cmdSkill.Size = New System.Drawing.Size(260, 36)
		Me.cmdSkill.TabIndex = 9
		Me.cmdSkill.Text = "技能別に学習する"
		'
		'lblHistory
		'
		Me.lblHistory.BackColor = System.Drawing.Color.Transparent
		Me.lblHistory.Location = New System.Drawing.Point(232, 130)
		Me.lblHistory.Name = "lblHistory"
		Me.lblHistory.Size = New System.Drawing.Size(260, 20)
		Me.lblHistory.TabIndex = 10
		Me.lblHistory.Text = "過去の成績"
		'
		'lstHistory
		'
		Me.lstHistory.Location = New System.Drawing.Point(232, 152)
		Me.lstHistory.Name = "lstHistory"
		Me.lstHistory.Size = New System.Drawing.Size(260, 120)
		Me.lstHistory.TabIndex = 11
		'
		'cmdHistory
		'
		Me.cmdHistory.Location = New System.Drawing.Point(232, 280)
		Me.cmdHistory.Name = "cmdHistory"
		Me.cmdHistory.Size = New System.Drawing.Size(260, 36)
		Me.cmdHistory.TabIndex = 12
		Me.cmdHistory.Text = "成績を見る"
		'
		'cmdHowTo
		'
		Me.cmdHowTo.Location = New System.Drawing.Point(24, 336)
		Me.cmdHowTo.Name = "cmdHowTo"
		Me.cmdHowTo.Size = New System.Drawing.Size(180, 36)
		Me.cmdHowTo.TabIndex = 13
		Me.cmdHowTo.Text = "使い方"
		'
		'cmdExit
		'
		Me.cmdExit.Location = New System.Drawing.Point(312, 336)
		Me.cmdExit.Name = "cmdExit"
		Me.cmdExit.Size = New System.Drawing.Size(180, 36)
		Me.cmdExit.TabIndex = 14
		Me.cmdExit.Text = "終了"
		'
		'frmMenu
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackgroundImage = My.Resources.ImageMenu
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.ClientSize = New System.Drawing.Size(516, 396)
		Me.Controls.Add(Me.cmdTest1)
		Me.Controls.Add(Me.cmdTest2)
		Me.Controls.Add(Me.cmdTest3)
		Me.Controls.Add(Me.cmdTest4)
		Me.Controls.Add(Me.cmdTest5)
		Me.Controls.Add(Me.cmdRandum)
		Me.Controls.Add(Me.chkHint)
		Me.Controls.Add(Me.lblSkill)
		Me.Controls.Add(Me.cboSkill)
		Me.Controls.Add(Me.cmdSkill)
		Me.Controls.Add(Me.lblHistory)
		Me.Controls.Add(Me.lstHistory)
		Me.Controls.Add(Me.cmdHistory)
		Me.Controls.Add(Me.cmdHowTo)
		Me.Controls.Add(Me.cmdExit)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = My.Resources.IconMenu
		Me.MaximizeBox = False
		Me.Name = "frmMenu"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "MOS模擬テスト Excel2010"
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
