' A Windows Forms dialog for choosing a saved connection from a CWXConnections collection through
' cascading lists: server, then database, then logon type, then user name, then password. Each
' change reloads the lists that depend on it, moving through ReloadServers, ReloadDatabases,
' ReloadLogonType, ReloadLogins and ReloadPassword, and then sets CollectionIndex to the Index of
' the first entry that matches the current choices. The caller must assign
' thisConnectionCollection before the form loads, and Item(0) must exist before the first
' activation. Closing, OK and Cancel all hide the form rather than dispose it; only Cancel writes
' "Cancelled" into lblCancelled.
Option Strict Off
Option Explicit On

Imports System.ComponentModel.Component
Imports System.Diagnostics.FileVersionInfo
Imports System.Reflection
Public Class frmConnect
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Backing field for IsInitializing. While it is True, every change handler exits at once, so
    ''' designer property sets cannot reach thisConnectionCollection.
    ''' </summary>
    Private mIsInitializing As Boolean
    ''' <summary>
    ''' Set on the first Activated event so that later activations do not reset the logon checkbox
    ''' the user may have changed.
    ''' </summary>
    Private mLogonTypeLoaded As Boolean
    Private str_ServerName As String
    Private str_DatabaseName As String
    Private str_LogonUserName As String
    Private str_LogonPassword As String
    Private int_LogonWithNT As Integer
    ''' <summary>
    ''' Holds the Index property of the matched CWXConnection, or 0 when getCollectionIndex finds no
    ''' match. cmdRemove_Click passes it to both Item and Remove.
    ''' </summary>
    Public CollectionIndex As Short

    ''' <summary>
    ''' Must be assigned before the form is shown, because Load and Activated read it without a null
    ''' check.
    ''' </summary>
    Public thisConnectionCollection As CWXConnections

    Public Sub New()
        MyBase.New()
        ' Set before InitializeComponent because the control setup code can raise TextChanged,
        ' SelectedIndexChanged and CheckStateChanged before the collection exists.
        IsInitializing = True
        InitializeComponent()
        IsInitializing = False
    End Sub

    Public Property IsInitializing() As Boolean
        Get
            IsInitializing = mIsInitializing
        End Get
        Set(ByVal Value As Boolean)
            mIsInitializing = Value
        End Set
    End Property

    ''' <summary>
    ''' A new database name can change the logon type. ReloadLogonType therefore refreshes the
    ''' checkbox, the user list and the password before the index is recomputed.
    ''' </summary>
    Private Sub cboDataBaseName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDataBaseName.TextChanged
        If IsInitializing Then Exit Sub
        ReloadLogonType()
        getCollectionIndex()
    End Sub

    Private Sub cboDataBaseName_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDataBaseName.SelectedIndexChanged
        If IsInitializing Then Exit Sub
        ReloadLogonType()
        getCollectionIndex()
    End Sub

    ''' <summary>
    ''' Only the password depends on the user name, so this handler reloads nothing earlier in the
    ''' chain.
    ''' </summary>
    Private Sub cboLogonUserName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLogonUserName.TextChanged
        If IsInitializing Then Exit Sub
        ReloadPassword()
        getCollectionIndex()
    End Sub

    Private Sub cboLogonUserName_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLogonUserName.SelectedIndexChanged
        If IsInitializing Then Exit Sub
        ReloadPassword()
        getCollectionIndex()
    End Sub

    ''' <summary>
    ''' This handler belongs to cboInterface, the server list. A new server invalidates every later
    ''' list, so the whole chain reloads from ReloadDatabases.
    ''' </summary>
    Private Sub cboServerName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboInterface.TextChanged
        If IsInitializing Then Exit Sub
        ReloadDatabases()
        getCollectionIndex()
    End Sub

    Private Sub cboServerName_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboInterface.SelectedIndexChanged
        If IsInitializing Then Exit Sub
        ReloadDatabases()
        getCollectionIndex()
    End Sub

    ''' <summary>
    ''' Rearranges the layout around the SQL authentication group. With the box unchecked, the group
    ''' shows, the buttons sit 10 pixels below it and the form is 300 high. With the box checked,
    ''' the group hides, the buttons move up to its top and the form shrinks by the group height
    ''' plus 10. For example, a group 80 high gives a form 210 high.
    ''' </summary>
    Private Sub chbLogonWithNT_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chbLogonWithNT.CheckStateChanged
        If IsInitializing Then Exit Sub
        If chbLogonWithNT.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            frmSQLAuthentication.Visible = True
            comOK.Top = frmSQLAuthentication.Top + frmSQLAuthentication.Height + 10
            comCancel.Top = frmSQLAuthentication.Top + frmSQLAuthentication.Height + 10
            cmdRemove.Top = frmSQLAuthentication.Top + frmSQLAuthentication.Height + 10
            ' Moves focus to the user name only when that box is visible, because Focus has no
            ' effect on a hidden control.
            If Me.cboLogonUserName.Visible = True Then Me.cboLogonUserName.Focus()
            Me.Height = 300
            Me.PictureBox1.Height = Me.Height - 10
        End If
        If chbLogonWithNT.CheckState = System.Windows.Forms.CheckState.Checked Then
            frmSQLAuthentication.Visible = False
            comOK.Top = frmSQLAuthentication.Top
            comCancel.Top = frmSQLAuthentication.Top
            cmdRemove.Top = frmSQLAuthentication.Top
            Me.Height = 300 - (frmSQLAuthentication.Height + 10)
            Me.PictureBox1.Height = Me.Height - 10
        End If
        ' The password match depends on the check state, so the logins and the password reload
        ' after every toggle.
        Call ReloadLogins()
        Call getCollectionIndex()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then removes the entry at CollectionIndex and rebuilds every list
    ''' from the entries that remain.
    ''' </summary>
    Private Sub cmdRemove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove.Click
        Dim resul As MsgBoxResult
        Dim thisConnection As CWXConnection = Me.thisConnectionCollection.Item(CollectionIndex)
        With thisConnection
            resul = MsgBox("Remove Connection: " & .NetworkServer & "," & .Database & "," & .Logon & "," & .UserID, Microsoft.VisualBasic.MsgBoxStyle.YesNo + Microsoft.VisualBasic.MsgBoxStyle.Question, "")
            If resul = MsgBoxResult.Yes Then
                Me.thisConnectionCollection.Remove(CollectionIndex)
                Call ReloadServers()
                Call getCollectionIndex()
            End If
        End With
        thisConnection = Nothing
    End Sub

    Private Sub comCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comCancel.Click
        lblCancelled.Text = "Cancelled"
        Me.Hide()
    End Sub

    Private Sub comOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comOK.Click

        ' Any runtime error while hiding is shown in a message box titled with the product name
        ' from the executing assembly's file version info. The form is still hidden afterwards.
        On Error GoTo LocalError
        Me.Hide()
        Exit Sub
