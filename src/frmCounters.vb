' Dialog returning OK or Cancel, with helpers converting between "ON"/"OFF" text and the integers
' 1/0.
Option Explicit On 
Option Strict On
Public Class frmCounters

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Hiding instead of closing keeps the instance, so its values stay readable afterwards.
        Me.DialogResult = DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Only the exact string "OFF" gives 0, and any other text gives 1.
    ''' </summary>
    Public Function GetOnOffValue(ByVal thisString As String) As Integer
        Select Case thisString
            Case "OFF"
                Return 0
            Case Else
                Return 1
        End Select
    End Function
    ''' <summary>
    ''' Any non-zero value, such as 5, reads as "ON".
    ''' </summary>
    Public Function GetOnOffString(ByVal thisValue As Integer) As String
        Select Case thisValue
            Case 0
                Return "OFF"
            Case Else
                Return "ON"
        End Select
    End Function
End Class
