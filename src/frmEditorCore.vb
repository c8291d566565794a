' Declares the fields of a Windows Forms form split across partial class files: SQL Server readers
' and commands, an adapter with a command builder, a dataset, table and view, and the grid,
' binding source, navigator, combo box, query box, tree view, panels, menu and buttons. Because
' the controls are declared WithEvents, other parts of the class can attach handlers to them with
' Handles clauses.
Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices.Marshal
Imports System.Net.Mail
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Partial Public Class frmEditorCore
    Inherits System.Windows.Forms.Form

    Private myStr As String
    Private myset As DataSet
    Private myData As DataTable
    ''' <summary>
    ''' An open SqlDataReader keeps its connection to itself until it is closed, unless the
    ''' connection allows multiple active result sets.
    ''' </summary>
    Private myReader As SqlClient.SqlDataReader
    Private myreader2 As SqlClient.SqlDataReader
    Private myreader3 As SqlClient.SqlDataReader
    ''' <summary>
    ''' A DataView sorts and filters the rows of its DataTable without copying them.
    ''' </summary>
    Private myView As DataView
    Private myDataReader As SqlDataReader
    Private arrcounter As Integer
    Private myAdapter As SqlDataAdapter
    Private myCommand As SqlCommand
    Private mycommand2 As SqlCommand
    Private myCommand3 As SqlCommand
    Private newRowIndex As Integer
    Private isReversed As Boolean
    ''' <summary>
    ''' A SqlCommandBuilder builds insert, update and delete commands for its adapter from the
    ''' adapter's select command, which must return a primary key or unique column.
    ''' </summary>
    Private myBuilder As SqlCommandBuilder
    Private position As Integer

    Private WithEvents mfrmErrors As frmErrors
    Friend WithEvents bindSource As System.Windows.Forms.BindingSource
    Friend WithEvents BindingNavigatorAddNewItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorDeleteItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bindNav As System.Windows.Forms.BindingNavigator
    Friend WithEvents gridData As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbData As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Unlike the Friend controls, queryBox can be reached only from inside this class.
    ''' </summary>
    Private WithEvents queryBox As System.Windows.Forms.TextBox
    Friend WithEvents panMainTree As System.Windows.Forms.Panel
    Friend WithEvents panSecTree As System.Windows.Forms.Panel
    Friend WithEvents treeSec As System.Windows.Forms.TreeView
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClockworks As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuClockwork As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panClockworks As System.Windows.Forms.Panel
    Friend WithEvents butUpdateClock3 As System.Windows.Forms.Button
    Friend WithEvents butUpdateClock1 As System.Windows.Forms.Button
    Private switchPos As Integer
End Class
