Option Strict Off
Option Explicit On

Partial Public Class datMainCore
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ShiftDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnShiftID = MyBase.Columns("ShiftID")
            Me.columnShiftName = MyBase.Columns("ShiftName")
            Me.columnShiftTime = MyBase.Columns("ShiftTime")
            Me.columnShiftDurationMinutes = MyBase.Columns("ShiftDurationMinutes")
            Me.columnChangeOver = MyBase.Columns("ChangeOver")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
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
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnShiftID}, true))
            Me.columnShiftID.AutoIncrement = true
            Me.columnShiftID.AllowDBNull = false
            Me.columnShiftID.ReadOnly = true
            Me.columnShiftID.Unique = true
            Me.columnShiftName.AllowDBNull = false
            Me.columnShiftName.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewShiftRow() As ShiftRow
            Return CType(Me.NewRow,ShiftRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ShiftRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ShiftRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ShiftRowChangedEvent) Is Nothing) Then
                RaiseEvent ShiftRowChanged(Me, New ShiftRowChangeEvent(CType(e.Row,ShiftRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ShiftRowChangingEvent) Is Nothing) Then
                RaiseEvent ShiftRowChanging(Me, New ShiftRowChangeEvent(CType(e.Row,ShiftRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ShiftRowDeletedEvent) Is Nothing) Then
                RaiseEvent ShiftRowDeleted(Me, New ShiftRowChangeEvent(CType(e.Row,ShiftRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ShiftRowDeletingEvent) Is Nothing) Then
                RaiseEvent ShiftRowDeleting(Me, New ShiftRowChangeEvent(CType(e.Row,ShiftRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveShiftRow(ByVal row As ShiftRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As datMainCore = New datMainCore()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "ShiftDataTable"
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
    Partial Public Class QueryLibraryDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnQueryID As Global.System.Data.DataColumn
        
        Private columnQueryName As Global.System.Data.DataColumn
        
        Private columnSQLQuery As Global.System.Data.DataColumn
        
        Private columnIsStoredProcedure As Global.System.Data.DataColumn
        
        Private columnIsCrystalReport As Global.System.Data.DataColumn
        
        Private columnUsePrintPreview As Global.System.Data.DataColumn
        
        Private columnExcelScript As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "QueryLibrary"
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
        Public ReadOnly Property QueryIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQueryID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QueryNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQueryName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SQLQueryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSQLQuery
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IsStoredProcedureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsStoredProcedure
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IsCrystalReportColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsCrystalReport
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UsePrintPreviewColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUsePrintPreview
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ExcelScriptColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExcelScript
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As QueryLibraryRow
            Get
                Return CType(Me.Rows(index),QueryLibraryRow)
            End Get
        End Property
        
        Public Event QueryLibraryRowChanging As QueryLibraryRowChangeEventHandler
        
        Public Event QueryLibraryRowChanged As QueryLibraryRowChangeEventHandler
        
        Public Event QueryLibraryRowDeleting As QueryLibraryRowChangeEventHandler
        
        Public Event QueryLibraryRowDeleted As QueryLibraryRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddQueryLibraryRow(ByVal row As QueryLibraryRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddQueryLibraryRow(ByVal QueryName As String, ByVal SQLQuery As String, ByVal IsStoredProcedure As Boolean, ByVal IsCrystalReport As Boolean, ByVal UsePrintPreview As Boolean, ByVal ExcelScript As String) As QueryLibraryRow
            Dim rowQueryLibraryRow As QueryLibraryRow = CType(Me.NewRow,QueryLibraryRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, QueryName, SQLQuery, IsStoredProcedure, IsCrystalReport, UsePrintPreview, ExcelScript}
            rowQueryLibraryRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowQueryLibraryRow)
            Return rowQueryLibraryRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByQueryIDQueryName(ByVal QueryID As Integer, ByVal QueryName As String) As QueryLibraryRow
            Return CType(Me.Rows.Find(New Object() {QueryID, QueryName}),QueryLibraryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As QueryLibraryDataTable = CType(MyBase.Clone,QueryLibraryDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New QueryLibraryDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnQueryID = MyBase.Columns("QueryID")
            Me.columnQueryName = MyBase.Columns("QueryName")
            Me.columnSQLQuery = MyBase.Columns("SQLQuery")
            Me.columnIsStoredProcedure = MyBase.Columns("IsStoredProcedure")
            Me.columnIsCrystalReport = MyBase.Columns("IsCrystalReport")
            Me.columnUsePrintPreview = MyBase.Columns("UsePrintPreview")
            Me.columnExcelScript = MyBase.Columns("ExcelScript")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnQueryID = New Global.System.Data.DataColumn("QueryID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQueryID)
            Me.columnQueryName = New Global.System.Data.DataColumn("QueryName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQueryName)
            Me.columnSQLQuery = New Global.System.Data.DataColumn("SQLQuery", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSQLQuery)
            Me.columnIsStoredProcedure = New Global.System.Data.DataColumn("IsStoredProcedure", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsStoredProcedure)
            Me.columnIsCrystalReport = New Global.System.Data.DataColumn("IsCrystalReport", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsCrystalReport)
            Me.columnUsePrintPreview = New Global.System.Data.DataColumn("UsePrintPreview", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUsePrintPreview)
            Me.columnExcelScript = New Global.System.Data.DataColumn("ExcelScript", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExcelScript)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnQueryID, Me.columnQueryName}, true))
            Me.columnQueryID.AutoIncrement = true
            Me.columnQueryID.AllowDBNull = false
            Me.columnQueryID.ReadOnly = true
            Me.columnQueryName.AllowDBNull = false
            Me.columnQueryName.MaxLength = 50
            Me.columnSQLQuery.AllowDBNull = false
            Me.columnSQLQuery.MaxLength = 8000
            Me.columnIsStoredProcedure.AllowDBNull = false
            Me.columnIsCrystalReport.AllowDBNull = false
            Me.columnUsePrintPreview.AllowDBNull = false
            Me.columnExcelScript.AllowDBNull = false
            Me.columnExcelScript.MaxLength = 8000
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewQueryLibraryRow() As QueryLibraryRow
            Return CType(Me.NewRow,QueryLibraryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New QueryLibraryRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(QueryLibraryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.QueryLibraryRowChangedEvent) Is Nothing) Then
                RaiseEvent QueryLibraryRowChanged(Me, New QueryLibraryRowChangeEvent(CType(e.Row,QueryLibraryRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.QueryLibraryRowChangingEvent) Is Nothing) Then
                RaiseEvent QueryLibraryRowChanging(Me, New QueryLibraryRowChangeEvent(CType(e.Row,QueryLibraryRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.QueryLibraryRowDeletedEvent) Is Nothing) Then
                RaiseEvent QueryLibraryRowDeleted(Me, New QueryLibraryRowChangeEvent(CType(e.Row,QueryLibraryRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.QueryLibraryRowDeletingEvent) Is Nothing) Then
                RaiseEvent QueryLibraryRowDeleting(Me, New QueryLibraryRowChangeEvent(CType(e.Row,QueryLibraryRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveQueryLibraryRow(ByVal row As QueryLibraryRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As datMainCore = New datMainCore()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "QueryLibraryDataTable"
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
    Partial Public Class ProductNamePLCDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnPLCID As Global.System.Data.DataColumn
        
        Private columnProductNameID As Global.System.Data.DataColumn
        
        Private columnStandardTime As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ProductNamePLC"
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
        Public ReadOnly Property ProductNameIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProductNameID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StandardTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStandardTime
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As ProductNamePLCRow
            Get
                Return CType(Me.Rows(index),ProductNamePLCRow)
            End Get
        End Property
        
        Public Event ProductNamePLCRowChanging As ProductNamePLCRowChangeEventHandler
        
        Public Event ProductNamePLCRowChanged As ProductNamePLCRowChangeEventHandler
        
        Public Event ProductNamePLCRowDeleting As ProductNamePLCRowChangeEventHandler
        
        Public Event ProductNamePLCRowDeleted As ProductNamePLCRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddProductNamePLCRow(ByVal row As ProductNamePLCRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddProductNamePLCRow(ByVal parentInterfaceAdmin_PLCRowByFK_ProductNamePLC_InterfaceAdmin_PLC As InterfaceAdmin_PLCRow, ByVal parentProductNameRowByFK_ProductNamePLC_ProductName As ProductNameRow, ByVal StandardTime As Single) As ProductNamePLCRow
            Dim rowProductNamePLCRow As ProductNamePLCRow = CType(Me.NewRow,ProductNamePLCRow)
            Dim columnValuesArray() As Object = New Object() {parentInterfaceAdmin_PLCRowByFK_ProductNamePLC_InterfaceAdmin_PLC(0), parentProductNameRowByFK_ProductNamePLC_ProductName(0), StandardTime}
            rowProductNamePLCRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowProductNamePLCRow)
            Return rowProductNamePLCRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByPLCIDProductNameID(ByVal PLCID As Integer, ByVal ProductNameID As Integer) As ProductNamePLCRow
            Return CType(Me.Rows.Find(New Object() {PLCID, ProductNameID}),ProductNamePLCRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ProductNamePLCDataTable = CType(MyBase.Clone,ProductNamePLCDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ProductNamePLCDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnPLCID = MyBase.Columns("PLCID")
            Me.columnProductNameID = MyBase.Columns("ProductNameID")
            Me.columnStandardTime = MyBase.Columns("StandardTime")
        End Sub
        
    End Class
    
End Class
