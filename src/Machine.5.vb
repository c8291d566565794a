' Turns one logged machine event into efficiency records. It first reads the log row with its
' realtime update, shift, category and delay code, and takes the shift end from MachinePeriods.
' When a CC start is found, it can end the previous EfficiencyPeriod at that start and begin the
' current period there. It then finds or creates the period; a new period also gets item spec,
' order item, job, quantity and extended quantity rows, plus standards from sp_Get_ST_IS. Finally
' it writes or updates the TimeEvent for the logged minute and, for CC or SE start-ups, stores the
' interval in ConfigurationChanges with a standard time from sp_Get_ST_CC. Every step shares
' conCore and the local variables set by earlier steps, so the order of the steps matters.
Imports System.Data.SqlClient

Partial Public Class Machine
    ''' <summary>
    ''' LoggedID picks one row of LoggedData_&lt;MachineName&gt;. If no row matches, including when
    ''' any of its category, delay code, realtime update or shift name joins finds nothing, nothing
    ''' is written. The method reads class state set elsewhere: conCore, MachineName, sDatabase,
    ''' GroupName, MachinePeriods, RFLossCount, PowerLossCount and txtPLCStatus. Only a Closed
    ''' connection makes it return early; any other connection state goes on to the queries.
    ''' </summary>
    Public Sub SaveClockWorksStoppage(ByVal LoggedID As Integer)

        ' Exit if database connection is closed
        If conCore.State = ConnectionState.Closed Then Exit Sub

        ' Declarations
        Dim da As New SqlDataAdapter
        ' da is passed to many GetTable calls and dt is reassigned by them. Each Update must go
        ' through the adapter that was passed with the table being written, so keep a table and
        ' its adapter together when moving steps.
        Dim dt As DataTable
        Dim dr As DataRow
        Dim cmd As New SqlCommand("SELECT @@IDENTITY", conCore)
        Dim iEfficiencyID As Integer
        Dim sfw As String

        ' Variables
        Dim sReason As String = ""
        Dim sItemNumber As String
        Dim sManufacturer As String = ""
        Dim sModel As String = ""
        Dim iGroupDelayID As Integer
        Dim iResponsibilityID As Integer
        Dim sJobCard As String = ""
        Dim sDescription As String = "No Value"
        Dim iJoinInt As Integer
        ' sCCDescription keeps "No Value" when the DelayCode lookup finds no row, and that value
        ' is then what sp_Get_ST_CC receives as @CCDescription.
        Dim sCCDescription As String = "No Value"
        Dim sdtShiftName As String
        Dim iShiftLen As Integer
        Dim fAT As Single
        Dim fStdSpeed As Single
        Dim fStdCost As Single
        Dim fStdPrice As Single
        Dim iStdTime As Integer = 0
        Dim fStdTime As Single = 0
        Dim iJobID As Integer
        Dim iOrderItemID As Integer
        Dim iStatus As Boolean
        Dim iRTUpdateID As Integer
        Dim dtPeriodStart As DateTime
        Dim dtPeriodEnd As DateTime
        Dim dtCCStart As DateTime
        Dim dtCCEnd As DateTime
        Dim dtStart As DateTime
        Dim dtNow As DateTime
        Dim iItemSpecID As Integer
        Dim sPlantLab As String = ""
        Dim iQuantityID As Integer
        Dim sDelayObjectToLogDelay As String = "No Value"

        ' Every TimeEvent stop row written or updated here gets this responsibility value; start
        ' rows get DBNull instead.
        iResponsibilityID = 2

        ' sItemNumber keeps "No Production" only if both item-number queries return no row. When a
        ' new period is created, it becomes the ItemNumber of the new ItemSpecification and the
        ' Item of a 'No Order' OrderItem.
        sItemNumber = "No Production"
        iStdTime = 0
        fStdSpeed = 0
        fStdCost = 0
        fStdPrice = 0
        sManufacturer = ""
        sModel = ""

        ' From here on any runtime error goes to Err_Handler, which logs it and resumes at the
        ' statement after the one that failed, so later steps run with whatever values the
        ' variables held at that point.
        On Error GoTo Err_Handler

        ' Reads the logged event with its realtime update, shift name, category and delay code.
        ' StoppageStatus and TotalRunTime are wrapped in ISNULL, so a null reads as 0 (False for
        ' the status, 0 for the run time).
        sfw = "SELECT "
        sfw += "[RealTimeUpdate].[RealtimeUpdateID], "
        sfw += "[ShiftName].[ShiftName], "
        sfw += "ISNULL([RealTimeUpdate].[TotalRunTime],0) as [TotalRunTime], "
        sfw += "[LoggedData].[JoinInt], "
        sfw += "ISNULL([LoggedData].[StoppageStatus],0) as [StoppageStatus],  "
        sfw += "[LoggedData].[TimeLog], "
        sfw += "[DelayCode].[Description] as [StoppageDescription], "
        sfw += "[Category].[Description] as [StoppageCategoryCode], "
        sfw += "[RealTimeUpdate].[PeriodStart] "

        ' Log and realtime tables are per machine: their names end in MachineName, so each machine
        ' needs its own LoggedData_ and RealTimeUpdate_ table.
        sfw += "FROM LoggedData_" & MachineName & " [LoggedData]"
        sfw += "INNER JOIN [RealTimeUpdate_" & MachineName & "] [RealTimeUpdate] ON [RealTimeUpdate].[RealtimeUpdateID] = [LoggedData].[RealtimeUpdateID]"
        sfw += "INNER JOIN [Category] on [LoggedData].[CategoryID] = [Category].[CategoryID]"
        sfw += "INNER JOIN [DelayCode] on [LoggedData].[GroupDelayID] = [DelayCode].[GroupDelayID]"
        sfw += "INNER JOIN [ShiftName] on [RealTimeUpdate].[ShiftNameID] = [ShiftName].[ShiftNameID]"
        sfw += "WHERE [LoggedData].[LoggedID] = " & LoggedID & " "

        ' Every GetTable call in this method passes False when its result is only read, and True
        ' when rows are later written back through the same adapter.
        dt = GetTable("LoggedData_" & MachineName, da, conCore, sfw, False)

        If dt.Rows.Count > 0 Then

            dr = dt.Rows(0)

            ' This RealtimeUpdateID limits both item-number queries below to the log rows of the
            ' same realtime update.
            iRTUpdateID = dr.Item("RealtimeUpdateID")
            sdtShiftName = dr.Item("ShiftName")
            ' The realtime run time is kept as the starting AT value for a newly created
            ' EfficiencyPeriod row.
            iShiftLen = dr.Item("TotalRunTime")

            ' A null JoinInt leaves iJoinInt at 0, and 0 is then used as the LoggedID when the
            ' joined start time is looked up for CC and SE records.
            If Not IsDBNull(dr.Item("JoinInt")) Then
                iJoinInt = dr.Item("JoinInt")
            End If
            ' True marks a stop. True rows are treated as stoppages (delay code, responsibility,
            ' note), and False rows as start-ups that can close a CC or SE interval.
            iStatus = dr.Item("StoppageStatus")
            ' Times that are matched against stored rows pass through DateTimeRemoveSeconds both
            ' when read and when written, so the equality lookups on StartTime, EndTime and Time
            ' compare like with like. New time fields should follow the same rule.
            dtNow = DateTimeRemoveSeconds(dr.Item("TimeLog"))
            sDescription = dr.Item("StoppageCategoryCode")  ' ('CC', 'SE', etc)
            sDelayObjectToLogDelay = dr.Item("StoppageDescription")
            dtPeriodStart = DateTimeRemoveSeconds(dr.Item("PeriodStart"))

            '*** Start: Get shift end time from MachinePeriods ***'
            Dim iP As Period
            ' The shift end comes from the first MachinePeriods entry whose ShiftStart equals the
            ' period start exactly; ShiftStart itself is not passed through DateTimeRemoveSeconds.
            ' With no match, dtPeriodEnd stays at the default DateTime (midnight, 1 January of
            ' year 1), and the EfficiencyPeriod lookups below search for that EndTime.
            For Each iP In MachinePeriods
                If iP.ShiftStart = dtPeriodStart Then
                    dtPeriodEnd = DateTimeRemoveSeconds(iP.ShiftEnd)
                    Exit For
                End If
            Next
            '*** End: Get shift end time from MachinePeriods ***'

            If Not IsDBNull(iStatus) Then

                ' Get Manufacturer & Model
                sfw = "SELECT * "
                sfw += "FROM [Core_" + sDatabase + "].[dbo].[Machine] "
                ' Quotes in MachineName are doubled for the string literal. The Machine table is
                ' read from the Core_<sDatabase> database; the other tables are named without a
                ' database prefix.
                sfw += "WHERE [MachineID] = '" & Replace(MachineName, "'", "''") & "' "
                dt = GetTable("Job", da, conCore, sfw, False)
                If dt.Rows.Count > 0 Then
                    ' With no Machine row, manufacturer, model and sPlantLab stay as empty strings
                    ' and are passed that way to the new job and to both stored procedures.
                    sManufacturer = dt.Rows(0).Item("Manufacturer")
                    sModel = dt.Rows(0).Item("Model")
                    sPlantLab = dt.Rows(0).Item("UpgradeStatus")
                End If

                ' Get Group Name
                sfw = "SELECT * "
                sfw += "FROM [Core_" + sDatabase + "].[dbo].[GroupMachine] "
                sfw += "WHERE [MachineID] = '" & Replace(MachineName, "'", "''") & "' "
                dt = GetTable("Job", da, conCore, sfw, False)
                If dt.Rows.Count > 0 Then
                    sJobCard = dt.Rows(0).Item("GroupName")
                End If

                ' Get item number
                ' CC suppose to appear as the first item or second item before shift end (dtPeriodEnd).
                sfw = "SELECT TOP 2 "
                ' Fetches up to two start-status (StoppageStatus 0) CC rows of this realtime
                ' update, newest TimeLog first. CCEnd is the CC row's own TimeLog, and CCStart is
                ' the TimeLog of the log row its JoinInt points to, read by a correlated subquery.
                sfw += "[GroupItem].[ItemNumber], "
                sfw += "[CCStart] = (SELECT [TimeLog] FROM [LoggedData_" & MachineName & "] a WHERE a.[LoggedID]= b.[JoinInt]), "
                sfw += "b.[TimeLog] as [CCEnd], b.[CategoryID] as [CategoryID] "
                sfw += "FROM [LoggedData_" & MachineName & "] b "
                sfw += "INNER JOIN [GroupItem] ON b.[GroupItemID] = [GroupItem].[GroupItemID] "
                sfw += "INNER JOIN [Category] on b.[CategoryID] = [Category].[CategoryID] "
                sfw += "INNER JOIN [DelayCode] on b.[GroupDelayID] = [DelayCode].[GroupDelayID] "
                sfw += "WHERE b.[RealtimeUpdateID] = " & iRTUpdateID & " "
                sfw += "AND [Category].[CategoryID] = 'CC' "
                sfw += "AND b.[StoppageStatus] = 0 "
                sfw += "ORDER BY b.[TimeLog] DESC "

                dt = GetTable("LoggedData_" & MachineName, da, conCore, sfw, False)

                If dt.Rows.Count > 0 Then
                    dr = dt.Rows(0)

                    Dim isCCExist As Boolean = False

                    ' Set Item Number
                    For Each r As DataRow In dt.Rows
                        ' Takes the first returned row whose CategoryID is CC, which under the
                        ' newest-first order is the latest CC; until one is found, dr points at
                        ' the last row. Example: rows with TimeLog 10:40 and 08:15 give dr = the
                        ' 10:40 row and isCCExist = True.
                        If r("CategoryID") = "CC" Then
                            dr = r
                            isCCExist = True
                            Exit For
                        Else
                            dr = dt.Rows(dt.Rows.Count - 1)
                        End If
                    Next

                    sItemNumber = dr.Item("ItemNumber")
                    dtCCStart = DateTimeRemoveSeconds(dr.Item("CCStart"))
                    dtCCEnd = DateTimeRemoveSeconds(dr.Item("CCEnd"))

                    ' Change the period start if the CC start differs from the ClockWorks last period start (dtPeriodStart)
                    If dtCCStart <> dtPeriodStart Then

                        ' minPeriodStart is the start of the period to be closed: the realtime
                        ' PeriodStart when one CC row came back, or the older row's CCStart when
                        ' two did. Example: CC rows ending 10:40 (started 10:05) and 08:15
                        ' (started 07:50) search for a period starting 07:50 and ending
                        ' dtPeriodEnd.
                        Dim minPeriodStart As DateTime = dtPeriodStart
                        If dt.Rows.Count = 2 Then minPeriodStart = DateTimeRemoveSeconds(dt.Rows(dt.Rows.Count - 1).Item("CCStart"))

                        ' Try to get the ClockWorks last period record from EfficiencyPeriod table (minPeriodStart)
                        sfw = "SELECT * "
                        sfw += "FROM [EfficiencyPeriod] "
                        sfw += "WHERE [MachineID] = '" & Replace(MachineName, "'", "''") & "' "
                        sfw += "AND [StartTime] = '" & DateTimeToSqlString(minPeriodStart) & "' "
                        sfw += "AND [EndTime] = '" & DateTimeToSqlString(dtPeriodEnd) & "' "
                        dt = GetTable("EfficiencyPeriod", da, conCore, sfw, True)

                        ' Close the last period record at the CC start time
                        If dt.Rows.Count > 0 And isCCExist Then
                            ' The matched period is ended at the latest CC start, so the time from
                            ' that CC onward belongs to the period that is found or created below.
                            dr = dt.Rows(0)
                            dr.Item("EndTime") = DateTimeRemoveSeconds(dtCCStart)
                            da.Update(dt)

                            ' Recalculate the record run time
                            dr("AT") = CalcRunMinutesClockWorks(dr("StartTime"), dr("EndTime"))
                            ' AT is recomputed by CalcRunMinutesClockWorks from the row's
                            ' StartTime and its new EndTime, then saved by a second Update through
                            ' the same adapter.
                            da.Update(dt)
                        End If

                        ' Current period starts at the CC start
                        dtPeriodStart = DateTimeRemoveSeconds(dtCCStart)
                    End If

                End If

                ' Get item number
                sfw = "SELECT TOP 1 "
                ' Overrides the item number with the newest start-status row of any category in
                ' this realtime update, so a later non-CC start wins over the CC row chosen above.
                ' With no rows, the earlier value stays.
                sfw += "[GroupItem].[ItemNumber] "
                sfw += "FROM [LoggedData_" & MachineName & "] b "
                sfw += "INNER JOIN [GroupItem] ON b.[GroupItemID] = [GroupItem].[GroupItemID] "
                sfw += "INNER JOIN [Category] on b.[CategoryID] = [Category].[CategoryID] "
                sfw += "INNER JOIN [DelayCode] on b.[GroupDelayID] = [DelayCode].[GroupDelayID] "
                sfw += "WHERE b.[RealtimeUpdateID] = " & iRTUpdateID & " "
                sfw += "AND b.[StoppageStatus] = 0 "
                sfw += "ORDER BY b.[TimeLog] DESC "

                dt = GetTable("LoggedData_" & MachineName, da, conCore, sfw, False)

                If dt.Rows.Count > 0 Then
                    dr = dt.Rows(0)
                    sItemNumber = dr.Item("ItemNumber")
                End If


                ' Lookup existing efficiency record
                sfw = "SELECT * "
                ' Uses dtPeriodStart after its possible move to the CC start. Example: PeriodStart
                ' 07:50 and a CC that started at 10:05: the 07:50 row was ended at 10:05, and this
                ' looks for a row from 10:05 to dtPeriodEnd.
                sfw += "FROM [EfficiencyPeriod] "
                sfw += "WHERE [MachineID] = '" & Replace(MachineName, "'", "''") & "' "
                sfw += "AND [StartTime] = '" & DateTimeToSqlString(dtPeriodStart) & "' "
                sfw += "AND [EndTime] = '" & DateTimeToSqlString(dtPeriodEnd) & "' "
                dt = GetTable("EfficiencyPeriod", da, conCore, sfw, True)
                ' An existing period supplies its EfficiencyID, its PersonID (kept as sReason and
                ' written to new TimeEvent rows), its JobID and its QuantityID. iItemSpecID is
                ' filled later from the job.
                If dt.Rows.Count > 0 Then
                    dr = dt.Rows(0)
                    iEfficiencyID = dr.Item("EfficiencyID")
                    sReason = dr.Item("PersonID")
                    iJobID = dr.Item("JobID")
                    iQuantityID = dr.Item("QuantityID")
                Else

                    ' Create item specification
                    Dim daItemSpec As New SqlDataAdapter
                    ' The creation chain runs in dependency order: ItemSpecification, then
                    ' OrderItem, then Job (which stores both of their IDs), then Quantity, then
                    ' ExtendedQuantity keyed by the Quantity ID. dt and da are not touched here,
                    ' so they still hold the EfficiencyPeriod lookup when the new period is
                    ' inserted.
                    Dim dtNew As DataTable
                    ' The TOP 1 read only supplies the column layout and adapter for NewRow. A
                    ' row is added even when the table is empty. The Job,
                    ' Quantity and ExtendedQuantity steps below follow the same rule.
                    sfw = "SELECT TOP 1 * "
                    sfw += "FROM [ItemSpecification] "
                    dtNew = GetTable("ItemSpecification", daItemSpec, conCore, sfw, True)
                    If dtNew IsNot Nothing Then
                        dr = dtNew.NewRow
                        dr("ItemNumber") = sItemNumber
                        dr("Definition") = 0
                        dtNew.Rows.Add(dr)
                        daItemSpec.Update(dtNew)
                        ' The new key is read from the row right after Update, so the adapter has
                        ' to bring the generated ItemSpecID back into the row. If the insert is
                        ' skipped, iItemSpecID stays 0.
                        iItemSpecID = dr.Item("ItemSpecID")
                    End If

                    ' Create order item record
                    sfw = "SELECT * "
                    ' One 'No Order' OrderItem is kept per item number: an existing row is reused,
                    ' otherwise a new one is inserted. Quotes in the item number are doubled for
                    ' the literal.
                    sfw += "FROM [OrderItem] "
                    sfw += "WHERE [OrderNum] = 'No Order' "
                    sfw += "AND [Item] = '" & Replace(sItemNumber, "'", "''") & "' "
                    dtNew = GetTable("OrderItem", daItemSpec, conCore, sfw, True)
                    If dtNew.Rows.Count > 0 Then
                        iOrderItemID = dtNew.Rows(0).Item("OrderItemID")
                    Else
                        dr = dtNew.NewRow
                        dr("OrderNum") = "No Order"
                        dr("Item") = sItemNumber
                        dtNew.Rows.Add(dr)
                        daItemSpec.Update(dtNew)
                        iOrderItemID = dr.Item("OrderItemID")
                    End If

                    ' Create job record
                    sfw = "SELECT TOP 1 * "
                    sfw += "FROM [Job] "
                    dtNew = GetTable("Job", daItemSpec, conCore, sfw, True)
                    If dtNew IsNot Nothing Then
                        dr = dtNew.NewRow
                        dr("Manufacturer") = sManufacturer
                        dr("Model") = sModel
                        dr("UpgradeStatus") = sPlantLab
                        ' The job ties together the item spec and order item created above, and it
                        ' carries the machine's manufacturer, model and sPlantLab.
                        dr("ItemSpecID") = iItemSpecID
                        dr("PlannedQty") = 0
                        dr("PST") = 0
                        dr("OrderItemID") = iOrderItemID
                        dr("JobCardID") = DBNull.Value
                        dtNew.Rows.Add(dr)
                        daItemSpec.Update(dtNew)
                        iJobID = dr.Item("JobID")
                    End If

                    ' Create quantity record
                    sfw = "SELECT TOP 1 * "
                    sfw += "FROM [Quantity] "
                    dtNew = GetTable("Quantity", daItemSpec, conCore, sfw, True)
                    If dtNew IsNot Nothing Then
                        dr = dtNew.NewRow
                        dr("Prime") = 0
                        dr("Scrap") = 0
                        dr("Rework") = 0
                        dr("On Hold") = 0
                        dtNew.Rows.Add(dr)
                        daItemSpec.Update(dtNew)
                        iQuantityID = dr.Item("QuantityID")
                    End If

                    ' Create extended quantity record
                    sfw = "SELECT TOP 1 * "
                    sfw += "FROM [ExtendedQuantity] "
                    dtNew = GetTable("ExtendedQuantity", daItemSpec, conCore, sfw, True)
                    If dtNew IsNot Nothing Then
                        dr = dtNew.NewRow
                        ' Links the extended record to the new quantity. Slow Run Reason is set to
                        ' an empty string before the loop, so it is not left null.
                        dr("QuantityID") = iQuantityID
                        dr.Item("Slow Run Reason") = ""
                        ' Sets every column still holding DBNull to 0 if its type is Int32 or
                        ' Single. Columns of other types, such as strings, dates or Double, stay
                        ' null. Example: an unset Int32 count becomes 0, while an unset Double
                        ' column stays DBNull.
                        For Each dc As DataColumn In dtNew.Columns
                            If IsDBNull(dr(dc.ColumnName)) Then
                                Select Case dc.DataType.Name
                                    Case "Int32", "Single"
                                        dr(dc.ColumnName) = 0
                                End Select
                            End If
                        Next
                        dtNew.Rows.Add(dr)
                        daItemSpec.Update(dtNew)
                    End If

                    ' **** GET STANDARD SPEED & STANDARD TIME BASED ITEM SPEC/MACHINE TYPE/MANUFACTURER/MODEL/STATUS
                    Dim cmdST As New SqlCommand("[sp_Get_ST_IS]", conCore)
                    ' sp_Get_ST_IS runs through an adapter Fill, which executes the procedure.
                    ' Only its four output parameters are used, and the filled dataset is
                    ' disposed. @ItemSpecIDFrom and @Scrap are both sent as 0.
                    Dim daST As New SqlDataAdapter(cmdST)
                    Dim dsST As New DataSet
                    cmdST.CommandType = CommandType.StoredProcedure
                    With cmdST.Parameters
                        .Add(New SqlParameter("@Manufacturer", SqlDbType.VarChar, 50)).Value = sManufacturer
                        .Add(New SqlParameter("@Model", SqlDbType.VarChar, 50)).Value = sModel
                        .Add(New SqlParameter("@Status", SqlDbType.VarChar, 50)).Value = sPlantLab
                        .Add(New SqlParameter("@ItemSpecID", SqlDbType.Int)).Value = iItemSpecID
                        .Add(New SqlParameter("@ItemSpecIDFrom", SqlDbType.Int)).Value = 0
                        .Add(New SqlParameter("@QuantityID", SqlDbType.Int)).Value = iQuantityID
                        .Add(New SqlParameter("@Scrap", SqlDbType.Real)).Value = 0
                        .Add(New SqlParameter("@StandardTime", SqlDbType.Real)).Direction = ParameterDirection.Output
                        .Add(New SqlParameter("@StandardSpeed", SqlDbType.Real)).Direction = ParameterDirection.Output
                        .Add(New SqlParameter("@StandardCost", SqlDbType.Real)).Direction = ParameterDirection.Output
                        .Add(New SqlParameter("@StandardPrice", SqlDbType.Real)).Direction = ParameterDirection.Output
                    End With
                    daST.Fill(dsST)

                    ' Get output from stored procedures
                    If IsDBNull(cmdST.Parameters("@StandardTime").Value) Then
                        ' Each NULL output becomes 0, so a missing standard leaves AST and the
                        ' standard speed, cost and price of the new period at 0.
                        iStdTime = 0
                    Else
                        ' CInt rounds the Real value to the nearest integer, with halves going to
                        ' the even neighbour: 12.5 gives 12, 13.5 gives 14 and 12.6 gives 13.
                        iStdTime = CInt(cmdST.Parameters("@StandardTime").Value)
                    End If
                    If IsDBNull(cmdST.Parameters("@StandardSpeed").Value) Then
                        fStdSpeed = 0
                    Else
                        fStdSpeed = CSng(cmdST.Parameters("@StandardSpeed").Value)
                    End If
                    If IsDBNull(cmdST.Parameters("@StandardCost").Value) Then
                        fStdCost = 0
                    Else
                        fStdCost = CSng(cmdST.Parameters("@StandardCost").Value)
                    End If
                    If IsDBNull(cmdST.Parameters("@StandardPrice").Value) Then
                        fStdPrice = 0
                    Else
                        fStdPrice = CSng(cmdST.Parameters("@StandardPrice").Value)
                    End If
                    dsST.Dispose()
                    cmdST.Dispose()
                    daST.Dispose()

                    ' Create a new efficiency record
                    dr = dt.NewRow
                    ' dt and da are still the EfficiencyPeriod lookup from above, because the
                    ' creation chain used dtNew and daItemSpec, so this insert adds the new
                    ' period. PersonID stores the shift name, which is also copied into sReason.
                    dr("MachineID") = MachineName
                    dr("PersonID") = sdtShiftName
                    dr("JobID") = iJobID
                    dr("StartTime") = DateTimeRemoveSeconds(dtPeriodStart)
                    dr("EndTime") = DateTimeRemoveSeconds(dtPeriodEnd)
                    dr("QuantityID") = iQuantityID
                    dr("AST") = iStdTime
                    ' AT starts at the realtime update's TotalRunTime. It is recomputed later only
                    ' when a new TimeEvent row is inserted.
                    dr("AT") = iShiftLen
                    dr("STDSpeed") = fStdSpeed
                    dr("STDCost") = fStdCost
                    dr("STDPrice") = fStdPrice
                    dt.Rows.Add(dr)
                    da.Update(dt)
                    ' EfficiencyID is read back after the insert, in the same way as the other
                    ' generated keys.
                    iEfficiencyID = dr.Item("EfficiencyID")
                    sReason = sdtShiftName

                End If

                ' Get item spec ID from the job
                sfw = "SELECT * "
                sfw += "FROM [Job] "
                sfw += "WHERE [JobID] = " & iJobID & " "
                ' Both branches reach this point with iJobID set. For an existing period, this is
                ' where iItemSpecID is first filled, and it feeds both item-spec parameters of
                ' sp_Get_ST_CC. If no job matches, the earlier value stays.
                dt = GetTable("Job", da, conCore, sfw, False)
                If dt.Rows.Count > 0 Then
                    iItemSpecID = dt.Rows(0).Item("ItemSpecID")
                End If

                ' Get Group Delay ID for Stoppage Log
                sfw = "SELECT [DelayCode].* "
                ' Maps the log row's category and delay descriptions back to a DelayCode within
                ' the class's GroupName. If none matches, iGroupDelayID stays 0 and sCCDescription
                ' stays "No Value".
                sfw += "FROM [DelayCode] "
                sfw += "INNER Join [Category] ON [DelayCode].CategoryID = [Category].CategoryID "
                sfw += "WHERE [DelayCode].[GroupName] = '" & Replace(GroupName, "'", "''") & "' "
                sfw += "AND [Category].[Description] = '" & Replace(sDescription, "'", "''") & "' "
                sfw += "AND [DelayCode].[Description] = '" & Replace(sDelayObjectToLogDelay, "'", "''") & "' "
                dt = GetTable("DelayCode", da, conCore, sfw, False)
                If dt.Rows.Count > 0 Then
                    iGroupDelayID = dt.Rows(0).Item("GroupDelayID")
                    sCCDescription = dt.Rows(0).Item("Description")
                End If


                ' Lookup stoppage record in TimeEvent table (Time = dtNow)
                sfw = "SELECT * "
                ' Looks for an event already stored for this machine at the logged time. The table
                ' is loaded with its own adapter da2, so the later reuse of da and dt does not
                ' disturb it before the insert or update.
                sfw += "FROM [TimeEvent] "
                sfw += "WHERE [Time] = '" & DateTimeToSqlString(dtNow) & "' "
                sfw += "AND [MachineID] = '" & Replace(MachineName, "'", "''") & "' "
                Dim da2 As New SqlDataAdapter
                Dim dtTimeEvent As DataTable = GetTable("TimeEvent", da2, conCore, sfw, True)
                If dtTimeEvent.Rows.Count > 0 Then

                    ' An existing event is rewritten only for a stop. A start leaves it unchanged,
                    ' and only the CC or SE interval below is written.
                    If iStatus = True Then
                        ' Modify existing stoppage record
                        dr = dtTimeEvent.Rows(0)
                        dr("MachineStatus") = iStatus
                        dr("GroupDelayID") = iGroupDelayID
                        dr("ResponsibilityID") = iResponsibilityID

                        If sDelayObjectToLogDelay = "Undefined Minutes" Then
                            ' For "Undefined Minutes", the note records the loss counters and the
                            ' PLC status text: RFLossCount 3, PowerLossCount 1 and text Online
                            ' give "RFLossCount-3 : PowerLossCount-1 (Online)". Other delays clear
                            ' the note.
                            dr("Note") = "RFLossCount-" & RFLossCount & " : PowerLossCount-" & PowerLossCount & " (" & txtPLCStatus.Text & ")"
                        Else
                            dr("Note") = ""
                        End If
                        da2.Update(dtTimeEvent)
                    End If

                    ' Update & close prev start status record in timeevent table when receive stop record if last status record is startup 
                    ' or when receive the first startup record if last status record is stopped
                    If (sDescription = "CC" Or sDescription = "SE") And iStatus = False Then

                        ' Get prev start timelog from LoggedData
                        sfw = "SELECT [TimeLog] "
                        ' For a CC or SE start-up, the interval runs from the log row that
                        ' iJoinInt points to up to this event.
                        sfw += "FROM [LoggedData_" & MachineName & "] "
                        sfw += "WHERE [LoggedID] = " & iJoinInt & " "
                        dt = GetTable("LoggedData", da, conCore, sfw, False)
                        If dt.Rows.Count > 0 Then
                            ' If start timelog available then change dtStart to prev start timelog 
                            dtStart = DateTimeRemoveSeconds(dt.Rows(0).Item("TimeLog"))
                        Else
                            ' Without a joined row the interval starts and ends at dtNow, so fAT
                            ' is 0. Otherwise, for example a start at 09:12 and dtNow at 10:47,
                            ' DateDiff gives 95 minutes.
                            dtStart = dtNow
                        End If

                        ' Calculate running minutes (fAT)
                        fAT = DateDiff(DateInterval.Minute, dtStart, dtNow)

                        ' Get standard time based machine type/manufacturer/model/itemspec
                        Dim cmd2 As New SqlCommand("[sp_Get_ST_CC]", conCore)
                        ' sp_Get_ST_CC gets the same item spec as both ends of its range and the
                        ' CC description from the DelayCode lookup. Its @StandardTime output
                        ' becomes the interval's AST.
                        Dim da3 As New SqlDataAdapter(cmd2)
                        Dim ds2 As New DataSet
                        cmd2.CommandType = CommandType.StoredProcedure
                        With cmd2.Parameters
                            .Add(New SqlParameter("@Manufacturer", SqlDbType.VarChar, 50)).Value = sManufacturer
                            .Add(New SqlParameter("@Model", SqlDbType.VarChar, 50)).Value = sModel
                            .Add(New SqlParameter("@Status", SqlDbType.VarChar, 50)).Value = sPlantLab
                            .Add(New SqlParameter("@ItemSpecIDFrom", SqlDbType.Int)).Value = iItemSpecID
                            .Add(New SqlParameter("@ItemSpecIDTo", SqlDbType.Int)).Value = iItemSpecID
                            .Add(New SqlParameter("@QuantityID", SqlDbType.Int)).Value = iQuantityID
                            .Add(New SqlParameter("@CCDescription", SqlDbType.VarChar, 50)).Value = sCCDescription
                            .Add(New SqlParameter("@StandardTime", SqlDbType.Real)).Direction = ParameterDirection.Output
                        End With
                        da3.Fill(ds2)
                        ' Get output from stored procedures
                        fStdTime = CSng(cmd2.Parameters("@StandardTime").Value)
                        ds2.Dispose()
                        cmd2.Dispose()
                        da3.Dispose()
                        ' END - Get standard time based machine type/manufacturer/model

                        ' START - Find prev start timelog record in Configurationchanges table and update AST & AT
                        sfw = "SELECT * "
                        ' Upserts the interval keyed by EfficiencyID, StartTime and EndTime. A
                        ' matching row gets new AST and AT values; otherwise a row is inserted, so
                        ' repeating the same log row keeps a single interval row.
                        sfw += "FROM [ConfigurationChanges] "
                        sfw += "WHERE [EfficiencyID] = " & iEfficiencyID & " "
                        sfw += "AND [StartTime] = '" & DateTimeToSqlString(dtStart) & "' "
                        sfw += "AND [EndTime] = '" & DateTimeToSqlString(dtNow) & "' "
                        Dim da4 As New SqlDataAdapter
                        Dim dt2 As DataTable = GetTable("ConfigurationChanges", da4, conCore, sfw, True)
                        If dt2.Rows.Count > 0 Then
                            dr = dt2.Rows(0)
                            ' Update standard time & time spent (fAT) on this machine spec
                            dr.Item("AST") = fStdTime
                            dr.Item("AT") = fAT
                            da4.Update(dt2)
                        Else
                            ' Create record for prev start timelog
                            dr = dt2.NewRow
                            dr("EfficiencyID") = iEfficiencyID
                            dr.Item("StartTime") = DateTimeRemoveSeconds(dtStart)
                            dr.Item("EndTime") = DateTimeRemoveSeconds(dtNow)
                            dr("AST") = fStdTime
                            dr("AT") = fAT
                            dt2.Rows.Add(dr)
                            da4.Update(dt2)
                        End If
                        dt2.Dispose()
                        da4.Dispose()
                        ' END - Find prev start timelog record in Configurationchanges table and update AST & AT


                    End If

                Else
                    ' Create new stoppage record
                    If iStatus = True Then
                        ' No event exists at this minute. A stop inserts a row with the delay
                        ' code, the responsibility and the note. PersonID comes from sReason,
                        ' which is either the period's stored PersonID or the shift name of a
                        ' newly created period.
                        dr = dtTimeEvent.NewRow
                        dr("MachineID") = MachineName
                        dr("PersonID") = sReason
                        dr("JobID") = iJobID
                        dr("Time") = DateTimeRemoveSeconds(dtNow)
                        dr("MachineStatus") = iStatus
                        dr("OperatorStatus") = 0
                        dr("JobStatus") = 0
                        dr("QuantityID") = iQuantityID
                        dr("GroupDelayID") = iGroupDelayID
                        dr("ResponsibilityID") = iResponsibilityID
                        If sDelayObjectToLogDelay = "Undefined Minutes" Then
                            dr("Note") = "RFLossCount-" & RFLossCount & " : PowerLossCount-" & PowerLossCount & " (" & txtPLCStatus.Text & ")"
                        Else
                            dr("Note") = ""
                        End If
                        dr("RepairReferenceNumber") = DBNull.Value
                        dtTimeEvent.Rows.Add(dr)
                        da2.Update(dtTimeEvent)
                    Else
                        ' A start inserts a row without a delay code or responsibility and with an
                        ' empty note.
                        dr = dtTimeEvent.NewRow
                        dr("MachineID") = MachineName
                        dr("PersonID") = sReason
                        dr("JobID") = iJobID
                        dr("Time") = DateTimeRemoveSeconds(dtNow)
                        dr("MachineStatus") = iStatus
                        dr("OperatorStatus") = 0
                        dr("JobStatus") = 0
                        dr("QuantityID") = iQuantityID
                        dr("GroupDelayID") = DBNull.Value
                        dr("ResponsibilityID") = DBNull.Value
                        dr("Note") = ""
                        dr("RepairReferenceNumber") = DBNull.Value
                        dtTimeEvent.Rows.Add(dr)
                        da2.Update(dtTimeEvent)

                    End If


                    ' Update & close prev start status record when receive stop record if last status record is startup
                    ' or when receive the first startup record if last status record is stopped
                    If (sDescription = "CC" Or sDescription = "SE") And iStatus = False Then


                        ' Get prev start timelog from LoggedData
                        sfw = "SELECT [TimeLog] "
                        ' This block repeats the CC/SE interval handling of the branch above, so a
                        ' change to one must be made to the other as well.
                        sfw += "FROM [LoggedData_" & MachineName & "] "
                        sfw += "WHERE [LoggedID] = " & iJoinInt & " "
                        dt = GetTable("LoggedData", da, conCore, sfw, False)
                        If dt.Rows.Count > 0 Then
                            ' If start timelog available then change dtStart to prev start timelog 
                            dtStart = DateTimeRemoveSeconds(dt.Rows(0).Item("TimeLog"))
                        Else
                            dtStart = dtNow
                        End If

                        ' Calculate running minutes (fAT)
                        fAT = DateDiff(DateInterval.Minute, dtStart, dtNow)

                        ' Get standard time based machine type/manufacturer/model/itemspec
                        Dim cmd2 As New SqlCommand("[sp_Get_ST_CC]", conCore)
                        Dim da3 As New SqlDataAdapter(cmd2)
                        Dim ds2 As New DataSet
                        cmd2.CommandType = CommandType.StoredProcedure
                        With cmd2.Parameters
                            .Add(New SqlParameter("@Manufacturer", SqlDbType.VarChar, 50)).Value = sManufacturer
                            .Add(New SqlParameter("@Model", SqlDbType.VarChar, 50)).Value = sModel
                            .Add(New SqlParameter("@Status", SqlDbType.VarChar, 50)).Value = sPlantLab
                            .Add(New SqlParameter("@ItemSpecIDFrom", SqlDbType.Int)).Value = iItemSpecID
                            .Add(New SqlParameter("@ItemSpecIDTo", SqlDbType.Int)).Value = iItemSpecID
                            .Add(New SqlParameter("@QuantityID", SqlDbType.Int)).Value = iQuantityID
                            .Add(New SqlParameter("@CCDescription", SqlDbType.VarChar, 50)).Value = sCCDescription
                            .Add(New SqlParameter("@StandardTime", SqlDbType.Real)).Direction = ParameterDirection.Output
                        End With
                        da3.Fill(ds2)
                        ' Get output from stored procedures
                        fStdTime = CSng(cmd2.Parameters("@StandardTime").Value)
                        ds2.Dispose()
                        cmd2.Dispose()
                        da3.Dispose()
                        ' END - Get standard time based machine type/manufacturer/model


                        ' START - Find prev start timelog record in Configurationchanges table and update AST & AT
                        sfw = "SELECT * "
                        sfw += "FROM [ConfigurationChanges] "
                        sfw += "WHERE [EfficiencyID] = " & iEfficiencyID & " "
                        sfw += "AND [StartTime] = '" & DateTimeToSqlString(dtStart) & "' "
                        sfw += "AND [EndTime] = '" & DateTimeToSqlString(dtNow) & "' "

                        Dim da4 As New SqlDataAdapter
                        Dim dt2 As DataTable = GetTable("ConfigurationChanges", da4, conCore, sfw, True)
                        If dt2.Rows.Count > 0 Then
                            dr = dt2.Rows(0)
                            ' Update standard time & time spent (fAT) on this machine spec
                            dr.Item("AST") = fStdTime
                            dr.Item("AT") = fAT
                            da4.Update(dt2)
                        Else
                            ' Create record for prev start timelog
                            dr = dt2.NewRow
                            dr("EfficiencyID") = iEfficiencyID
                            dr.Item("StartTime") = DateTimeRemoveSeconds(dtStart)
                            dr.Item("EndTime") = DateTimeRemoveSeconds(dtNow)
                            dr("AST") = fStdTime
                            dr("AT") = fAT
                            dt2.Rows.Add(dr)
                            da4.Update(dt2)
                        End If
                        dt2.Dispose()
                        da4.Dispose()
                        ' END - Find prev start timelog record in Configurationchanges table and update AST & AT


                    End If
                    ' Update total running time for this efficiency record in efficiencyperiod table
                    sfw = "SELECT * "
                    ' The period's AT is recomputed from its StartTime and EndTime only when a new
                    ' TimeEvent row was inserted, and this replaces the TotalRunTime starting
                    ' value. Updates to an existing event leave AT unchanged.
                    sfw += "FROM [EfficiencyPeriod] "
                    sfw += "WHERE [EfficiencyID] = " & iEfficiencyID & " "
                    Dim da5 As New SqlDataAdapter
                    Dim dt3 As DataTable = GetTable("EfficiencyPeriod", da5, conCore, sfw, True)
                    If dt3.Rows.Count > 0 Then
                        dr = dt3.Rows(0)
                        ' Recalculate the run time of the efficiency record
                        dr("AT") = CalcRunMinutesClockWorks(dr("StartTime"), dr("EndTime"))
                        da5.Update(dt3)
                    End If
                    dt3.Dispose()
                    da5.Dispose()
                    ' END - Update total running time for this efficiency record in efficiencyperiod table
                End If
                ' da2 and the TimeEvent table are released on both branches once the event is
                ' written.
                dtTimeEvent.Dispose()
                da2.Dispose()

            End If
        End If

        da.Dispose()
        dt.Dispose()
        cmd.Dispose()

        ' Keeps the normal path from running on into the handler below.
        Exit Sub

Err_Handler:
        ' The error is logged under the method name and cleared, and execution resumes at the
        ' statement after the one that failed, so one failed query or update does not stop the
        ' steps that follow.
        WriteErrors("SaveClockWorksStoppage", Err)
        Err.Clear()
        Resume Next

    End Sub

End Class
