Partial Class frmEditorCore
    Inherits System.Windows.Forms.Form

    Private conCoreEditor As New System.Data.SqlClient.SqlConnection
    Private arrAdapter(5, 2) As Object
    Private rowadded As Boolean = False
    Private rowremoved As Boolean = False
    Private colExecute As New Microsoft.VisualBasic.Collection

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents butCloseClock As System.Windows.Forms.Button
    Friend WithEvents butUpdateClock2 As System.Windows.Forms.Button
    Friend WithEvents butView As System.Windows.Forms.Button
    Friend WithEvents cmbSelect As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMachine As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbChoose As System.Windows.Forms.ComboBox
    Friend WithEvents lblChoose As System.Windows.Forms.Label
    Friend WithEvents cmbSorter As System.Windows.Forms.ComboBox
    Friend WithEvents lblSorter As System.Windows.Forms.Label
    Friend WithEvents datEditor As MibeZo.datMainCore
    Friend WithEvents AdpCategory As MibeZo.datMainCoreTableAdapters.adpCategory
    Friend WithEvents AdpDelayCode As MibeZo.datMainCoreTableAdapters.adpDelayCode
    Friend WithEvents AdpErrors As MibeZo.datMainCoreTableAdapters.adpErrors
    Friend WithEvents AdpGroupItem As MibeZo.datMainCoreTableAdapters.adpGroupItem
    Friend WithEvents AdpGroupMachine As MibeZo.datMainCoreTableAdapters.adpGroupMachine
    Friend WithEvents AdpInterfaceAdmin As MibeZo.datMainCoreTableAdapters.adpInterfaceAdmin
    Friend WithEvents AdpInterfaceAdmin_PLC As MibeZo.datMainCoreTableAdapters.adpInterfaceAdmin_PLC
    Friend WithEvents AdpItemSpecification As MibeZo.datMainCoreTableAdapters.adpItemSpecification
    Friend WithEvents AdpProductName As MibeZo.datMainCoreTableAdapters.adpProductName
    Friend WithEvents AdpProductNamePLC As MibeZo.datMainCoreTableAdapters.adpProductNamePLC
    Friend WithEvents AdpProductOverview As MibeZo.datMainCoreTableAdapters.adpProductOverview
    Friend WithEvents AdpQueryLibrary As MibeZo.datMainCoreTableAdapters.adpQueryLibrary
    Friend WithEvents AdpShiftName As MibeZo.datMainCoreTableAdapters.adpShiftName
    Friend WithEvents AdpShiftNameOverview As MibeZo.datMainCoreTableAdapters.adpShiftNameOverview
    Friend WithEvents AdpShiftNamePLC As MibeZo.datMainCoreTableAdapters.adpShiftNamePLC
    Friend WithEvents AdpShiftPLC As MibeZo.datMainCoreTableAdapters.adpShiftPLC
    Friend WithEvents AdpShiftsOverview As MibeZo.datMainCoreTableAdapters.adpShiftsOverview
    Friend WithEvents AdpSubCategory As MibeZo.datMainCoreTableAdapters.adpSubCategory
    Friend WithEvents AdpShift As MibeZo.datMainCoreTableAdapters.adpShift
    Friend WithEvents AdpStandarditem1 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents chkTableAll As System.Windows.Forms.CheckBox
    Friend WithEvents cmbTableSelect As System.Windows.Forms.ComboBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents treeMain As System.Windows.Forms.TreeView
    Friend WithEvents panGrid As System.Windows.Forms.Panel
    Friend WithEvents butUpdate As System.Windows.Forms.Button
    Friend WithEvents butAdd As System.Windows.Forms.Button
    Friend WithEvents lblOut As System.Windows.Forms.Label
    Friend WithEvents butOut As System.Windows.Forms.Button
    Friend WithEvents butIn As System.Windows.Forms.Button
    Friend WithEvents panData As System.Windows.Forms.Panel
    Friend WithEvents lblIn As System.Windows.Forms.Label
    Friend WithEvents lstIn As System.Windows.Forms.ListBox
    Friend WithEvents lstOut As System.Windows.Forms.ListBox
    Friend WithEvents butAdd2 As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        If onMono Then AddHandler gridData.DataError, AddressOf gridData_MonoDataError
        If onMono Then AddHandler Controls.OfType(Of MdiClient)().First().GotFocus, AddressOf mdiClient_GotFocus
        addTags()
        Splitter1.SplitPosition = CInt(Me.Height / 2)
        Splitter2.SplitPosition = Me.Height
        Try
            conCoreEditor.ConnectionString = modRoutines.conCore.ConnectionString
            conCoreEditor.Open()
        Catch ex As Exception
            modRoutines.startMsgBox(ex.Message, MsgBoxStyle.Exclamation, "Problem opening database Editor")
        End Try
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
