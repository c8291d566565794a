' Strongly typed row classes nested in the datMainCore DataSet give callers named, typed
' properties instead of raw DataRow indexing by column. Each row class keeps a reference to its
' owning typed table, taken once in its constructor, and every property reads or writes the cell
' through that table's column objects. Nullable columns use the same pattern throughout: the
' getter wraps the cast and turns an InvalidCastException into a StrongTypingException, and
' IsXNull/SetXNull pairs test for DBNull or store it. Named DataRelations link the tables, so a
' ProductNamePLC row can reach its parent rows, and ProductName and InterfaceAdmin_PLC rows can
' list their ProductNamePLC children.
Partial Public Class datMainCore
    Inherits Global.System.Data.DataSet
    
    Partial Public Class QueryLibraryRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' ExcelScript has no null guard. If the cell holds DBNull, the getter's CType fails with a
        ''' plain InvalidCastException instead of a StrongTypingException, so callers must only read
        ''' it when the column is known to be filled.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ExcelScript() As String
            Get
                Return CType(Me(Me.tableQueryLibrary.ExcelScriptColumn),String)
            End Get
            Set
                ' Writing through the DataRow indexer converts the value to the column's DataType.
                ' It also runs the table's column-change events and constraint checks before the
                ' value is stored.
                Me(Me.tableQueryLibrary.ExcelScriptColumn) = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Row type for the ProductNamePLC table. It holds an integer PLCID, an integer ProductNameID
    ''' and a Single StandardTime, and it navigates to five parent rows through five differently
    ''' named relations.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ProductNamePLCRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed view of Me.Table, cached so each accessor can reach its DataColumn objects without
        ''' recasting the table on every call.
        ''' </summary>
        Private tableProductNamePLC As ProductNamePLCDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast succeeds only when the row builder belongs to a ProductNamePLCDataTable.
            ' Any other table type throws InvalidCastException here, before the row exists.
            Me.tableProductNamePLC = CType(Me.Table,ProductNamePLCDataTable)
        End Sub
        
        ''' <summary>
        ''' No DBNull guard on this getter. A DBNull PLCID surfaces as an InvalidCastException from
        ''' CType rather than a StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PLCID() As Integer
            Get
                Return CType(Me(Me.tableProductNamePLC.PLCIDColumn),Integer)
            End Get
            Set
                Me(Me.tableProductNamePLC.PLCIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProductNameID() As Integer
            Get
                Return CType(Me(Me.tableProductNamePLC.ProductNameIDColumn),Integer)
            End Get
            Set
                Me(Me.tableProductNamePLC.ProductNameIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' StandardTime is read as a Single. With no guard, DBNull in this cell fails the cast
        ''' directly.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StandardTime() As Single
            Get
                Return CType(Me(Me.tableProductNamePLC.StandardTimeColumn),Single)
            End Get
            Set
                Me(Me.tableProductNamePLC.StandardTimeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' GetParentRow follows the named relation from this row's foreign-key columns to the
        ''' matching ProductName row, and returns Nothing when no parent matches. The setter calls
        ''' SetParentRow, which copies the parent's key values into this row's related columns, so
        ''' assigning a parent also changes those columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProductNameRow() As ProductNameRow
            Get
                ' The relation is looked up by its exact name on every access, so renaming it in
                ' the schema without changing this string breaks the lookup.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_ProductNamePLC_ProductName")),ProductNameRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_ProductNamePLC_ProductName"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InterfaceAdmin_PLCRow() As InterfaceAdmin_PLCRow
            Get
                ' The same pattern, but through the relation to InterfaceAdmin_PLC. The result is
                ' cast to InterfaceAdmin_PLCRow, so the relation's parent table must produce that
                ' row type.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_ProductNamePLC_InterfaceAdmin_PLC")),InterfaceAdmin_PLCRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_ProductNamePLC_InterfaceAdmin_PLC"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProductOverviewRow() As ProductOverviewRow
            Get
                ' The relation name ends in 1 but its parent is cast to ProductOverviewRow. The
                ' string alone decides which parent table is used, so it must stay paired with
                ' this row type.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_ProductNamePLC_InterfaceAdmin_PLC1")),ProductOverviewRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_ProductNamePLC_InterfaceAdmin_PLC1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftNameOverviewRow() As ShiftNameOverviewRow
            Get
                ' The relation name ends in 2, and the result is cast to ShiftNameOverviewRow.
                ' Assigning Nothing through the setter clears the link by writing nulls into the
                ' child key columns.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_ProductNamePLC_InterfaceAdmin_PLC2")),ShiftNameOverviewRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_ProductNamePLC_InterfaceAdmin_PLC2"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftsOverviewRow() As ShiftsOverviewRow
            Get
                ' The relation name ends in 3, and the result is cast to ShiftsOverviewRow. Each
                ' of the five parent properties reads a different relation, so they can return
                ' unrelated rows for the same ProductNamePLC row.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_ProductNamePLC_InterfaceAdmin_PLC3")),ShiftsOverviewRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_ProductNamePLC_InterfaceAdmin_PLC3"))
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Row type for the ProductName table. ProductNameID and ProductName are read without null
    ''' guards, while ProductCode and SwitchPosition may hold DBNull and come with Is/Set null
    ''' helpers.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ProductNameRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed table reference, filled once in the constructor and used by every column accessor
        ''' below.
        ''' </summary>
        Private tableProductName As ProductNameDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Same precondition as the other row types: the row must belong to a
            ' ProductNameDataTable, or this cast throws.
            Me.tableProductName = CType(Me.Table,ProductNameDataTable)
        End Sub
        
        ''' <summary>
        ''' The integer ID is cast directly. A DBNull here raises InvalidCastException from the
        ''' getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProductNameID() As Integer
            Get
                Return CType(Me(Me.tableProductName.ProductNameIDColumn),Integer)
            End Get
            Set
                Me(Me.tableProductName.ProductNameIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' ProductName is read as a String without a guard, so a DBNull cell makes the getter
        ''' throw.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProductName() As String
            Get
                Return CType(Me(Me.tableProductName.ProductNameColumn),String)
            End Get
            Set
                Me(Me.tableProductName.ProductNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProductCode() As String
            Get
                ' The cast sits inside Try so that a DBNull cell becomes a descriptive
                ' StrongTypingException. For example, a cell holding "A12" returns "A12", while a
                ' DBNull cell throws, with the original InvalidCastException kept as the inner
                ' exception.
                Try 
                    Return CType(Me(Me.tableProductName.ProductCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' Every InvalidCastException from the cast is reported with the DBNull
                    ' message. Callers that need to tell an empty cell from a filled one should
                    ' call IsProductCodeNull first instead of catching this.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProductCode' in table 'ProductName' is DBNull.", e)
                End Try
            End Get
            Set
                ' Assigning Nothing is not the same as SetProductCodeNull. Use SetProductCodeNull
                ' to store DBNull explicitly.
                Me(Me.tableProductName.ProductCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SwitchPosition() As String
            Get
                Try 
                    ' Same guarded read as ProductCode: DBNull turns into a StrongTypingException
                    ' naming SwitchPosition.
                    Return CType(Me(Me.tableProductName.SwitchPositionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SwitchPosition' in table 'ProductName' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProductName.SwitchPositionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProductCodeNull() As Boolean
            ' DataRow.IsNull tests the current cell for DBNull. This is the check to make before
            ' reading ProductCode to avoid the exception.
            Return Me.IsNull(Me.tableProductName.ProductCodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProductCodeNull()
            ' Convert.DBNull is the DBNull.Value singleton. Storing it marks the cell as null, so
            ' IsProductCodeNull returns True afterwards and the getter throws.
            Me(Me.tableProductName.ProductCodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSwitchPositionNull() As Boolean
            ' Paired with the guarded SwitchPosition getter, so a caller can branch on an empty
            ' cell before reading it.
            Return Me.IsNull(Me.tableProductName.SwitchPositionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSwitchPositionNull()
            ' Clears SwitchPosition by writing DBNull through the indexer, which runs the same
            ' column-change events as an ordinary assignment.
            Me(Me.tableProductName.SwitchPositionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetProductNamePLCRows() As ProductNamePLCRow()
            ' GetChildRows returns the ProductNamePLC rows whose foreign keys match this row under
            ' the named relation. It returns an empty array, not Nothing, when there are none, so
            ' the result can be looped over directly.
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("FK_ProductNamePLC_ProductName")),ProductNamePLCRow())
        End Function
    End Class
    
    ''' <summary>
    ''' Row type for InterfaceAdmin_PLC. Only PLCID is read unguarded; every other column may hold
    ''' DBNull and has a guarded getter plus Is/Set null helpers. It links up to one GroupMachine
    ''' row and down to three child tables.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class InterfaceAdmin_PLCRow
        Inherits Global.System.Data.DataRow
        
        Private tableInterfaceAdmin_PLC As InterfaceAdmin_PLCDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The row must come from an InterfaceAdmin_PLCDataTable. The cached reference supplies
            ' all the column objects used below.
            Me.tableInterfaceAdmin_PLC = CType(Me.Table,InterfaceAdmin_PLCDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PLCID() As Integer
            Get
                ' PLCID is the only unguarded scalar getter in this class, so DBNull here fails
                ' with InvalidCastException.
                Return CType(Me(Me.tableInterfaceAdmin_PLC.PLCIDColumn),Integer)
            End Get
            Set
                Me(Me.tableInterfaceAdmin_PLC.PLCIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MachineName() As String
            Get
                Try 
                    ' A DBNull MachineName becomes a StrongTypingException. Use IsMachineNameNull
                    ' to test first.
                    Return CType(Me(Me.tableInterfaceAdmin_PLC.MachineNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MachineName' in table 'InterfaceAdmin_PLC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterfaceAdmin_PLC.MachineNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CensorConstant() As Single
            Get
                Try 
                    ' The value is read as a Single. A DBNull cell is wrapped in
                    ' StrongTypingException like the other guarded columns.
                    Return CType(Me(Me.tableInterfaceAdmin_PLC.CensorConstantColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CensorConstant' in table 'InterfaceAdmin_PLC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterfaceAdmin_PLC.CensorConstantColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SlaveNumber() As Byte
            Get
                Try 
                    ' SlaveNumber is typed as Byte, so only 0 to 255 can be assigned through this
                    ' property. For example, 200 round-trips, while a DBNull cell throws
                    ' StrongTypingException on read.
                    Return CType(Me(Me.tableInterfaceAdmin_PLC.SlaveNumberColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SlaveNumber' in table 'InterfaceAdmin_PLC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterfaceAdmin_PLC.SlaveNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QuantityLabelName() As String
            Get
                Try 
                    Return CType(Me(Me.tableInterfaceAdmin_PLC.QuantityLabelNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QuantityLabelName' in table 'InterfaceAdmin_PLC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterfaceAdmin_PLC.QuantityLabelNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LastUpdateTime() As Date
            Get
                Try 
                    ' The value is cast to Date. A missing timestamp is reported through
                    ' StrongTypingException rather than as a default date, so check
                    ' IsLastUpdateTimeNull before reading.
                    Return CType(Me(Me.tableInterfaceAdmin_PLC.LastUpdateTimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LastUpdateTime' in table 'InterfaceAdmin_PLC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterfaceAdmin_PLC.LastUpdateTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PortNumber() As Integer
            Get
                Try 
                    ' The integer port is read with the same DBNull guard. An empty cell cannot be
                    ' told from a real value except through IsPortNumberNull.
                    Return CType(Me(Me.tableInterfaceAdmin_PLC.PortNumberColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PortNumber' in table 'InterfaceAdmin_PLC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterfaceAdmin_PLC.PortNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PLCType() As String
            Get
                Try 
                    Return CType(Me(Me.tableInterfaceAdmin_PLC.PLCTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PLCType' in table 'InterfaceAdmin_PLC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterfaceAdmin_PLC.PLCTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SCADARequestTime() As Integer
            Get
                Try 
                    ' SCADARequestTime and the three interval columns below are plain integers.
                    ' This code attaches no unit or range to them, so any Integer can be stored.
                    Return CType(Me(Me.tableInterfaceAdmin_PLC.SCADARequestTimeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SCADARequestTime' in table 'InterfaceAdmin_PLC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterfaceAdmin_PLC.SCADARequestTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ScreenDumpInterval() As Integer
            Get
                Try 
                    ' Guarded integer read. DBNull raises StrongTypingException naming
                    ' ScreenDumpInterval.
                    Return CType(Me(Me.tableInterfaceAdmin_PLC.ScreenDumpIntervalColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ScreenDumpInterval' in table 'InterfaceAdmin_PLC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterfaceAdmin_PLC.ScreenDumpIntervalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ScadaRunInterval() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableInterfaceAdmin_PLC.ScadaRunIntervalColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ScadaRunInterval' in table 'InterfaceAdmin_PLC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterfaceAdmin_PLC.ScadaRunIntervalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ScadaStopInterval() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableInterfaceAdmin_PLC.ScadaStopIntervalColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ScadaStopInterval' in table 'InterfaceAdmin_PLC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterfaceAdmin_PLC.ScadaStopIntervalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InQuantityField() As String
            Get
                Try 
                    ' InQuantityField, InQuantityField2 and OutQuantityField are stored as
                    ' strings, and each can be DBNull independently of the others.
                    Return CType(Me(Me.tableInterfaceAdmin_PLC.InQuantityFieldColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InQuantityField' in table 'InterfaceAdmin_PLC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterfaceAdmin_PLC.InQuantityFieldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InQuantityField2() As String
            Get
                Try 
                    Return CType(Me(Me.tableInterfaceAdmin_PLC.InQuantityField2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InQuantityField2' in table 'InterfaceAdmin_PLC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterfaceAdmin_PLC.InQuantityField2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OutQuantityField() As String
            Get
                Try 
                    Return CType(Me(Me.tableInterfaceAdmin_PLC.OutQuantityFieldColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' Same wrapping as the other guarded getters, with the original exception kept
                    ' as the inner exception.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutQuantityField' in table 'InterfaceAdmin_PLC' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableInterfaceAdmin_PLC.OutQuantityFieldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MeasuringUnit() As String
            Get
                Try 
                    ' MeasuringUnit is a free string. The getter throws StrongTypingException only
                    ' when the cell is DBNull or otherwise cannot be cast.
                    Return CType(Me(Me.tableInterfaceAdmin_PLC.MeasuringUnitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MeasuringUnit' in table 'InterfaceAdmin_PLC' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInterfaceAdmin_PLC.MeasuringUnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupMachineRow() As GroupMachineRow
            Get
                ' Looks up the parent GroupMachine row through the relation named
                ' GroupMachine_InterfaceAdmin_PLC, and returns Nothing when no parent matches. The
                ' setter rewrites this row's linking columns from the parent's key.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("GroupMachine_InterfaceAdmin_PLC")),GroupMachineRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("GroupMachine_InterfaceAdmin_PLC"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMachineNameNull() As Boolean
            ' Each IsXNull/SetXNull pair that follows checks for or stores DBNull in one column.
            ' Calling the IsXNull check before the matching getter is how callers avoid
            ' StrongTypingException.
            Return Me.IsNull(Me.tableInterfaceAdmin_PLC.MachineNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMachineNameNull()
            Me(Me.tableInterfaceAdmin_PLC.MachineNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCensorConstantNull() As Boolean
            Return Me.IsNull(Me.tableInterfaceAdmin_PLC.CensorConstantColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCensorConstantNull()
            ' After this call, CensorConstant reads throw until a Single is assigned again.
            Me(Me.tableInterfaceAdmin_PLC.CensorConstantColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSlaveNumberNull() As Boolean
            Return Me.IsNull(Me.tableInterfaceAdmin_PLC.SlaveNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSlaveNumberNull()
            ' Stores DBNull rather than 0. IsSlaveNumberNull then returns True, and 0 stays a
            ' distinct, valid slave number.
            Me(Me.tableInterfaceAdmin_PLC.SlaveNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQuantityLabelNameNull() As Boolean
            Return Me.IsNull(Me.tableInterfaceAdmin_PLC.QuantityLabelNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQuantityLabelNameNull()
            Me(Me.tableInterfaceAdmin_PLC.QuantityLabelNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLastUpdateTimeNull() As Boolean
            Return Me.IsNull(Me.tableInterfaceAdmin_PLC.LastUpdateTimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLastUpdateTimeNull()
            ' Clears the timestamp. IsLastUpdateTimeNull becomes True and the LastUpdateTime
            ' getter throws until a Date is written.
            Me(Me.tableInterfaceAdmin_PLC.LastUpdateTimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPortNumberNull() As Boolean
            Return Me.IsNull(Me.tableInterfaceAdmin_PLC.PortNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPortNumberNull()
            ' Stores DBNull in the port cell, so a blank port is kept separate from port 0.
            Me(Me.tableInterfaceAdmin_PLC.PortNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPLCTypeNull() As Boolean
            Return Me.IsNull(Me.tableInterfaceAdmin_PLC.PLCTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPLCTypeNull()
            Me(Me.tableInterfaceAdmin_PLC.PLCTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSCADARequestTimeNull() As Boolean
            Return Me.IsNull(Me.tableInterfaceAdmin_PLC.SCADARequestTimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSCADARequestTimeNull()
            ' Same DBNull pattern for SCADARequestTime. The other interval setters below behave
            ' identically for their own columns.
            Me(Me.tableInterfaceAdmin_PLC.SCADARequestTimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsScreenDumpIntervalNull() As Boolean
            Return Me.IsNull(Me.tableInterfaceAdmin_PLC.ScreenDumpIntervalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetScreenDumpIntervalNull()
            Me(Me.tableInterfaceAdmin_PLC.ScreenDumpIntervalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsScadaRunIntervalNull() As Boolean
            Return Me.IsNull(Me.tableInterfaceAdmin_PLC.ScadaRunIntervalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetScadaRunIntervalNull()
            Me(Me.tableInterfaceAdmin_PLC.ScadaRunIntervalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsScadaStopIntervalNull() As Boolean
            Return Me.IsNull(Me.tableInterfaceAdmin_PLC.ScadaStopIntervalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetScadaStopIntervalNull()
            Me(Me.tableInterfaceAdmin_PLC.ScadaStopIntervalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInQuantityFieldNull() As Boolean
            Return Me.IsNull(Me.tableInterfaceAdmin_PLC.InQuantityFieldColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInQuantityFieldNull()
            ' Clearing InQuantityField leaves InQuantityField2 and OutQuantityField untouched,
            ' since each field has its own null state.
            Me(Me.tableInterfaceAdmin_PLC.InQuantityFieldColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInQuantityField2Null() As Boolean
            Return Me.IsNull(Me.tableInterfaceAdmin_PLC.InQuantityField2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInQuantityField2Null()
            Me(Me.tableInterfaceAdmin_PLC.InQuantityField2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOutQuantityFieldNull() As Boolean
            Return Me.IsNull(Me.tableInterfaceAdmin_PLC.OutQuantityFieldColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOutQuantityFieldNull()
            Me(Me.tableInterfaceAdmin_PLC.OutQuantityFieldColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMeasuringUnitNull() As Boolean
            Return Me.IsNull(Me.tableInterfaceAdmin_PLC.MeasuringUnitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMeasuringUnitNull()
            ' Clears MeasuringUnit, which is the last nullable column on this row type.
            Me(Me.tableInterfaceAdmin_PLC.MeasuringUnitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetShiftPLCRows() As ShiftPLCRow()
            ' Child ShiftPLC rows are found through the FK_ShiftPLC_InterfaceAdmin_PLC relation.
            ' The result is an empty array when there are no children.
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("FK_ShiftPLC_InterfaceAdmin_PLC")),ShiftPLCRow())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetShiftNamePLCRows() As ShiftNamePLCRow()
            ' Child ShiftNamePLC rows come from their own relation, independent of the ShiftPLC
            ' children above.
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("FK_ShiftNamePLC_InterfaceAdmin_PLC")),ShiftNamePLCRow())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetProductNamePLCRows() As ProductNamePLCRow()
            ' This is the same child set that ProductNamePLCRow.InterfaceAdmin_PLCRow points back
            ' from. Reassigning that parent on a child moves it between the arrays returned here.
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("FK_ProductNamePLC_InterfaceAdmin_PLC")),ProductNamePLCRow())
        End Function
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class InterfaceAdminRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Caches the typed InterfaceAdmin table for the accessors below. The row must belong
            ' to an InterfaceAdminDataTable, or the cast throws.
            Me.tableInterfaceAdmin = CType(Me.Table,InterfaceAdminDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SCADAID() As Integer
            Get
                ' None of the InterfaceAdmin getters guard against DBNull. An empty cell in any of
                ' these columns fails the cast with InvalidCastException.
                Return CType(Me(Me.tableInterfaceAdmin.SCADAIDColumn),Integer)
            End Get
            Set
                Me(Me.tableInterfaceAdmin.SCADAIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MachineName() As String
            Get
                ' MachineName here belongs to the InterfaceAdmin table and is separate from the
                ' nullable MachineName on InterfaceAdmin_PLCRow.
                Return CType(Me(Me.tableInterfaceAdmin.MachineNameColumn),String)
            End Get
            Set
                Me(Me.tableInterfaceAdmin.MachineNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PCName() As String
            Get
                Return CType(Me(Me.tableInterfaceAdmin.PCNameColumn),String)
            End Get
            Set
                Me(Me.tableInterfaceAdmin.PCNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AdminUserName() As String
            Get
                Return CType(Me(Me.tableInterfaceAdmin.AdminUserNameColumn),String)
            End Get
            Set
                Me(Me.tableInterfaceAdmin.AdminUserNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AdminPassword() As String
            Get
                ' The value is read and written exactly as the column holds it. No transformation
                ' or validation happens in this accessor.
                Return CType(Me(Me.tableInterfaceAdmin.AdminPasswordColumn),String)
            End Get
            Set
                Me(Me.tableInterfaceAdmin.AdminPasswordColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
