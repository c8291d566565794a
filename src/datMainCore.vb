' Defines typed tables inside the datMainCore DataSet: change events and an XML schema for a
' group-to-machine table, a GroupItem table keyed by group name plus item number, and an
' ItemSpecification table with an auto-numbered ID. The GroupItem and ItemSpecification tables
' build their columns and constraints in InitClass when created directly. After deserialization or
' cloning they instead rebind their column fields by name through InitVars. New rows come from
' NewRow, which the base table routes to NewRowFromBuilder to create the typed row class. The Add
' helpers fill ItemArray and insert into Rows, where key and null constraints are checked.
' Row-change overrides run the base DataTable handling first and then re-raise the same change as
' a typed event.
Option Strict Off
Option Explicit On

Partial Public Class datMainCore
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GroupMachineDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' The base call comes first, so handlers of the untyped RowChanged event run before
        ''' handlers of the typed GroupMachineRowChanged event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            ' GroupMachineRowChangedEvent is the hidden delegate field that Visual Basic creates
            ' for the event, so the typed event args object is only allocated when a handler is
            ' attached.
            If (Not (Me.GroupMachineRowChangedEvent) Is Nothing) Then
                ' The cast assumes every row in this table is a GroupMachineRow, which holds as
                ' long as rows are created through this table's NewRow.
                RaiseEvent GroupMachineRowChanged(Me, New GroupMachineRowChangeEvent(CType(e.Row,GroupMachineRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Fires before a change is committed; the base handler runs first and the typed event
        ''' follows with the same row and action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.GroupMachineRowChangingEvent) Is Nothing) Then
                RaiseEvent GroupMachineRowChanging(Me, New GroupMachineRowChangeEvent(CType(e.Row,GroupMachineRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised after a row is marked deleted; the row passed to handlers is already in the
        ''' Deleted state, so reading its current values will fail.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.GroupMachineRowDeletedEvent) Is Nothing) Then
                RaiseEvent GroupMachineRowDeleted(Me, New GroupMachineRowChangeEvent(CType(e.Row,GroupMachineRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised before deletion while the row still holds its current values, so handlers can
        ''' still read its fields here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.GroupMachineRowDeletingEvent) Is Nothing) Then
                RaiseEvent GroupMachineRowDeleting(Me, New GroupMachineRowChangeEvent(CType(e.Row,GroupMachineRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Rows.Remove deletes the row and takes it out of the collection at once, unlike Delete,
        ''' which only marks it until AcceptChanges.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveGroupMachineRow(ByVal row As GroupMachineRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Supplies the XML schema type named by the XmlSchemaProvider attribute; the result is a
        ''' sequence of any XML Schema elements followed by one required diffgram element.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' A fresh datMainCore is created on each call only to get its serializable schema and
            ' namespace; no data from it is used.
            Dim ds As datMainCore = New datMainCore()
            ' The whole DataSet schema is added to the caller's schema set so the table type's
            ' fixed namespace attribute resolves against it.
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue as MaxOccurs is how XmlSchemaParticle expresses an unbounded
            ' occurrence count.
            any1.MaxOccurs = Decimal.MaxValue
            ' Lax processing validates the inline schema elements only when a matching schema is
            ' known and skips them otherwise.
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            ' The second wildcard covers the diffgram body that carries the actual row data with
            ' its change state.
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MinOccurs 1 with the default MaxOccurs makes exactly one diffgram element required.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            ' Fixing the namespace attribute to the DataSet's namespace ties the serialized table
            ' to this DataSet's schema.
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            ' The fixed tableTypeName lets a reader map the XML back to GroupMachineDataTable.
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "GroupMachineDataTable"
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
    Partial Public Class GroupItemDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column fields are set either by InitClass, for a new table, or by InitVars, for a
        ''' deserialized or cloned one; the column properties just return them.
        ''' </summary>
        Private columnGroupname As Global.System.Data.DataColumn
        
        Private columnItemNumber As Global.System.Data.DataColumn
        
        Private columnDiscontinuedDate As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Sets the table name before InitClass so columns and constraints are created on a table
        ''' already named GroupItem.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "GroupItem"
            ' BeginInit and EndInit put InitClass inside the table's initialization phase, where
            ' the base table defers some schema work until EndInit.
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies table-level settings from an existing table but creates no columns, so the column
        ''' fields are not set by this constructor.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' Case sensitivity, locale and namespace are copied only when the source table
            ' overrides its DataSet's value; otherwise the copy keeps inheriting from whatever
            ' DataSet it joins. The source table must belong to a DataSet, because table.DataSet
            ' is read directly.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their string names, so two CultureInfo objects for the same
            ' culture count as equal.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' The base constructor restores columns and rows from the serialized data; InitVars then
        ''' finds those columns by name to refill the typed column fields.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GroupnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroupname
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ItemNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnItemNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DiscontinuedDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDiscontinuedDate
            End Get
        End Property
        
        ''' <summary>
        ''' Same value as Rows.Count, including rows that are marked deleted but not yet accepted;
        ''' Browsable(false) hides it from designer property grids.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Indexes Rows directly, so an index below 0 or at Count or above throws; the cast holds
        ''' because the table only creates GroupItemRow instances.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As GroupItemRow
            Get
                Return CType(Me.Rows(index),GroupItemRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Typed counterparts of the base RowChanging, RowChanged, RowDeleting and RowDeleted
        ''' events, raised from the overrides below.
        ''' </summary>
        Public Event GroupItemRowChanging As GroupItemRowChangeEventHandler
        
        Public Event GroupItemRowChanged As GroupItemRowChangeEventHandler
        
        Public Event GroupItemRowDeleting As GroupItemRowChangeEventHandler
        
        Public Event GroupItemRowDeleted As GroupItemRowChangeEventHandler
        
        ''' <summary>
        ''' Adds a row already made by NewGroupItemRow; the primary key and non-null rules are
        ''' checked here and a violation throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddGroupItemRow(ByVal row As GroupItemRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Builds and adds a row in one call, taking Groupname from the parent GroupMachine row
        ''' instead of a string.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddGroupItemRow(ByVal parentGroupMachineRowByFK_GroupMachine_GroupItem As GroupMachineRow, ByVal ItemNumber As String, ByVal DiscontinuedDate As Date) As GroupItemRow
            Dim rowGroupItemRow As GroupItemRow = CType(Me.NewRow,GroupItemRow)
            ' The Groupname value is read from column ordinal 1 of the parent row, so the parent
            ' must not be Nothing and that column's position must not change. For example, if the
            ' parent's column 1 holds "Line A", the new row gets Groupname "Line A".
            Dim columnValuesArray() As Object = New Object() {parentGroupMachineRowByFK_GroupMachine_GroupItem(1), ItemNumber, DiscontinuedDate}
            rowGroupItemRow.ItemArray = columnValuesArray
            ' Adding can throw a ConstraintException when the same Groupname and ItemNumber pair
            ' already exists, or when either of those values is null.
            Me.Rows.Add(rowGroupItemRow)
            Return rowGroupItemRow
        End Function
        
        ''' <summary>
        ''' Looks up by the composite primary key; values must be given in key order, Groupname then
        ''' ItemNumber. Returns Nothing when no row matches.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByGroupnameItemNumber(ByVal Groupname As String, ByVal ItemNumber As String) As GroupItemRow
            Return CType(Me.Rows.Find(New Object() {Groupname, ItemNumber}),GroupItemRow)
        End Function
        
        ''' <summary>
        ''' Enumerates the Rows collection as untyped objects, so callers need to cast each item to
        ''' GroupItemRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' The base Clone copies the schema into a new instance from CreateInstance; InitVars then
        ''' rebinds the column fields to the columns the clone actually holds.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As GroupItemDataTable = CType(MyBase.Clone,GroupItemDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Used by the base table whenever it needs a new empty table of this type, as in Clone and
        ''' Copy, so the result stays a GroupItemDataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New GroupItemDataTable()
        End Function
        
        ''' <summary>
        ''' Looks columns up by name, so renaming a column in InitClass without changing it here
        ''' leaves the matching field Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnGroupname = MyBase.Columns("Groupname")
            Me.columnItemNumber = MyBase.Columns("ItemNumber")
            Me.columnDiscontinuedDate = MyBase.Columns("DiscontinuedDate")
        End Sub
        
        ''' <summary>
        ''' Creates the three columns in ordinal order Groupname, ItemNumber, DiscontinuedDate; the
        ''' Add helper's value array relies on that order.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnGroupname = New Global.System.Data.DataColumn("Groupname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroupname)
            Me.columnItemNumber = New Global.System.Data.DataColumn("ItemNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnItemNumber)
            Me.columnDiscontinuedDate = New Global.System.Data.DataColumn("DiscontinuedDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDiscontinuedDate)
            ' The final True makes this unique constraint the primary key, which
            ' FindByGroupnameItemNumber uses.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnGroupname, Me.columnItemNumber}, true))
            Me.columnGroupname.AllowDBNull = false
            ' Setting a Groupname or ItemNumber longer than 50 characters throws; DiscontinuedDate
            ' has no limits and allows DBNull.
            Me.columnGroupname.MaxLength = 50
            Me.columnItemNumber.AllowDBNull = false
            Me.columnItemNumber.MaxLength = 50
        End Sub
        
        ''' <summary>
        ''' Returns a detached row with the table's schema; it is not in Rows until AddGroupItemRow
        ''' is called.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewGroupItemRow() As GroupItemRow
            Return CType(Me.NewRow,GroupItemRow)
        End Function
        
        ''' <summary>
        ''' Called by the base NewRow, so every row this table creates is a GroupItemRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GroupItemRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base table which row class to use when it builds row arrays for this table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(GroupItemRow)
        End Function
        
        ''' <summary>
        ''' Base handling runs first, then the typed GroupItemRowChanged event is raised only when a
        ''' handler is attached.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.GroupItemRowChangedEvent) Is Nothing) Then
                RaiseEvent GroupItemRowChanged(Me, New GroupItemRowChangeEvent(CType(e.Row,GroupItemRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.GroupItemRowChangingEvent) Is Nothing) Then
                RaiseEvent GroupItemRowChanging(Me, New GroupItemRowChangeEvent(CType(e.Row,GroupItemRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.GroupItemRowDeletedEvent) Is Nothing) Then
                RaiseEvent GroupItemRowDeleted(Me, New GroupItemRowChangeEvent(CType(e.Row,GroupItemRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.GroupItemRowDeletingEvent) Is Nothing) Then
                RaiseEvent GroupItemRowDeleting(Me, New GroupItemRowChangeEvent(CType(e.Row,GroupItemRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Removes the row from the collection immediately rather than marking it deleted, so no
        ''' deleted-row change is kept for later update.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveGroupItemRow(ByVal row As GroupItemRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Same schema shape as for the group-to-machine table; only the fixed tableTypeName
        ''' differs.
        ''' </summary>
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
            attribute2.FixedValue = "GroupItemDataTable"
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
    Partial Public Class ItemSpecificationDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' ItemSpecID is the auto-numbered, read-only primary key; ItemNumber and Definition hold
        ''' the caller's data.
        ''' </summary>
        Private columnItemSpecID As Global.System.Data.DataColumn
        
        Private columnItemNumber As Global.System.Data.DataColumn
        
        Private columnDefinition As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Names the table ItemSpecification, then creates columns and the key inside the BeginInit
        ''' and EndInit pair.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ItemSpecification"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies only settings that differ from the source's DataSet, plus prefix and minimum
        ''' capacity, and creates no columns.
        ''' </summary>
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
        
        ''' <summary>
        ''' Restores columns from serialized data, then rebinds the typed column fields by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ItemSpecIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnItemSpecID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ItemNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnItemNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DefinitionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDefinition
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Throws on an out-of-range index; the cast holds because NewRowFromBuilder only makes
        ''' ItemSpecificationRow instances.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ItemSpecificationRow
            Get
                Return CType(Me.Rows(index),ItemSpecificationRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Typed events raised after the matching base event, from the overrides below.
        ''' </summary>
        Public Event ItemSpecificationRowChanging As ItemSpecificationRowChangeEventHandler
        
        Public Event ItemSpecificationRowChanged As ItemSpecificationRowChangeEventHandler
        
        Public Event ItemSpecificationRowDeleting As ItemSpecificationRowChangeEventHandler
        
        Public Event ItemSpecificationRowDeleted As ItemSpecificationRowChangeEventHandler
        
        ''' <summary>
        ''' Inserts a row from NewItemSpecificationRow; ItemSpecID is already assigned from the
        ''' auto-increment counter when the row is created.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddItemSpecificationRow(ByVal row As ItemSpecificationRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Takes no ID argument because ItemSpecID is filled automatically.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddItemSpecificationRow(ByVal ItemNumber As String, ByVal Definition As Boolean) As ItemSpecificationRow
            Dim rowItemSpecificationRow As ItemSpecificationRow = CType(Me.NewRow,ItemSpecificationRow)
            ' Nothing in the ItemSpecID slot leaves the auto-incremented value in place instead of
            ' writing to the read-only column. With the default seed 0 and step 1, the first row
            ' gets 0 and the next gets 1.
            Dim columnValuesArray() As Object = New Object() {Nothing, ItemNumber, Definition}
            rowItemSpecificationRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowItemSpecificationRow)
            Return rowItemSpecificationRow
        End Function
        
        ''' <summary>
        ''' Looks up by the single-column primary key and returns Nothing when the ID is not
        ''' present.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByItemSpecID(ByVal ItemSpecID As Integer) As ItemSpecificationRow
            Return CType(Me.Rows.Find(New Object() {ItemSpecID}),ItemSpecificationRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' InitVars after the base Clone makes the clone's column fields point at its own columns,
        ''' not the source table's.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ItemSpecificationDataTable = CType(MyBase.Clone,ItemSpecificationDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ItemSpecificationDataTable()
        End Function
        
        ''' <summary>
        ''' The three names must match the names given in InitClass, or the corresponding column
        ''' property returns Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnItemSpecID = MyBase.Columns("ItemSpecID")
            Me.columnItemNumber = MyBase.Columns("ItemNumber")
            Me.columnDefinition = MyBase.Columns("Definition")
        End Sub
        
        ''' <summary>
        ''' Creates ItemSpecID, ItemNumber and Definition in that ordinal order, which the value
        ''' array in AddItemSpecificationRow follows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnItemSpecID = New Global.System.Data.DataColumn("ItemSpecID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnItemSpecID)
            Me.columnItemNumber = New Global.System.Data.DataColumn("ItemNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnItemNumber)
            Me.columnDefinition = New Global.System.Data.DataColumn("Definition", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDefinition)
            ' The True argument makes ItemSpecID the primary key used by FindByItemSpecID.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnItemSpecID}, true))
            ' AutoIncrement uses the default seed and step, since neither is set here.
            Me.columnItemSpecID.AutoIncrement = true
            Me.columnItemSpecID.AllowDBNull = false
            ' ReadOnly stops code from changing ItemSpecID after the row is added; the value comes
            ' only from the auto-increment counter.
            Me.columnItemSpecID.ReadOnly = true
            Me.columnItemSpecID.Unique = true
            ' ItemNumber is required and limited to 50 characters; Definition has no null rule
            ' set, so it may stay DBNull.
            Me.columnItemNumber.AllowDBNull = false
            Me.columnItemNumber.MaxLength = 50
        End Sub
        
        ''' <summary>
        ''' Returns a detached row whose ItemSpecID is already taken from the counter; the row is
        ''' not in Rows until it is added.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewItemSpecificationRow() As ItemSpecificationRow
            Return CType(Me.NewRow,ItemSpecificationRow)
        End Function
        
        ''' <summary>
        ''' Makes the base NewRow produce ItemSpecificationRow instances, which the casts in Item
        ''' and the event overrides rely on.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ItemSpecificationRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ItemSpecificationRow)
        End Function
        
        ''' <summary>
        ''' Untyped RowChanged handlers run first, then the typed event when a handler is attached.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ItemSpecificationRowChangedEvent) Is Nothing) Then
                RaiseEvent ItemSpecificationRowChanged(Me, New ItemSpecificationRowChangeEvent(CType(e.Row,ItemSpecificationRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised before the change is committed; base handling runs first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ItemSpecificationRowChangingEvent) Is Nothing) Then
                RaiseEvent ItemSpecificationRowChanging(Me, New ItemSpecificationRowChangeEvent(CType(e.Row,ItemSpecificationRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' The row given to handlers is already deleted, so its current values cannot be read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ItemSpecificationRowDeletedEvent) Is Nothing) Then
                RaiseEvent ItemSpecificationRowDeleted(Me, New ItemSpecificationRowChangeEvent(CType(e.Row,ItemSpecificationRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised while the row still has current values, before the base table marks it deleted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ItemSpecificationRowDeletingEvent) Is Nothing) Then
                RaiseEvent ItemSpecificationRowDeleting(Me, New ItemSpecificationRowChangeEvent(CType(e.Row,ItemSpecificationRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the row out of Rows at once, with no deleted state kept for later AcceptChanges or
        ''' update.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveItemSpecificationRow(ByVal row As ItemSpecificationRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