LocalError:
        MsgBox(Err.Description, vbCritical + vbOKOnly, GetVersionInfo(Assembly.GetExecutingAssembly.Location).ProductName)
        Me.Hide()
        Err.Clear()

    End Sub

    Private Sub frmConnect_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' Item(0) must exist when the form is activated. The first activation sets the checkbox from
        ' that first entry and runs the CheckStateChanged layout.
        If mLogonTypeLoaded Then Exit Sub
        mLogonTypeLoaded = True
        ' Only the first entry decides the initial logon type. Setting CheckState fires the
        ' CheckStateChanged handler, which lays out the form.
        If Me.thisConnectionCollection.Item(0).Logon = "NT" Then
            chbLogonWithNT.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chbLogonWithNT.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
    End Sub

    Private Sub frmConnect_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' IsInitializing is already False here, so setting the combo text inside the Reload
        ' methods also fires their change handlers.
        Call ReloadServers()
        Call getCollectionIndex()
    End Sub

    Private Sub txtLogonPassword_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogonPassword.Enter
        txtLogonPassword.SelectionStart = 0
        txtLogonPassword.SelectionLength = Len(txtLogonPassword.Text)
    End Sub

    ''' <summary>
    ''' Copies the current user name to the clipboard on entry, then selects all of its text so
    ''' typing replaces it.
    ''' </summary>
    Private Sub cboLogonUserName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLogonUserName.Enter
        Dim SourceData As DataObject
        SourceData = New DataObject
        SourceData.SetData(System.Windows.Forms.DataFormats.Text, cboLogonUserName.Text)
        Clipboard.SetDataObject(SourceData)
        cboLogonUserName.SelectionStart = 0
        cboLogonUserName.SelectionLength = Len(cboLogonUserName.Text)
    End Sub

    ''' <summary>
    ''' Does the same for the server list: it copies the text to the clipboard and selects all of
    ''' it.
    ''' </summary>
    Private Sub cboServerName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboInterface.Enter
        Dim SourceData As DataObject
        SourceData = New DataObject
        SourceData.SetData(System.Windows.Forms.DataFormats.Text, cboInterface.Text)
        Clipboard.SetDataObject(SourceData)
        cboInterface.SelectionStart = 0
        cboInterface.SelectionLength = Len(cboInterface.Text)
    End Sub

    ''' <summary>
    ''' Fills the server list with each distinct NetworkServer in collection order, then selects the
    ''' first one.
    ''' </summary>
    Private Sub ReloadServers()
        'Removing all the items
        cboInterface.Items.Clear()

        Dim thisConnection As CWXConnection
        For Each thisConnection In Me.thisConnectionCollection
            If Not cboInterface.Items.Contains(thisConnection.NetworkServer) Then cboInterface.Items.Add(thisConnection.NetworkServer)
        Next

        'Changing the selection
        If cboInterface.Items.Count > 0 Then cboInterface.Text = cboInterface.Items.Item(0)

        'Changing the logon name
        Call ReloadDatabases()
    End Sub

    ''' <summary>
    ''' Lists each distinct Database among the entries whose NetworkServer equals the selected
    ''' server. The list stays empty when no entry matches.
    ''' </summary>
    Private Sub ReloadDatabases()
        'Removing all the items
        cboDataBaseName.Items.Clear()

        Dim thisConnection As CWXConnection
        For Each thisConnection In Me.thisConnectionCollection
            If cboInterface.Text = thisConnection.NetworkServer Then
                If Not cboDataBaseName.Items.Contains(thisConnection.Database) Then
                    cboDataBaseName.Items.Add(thisConnection.Database)
                End If
            End If
        Next

        'Changing the selection
        If cboDataBaseName.Items.Count > 0 Then cboDataBaseName.Text = cboDataBaseName.Items.Item(0)

        'Changing the logon name
        Call ReloadLogonType()

    End Sub

    Private Sub ReloadLogonType()
        Dim thisConnection As New CWXConnection
        ' The loop never exits early, so the last entry matching the server and database sets the
        ' checkbox. If an NT entry is followed by a SQL entry, the box ends up unchecked. With no
        ' match, the box keeps its state.
        For Each thisConnection In Me.thisConnectionCollection
            With thisConnection
                If cboInterface.Text = .NetworkServer And _
                   cboDataBaseName.Text = .Database Then
                    If thisConnection.Logon = "NT" Then
                        chbLogonWithNT.CheckState = Windows.Forms.CheckState.Checked
                    Else
                        chbLogonWithNT.CheckState = Windows.Forms.CheckState.Unchecked
                    End If
                End If
            End With
        Next

        Call ReloadLogins()

    End Sub

    ''' <summary>
    ''' Lists the distinct UserID values for the selected server and database, whatever their logon
    ''' type, and selects the first one.
    ''' </summary>
    Private Sub ReloadLogins()
        Dim thisConnection As CWXConnection
        'Removing all the items
        cboLogonUserName.Items.Clear()

        For Each thisConnection In Me.thisConnectionCollection
            If cboInterface.Text = thisConnection.NetworkServer And _
            cboDataBaseName.Text = thisConnection.Database Then
                If Not cboLogonUserName.Items.Contains(thisConnection.UserID) Then
                    cboLogonUserName.Items.Add(thisConnection.UserID)
                End If
            End If
        Next thisConnection
        If cboLogonUserName.Items.Count > 0 Then
            cboLogonUserName.Text = cboLogonUserName.Items.Item(0)
        End If
        Call ReloadPassword()

    End Sub

    ''' <summary>
    ''' Clears the password first, so no match leaves it blank. The last matching entry wins. A
    ''' Logon value other than "NT" or "SQL" never matches.
    ''' </summary>
    Private Sub ReloadPassword()
        Dim thisConnection As CWXConnection
        txtLogonPassword.Text = ""
        For Each thisConnection In Me.thisConnectionCollection
            If cboInterface.Text = thisConnection.NetworkServer And _
               cboDataBaseName.Text = thisConnection.Database And _
               ((thisConnection.Logon = "NT" And chbLogonWithNT.CheckState = Windows.Forms.CheckState.Checked) Or _
                (thisConnection.Logon = "SQL" And chbLogonWithNT.CheckState = Windows.Forms.CheckState.Unchecked)) And _
                (cboLogonUserName.Text = thisConnection.UserID) Then
                txtLogonPassword.Text = thisConnection.Password
            End If
        Next thisConnection
    End Sub

    ''' <summary>
    ''' Finds the first match and stops. For NT entries the user name is not compared, unlike in
    ''' ReloadPassword. For example, with the box checked, an NT entry whose server and database
    ''' match is chosen whatever user name is typed.
    ''' </summary>
    Private Sub getCollectionIndex()
        Dim thisConnection As CWXConnection
        CollectionIndex = 0
        For Each thisConnection In Me.thisConnectionCollection
            If cboInterface.Text = thisConnection.NetworkServer And _
               cboDataBaseName.Text = thisConnection.Database And _
               ((thisConnection.Logon = "NT" And chbLogonWithNT.CheckState = Windows.Forms.CheckState.Checked) Or _
                (thisConnection.Logon = "SQL" And chbLogonWithNT.CheckState = Windows.Forms.CheckState.Unchecked And _
                cboLogonUserName.Text = thisConnection.UserID)) Then
                CollectionIndex = thisConnection.Index
                Exit For
            End If
        Next thisConnection
    End Sub

    Private Sub txtLogonPassword_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLogonPassword.Validating
        ' Saves the incoming Cancel flag and restores it after the recompute, so validation never
        ' blocks leaving the password box.
        Dim Cancel As Boolean = eventArgs.Cancel
        Call getCollectionIndex()
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Cancelling the close keeps the form alive, so the caller can still read CollectionIndex and
    ''' the control values after the user dismisses it.
    ''' </summary>
    Private Sub frmConnect_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Refresh()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub frmConnect_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    End Sub
End Class
