Option Strict Off
Option Explicit On
Friend Class frmSkillAnswer
	Inherits System.Windows.Forms.Form
	''表示する成績の番号
	Public HistoryIndex As Short

	''' <summary>
	''' These two arrays run in parallel: index i holds the name label and the percent label for the
	''' same skill.
	''' </summary>
	Private lblSkillArray(SkillNum - 1) As System.Windows.Forms.Label
	Private lblPercentArray(SkillNum - 1) As System.Windows.Forms.Label

	Private Sub frmSkillAnswer_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Integer

		' 技能ごとに名前と正答率のラベルを一行ずつ作る
		For i = 0 To SkillNum - 1
			lblSkillArray(i) = New System.Windows.Forms.Label
			lblSkillArray(i).BackColor = System.Drawing.Color.Transparent
			' Rows start at y = 70 and are 36 px apart, so skill 2 sits at y = 142.
			lblSkillArray(i).SetBounds(60, 70 + 36 * i, 360, 24)
			lblSkillArray(i).Text = SkillNameList(i)
			Me.Controls.Add(lblSkillArray(i))

			lblPercentArray(i) = New System.Windows.Forms.Label
			lblPercentArray(i).BackColor = System.Drawing.Color.Transparent
			lblPercentArray(i).SetBounds(430, 70 + 36 * i, 80, 24)
			lblPercentArray(i).TextAlign = System.Drawing.ContentAlignment.TopRight
			Me.Controls.Add(lblPercentArray(i))
		Next
	End Sub

	Private Sub frmSkillAnswer_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
		Dim i As Integer
		For i = 0 To SkillNum - 1
			' This runs on every activation, so changing HistoryIndex before the form is shown
			' again changes which record is displayed. Format "0" rounds, so 66.7 shows "67％".
			lblPercentArray(i).Text = Format(HistoryInfo(HistoryIndex).SkillPercent(i), "0") & "％"
		Next
	End Sub

	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		frmMenu.Visible = True
		' The form is hidden rather than closed, so its labels stay in place and Load does not
		' build them a second time.
		Me.Visible = False
	End Sub
End Class
