''' <summary>
''' Wraps a WinForms TextBox for numeric entry: typing is limited to digits and control keys, the Up
''' and Down arrows step the value, and leaving the box with empty or non-numeric text raises
''' ValidateError. Key and focus events are passed on to the owner, whose handlers may change the
''' ByRef arguments. The TextBox field must be assigned before any of this runs.
''' </summary>
Friend Class CTextBoxN
    Public WithEvents TextBox As System.Windows.Forms.TextBox

    Event ValidateError(ByRef Cancel As Boolean)
    Event TextBoxKeyDown(ByRef KeyCode As Short, ByRef Shift As Short)
    Event TextBoxLostFocus()

    Private Sub TextBox_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox.Enter
        ' Selecting all the text on entry lets the first keystroke replace the old value.
        With TextBox
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub

    Private Sub TextBox_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TextBox.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Dividing by &H10000 moves the modifier bits down, so Shift is 1, Ctrl 2 and Alt 4, added
        ' together when combined.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' When the text is not a number the arithmetic fails, the error is skipped and the text
        ' stays as it was.
        On Error Resume Next
        Select Case KeyCode
            Case Keys.Up
                TextBox.Text = TextBox.Text + 1
            Case Keys.Down
                ' Down stops at zero: "1" becomes "0", but "0" stays.
                If TextBox.Text > 0 Then TextBox.Text = TextBox.Text - 1
        End Select

        RaiseEvent TextBoxKeyDown(KeyCode, Shift)
    End Sub

    Private Sub TextBox_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TextBox.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Control characters such as Backspace and the digits 0 to 9 pass; anything else,
        ' including a minus sign or a decimal point, is blocked by setting it to 0 and marking it
        ' handled.
        Select Case KeyAscii
            Case Is < 32
            Case 48 To 57
            Case Else
                KeyAscii = 0
        End Select
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub TextBox_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox.Leave
        RaiseEvent TextBoxLostFocus()
    End Sub
    Private Sub TextBox_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextBox.Validating
        ' Cancel is passed ByRef, so a ValidateError handler can set it to True to keep focus in
        ' the box; the value is copied back afterwards.
        Dim Cancel As Boolean = eventArgs.Cancel
        If TextBox.Text = vbNullString Then
            RaiseEvent ValidateError(Cancel)
        ElseIf Not IsNumeric(TextBox.Text) Then
            RaiseEvent ValidateError(Cancel)
        End If
        eventArgs.Cancel = Cancel
    End Sub
End Class
