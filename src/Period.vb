' One row of a machine's shift grid: it holds the figures for a period, shows them in DataGridView
' cells, and writes the period's efficiency data back to the database. Setting Parent appends a
' grid row and binds the cell fields. Setting PeriodName then fills those cells with defaults and
' styles. After that, each property setter stores its value and writes formatted text into its
' cell, and the quantity setters re-query sums keyed by RealtimeUpdateID. SaveToClockWorks reads
' the period's realtime-update row and latest changeover, then updates or creates the linked
' EfficiencyPeriod, Job, OrderItem, ItemSpecification, Quantity and ExtendedQuantity rows.
' Database errors are logged through the owner's WriteErrors, and execution resumes at the next
' statement.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Imports System.Math
Imports System.Drawing

Public Class Period

    ''' <summary>
    ''' Cell references into this period's grid row. They stay Nothing until Parent is set for a
    ''' period whose name is not "Temp". Setters that write without a Nothing check therefore need
    ''' Parent set first.
    ''' </summary>
    Public ShiftPeriod, ShiftShift, ShiftShiftTime As DataGridViewCell
    Public ShiftInputQuantity, ShiftInputQuantity2, ShiftOutQuantity, ShiftStoppages, ShiftStoppageMinutes, ShiftRunMinutes, ShiftSTDMinutes As DataGridViewCell
    Public ShiftTotalMinutes, ShiftSCADADownMinutes, ShiftUtilisation, ShiftEfficiency, ShiftEffectiveness, ShiftStatus As DataGridViewCell
    ''' <summary>
    ''' The Periods collection that owns this period. Its Parent supplies the grid, machine name,
    ''' shift list, quantity column names, GetTable and WriteErrors used throughout the class.
    ''' </summary>
    Private mParent As Periods
    ''' <summary>
    ''' A 1-based row number; the cell binding reads grid row mGridRow - 1.
    ''' </summary>
    Private mGridRow As Integer
    Private mPeriodName As String
    Private mShiftTime As Date
    Private mPeriodStart As Date
    Private mShiftStart As Date
    Private mShiftEnd As Date
    Private mShiftDurationMinutes As Integer
    Private mShiftChange As Boolean
    ''' <summary>
    ''' Key of this period's row in the machine's RealTimeUpdate_ and Quantity_ tables, and of its
    ''' LoggedData_ entries; every database lookup here filters on it.
    ''' </summary>
    Private mRealtimeUpdateID As Integer
    Private mShiftNameID As Integer 'This is the ID from the ShiftName table in the Clockworks database
    ''' <summary>
    ''' The quantity fields keep the value last assigned. Their cells instead show sums re-read from
    ''' the database, except the out quantity on the total row.
    ''' </summary>
    Private mInputQuantity As Integer
    Private mInputQuantity2 As Integer
    Private mOutQuantity As Integer
    Private mStoppages As Integer
    Private mStoppageMinutes As Single
    Private mRunMinutes As Single
    Private mSTDMinutes As Single
    Private mTotalMinutes As Single
    Private mSCADADownMinutes As Single
    Private mUtilisation As Single
    Private mEfficiency As Single
    Private mEffectiveness As Single
    Private mStatus As String

    ''' <summary>
    ''' Needs GridRow set beforehand. To keep a period off the grid, PeriodName must already be
    ''' "Temp" when Parent is assigned.
    ''' </summary>
    Public Property Parent() As Periods
        Get
            Parent = mParent
        End Get
        Set(ByVal Value As Periods)
            mParent = Value
            ' A name still unset (Nothing) compares as an empty string, so it counts as not "Temp"
            ' and a grid row is created.
            If PeriodName <> "Temp" Then
                ' Rows.Add appends at the end, so the bindings below land on the new row only when
                ' GridRow equals the row count after the add. For example, with two rows already
                ' present, GridRow must be 3 so that index 2 is read.
                mParent.Parent.MachineGrid.Rows.Add()
                ShiftPeriod = CType(mParent.Parent.MachineGrid.Rows(mGridRow - 1).Cells("Period"), DataGridViewCell)
                ShiftPeriod.ToolTipText = "Double Click" & vbCrLf & "View Quantity Details"
                ShiftShift = CType(mParent.Parent.MachineGrid.Rows(mGridRow - 1).Cells("Shift"), DataGridViewCell)
                ShiftShiftTime = CType(mParent.Parent.MachineGrid.Rows(mGridRow - 1).Cells("Shift Time"), DataGridViewCell)
                ShiftInputQuantity = CType(mParent.Parent.MachineGrid.Rows(mGridRow - 1).Cells("Input Quantity"), DataGridViewCell)
                ShiftInputQuantity2 = CType(mParent.Parent.MachineGrid.Rows(mGridRow - 1).Cells("Input Quantity2"), DataGridViewCell)
                ShiftOutQuantity = CType(mParent.Parent.MachineGrid.Rows(mGridRow - 1).Cells("Out Quantity"), DataGridViewCell)
                ShiftStoppages = CType(mParent.Parent.MachineGrid.Rows(mGridRow - 1).Cells("Stoppages"), DataGridViewCell)
                ShiftStoppages.ToolTipText = "Double Click" & vbCrLf & "View Stoppage Details"
                ShiftStoppageMinutes = CType(mParent.Parent.MachineGrid.Rows(mGridRow - 1).Cells("Stoppage Minutes"), DataGridViewCell)
                ShiftStoppageMinutes.ToolTipText = "Double Click" & vbCrLf & "View Stoppage Details"
                ShiftRunMinutes = CType(mParent.Parent.MachineGrid.Rows(mGridRow - 1).Cells("Run Minutes"), DataGridViewCell)
                ShiftSTDMinutes = CType(mParent.Parent.MachineGrid.Rows(mGridRow - 1).Cells("STD Minutes"), DataGridViewCell)
                ShiftTotalMinutes = CType(mParent.Parent.MachineGrid.Rows(mGridRow - 1).Cells("Total Minutes"), DataGridViewCell)
                ShiftSCADADownMinutes = CType(mParent.Parent.MachineGrid.Rows(mGridRow - 1).Cells("SCADA Down Minutes"), DataGridViewCell)
                ShiftUtilisation = CType(mParent.Parent.MachineGrid.Rows(mGridRow - 1).Cells("Utilisation"), DataGridViewCell)
                ShiftEfficiency = CType(mParent.Parent.MachineGrid.Rows(mGridRow - 1).Cells("Efficiency"), DataGridViewCell)
                ShiftEffectiveness = CType(mParent.Parent.MachineGrid.Rows(mGridRow - 1).Cells("Effectiveness"), DataGridViewCell)
                ShiftStatus = CType(mParent.Parent.MachineGrid.Rows(mGridRow - 1).Cells("Status"), DataGridViewCell)
            End If
        End Set
    End Property

    Public Property GridRow() As Integer
        Get
            GridRow = mGridRow
        End Get
        Set(ByVal Value As Integer)
            mGridRow = Value
        End Set
    End Property

    Public Property PeriodName() As String
        Get
            PeriodName = mPeriodName
        End Get
        Set(ByVal Value As String)
            mPeriodName = Value
            ' Runs after Parent has bound the cells. If the name were set first on a non-Temp
            ' period, every SetTxtBoxStandardValues call would get a Nothing cell.
            If PeriodName <> "Temp" Then
                Dim thisIsTotalRow As Boolean = False
                ' Case-insensitive, so "Total", "TOTAL" and "total" all style the row as the green
                ' total row.
                If UCase(mPeriodName) = "TOTAL" Then
                    thisIsTotalRow = True
                End If
                SetTxtBoxStandardValues(ShiftPeriod, Value, thisIsTotalRow)
                ' On the total row, SetTxtBoxStandardValues blanks any text other than "total", so
                ' "No Shift" shows as empty while the "0" and "0.00" placeholders remain.
                SetTxtBoxStandardValues(ShiftShift, "No Shift", thisIsTotalRow)
                SetTxtBoxStandardValues(ShiftShiftTime, "", thisIsTotalRow)
                SetTxtBoxStandardValues(ShiftInputQuantity, "0", thisIsTotalRow)
                SetTxtBoxStandardValues(ShiftInputQuantity2, "0", thisIsTotalRow)
                SetTxtBoxStandardValues(ShiftOutQuantity, "0", thisIsTotalRow)
                SetTxtBoxStandardValues(ShiftStoppages, "0", thisIsTotalRow)
                SetTxtBoxStandardValues(ShiftStoppageMinutes, "0", thisIsTotalRow)
                SetTxtBoxStandardValues(ShiftRunMinutes, "0", thisIsTotalRow)
                SetTxtBoxStandardValues(ShiftSTDMinutes, "0", thisIsTotalRow)
                SetTxtBoxStandardValues(ShiftTotalMinutes, "0", thisIsTotalRow)
                SetTxtBoxStandardValues(ShiftSCADADownMinutes, "0.00", thisIsTotalRow)
                SetTxtBoxStandardValues(ShiftUtilisation, "0.00", thisIsTotalRow)
                SetTxtBoxStandardValues(ShiftEfficiency, "0.00", thisIsTotalRow)
                SetTxtBoxStandardValues(ShiftEffectiveness, "0.00", thisIsTotalRow)
                SetTxtBoxStandardValues(ShiftStatus, "", thisIsTotalRow)
            End If
        End Set
    End Property

    Public Property ShiftTime() As Date
        Get
            ShiftTime = mShiftTime
        End Get
        Set(ByVal Value As Date)
            mShiftTime = Value
            ' This comparison is exact, unlike the UCase check in PeriodName, so only the spelling
            ' "Total" skips writing the time cell.
            If mPeriodName <> "Total" Then
                ' Shows only hours and minutes in 24-hour form; for example 14:05:37 is shown as
                ' "14:05".
                ShiftShiftTime.Value = Format(Value, "HH:mm")
            End If
        End Set
    End Property

    Public Property PeriodStart() As Date
        Get
            PeriodStart = mPeriodStart
        End Get
        Set(ByVal Value As Date)
            mPeriodStart = Value
        End Set
    End Property

    Public Property ShiftStart() As Date
        Get
            ShiftStart = mShiftStart
        End Get
        Set(ByVal Value As Date)
            mShiftStart = Value
        End Set
    End Property

    Public Property ShiftEnd() As Date
        Get
            ShiftEnd = mShiftEnd
        End Get
        Set(ByVal Value As Date)
            mShiftEnd = Value
            If Value.Hour = 1 Then
                Console.Write("")
            End If
        End Set
    End Property

    Public Property ShiftDurationMinutes() As Integer
        Get
            ShiftDurationMinutes = mShiftDurationMinutes
        End Get
        Set(ByVal Value As Integer)
            mShiftDurationMinutes = Value
        End Set
    End Property

    Public Property ShiftChange() As Boolean
        Get
            ShiftChange = mShiftChange
        End Get
        Set(ByVal Value As Boolean)
            mShiftChange = Value
        End Set
    End Property

    Public Property RealtimeUpdateID() As Integer
        Get
            RealtimeUpdateID = mRealtimeUpdateID
        End Get
        Set(ByVal Value As Integer)
            mRealtimeUpdateID = Value
        End Set
    End Property

    Public Property ShiftNameID() As Integer
        Get
            ShiftNameID = mShiftNameID
        End Get
        Set(ByVal Value As Integer)
            ' The raw value, including 0, is what gets stored. Only the displayed shift name falls
            ' back to the machine's default shift.
            mShiftNameID = Value
            If Value = 0 Then
                Value = Parent.Parent.MachineShifts.ShiftDefaultID
            End If

            Dim s As Shift
            ' The first shift whose ID matches sets the cell text. When none matches, the cell
            ' keeps its earlier text, which is "No Shift" right after PeriodName has run.
            For Each s In Parent.Parent.MachineShifts
                If s.ShiftNameID = Value Then
                    ShiftShift.Value = s.ShiftName
                    Exit For
                End If
            Next
        End Set
    End Property

    Public Property InputQuantity() As Integer
        Get
            InputQuantity = mInputQuantity
        End Get
        Set(ByVal Value As Integer)
            ' The argument is only stored. The cell shows the live database sum from
            ' CalcInQuantities, so each assignment runs a query, and the shown figure can differ
            ' from the stored one.
            mInputQuantity = Value
            ShiftInputQuantity.Value = Format(CalcInQuantities, "0")
        End Set
    End Property

    Public Property InputQuantity2() As Integer
        Get
            InputQuantity2 = mInputQuantity2
        End Get
        Set(ByVal Value As Integer)
            mInputQuantity2 = Value
            ' Same pattern as InputQuantity, using the InQuantity2 column sum.
            ShiftInputQuantity2.Value = Format(CalcInQuantities2, "0")
        End Set
    End Property


    Public Property OutQuantity() As Integer
        Get
            OutQuantity = mOutQuantity
        End Get
        Set(ByVal Value As Integer)
            mOutQuantity = Value
            ' The total row shows the value passed in, presumably an aggregate supplied by its
            ' caller. A period row re-reads its own sum of OutQuantity through CalcQuantities.
            If UCase(PeriodName) = "TOTAL" Then
                ShiftOutQuantity.Value = Format(Value, "0")
            Else
                ShiftOutQuantity.Value = Format(CalcQuantities, "0")
            End If
        End Set
    End Property

    Public Property Stoppages() As Integer
        Get
            Stoppages = mStoppages
        End Get
        Set(ByVal Value As Integer)
            mStoppages = Value
            ShiftStoppages.Value = Format(Value, "0")
        End Set
    End Property

    Public Property StoppageMinutes() As Single
        Get
            StoppageMinutes = mStoppageMinutes
        End Get
        Set(ByVal Value As Single)
            mStoppageMinutes = Value
            ' The "0" format rounds the Single to whole minutes; for example 12.6 is shown as
            ' "13".
            ShiftStoppageMinutes.Value = Format(Value, "0")
        End Set
    End Property

    Public Property RunMinutes() As Single
        Get
            RunMinutes = mRunMinutes
        End Get
        Set(ByVal Value As Single)
            ' A value of -1 is stored and shown as 0. Any other value, including other negatives,
            ' passes through unchanged.
            If Value = -1 Then
                Value = 0
            End If
            mRunMinutes = Value
            If Value < 0 Then
            End If
            ShiftRunMinutes.Value = Format(Value, "0")
        End Set
    End Property

    Public Property STDMinutes() As Single
        Get
            STDMinutes = mSTDMinutes
        End Get
        Set(ByVal Value As Single)
            mSTDMinutes = Value
            ' The Nothing check lets this value be set on a Temp period that has no bound cells.
            ' Most other setters lack this check and would fail there.
            If Not ShiftSTDMinutes Is Nothing Then ShiftSTDMinutes.Value = Format(Value, "0")
        End Set
    End Property

    Public Property TotalMinutes() As Single
        Get
            TotalMinutes = mTotalMinutes
        End Get
        Set(ByVal Value As Single)
            mTotalMinutes = Value
            ' Guarded for unbound cells in the same way as STDMinutes.
            If Not ShiftTotalMinutes Is Nothing Then ShiftTotalMinutes.Value = Format(Value, "0")
        End Set
    End Property

    Public Property SCADADownMinutes() As Single
        Get
            SCADADownMinutes = mSCADADownMinutes
        End Get
        Set(ByVal Value As Single)
            mSCADADownMinutes = Value
            ' Displayed in whole minutes, even though PeriodName initialises this cell to "0.00".
            ShiftSCADADownMinutes.Value = Format(Value, "0")
        End Set
    End Property

    Public Property Utilisation() As Single
        Get
            Utilisation = mUtilisation
        End Get
        Set(ByVal Value As Single)
            mUtilisation = Value
            ' Shown with two decimals; for example 0.856 is shown as "0.86". The same applies to
            ' Efficiency and Effectiveness.
            ShiftUtilisation.Value = Format(Value, "0.00")
        End Set
    End Property

    Public Property Efficiency() As Single
        Get
            Efficiency = mEfficiency
        End Get
        Set(ByVal Value As Single)
            mEfficiency = Value
            ShiftEfficiency.Value = Format(Value, "0.00")
        End Set
    End Property

    Public Property Effectiveness() As Single
        Get
            Effectiveness = mEffectiveness
        End Get
        Set(ByVal Value As Single)
            mEffectiveness = Value
            ShiftEffectiveness.Value = Format(Value, "0.00")
        End Set
    End Property

    Public Property Status() As String
        Get
            Status = mStatus
        End Get
        Set(ByVal Value As String)
            mStatus = Value
            ShiftStatus.Value = Value
            ' Matching is exact and case-sensitive. Any other text, including an empty string,
            ' leaves the cell white.
            Select Case Value
                Case "Link Loss"
                    ShiftStatus.Style.BackColor = Color.Red
                Case "Run"
                    ShiftStatus.Style.BackColor = Color.LightGreen
                Case "Stopped"
                    ShiftStatus.Style.BackColor = Color.LightYellow
                Case Else
                    ShiftStatus.Style.BackColor = Color.White
            End Select


        End Set
    End Property

