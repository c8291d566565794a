Partial Public Class datMainCore
    Inherits Global.System.Data.DataSet
    
    Partial Public Class InterfaceAdmin_PLCDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByPLCID(ByVal PLCID As Integer) As InterfaceAdmin_PLCRow
            Return CType(Me.Rows.Find(New Object() {PLCID}),InterfaceAdmin_PLCRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As InterfaceAdmin_PLCDataTable = CType(MyBase.Clone,InterfaceAdmin_PLCDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New InterfaceAdmin_PLCDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnPLCID = MyBase.Columns("PLCID")
            Me.columnMachineName = MyBase.Columns("MachineName")
            Me.columnCensorConstant = MyBase.Columns("CensorConstant")
            Me.columnSlaveNumber = MyBase.Columns("SlaveNumber")
            Me.columnQuantityLabelName = MyBase.Columns("QuantityLabelName")
            Me.columnLastUpdateTime = MyBase.Columns("LastUpdateTime")
            Me.columnPortNumber = MyBase.Columns("PortNumber")
            Me.columnPLCType = MyBase.Columns("PLCType")
            Me.columnSCADARequestTime = MyBase.Columns("SCADARequestTime")
            Me.columnScreenDumpInterval = MyBase.Columns("ScreenDumpInterval")
            Me.columnScadaRunInterval = MyBase.Columns("ScadaRunInterval")
            Me.columnScadaStopInterval = MyBase.Columns("ScadaStopInterval")
            Me.columnInQuantityField = MyBase.Columns("InQuantityField")
            Me.columnInQuantityField2 = MyBase.Columns("InQuantityField2")
            Me.columnOutQuantityField = MyBase.Columns("OutQuantityField")
            Me.columnMeasuringUnit = MyBase.Columns("MeasuringUnit")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnPLCID = New Global.System.Data.DataColumn("PLCID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPLCID)
            Me.columnMachineName = New Global.System.Data.DataColumn("MachineName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMachineName)
            Me.columnCensorConstant = New Global.System.Data.DataColumn("CensorConstant", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCensorConstant)
            Me.columnSlaveNumber = New Global.System.Data.DataColumn("SlaveNumber", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSlaveNumber)
            Me.columnQuantityLabelName = New Global.System.Data.DataColumn("QuantityLabelName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQuantityLabelName)
            Me.columnLastUpdateTime = New Global.System.Data.DataColumn("LastUpdateTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLastUpdateTime)
            Me.columnPortNumber = New Global.System.Data.DataColumn("PortNumber", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPortNumber)
            Me.columnPLCType = New Global.System.Data.DataColumn("PLCType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPLCType)
            Me.columnSCADARequestTime = New Global.System.Data.DataColumn("SCADARequestTime", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSCADARequestTime)
            Me.columnScreenDumpInterval = New Global.System.Data.DataColumn("ScreenDumpInterval", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnScreenDumpInterval)
            Me.columnScadaRunInterval = New Global.System.Data.DataColumn("ScadaRunInterval", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnScadaRunInterval)
            Me.columnScadaStopInterval = New Global.System.Data.DataColumn("ScadaStopInterval", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnScadaStopInterval)
            Me.columnInQuantityField = New Global.System.Data.DataColumn("InQuantityField", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInQuantityField)
            Me.columnInQuantityField2 = New Global.System.Data.DataColumn("InQuantityField2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInQuantityField2)
            Me.columnOutQuantityField = New Global.System.Data.DataColumn("OutQuantityField", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutQuantityField)
            Me.columnMeasuringUnit = New Global.System.Data.DataColumn("MeasuringUnit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMeasuringUnit)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnPLCID}, true))
            Me.columnPLCID.AutoIncrement = true
            Me.columnPLCID.AllowDBNull = false
            Me.columnPLCID.ReadOnly = true
            Me.columnPLCID.Unique = true
            Me.columnMachineName.MaxLength = 50
            Me.columnQuantityLabelName.MaxLength = 50
            Me.columnPLCType.MaxLength = 20
            Me.columnInQuantityField.MaxLength = 50
            Me.columnInQuantityField2.MaxLength = 50
            Me.columnOutQuantityField.MaxLength = 50
            Me.columnMeasuringUnit.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewInterfaceAdmin_PLCRow() As InterfaceAdmin_PLCRow
            Return CType(Me.NewRow,InterfaceAdmin_PLCRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New InterfaceAdmin_PLCRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(InterfaceAdmin_PLCRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent InterfaceAdmin_PLCRowChanged(Me, New InterfaceAdmin_PLCRowChangeEvent(CType(e.Row,InterfaceAdmin_PLCRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent InterfaceAdmin_PLCRowChanging(Me, New InterfaceAdmin_PLCRowChangeEvent(CType(e.Row,InterfaceAdmin_PLCRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent InterfaceAdmin_PLCRowDeleted(Me, New InterfaceAdmin_PLCRowChangeEvent(CType(e.Row,InterfaceAdmin_PLCRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent InterfaceAdmin_PLCRowDeleting(Me, New InterfaceAdmin_PLCRowChangeEvent(CType(e.Row,InterfaceAdmin_PLCRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveInterfaceAdmin_PLCRow(ByVal row As InterfaceAdmin_PLCRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As datMainCore = New datMainCore
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "InterfaceAdmin_PLCDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class InterfaceAdminDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSCADAID As Global.System.Data.DataColumn
        
        Private columnMachineName As Global.System.Data.DataColumn
        
        Private columnPCName As Global.System.Data.DataColumn
        
        Private columnAdminUserName As Global.System.Data.DataColumn
        
        Private columnAdminPassword As Global.System.Data.DataColumn
        
        Private columnActivePC As Global.System.Data.DataColumn
        
        Private columnScreenDump As Global.System.Data.DataColumn
        
        Private columnWirelessWarningSMSNumber As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "InterfaceAdmin"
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
        Public ReadOnly Property SCADAIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSCADAID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MachineNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMachineName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PCNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPCName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AdminUserNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdminUserName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AdminPasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdminPassword
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ActivePCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActivePC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ScreenDumpColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnScreenDump
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WirelessWarningSMSNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWirelessWarningSMSNumber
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As InterfaceAdminRow
            Get
                Return CType(Me.Rows(index),InterfaceAdminRow)
            End Get
        End Property
        
        Public Event InterfaceAdminRowChanging As InterfaceAdminRowChangeEventHandler
        
        Public Event InterfaceAdminRowChanged As InterfaceAdminRowChangeEventHandler
        
        Public Event InterfaceAdminRowDeleting As InterfaceAdminRowChangeEventHandler
        
        Public Event InterfaceAdminRowDeleted As InterfaceAdminRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddInterfaceAdminRow(ByVal row As InterfaceAdminRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddInterfaceAdminRow(ByVal MachineName As String, ByVal PCName As String, ByVal AdminUserName As String, ByVal AdminPassword As String, ByVal ActivePC As Boolean, ByVal ScreenDump As Boolean, ByVal WirelessWarningSMSNumber As String) As InterfaceAdminRow
            Dim rowInterfaceAdminRow As InterfaceAdminRow = CType(Me.NewRow,InterfaceAdminRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, MachineName, PCName, AdminUserName, AdminPassword, ActivePC, ScreenDump, WirelessWarningSMSNumber}
            rowInterfaceAdminRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowInterfaceAdminRow)
            Return rowInterfaceAdminRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindBySCADAID(ByVal SCADAID As Integer) As InterfaceAdminRow
            Return CType(Me.Rows.Find(New Object() {SCADAID}),InterfaceAdminRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As InterfaceAdminDataTable = CType(MyBase.Clone,InterfaceAdminDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New InterfaceAdminDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSCADAID = MyBase.Columns("SCADAID")
            Me.columnMachineName = MyBase.Columns("MachineName")
            Me.columnPCName = MyBase.Columns("PCName")
            Me.columnAdminUserName = MyBase.Columns("AdminUserName")
            Me.columnAdminPassword = MyBase.Columns("AdminPassword")
            Me.columnActivePC = MyBase.Columns("ActivePC")
            Me.columnScreenDump = MyBase.Columns("ScreenDump")
            Me.columnWirelessWarningSMSNumber = MyBase.Columns("WirelessWarningSMSNumber")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSCADAID = New Global.System.Data.DataColumn("SCADAID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSCADAID)
            Me.columnMachineName = New Global.System.Data.DataColumn("MachineName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMachineName)
            Me.columnPCName = New Global.System.Data.DataColumn("PCName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPCName)
            Me.columnAdminUserName = New Global.System.Data.DataColumn("AdminUserName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdminUserName)
            Me.columnAdminPassword = New Global.System.Data.DataColumn("AdminPassword", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdminPassword)
            Me.columnActivePC = New Global.System.Data.DataColumn("ActivePC", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActivePC)
            Me.columnScreenDump = New Global.System.Data.DataColumn("ScreenDump", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnScreenDump)
            Me.columnWirelessWarningSMSNumber = New Global.System.Data.DataColumn("WirelessWarningSMSNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWirelessWarningSMSNumber)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnSCADAID}, true))
            Me.columnSCADAID.AutoIncrement = true
            Me.columnSCADAID.AllowDBNull = false
            Me.columnSCADAID.ReadOnly = true
            Me.columnSCADAID.Unique = true
            Me.columnMachineName.AllowDBNull = false
            Me.columnMachineName.MaxLength = 50
            Me.columnPCName.AllowDBNull = false
            Me.columnPCName.MaxLength = 50
            Me.columnAdminUserName.AllowDBNull = false
            Me.columnAdminUserName.MaxLength = 12
            Me.columnAdminPassword.AllowDBNull = false
            Me.columnAdminPassword.MaxLength = 12
            Me.columnActivePC.AllowDBNull = false
            Me.columnScreenDump.AllowDBNull = false
            Me.columnWirelessWarningSMSNumber.AllowDBNull = false
            Me.columnWirelessWarningSMSNumber.MaxLength = 10
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewInterfaceAdminRow() As InterfaceAdminRow
            Return CType(Me.NewRow,InterfaceAdminRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New InterfaceAdminRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(InterfaceAdminRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent InterfaceAdminRowChanged(Me, New InterfaceAdminRowChangeEvent(CType(e.Row,InterfaceAdminRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent InterfaceAdminRowChanging(Me, New InterfaceAdminRowChangeEvent(CType(e.Row,InterfaceAdminRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent InterfaceAdminRowDeleted(Me, New InterfaceAdminRowChangeEvent(CType(e.Row,InterfaceAdminRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent InterfaceAdminRowDeleting(Me, New InterfaceAdminRowChangeEvent(CType(e.Row,InterfaceAdminRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveInterfaceAdminRow(ByVal row As InterfaceAdminRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As datMainCore = New datMainCore
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "InterfaceAdminDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class ErrorsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnErrorID As Global.System.Data.DataColumn
        
        Private columnProcedure As Global.System.Data.DataColumn
        
        Private columnTimeHappened As Global.System.Data.DataColumn
        
        Private columnErrorCode As Global.System.Data.DataColumn
        
        Private columnSlaveNumber As Global.System.Data.DataColumn
        
        Private columnStopStatus As Global.System.Data.DataColumn
        
        Private columnShiftStatus As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Errors"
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
        Public ReadOnly Property ErrorIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnErrorID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProcedureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProcedure
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TimeHappenedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTimeHappened
            End Get
        End Property
        
        Public Event ErrorsRowChanging As ErrorsRowChangeEventHandler
        
        Public Event ErrorsRowChanged As ErrorsRowChangeEventHandler
        
        Public Event ErrorsRowDeleting As ErrorsRowChangeEventHandler
        
        Public Event ErrorsRowDeleted As ErrorsRowChangeEventHandler
        
    End Class
    
End Class
