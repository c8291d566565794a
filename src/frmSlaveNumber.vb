''' <summary>
''' Dialog whose OK and Cancel buttons record the choice in DialogResult and hide the form, which
''' leaves the instance undisposed. It also maps between "Yes"/"No" text and 0/1 codes.
''' </summary>
Public Class frmSlaveNumber


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub


    Public Function GetYesNoValue(ByVal thisString As String) As Integer
        Select Case thisString
            Case "Yes"
                Return 0
            ' Only an exact, case-sensitive "Yes" gives 0, so "yes" or Nothing give 1.
            Case Else
                Return 1
        End Select

    End Function

    Public Function GetYesNoString(ByVal thisValue As Integer) As String
        Select Case thisValue
            Case 0
                Return "Yes"
            ' Every nonzero value gives "No", so 5 becomes "No" and then 1.
            Case Else
                Return "No"
        End Select

    End Function


End Class
