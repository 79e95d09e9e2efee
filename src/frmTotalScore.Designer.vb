<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTotalScore
#Region "Windows フォーム デザイナで生成されたコード "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'このコールは Windows フォーム デザイナで必要です。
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
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdPrint As System.Windows.Forms.Button
    Public WithEvents textDispBox As System.Windows.Forms.TextBox
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents lblAnalysis As System.Windows.Forms.Label
    Public WithEvents imgScoreBar As System.Windows.Forms.PictureBox
    Public WithEvents lblTotalScore As System.Windows.Forms.Label
    Public WithEvents lblHantei As System.Windows.Forms.Label
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgUncorrect_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgCorrect_0 As System.Windows.Forms.PictureBox
    Public WithEvents imgCorrect As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgUncorrect As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTotalScore))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.textDispBox = New System.Windows.Forms.TextBox
        Me.cmdClose = New System.Windows.Forms.Button
        Me.lblAnalysis = New System.Windows.Forms.Label
        Me.imgScoreBar = New System.Windows.Forms.PictureBox
        Me.lblTotalScore = New System.Windows.Forms.Label
        Me.lblHantei = New System.Windows.Forms.Label
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me._imgUncorrect_0 = New System.Windows.Forms.PictureBox
        Me._imgCorrect_0 = New System.Windows.Forms.PictureBox
        Me.imgCorrect = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(components)
        Me.imgUncorrect = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(components)
        Me.RetryButton = New System.Windows.Forms.Button
        Me.cmdStandardAnswer = New System.Windows.Forms.Button
        Me.bmpCheckYes = New System.Windows.Forms.PictureBox
        Me.bmpCheckNo = New System.Windows.Forms.PictureBox
        Me.ButtonImageOver = New System.Windows.Forms.ImageList(components)
        Me.cmdMovie = New System.Windows.Forms.Button
        CType(Me.imgScoreBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgUncorrect_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgCorrect_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCorrect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgUncorrect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bmpCheckYes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bmpCheckNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.BackgroundImage = CType(resources.GetObject("cmdPrint.BackgroundImage"), System.Drawing.Image)
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
        Me.cmdPrint.Location = New System.Drawing.Point(460, 655)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(151, 36)
        Me.cmdPrint.TabIndex = 25
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'textDispBox
        '
        Me.textDispBox.AcceptsReturn = True
        Me.textDispBox.BackColor = System.Drawing.SystemColors.Window
        Me.textDispBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textDispBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.textDispBox.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.textDispBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.textDispBox.Location = New System.Drawing.Point(29, 560)
        Me.textDispBox.MaxLength = 0
        Me.textDispBox.Multiline = True
        Me.textDispBox.Name = "textDispBox"
        Me.textDispBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.textDispBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.textDispBox.Size = New System.Drawing.Size(754, 80)
        Me.textDispBox.TabIndex = 24
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.BackgroundImage = CType(resources.GetObject("cmdClose.BackgroundImage"), System.Drawing.Image)
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
        Me.cmdClose.Location = New System.Drawing.Point(632, 655)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(151, 36)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'lblAnalysis
        '
        Me.lblAnalysis.BackColor = System.Drawing.Color.Transparent
        Me.lblAnalysis.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAnalysis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAnalysis.Image = CType(resources.GetObject("lblAnalysis.Image"), System.Drawing.Image)
        Me.lblAnalysis.Location = New System.Drawing.Point(128, 6)
        Me.lblAnalysis.Name = "lblAnalysis"
        Me.lblAnalysis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAnalysis.Size = New System.Drawing.Size(89, 17)
        Me.lblAnalysis.TabIndex = 23
        '
        'imgScoreBar
        '
        Me.imgScoreBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgScoreBar.Image = CType(resources.GetObject("imgScoreBar.Image"), System.Drawing.Image)
        Me.imgScoreBar.Location = New System.Drawing.Point(132, 215)
        Me.imgScoreBar.Name = "imgScoreBar"
        Me.imgScoreBar.Size = New System.Drawing.Size(613, 23)
        Me.imgScoreBar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgScoreBar.TabIndex = 26
        Me.imgScoreBar.TabStop = False
        '
        'lblTotalScore
        '
        Me.lblTotalScore.BackColor = System.Drawing.Color.PaleTurquoise
        Me.lblTotalScore.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalScore.Font = New System.Drawing.Font("ＭＳ ゴシック", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTotalScore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalScore.Location = New System.Drawing.Point(20, 211)
        Me.lblTotalScore.Name = "lblTotalScore"
        Me.lblTotalScore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalScore.Size = New System.Drawing.Size(96, 32)
        Me.lblTotalScore.TabIndex = 2
        Me.lblTotalScore.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHantei
        '
        Me.lblHantei.BackColor = System.Drawing.Color.Transparent
        Me.lblHantei.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHantei.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHantei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHantei.Location = New System.Drawing.Point(130, 82)
        Me.lblHantei.Name = "lblHantei"
        Me.lblHantei.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHantei.Size = New System.Drawing.Size(481, 19)
        Me.lblHantei.TabIndex = 1
        '
        'Image1
        '
        Me.Image1.BackgroundImage = CType(resources.GetObject("Image1.BackgroundImage"), System.Drawing.Image)
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(0, 0)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(804, 661)
        Me.Image1.TabIndex = 27
        Me.Image1.TabStop = False
        '
        '_imgUncorrect_0
        '
        Me._imgUncorrect_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgUncorrect_0.Image = CType(resources.GetObject("_imgUncorrect_0.Image"), System.Drawing.Image)
        Me.imgUncorrect.SetIndex(Me._imgUncorrect_0, CType(0, Short))
        Me._imgUncorrect_0.Location = New System.Drawing.Point(576, 302)
        Me._imgUncorrect_0.Name = "_imgUncorrect_0"
        Me._imgUncorrect_0.Size = New System.Drawing.Size(18, 18)
        Me._imgUncorrect_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgUncorrect_0.TabIndex = 28
        Me._imgUncorrect_0.TabStop = False
        Me._imgUncorrect_0.Visible = False
        '
        '_imgCorrect_0
        '
        Me._imgCorrect_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgCorrect_0.Image = CType(resources.GetObject("_imgCorrect_0.Image"), System.Drawing.Image)
        Me.imgCorrect.SetIndex(Me._imgCorrect_0, CType(0, Short))
        Me._imgCorrect_0.Location = New System.Drawing.Point(482, 302)
        Me._imgCorrect_0.Name = "_imgCorrect_0"
        Me._imgCorrect_0.Size = New System.Drawing.Size(18, 18)
        Me._imgCorrect_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgCorrect_0.TabIndex = 29
        Me._imgCorrect_0.TabStop = False
        Me._imgCorrect_0.Visible = False
        '
        'RetryButton
        '
        Me.RetryButton.BackColor = System.Drawing.SystemColors.Control
        Me.RetryButton.BackgroundImage = CType(resources.GetObject("RetryButton.BackgroundImage"), System.Drawing.Image)
        Me.RetryButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.RetryButton.FlatAppearance.BorderSize = 0
        Me.RetryButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RetryButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RetryButton.Image = CType(resources.GetObject("RetryButton.Image"), System.Drawing.Image)
        Me.RetryButton.Location = New System.Drawing.Point(189, 512)
        Me.RetryButton.Name = "RetryButton"
        Me.RetryButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RetryButton.Size = New System.Drawing.Size(151, 36)
        Me.RetryButton.TabIndex = 30
        Me.RetryButton.UseVisualStyleBackColor = False
        '
        'cmdStandardAnswer
        '
        Me.cmdStandardAnswer.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStandardAnswer.BackgroundImage = CType(resources.GetObject("cmdStandardAnswer.BackgroundImage"), System.Drawing.Image)
        Me.cmdStandardAnswer.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStandardAnswer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStandardAnswer.Image = CType(resources.GetObject("cmdStandardAnswer.Image"), System.Drawing.Image)
        Me.cmdStandardAnswer.Location = New System.Drawing.Point(288, 655)
        Me.cmdStandardAnswer.Name = "cmdStandardAnswer"
        Me.cmdStandardAnswer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStandardAnswer.Size = New System.Drawing.Size(151, 36)
        Me.cmdStandardAnswer.TabIndex = 31
        Me.cmdStandardAnswer.UseVisualStyleBackColor = False
        '
        'bmpCheckYes
        '
        Me.bmpCheckYes.Image = CType(resources.GetObject("bmpCheckYes.Image"), System.Drawing.Image)
        Me.bmpCheckYes.Location = New System.Drawing.Point(5, 680)
        Me.bmpCheckYes.Name = "bmpCheckYes"
        Me.bmpCheckYes.Size = New System.Drawing.Size(18, 23)
        Me.bmpCheckYes.TabIndex = 32
        Me.bmpCheckYes.TabStop = False
        Me.bmpCheckYes.Visible = False
        '
        'bmpCheckNo
        '
        Me.bmpCheckNo.Image = CType(resources.GetObject("bmpCheckNo.Image"), System.Drawing.Image)
        Me.bmpCheckNo.Location = New System.Drawing.Point(29, 680)
        Me.bmpCheckNo.Name = "bmpCheckNo"
        Me.bmpCheckNo.Size = New System.Drawing.Size(18, 23)
        Me.bmpCheckNo.TabIndex = 33
        Me.bmpCheckNo.TabStop = False
        Me.bmpCheckNo.Visible = False
        '
        'ButtonImageOver
        '
        Me.ButtonImageOver.ImageStream = CType(resources.GetObject("ButtonImageOver.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ButtonImageOver.TransparentColor = System.Drawing.Color.Transparent
        Me.ButtonImageOver.Images.SetKeyName(0, "10_btnメインメニュー_over.bmp")
        Me.ButtonImageOver.Images.SetKeyName(1, "09_btn成績_over.bmp")
        Me.ButtonImageOver.Images.SetKeyName(2, "09_解答_over.bmp")
        Me.ButtonImageOver.Images.SetKeyName(3, "09_btn再挑戦_over.bmp")
        Me.ButtonImageOver.Images.SetKeyName(4, "09_動画解答_over.bmp")
        '
        'cmdMovie
        '
        Me.cmdMovie.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMovie.BackgroundImage = CType(resources.GetObject("cmdMovie.BackgroundImage"), System.Drawing.Image)
        Me.cmdMovie.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMovie.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMovie.Image = CType(resources.GetObject("cmdMovie.Image"), System.Drawing.Image)
        Me.cmdMovie.Location = New System.Drawing.Point(116, 655)
        Me.cmdMovie.Name = "cmdMovie"
        Me.cmdMovie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMovie.Size = New System.Drawing.Size(151, 36)
        Me.cmdMovie.TabIndex = 34
        Me.cmdMovie.UseVisualStyleBackColor = False
        '
        'frmTotalScore
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(806, 705)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdMovie)
        Me.Controls.Add(Me.bmpCheckNo)
        Me.Controls.Add(Me.bmpCheckYes)
        Me.Controls.Add(Me.cmdStandardAnswer)
        Me.Controls.Add(Me.RetryButton)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.textDispBox)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblAnalysis)
        Me.Controls.Add(Me.imgScoreBar)
        Me.Controls.Add(Me.lblTotalScore)
        Me.Controls.Add(Me.lblHantei)
        Me.Controls.Add(Me._imgUncorrect_0)
        Me.Controls.Add(Me._imgCorrect_0)
        Me.Controls.Add(Me.Image1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTotalScore"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "結果レポート"
        CType(Me.imgScoreBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgUncorrect_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgCorrect_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCorrect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgUncorrect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bmpCheckYes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bmpCheckNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents RetryButton As System.Windows.Forms.Button
    Public WithEvents cmdStandardAnswer As System.Windows.Forms.Button
    Friend WithEvents bmpCheckYes As System.Windows.Forms.PictureBox
    Public WithEvents imgCheckYes As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Friend WithEvents bmpCheckNo As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonImageOver As System.Windows.Forms.ImageList
    Public WithEvents cmdMovie As System.Windows.Forms.Button
#End Region
End Class
