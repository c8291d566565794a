Partial Class frmEditorCore
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Error Evaluation", 5, 5)
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Data Mining", New System.Windows.Forms.TreeNode() {TreeNode1})
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("PLC Admin", 6, 6)
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SCADA Admin", 7, 7)
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Product Names", 3, 3)
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Shift names", 2, 2)
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Shifts", 4, 4)
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Stoppage Codes", 0, 0)
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Settings", 9, 9)
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Database Data", New System.Windows.Forms.TreeNode() {TreeNode3, TreeNode4, TreeNode5, TreeNode6, TreeNode7, TreeNode8, TreeNode9})
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SQL Query")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorCore))
        Me.treeMain = New System.Windows.Forms.TreeView
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.panGrid = New System.Windows.Forms.Panel
        Me.gridData = New System.Windows.Forms.DataGridView
        Me.mnuClockworks = New System.Windows.Forms.MenuStrip
        Me.mnuClockwork = New System.Windows.Forms.ToolStripMenuItem
        Me.panData = New System.Windows.Forms.Panel
        Me.lblSorter = New System.Windows.Forms.Label
        Me.cmbSorter = New System.Windows.Forms.ComboBox
        Me.cmbData = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbTableSelect = New System.Windows.Forms.ComboBox
        Me.bindNav = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton
        Me.bindSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.butAdd2 = New System.Windows.Forms.Button
        Me.lstOut = New System.Windows.Forms.ListBox
        Me.lstIn = New System.Windows.Forms.ListBox
        Me.butIn = New System.Windows.Forms.Button
        Me.butOut = New System.Windows.Forms.Button
        Me.lblOut = New System.Windows.Forms.Label
        Me.lblIn = New System.Windows.Forms.Label
        Me.butAdd = New System.Windows.Forms.Button
        Me.butUpdate = New System.Windows.Forms.Button
        Me.queryBox = New System.Windows.Forms.TextBox
        Me.panClockworks = New System.Windows.Forms.Panel
        Me.lblChoose = New System.Windows.Forms.Label
        Me.cmbChoose = New System.Windows.Forms.ComboBox
        Me.cmbMachine = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbSelect = New System.Windows.Forms.ComboBox
        Me.butUpdateClock3 = New System.Windows.Forms.Button
        Me.butUpdateClock1 = New System.Windows.Forms.Button
        Me.butCloseClock = New System.Windows.Forms.Button
        Me.butUpdateClock2 = New System.Windows.Forms.Button
        Me.butView = New System.Windows.Forms.Button
        Me.panMainTree = New System.Windows.Forms.Panel
        Me.panSecTree = New System.Windows.Forms.Panel
        Me.treeSec = New System.Windows.Forms.TreeView
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.datEditor = New MibeZo.datMainCore
        Me.AdpCategory = New datMainCoreTableAdapters.adpCategory
        Me.AdpDelayCode = New datMainCoreTableAdapters.adpDelayCode
        Me.AdpErrors = New datMainCoreTableAdapters.adpErrors
        Me.AdpGroupItem = New datMainCoreTableAdapters.adpGroupItem
        Me.AdpGroupMachine = New datMainCoreTableAdapters.adpGroupMachine
        Me.AdpInterfaceAdmin = New datMainCoreTableAdapters.adpInterfaceAdmin
        Me.AdpInterfaceAdmin_PLC = New datMainCoreTableAdapters.adpInterfaceAdmin_PLC
        Me.AdpItemSpecification = New datMainCoreTableAdapters.adpItemSpecification
        Me.AdpProductName = New datMainCoreTableAdapters.adpProductName
        Me.AdpProductNamePLC = New datMainCoreTableAdapters.adpProductNamePLC
        Me.AdpProductOverview = New datMainCoreTableAdapters.adpProductOverview
        Me.AdpQueryLibrary = New datMainCoreTableAdapters.adpQueryLibrary
        Me.AdpShiftName = New datMainCoreTableAdapters.adpShiftName
        Me.AdpShiftNameOverview = New datMainCoreTableAdapters.adpShiftNameOverview
        Me.AdpShiftNamePLC = New datMainCoreTableAdapters.adpShiftNamePLC
        Me.AdpShiftPLC = New datMainCoreTableAdapters.adpShiftPLC
        Me.AdpShiftsOverview = New datMainCoreTableAdapters.adpShiftsOverview
        Me.AdpSubCategory = New datMainCoreTableAdapters.adpSubCategory
        Me.AdpShift = New datMainCoreTableAdapters.adpShift
        Me.AdpStandarditem1 = New System.Data.SqlClient.SqlDataAdapter
        Me.chkTableAll = New System.Windows.Forms.CheckBox
        Me.ContextMenu1.SuspendLayout()
        Me.panGrid.SuspendLayout()
        CType(Me.gridData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuClockworks.SuspendLayout()
        Me.panData.SuspendLayout()
        CType(Me.bindNav, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.bindNav.SuspendLayout()
        CType(Me.bindSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panClockworks.SuspendLayout()
        Me.panMainTree.SuspendLayout()
        Me.panSecTree.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.datEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'treeMain
        '
        Me.treeMain.BackColor = System.Drawing.SystemColors.Info
        Me.treeMain.ContextMenuStrip = Me.ContextMenu1
        Me.treeMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.treeMain.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.treeMain.HotTracking = True
        Me.treeMain.ImageIndex = 8
        Me.treeMain.ImageList = Me.ImageList1
        Me.treeMain.ItemHeight = 22
        Me.treeMain.Location = New System.Drawing.Point(0, 0)
        Me.treeMain.Name = "treeMain"
        TreeNode1.ImageIndex = 5
        TreeNode1.Name = ""
        TreeNode1.SelectedImageIndex = 5
        TreeNode1.Text = "Error Evaluation"
        TreeNode2.Name = ""
        TreeNode2.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode2.Text = "Data Mining"
        TreeNode3.ImageIndex = 6
        TreeNode3.Name = ""
        TreeNode3.SelectedImageIndex = 6
        TreeNode3.Text = "PLC Admin"
        TreeNode4.ImageIndex = 7
        TreeNode4.Name = ""
        TreeNode4.SelectedImageIndex = 7
        TreeNode4.Text = "SCADA Admin"
        TreeNode5.ImageIndex = 3
        TreeNode5.Name = ""
        TreeNode5.SelectedImageIndex = 3
        TreeNode5.Text = "Product Names"
        TreeNode6.ImageIndex = 2
        TreeNode6.Name = ""
        TreeNode6.SelectedImageIndex = 2
        TreeNode6.Text = "Shift names"
        TreeNode7.ImageIndex = 4
        TreeNode7.Name = ""
        TreeNode7.SelectedImageIndex = 4
        TreeNode7.Text = "Shifts"
        TreeNode8.ImageIndex = 0
        TreeNode8.Name = ""
        TreeNode8.SelectedImageIndex = 0
        TreeNode8.Text = "Stoppage Codes"
        TreeNode9.ImageIndex = 9
        TreeNode9.Name = "Node4"
        TreeNode9.SelectedImageIndex = 9
        TreeNode9.Text = "Settings"
        TreeNode10.Name = ""
        TreeNode10.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode10.Text = "Database Data"
        TreeNode11.Name = "Node5"
        TreeNode11.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode11.Tag = "Query"
        TreeNode11.Text = "SQL Query"
        Me.treeMain.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode2, TreeNode10, TreeNode11})
        Me.treeMain.SelectedImageIndex = 8
        Me.treeMain.Size = New System.Drawing.Size(201, 300)
        Me.treeMain.TabIndex = 0
        Me.treeMain.Tag = "WirelessNodes"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpen})
        Me.ContextMenu1.Name = "ContextMenu1"
        Me.ContextMenu1.Size = New System.Drawing.Size(112, 26)
        '
        'mnuOpen
        '
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.Size = New System.Drawing.Size(111, 22)
        Me.mnuOpen.Text = "Open"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "WRENCH.ICO")
        '
        'panGrid
        '
        Me.panGrid.AutoScroll = True
        Me.panGrid.Controls.Add(Me.gridData)
        Me.panGrid.Controls.Add(Me.mnuClockworks)
        Me.panGrid.Dock = System.Windows.Forms.DockStyle.Top
        Me.panGrid.Location = New System.Drawing.Point(0, 0)
        Me.panGrid.Name = "panGrid"
        Me.panGrid.Size = New System.Drawing.Size(710, 312)
        Me.panGrid.TabIndex = 4
        '
        'gridData
        '
        Me.gridData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridData.Location = New System.Drawing.Point(0, 24)
        Me.gridData.Name = "gridData"
        Me.gridData.Size = New System.Drawing.Size(710, 288)
        Me.gridData.TabIndex = 5
        '
        'mnuClockworks
        '
        Me.mnuClockworks.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuClockwork})
        Me.mnuClockworks.Location = New System.Drawing.Point(0, 0)
        Me.mnuClockworks.Name = "mnuClockworks"
        Me.mnuClockworks.Size = New System.Drawing.Size(710, 24)
        Me.mnuClockworks.TabIndex = 6
        Me.mnuClockworks.Text = "MenuStrip1"
        '
        'mnuClockwork
        '
        Me.mnuClockwork.Name = "mnuClockwork"
        Me.mnuClockwork.Size = New System.Drawing.Size(156, 20)
        Me.mnuClockwork.Text = "Synchronise with Clockworks"
        '
        'panData
        '
        Me.panData.AutoScroll = True
        Me.panData.Controls.Add(Me.chkTableAll)
        Me.panData.Controls.Add(Me.lblSorter)
        Me.panData.Controls.Add(Me.cmbSorter)
        Me.panData.Controls.Add(Me.cmbData)
        Me.panData.Controls.Add(Me.Label1)
        Me.panData.Controls.Add(Me.cmbTableSelect)
        Me.panData.Controls.Add(Me.bindNav)
        Me.panData.Controls.Add(Me.butAdd2)
        Me.panData.Controls.Add(Me.lstOut)
        Me.panData.Controls.Add(Me.lstIn)
        Me.panData.Controls.Add(Me.butIn)
        Me.panData.Controls.Add(Me.butOut)
        Me.panData.Controls.Add(Me.lblOut)
        Me.panData.Controls.Add(Me.lblIn)
        Me.panData.Controls.Add(Me.butAdd)
        Me.panData.Controls.Add(Me.butUpdate)
        Me.panData.Controls.Add(Me.queryBox)
        Me.panData.Controls.Add(Me.panClockworks)
        Me.panData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panData.Location = New System.Drawing.Point(0, 312)
        Me.panData.Name = "panData"
        Me.panData.Size = New System.Drawing.Size(710, 361)
        Me.panData.TabIndex = 7
        '
        'lblSorter
        '
        Me.lblSorter.AutoSize = True
        Me.lblSorter.Location = New System.Drawing.Point(339, 47)
        Me.lblSorter.Name = "lblSorter"
        Me.lblSorter.Size = New System.Drawing.Size(52, 13)
        Me.lblSorter.TabIndex = 22
        Me.lblSorter.Text = "Sort By:"
        Me.lblSorter.Visible = False
        '
        'cmbSorter
        '
        Me.cmbSorter.FormattingEnabled = True
        Me.cmbSorter.Location = New System.Drawing.Point(339, 65)
        Me.cmbSorter.Name = "cmbSorter"
        Me.cmbSorter.Size = New System.Drawing.Size(213, 21)
        Me.cmbSorter.Sorted = True
        Me.cmbSorter.TabIndex = 21
        Me.cmbSorter.TabStop = False
        Me.cmbSorter.Visible = False
        '
        'cmbData
        '
        Me.cmbData.FormattingEnabled = True
        Me.cmbData.Location = New System.Drawing.Point(43, 65)
        Me.cmbData.Name = "cmbData"
        Me.cmbData.Size = New System.Drawing.Size(213, 21)
        Me.cmbData.Sorted = True
        Me.cmbData.TabIndex = 18
        Me.cmbData.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(418, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Select Table"
        Me.Label1.Visible = False
        '
        'cmbTableSelect
        '
        Me.cmbTableSelect.FormattingEnabled = True
        Me.cmbTableSelect.Location = New System.Drawing.Point(418, 19)
        Me.cmbTableSelect.Name = "cmbTableSelect"
        Me.cmbTableSelect.Size = New System.Drawing.Size(170, 21)
        Me.cmbTableSelect.TabIndex = 16
        Me.cmbTableSelect.Visible = False
        '
        'bindNav
        '
        Me.bindNav.AddNewItem = Me.BindingNavigatorAddNewItem
        Me.bindNav.BindingSource = Me.bindSource
        Me.bindNav.CountItem = Me.BindingNavigatorCountItem
        Me.bindNav.DeleteItem = Me.BindingNavigatorDeleteItem
        Me.bindNav.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.bindNav.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem})
        Me.bindNav.Location = New System.Drawing.Point(0, 336)
        Me.bindNav.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.bindNav.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.bindNav.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.bindNav.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.bindNav.Name = "bindNav"
        Me.bindNav.PositionItem = Me.BindingNavigatorPositionItem
        Me.bindNav.Size = New System.Drawing.Size(710, 25)
        Me.bindNav.TabIndex = 15
        Me.bindNav.Text = "BindingNavigator1"
        '
        'BindingNavigatorAddNewItem
        '
        Me.BindingNavigatorAddNewItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorAddNewItem.Image = CType(resources.GetObject("BindingNavigatorAddNewItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
        Me.BindingNavigatorAddNewItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorAddNewItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorAddNewItem.Text = "Add new"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(36, 22)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
        '
        'BindingNavigatorDeleteItem
        '
        Me.BindingNavigatorDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorDeleteItem.Image = CType(resources.GetObject("BindingNavigatorDeleteItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem"
        Me.BindingNavigatorDeleteItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorDeleteItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorDeleteItem.Text = "Delete"
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem.Text = "Move first"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem.Text = "Move previous"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 21)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Current position"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem.Text = "Move next"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem.Text = "Move last"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'butAdd2
        '
        Me.butAdd2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.butAdd2.ImageList = Me.ImageList1
        Me.butAdd2.Location = New System.Drawing.Point(274, 8)
        Me.butAdd2.Name = "butAdd2"
        Me.butAdd2.Size = New System.Drawing.Size(128, 32)
        Me.butAdd2.TabIndex = 13
        Me.butAdd2.Text = "Add Data"
        Me.butAdd2.Visible = False
        '
        'lstOut
        '
        Me.lstOut.Location = New System.Drawing.Point(336, 120)
        Me.lstOut.Name = "lstOut"
        Me.lstOut.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstOut.Size = New System.Drawing.Size(216, 108)
        Me.lstOut.TabIndex = 11
        Me.lstOut.Visible = False
        '
        'lstIn
        '
        Me.lstIn.Location = New System.Drawing.Point(40, 120)
        Me.lstIn.Name = "lstIn"
        Me.lstIn.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstIn.Size = New System.Drawing.Size(216, 108)
        Me.lstIn.TabIndex = 10
        Me.lstIn.Visible = False
        '
        'butIn
        '
        Me.butIn.Location = New System.Drawing.Point(280, 192)
        Me.butIn.Name = "butIn"
        Me.butIn.Size = New System.Drawing.Size(32, 24)
        Me.butIn.TabIndex = 8
        Me.butIn.Text = "<<"
        Me.butIn.Visible = False
        '
        'butOut
        '
        Me.butOut.Location = New System.Drawing.Point(280, 144)
        Me.butOut.Name = "butOut"
        Me.butOut.Size = New System.Drawing.Size(32, 24)
        Me.butOut.TabIndex = 7
        Me.butOut.Text = ">>"
        Me.butOut.Visible = False
        '
        'lblOut
        '
        Me.lblOut.Location = New System.Drawing.Point(336, 104)
        Me.lblOut.Name = "lblOut"
        Me.lblOut.Size = New System.Drawing.Size(216, 16)
        Me.lblOut.TabIndex = 6
        Me.lblOut.Text = "Available to Associate "
        Me.lblOut.Visible = False
        '
        'lblIn
        '
        Me.lblIn.Location = New System.Drawing.Point(40, 104)
        Me.lblIn.Name = "lblIn"
        Me.lblIn.Size = New System.Drawing.Size(208, 16)
        Me.lblIn.TabIndex = 5
        Me.lblIn.Text = "Associated to Machine"
        Me.lblIn.Visible = False
        '
        'butAdd
        '
        Me.butAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.butAdd.ImageList = Me.ImageList1
        Me.butAdd.Location = New System.Drawing.Point(140, 8)
        Me.butAdd.Name = "butAdd"
        Me.butAdd.Size = New System.Drawing.Size(128, 32)
        Me.butAdd.TabIndex = 1
        Me.butAdd.Text = "Add Data"
        Me.butAdd.Visible = False
        '
        'butUpdate
        '
        Me.butUpdate.Enabled = False
        Me.butUpdate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.butUpdate.ImageList = Me.ImageList1
        Me.butUpdate.Location = New System.Drawing.Point(6, 8)
        Me.butUpdate.Name = "butUpdate"
        Me.butUpdate.Size = New System.Drawing.Size(128, 32)
        Me.butUpdate.TabIndex = 0
        Me.butUpdate.Text = "Update Changes"
        Me.butUpdate.UseVisualStyleBackColor = False
        '
        'queryBox
        '
        Me.queryBox.AllowDrop = True
        Me.queryBox.Location = New System.Drawing.Point(6, 59)
        Me.queryBox.Multiline = True
        Me.queryBox.Name = "queryBox"
        Me.queryBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.queryBox.Size = New System.Drawing.Size(582, 174)
        Me.queryBox.TabIndex = 19
        Me.queryBox.Visible = False
        '
        'panClockworks
        '
        Me.panClockworks.Controls.Add(Me.lblChoose)
        Me.panClockworks.Controls.Add(Me.cmbChoose)
        Me.panClockworks.Controls.Add(Me.cmbMachine)
        Me.panClockworks.Controls.Add(Me.Label3)
        Me.panClockworks.Controls.Add(Me.Label2)
        Me.panClockworks.Controls.Add(Me.cmbSelect)
        Me.panClockworks.Controls.Add(Me.butUpdateClock3)
        Me.panClockworks.Controls.Add(Me.butUpdateClock1)
        Me.panClockworks.Controls.Add(Me.butCloseClock)
        Me.panClockworks.Controls.Add(Me.butUpdateClock2)
        Me.panClockworks.Controls.Add(Me.butView)
        Me.panClockworks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panClockworks.Location = New System.Drawing.Point(0, 0)
        Me.panClockworks.Name = "panClockworks"
        Me.panClockworks.Size = New System.Drawing.Size(710, 361)
        Me.panClockworks.TabIndex = 20
        Me.panClockworks.Visible = False
        '
        'lblChoose
        '
        Me.lblChoose.AutoSize = True
        Me.lblChoose.Location = New System.Drawing.Point(3, 8)
        Me.lblChoose.Name = "lblChoose"
        Me.lblChoose.Size = New System.Drawing.Size(139, 13)
        Me.lblChoose.TabIndex = 10
        Me.lblChoose.Text = "Choose Upload Method"
        '
        'cmbChoose
        '
        Me.cmbChoose.FormattingEnabled = True
        Me.cmbChoose.Items.AddRange(New Object() {"Upload to Wireless", "Upload to Clockworks"})
        Me.cmbChoose.Location = New System.Drawing.Point(3, 25)
        Me.cmbChoose.Name = "cmbChoose"
        Me.cmbChoose.Size = New System.Drawing.Size(200, 21)
        Me.cmbChoose.TabIndex = 9
        '
        'cmbMachine
        '
        Me.cmbMachine.Enabled = False
        Me.cmbMachine.FormattingEnabled = True
        Me.cmbMachine.Location = New System.Drawing.Point(2, 106)
        Me.cmbMachine.Name = "cmbMachine"
        Me.cmbMachine.Size = New System.Drawing.Size(201, 21)
        Me.cmbMachine.TabIndex = 8
        Me.cmbMachine.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(2, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Select Machine"
        Me.Label3.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(2, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Select Option"
        '
        'cmbSelect
        '
        Me.cmbSelect.FormattingEnabled = True
        Me.cmbSelect.Items.AddRange(New Object() {"Delay Codes"})
        Me.cmbSelect.Location = New System.Drawing.Point(2, 65)
        Me.cmbSelect.Name = "cmbSelect"
        Me.cmbSelect.Size = New System.Drawing.Size(201, 21)
        Me.cmbSelect.TabIndex = 5
        Me.cmbSelect.Visible = False
        '
        'butUpdateClock3
        '
        Me.butUpdateClock3.Location = New System.Drawing.Point(209, 162)
        Me.butUpdateClock3.Name = "butUpdateClock3"
        Me.butUpdateClock3.Size = New System.Drawing.Size(172, 23)
        Me.butUpdateClock3.TabIndex = 4
        Me.butUpdateClock3.Text = "Button3"
        Me.butUpdateClock3.UseVisualStyleBackColor = True
        '
        'butUpdateClock1
        '
        Me.butUpdateClock1.Location = New System.Drawing.Point(209, 104)
        Me.butUpdateClock1.Name = "butUpdateClock1"
        Me.butUpdateClock1.Size = New System.Drawing.Size(172, 23)
        Me.butUpdateClock1.TabIndex = 3
        Me.butUpdateClock1.Text = "Button1"
        Me.butUpdateClock1.UseVisualStyleBackColor = True
        '
        'butCloseClock
        '
        Me.butCloseClock.Location = New System.Drawing.Point(6, 234)
        Me.butCloseClock.Name = "butCloseClock"
        Me.butCloseClock.Size = New System.Drawing.Size(75, 23)
        Me.butCloseClock.TabIndex = 2
        Me.butCloseClock.Text = "Close"
        Me.butCloseClock.UseVisualStyleBackColor = True
        '
        'butUpdateClock2
        '
        Me.butUpdateClock2.Location = New System.Drawing.Point(209, 133)
        Me.butUpdateClock2.Name = "butUpdateClock2"
        Me.butUpdateClock2.Size = New System.Drawing.Size(172, 23)
        Me.butUpdateClock2.TabIndex = 1
        Me.butUpdateClock2.Text = "Button2"
        Me.butUpdateClock2.UseVisualStyleBackColor = True
        '
        'butView
        '
        Me.butView.Location = New System.Drawing.Point(209, 25)
        Me.butView.Name = "butView"
        Me.butView.Size = New System.Drawing.Size(260, 23)
        Me.butView.TabIndex = 0
        Me.butView.Text = "View Synchronisation Incompatabilities"
        Me.butView.UseVisualStyleBackColor = True
        '
        'panMainTree
        '
        Me.panMainTree.Controls.Add(Me.treeMain)
        Me.panMainTree.Dock = System.Windows.Forms.DockStyle.Top
        Me.panMainTree.Location = New System.Drawing.Point(0, 0)
        Me.panMainTree.Name = "panMainTree"
        Me.panMainTree.Size = New System.Drawing.Size(201, 300)
        Me.panMainTree.TabIndex = 9
        '
        'panSecTree
        '
        Me.panSecTree.Controls.Add(Me.treeSec)
        Me.panSecTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panSecTree.Location = New System.Drawing.Point(0, 300)
        Me.panSecTree.Name = "panSecTree"
        Me.panSecTree.Size = New System.Drawing.Size(201, 373)
        Me.panSecTree.TabIndex = 10
        '
        'treeSec
        '
        Me.treeSec.AllowDrop = True
        Me.treeSec.ContextMenuStrip = Me.ContextMenu1
        Me.treeSec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeSec.Location = New System.Drawing.Point(0, 0)
        Me.treeSec.Name = "treeSec"
        Me.treeSec.Size = New System.Drawing.Size(201, 373)
        Me.treeSec.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Splitter2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.panSecTree)
        Me.SplitContainer1.Panel1.Controls.Add(Me.panMainTree)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Splitter1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.panData)
        Me.SplitContainer1.Panel2.Controls.Add(Me.panGrid)
        Me.SplitContainer1.Size = New System.Drawing.Size(923, 677)
        Me.SplitContainer1.SplitterDistance = 205
        Me.SplitContainer1.TabIndex = 6
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(0, 300)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(201, 5)
        Me.Splitter2.TabIndex = 11
        Me.Splitter2.TabStop = False
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 312)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(710, 5)
        Me.Splitter1.TabIndex = 8
        Me.Splitter1.TabStop = False
        '
        'datEditor
        '
        Me.datEditor.DataSetName = "datMaincore"
        Me.datEditor.Locale = New System.Globalization.CultureInfo("en")
        Me.datEditor.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'AdpCategory
        '
        Me.AdpCategory.ClearBeforeFill = True
        '
        'AdpDelayCode
        '
        Me.AdpDelayCode.ClearBeforeFill = True
        '
        'AdpErrors
        '
        Me.AdpErrors.ClearBeforeFill = True
        '
        'AdpGroupItem
        '
        Me.AdpGroupItem.ClearBeforeFill = True
        '
        'AdpGroupMachine
        '
        Me.AdpGroupMachine.ClearBeforeFill = True
        '
        'AdpInterfaceAdmin
        '
        Me.AdpInterfaceAdmin.ClearBeforeFill = True
        '
        'AdpInterfaceAdmin_PLC
        '
        Me.AdpInterfaceAdmin_PLC.ClearBeforeFill = True
        '
        'AdpItemSpecification
        '
        Me.AdpItemSpecification.ClearBeforeFill = True
        '
        'AdpProductName
        '
        Me.AdpProductName.ClearBeforeFill = True
        '
        'AdpProductNamePLC
        '
        Me.AdpProductNamePLC.ClearBeforeFill = True
        '
        'AdpProductOverview
        '
        Me.AdpProductOverview.ClearBeforeFill = True
        '
        'AdpQueryLibrary
        '
        Me.AdpQueryLibrary.ClearBeforeFill = True
        '
        'AdpShiftName
        '
        Me.AdpShiftName.ClearBeforeFill = True
        '
        'AdpShiftNameOverview
        '
        Me.AdpShiftNameOverview.ClearBeforeFill = True
        '
        'AdpShiftNamePLC
        '
        Me.AdpShiftNamePLC.ClearBeforeFill = True
        '
        'AdpShiftPLC
        '
        Me.AdpShiftPLC.ClearBeforeFill = True
        '
        'AdpShiftsOverview
        '
        Me.AdpShiftsOverview.ClearBeforeFill = True
        '
        'AdpSubCategory
        '
        Me.AdpSubCategory.ClearBeforeFill = True
        '
        'AdpShift
        '
        Me.AdpShift.ClearBeforeFill = True
        '
        'chkTableAll
        '
        Me.chkTableAll.AutoSize = True
        Me.chkTableAll.Location = New System.Drawing.Point(594, 23)
        Me.chkTableAll.Name = "chkTableAll"
        Me.chkTableAll.Size = New System.Drawing.Size(74, 17)
        Me.chkTableAll.TabIndex = 23
        Me.chkTableAll.Text = "Show all"
        Me.chkTableAll.UseVisualStyleBackColor = True
        '
        'frmEditorCore
        '
        Me.AllowDrop = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(923, 677)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmEditorCore"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DataEditor"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContextMenu1.ResumeLayout(False)
        Me.panGrid.ResumeLayout(False)
        Me.panGrid.PerformLayout()
        CType(Me.gridData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuClockworks.ResumeLayout(False)
        Me.mnuClockworks.PerformLayout()
        Me.panData.ResumeLayout(False)
        Me.panData.PerformLayout()
        CType(Me.bindNav, System.ComponentModel.ISupportInitialize).EndInit()
        Me.bindNav.ResumeLayout(False)
        Me.bindNav.PerformLayout()
        CType(Me.bindSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panClockworks.ResumeLayout(False)
        Me.panClockworks.PerformLayout()
        Me.panMainTree.ResumeLayout(False)
        Me.panSecTree.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.datEditor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
