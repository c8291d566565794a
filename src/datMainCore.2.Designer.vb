Option Strict Off
Option Explicit On

Partial Public Class datMainCore
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "datMainCore"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/datMainCore.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("en")
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableGroupMachine = New GroupMachineDataTable()
        MyBase.Tables.Add(Me.tableGroupMachine)
        Me.tableGroupItem = New GroupItemDataTable()
        MyBase.Tables.Add(Me.tableGroupItem)
        Me.tableItemSpecification = New ItemSpecificationDataTable()
        MyBase.Tables.Add(Me.tableItemSpecification)
        Me.tableCategory = New CategoryDataTable()
        MyBase.Tables.Add(Me.tableCategory)
        Me.tableSubCategory = New SubCategoryDataTable()
        MyBase.Tables.Add(Me.tableSubCategory)
        Me.tableDelayCode = New DelayCodeDataTable()
        MyBase.Tables.Add(Me.tableDelayCode)
        Me.tableShiftPLC = New ShiftPLCDataTable()
        MyBase.Tables.Add(Me.tableShiftPLC)
        Me.tableShiftNamePLC = New ShiftNamePLCDataTable()
        MyBase.Tables.Add(Me.tableShiftNamePLC)
        Me.tableShiftName = New ShiftNameDataTable()
        MyBase.Tables.Add(Me.tableShiftName)
        Me.tableShift = New ShiftDataTable()
        MyBase.Tables.Add(Me.tableShift)
        Me.tableQueryLibrary = New QueryLibraryDataTable()
        MyBase.Tables.Add(Me.tableQueryLibrary)
        Me.tableProductNamePLC = New ProductNamePLCDataTable()
        MyBase.Tables.Add(Me.tableProductNamePLC)
        Me.tableProductName = New ProductNameDataTable()
        MyBase.Tables.Add(Me.tableProductName)
        Me.tableInterfaceAdmin_PLC = New InterfaceAdmin_PLCDataTable()
        MyBase.Tables.Add(Me.tableInterfaceAdmin_PLC)
        Me.tableInterfaceAdmin = New InterfaceAdminDataTable()
        MyBase.Tables.Add(Me.tableInterfaceAdmin)
        Me.tableErrors = New ErrorsDataTable()
        MyBase.Tables.Add(Me.tableErrors)
        Me.tableProductOverview = New ProductOverviewDataTable()
        MyBase.Tables.Add(Me.tableProductOverview)
        Me.tableShiftNameOverview = New ShiftNameOverviewDataTable()
        MyBase.Tables.Add(Me.tableShiftNameOverview)
        Me.tableShiftsOverview = New ShiftsOverviewDataTable()
        MyBase.Tables.Add(Me.tableShiftsOverview)
        Dim fkc As ForeignKeyConstraint
        'CodeGen: ForeignKeyConstraint "FK_GroupMachine_GroupItem" conname can not be set. Name is auto generated when needed.
        fkc = New ForeignKeyConstraint("FK_GroupMachine_GroupItem", New DataColumn() {Me.tableGroupMachine.GroupNameColumn}, New DataColumn() {Me.tableGroupItem.GroupnameColumn})
        Me.tableGroupItem.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        'CodeGen: ForeignKeyConstraint "FK_DelayCode_SubCategory" conname can not be set. Name is auto generated when needed.
        fkc = New ForeignKeyConstraint("FK_DelayCode_SubCategory", New DataColumn() {Me.tableSubCategory.SubCategoryIDColumn}, New DataColumn() {Me.tableDelayCode.SubCategoryIDColumn})
        Me.tableDelayCode.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.None
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        'CodeGen: ForeignKeyConstraint "FK_DelayCode_Category" conname can not be set. Name is auto generated when needed.
        fkc = New ForeignKeyConstraint("FK_DelayCode_Category", New DataColumn() {Me.tableCategory.CategoryIDColumn}, New DataColumn() {Me.tableDelayCode.CategoryIDColumn})
        Me.tableDelayCode.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.None
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        'CodeGen: ForeignKeyConstraint "FK_GroupMachine_DelayCode" conname can not be set. Name is auto generated when needed.
        fkc = New ForeignKeyConstraint("FK_GroupMachine_DelayCode", New DataColumn() {Me.tableGroupMachine.GroupNameColumn}, New DataColumn() {Me.tableDelayCode.GroupNameColumn})
        Me.tableDelayCode.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        Me.relationFK_GroupMachine_GroupItem = New Global.System.Data.DataRelation("FK_GroupMachine_GroupItem", New Global.System.Data.DataColumn() {Me.tableGroupMachine.GroupNameColumn}, New Global.System.Data.DataColumn() {Me.tableGroupItem.GroupnameColumn}, false)
        Me.Relations.Add(Me.relationFK_GroupMachine_GroupItem)
        Me.relationFK_DelayCode_SubCategory = New Global.System.Data.DataRelation("FK_DelayCode_SubCategory", New Global.System.Data.DataColumn() {Me.tableSubCategory.SubCategoryIDColumn}, New Global.System.Data.DataColumn() {Me.tableDelayCode.SubCategoryIDColumn}, false)
        Me.Relations.Add(Me.relationFK_DelayCode_SubCategory)
        Me.relationFK_DelayCode_Category = New Global.System.Data.DataRelation("FK_DelayCode_Category", New Global.System.Data.DataColumn() {Me.tableCategory.CategoryIDColumn}, New Global.System.Data.DataColumn() {Me.tableDelayCode.CategoryIDColumn}, false)
        Me.Relations.Add(Me.relationFK_DelayCode_Category)
        Me.relationFK_GroupMachine_DelayCode = New Global.System.Data.DataRelation("FK_GroupMachine_DelayCode", New Global.System.Data.DataColumn() {Me.tableGroupMachine.GroupNameColumn}, New Global.System.Data.DataColumn() {Me.tableDelayCode.GroupNameColumn}, false)
        Me.Relations.Add(Me.relationFK_GroupMachine_DelayCode)
        Me.relationFK_ShiftNamePLC_ShiftName = New Global.System.Data.DataRelation("FK_ShiftNamePLC_ShiftName", New Global.System.Data.DataColumn() {Me.tableShiftName.ShiftNameIDColumn}, New Global.System.Data.DataColumn() {Me.tableShiftNamePLC.ShiftNameIDColumn}, false)
        Me.Relations.Add(Me.relationFK_ShiftNamePLC_ShiftName)
        Me.relationFK_ShiftPLC_Shift = New Global.System.Data.DataRelation("FK_ShiftPLC_Shift", New Global.System.Data.DataColumn() {Me.tableShift.ShiftIDColumn}, New Global.System.Data.DataColumn() {Me.tableShiftPLC.ShiftIDColumn}, false)
        Me.Relations.Add(Me.relationFK_ShiftPLC_Shift)
        Me.relationFK_ProductNamePLC_ProductName = New Global.System.Data.DataRelation("FK_ProductNamePLC_ProductName", New Global.System.Data.DataColumn() {Me.tableProductName.ProductNameIDColumn}, New Global.System.Data.DataColumn() {Me.tableProductNamePLC.ProductNameIDColumn}, false)
        Me.Relations.Add(Me.relationFK_ProductNamePLC_ProductName)
        Me.relationFK_ShiftPLC_InterfaceAdmin_PLC = New Global.System.Data.DataRelation("FK_ShiftPLC_InterfaceAdmin_PLC", New Global.System.Data.DataColumn() {Me.tableInterfaceAdmin_PLC.PLCIDColumn}, New Global.System.Data.DataColumn() {Me.tableShiftPLC.PLCIDColumn}, false)
        Me.Relations.Add(Me.relationFK_ShiftPLC_InterfaceAdmin_PLC)
        Me.relationFK_ShiftNamePLC_InterfaceAdmin_PLC = New Global.System.Data.DataRelation("FK_ShiftNamePLC_InterfaceAdmin_PLC", New Global.System.Data.DataColumn() {Me.tableInterfaceAdmin_PLC.PLCIDColumn}, New Global.System.Data.DataColumn() {Me.tableShiftNamePLC.PLCIDColumn}, false)
        Me.Relations.Add(Me.relationFK_ShiftNamePLC_InterfaceAdmin_PLC)
        Me.relationFK_ProductNamePLC_InterfaceAdmin_PLC = New Global.System.Data.DataRelation("FK_ProductNamePLC_InterfaceAdmin_PLC", New Global.System.Data.DataColumn() {Me.tableInterfaceAdmin_PLC.PLCIDColumn}, New Global.System.Data.DataColumn() {Me.tableProductNamePLC.PLCIDColumn}, false)
        Me.Relations.Add(Me.relationFK_ProductNamePLC_InterfaceAdmin_PLC)
        Me.relationFK_ShiftPLC_InterfaceAdmin_PLC1 = New Global.System.Data.DataRelation("FK_ShiftPLC_InterfaceAdmin_PLC1", New Global.System.Data.DataColumn() {Me.tableProductOverview.PLCIDColumn}, New Global.System.Data.DataColumn() {Me.tableShiftPLC.PLCIDColumn}, false)
        Me.Relations.Add(Me.relationFK_ShiftPLC_InterfaceAdmin_PLC1)
        Me.relationFK_ShiftNamePLC_InterfaceAdmin_PLC1 = New Global.System.Data.DataRelation("FK_ShiftNamePLC_InterfaceAdmin_PLC1", New Global.System.Data.DataColumn() {Me.tableProductOverview.PLCIDColumn}, New Global.System.Data.DataColumn() {Me.tableShiftNamePLC.PLCIDColumn}, false)
        Me.Relations.Add(Me.relationFK_ShiftNamePLC_InterfaceAdmin_PLC1)
        Me.relationFK_ProductNamePLC_InterfaceAdmin_PLC1 = New Global.System.Data.DataRelation("FK_ProductNamePLC_InterfaceAdmin_PLC1", New Global.System.Data.DataColumn() {Me.tableProductOverview.PLCIDColumn}, New Global.System.Data.DataColumn() {Me.tableProductNamePLC.PLCIDColumn}, false)
        Me.Relations.Add(Me.relationFK_ProductNamePLC_InterfaceAdmin_PLC1)
        Me.relationFK_ShiftPLC_InterfaceAdmin_PLC2 = New Global.System.Data.DataRelation("FK_ShiftPLC_InterfaceAdmin_PLC2", New Global.System.Data.DataColumn() {Me.tableShiftNameOverview.PLCIDColumn}, New Global.System.Data.DataColumn() {Me.tableShiftPLC.PLCIDColumn}, false)
        Me.Relations.Add(Me.relationFK_ShiftPLC_InterfaceAdmin_PLC2)
        Me.relationFK_ShiftNamePLC_InterfaceAdmin_PLC2 = New Global.System.Data.DataRelation("FK_ShiftNamePLC_InterfaceAdmin_PLC2", New Global.System.Data.DataColumn() {Me.tableShiftNameOverview.PLCIDColumn}, New Global.System.Data.DataColumn() {Me.tableShiftNamePLC.PLCIDColumn}, false)
        Me.Relations.Add(Me.relationFK_ShiftNamePLC_InterfaceAdmin_PLC2)
        Me.relationFK_ProductNamePLC_InterfaceAdmin_PLC2 = New Global.System.Data.DataRelation("FK_ProductNamePLC_InterfaceAdmin_PLC2", New Global.System.Data.DataColumn() {Me.tableShiftNameOverview.PLCIDColumn}, New Global.System.Data.DataColumn() {Me.tableProductNamePLC.PLCIDColumn}, false)
        Me.Relations.Add(Me.relationFK_ProductNamePLC_InterfaceAdmin_PLC2)
        Me.relationFK_ShiftPLC_InterfaceAdmin_PLC3 = New Global.System.Data.DataRelation("FK_ShiftPLC_InterfaceAdmin_PLC3", New Global.System.Data.DataColumn() {Me.tableShiftsOverview.PLCIDColumn}, New Global.System.Data.DataColumn() {Me.tableShiftPLC.PLCIDColumn}, false)
        Me.Relations.Add(Me.relationFK_ShiftPLC_InterfaceAdmin_PLC3)
        Me.relationFK_ShiftNamePLC_InterfaceAdmin_PLC3 = New Global.System.Data.DataRelation("FK_ShiftNamePLC_InterfaceAdmin_PLC3", New Global.System.Data.DataColumn() {Me.tableShiftsOverview.PLCIDColumn}, New Global.System.Data.DataColumn() {Me.tableShiftNamePLC.PLCIDColumn}, false)
        Me.Relations.Add(Me.relationFK_ShiftNamePLC_InterfaceAdmin_PLC3)
        Me.relationFK_ProductNamePLC_InterfaceAdmin_PLC3 = New Global.System.Data.DataRelation("FK_ProductNamePLC_InterfaceAdmin_PLC3", New Global.System.Data.DataColumn() {Me.tableShiftsOverview.PLCIDColumn}, New Global.System.Data.DataColumn() {Me.tableProductNamePLC.PLCIDColumn}, false)
        Me.Relations.Add(Me.relationFK_ProductNamePLC_InterfaceAdmin_PLC3)
        Me.relationGroupMachine_InterfaceAdmin_PLC = New Global.System.Data.DataRelation("GroupMachine_InterfaceAdmin_PLC", New Global.System.Data.DataColumn() {Me.tableGroupMachine.MachineIDColumn}, New Global.System.Data.DataColumn() {Me.tableInterfaceAdmin_PLC.MachineNameColumn}, false)
        Me.Relations.Add(Me.relationGroupMachine_InterfaceAdmin_PLC)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeGroupMachine() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeGroupItem() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeItemSpecification() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeCategory() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSubCategory() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDelayCode() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeShiftPLC() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeShiftNamePLC() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeShiftName() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeShift() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeQueryLibrary() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeProductNamePLC() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeProductName() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeInterfaceAdmin_PLC() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeInterfaceAdmin() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeErrors() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeProductOverview() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeShiftNameOverview() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeShiftsOverview() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As datMainCore = New datMainCore()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class GroupMachineDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnGroupMachineID As Global.System.Data.DataColumn
        
        Private columnGroupName As Global.System.Data.DataColumn
        
        Private columnMachineID As Global.System.Data.DataColumn
        
        Private columnMoveTo As Global.System.Data.DataColumn
        
        Private columnMoveFrom As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "GroupMachine"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GroupMachineIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroupMachineID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GroupNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroupName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MachineIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMachineID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MoveToColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMoveTo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MoveFromColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMoveFrom
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As GroupMachineRow
            Get
                Return CType(Me.Rows(index),GroupMachineRow)
            End Get
        End Property
        
        Public Event GroupMachineRowChanging As GroupMachineRowChangeEventHandler
        
        Public Event GroupMachineRowChanged As GroupMachineRowChangeEventHandler
        
        Public Event GroupMachineRowDeleting As GroupMachineRowChangeEventHandler
        
        Public Event GroupMachineRowDeleted As GroupMachineRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddGroupMachineRow(ByVal row As GroupMachineRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddGroupMachineRow(ByVal GroupName As String, ByVal MachineID As String, ByVal MoveTo As Date, ByVal MoveFrom As Date) As GroupMachineRow
            Dim rowGroupMachineRow As GroupMachineRow = CType(Me.NewRow,GroupMachineRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, GroupName, MachineID, MoveTo, MoveFrom}
            rowGroupMachineRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowGroupMachineRow)
            Return rowGroupMachineRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByGroupNameMachineIDMoveTo(ByVal GroupName As String, ByVal MachineID As String, ByVal MoveTo As Date) As GroupMachineRow
            Return CType(Me.Rows.Find(New Object() {GroupName, MachineID, MoveTo}),GroupMachineRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As GroupMachineDataTable = CType(MyBase.Clone,GroupMachineDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New GroupMachineDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnGroupMachineID = MyBase.Columns("GroupMachineID")
            Me.columnGroupName = MyBase.Columns("GroupName")
            Me.columnMachineID = MyBase.Columns("MachineID")
            Me.columnMoveTo = MyBase.Columns("MoveTo")
            Me.columnMoveFrom = MyBase.Columns("MoveFrom")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnGroupMachineID = New Global.System.Data.DataColumn("GroupMachineID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroupMachineID)
            Me.columnGroupName = New Global.System.Data.DataColumn("GroupName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroupName)
            Me.columnMachineID = New Global.System.Data.DataColumn("MachineID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMachineID)
            Me.columnMoveTo = New Global.System.Data.DataColumn("MoveTo", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMoveTo)
            Me.columnMoveFrom = New Global.System.Data.DataColumn("MoveFrom", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMoveFrom)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnGroupName, Me.columnMachineID, Me.columnMoveTo}, true))
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint2", New Global.System.Data.DataColumn() {Me.columnGroupName}, false))
            Me.columnGroupMachineID.AutoIncrement = true
            Me.columnGroupMachineID.AllowDBNull = false
            Me.columnGroupMachineID.ReadOnly = true
            Me.columnGroupName.AllowDBNull = false
            Me.columnGroupName.Unique = true
            Me.columnGroupName.MaxLength = 50
            Me.columnMachineID.AllowDBNull = false
            Me.columnMachineID.MaxLength = 25
            Me.columnMoveTo.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewGroupMachineRow() As GroupMachineRow
            Return CType(Me.NewRow,GroupMachineRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GroupMachineRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(GroupMachineRow)
        End Function
        
    End Class
    
End Class
