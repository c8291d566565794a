''' <summary>
''' Form class whose only code is an empty Form1_Load handler.
''' </summary>
Public Class frmMail

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
