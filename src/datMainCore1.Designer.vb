Partial Public Class datMainCore
    Inherits Global.System.Data.DataSet
    
    Partial Public Class InterfaceAdminRow
        Inherits Global.System.Data.DataRow
        
        Private tableInterfaceAdmin As InterfaceAdminDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ActivePC() As Boolean
            Get
                Return CType(Me(Me.tableInterfaceAdmin.ActivePCColumn),Boolean)
            End Get
            Set
                Me(Me.tableInterfaceAdmin.ActivePCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ScreenDump() As Boolean
            Get
                Return CType(Me(Me.tableInterfaceAdmin.ScreenDumpColumn),Boolean)
            End Get
            Set
                Me(Me.tableInterfaceAdmin.ScreenDumpColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WirelessWarningSMSNumber() As String
            Get
                Return CType(Me(Me.tableInterfaceAdmin.WirelessWarningSMSNumberColumn),String)
            End Get
            Set
                Me(Me.tableInterfaceAdmin.WirelessWarningSMSNumberColumn) = value
            End Set
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ErrorsRow
        Inherits Global.System.Data.DataRow
        
        Private tableErrors As ErrorsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableErrors = CType(Me.Table,ErrorsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ErrorID() As Integer
            Get
                Return CType(Me(Me.tableErrors.ErrorIDColumn),Integer)
            End Get
            Set
                Me(Me.tableErrors.ErrorIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Procedure() As String
            Get
                Try 
                    Return CType(Me(Me.tableErrors.ProcedureColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Procedure' in table 'Errors' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableErrors.ProcedureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TimeHappened() As Date
            Get
                Try 
                    Return CType(Me(Me.tableErrors.TimeHappenedColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TimeHappened' in table 'Errors' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableErrors.TimeHappenedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ErrorCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableErrors.ErrorCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ErrorCode' in table 'Errors' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableErrors.ErrorCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SlaveNumber() As Integer
            Get
                Return CType(Me(Me.tableErrors.SlaveNumberColumn),Integer)
            End Get
            Set
                Me(Me.tableErrors.SlaveNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StopStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableErrors.StopStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StopStatus' in table 'Errors' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableErrors.StopStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableErrors.ShiftStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShiftStatus' in table 'Errors' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableErrors.ShiftStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProcedureNull() As Boolean
            Return Me.IsNull(Me.tableErrors.ProcedureColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProcedureNull()
            Me(Me.tableErrors.ProcedureColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTimeHappenedNull() As Boolean
            Return Me.IsNull(Me.tableErrors.TimeHappenedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTimeHappenedNull()
            Me(Me.tableErrors.TimeHappenedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsErrorCodeNull() As Boolean
            Return Me.IsNull(Me.tableErrors.ErrorCodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetErrorCodeNull()
            Me(Me.tableErrors.ErrorCodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStopStatusNull() As Boolean
            Return Me.IsNull(Me.tableErrors.StopStatusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStopStatusNull()
            Me(Me.tableErrors.StopStatusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsShiftStatusNull() As Boolean
            Return Me.IsNull(Me.tableErrors.ShiftStatusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetShiftStatusNull()
            Me(Me.tableErrors.ShiftStatusColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ProductOverviewRow
        Inherits Global.System.Data.DataRow
        
        Private tableProductOverview As ProductOverviewDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableProductOverview = CType(Me.Table,ProductOverviewDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MachineName() As String
            Get
                Try 
                    Return CType(Me(Me.tableProductOverview.MachineNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MachineName' in table 'ProductOverview' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProductOverview.MachineNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PLCID() As Integer
            Get
                Return CType(Me(Me.tableProductOverview.PLCIDColumn),Integer)
            End Get
            Set
                Me(Me.tableProductOverview.PLCIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProductNameID() As Integer
            Get
                Return CType(Me(Me.tableProductOverview.ProductNameIDColumn),Integer)
            End Get
            Set
                Me(Me.tableProductOverview.ProductNameIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProductName() As String
            Get
                Return CType(Me(Me.tableProductOverview.ProductNameColumn),String)
            End Get
            Set
                Me(Me.tableProductOverview.ProductNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProductCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableProductOverview.ProductCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProductCode' in table 'ProductOverview' is DBNull.", e
                            )
                End Try
            End Get
            Set
                Me(Me.tableProductOverview.ProductCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SwitchPosition() As String
            Get
                Try 
                    Return CType(Me(Me.tableProductOverview.SwitchPositionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SwitchPosition' in table 'ProductOverview' is DBNull.", e
                            )
                End Try
            End Get
            Set
                Me(Me.tableProductOverview.SwitchPositionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StandardTime() As Single
            Get
                Return CType(Me(Me.tableProductOverview.StandardTimeColumn),Single)
            End Get
            Set
                Me(Me.tableProductOverview.StandardTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMachineNameNull() As Boolean
            Return Me.IsNull(Me.tableProductOverview.MachineNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMachineNameNull()
            Me(Me.tableProductOverview.MachineNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProductCodeNull() As Boolean
            Return Me.IsNull(Me.tableProductOverview.ProductCodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProductCodeNull()
            Me(Me.tableProductOverview.ProductCodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSwitchPositionNull() As Boolean
            Return Me.IsNull(Me.tableProductOverview.SwitchPositionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSwitchPositionNull()
            Me(Me.tableProductOverview.SwitchPositionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetShiftPLCRows() As ShiftPLCRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("FK_ShiftPLC_InterfaceAdmin_PLC1")),ShiftPLCRow())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetShiftNamePLCRows() As ShiftNamePLCRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("FK_ShiftNamePLC_InterfaceAdmin_PLC1")),ShiftNamePLCRow())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetProductNamePLCRows() As ProductNamePLCRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("FK_ProductNamePLC_InterfaceAdmin_PLC1")),ProductNamePLCRow())
        End Function
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ShiftNameOverviewRow
        Inherits Global.System.Data.DataRow
        
        Private tableShiftNameOverview As ShiftNameOverviewDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableShiftNameOverview = CType(Me.Table,ShiftNameOverviewDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PLCID() As Integer
            Get
                Return CType(Me(Me.tableShiftNameOverview.PLCIDColumn),Integer)
            End Get
            Set
                Me(Me.tableShiftNameOverview.PLCIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MachineName() As String
            Get
                Try 
                    Return CType(Me(Me.tableShiftNameOverview.MachineNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MachineName' in table 'ShiftNameOverview' is DBNull.", e
                            )
                End Try
            End Get
            Set
                Me(Me.tableShiftNameOverview.MachineNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftNameID() As Integer
            Get
                Return CType(Me(Me.tableShiftNameOverview.ShiftNameIDColumn),Integer)
            End Get
            Set
                Me(Me.tableShiftNameOverview.ShiftNameIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftName() As String
            Get
                Return CType(Me(Me.tableShiftNameOverview.ShiftNameColumn),String)
            End Get
            Set
                Me(Me.tableShiftNameOverview.ShiftNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SwitchPosition() As String
            Get
                Return CType(Me(Me.tableShiftNameOverview.SwitchPositionColumn),String)
            End Get
            Set
                Me(Me.tableShiftNameOverview.SwitchPositionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMachineNameNull() As Boolean
            Return Me.IsNull(Me.tableShiftNameOverview.MachineNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMachineNameNull()
            Me(Me.tableShiftNameOverview.MachineNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetShiftPLCRows() As ShiftPLCRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("FK_ShiftPLC_InterfaceAdmin_PLC2")),ShiftPLCRow())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetShiftNamePLCRows() As ShiftNamePLCRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("FK_ShiftNamePLC_InterfaceAdmin_PLC2")),ShiftNamePLCRow())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetProductNamePLCRows() As ProductNamePLCRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("FK_ProductNamePLC_InterfaceAdmin_PLC2")),ProductNamePLCRow())
        End Function
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ShiftsOverviewRow
        Inherits Global.System.Data.DataRow
        
        Private tableShiftsOverview As ShiftsOverviewDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableShiftsOverview = CType(Me.Table,ShiftsOverviewDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PLCID() As Integer
            Get
                Return CType(Me(Me.tableShiftsOverview.PLCIDColumn),Integer)
            End Get
            Set
                Me(Me.tableShiftsOverview.PLCIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MachineName() As String
            Get
                Try 
                    Return CType(Me(Me.tableShiftsOverview.MachineNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MachineName' in table 'ShiftsOverview' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShiftsOverview.MachineNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftID() As Integer
            Get
                Return CType(Me(Me.tableShiftsOverview.ShiftIDColumn),Integer)
            End Get
            Set
                Me(Me.tableShiftsOverview.ShiftIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftName() As String
            Get
                Return CType(Me(Me.tableShiftsOverview.ShiftNameColumn),String)
            End Get
            Set
                Me(Me.tableShiftsOverview.ShiftNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftTime() As Date
            Get
                Try 
                    Return CType(Me(Me.tableShiftsOverview.ShiftTimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShiftTime' in table 'ShiftsOverview' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShiftsOverview.ShiftTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftDurationMinutes() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShiftsOverview.ShiftDurationMinutesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShiftDurationMinutes' in table 'ShiftsOverview' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShiftsOverview.ShiftDurationMinutesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ChangeOver() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableShiftsOverview.ChangeOverColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChangeOver' in table 'ShiftsOverview' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShiftsOverview.ChangeOverColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMachineNameNull() As Boolean
            Return Me.IsNull(Me.tableShiftsOverview.MachineNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMachineNameNull()
            Me(Me.tableShiftsOverview.MachineNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsShiftTimeNull() As Boolean
            Return Me.IsNull(Me.tableShiftsOverview.ShiftTimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetShiftTimeNull()
            Me(Me.tableShiftsOverview.ShiftTimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsShiftDurationMinutesNull() As Boolean
            Return Me.IsNull(Me.tableShiftsOverview.ShiftDurationMinutesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetShiftDurationMinutesNull()
            Me(Me.tableShiftsOverview.ShiftDurationMinutesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsChangeOverNull() As Boolean
            Return Me.IsNull(Me.tableShiftsOverview.ChangeOverColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetChangeOverNull()
            Me(Me.tableShiftsOverview.ChangeOverColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetShiftPLCRows() As ShiftPLCRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("FK_ShiftPLC_InterfaceAdmin_PLC3")),ShiftPLCRow())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetShiftNamePLCRows() As ShiftNamePLCRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("FK_ShiftNamePLC_InterfaceAdmin_PLC3")),ShiftNamePLCRow())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetProductNamePLCRows() As ProductNamePLCRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("FK_ProductNamePLC_InterfaceAdmin_PLC3")),ProductNamePLCRow())
        End Function
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GroupMachineRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As GroupMachineRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As GroupMachineRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As GroupMachineRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class GroupItemRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As GroupItemRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As GroupItemRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As GroupItemRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ItemSpecificationRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ItemSpecificationRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As ItemSpecificationRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As ItemSpecificationRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class CategoryRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As CategoryRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As CategoryRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As CategoryRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SubCategoryRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SubCategoryRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SubCategoryRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SubCategoryRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class DelayCodeRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As DelayCodeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As DelayCodeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As DelayCodeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ShiftPLCRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ShiftPLCRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As ShiftPLCRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As ShiftPLCRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class ShiftNamePLCRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ShiftNamePLCRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As ShiftNamePLCRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
    End Class
    
End Class
