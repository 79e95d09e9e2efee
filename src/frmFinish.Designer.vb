<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmFinish
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdPrintOut As System.Windows.Forms.Button
	Public WithEvents cmdSend As System.Windows.Forms.Button
	Public WithEvents cmdScore As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents lblComment2 As System.Windows.Forms.Label
	Public WithEvents lblComment1 As System.Windows.Forms.Label
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFinish))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdPrintOut = New System.Windows.Forms.Button
        Me.cmdSend = New System.Windows.Forms.Button
        Me.cmdScore = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lblComment2 = New System.Windows.Forms.Label
        Me.lblComment1 = New System.Windows.Forms.Label
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me.ButtonImage = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonImageOver = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdPrintOut
        '
        Me.cmdPrintOut.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrintOut.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrintOut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrintOut.Location = New System.Drawing.Point(15, 140)
        Me.cmdPrintOut.Name = "cmdPrintOut"
        Me.cmdPrintOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrintOut.Size = New System.Drawing.Size(123, 25)
        Me.cmdPrintOut.TabIndex = 3
        Me.cmdPrintOut.Text = "結果レポートの印刷"
        Me.cmdPrintOut.UseVisualStyleBackColor = False
        Me.cmdPrintOut.Visible = False
        '
        'cmdSend
        '
        Me.cmdSend.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSend.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSend.Location = New System.Drawing.Point(12, 104)
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSend.Size = New System.Drawing.Size(115, 25)
        Me.cmdSend.TabIndex = 2
        Me.cmdSend.Text = "結果の送信方法"
        Me.cmdSend.UseVisualStyleBackColor = False
        Me.cmdSend.Visible = False
        '
        'cmdScore
        '
        Me.cmdScore.BackColor = System.Drawing.SystemColors.Control
        Me.cmdScore.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdScore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdScore.Image = CType(resources.GetObject("cmdScore.Image"), System.Drawing.Image)
        Me.cmdScore.Location = New System.Drawing.Point(376, 120)
        Me.cmdScore.Name = "cmdScore"
        Me.cmdScore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdScore.Size = New System.Drawing.Size(151, 36)
        Me.cmdScore.TabIndex = 1
        Me.cmdScore.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(195, 120)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(151, 36)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.UseVisualStyleBackColor = False
        Me.cmdCancel.Visible = False
        '
        'lblComment2
        '
        Me.lblComment2.BackColor = System.Drawing.Color.White
        Me.lblComment2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblComment2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblComment2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComment2.Location = New System.Drawing.Point(144, 128)
        Me.lblComment2.Name = "lblComment2"
        Me.lblComment2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblComment2.Size = New System.Drawing.Size(297, 25)
        Me.lblComment2.TabIndex = 5
        Me.lblComment2.Text = "あなたの正答率は ７５％ です。"
        Me.lblComment2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblComment2.Visible = False
        '
        'lblComment1
        '
        Me.lblComment1.BackColor = System.Drawing.Color.White
        Me.lblComment1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblComment1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblComment1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComment1.Location = New System.Drawing.Point(144, 104)
        Me.lblComment1.Name = "lblComment1"
        Me.lblComment1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblComment1.Size = New System.Drawing.Size(297, 25)
        Me.lblComment1.TabIndex = 4
        Me.lblComment1.Text = "○○問中○○問が正解でした。"
        Me.lblComment1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblComment1.Visible = False
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(0, 0)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(547, 175)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image1.TabIndex = 6
        Me.Image1.TabStop = False
        '
        'ButtonImage
        '
        Me.ButtonImage.ImageStream = CType(resources.GetObject("ButtonImage.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ButtonImage.TransparentColor = System.Drawing.Color.Transparent
        Me.ButtonImage.Images.SetKeyName(0, "btn_採点する.bmp")
        Me.ButtonImage.Images.SetKeyName(1, "09_btnメインメニュー.bmp")
        Me.ButtonImage.Images.SetKeyName(2, "btn_次へ.bmp")
        Me.ButtonImage.Images.SetKeyName(3, "btn_キャンセル.bmp")
        '
        'ButtonImageOver
        '
        Me.ButtonImageOver.ImageStream = CType(resources.GetObject("ButtonImageOver.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ButtonImageOver.TransparentColor = System.Drawing.Color.Transparent
        Me.ButtonImageOver.Images.SetKeyName(0, "btn_採点する_over.bmp")
        Me.ButtonImageOver.Images.SetKeyName(1, "09_btnメインメニュー_over.bmp")
        Me.ButtonImageOver.Images.SetKeyName(2, "btn_次へ_over.bmp")
        Me.ButtonImageOver.Images.SetKeyName(3, "btn_キャンセル_over.bmp")
        '
        'frmFinish
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(548, 176)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdPrintOut)
        Me.Controls.Add(Me.cmdSend)
        Me.Controls.Add(Me.cmdScore)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.lblComment2)
        Me.Controls.Add(Me.lblComment1)
        Me.Controls.Add(Me.Image1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFinish"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "試験終了"
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonImage As System.Windows.Forms.ImageList
    Friend WithEvents ButtonImageOver As System.Windows.Forms.ImageList
#End Region 
End Class
