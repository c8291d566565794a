''' <summary>
''' On OK, copies the combo box text into categorySelected and the chkKeepSettings state into
''' boolCheck, then closes; callers read both public fields afterwards.
''' </summary>
Public Class frmProdSelection

    Public categorySelected As String
    Public boolCheck As Boolean

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        categorySelected = cboSelectProduct.Text
        If chkKeepSettings.Checked = True Then
            boolCheck = True
        Else
            boolCheck = False
        End If
        Me.Close()

    End Sub

End Class
