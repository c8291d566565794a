' Drives a table editor form: a right-click, or a double-click on a leaf, opens ContextMenu1, and
' its Open item either expands a branch or passes the leaf's tag to FillData. FillData is the
' single entry point that rebuilds the view for a key. It offers to save or discard pending edits,
' resets the shared state (datEditor, bindSource, myset, arrAdapter, colExecute, the command
' objects), fills the typed adapters the key needs, and binds gridData and the selector combos.
' Overview keys give a read-only grid whose butAdd.Tag names the matching Add key. Closing the
' form closes the shared conCoreEditor connection.
Imports Ports = System.IO.Ports
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.FileIO
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmEditorCore
    Inherits System.Windows.Forms.Form

#Region "EventHandlers"

    ''' <summary>
    ''' The connection is closed only if it was created and is still open, so a form that never
    ''' connected, or whose connection was already closed, closes without error.
    ''' </summary>
    Private Sub frmEditorCore_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If conCoreEditor IsNot Nothing Then
            If conCoreEditor.State <> ConnectionState.Closed Then conCoreEditor.Close()
        End If
    End Sub
    ''' <summary>
    ''' Keeps the form centred on the screen that holds it on every layout pass.
    ''' BoundsSpecified.Location changes only the position, never the size. Example: a screen 1920
    ''' wide and a form 800 wide give X = 960 - 400 = 560.
    ''' </summary>
    Private Sub frmEditor_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
        Me.SetBounds((Screen.GetBounds(Me).Width / 2) - (Me.Width / 2), _
            (Screen.GetBounds(Me).Height / 2) - (Me.Height / 2), Me.Width, Me.Height, BoundsSpecified.Location)
    End Sub
    ''' <summary>
    ''' Selects whatever node lies under the pointer, so the context menu's Open acts on the node
    ''' just clicked and not on the earlier selection. Over empty space GetNodeAt returns Nothing,
    ''' which clears the selection.
    ''' </summary>
    Private Sub treeData_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles treeMain.MouseUp
        treeMain.SelectedNode = treeMain.GetNodeAt(e.X, e.Y)
    End Sub
    ''' <summary>
    ''' The sender is the menu item, and the late-bound owner.sourcecontrol tells which tree opened
    ''' the menu. In treeMain, a node with descendants is only expanded, and a leaf opens the view
    ''' named by its tag. In treeSec, a level-0 node is expanded and a level-1 node writes a preview
    ''' query into queryBox.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        Try
            If sender.owner.sourcecontrol.Name = "treeMain" Then
                If treeMain.SelectedNode.GetNodeCount(True) > 0 Then
                    If treeMain.SelectedNode.IsExpanded = False Then
                        treeMain.SelectedNode.Expand()
                    End If
                Else
                    ' myStr is set before FillData runs, because FillData compares it with the
                    ' Clockworks keys to decide whether the clock panel stays open.
                    myStr = treeMain.SelectedNode.Tag
                    FillData(treeMain.SelectedNode.Tag)
                End If
            ElseIf sender.owner.sourcecontrol.Name = "treeSec" Then
                If treeSec.SelectedNode.Level = 0 Then
                    If treeSec.SelectedNode.IsExpanded = False Then
                        treeSec.SelectedNode.Expand()
                    End If
                ElseIf treeSec.SelectedNode.Level = 1 Then
                    ' Example: a level-1 node with the text Shifts gives "Select top 100 * from
                    ' [Shifts]". The brackets let table names that contain spaces parse as one
                    ' identifier.
                    queryBox.Text = "Select top 100 * from [" & treeSec.SelectedNode.Text & "]"
                End If
            End If
        Catch ex As Exception
            ' Any failure here, including a click that left no node selected, is shown in a
            ' message box and not thrown.
            startMsgBox(ex.Message, ex.Source.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


#End Region


#Region "Subs"
    ''' <summary>
    ''' Gives fixed tree positions the keys that FillData's Select Case matches. The indexes assume
    ''' the designer's node order, so reordering or inserting nodes in the tree would attach keys to
    ''' the wrong nodes without any error.
    ''' </summary>
    Private Sub addTags()
        treeMain.Nodes(0).Tag = "Mining"
        treeMain.Nodes(0).Nodes(0).Tag = "Error"
        treeMain.Nodes(1).Tag = "Database"
        treeMain.Nodes(1).Nodes(0).Tag = "InterfaceAdmin_PLC"
        treeMain.Nodes(1).Nodes(1).Tag = "InterfaceAdmin"
        treeMain.Nodes(1).Nodes(2).Tag = "Product"
        treeMain.Nodes(1).Nodes(3).Tag = "ShiftName"
        treeMain.Nodes(1).Nodes(4).Tag = "Shifts"
        treeMain.Nodes(1).Nodes(5).Tag = "Stoppage"
        treeMain.Nodes(1).Nodes(6).Tag = "Settings"

    End Sub

