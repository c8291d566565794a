''' <summary>
''' Demo form holding a Machine whose ShiftDemo and StopDemo flags are set by two checkboxes, plus a
''' public frmScada reference.
''' </summary>
Public Class frmDemo
    Public mfrmScada As frmScada
    Public thisMachine As New Machine

    Private Sub Close_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close_Button.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unchecking never clears the flag, so it stays True once set; the stoppage checkbox behaves
    ''' the same.
    ''' </summary>
    Private Sub ChkShiftLED_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkShiftLED.CheckedChanged
        If ChkShiftLED.Checked Then
            Me.thisMachine.ShiftDemo = True
        End If
    End Sub

    Private Sub ChkStoppageLED_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkStoppageLED.CheckedChanged
        If ChkStoppageLED.Checked Then
            Me.thisMachine.StopDemo = True
        End If
    End Sub
End Class
