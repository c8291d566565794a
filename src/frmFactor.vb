''' <summary>
''' A dialog that collects three multiplication factors as text, each kept to a non-negative number
''' below 1000. Filtering happens in two stages per box: KeyDown lets through only digits, Delete,
''' Backspace and a single decimal point, then KeyPress sends each digit to ExceedsLimit and drops
''' it if the resulting value would reach 1000. OK sets DialogResult and fills any blank box with
''' "1". Cancel sets DialogResult and leaves the text as typed. Both use Hide rather than Close, so
''' the form and its box values stay available after the dialog ends.
''' </summary>
Public Class frmFactor

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = Windows.Forms.DialogResult.OK
        ' A blank or all-space box becomes "1", so a blank entry is read as one rather than as an
        ' empty string.
        If Trim(txtMultiplicationFactor0.Text) = "" Then txtMultiplicationFactor0.Text = "1"
        If Trim(txtMultiplicationFactor1.Text) = "" Then txtMultiplicationFactor1.Text = "1"
        If Trim(txtMultiplicationFactor3.Text) = "" Then txtMultiplicationFactor3.Text = "1"
        Me.Hide()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Cancel does not apply the "1" defaults, so blank boxes can still be blank afterwards.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub
    
    Private Sub txtMultiplicationFactor0_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMultiplicationFactor0.KeyDown
        
        ' SuppressKeyPress stops the key before KeyPress, so only the keys passed here ever reach
        ' the limit check below.
        Select Case e.KeyCode
            Case Keys.Delete, Keys.Back
                GoTo KeyOK
            Case Keys.D0, Keys.D1, Keys.D2, Keys.D3, Keys.D4, Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9, Keys.NumPad0, Keys.NumPad1, Keys.NumPad2, Keys.NumPad3, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.NumPad8, Keys.NumPad9
                ' In this single-line If, both the suppress and the jump run only when Shift is
                ' held, because Shift with a top-row digit types a symbol instead. Without Shift,
                ' the digit passes.
                If e.Shift = True Then e.SuppressKeyPress = True : GoTo KeyOK
            Case Else
                If e.KeyCode = Keys.Decimal OrElse e.KeyCode = Keys.OemPeriod Then
                    ' This looks at the whole text, including any selected part, so a second point
                    ' is refused even when the existing point is selected and would be replaced.
                    If txtMultiplicationFactor0.Text.Contains(".") = True Then
                        e.SuppressKeyPress = True
                    End If
                Else
                    e.SuppressKeyPress = True
                End If
        End Select
KeyOK:
    End Sub
    Private Sub txtMultiplicationFactor1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMultiplicationFactor1.KeyDown
        
        ' The rules here match the first box and check only this box's own text for an existing
        ' point.
        Select Case e.KeyCode
            Case Keys.Delete, Keys.Back
                GoTo KeyOK
            Case Keys.D0, Keys.D1, Keys.D2, Keys.D3, Keys.D4, Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9, Keys.NumPad0, Keys.NumPad1, Keys.NumPad2, Keys.NumPad3, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.NumPad8, Keys.NumPad9, Keys.Back
                If e.Shift = True Then e.SuppressKeyPress = True : GoTo KeyOK
            Case Else
                If e.KeyCode = Keys.Decimal OrElse e.KeyCode = Keys.OemPeriod Then
                    If txtMultiplicationFactor1.Text.Contains(".") = True Then
                        e.SuppressKeyPress = True
                    End If
                Else
                    e.SuppressKeyPress = True
                End If
        End Select
KeyOK:
    End Sub

    Private Sub txtMultiplicationFactor3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMultiplicationFactor3.KeyDown
        
        Select Case e.KeyCode
            Case Keys.Delete, Keys.Back
                GoTo KeyOK
            Case Keys.D0, Keys.D1, Keys.D2, Keys.D3, Keys.D4, Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9, Keys.NumPad0, Keys.NumPad1, Keys.NumPad2, Keys.NumPad3, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.NumPad8, Keys.NumPad9, Keys.Back
                If e.Shift = True Then e.SuppressKeyPress = True : GoTo KeyOK
            Case Else
                If e.KeyCode = Keys.Decimal OrElse e.KeyCode = Keys.OemPeriod Then
                    If txtMultiplicationFactor3.Text.Contains(".") = True Then
                        e.SuppressKeyPress = True
                    End If
                Else
                    e.SuppressKeyPress = True
                End If
        End Select
KeyOK:
    End Sub

    Private Sub txtMultiplicationFactor0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMultiplicationFactor0.KeyPress
        ' This checks the value the text would have with the new digit typed at the caret, in
        ' place of any selected text. For example, "100" plus "0" gives 1000 and is rejected,
        ' while "99.9" plus "9" gives 99.99 and is kept. An empty box skips the check, since one
        ' digit is always below 1000.
        If Char.IsNumber(e.KeyChar) AndAlso txtMultiplicationFactor0.Text.Length > 0 Then
            If ExceedsLimit(txtMultiplicationFactor0, e.KeyChar) Then e.KeyChar = Chr(0)
        End If
    End Sub
    Private Sub txtMultiplicationFactor1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMultiplicationFactor1.KeyPress
        ' This applies the same 1000 limit as the first box. Replacing the digit with Chr(0) keeps
        ' it out of the text.
        If Char.IsNumber(e.KeyChar) AndAlso txtMultiplicationFactor1.Text.Length > 0 Then
            If ExceedsLimit(txtMultiplicationFactor1, e.KeyChar) Then e.KeyChar = Chr(0)
        End If
    End Sub
    Private Sub txtMultiplicationFactor3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMultiplicationFactor3.KeyPress
        If Char.IsNumber(e.KeyChar) AndAlso txtMultiplicationFactor3.Text.Length > 0 Then
            If ExceedsLimit(txtMultiplicationFactor3, e.KeyChar) Then e.KeyChar = Chr(0)
        End If
    End Sub

    Private Function ExceedsLimit(ByVal box As TextBox, ByVal keyChar As Char) As Boolean
        ' The method builds the text as it would look after the keystroke. For example, "500" with
        ' the first two characters selected and "9" typed becomes "0" and then "90", which is
        ' allowed.
        Dim newText As String = box.Text.Remove(box.SelectionStart, box.SelectionLength).Insert(box.SelectionStart, keyChar.ToString())
        Dim value As Single
        ' If the text cannot be parsed, for example a lone ".", the method returns False, so the
        ' key is allowed.
        Return Single.TryParse(newText, value) AndAlso value >= 1000
    End Function

End Class
