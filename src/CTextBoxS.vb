''' <summary>
''' Wraps a WinForms TextBox for free text. It selects all the text on entry and refuses a typed
''' character once MaxLength would be exceeded. Each key goes to the owner through TextBoxKeyPress,
''' and ValidateError is raised when the box is left empty.
''' </summary>
Friend Class CTextBoxS
    Public WithEvents TextBox As System.Windows.Forms.TextBox

    Event ValidateError(ByRef Cancel As Boolean)
    Event TextBoxLostFocus()
    Event TextBoxKeyPress(ByRef KeyAscii As Short)

    Private Sub TextBox_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox.Enter
        With TextBox
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub
    Private Sub TextBox_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TextBox.KeyPress
        Dim NewSelectionStart As Short
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Select Case KeyAscii
            Case Is < 32
            Case Else
                ' A negative character code counts as one extra character of length.
                If KeyAscii < 0 Then NewSelectionStart = 1
                ' This is the length after the selection is replaced; for example, with MaxLength
                ' 10 and 10 characters of which 3 are selected, the result is 7, so the key is
                ' accepted.
                If Len(TextBox.Text) - TextBox.SelectionLength + NewSelectionStart >= TextBox.MaxLength Then KeyAscii = 0
        End Select

        ' The handler gets KeyAscii ByRef and may replace it, or set it to 0 to reject the key,
        ' even after the length check.
        RaiseEvent TextBoxKeyPress(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub TextBox_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox.Leave
        RaiseEvent TextBoxLostFocus()
    End Sub
    Private Sub TextBox_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextBox.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' Only empty text is an error here; the content itself is not checked.
        If TextBox.Text = vbNullString Then
            RaiseEvent ValidateError(Cancel)
        End If
        eventArgs.Cancel = Cancel
    End Sub
End Class