'====================================================================================================

    Public Sub SaveToClockWorks()
        ' Writes this period to the efficiency tables. It reads the RealTimeUpdate_ row for
        ' RealtimeUpdateID and finds the latest changeover logged for it. If a changeover started
        ' after the period began, it closes the earlier EfficiencyPeriod and moves PeriodStart. It
        ' then either updates the EfficiencyPeriod matching PeriodStart to ShiftEnd together with
        ' its linked rows, or inserts a fresh chain of rows.
        Dim Daa As New SqlClient.SqlDataAdapter
        Dim Dr As DataRow
        Dim Dt As DataTable
        Dim EfficiencyID As Integer
        Dim JobID As Integer
        Dim ItemSpecID As Integer
        Dim QuantityID As Integer
        Dim STDAT As Single
        Dim STDSpeed As Single
        Dim STDCost As Single
        Dim STDPrice As Single
        Dim Prime, Scrap, Rework, OnHold As Single
        ' The machine name is used both as a column value and as a suffix on per-machine table
        ' names, such as RealTimeUpdate_ and LoggedData_ followed by the name.
        Dim MachineID As String = Parent.Parent.MachineName
        Dim ProductName As String = "No Production"
        Dim CCStart As Date
        Dim CCEnd As Date
        ' Seconds are stripped from every time used to match or store EfficiencyPeriod rows.
        ' Lookups and inserts must truncate the same way, or a later save will not find the row it
        ' wrote earlier.
        Dim ShiftEndDate As Date = ScadaConnect.DateTimeRemoveSeconds(ShiftEnd)
        Dim ThisInQuantity As Integer
        Dim ThisInQuantity2 As Integer
        Dim ThisOutQuantity As Integer
        Dim OrderItemID As Integer
        Dim Manufac As String
        Dim Mdl As String
        ThisOutQuantity = 0
        ThisInQuantity = 0
        ThisInQuantity2 = 0
        Manufac = ""
        Mdl = ""
        Dim StringSQL As String
        Dim Query As String = ""
        Dim Cmd As SqlClient.SqlCommand
        Dim QuantityString As String
        ' Any runtime error jumps to Errartis, which logs it and resumes at the statement after
        ' the one that failed. The remaining steps still run, possibly with default or stale
        ' values.
        On Error GoTo Errartis
        'Instead of using the last audit/CC change we need to use the last records in the RealTimeUpdateTable.
        'This is due to the possibility of the Quantity_ table being filled with incomplete/invalid information.
        StringSQL = "SELECT "
        StringSQL = StringSQL & "[ShiftName].[ShiftName], "
        StringSQL = StringSQL & "[RealTimeUpdate].[ShiftPos], "
        StringSQL = StringSQL & "[RealTimeUpdate].[InQuantity], "
        StringSQL = StringSQL & "[RealTimeUpdate].[InQuantity2], "
        StringSQL = StringSQL & "[RealTimeUpdate].[OutQuantity], "
        StringSQL = StringSQL & "ISNULL(TotalRunTime,0) as [TotalRunTime], "
        StringSQL = StringSQL & "[RealTimeUpdate].[PeriodStart] "
        StringSQL = StringSQL & "FROM RealTimeUpdate_" & MachineID & " [RealTimeUpdate]"
        StringSQL = StringSQL & "INNER JOIN [ShiftName] ON [ShiftName].[ShiftNameID] = [RealTimeUpdate].[ShiftNameID]"
        StringSQL = StringSQL & "WHERE [RealTimeUpdate].[RealtimeUpdateID] = " & RealtimeUpdateID & " "
        ' Across this method, the last GetTable argument is True for every lookup whose adapter is
        ' later used to write rows back, and False for read-only lookups.
        Dt = Parent.Parent.GetTable("RealTimeUpdate_" & MachineID, Daa, conCore, StringSQL, False)


        ' Without a realtime-update row, nothing is written at all.
        If Dt.Rows.Count > 0 Then
            Dr = Dt.Rows(0)
            ' The shift name is what later fills the PersonID columns of EfficiencyPeriod and
            ' TimeEvent.
            Dim PersonName As String = Dr("ShiftName")
            Dim STD As Single
            Dim TotalRunTime As Single = CType(Dr("TotalRunTime"), Single)
            ' Assigning through the property only stores the value; from here on PeriodStart is
            ' the period's recorded start, truncated to the minute.
            PeriodStart = ScadaConnect.DateTimeRemoveSeconds(Dr("PeriodStart"))
            ThisInQuantity = Dr("InQuantity")
            ' InQuantity2 may be null and is then treated as 0, whereas InQuantity is read
            ' directly.
            If Not IsDBNull(Dr("InQuantity2")) Then
                ThisInQuantity2 = Dr("InQuantity2")
            Else
                ThisInQuantity2 = 0
            End If
            ' Fetches at most the two newest active (StoppageStatus 0) changeover entries for this
            ' realtime update. CCStart comes from the logged row that the entry's JoinInt points
            ' to, and CCEnd is the entry's own time.
            StringSQL = "SELECT TOP 2 "
            StringSQL = StringSQL & "[GroupItem].[ItemNumber] as [ProductName], "
            StringSQL = StringSQL & "[CCStart] = (SELECT [TimeLog] FROM [LoggedData_" & MachineID & "] a WHERE a.[LoggedID]= b.[JoinInt]), "
            StringSQL = StringSQL & "b.[TimeLog] as [CCEnd], b.[CategoryID] as [CategoryID] "
            StringSQL = StringSQL & "FROM [LoggedData_" & MachineID & "] b "
            StringSQL = StringSQL & "INNER JOIN [GroupItem] ON b.[GroupItemID] = [GroupItem].[GroupItemID] "
            StringSQL = StringSQL & "INNER JOIN [Category] on b.[CategoryID] = [Category].[CategoryID] "
            StringSQL = StringSQL & "INNER JOIN [DelayCode] on b.[GroupDelayID] = [DelayCode].[GroupDelayID] "
            StringSQL = StringSQL & "WHERE b.[RealtimeUpdateID] = " & RealtimeUpdateID & " "
            StringSQL = StringSQL & "AND [Category].[CategoryID] = 'CC' "
            StringSQL = StringSQL & "AND b.[StoppageStatus] = 0 "
            StringSQL = StringSQL & "ORDER BY b.[TimeLog] DESC "
            Dim DaaLogged As New SqlClient.SqlDataAdapter
            Dim DtLogged As DataTable = Parent.Parent.GetTable("LoggedData_" & MachineID, DaaLogged, conCore, StringSQL, False)
            If DtLogged.Rows.Count > 0 Then
                Dim DrLogged As DataRow = DtLogged.Rows(0)
                Dim FoundCC As Boolean = False
                Dim drcc As DataRow
                ' The query already limits rows to category CC, so the first row, the newest
                ' changeover, normally matches here and sets FoundCC. The Else branch would fall
                ' back to the last of the returned rows.
                For Each drcc In DtLogged.Rows
                    If drcc("CategoryID") = "CC" Then
                        DrLogged = drcc
                        FoundCC = True
                        Exit For
                    Else
                        DrLogged = DtLogged.Rows(DtLogged.Rows.Count - 1)
                    End If
                Next
                ProductName = DrLogged("ProductName")
                CCStart = ScadaConnect.DateTimeRemoveSeconds(DrLogged("CCStart"))
                CCEnd = ScadaConnect.DateTimeRemoveSeconds(DrLogged("CCEnd"))
                ' A changeover starting later than the period start means the product changed
                ' during this period. Example: a period from 06:00 to 14:00 with a changeover at
                ' 10:00 has its existing 06:00–14:00 row cut to end at 10:00, and PeriodStart
                ' becomes 10:00 for everything below.
                If CCStart <> PeriodStart Then
                    Dim mEndDateTime As Date = PeriodStart
                    ' When two changeovers are returned, the row to close is the one that began at
                    ' the older changeover's start rather than at the recorded period start.
                    If DtLogged.Rows.Count = 2 Then
                        mEndDateTime = ScadaConnect.DateTimeRemoveSeconds(DtLogged.Rows(DtLogged.Rows.Count - 1)("CCStart"))
                    End If
                    StringSQL = "SELECT * "
                    StringSQL = StringSQL & "FROM [EfficiencyPeriod] "
                    StringSQL = StringSQL & "WHERE [MachineID] = '" & SqlQuote(MachineID) & "' "
                    StringSQL = StringSQL & "AND [StartTime] = '" & ScadaConnect.DateTimeToSqlString(mEndDateTime) & "' "
                    StringSQL = StringSQL & "AND [EndTime] = '" & ScadaConnect.DateTimeToSqlString(ShiftEndDate) & "' "
                    Dim DaaEfficiencyPeriod As New SqlClient.SqlDataAdapter
                    Dim DtEfficiencyPeriod As DataTable = Parent.Parent.GetTable("EfficiencyPeriod", DaaEfficiencyPeriod, conCore, StringSQL, True)
                    ' The earlier row is shortened only when it exists and the match came from a
                    ' CC row.
                    If DtEfficiencyPeriod.Rows.Count > 0 And FoundCC Then
                        Dim DrEfficiencyPeriod As DataRow = DtEfficiencyPeriod.Rows(0)
                        DrEfficiencyPeriod("EndTime") = ScadaConnect.DateTimeRemoveSeconds(CCStart).ToString
                        DaaEfficiencyPeriod.Update(DtEfficiencyPeriod)
                    End If
                    ' Moved even when no earlier row was found. The EfficiencyPeriod lookup and
                    ' the quantity and TimeEvent updates below then cover only the segment after
                    ' the changeover.
                    PeriodStart = CCStart
                End If
                ThisOutQuantity = CType(Dr("OutQuantity"), Integer)

            Else
                ' With no changeover logged, the product is taken from the machine's current
                ' product instead of the log.
                ThisOutQuantity = CType(Dr("OutQuantity"), Integer)
                ProductName = Parent.Parent.CurrentProduct.ProductName
            End If

            ' Manufacturer, Model and UpgradeStatus identify the machine's variant. UpgradeStatus
            ' is carried in Query and passed as Status to both stored procedures and written into
            ' new Job rows. Without a Machine row, all three stay empty strings.
            StringSQL = "SELECT * "
            StringSQL = StringSQL & "FROM [Machine] "
            StringSQL = StringSQL & "WHERE [MachineID] = '" & SqlQuote(MachineID) & "' "
            Dim DaaMachine As New SqlClient.SqlDataAdapter
            Dim DtMachine As DataTable = Parent.Parent.GetTable("Machine", DaaMachine, conCore, StringSQL, False)
            If DtMachine.Rows.Count > 0 Then
                Manufac = DtMachine.Rows(0)("Manufacturer")
                Mdl = DtMachine.Rows(0)("Model")
                Query = DtMachine.Rows(0)("UpgradeStatus")
            End If
            ' Reset before the stored-procedure call fills them, so a call that fails leaves
            ' zeros.
            STDAT = 0
            STDCost = 0
            STDSpeed = 0
            STDPrice = 0
            ' The match is on exact minute-truncated start and end. A row therefore exists only if
            ' an earlier save for the same period and segment inserted it.
            StringSQL = "SELECT * "
            StringSQL = StringSQL & "FROM [EfficiencyPeriod] "
            StringSQL = StringSQL & "WHERE [MachineID] = '" & SqlQuote(MachineID) & "' "
            StringSQL = StringSQL & "AND [StartTime] = '" & ScadaConnect.DateTimeToSqlString(PeriodStart) & "' "
            StringSQL = StringSQL & "AND [EndTime] = '" & ScadaConnect.DateTimeToSqlString(ShiftEndDate) & "' "
            Dim DaaEff As New SqlClient.SqlDataAdapter
            Dim DtEff As DataTable = Parent.Parent.GetTable("EfficiencyPeriod", DaaEff, conCore, StringSQL, True)
            Dim DrEff As DataRow
            ' The existing row supplies JobID and QuantityID, which lead to the Job,
            ' ItemSpecification, Quantity and ExtendedQuantity rows updated below.
            If DtEff.Rows.Count > 0 Then
                'Record exists - Update it
                DrEff = DtEff.Rows(0)
                EfficiencyID = DrEff("EfficiencyID")
                JobID = DrEff("JobID")
                QuantityID = DrEff("QuantityID")

                'Update the Order Item Record
                StringSQL = "SELECT * "
                StringSQL = StringSQL & "FROM [OrderItem] "
                ' Order items are keyed on the fixed order number "No Order" plus the product
                ' name, so each product gets at most one such item and reuses it.
                StringSQL = StringSQL & "WHERE [OrderNum] = 'No Order' "
                StringSQL = StringSQL & "AND [Item] = '" & SqlQuote(ProductName) & "' "
                Dim DaaOrderItem As New SqlClient.SqlDataAdapter
                Dim DtOrderItem As DataTable = Parent.Parent.GetTable("OrderItem", DaaOrderItem, conCore, StringSQL, True)
                Dim DrOrderItem As DataRow
                If DtOrderItem.Rows.Count > 0 Then
                    DrOrderItem = DtOrderItem.Rows(0)
                    OrderItemID = DrOrderItem("OrderItemID")
                Else
                    DrOrderItem = DtOrderItem.NewRow
                    DrOrderItem("OrderNum") = "No Order"
                    DrOrderItem("Item") = ProductName
                    DtOrderItem.Rows.Add(DrOrderItem)
                    DaaOrderItem.Update(DtOrderItem)
                    ' Reading the key after Update relies on the adapter from GetTable bringing
                    ' the generated OrderItemID back into the new row.
                    OrderItemID = DrOrderItem("OrderItemID")
                End If

                'Update the Job record
                StringSQL = "SELECT * "
                StringSQL = StringSQL & "FROM [Job] "
                StringSQL = StringSQL & "WHERE [JobID] = " & JobID & " "
                Dim DaaJob As New SqlClient.SqlDataAdapter
                Dim DtJob As DataTable = Parent.Parent.GetTable("Job", DaaJob, conCore, StringSQL, True)
                Dim DrJob As DataRow
                ' If the job row is missing, ItemSpecID stays 0 and the following
                ' item-specification lookup returns no row.
                If DtJob.Rows.Count > 0 Then
                    DrJob = DtJob.Rows(0)
                    ItemSpecID = DrJob("ItemSpecID")
                    ' The row is written only on a change, so repeated saves for the same product
                    ' cause no Job update.
                    If DrJob("OrderItemID") <> OrderItemID Then
                        DrJob("OrderItemID") = OrderItemID
                        DaaJob.Update(DtJob)
                    End If
                End If

                'Update the ItemSpec record
                StringSQL = "SELECT top 1 * "
                StringSQL = StringSQL & "FROM [ItemSpecification] "
                StringSQL = StringSQL & "WHERE [ItemSpecID] = " & ItemSpecID & " "
                Dim DaaItemSpec As New SqlClient.SqlDataAdapter
                Dim DtItemSpec As DataTable = Parent.Parent.GetTable("ItemSpecification", DaaItemSpec, conCore, StringSQL, True)
                Dim DrItemSpec As DataRow
                DrItemSpec = DtItemSpec.Rows(0)
                ' Renames the specification to the current product, so a changeover re-labels the
                ' job's item in place rather than linking a new one.
                If DrItemSpec("ItemNumber") <> ProductName Then
                    DrItemSpec("ItemNumber") = ProductName
                    DaaItemSpec.Update(DtItemSpec)
                End If

                'Update the ExtendedQuantity record
                StringSQL = "SELECT top 1 * "
                StringSQL = StringSQL & "FROM [ExtendedQuantity] "
                StringSQL = StringSQL & "WHERE [QuantityID] = " & QuantityID & " "
                Dim DaaExtQty As New SqlClient.SqlDataAdapter
                Dim DtExtQty As DataTable = Parent.Parent.GetTable("ExtendedQuantity", DaaExtQty, conCore, StringSQL, True)
                Dim DrExtQty As DataRow
                DrExtQty = DtExtQty.Rows(0)
                ' The owner names the columns that receive each quantity. The first in-quantity
                ' field is checked against Nothing and the second against an empty string. The
                ' out-quantity field is always written.
                If Parent.Parent.InQuantityField IsNot Nothing Then DrExtQty(Parent.Parent.InQuantityField) = ThisInQuantity
                If Parent.Parent.InQuantityField2 <> "" Then DrExtQty(Parent.Parent.InQuantityField2) = ThisInQuantity2
                DrExtQty(Parent.Parent.OutQuantityField) = ThisOutQuantity
                ' Any Int32 or Single column still null is set to 0 before saving. Columns of
                ' other types are left null.
                For Each DcQty As DataColumn In DtExtQty.Columns
                    If IsDBNull(DrExtQty(DcQty.ColumnName)) Then
                        Select Case DcQty.DataType.Name
                            Case "Int32", "Single"
                                DrExtQty(DcQty.ColumnName) = 0
                        End Select
                    End If
                Next
                DaaExtQty.Update(DtExtQty)

                ' Outputs come back through the ByRef arguments; the function's return value is
                ' not used here.
                GetStandardRunTime(Manufac, Mdl, Query, ItemSpecID, QuantityID, STDAT, STDSpeed, STDCost, STDPrice)

                DrEff("PersonID") = PersonName
                DrEff("AST") = STDAT
                ' AT is the minutes from the adjusted PeriodStart to the shift end, less the
                ' stoppage minutes inside that span, as worked out by CalcRunMinutesClockWorks.
                DrEff("AT") = CalcRunMinutesClockWorks(ScadaConnect.DateTimeRemoveSeconds(PeriodStart), ScadaConnect.DateTimeRemoveSeconds(ShiftEndDate))
                DrEff("STDSpeed") = STDSpeed
                DrEff("STDCost") = STDCost
                DrEff("STDPrice") = STDPrice
                DaaEff.Update(DtEff)

                'Update the Quantity table
                GetQuantities(Manufac, Mdl, Query, ItemSpecID, QuantityID, CDate(ScadaConnect.DateTimeToSqlString(PeriodStart)), STD, Prime, Scrap, Rework, OnHold)
                ' Prime, Scrap, Rework and OnHold come from the variant-specific quantities
                ' procedure just called, and are all 0 if it returned nulls.
                QuantityString = "UPDATE [Quantity] "
                QuantityString = QuantityString & "SET [Prime] = " & Prime & ", "
                QuantityString = QuantityString & "[Scrap] = " & Scrap & ", "
                QuantityString = QuantityString & "[Rework] = " & Rework & ", "
                QuantityString = QuantityString & "[On Hold] = " & OnHold & " "
                QuantityString = QuantityString & "WHERE [QuantityID] = " & QuantityID & " "
                Cmd = New SqlClient.SqlCommand(QuantityString, conCore)
                Cmd.ExecuteNonQuery()

                ' Every TimeEvent on this machine lying wholly within the segment gets the shift
                ' name as its person.
                StringSQL = "UPDATE [TimeEvent] "
                StringSQL = StringSQL & "SET [PersonID] = '" & SqlQuote(PersonName) & "' "
                StringSQL = StringSQL & "WHERE [MachineID] = '" & SqlQuote(MachineID) & "' "
                StringSQL = StringSQL & "AND [Time] >= '" & ScadaConnect.DateTimeToSqlString(PeriodStart) & "' "
                StringSQL = StringSQL & "AND [EndTime] <= '" & ScadaConnect.DateTimeToSqlString(ShiftEndDate) & "' "
                Cmd = New SqlClient.SqlCommand(StringSQL, conCore)
                Cmd.ExecuteNonQuery()

            Else
                'Record doesn't exist - Insert it (we do not have the values that are needed without creating the API Stored Procedure)
                'Find the ItemSpec to use
                StringSQL = "SELECT top 1 * "
                StringSQL = StringSQL & "FROM [ItemSpecification] "
                Dim DaaItemSpec As New SqlClient.SqlDataAdapter
                Dim DtItemSpec As DataTable = Parent.Parent.GetTable("ItemSpecification", DaaItemSpec, conCore, StringSQL, True)
                Dim DrItemSpec As DataRow = DtItemSpec.NewRow
                DrItemSpec("ItemNumber") = ProductName
                ' A new specification is created on every insert, even if one for the same product
                ' already exists.
                DrItemSpec("Definition") = 0
                DtItemSpec.Rows.Add(DrItemSpec)
                DaaItemSpec.Update(DtItemSpec)
                ItemSpecID = CType(DrItemSpec("ItemSpecID"), Integer)

                'Find or add the Order Item to use
                StringSQL = "SELECT * "
                StringSQL = StringSQL & "FROM [OrderItem] "
                StringSQL = StringSQL & "WHERE [OrderNum] = 'No Order' "
                StringSQL = StringSQL & "AND [Item] = '" & SqlQuote(ProductName) & "' "
                Dim DaaOrderItem As New SqlClient.SqlDataAdapter
                Dim DtOrderItem As DataTable = Parent.Parent.GetTable("OrderItem", DaaOrderItem, conCore, StringSQL, True)
                Dim DrOrderItem As DataRow
                If DtOrderItem.Rows.Count > 0 Then
                    DrOrderItem = DtOrderItem.Rows(0)
                    OrderItemID = CType(DrOrderItem("OrderItemID"), Integer)
                Else
                    DrOrderItem = DtOrderItem.NewRow
                    DrOrderItem("OrderNum") = "No Order"
                    DrOrderItem("Item") = ProductName
                    DtOrderItem.Rows.Add(DrOrderItem)
                    DaaOrderItem.Update(DtOrderItem)
                    OrderItemID = CType(DrOrderItem("OrderItemID"), Integer)
                End If

                'Add the Job to use
                StringSQL = "SELECT TOP 1 * "
                StringSQL = StringSQL & "FROM [Job] "
                Dim DaaJob As New SqlClient.SqlDataAdapter
                Dim DtJob As DataTable = Parent.Parent.GetTable("Job", DaaJob, conCore, StringSQL, True)
                Dim DrJob As DataRow = DtJob.NewRow
                DrJob("Manufacturer") = Manufac
                DrJob("Model") = Mdl
                DrJob("UpgradeStatus") = Query
                DrJob("ItemSpecID") = ItemSpecID
                DrJob("PlannedQty") = 0
                DrJob("PST") = 0
                DrJob("OrderItemID") = OrderItemID
                DrJob("JobCardID") = DBNull.Value
                DtJob.Rows.Add(DrJob)
                DaaJob.Update(DtJob)
                ' Like OrderItemID, the new JobID is read back from the row after Update; the
                ' Quantity and ExtendedQuantity keys are read the same way.
                JobID = CType(DrJob("JobID"), Integer)

                'Add the Quantity to use
                StringSQL = "SELECT top 1 * "
                StringSQL = StringSQL & "FROM [Quantity] "
                Dim DaaQuantity As New SqlClient.SqlDataAdapter
                Dim DtQuantity As DataTable = Parent.Parent.GetTable("Quantity", DaaQuantity, conCore, StringSQL, True)
                Dim DrQuantity As DataRow = DtQuantity.NewRow
                ' The quantity row starts at zero. Later saves for this segment take the update
                ' branch and fill it from the quantities procedure.
                DrQuantity("Prime") = 0
                DrQuantity("Scrap") = 0
                DrQuantity("Rework") = 0
                DrQuantity("On Hold") = 0
                DtQuantity.Rows.Add(DrQuantity)
                DaaQuantity.Update(DtQuantity)
                QuantityID = CType(DrQuantity("QuantityID"), Integer)

                'Add the ExtendedQuantity to use
                StringSQL = "SELECT top 1 * "
                StringSQL = StringSQL & "FROM [ExtendedQuantity] "
                Dim DaaExtQty As New SqlClient.SqlDataAdapter
                Dim DtExtQty As DataTable = Parent.Parent.GetTable("ExtendedQuantity", DaaExtQty, conCore, StringSQL, True)
                Dim DrExtQty As DataRow = DtExtQty.NewRow
                ' The ExtendedQuantity row is linked one-to-one with the new Quantity row through
                ' QuantityID.
                DrExtQty("QuantityID") = QuantityID
                DrExtQty("Slow Run Reason") = ""
                If Parent.Parent.InQuantityField IsNot Nothing Then DrExtQty(Parent.Parent.InQuantityField) = ThisInQuantity
                If Parent.Parent.InQuantityField2 <> "" Then DrExtQty(Parent.Parent.InQuantityField2) = ThisInQuantity2
                DrExtQty(Parent.Parent.OutQuantityField) = ThisOutQuantity
                For Each DcQty As DataColumn In DtExtQty.Columns
                    If IsDBNull(DrExtQty(DcQty.ColumnName)) Then
                        Select Case DcQty.DataType.Name
                            Case "Int32", "Single"
                                DrExtQty(DcQty.ColumnName) = 0
                        End Select
                    End If
                Next
                DtExtQty.Rows.Add(DrExtQty)
                DaaExtQty.Update(DtExtQty)

                GetStandardRunTime(Manufac, Mdl, Query, ItemSpecID, QuantityID, STDAT, STDSpeed, STDCost, STDPrice)

                ' Stored with the same minute-truncated times the lookup above matches. The next
                ' save of this period therefore finds this row and takes the update branch.
                DrEff = DtEff.NewRow
                DrEff("MachineID") = MachineID
                DrEff("PersonID") = PersonName
                DrEff("JobID") = JobID
                DrEff("StartTime") = ScadaConnect.DateTimeRemoveSeconds(PeriodStart)
                DrEff("EndTime") = ScadaConnect.DateTimeRemoveSeconds(ShiftEndDate)
                DrEff("QuantityID") = QuantityID
                DrEff("AST") = STDAT
                DrEff("AT") = CalcRunMinutesClockWorks(ScadaConnect.DateTimeRemoveSeconds(PeriodStart), ScadaConnect.DateTimeRemoveSeconds(ShiftEndDate))
                DrEff("STDSpeed") = STDSpeed
                DrEff("STDCost") = STDCost
                DrEff("STDPrice") = STDPrice
                DtEff.Rows.Add(DrEff)
                DaaEff.Update(DtEff)
            End If

        End If

        Exit Sub

