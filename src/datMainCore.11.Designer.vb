Partial Public Class datMainCore
    Inherits Global.System.Data.DataSet
    
    Partial Public Class GroupMachineRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetInterfaceAdmin_PLCRows() As InterfaceAdmin_PLCRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("GroupMachine_InterfaceAdmin_PLC")),InterfaceAdmin_PLCRow())
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GroupItemRow
        Inherits Global.System.Data.DataRow
        
        Private tableGroupItem As GroupItemDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGroupItem = CType(Me.Table,GroupItemDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Groupname() As String
            Get
                Return CType(Me(Me.tableGroupItem.GroupnameColumn),String)
            End Get
            Set
                Me(Me.tableGroupItem.GroupnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ItemNumber() As String
            Get
                Return CType(Me(Me.tableGroupItem.ItemNumberColumn),String)
            End Get
            Set
                Me(Me.tableGroupItem.ItemNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DiscontinuedDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableGroupItem.DiscontinuedDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DiscontinuedDate' in table 'GroupItem' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGroupItem.DiscontinuedDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupMachineRow() As GroupMachineRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_GroupMachine_GroupItem")),GroupMachineRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_GroupMachine_GroupItem"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDiscontinuedDateNull() As Boolean
            Return Me.IsNull(Me.tableGroupItem.DiscontinuedDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDiscontinuedDateNull()
            Me(Me.tableGroupItem.DiscontinuedDateColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ItemSpecificationRow
        Inherits Global.System.Data.DataRow
        
        Private tableItemSpecification As ItemSpecificationDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableItemSpecification = CType(Me.Table,ItemSpecificationDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ItemSpecID() As Integer
            Get
                Return CType(Me(Me.tableItemSpecification.ItemSpecIDColumn),Integer)
            End Get
            Set
                Me(Me.tableItemSpecification.ItemSpecIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ItemNumber() As String
            Get
                Return CType(Me(Me.tableItemSpecification.ItemNumberColumn),String)
            End Get
            Set
                Me(Me.tableItemSpecification.ItemNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Definition() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableItemSpecification.DefinitionColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Definition' in table 'ItemSpecification' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableItemSpecification.DefinitionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDefinitionNull() As Boolean
            Return Me.IsNull(Me.tableItemSpecification.DefinitionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDefinitionNull()
            Me(Me.tableItemSpecification.DefinitionColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class CategoryRow
        Inherits Global.System.Data.DataRow
        
        Private tableCategory As CategoryDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCategory = CType(Me.Table,CategoryDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CategoryID() As String
            Get
                Return CType(Me(Me.tableCategory.CategoryIDColumn),String)
            End Get
            Set
                Me(Me.tableCategory.CategoryIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableCategory.DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Description' in table 'Category' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCategory.DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableCategory.DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescriptionNull()
            Me(Me.tableCategory.DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetDelayCodeRows() As DelayCodeRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("FK_DelayCode_Category")),DelayCodeRow())
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SubCategoryRow
        Inherits Global.System.Data.DataRow
        
        Private tableSubCategory As SubCategoryDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSubCategory = CType(Me.Table,SubCategoryDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SubCategoryID() As String
            Get
                Return CType(Me(Me.tableSubCategory.SubCategoryIDColumn),String)
            End Get
            Set
                Me(Me.tableSubCategory.SubCategoryIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubCategory.DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Description' in table 'SubCategory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubCategory.DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableSubCategory.DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescriptionNull()
            Me(Me.tableSubCategory.DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetDelayCodeRows() As DelayCodeRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("FK_DelayCode_SubCategory")),DelayCodeRow())
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class DelayCodeRow
        Inherits Global.System.Data.DataRow
        
        Private tableDelayCode As DelayCodeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDelayCode = CType(Me.Table,DelayCodeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupName() As String
            Get
                Return CType(Me(Me.tableDelayCode.GroupNameColumn),String)
            End Get
            Set
                Me(Me.tableDelayCode.GroupNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ACode() As String
            Get
                Return CType(Me(Me.tableDelayCode.ACodeColumn),String)
            End Get
            Set
                Me(Me.tableDelayCode.ACodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupDelayID() As Integer
            Get
                Return CType(Me(Me.tableDelayCode.GroupDelayIDColumn),Integer)
            End Get
            Set
                Me(Me.tableDelayCode.GroupDelayIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Planned() As Boolean
            Get
                Return CType(Me(Me.tableDelayCode.PlannedColumn),Boolean)
            End Get
            Set
                Me(Me.tableDelayCode.PlannedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CategoryID() As String
            Get
                Return CType(Me(Me.tableDelayCode.CategoryIDColumn),String)
            End Get
            Set
                Me(Me.tableDelayCode.CategoryIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SubCategoryID() As String
            Get
                Return CType(Me(Me.tableDelayCode.SubCategoryIDColumn),String)
            End Get
            Set
                Me(Me.tableDelayCode.SubCategoryIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableDelayCode.DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Description' in table 'DelayCode' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDelayCode.DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Deactivated() As Boolean
            Get
                Return CType(Me(Me.tableDelayCode.DeactivatedColumn),Boolean)
            End Get
            Set
                Me(Me.tableDelayCode.DeactivatedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SubCategoryRow() As SubCategoryRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_DelayCode_SubCategory")),SubCategoryRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_DelayCode_SubCategory"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CategoryRow() As CategoryRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_DelayCode_Category")),CategoryRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_DelayCode_Category"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupMachineRow() As GroupMachineRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_GroupMachine_DelayCode")),GroupMachineRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_GroupMachine_DelayCode"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableDelayCode.DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescriptionNull()
            Me(Me.tableDelayCode.DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ShiftPLCRow
        Inherits Global.System.Data.DataRow
        
        Private tableShiftPLC As ShiftPLCDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableShiftPLC = CType(Me.Table,ShiftPLCDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PLCID() As Integer
            Get
                Return CType(Me(Me.tableShiftPLC.PLCIDColumn),Integer)
            End Get
            Set
                Me(Me.tableShiftPLC.PLCIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftID() As Integer
            Get
                Return CType(Me(Me.tableShiftPLC.ShiftIDColumn),Integer)
            End Get
            Set
                Me(Me.tableShiftPLC.ShiftIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftRow() As ShiftRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_ShiftPLC_Shift")),ShiftRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_ShiftPLC_Shift"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InterfaceAdmin_PLCRow() As InterfaceAdmin_PLCRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_ShiftPLC_InterfaceAdmin_PLC")),InterfaceAdmin_PLCRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_ShiftPLC_InterfaceAdmin_PLC"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProductOverviewRow() As ProductOverviewRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_ShiftPLC_InterfaceAdmin_PLC1")),ProductOverviewRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_ShiftPLC_InterfaceAdmin_PLC1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftNameOverviewRow() As ShiftNameOverviewRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_ShiftPLC_InterfaceAdmin_PLC2")),ShiftNameOverviewRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_ShiftPLC_InterfaceAdmin_PLC2"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftsOverviewRow() As ShiftsOverviewRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_ShiftPLC_InterfaceAdmin_PLC3")),ShiftsOverviewRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_ShiftPLC_InterfaceAdmin_PLC3"))
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ShiftNamePLCRow
        Inherits Global.System.Data.DataRow
        
        Private tableShiftNamePLC As ShiftNamePLCDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableShiftNamePLC = CType(Me.Table,ShiftNamePLCDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PLCID() As Integer
            Get
                Return CType(Me(Me.tableShiftNamePLC.PLCIDColumn),Integer)
            End Get
            Set
                Me(Me.tableShiftNamePLC.PLCIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftNameID() As Integer
            Get
                Return CType(Me(Me.tableShiftNamePLC.ShiftNameIDColumn),Integer)
            End Get
            Set
                Me(Me.tableShiftNamePLC.ShiftNameIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftNameRow() As ShiftNameRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_ShiftNamePLC_ShiftName")),ShiftNameRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_ShiftNamePLC_ShiftName"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InterfaceAdmin_PLCRow() As InterfaceAdmin_PLCRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_ShiftNamePLC_InterfaceAdmin_PLC")),InterfaceAdmin_PLCRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_ShiftNamePLC_InterfaceAdmin_PLC"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProductOverviewRow() As ProductOverviewRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_ShiftNamePLC_InterfaceAdmin_PLC1")),ProductOverviewRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_ShiftNamePLC_InterfaceAdmin_PLC1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftNameOverviewRow() As ShiftNameOverviewRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_ShiftNamePLC_InterfaceAdmin_PLC2")),ShiftNameOverviewRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_ShiftNamePLC_InterfaceAdmin_PLC2"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftsOverviewRow() As ShiftsOverviewRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_ShiftNamePLC_InterfaceAdmin_PLC3")),ShiftsOverviewRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_ShiftNamePLC_InterfaceAdmin_PLC3"))
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ShiftNameRow
        Inherits Global.System.Data.DataRow
        
        Private tableShiftName As ShiftNameDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableShiftName = CType(Me.Table,ShiftNameDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftNameID() As Integer
            Get
                Return CType(Me(Me.tableShiftName.ShiftNameIDColumn),Integer)
            End Get
            Set
                Me(Me.tableShiftName.ShiftNameIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftName() As String
            Get
                Return CType(Me(Me.tableShiftName.ShiftNameColumn),String)
            End Get
            Set
                Me(Me.tableShiftName.ShiftNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SwitchPosition() As String
            Get
                Return CType(Me(Me.tableShiftName.SwitchPositionColumn),String)
            End Get
            Set
                Me(Me.tableShiftName.SwitchPositionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetShiftNamePLCRows() As ShiftNamePLCRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("FK_ShiftNamePLC_ShiftName")),ShiftNamePLCRow())
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ShiftRow
        Inherits Global.System.Data.DataRow
        
        Private tableShift As ShiftDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableShift = CType(Me.Table,ShiftDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftID() As Integer
            Get
                Return CType(Me(Me.tableShift.ShiftIDColumn),Integer)
            End Get
            Set
                Me(Me.tableShift.ShiftIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftName() As String
            Get
                Return CType(Me(Me.tableShift.ShiftNameColumn),String)
            End Get
            Set
                Me(Me.tableShift.ShiftNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftTime() As Date
            Get
                Try 
                    Return CType(Me(Me.tableShift.ShiftTimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShiftTime' in table 'Shift' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift.ShiftTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftDurationMinutes() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShift.ShiftDurationMinutesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShiftDurationMinutes' in table 'Shift' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift.ShiftDurationMinutesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ChangeOver() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShift.ChangeOverColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChangeOver' in table 'Shift' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift.ChangeOverColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsShiftTimeNull() As Boolean
            Return Me.IsNull(Me.tableShift.ShiftTimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetShiftTimeNull()
            Me(Me.tableShift.ShiftTimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsShiftDurationMinutesNull() As Boolean
            Return Me.IsNull(Me.tableShift.ShiftDurationMinutesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetShiftDurationMinutesNull()
            Me(Me.tableShift.ShiftDurationMinutesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsChangeOverNull() As Boolean
            Return Me.IsNull(Me.tableShift.ChangeOverColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetChangeOverNull()
            Me(Me.tableShift.ChangeOverColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetShiftPLCRows() As ShiftPLCRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("FK_ShiftPLC_Shift")),ShiftPLCRow())
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class QueryLibraryRow
        Inherits Global.System.Data.DataRow
        
        Private tableQueryLibrary As QueryLibraryDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableQueryLibrary = CType(Me.Table,QueryLibraryDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QueryID() As Integer
            Get
                Return CType(Me(Me.tableQueryLibrary.QueryIDColumn),Integer)
            End Get
            Set
                Me(Me.tableQueryLibrary.QueryIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QueryName() As String
            Get
                Return CType(Me(Me.tableQueryLibrary.QueryNameColumn),String)
            End Get
            Set
                Me(Me.tableQueryLibrary.QueryNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SQLQuery() As String
            Get
                Return CType(Me(Me.tableQueryLibrary.SQLQueryColumn),String)
            End Get
            Set
                Me(Me.tableQueryLibrary.SQLQueryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsStoredProcedure() As Boolean
            Get
                Return CType(Me(Me.tableQueryLibrary.IsStoredProcedureColumn),Boolean)
            End Get
            Set
                Me(Me.tableQueryLibrary.IsStoredProcedureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsCrystalReport() As Boolean
            Get
                Return CType(Me(Me.tableQueryLibrary.IsCrystalReportColumn),Boolean)
            End Get
            Set
                Me(Me.tableQueryLibrary.IsCrystalReportColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UsePrintPreview() As Boolean
            Get
                Return CType(Me(Me.tableQueryLibrary.UsePrintPreviewColumn),Boolean)
            End Get
            Set
                Me(Me.tableQueryLibrary.UsePrintPreviewColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