#End Region


#Region "Forms"

    ''' <summary>
    ''' Reverses the "Error" view: once its MDI child is disposed, the split container it hid is
    ''' shown again.
    ''' </summary>
    Private Sub mfrmErrors_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles mfrmErrors.Disposed
        SplitContainer1.Visible = True
    End Sub
#End Region

    Private Sub treeMain_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles treeSec.DoubleClick, treeMain.DoubleClick
        ' Nodes with children get no menu, nor empty space (no node selected). The menu opens at the
        ' top-left corner of the node of the tree double-clicked (sender).
        If sender.SelectedNode Is Nothing OrElse sender.SelectedNode.GetNodeCount(True) > 0 Then Exit Sub

        ' Mono's ContextMenuStrip.Show(Control, Point) does not make the control its SourceControl,
        ' as Windows does (only Mono's own right-click sets it), and mnuOpen_Click picks the tree by it.
        If onMono Then GetType(ContextMenuStrip).GetMethod("SetSourceControl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ContextMenu1, {sender})
        ContextMenu1.Show(sender, New Point(sender.SelectedNode.Bounds.X, _
                                                            sender.SelectedNode.Bounds.Y))
    End Sub
    ''' <summary>
    ''' Rebuilds the editor for the key thisStr. It first settles pending edits, then resets every
    ''' piece of per-view state, then builds the view in one Select Case branch. A key that matches
    ''' no branch leaves the cleared, hidden layout.
    ''' </summary>
    Private Sub FillData(ByVal thisStr As String)
        Try
            If datEditor IsNot Nothing Then
                ' Choosing Yes saves through butUpdate_Click, the same path as the Update button.
                ' Choosing No clears the dataset, so the edits are thrown away before the refill
                ' rather than merged into it.
                If datEditor.HasChanges = True Then
                    Dim result As DialogResult
                    result = MessageBox.Show("Update Pending. Do you want to update the changes?", "Update Table?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                    If result = DialogResult.Yes Then
                        butUpdate_Click(gridData, New System.EventArgs)
                    Else
                        datEditor.Clear()
                    End If
                End If
            End If
            If myset IsNot Nothing Then myset.Clear()
            Me.Cursor = Cursors.WaitCursor
            setVisibility(False)
            Label1.Text = "Select Table"
            butUpdate.Text = "Update Changes"
            butAdd2.Visible = False
            butAdd.Visible = False
            queryBox.Visible = False
            gridData.ReadOnly = False
            cmbData.Visible = False
            cmbSorter.Visible = False
            lblSorter.Visible = False
            cmbTableSelect.Items.Clear()
            lblIn.Text = "Associated to Machine"
            ' arrCounter, colExecute, cmbSorter, cmbTableSelect and treeSec are all reset, so
            ' nothing from the previous view carries into the one built below.
            arrCounter = 0
            cmbData.Text = "Update Changes"
            treeSec.Nodes.Clear()
            cmbSorter.Items.Clear()
            colExecute.Clear()
            isReversed = False
            ' Leaving the Clockworks views while the clock panel is open closes the panel through
            ' its own button handler, so its teardown runs too.
            If myStr <> "Clockworks" And myStr <> "ClockworksSecond" Then
                If panClockworks.Visible = True Then
                    butCloseClock_Click(Me, New EventArgs)
                End If
            End If
            ' The dataset is cleared only while the clock panel is hidden, so its data survives
            ' moves between the two Clockworks keys. Clear removes rows but keeps columns and
            ' relations, which is why the Add cases below check before adding columns.
            If Not panClockworks.Visible Then datEditor.Clear()
            bindSource.DataSource = datEditor
            bindSource.DataMember = ""
            ' ReDim without Preserve creates a fresh array of 6 by 3 elements (indexes 0 to 5 and
            ' 0 to 2), so each view starts with empty adapter slots.
            Array.Clear(arrAdapter, 0, arrAdapter.Length)
            ReDim arrAdapter(5, 2)
            ' New command and adapter objects on each call keep the previous view's command text
            ' and parameters from leaking into this one. mycommand2 is given the shared
            ' connection.
            myCommand = New SqlCommand
            myAdapter = New SqlDataAdapter
            mycommand2 = New SqlCommand
            mycommand2.Connection = conCoreEditor
            Select Case thisStr
                ' Opens frmErrors as an MDI child docked to fill the form and hides the split
                ' container. mfrmErrors_Disposed shows it again.
                Case "Error"
                    gridData.DataSource = bindSource
                    mfrmErrors = New frmErrors
                    mfrmErrors.MdiParent = Me
                    mfrmErrors.Show()
                    ActiveMdiChild.Dock = DockStyle.Fill
                    ' Mono moves a maximized MDI child to its maximized bounds and the Dock lays it out to the
                    ' client area, each in turn without end, so that the window never paints; there the
                    ' maximized child fills the client area alone.
                    If onMono Then ActiveMdiChild.Dock = DockStyle.None
                    SplitContainer1.Visible = False

                ' Query view: shows the query editor, loads saved query names into cmbTableSelect
                ' and fills treeSec. The library table lives in a database named "Core_" followed
                ' by ScadaConnect.sDatabase, so a value of A reads Core_A.dbo.querylibrary.
                Case "Query"

                    gridData.DataSource = bindSource
                    butAdd.Visible = True
                    butAdd.Text = "Execute Query"
                    butAdd2.Visible = True
                    butAdd2.Text = "Delete Query"
                    queryBox.Visible = True
                    Label1.Visible = True
                    Label1.Text = "Query Library"
                    butUpdate.Visible = True
                    butUpdate.Text = "Save Query"
                    cmbTableSelect.Visible = True
                    ' Splits the form at half its height, for example at 300 for a form 600 high.
                    Splitter2.SplitPosition = Me.Height / 2

                    myCommand = New SqlCommand("Select QueryName from Core_" & ScadaConnect.sDatabase & ".dbo.querylibrary", conCoreEditor)
                    Using myReader
                        myReader = myCommand.ExecuteReader
                        If myReader.HasRows = True Then
                            Do While myReader.Read
                                cmbTableSelect.Items.Add(myReader("QueryName"))
                            Loop
                        End If
                        myReader.Close()
                        ' The first saved query is preselected only when the library returned
                        ' rows, because setting SelectedIndex to 0 on an empty list would throw.
                        If cmbTableSelect.Items.Count > 0 Then cmbTableSelect.SelectedIndex = 0
                    End Using
                    ' buildTreeSec fills the second tree, whose level-1 nodes feed the top-100
                    ' preview in mnuOpen_Click.
                    buildTreeSec()

                ' Overview views (Stoppage, ShiftName, Shifts, Product) show a read-only grid.
                ' butAdd.Tag holds the key of the matching Add view, whose branch here builds the
                ' editable layout.
                Case "Stoppage"
                    gridData.DataSource = bindSource
                    butAdd.Text = "Add Stoppage"
                    butAdd.Tag = "StoppageAdd"
                    butAdd.Visible = True
                    gridData.ReadOnly = True
                    AdpGroupMachine.Fill(datEditor.GroupMachine)
                    AdpCategory.Fill(datEditor.Category)
                    AdpSubCategory.Fill(datEditor.SubCategory)
                    AdpDelayCode.Fill(datEditor.DelayCode)
                    ' DataTable.ToString returns the table's name, so the BindingSource is pointed
                    ' at DelayCode without a hard-coded string.
                    bindSource.DataMember = datEditor.DelayCode.ToString

                ' Add views show the editing controls through setVisibility(True), fill every
                ' table they offer, and pass each editable table with its adapter to colAdd.
                Case "StoppageAdd"
                    gridData.DataSource = bindSource
                    setVisibility(True)
                    butAdd.Visible = True
                    AdpCategory.Fill(datEditor.Category)
                    AdpSubCategory.Fill(datEditor.SubCategory)
                    AdpGroupMachine.Fill(datEditor.GroupMachine)
                    AdpDelayCode.Fill(datEditor.DelayCode)
                    colAdd(AdpSubCategory, datEditor.SubCategory)
                    colAdd(AdpCategory, datEditor.Category)
                    colAdd(AdpDelayCode, datEditor.DelayCode)
                    ' Info is an expression column that joins fields with " , ". For example, the
                    ' Description Jam, ACode A1, GroupdelayID 3, CategoryID 2 and SubCategoryID 5
                    ' give "Jam , A1 , 3 , 2 , 5". It is added only once, because Clear keeps
                    ' columns and adding a second Info would throw.
                    If datEditor.DelayCode.Columns("Info") Is Nothing Then
                        datEditor.DelayCode.Columns.Add("Info", Type.GetType("System.String"), "Description + ' , ' + ACode + ' , ' + GroupdelayID + ' , ' + CategoryID + ' , ' + SubCategoryID")
                    End If
                    cmbTableSelect.Items.Add(datEditor.SubCategory.ToString)
                    cmbTableSelect.Items.Add(datEditor.Category.ToString)
                    cmbTableSelect.Items.Add(datEditor.DelayCode.ToString)
                    ' The first entry is selected and bound. cmbData lists machine groups with
                    ' GroupName as both the shown text and the value.
                    cmbTableSelect.SelectedIndex = 0
                    bindSource.DataMember = cmbTableSelect.SelectedItem.ToString
                    cmbData.DataSource = datEditor.GroupMachine
                    cmbData.DisplayMember = "GroupName"
                    cmbData.ValueMember = "GroupName"
                    lblIn.Text = "Associated to StoppageCategory"
                    cmbSorter.Items.Add("ACode")
                    cmbSorter.Items.Add("Description")
                    cmbSorter.Items.Add("CategoryID")
                    cmbSorter.Items.Add("SubCategoryID")
                    cmbSorter.Items.Add("GroupDelayID")
                    cmbSorter.SelectedIndex = 0

                Case "ShiftName"
                    gridData.DataSource = bindSource
                    butAdd.Text = "Add ShiftName"
                    butAdd.Tag = "ShiftNameAdd"
                    butAdd.Visible = True
                    gridData.ReadOnly = True
                    AdpShiftNameOverview.Fill(datEditor.ShiftNameOverview)
                    bindSource.DataMember = "shiftNameOverview"


                Case "ShiftNameAdd"
                    gridData.DataSource = bindSource
                    setVisibility(True)
                    butAdd.Visible = True
                    AdpShiftNameOverview.Fill(datEditor.ShiftNameOverview)
                    ' The same one-time guard as in the Stoppage case. Here Info reads, for
                    ' example, "Night , 4" for ShiftName Night and ShiftNameID 4.
                    If datEditor.ShiftNameOverview.Columns("Info") Is Nothing Then
                        datEditor.ShiftNameOverview.Columns.Add("Info", Type.GetType("System.String"), "ShiftName + ' , ' + ShiftNameID")
                    End If
                    AdpShiftName.Fill(datEditor.ShiftName)
                    AdpShiftNamePLC.Fill(datEditor.ShiftNamePLC)
                    AdpInterfaceAdmin_PLC.Fill(datEditor.InterfaceAdmin_PLC)

                    colAdd(AdpShiftName, datEditor.ShiftName)
                    colAdd(AdpShiftNamePLC, datEditor.ShiftNamePLC)
                    cmbTableSelect.Items.Add(datEditor.ShiftNameOverview.ToString)
                    cmbTableSelect.Items.Add(datEditor.ShiftName.ToString)
                    cmbTableSelect.Items.Add(datEditor.ShiftNamePLC.ToString)
                    cmbTableSelect.Items.Add(datEditor.InterfaceAdmin_PLC.ToString)
                    cmbTableSelect.SelectedIndex = 0
                    bindSource.DataMember = cmbTableSelect.SelectedItem.ToString
                    ' In the shift and product Add views, cmbData shows machine names but yields
                    ' the PLCID as its value.
                    cmbData.DataSource = datEditor.InterfaceAdmin_PLC
                    cmbData.DisplayMember = "MachineName"
                    cmbData.ValueMember = "PLCID"
                    cmbSorter.Items.Add("ShiftNameID")
                    cmbSorter.SelectedIndex = 0

                ' Same pattern as ShiftName: a read-only overview whose Add button leads to the
                ' ShiftAdd key.
                Case "Shifts"

                    gridData.DataSource = bindSource
                    butAdd.Text = "Add Shift"
                    butAdd.Tag = "ShiftAdd"
                    butAdd.Visible = True
                    gridData.ReadOnly = True
                    AdpShiftsOverview.Fill(datEditor.ShiftsOverview)
                    bindSource.DataMember = "shiftsOverview"

                Case "ShiftAdd"
                    gridData.DataSource = bindSource
                    setVisibility(True)
                    butAdd.Visible = True
                    AdpShiftsOverview.Fill(datEditor.ShiftsOverview)
                    ' Added only when missing, for the same reason as the other Info columns. For
                    ' example, ShiftName Day and ShiftID 7 give "Day , 7".
                    If datEditor.ShiftsOverview.Columns("Info") Is Nothing Then
                        datEditor.ShiftsOverview.Columns.Add("Info", Type.GetType("System.String"), "ShiftName + ' , ' + ShiftID")
                    End If
                    AdpShift.Fill(datEditor.Shift)
                    AdpShiftPLC.Fill(datEditor.ShiftPLC)
                    AdpInterfaceAdmin_PLC.Fill(datEditor.InterfaceAdmin_PLC)

                    colAdd(AdpShift, datEditor.Shift)
                    colAdd(AdpShiftPLC, datEditor.ShiftPLC)
                    cmbTableSelect.Items.Add(datEditor.ShiftsOverview.ToString)
                    cmbTableSelect.Items.Add(datEditor.Shift.ToString)
                    cmbTableSelect.Items.Add(datEditor.ShiftPLC.ToString)
                    cmbTableSelect.Items.Add(datEditor.InterfaceAdmin_PLC.ToString)
                    cmbTableSelect.SelectedIndex = 0
                    bindSource.DataMember = cmbTableSelect.SelectedItem.ToString
                    cmbData.DataSource = datEditor.InterfaceAdmin_PLC
                    cmbData.DisplayMember = "MachineName"
                    cmbData.ValueMember = "PLCID"
                    cmbSorter.Items.Add("ShiftID")
                    cmbSorter.SelectedIndex = 0

                Case "Product"

                    gridData.DataSource = bindSource
                    butAdd.Text = "Add Product"
                    butAdd.Tag = "ProductAdd"
                    butAdd.Visible = True
                    gridData.ReadOnly = True
                    AdpProductOverview.Fill(datEditor.ProductOverview)
                    bindSource.DataMember = "productOverview"

                Case "ProductAdd"

                    gridData.DataSource = bindSource
                    setVisibility(True)
                    butAdd.Visible = True

                    ' StandardItem1 is not a typed table of datEditor. The first visit builds it
                    ' through getDataTable and adds it to the dataset, and later visits only
                    ' refill the table already there.
                    If datEditor.Tables("Standarditem1") Is Nothing Then
                        Dim stringer As String = "Select * from StandardItem"
                        Dim dat1 As DataTable
                        dat1 = getDataTable(AdpStandarditem1, stringer, conCoreEditor, True, True, "StandardItem1")
                        datEditor.Tables.Add(dat1)
                    Else
                        AdpStandarditem1.Fill(datEditor.Tables("StandardItem1"))
                    End If


                    AdpItemSpecification.FillByDefinition(datEditor.ItemSpecification)
                    AdpGroupMachine.Fill(datEditor.GroupMachine)
                    AdpInterfaceAdmin_PLC.Fill(datEditor.InterfaceAdmin_PLC)
                    AdpGroupItem.Fill(datEditor.GroupItem)

                    AdpProductOverview.Fill(datEditor.ProductOverview)
                    If datEditor.ProductOverview.Columns("Info") Is Nothing Then
                        datEditor.ProductOverview.Columns.Add("Info", Type.GetType("System.String"), "ProductName + ' , ' + ProductCode + ' , ' + ProductNameID + ' , ' + SwitchPosition")
                    End If
                    AdpProductName.Fill(datEditor.ProductName)
                    AdpProductNamePLC.Fill(datEditor.ProductNamePLC)
                    ' These expression columns read ProductName and MachineName through the parent
                    ' rows of the two named relations. They are added as a pair under one check,
                    ' so either both exist or neither does.
                    If datEditor.ProductNamePLC.Columns("InfoProduct") Is Nothing Then
                        datEditor.ProductNamePLC.Columns.Add("InfoProduct", Type.GetType("System.String"), "Parent(FK_ProductNamePLC_ProductName).ProductName")
                        datEditor.ProductNamePLC.Columns.Add("InfoMachine", Type.GetType("System.String"), "Parent(FK_ProductNamePLC_InterfaceAdmin_PLC).MachineName")
                    End If
                    ' Only the editable tables are passed to colAdd. ProductOverview and
                    ' InterfaceAdmin_PLC are listed in cmbTableSelect but not passed.
                    colAdd(AdpStandarditem1, datEditor.Tables("StandardItem1"))
                    colAdd(AdpItemSpecification, datEditor.ItemSpecification)
                    colAdd(AdpGroupItem, datEditor.GroupItem)
                    colAdd(AdpProductName, datEditor.ProductName)
                    colAdd(AdpProductNamePLC, datEditor.ProductNamePLC)

                    cmbTableSelect.Items.Add(datEditor.Tables("StandardItem1").ToString)
                    cmbTableSelect.Items.Add(datEditor.ProductOverview.ToString)
                    cmbTableSelect.Items.Add(datEditor.ProductName.ToString)
                    cmbTableSelect.Items.Add(datEditor.ProductNamePLC.ToString)
                    cmbTableSelect.Items.Add(datEditor.InterfaceAdmin_PLC.ToString)
                    cmbTableSelect.SelectedIndex = 0
                    cmbData.DataSource = datEditor.InterfaceAdmin_PLC
                    cmbData.DisplayMember = "MachineName"
                    cmbData.ValueMember = "PLCID"
                    cmbSorter.Items.Add("ProductNameID")
                    cmbSorter.Items.Add("ProductName")
                    cmbSorter.Items.Add("ProductCode")
                    cmbSorter.Items.Add("SwitchPosition")
                    cmbSorter.SelectedIndex = 0
                    Dim dColParent As DataColumn
                    Dim dColChild As DataColumn
                    Dim dRel As DataRelation


                    ' First visit only, detected by the missing NewRowSwitchPosition column. It
                    ' adds two plain input columns (an empty expression means no computation),
                    ' hidden and coloured aqua in the grid, and three relations keyed on
                    ' Itemnumber. Their cascade rules mean that changing or deleting an item
                    ' number in StandardItem1 changes or deletes the matching ItemSpecification,
                    ' GroupItem and ProductName rows in the dataset.
                    If datEditor.Tables("StandardItem1").Columns("NewRowSwitchPosition") Is Nothing Then
                        datEditor.Tables("StandardItem1").Columns.Add("NewRowSwitchPosition", Type.GetType("System.Int32"), "")
                        datEditor.Tables("StandardItem1").Columns.Add("NewRowProductCode", Type.GetType("System.String"), "")
                        ' These lookups need the grid to be showing StandardItem1 already. If a
                        ' column is missing, the exception reaches the Catch, which unbinds the
                        ' grid.
                        gridData.Columns("NewRowSwitchPosition").DefaultCellStyle.BackColor = Color.Aqua
                        gridData.Columns("NewRowProductCode").DefaultCellStyle.BackColor = Color.Aqua
                        gridData.Columns("NewRowSwitchPosition").DisplayIndex = 1
                        gridData.Columns("NewRowProductCode").DisplayIndex = 2
                        gridData.Columns("NewRowSwitchPosition").Visible = False
                        gridData.Columns("NewRowProductCode").Visible = False

                        dColParent = datEditor.Tables("StandardItem1").Columns("Itemnumber")
                        dColChild = datEditor.ItemSpecification.ItemNumberColumn

                        ' The relations are created once, because adding a relation whose name
                        ' already exists in the dataset throws.
                        dRel = New DataRelation("StandardItemItemspecification", dColParent, dColChild)
                        datEditor.Relations.Add(dRel)
                        datEditor.ItemSpecification.ParentRelations("StandardItemItemspecification").ChildKeyConstraint.UpdateRule = Rule.Cascade
                        datEditor.ItemSpecification.ParentRelations("StandardItemItemspecification").ChildKeyConstraint.DeleteRule = Rule.Cascade

                        dColChild = datEditor.GroupItem.ItemNumberColumn
                        dRel = New DataRelation("StandardItemGroupItem", dColParent, dColChild)
                        datEditor.Relations.Add(dRel)
                        datEditor.GroupItem.ParentRelations("StandardItemGroupItem").ChildKeyConstraint.UpdateRule = Rule.Cascade
                        datEditor.GroupItem.ParentRelations("StandardItemGroupItem").ChildKeyConstraint.DeleteRule = Rule.Cascade

                        dColChild = datEditor.ProductName.ProductNameColumn
                        dRel = New DataRelation("StandardItemProductName", dColParent, dColChild)
                        datEditor.Relations.Add(dRel)
                        datEditor.ProductName.ParentRelations("StandardItemProductName").ChildKeyConstraint.UpdateRule = Rule.Cascade
                        datEditor.ProductName.ParentRelations("StandardItemProductName").ChildKeyConstraint.DeleteRule = Rule.Cascade
                    Else
                        gridData.Columns("NewRowSwitchPosition").Visible = False
                        gridData.Columns("NewRowProductCode").Visible = False
                        gridData.Columns("NewRowSwitchPosition").DefaultCellStyle.BackColor = Color.Aqua
                        gridData.Columns("NewRowProductCode").DefaultCellStyle.BackColor = Color.Aqua
                        gridData.Columns("NewRowSwitchPosition").DisplayIndex = 1
                        gridData.Columns("NewRowProductCode").DisplayIndex = 2
                    End If
                    gridData.AutoResizeColumns()

                ' Both interface views bind an editable grid straight to their table. There is no
                ' Add button and no editing panel.
                Case "InterfaceAdmin"
                    gridData.DataSource = bindSource
                    AdpInterfaceAdmin.Fill(datEditor.InterfaceAdmin)
                    bindSource.DataMember = "interfaceAdmin"
                    colAdd(AdpInterfaceAdmin, datEditor.InterfaceAdmin)
                Case "InterfaceAdmin_PLC"
                    gridData.DataSource = bindSource
                    AdpInterfaceAdmin_PLC.Fill(datEditor.InterfaceAdmin_PLC)
                    bindSource.DataMember = "interfaceAdmin_PLC"
                    colAdd(AdpInterfaceAdmin_PLC, datEditor.InterfaceAdmin_PLC)

                ' Runs a stored procedure comparing the machine's data with the core database
                ' named "core_" plus sDatabase. It loads the rows into a standalone "Sync Issues"
                ' table and binds the read-only grid to it directly, replacing bindSource. With no
                ' machine chosen, the grid stays on the cleared bindSource.
                Case "Clockworks"
                    gridData.DataSource = bindSource
                    myStr = "Clockworks"
                    myCommand3 = New SqlCommand
                    myCommand3.CommandType = CommandType.StoredProcedure

                    If cmbMachine.Text <> "" Then
                        Dim dat1 As New DataTable("Sync Issues")
                        myCommand3.CommandText = "GetClockworksDelayCombineInterfaceDiffs"
                        myCommand3.Connection = conCoreEditor
                        myCommand3.Parameters.AddWithValue("@machineName", cmbMachine.Text)
                        myCommand3.Parameters.AddWithValue("@coreName", "core_" & ScadaConnect.sDatabase)
                        myDataReader = myCommand3.ExecuteReader
                        dat1.Load(myDataReader)

                        gridData.ReadOnly = True
                        gridData.DataSource = dat1

                    End If

                ' The same as Clockworks but with the procedure that compares in the opposite
                ' direction. myStr records the key so that the next FillData keeps the clock panel
                ' open.
                Case "ClockworksSecond"
                    gridData.DataSource = bindSource
                    myStr = "ClockworksSecond"
                    myCommand3 = New SqlCommand
                    myCommand3.CommandType = CommandType.StoredProcedure

                    If cmbMachine.Text <> "" Then
                        Dim dat1 As New DataTable("Sync Issues")
                        myCommand3.CommandText = "GetInterfaceDelayCombineClockworksDiffs"
                        myCommand3.Connection = conCoreEditor
                        myCommand3.Parameters.AddWithValue("@machineName", cmbMachine.Text)
                        myCommand3.Parameters.AddWithValue("@coreName", "core_" & ScadaConnect.sDatabase)
                        myDataReader = myCommand3.ExecuteReader
                        dat1.Load(myDataReader)

                        gridData.ReadOnly = True
                        gridData.DataSource = dat1

                    End If


            End Select
            ' Mono's combo drops its selection when the Add view's fill resets the table it is still bound
            ' to, where Windows' keeps the item at the binding's position; without it the lists are for PLCID 0.
            If cmbSorter.Visible Then cmbData.SelectedIndex = BindingContext(cmbData.DataSource).Position
            ' Constraints are enforced only after every table for this view has been filled.
            datEditor.EnforceConstraints = True
            gridData.AllowDrop = False

            butUpdate.Enabled = True

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' On failure the grid is unbound and Update is disabled, so a half-built view cannot
            ' be written back.
            gridData.DataSource = Nothing
            startMsgBox(ex.Message, ex.Source.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
            butUpdate.Enabled = False
        Finally
            ' The cursor is restored on both paths, and a reader the Clockworks cases left open is
            ' closed here, even when loading it failed.
            Me.Cursor = Cursors.Default
            If myDataReader IsNot Nothing Then myDataReader.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Shows or hides the whole editing panel as one unit. FillData first hides it, and only the
    ''' Add cases show it again. The combos are enabled or disabled along with their visibility.
    ''' </summary>
    Private Sub setVisibility(ByVal bln As Boolean)
        lblSorter.Visible = bln
        cmbSorter.Visible = bln
        cmbSorter.Enabled = bln
        cmbData.Visible = bln
        cmbData.Enabled = bln
        lstIn.Visible = bln
        lstOut.Visible = bln
        butIn.Visible = bln
        butOut.Visible = bln
        lblIn.Visible = bln
        lblOut.Visible = bln
        cmbTableSelect.Visible = bln
        Label1.Visible = bln
        chkTableAll.Visible = bln
    End Sub
#Region "Crystal Reports"
#End Region
End Class
