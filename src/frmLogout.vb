''' <summary>
''' Asks for a user ID and password, with the ID prefilled from sUID on load, and closes with OK
''' only when CheckLogon accepts them. CheckLogon reads the Priviledges row for the ID through
''' getDataTable on conCore. It compares the password with the NTUserGroup column, requires
''' Priviledge "S", and on success stores that value in gPriviledge. A failed check shows a message
''' and closes with Cancel, as the Cancel button does, so callers learn the outcome from
''' DialogResult.
''' </summary>
Public Class frmLogout

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If CheckLogon(txtUserName.Text, txtPassword.Text) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK 'Valid
        Else
            MsgBox("Password wrong!", MsgBoxStyle.Information, Me.Text)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()
    End Sub

    Public Function CheckLogon(ByVal strID As String, ByVal strPW As String) As Boolean
        Dim objAdapter As New SqlClient.SqlDataAdapter()
        Dim strQuest As String
        Dim dtValue As DataTable

        CheckLogon = False

        ' Single quotes in the ID are doubled so the value stays one string literal; O'Neil
        ' becomes 'O''Neil'.
        strQuest = "SELECT Priviledge, NTUserGroup FROM [Priviledges] WHERE [PersonID] = '" & Replace(strID, "'", "''") & "'"
        dtValue = getDataTable(objAdapter, strQuest, conCore, False, False, "Priviledges")

        With dtValue
            ' An unknown ID returns no rows and leaves the result False; with several rows only
            ' the first is checked.
            If .Rows.Count > 0 Then
                ' A user with no password stored (NULL) is never let in, not even with an empty one.
                If Not IsDBNull(.Rows(0).Item("NTUserGroup")) AndAlso strPW = .Rows(0).Item("NTUserGroup") And .Rows(0).Item("Priviledge") = "S" Then
                    gPriviledge = .Rows(0).Item("Priviledge")
                    CheckLogon = True
                End If
            End If
        End With
        dtValue.Dispose()

    End Function

    Private Sub frmLogout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The user name starts as sUID but stays editable before OK.
        txtUserName.Text = sUID
    End Sub
End Class