Errartis:

        ' Logs the error under this method's name. Resume Next then continues after the failing
        ' statement, so one failed write does not stop the rest.
        Parent.Parent.WriteErrors("Period.SaveToClockWorks", Err)
        Resume Next

    End Sub

    ''' <summary>
    ''' Sums OutQuantity over every Quantity_ row for this period's RealtimeUpdateID. ISNULL makes
    ''' the sum 0 when no rows match, and the loop reads the single aggregate row. On an error it
    ''' logs and returns whatever has been accumulated, normally 0.
    ''' </summary>
    Public Function CalcQuantities() As Integer
        Dim Daa As New SqlClient.SqlDataAdapter
        On Error GoTo Errartis
        CalcQuantities = 0
        Dim Dt As DataTable
        Dim StringSQL As String = "Select ISNULL(SUM([OutQuantity]),0) as [SumOutQuantity] from Quantity_" & Parent.Parent.MachineName & " Where RealTimeUpdateID = " & RealtimeUpdateID
        Dt = Parent.Parent.GetTable("Quantity_" & Parent.Parent.MachineName, Daa, conCore, StringSQL, False)
        Dim dr As DataRow
        For Each dr In Dt.Rows
            CalcQuantities = CalcQuantities + dr("SumOutQuantity")
        Next
        Dt.Dispose()
        Daa.Dispose()
exitfunction:
        Exit Function
Errartis:
        'Dynamic error handling facility
        Parent.Parent.WriteErrors("CalcQuantities", Err)
        Err.Clear()
        Resume Next
    End Function

    Public Function CalcInQuantities() As Integer
        Dim Daa As New SqlClient.SqlDataAdapter
        On Error GoTo Errartis
        CalcInQuantities = 0
        Dim Dt As DataTable
        ' Same query shape as CalcQuantities, summing InQuantity. The alias SumOutQuantity is
        ' reused, and the loop below reads that name.
        Dim StringSQL As String = "Select ISNULL(SUM([InQuantity]),0) as [SumOutQuantity] from Quantity_" & Parent.Parent.MachineName & " Where RealTimeUpdateID = " & RealtimeUpdateID
        Dt = Parent.Parent.GetTable("Quantity_" & Parent.Parent.MachineName, Daa, conCore, StringSQL, False)
        Dim dr As DataRow
        For Each dr In Dt.Rows
            CalcInQuantities = CalcInQuantities + dr("SumOutQuantity")
        Next
        Dt.Dispose()
        Daa.Dispose()
exitfunction:
        Exit Function
Errartis:
        'Dynamic error handling facility
        Parent.Parent.WriteErrors("CalcInQuantities", Err)
        Err.Clear()
        Resume Next
    End Function

    Public Function CalcInQuantities2() As Integer
        Dim Daa As New SqlClient.SqlDataAdapter
        On Error GoTo Errartis
        CalcInQuantities2 = 0
        Dim Dt As DataTable
        ' The same again for the InQuantity2 column.
        Dim StringSQL As String = "Select ISNULL(SUM([InQuantity2]),0) as [SumOutQuantity] from Quantity_" & Parent.Parent.MachineName & " Where RealTimeUpdateID = " & RealtimeUpdateID
        Dt = Parent.Parent.GetTable("Quantity_" & Parent.Parent.MachineName, Daa, conCore, StringSQL, False)
        Dim dr As DataRow
        For Each dr In Dt.Rows
            CalcInQuantities2 = CalcInQuantities2 + dr("SumOutQuantity")
        Next
        Dt.Dispose()
        Daa.Dispose()
exitfunction:
        Exit Function
Errartis:
        'Dynamic error handling facility
        Parent.Parent.WriteErrors("CalcInQuantities2", Err)
        Err.Clear()
        Resume Next
    End Function

    ''' <summary>
    ''' Returns the whole minutes between the two times, minus the summed Duration of
    ''' machine-status-1 TimeEvent rows that start and end inside the window. Example: 10:00 to
    ''' 14:00 gives 240, and 35 stoppage minutes leave 205. Errors are shown in a message box
    ''' instead of the error log.
    ''' </summary>
    Private Function CalcRunMinutesClockWorks(ByVal thisPeriodStart As Date, ByVal thisPeriodEnd As Date) As Integer
        Dim thisMachineID As String = Parent.Parent.MachineName
        Dim DaaTE As New SqlClient.SqlDataAdapter
        Dim DtTE As DataTable
        Dim StoppageDuration As Integer = 0
        On Error GoTo Errartis
        CalcRunMinutesClockWorks = 0
        Dim StringSqlTE As String

        StringSqlTE = "Select SUM(ISNULL(Duration,0.00)) as StoppageDuration from [TimeEvent] "
        StringSqlTE = StringSqlTE & "WHERE [MachineID] = '" & SqlQuote(thisMachineID) & "' "
        StringSqlTE = StringSqlTE & "AND [MachineStatus] = 1 "
        StringSqlTE = StringSqlTE & "AND [Time] >= '" & ScadaConnect.DateTimeToSqlString(thisPeriodStart) & "' "
        StringSqlTE = StringSqlTE & "AND [EndTime] <= '" & ScadaConnect.DateTimeToSqlString(thisPeriodEnd) & "' "
        DtTE = Parent.Parent.GetTable("TimeEvent", DaaTE, conCore, StringSqlTE, False)


        ' A SUM over no rows yields null, so the stoppage total then stays 0 and the whole span
        ' counts as run time.
        If DtTE.Rows.Count > 0 Then
            ' Assigned to an Integer, so a fractional total is rounded to a whole number before
            ' the subtraction.
            If Not IsDBNull(DtTE.Rows(0)("StoppageDuration")) Then StoppageDuration = DtTE.Rows(0)("StoppageDuration")
        End If
        ' DateDiff with "n" counts minute boundaries crossed. With seconds already stripped by the
        ' caller, this equals the exact elapsed minutes.
        CalcRunMinutesClockWorks = DateDiff("n", thisPeriodStart, thisPeriodEnd) - StoppageDuration
        DtTE.Dispose()
        DaaTE.Dispose()
        Exit Function

Errartis:

        startMsgBox(Err.Description, Err.Source.ToString & " - CalcRunMinutesClockWorks", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Err.Clear()
        Resume Next

    End Function

    ''' <summary>
    ''' Calls the sp_Get_ST_IS procedure to get standard time, speed, cost and price for a machine
    ''' variant and item specification. The outputs are zeroed first and left at 0 for any that come
    ''' back null. It has no error handler of its own, so a failure surfaces in the calling method's
    ''' error handling.
    ''' </summary>
    Private Function GetStandardRunTime(ByVal Manufacturer As String, ByVal Model As String, ByVal Status As String, ByVal ItemSpecID As Integer, ByVal QuantityID As Integer, ByRef STDMinutes As Single, ByRef STDSpeed As Single, ByRef STDCost As Single, ByRef STDPrice As Single) As Single
        STDMinutes = 0
        STDSpeed = 0
        STDCost = 0
        STDPrice = 0
        Dim thisDS As DataSet
        Dim Cmd As New SqlClient.SqlCommand("[sp_Get_ST_IS]", conCore)
        Dim DAc As New SqlClient.SqlDataAdapter(Cmd)
        thisDS = New DataSet()
        Cmd.CommandType = CommandType.StoredProcedure
        With Cmd.Parameters
            .Add(New SqlClient.SqlParameter("@Manufacturer", SqlDbType.VarChar, 50)).Value = Manufacturer
            .Add(New SqlClient.SqlParameter("@Model", SqlDbType.VarChar, 50)).Value = Model
            .Add(New SqlClient.SqlParameter("@Status", SqlDbType.VarChar, 50)).Value = Status
            .Add(New SqlClient.SqlParameter("@ItemSpecID", SqlDbType.Int)).Value = ItemSpecID
            ' ItemSpecIDFrom and Scrap are always passed as 0 from here.
            .Add(New SqlClient.SqlParameter("@ItemSpecIDFrom", SqlDbType.Int)).Value = 0
            .Add(New SqlClient.SqlParameter("@QuantityID", SqlDbType.Int)).Value = QuantityID
            .Add(New SqlClient.SqlParameter("@Scrap", SqlDbType.Real)).Value = 0
            .Add(New SqlClient.SqlParameter("@StandardTime", SqlDbType.Real)).Direction = ParameterDirection.Output
            .Add(New SqlClient.SqlParameter("@StandardSpeed", SqlDbType.Real)).Direction = ParameterDirection.Output
            .Add(New SqlClient.SqlParameter("@StandardCost", SqlDbType.Real)).Direction = ParameterDirection.Output
            .Add(New SqlClient.SqlParameter("@StandardPrice", SqlDbType.Real)).Direction = ParameterDirection.Output
        End With
        ' Fill executes the procedure, and the output parameter values can be read only after it
        ' has run.
        DAc.Fill(thisDS)

        If Not IsDBNull(Cmd.Parameters("@StandardTime").Value) Then
            STDMinutes = Cmd.Parameters("@StandardTime").Value
        End If
        If Not IsDBNull(Cmd.Parameters("@StandardSpeed").Value) Then
            STDSpeed = Cmd.Parameters("@StandardSpeed").Value
        End If
        If Not IsDBNull(Cmd.Parameters("@StandardCost").Value) Then
            STDCost = Cmd.Parameters("@StandardCost").Value
        End If
        If Not IsDBNull(Cmd.Parameters("@StandardPrice").Value) Then
            STDPrice = Cmd.Parameters("@StandardPrice").Value
        End If
        GetStandardRunTime = STDMinutes

    End Function

    ''' <summary>
    ''' Calls a quantities procedure whose name is built from the machine variant. For example,
    ''' Manufacturer "M", Model "X1" and Status "S" call [sp_M_X1_S_Quantities]. Each output is
    ''' copied to its ByRef argument, and a null output leaves 0.
    ''' </summary>
    Private Function GetQuantities(ByVal Manufacturer As String, ByVal Model As String, ByVal Status As String, ByVal ItemSpecID As Integer, ByVal QuantityID As Integer, ByRef StartTime As Date, ByRef TaskQuantity As Single, ByRef Prime As Single, ByRef Scrap As Single, ByRef Rework As Single, ByRef OnHold As Single) As Single
        TaskQuantity = 0
        Prime = 0
        Scrap = 0
        Rework = 0
        OnHold = 0
        Dim thisDS As DataSet
        ' Only the caller's values decide which procedure runs, so every variant needs a procedure
        ' with exactly this name and these parameters.
        Dim Cmd As New SqlClient.SqlCommand("[sp_" & Manufacturer & "_" & Model & "_" & Status & "_Quantities]", conCore)
        Dim DAc As New SqlClient.SqlDataAdapter(Cmd)
        thisDS = New DataSet()
        Cmd.CommandType = CommandType.StoredProcedure
        With Cmd.Parameters
            .Add(New SqlClient.SqlParameter("@ItemSpecID", SqlDbType.Int)).Value = ItemSpecID
            .Add(New SqlClient.SqlParameter("@QuantityID", SqlDbType.Int)).Value = QuantityID
            .Add(New SqlClient.SqlParameter("@StartTime", SqlDbType.DateTime)).Value = StartTime
            .Add(New SqlClient.SqlParameter("@TaskQuantity", SqlDbType.Real)).Direction = ParameterDirection.Output
            .Add(New SqlClient.SqlParameter("@Prime", SqlDbType.Real)).Direction = ParameterDirection.Output
            .Add(New SqlClient.SqlParameter("@Scrap", SqlDbType.Real)).Direction = ParameterDirection.Output
            .Add(New SqlClient.SqlParameter("@Rework", SqlDbType.Real)).Direction = ParameterDirection.Output
            .Add(New SqlClient.SqlParameter("@OnHold", SqlDbType.Real)).Direction = ParameterDirection.Output
        End With

        DAc.Fill(thisDS)

        If Not IsDBNull(Cmd.Parameters("@TaskQuantity").Value) Then
            TaskQuantity = Cmd.Parameters("@TaskQuantity").Value
        End If
        If Not IsDBNull(Cmd.Parameters("@Prime").Value) Then
            Prime = Cmd.Parameters("@Prime").Value
        End If
        If Not IsDBNull(Cmd.Parameters("@Scrap").Value) Then
            Scrap = Cmd.Parameters("@Scrap").Value
        End If
        If Not IsDBNull(Cmd.Parameters("@Rework").Value) Then
            Rework = Cmd.Parameters("@Rework").Value
        End If
        If Not IsDBNull(Cmd.Parameters("@OnHold").Value) Then
            OnHold = Cmd.Parameters("@OnHold").Value
        End If

        GetQuantities = TaskQuantity

    End Function

    ''' <summary>
    ''' Sets a cell's starting text, colour and alignment. The first column is grey on normal rows;
    ''' every cell of a total row is green; all others are white. Placeholders "0" and "0.00" are
    ''' right-aligned, empty text is centred, and other text is left-aligned. On a total row, text
    ''' other than "total" in any case is then blanked.
    ''' </summary>
    Private Sub SetTxtBoxStandardValues(ByRef thisTxtBox As DataGridViewCell, ByVal thisText As String, ByVal IsTotalRow As Boolean)
        With thisTxtBox
            .Value = thisText
            If .ColumnIndex = 0 And Not IsTotalRow Then
                .Style.BackColor = Color.LightGray
                .Style.SelectionBackColor = Color.LightGray
            ElseIf IsTotalRow Then
                .Style.BackColor = Color.LightGreen
                .Style.SelectionBackColor = Color.LightGreen
            Else
                .Style.BackColor = Color.White
                .Style.SelectionBackColor = Color.White
            End If
            If thisText = "" Then
                .Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            ElseIf thisText = "0" Then
                .Style.Alignment = DataGridViewContentAlignment.MiddleRight
            ElseIf thisText = "0.00" Then
                .Style.Alignment = DataGridViewContentAlignment.MiddleRight
            Else
                .Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                If IsTotalRow And Not thisText.ToUpper = "TOTAL" Then
                    .Value = ""
                End If
            End If
            ' All bound cells are read-only, so the grid is display-only and the Period setters
            ' are the only path that changes their values.
            .ReadOnly = True
        End With

    End Sub

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal; for example it's
    ''' becomes it''s.
    ''' </summary>
    Private Shared Function SqlQuote(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

End Class
