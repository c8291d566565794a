Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

''' <summary>
''' Routines and state shared by the whole program: the one open database connection, the
''' message window, table reads for the editor and the logon, and the flag that pauses polling.
''' </summary>
Public Module modRoutines

    ''' <summary>
    ''' Opened once at start-up (frmScada) and used by all inline SQL.
    ''' </summary>
    Public conCore As New SqlConnection

    ''' <summary>
    ''' While True the poll timer skips its work, so a form talking to a PLC owns the port.
    ''' </summary>
    Public frmLCDVisable As Boolean = False

    ''' <summary>
    ''' The user of the saved connection, offered by frmLogout.
    ''' </summary>
    Public sUID As String = ""

    ''' <summary>
    ''' The privilege of the last user checked by frmLogout; "S" unlocks the settings.
    ''' </summary>
    Public gPriviledge As String = ""

    Public Sub startMsgBox(ByVal Message As String)
        startMsgBox(Message, "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Public Sub startMsgBox(ByVal Message As String, ByVal Style As MsgBoxStyle, ByVal Title As String)
        startMsgBox(Message, Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Shows the message in its own small window without waiting for it, so polling goes on.
    ''' </summary>
    Public Sub startMsgBox(ByVal Message As String, ByVal Caption As String, ByVal Buttons As MessageBoxButtons, ByVal Icon As MessageBoxIcon)
        Dim thisMessage As New frmMessage
        thisMessage.Text = Caption
        thisMessage.Label1.Text = Message
        thisMessage.Show()
    End Sub

    ''' <summary>
    ''' Reads a query into a table named TableName through adp, whose SelectCommand is set so that
    ''' the caller can fill it again. WithKeys reads the key columns first; UpdateQuery also builds
    ''' the insert, update and delete commands.
    ''' </summary>
    Public Function getDataTable(ByVal adp As SqlDataAdapter, ByVal query As String, ByVal connection As SqlConnection, ByVal WithKeys As Boolean, ByVal UpdateQuery As Boolean, ByVal TableName As String) As DataTable
        Dim myTable As New DataTable(TableName)
        Try
            adp.SelectCommand = New SqlCommand(query, connection)
            If WithKeys Then adp.FillSchema(myTable, SchemaType.Mapped)
            If UpdateQuery Then
                Dim mySqlCb As New SqlCommandBuilder(adp)
                adp.InsertCommand = mySqlCb.GetInsertCommand()
                adp.UpdateCommand = mySqlCb.GetUpdateCommand()
                adp.DeleteCommand = mySqlCb.GetDeleteCommand()
            End If
            adp.Fill(myTable)
        Catch ex As Exception
            startMsgBox(ex.Message, "getDataTable", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return myTable
    End Function

End Module
