'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("datMainCore"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class datMainCore
    Inherits Global.System.Data.DataSet
    
    Private tableGroupMachine As GroupMachineDataTable
    
    Private tableGroupItem As GroupItemDataTable
    
    Private tableItemSpecification As ItemSpecificationDataTable
    
    Private tableCategory As CategoryDataTable
    
    Private tableSubCategory As SubCategoryDataTable
    
    Private tableDelayCode As DelayCodeDataTable
    
    Private tableShiftPLC As ShiftPLCDataTable
    
    Private tableShiftNamePLC As ShiftNamePLCDataTable
    
    Private tableShiftName As ShiftNameDataTable
    
    Private tableShift As ShiftDataTable
    
    Private tableQueryLibrary As QueryLibraryDataTable
    
    Private tableProductNamePLC As ProductNamePLCDataTable
    
    Private tableProductName As ProductNameDataTable
    
    Private tableInterfaceAdmin_PLC As InterfaceAdmin_PLCDataTable
    
    Private tableInterfaceAdmin As InterfaceAdminDataTable
    
    Private tableErrors As ErrorsDataTable
    
    Private tableProductOverview As ProductOverviewDataTable
    
    Private tableShiftNameOverview As ShiftNameOverviewDataTable
    
    Private tableShiftsOverview As ShiftsOverviewDataTable
    
    Private relationFK_GroupMachine_GroupItem As Global.System.Data.DataRelation
    
    Private relationFK_DelayCode_SubCategory As Global.System.Data.DataRelation
    
    Private relationFK_DelayCode_Category As Global.System.Data.DataRelation
    
    Private relationFK_GroupMachine_DelayCode As Global.System.Data.DataRelation
    
    Private relationFK_ShiftNamePLC_ShiftName As Global.System.Data.DataRelation
    
    Private relationFK_ShiftPLC_Shift As Global.System.Data.DataRelation
    
    Private relationFK_ProductNamePLC_ProductName As Global.System.Data.DataRelation
    
    Private relationFK_ShiftPLC_InterfaceAdmin_PLC As Global.System.Data.DataRelation
    
    Private relationFK_ShiftNamePLC_InterfaceAdmin_PLC As Global.System.Data.DataRelation
    
    Private relationFK_ProductNamePLC_InterfaceAdmin_PLC As Global.System.Data.DataRelation
    
    Private relationFK_ShiftPLC_InterfaceAdmin_PLC1 As Global.System.Data.DataRelation
    
    Private relationFK_ShiftNamePLC_InterfaceAdmin_PLC1 As Global.System.Data.DataRelation
    
    Private relationFK_ProductNamePLC_InterfaceAdmin_PLC1 As Global.System.Data.DataRelation
    
    Private relationFK_ShiftPLC_InterfaceAdmin_PLC2 As Global.System.Data.DataRelation
    
    Private relationFK_ShiftNamePLC_InterfaceAdmin_PLC2 As Global.System.Data.DataRelation
    
    Private relationFK_ProductNamePLC_InterfaceAdmin_PLC2 As Global.System.Data.DataRelation
    
    Private relationFK_ShiftPLC_InterfaceAdmin_PLC3 As Global.System.Data.DataRelation
    
    Private relationFK_ShiftNamePLC_InterfaceAdmin_PLC3 As Global.System.Data.DataRelation
    
    Private relationFK_ProductNamePLC_InterfaceAdmin_PLC3 As Global.System.Data.DataRelation
    
    Private relationGroupMachine_InterfaceAdmin_PLC As Global.System.Data.DataRelation
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("GroupMachine")) Is Nothing) Then
                MyBase.Tables.Add(New GroupMachineDataTable(ds.Tables("GroupMachine")))
            End If
            If (Not (ds.Tables("GroupItem")) Is Nothing) Then
                MyBase.Tables.Add(New GroupItemDataTable(ds.Tables("GroupItem")))
            End If
            If (Not (ds.Tables("ItemSpecification")) Is Nothing) Then
                MyBase.Tables.Add(New ItemSpecificationDataTable(ds.Tables("ItemSpecification")))
            End If
            If (Not (ds.Tables("Category")) Is Nothing) Then
                MyBase.Tables.Add(New CategoryDataTable(ds.Tables("Category")))
            End If
            If (Not (ds.Tables("SubCategory")) Is Nothing) Then
                MyBase.Tables.Add(New SubCategoryDataTable(ds.Tables("SubCategory")))
            End If
            If (Not (ds.Tables("DelayCode")) Is Nothing) Then
                MyBase.Tables.Add(New DelayCodeDataTable(ds.Tables("DelayCode")))
            End If
            If (Not (ds.Tables("ShiftPLC")) Is Nothing) Then
                MyBase.Tables.Add(New ShiftPLCDataTable(ds.Tables("ShiftPLC")))
            End If
            If (Not (ds.Tables("ShiftNamePLC")) Is Nothing) Then
                MyBase.Tables.Add(New ShiftNamePLCDataTable(ds.Tables("ShiftNamePLC")))
            End If
            If (Not (ds.Tables("ShiftName")) Is Nothing) Then
                MyBase.Tables.Add(New ShiftNameDataTable(ds.Tables("ShiftName")))
            End If
            If (Not (ds.Tables("Shift")) Is Nothing) Then
                MyBase.Tables.Add(New ShiftDataTable(ds.Tables("Shift")))
            End If
            If (Not (ds.Tables("QueryLibrary")) Is Nothing) Then
                MyBase.Tables.Add(New QueryLibraryDataTable(ds.Tables("QueryLibrary")))
            End If
            If (Not (ds.Tables("ProductNamePLC")) Is Nothing) Then
                MyBase.Tables.Add(New ProductNamePLCDataTable(ds.Tables("ProductNamePLC")))
            End If
            If (Not (ds.Tables("ProductName")) Is Nothing) Then
                MyBase.Tables.Add(New ProductNameDataTable(ds.Tables("ProductName")))
            End If
            If (Not (ds.Tables("InterfaceAdmin_PLC")) Is Nothing) Then
                MyBase.Tables.Add(New InterfaceAdmin_PLCDataTable(ds.Tables("InterfaceAdmin_PLC")))
            End If
            If (Not (ds.Tables("InterfaceAdmin")) Is Nothing) Then
                MyBase.Tables.Add(New InterfaceAdminDataTable(ds.Tables("InterfaceAdmin")))
            End If
            If (Not (ds.Tables("Errors")) Is Nothing) Then
                MyBase.Tables.Add(New ErrorsDataTable(ds.Tables("Errors")))
            End If
            If (Not (ds.Tables("ProductOverview")) Is Nothing) Then
                MyBase.Tables.Add(New ProductOverviewDataTable(ds.Tables("ProductOverview")))
            End If
            If (Not (ds.Tables("ShiftNameOverview")) Is Nothing) Then
                MyBase.Tables.Add(New ShiftNameOverviewDataTable(ds.Tables("ShiftNameOverview")))
            End If
            If (Not (ds.Tables("ShiftsOverview")) Is Nothing) Then
                MyBase.Tables.Add(New ShiftsOverviewDataTable(ds.Tables("ShiftsOverview")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GroupMachine() As GroupMachineDataTable
        Get
            Return Me.tableGroupMachine
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GroupItem() As GroupItemDataTable
        Get
            Return Me.tableGroupItem
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ItemSpecification() As ItemSpecificationDataTable
        Get
            Return Me.tableItemSpecification
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Category() As CategoryDataTable
        Get
            Return Me.tableCategory
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SubCategory() As SubCategoryDataTable
        Get
            Return Me.tableSubCategory
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DelayCode() As DelayCodeDataTable
        Get
            Return Me.tableDelayCode
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ShiftPLC() As ShiftPLCDataTable
        Get
            Return Me.tableShiftPLC
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ShiftNamePLC() As ShiftNamePLCDataTable
        Get
            Return Me.tableShiftNamePLC
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ShiftName() As ShiftNameDataTable
        Get
            Return Me.tableShiftName
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Shift() As ShiftDataTable
        Get
            Return Me.tableShift
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property QueryLibrary() As QueryLibraryDataTable
        Get
            Return Me.tableQueryLibrary
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ProductNamePLC() As ProductNamePLCDataTable
        Get
            Return Me.tableProductNamePLC
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ProductName() As ProductNameDataTable
        Get
            Return Me.tableProductName
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property InterfaceAdmin_PLC() As InterfaceAdmin_PLCDataTable
        Get
            Return Me.tableInterfaceAdmin_PLC
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property InterfaceAdmin() As InterfaceAdminDataTable
        Get
            Return Me.tableInterfaceAdmin
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Errors() As ErrorsDataTable
        Get
            Return Me.tableErrors
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ProductOverview() As ProductOverviewDataTable
        Get
            Return Me.tableProductOverview
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ShiftNameOverview() As ShiftNameOverviewDataTable
        Get
            Return Me.tableShiftNameOverview
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ShiftsOverview() As ShiftsOverviewDataTable
        Get
            Return Me.tableShiftsOverview
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As datMainCore = CType(MyBase.Clone,datMainCore)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("GroupMachine")) Is Nothing) Then
                MyBase.Tables.Add(New GroupMachineDataTable(ds.Tables("GroupMachine")))
            End If
            If (Not (ds.Tables("GroupItem")) Is Nothing) Then
                MyBase.Tables.Add(New GroupItemDataTable(ds.Tables("GroupItem")))
            End If
            If (Not (ds.Tables("ItemSpecification")) Is Nothing) Then
                MyBase.Tables.Add(New ItemSpecificationDataTable(ds.Tables("ItemSpecification")))
            End If
            If (Not (ds.Tables("Category")) Is Nothing) Then
                MyBase.Tables.Add(New CategoryDataTable(ds.Tables("Category")))
            End If
            If (Not (ds.Tables("SubCategory")) Is Nothing) Then
                MyBase.Tables.Add(New SubCategoryDataTable(ds.Tables("SubCategory")))
            End If
            If (Not (ds.Tables("DelayCode")) Is Nothing) Then
                MyBase.Tables.Add(New DelayCodeDataTable(ds.Tables("DelayCode")))
            End If
            If (Not (ds.Tables("ShiftPLC")) Is Nothing) Then
                MyBase.Tables.Add(New ShiftPLCDataTable(ds.Tables("ShiftPLC")))
            End If
            If (Not (ds.Tables("ShiftNamePLC")) Is Nothing) Then
                MyBase.Tables.Add(New ShiftNamePLCDataTable(ds.Tables("ShiftNamePLC")))
            End If
            If (Not (ds.Tables("ShiftName")) Is Nothing) Then
                MyBase.Tables.Add(New ShiftNameDataTable(ds.Tables("ShiftName")))
            End If
            If (Not (ds.Tables("Shift")) Is Nothing) Then
                MyBase.Tables.Add(New ShiftDataTable(ds.Tables("Shift")))
            End If
            If (Not (ds.Tables("QueryLibrary")) Is Nothing) Then
                MyBase.Tables.Add(New QueryLibraryDataTable(ds.Tables("QueryLibrary")))
            End If
            If (Not (ds.Tables("ProductNamePLC")) Is Nothing) Then
                MyBase.Tables.Add(New ProductNamePLCDataTable(ds.Tables("ProductNamePLC")))
            End If
            If (Not (ds.Tables("ProductName")) Is Nothing) Then
                MyBase.Tables.Add(New ProductNameDataTable(ds.Tables("ProductName")))
            End If
            If (Not (ds.Tables("InterfaceAdmin_PLC")) Is Nothing) Then
                MyBase.Tables.Add(New InterfaceAdmin_PLCDataTable(ds.Tables("InterfaceAdmin_PLC")))
            End If
            If (Not (ds.Tables("InterfaceAdmin")) Is Nothing) Then
                MyBase.Tables.Add(New InterfaceAdminDataTable(ds.Tables("InterfaceAdmin")))
            End If
            If (Not (ds.Tables("Errors")) Is Nothing) Then
                MyBase.Tables.Add(New ErrorsDataTable(ds.Tables("Errors")))
            End If
            If (Not (ds.Tables("ProductOverview")) Is Nothing) Then
                MyBase.Tables.Add(New ProductOverviewDataTable(ds.Tables("ProductOverview")))
            End If
            If (Not (ds.Tables("ShiftNameOverview")) Is Nothing) Then
                MyBase.Tables.Add(New ShiftNameOverviewDataTable(ds.Tables("ShiftNameOverview")))
            End If
            If (Not (ds.Tables("ShiftsOverview")) Is Nothing) Then
                MyBase.Tables.Add(New ShiftsOverviewDataTable(ds.Tables("ShiftsOverview")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableGroupMachine = CType(MyBase.Tables("GroupMachine"),GroupMachineDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGroupMachine) Is Nothing) Then
                Me.tableGroupMachine.InitVars
            End If
        End If
        Me.tableGroupItem = CType(MyBase.Tables("GroupItem"),GroupItemDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGroupItem) Is Nothing) Then
                Me.tableGroupItem.InitVars
            End If
        End If
        Me.tableItemSpecification = CType(MyBase.Tables("ItemSpecification"),ItemSpecificationDataTable)
        If (initTable = true) Then
            If (Not (Me.tableItemSpecification) Is Nothing) Then
                Me.tableItemSpecification.InitVars
            End If
        End If
        Me.tableCategory = CType(MyBase.Tables("Category"),CategoryDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCategory) Is Nothing) Then
                Me.tableCategory.InitVars
            End If
        End If
        Me.tableSubCategory = CType(MyBase.Tables("SubCategory"),SubCategoryDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSubCategory) Is Nothing) Then
                Me.tableSubCategory.InitVars
            End If
        End If
        Me.tableDelayCode = CType(MyBase.Tables("DelayCode"),DelayCodeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDelayCode) Is Nothing) Then
                Me.tableDelayCode.InitVars
            End If
        End If
        Me.tableShiftPLC = CType(MyBase.Tables("ShiftPLC"),ShiftPLCDataTable)
        If (initTable = true) Then
            If (Not (Me.tableShiftPLC) Is Nothing) Then
                Me.tableShiftPLC.InitVars
            End If
        End If
        Me.tableShiftNamePLC = CType(MyBase.Tables("ShiftNamePLC"),ShiftNamePLCDataTable)
        If (initTable = true) Then
            If (Not (Me.tableShiftNamePLC) Is Nothing) Then
                Me.tableShiftNamePLC.InitVars
            End If
        End If
        Me.tableShiftName = CType(MyBase.Tables("ShiftName"),ShiftNameDataTable)
        If (initTable = true) Then
            If (Not (Me.tableShiftName) Is Nothing) Then
                Me.tableShiftName.InitVars
            End If
        End If
        Me.tableShift = CType(MyBase.Tables("Shift"),ShiftDataTable)
        If (initTable = true) Then
            If (Not (Me.tableShift) Is Nothing) Then
                Me.tableShift.InitVars
            End If
        End If
        Me.tableQueryLibrary = CType(MyBase.Tables("QueryLibrary"),QueryLibraryDataTable)
        If (initTable = true) Then
            If (Not (Me.tableQueryLibrary) Is Nothing) Then
                Me.tableQueryLibrary.InitVars
            End If
        End If
        Me.tableProductNamePLC = CType(MyBase.Tables("ProductNamePLC"),ProductNamePLCDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProductNamePLC) Is Nothing) Then
                Me.tableProductNamePLC.InitVars
            End If
        End If
        Me.tableProductName = CType(MyBase.Tables("ProductName"),ProductNameDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProductName) Is Nothing) Then
                Me.tableProductName.InitVars
            End If
        End If
        Me.tableInterfaceAdmin_PLC = CType(MyBase.Tables("InterfaceAdmin_PLC"),InterfaceAdmin_PLCDataTable)
        If (initTable = true) Then
            If (Not (Me.tableInterfaceAdmin_PLC) Is Nothing) Then
                Me.tableInterfaceAdmin_PLC.InitVars
            End If
        End If
        Me.tableInterfaceAdmin = CType(MyBase.Tables("InterfaceAdmin"),InterfaceAdminDataTable)
        If (initTable = true) Then
            If (Not (Me.tableInterfaceAdmin) Is Nothing) Then
                Me.tableInterfaceAdmin.InitVars
            End If
        End If
        Me.tableErrors = CType(MyBase.Tables("Errors"),ErrorsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableErrors) Is Nothing) Then
                Me.tableErrors.InitVars
            End If
        End If
        Me.tableProductOverview = CType(MyBase.Tables("ProductOverview"),ProductOverviewDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProductOverview) Is Nothing) Then
                Me.tableProductOverview.InitVars
            End If
        End If
        Me.tableShiftNameOverview = CType(MyBase.Tables("ShiftNameOverview"),ShiftNameOverviewDataTable)
        If (initTable = true) Then
            If (Not (Me.tableShiftNameOverview) Is Nothing) Then
                Me.tableShiftNameOverview.InitVars
            End If
        End If
        Me.tableShiftsOverview = CType(MyBase.Tables("ShiftsOverview"),ShiftsOverviewDataTable)
        If (initTable = true) Then
            If (Not (Me.tableShiftsOverview) Is Nothing) Then
                Me.tableShiftsOverview.InitVars
            End If
        End If
        Me.relationFK_GroupMachine_GroupItem = Me.Relations("FK_GroupMachine_GroupItem")
        Me.relationFK_DelayCode_SubCategory = Me.Relations("FK_DelayCode_SubCategory")
        Me.relationFK_DelayCode_Category = Me.Relations("FK_DelayCode_Category")
        Me.relationFK_GroupMachine_DelayCode = Me.Relations("FK_GroupMachine_DelayCode")
        Me.relationFK_ShiftNamePLC_ShiftName = Me.Relations("FK_ShiftNamePLC_ShiftName")
        Me.relationFK_ShiftPLC_Shift = Me.Relations("FK_ShiftPLC_Shift")
        Me.relationFK_ProductNamePLC_ProductName = Me.Relations("FK_ProductNamePLC_ProductName")
        Me.relationFK_ShiftPLC_InterfaceAdmin_PLC = Me.Relations("FK_ShiftPLC_InterfaceAdmin_PLC")
        Me.relationFK_ShiftNamePLC_InterfaceAdmin_PLC = Me.Relations("FK_ShiftNamePLC_InterfaceAdmin_PLC")
        Me.relationFK_ProductNamePLC_InterfaceAdmin_PLC = Me.Relations("FK_ProductNamePLC_InterfaceAdmin_PLC")
        Me.relationFK_ShiftPLC_InterfaceAdmin_PLC1 = Me.Relations("FK_ShiftPLC_InterfaceAdmin_PLC1")
        Me.relationFK_ShiftNamePLC_InterfaceAdmin_PLC1 = Me.Relations("FK_ShiftNamePLC_InterfaceAdmin_PLC1")
        Me.relationFK_ProductNamePLC_InterfaceAdmin_PLC1 = Me.Relations("FK_ProductNamePLC_InterfaceAdmin_PLC1")
        Me.relationFK_ShiftPLC_InterfaceAdmin_PLC2 = Me.Relations("FK_ShiftPLC_InterfaceAdmin_PLC2")
        Me.relationFK_ShiftNamePLC_InterfaceAdmin_PLC2 = Me.Relations("FK_ShiftNamePLC_InterfaceAdmin_PLC2")
        Me.relationFK_ProductNamePLC_InterfaceAdmin_PLC2 = Me.Relations("FK_ProductNamePLC_InterfaceAdmin_PLC2")
        Me.relationFK_ShiftPLC_InterfaceAdmin_PLC3 = Me.Relations("FK_ShiftPLC_InterfaceAdmin_PLC3")
        Me.relationFK_ShiftNamePLC_InterfaceAdmin_PLC3 = Me.Relations("FK_ShiftNamePLC_InterfaceAdmin_PLC3")
        Me.relationFK_ProductNamePLC_InterfaceAdmin_PLC3 = Me.Relations("FK_ProductNamePLC_InterfaceAdmin_PLC3")
        Me.relationGroupMachine_InterfaceAdmin_PLC = Me.Relations("GroupMachine_InterfaceAdmin_PLC")
    End Sub
    
End Class
