' Form class whose only routine is an empty label click handler.
Option Explicit On
Public Class frmMessage
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
