Option Strict Off
Option Explicit On

Partial Public Class datMainCore
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ShiftNameOverviewDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ShiftNameIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShiftNameID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ShiftNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShiftName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SwitchPositionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSwitchPosition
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As ShiftNameOverviewRow
            Get
                Return CType(Me.Rows(index),ShiftNameOverviewRow)
            End Get
        End Property
        
        Public Event ShiftNameOverviewRowChanging As ShiftNameOverviewRowChangeEventHandler
        
        Public Event ShiftNameOverviewRowChanged As ShiftNameOverviewRowChangeEventHandler
        
        Public Event ShiftNameOverviewRowDeleting As ShiftNameOverviewRowChangeEventHandler
        
        Public Event ShiftNameOverviewRowDeleted As ShiftNameOverviewRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddShiftNameOverviewRow(ByVal row As ShiftNameOverviewRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddShiftNameOverviewRow(ByVal PLCID As Integer, ByVal MachineName As String, ByVal ShiftName As String, ByVal SwitchPosition As String) As ShiftNameOverviewRow
            Dim rowShiftNameOverviewRow As ShiftNameOverviewRow = CType(Me.NewRow,ShiftNameOverviewRow)
            rowShiftNameOverviewRow.ItemArray = New Object() {PLCID, MachineName, Nothing, ShiftName, SwitchPosition}
            Me.Rows.Add(rowShiftNameOverviewRow)
            Return rowShiftNameOverviewRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ShiftNameOverviewDataTable = CType(MyBase.Clone,ShiftNameOverviewDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ShiftNameOverviewDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnPLCID = MyBase.Columns("PLCID")
            Me.columnMachineName = MyBase.Columns("MachineName")
            Me.columnShiftNameID = MyBase.Columns("ShiftNameID")
            Me.columnShiftName = MyBase.Columns("ShiftName")
            Me.columnSwitchPosition = MyBase.Columns("SwitchPosition")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnPLCID = New Global.System.Data.DataColumn("PLCID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPLCID)
            Me.columnMachineName = New Global.System.Data.DataColumn("MachineName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMachineName)
            Me.columnShiftNameID = New Global.System.Data.DataColumn("ShiftNameID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShiftNameID)
            Me.columnShiftName = New Global.System.Data.DataColumn("ShiftName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShiftName)
            Me.columnSwitchPosition = New Global.System.Data.DataColumn("SwitchPosition", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSwitchPosition)
            Me.columnPLCID.AllowDBNull = false
            Me.columnMachineName.MaxLength = 50
            Me.columnShiftNameID.AutoIncrement = true
            Me.columnShiftNameID.AllowDBNull = false
            Me.columnShiftNameID.ReadOnly = true
            Me.columnShiftName.AllowDBNull = false
            Me.columnShiftName.MaxLength = 20
            Me.columnSwitchPosition.AllowDBNull = false
            Me.columnSwitchPosition.MaxLength = 20
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewShiftNameOverviewRow() As ShiftNameOverviewRow
            Return CType(Me.NewRow,ShiftNameOverviewRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ShiftNameOverviewRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ShiftNameOverviewRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ShiftNameOverviewRowChangedEvent) Is Nothing) Then
                RaiseEvent ShiftNameOverviewRowChanged(Me, New ShiftNameOverviewRowChangeEvent(CType(e.Row,ShiftNameOverviewRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ShiftNameOverviewRowChangingEvent) Is Nothing) Then
                RaiseEvent ShiftNameOverviewRowChanging(Me, New ShiftNameOverviewRowChangeEvent(CType(e.Row,ShiftNameOverviewRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ShiftNameOverviewRowDeletedEvent) Is Nothing) Then
                RaiseEvent ShiftNameOverviewRowDeleted(Me, New ShiftNameOverviewRowChangeEvent(CType(e.Row,ShiftNameOverviewRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ShiftNameOverviewRowDeletingEvent) Is Nothing) Then
                RaiseEvent ShiftNameOverviewRowDeleting(Me, New ShiftNameOverviewRowChangeEvent(CType(e.Row,ShiftNameOverviewRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveShiftNameOverviewRow(ByVal row As ShiftNameOverviewRow)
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
            attribute2.FixedValue = "ShiftNameOverviewDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class ShiftsOverviewDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnPLCID As Global.System.Data.DataColumn
        
        Private columnMachineName As Global.System.Data.DataColumn
        
        Private columnShiftID As Global.System.Data.DataColumn
        
        Private columnShiftName As Global.System.Data.DataColumn
        
        Private columnShiftTime As Global.System.Data.DataColumn
        
        Private columnShiftDurationMinutes As Global.System.Data.DataColumn
        
        Private columnChangeOver As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ShiftsOverview"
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
        Public ReadOnly Property PLCIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPLCID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MachineNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMachineName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ShiftIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShiftID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ShiftNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShiftName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ShiftTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShiftTime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ShiftDurationMinutesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShiftDurationMinutes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ChangeOverColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChangeOver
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As ShiftsOverviewRow
            Get
                Return CType(Me.Rows(index),ShiftsOverviewRow)
            End Get
        End Property
        
        Public Event ShiftsOverviewRowChanging As ShiftsOverviewRowChangeEventHandler
        
        Public Event ShiftsOverviewRowChanged As ShiftsOverviewRowChangeEventHandler
        
        Public Event ShiftsOverviewRowDeleting As ShiftsOverviewRowChangeEventHandler
        
        Public Event ShiftsOverviewRowDeleted As ShiftsOverviewRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddShiftsOverviewRow(ByVal row As ShiftsOverviewRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddShiftsOverviewRow(ByVal PLCID As Integer, ByVal MachineName As String, ByVal ShiftName As String, ByVal ShiftTime As Date, ByVal ShiftDurationMinutes As Integer, ByVal ChangeOver As Boolean) As ShiftsOverviewRow
            Dim rowShiftsOverviewRow As ShiftsOverviewRow = CType(Me.NewRow,ShiftsOverviewRow)
            rowShiftsOverviewRow.ItemArray = New Object() {PLCID, MachineName, Nothing, ShiftName, ShiftTime, ShiftDurationMinutes, ChangeOver}
            Me.Rows.Add(rowShiftsOverviewRow)
            Return rowShiftsOverviewRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ShiftsOverviewDataTable = CType(MyBase.Clone,ShiftsOverviewDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ShiftsOverviewDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnPLCID = MyBase.Columns("PLCID")
            Me.columnMachineName = MyBase.Columns("MachineName")
            Me.columnShiftID = MyBase.Columns("ShiftID")
            Me.columnShiftName = MyBase.Columns("ShiftName")
            Me.columnShiftTime = MyBase.Columns("ShiftTime")
            Me.columnShiftDurationMinutes = MyBase.Columns("ShiftDurationMinutes")
            Me.columnChangeOver = MyBase.Columns("ChangeOver")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnPLCID = New Global.System.Data.DataColumn("PLCID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPLCID)
            Me.columnMachineName = New Global.System.Data.DataColumn("MachineName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMachineName)
            Me.columnShiftID = New Global.System.Data.DataColumn("ShiftID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShiftID)
            Me.columnShiftName = New Global.System.Data.DataColumn("ShiftName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShiftName)
            Me.columnShiftTime = New Global.System.Data.DataColumn("ShiftTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShiftTime)
            Me.columnShiftDurationMinutes = New Global.System.Data.DataColumn("ShiftDurationMinutes", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShiftDurationMinutes)
            Me.columnChangeOver = New Global.System.Data.DataColumn("ChangeOver", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChangeOver)
            Me.columnPLCID.AllowDBNull = false
            Me.columnMachineName.MaxLength = 50
            Me.columnShiftID.AutoIncrement = true
            Me.columnShiftID.AllowDBNull = false
            Me.columnShiftID.ReadOnly = true
            Me.columnShiftName.AllowDBNull = false
            Me.columnShiftName.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewShiftsOverviewRow() As ShiftsOverviewRow
            Return CType(Me.NewRow,ShiftsOverviewRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ShiftsOverviewRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ShiftsOverviewRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ShiftsOverviewRowChangedEvent) Is Nothing) Then
                RaiseEvent ShiftsOverviewRowChanged(Me, New ShiftsOverviewRowChangeEvent(CType(e.Row,ShiftsOverviewRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ShiftsOverviewRowChangingEvent) Is Nothing) Then
                RaiseEvent ShiftsOverviewRowChanging(Me, New ShiftsOverviewRowChangeEvent(CType(e.Row,ShiftsOverviewRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ShiftsOverviewRowDeletedEvent) Is Nothing) Then
                RaiseEvent ShiftsOverviewRowDeleted(Me, New ShiftsOverviewRowChangeEvent(CType(e.Row,ShiftsOverviewRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ShiftsOverviewRowDeletingEvent) Is Nothing) Then
                RaiseEvent ShiftsOverviewRowDeleting(Me, New ShiftsOverviewRowChangeEvent(CType(e.Row,ShiftsOverviewRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveShiftsOverviewRow(ByVal row As ShiftsOverviewRow)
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
            attribute2.FixedValue = "ShiftsOverviewDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class GroupMachineRow
        Inherits Global.System.Data.DataRow
        
        Private tableGroupMachine As GroupMachineDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGroupMachine = CType(Me.Table,GroupMachineDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupMachineID() As Integer
            Get
                Return CType(Me(Me.tableGroupMachine.GroupMachineIDColumn),Integer)
            End Get
            Set
                Me(Me.tableGroupMachine.GroupMachineIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupName() As String
            Get
                Return CType(Me(Me.tableGroupMachine.GroupNameColumn),String)
            End Get
            Set
                Me(Me.tableGroupMachine.GroupNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MachineID() As String
            Get
                Return CType(Me(Me.tableGroupMachine.MachineIDColumn),String)
            End Get
            Set
                Me(Me.tableGroupMachine.MachineIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MoveTo() As Date
            Get
                Return CType(Me(Me.tableGroupMachine.MoveToColumn),Date)
            End Get
            Set
                Me(Me.tableGroupMachine.MoveToColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MoveFrom() As Date
            Get
                Try 
                    Return CType(Me(Me.tableGroupMachine.MoveFromColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MoveFrom' in table 'GroupMachine' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGroupMachine.MoveFromColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMoveFromNull() As Boolean
            Return Me.IsNull(Me.tableGroupMachine.MoveFromColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMoveFromNull()
            Me(Me.tableGroupMachine.MoveFromColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetDelayCodeRows() As DelayCodeRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("FK_GroupMachine_DelayCode")),DelayCodeRow())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetGroupItemRows() As GroupItemRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("FK_GroupMachine_GroupItem")),GroupItemRow())
        End Function
    End Class
    
End Class
