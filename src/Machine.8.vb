' Keeps a machine's shift accounting in step with its SQL Server logging tables. Stoppage,
' SCADA-down and lost minutes for a shift are summed from pairs of LoggedData rows, and the day
' totals and percentages are rolled into the period named Total. Tacho readings start and stop the
' run and stoppage timers. On reload, GetLastDayData walks each elapsed shift, recovers its
' product and quantities, runs CalcSCADADownMinutes before the other calculations, and saves the
' period. All table access goes through GetTable. Most routines use On Error with Resume Next, so
' a failed step is logged by WriteErrors and execution continues with whatever values were already
' set.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class Machine
Inherits Object

#Region " Machine Properties "
#End Region

#Region " Private Declarations "
#End Region

#Region " Changing Shift "

    ''' <summary>
    ''' Returns the defined stoppage minutes for one shift. The self-join pairs each LoggedData row
    ''' with the row whose joinint points back to its loggedid, so each pair is one logged interval.
    ''' Intervals whose category or delay code is 'Undefined Minutes' are left out. The decimal
    ''' minutes are summed in SQL and converted to Integer on return, so 90 seconds becomes 1.50 and
    ''' then 2.
    ''' </summary>
    Private Function CalcStoppageMinutes(ByVal thisShift As Period) As Integer

        Dim mySqlDataAdapter As New SqlDataAdapter

        On Error GoTo ErrorHandler

        ' Stays 0 when no interval matches, because SUM over no rows gives NULL and the IsDBNull
        ' check below skips the assignment.
        CalcStoppageMinutes = 0

        Dim strSQL As String = _
        "SELECT sum(CAST((CAST(DATEDIFF(s, LoggedData1.TimeLog, LoggedData2.TimeLog) as DECIMAL(38,2))/60)as DECIMAL(38,2))) as TimeDiff, "
        strSQL &= vbCrLf & "count(*) as myCount "
        strSQL &= vbCrLf & "FROM loggeddata_" & MachineName & " as LoggedData1 "
        strSQL &= vbCrLf & "INNER JOIN loggeddata_" & MachineName & " as LoggedData2 on LoggedData2.joinint = LoggedData1.loggedid "
        strSQL &= vbCrLf & "INNER JOIN Category ON LoggedData1.CategoryID = Category.CategoryID "
        strSQL &= vbCrLf & "INNER JOIN DelayCode ON LoggedData1.GroupDelayID = DelayCode.GroupDelayID "
        strSQL &= vbCrLf & "WHERE(LoggedData1.realtimeupdateid = " & thisShift.RealtimeUpdateID & ") "
        strSQL &= vbCrLf & "AND NOT Category.Description = 'Undefined Minutes' "
        strSQL &= vbCrLf & "AND NOT DelayCode.Description = 'Undefined Minutes' "

        Dim rsLoggedData As DataTable
        ' Read-only fetch: the adapter gets no update commands because UpdateQuery is False.
        rsLoggedData = GetTable("thisDataTable", mySqlDataAdapter, conCore, strSQL, False)

        If rsLoggedData.Rows.Count > 0 Then
            If Not IsDBNull(rsLoggedData.Rows(0).Item("TimeDiff")) Then
                CalcStoppageMinutes = rsLoggedData.Rows(0).Item("TimeDiff")
            End If
        End If

        rsLoggedData.Dispose()
        mySqlDataAdapter.Dispose()

        Exit Function

ErrorHandler:
        WriteErrors("CalcStoppageMinutes", Err)
        Err.Clear()
        Resume Next

    End Function
    ''' <summary>
    ''' Closes an open stoppage that ran up to the last SCADA record and saves the run that follows
    ''' it. It then relabels the two newest logged rows as Undefined and returns the undefined
    ''' minutes recorded for this update. Stop_Run(3) is used as scratch space: it holds
    ''' StartOfStoppageTime while the stoppage is saved, then StartOFRunTime while the run is saved.
    ''' Each value is put back afterwards, so the caller's timers come back unchanged.
    ''' </summary>
    Private Function CalcSCADADownMinutes(ByVal mRealtimeUpdateID As Integer, ByVal notCurrentDay As Boolean) As Integer

        Dim mySqlDataAdapter As New SqlDataAdapter
        Dim mySqlDataAdapter2 As New SqlDataAdapter

        On Error GoTo ErrorHandler

        CalcSCADADownMinutes = 0

        Dim strSQL As String = "Select  * from RealTimeUpdate_" & MachineName & " Where RealTimeUpdateID = " & mRealtimeUpdateID
        Dim dRC As DataTable = GetTable("RealTimeUpdate_" & MachineName, mySqlDataAdapter, conCore, strSQL, True)

        Dim mStartTime As Date
        Dim mEndTime As Date
        Dim dRP As DataTable
        Dim tSpos As Integer
        Dim strSQL2 As String

        If dRC.Rows.Count > 0 Then
            'get last record date
            mStartTime = dRC.Rows(0).Item("SCADALastRecord")
            'detect the shift
            tSpos = DetectTheShift(mStartTime)
            ' For a past day, the hour-based shift detection is overridden so the shift always
            ' counts as matching.
            If notCurrentDay Then
                tSpos = dRC.Rows(0).Item("ShiftPOS")
            End If

            ' Only the shift that owns the last SCADA record gets the synthetic stoppage and run.
            ' For other shifts, only the minute total at the end is computed.
            If tSpos = dRC.Rows(0).Item("ShiftPOS") Then
                ' This is the day for the STOPPAGE
                'it means the operator didn't input
                Stop_Run(3) = StartOfStoppageTime
                StartOfStoppageTime = mStartTime

                ' Put logged data now in start of Stoppage time var as probably can be less with an 
                ' allowance of 1 minute
                dRP = New DataTable
                ' The stoppage start moves forward to the newest logged timestamp only when that
                ' timestamp is later than the SCADA record.
                strSQL2 = "Select top 1 * from LoggedData_" & MachineName & " ORDER By LoggedID Desc"
                dRP = GetTable("LoggedData_" & MachineName, mySqlDataAdapter2, conCore, strSQL2, True)
                If dRP.Rows.Count > 0 Then
                    mEndTime = dRP.Rows(0).Item("Timelog")
                    If mEndTime > mStartTime Then
                        StartOfStoppageTime = dRP.Rows(0).Item("Timelog")
                    End If
                End If

                ' If the last record is at the beginning of the shift
                ' the previous day qty's must be saved
                If mStartTime = dRC.Rows(0).Item("PeriodStart") Then
                    ' When the last record sits exactly at the period start, the save is flagged
                    ' with this shift's position so the previous day's quantities are saved.
                    ' Otherwise position 0 and False are passed.
                    SaveStoppages(True, dRC.Rows(0).Item("ShiftPOS"), True)
                Else
                    SaveStoppages(True, 0, False)
                End If

                'Do the RUN now
                StartOfStoppageTime = Stop_Run(3)
                Stop_Run(3) = StartOFRunTime
                ' The run is taken up to now only when the detected shift is the live one and the
                ' SCADA record is dated today. Otherwise the run is closed at the shift's end.
                If tSpos = ShiftTime And Format(VB.Now, thislocalDateFormat) = Format(mStartTime, thislocalDateFormat) Then
                    'Make Start of Run to be equal to momemt before Now
                    StartOFRunTime = VB.Now
                    'Save the run
                    SaveStoppages(False, 0, False)
                    'Put now as the scada last record
                    OverwriteScadaLastRecord(StartOFRunTime, mRealtimeUpdateID)
                Else
                    ' Shift end is PeriodStart plus the duration of period ShiftPOS-1, since the
                    ' periods list is zero-based and ShiftPOS starts at 1. For example, a 06:00
                    ' start with 480 minutes gives 14:00.
                    StartOFRunTime = DateAdd("n", MachinePeriods.Item(dRC.Rows(0).Item("ShiftPOS") - 1).ShiftDurationMinutes, dRC.Rows(0).Item("PeriodStart"))
                    ' RecalcDate and RecalcUndefined are set before SaveStoppages so the save
                    ' works as a recalculation that keeps the operator's input and adds the
                    ' undefined records.
                    RecalcDate = StartOFRunTime
                    RecalcUndefined = True
                    'If you are recalculating the Run Minutes and you dont have a record, you need to concede that the operator's record is
                    'the good one. Even if the stoppage carried on all day. Your INPUT data must take over the stoppage.
                    'So now you must add 2 undefined record to keep the tacho flat and therefore keep the same input and output.
                    'This will force you to do the overall calculation and remove the undefined.
                    SaveStoppages(False, dRC.Rows(0).Item("ShiftPOS"), True)
                    'Put now as the scada last record
                    OverwriteScadaLastRecord(StartOFRunTime, mRealtimeUpdateID)
                End If

                StartOFRunTime = Stop_Run(3)

                'we have more or equals 2 records go get them
                strSQL2 = "Select top 2 * from LoggedData_" & MachineName & " ORDER By LoggedID Desc"
                ' The adapter is reused here and given new update commands by GetTable, so the
                ' Update calls below write to LoggedData, not to RealTimeUpdate.
                dRC = GetTable("LoggedData_" & MachineName, mySqlDataAdapter, conCore, strSQL2, True)

                If dRC.Rows.Count > 0 Then
                    'change Category to Undefined
                    dRC.Rows(0).Item("CategoryID") = MachineStoppageCategories.UndefinedStoppageCategory.StoppageCategoryID
                    'change delay code to Undefined
                    dRC.Rows(0).Item("GroupDelayID") = MachineStoppageCategories.UndefinedStoppage.StoppageID
                    'change realTimeUpdateID to indicate that it is the current data
                    dRC.Rows(0).Item("RealtimeUpdateID") = mRealtimeUpdateID
                    ' Each row is written back as soon as it is relabelled, and its LoggedID is
                    ' passed to SaveClockWorksStoppage, so the saved stoppage carries the
                    ' Undefined codes.
                    mySqlDataAdapter.Update(dRC)
                    'Save Clockworks stoppage
                    SaveClockWorksStoppage(dRC.Rows(0).Item("LoggedID"))
                    'change Category to Undefined
                    dRC.Rows(1).Item("CategoryID") = MachineStoppageCategories.UndefinedStoppageCategory.StoppageCategoryID
                    'change delay code to Undefined
                    dRC.Rows(1).Item("GroupDelayID") = MachineStoppageCategories.UndefinedStoppage.StoppageID
                    'change realTimeUpdateID to indicate that it is the current data
                    dRC.Rows(1).Item("RealtimeUpdateID") = mRealtimeUpdateID
                    mySqlDataAdapter.Update(dRC)
                    'Save Clockworks stoppage
                    SaveClockWorksStoppage(dRC.Rows(1).Item("LoggedID"))
                End If
            End If
        End If

        dRC.Dispose()

        ' This is the inverse of the CalcStoppageMinutes filter: only intervals whose category and
        ' delay code are both 'Undefined Minutes' are counted. This includes the rows just
        ' relabelled above.
        strSQL = _
        "SELECT sum(CAST((CAST(DATEDIFF(s, LoggedData1.TimeLog, LoggedData2.TimeLog) as DECIMAL(38,2))/60)as DECIMAL(38,2))) as TimeDiff, "
        strSQL &= vbCrLf & "count(*) as myCount "
        strSQL &= vbCrLf & "FROM loggeddata_" & MachineName & " as LoggedData1 "
        strSQL &= vbCrLf & "INNER JOIN loggeddata_" & MachineName & " as LoggedData2 on LoggedData2.joinint = LoggedData1.loggedid "
        strSQL &= vbCrLf & "INNER JOIN Category ON LoggedData1.CategoryID = Category.CategoryID "
        strSQL &= vbCrLf & "INNER JOIN DelayCode ON LoggedData1.GroupDelayID = DelayCode.GroupDelayID  "
        strSQL &= vbCrLf & "WHERE(LoggedData1.realtimeupdateid = " & mRealtimeUpdateID & ") "
        strSQL &= vbCrLf & "AND Category.Description = 'Undefined Minutes' "
        strSQL &= vbCrLf & "AND DelayCode.Description = 'Undefined Minutes' "

        dRC = GetTable("rsTemp", mySqlDataAdapter, conCore, strSQL, False)

        If dRC.Rows.Count > 0 Then
            If Not IsDBNull(dRC.Rows(0).Item("TimeDiff")) Then
                CalcSCADADownMinutes = dRC.Rows(0).Item("TimeDiff")
            End If
        End If

        dRC.Dispose()
        Exit Function

ErrorHandler:
        WriteErrors("CalcSCADADownMinutes", Err)
        Err.Clear()
        Resume Next

    End Function
    ''' <summary>
    ''' Sums the whole-second length of every interval in this update whose delay code is 'Undefined
    ''' Minutes', whatever its category. It then divides by 60 in VB, so 150 seconds gives 2.5,
    ''' which rounds to 2 when stored as Integer.
    ''' </summary>
    Private Function CalcScadaLostMinutes(ByVal mRealtimeUpdateID As Integer) As Integer

        Dim mySqlDataAdapter As New SqlDataAdapter

        On Error GoTo ErrorHandler

        CalcScadaLostMinutes = 0

        Dim strSQL As String = "SELECT sum(Datediff(s,Table1.Timelog,Table2.timelog)) as TimeDiff, " + vbCrLf
        strSQL &= "count(*) as myCount " + vbCrLf
        strSQL &= "FROM loggeddata_" & MachineName & " as Table1 " + vbCrLf
        strSQL &= "INNER JOIN loggeddata_" & MachineName & " as Table2 on Table2.joinint = Table1.loggedid " + vbCrLf
        strSQL &= "INNER JOIN DelayCode on DelayCode.GroupDelayID = Table1.GroupDelayID " + vbCrLf
        strSQL &= "WHERE(Table1.realtimeupdateid = " & mRealtimeUpdateID & ") " + vbCrLf
        strSQL &= "AND DelayCode.Description = 'Undefined Minutes' "

        Dim dataTableToUse As DataTable
        dataTableToUse = GetTable("rsTemp", mySqlDataAdapter, conCore, strSQL, False)

        If dataTableToUse.Rows.Count <> 0 Then
            If Not IsDBNull(dataTableToUse.Rows(0).Item("TimeDiff")) Then
                CalcScadaLostMinutes = dataTableToUse.Rows(0).Item("TimeDiff") / 60
            End If
        End If

        dataTableToUse.Dispose()
        mySqlDataAdapter.Dispose()

        Exit Function

ErrorHandler:
        WriteErrors("CalcScadaLostMinutes", Err)
        Err.Clear()
        Resume Next

    End Function
    ''' <summary>
    ''' Maps the hour of OldDate to a 1-based shift number. It counts hours forward from the first
    ''' period's start hour, and moves to the next shift whenever the hour reaches the start hour of
    ''' period thisI, which is the next shift's zero-based slot. For example, with starts at 06, 14
    ''' and 22, hour 15 moves to shift 2 at 14 and is returned as 2. The counter wraps from 23 to 0,
    ''' so every hour of OldDate is eventually reached.
    ''' </summary>
    Private Function DetectTheShift(ByVal OldDate As Date) As Integer

        On Error GoTo ErrorHandler

        Dim tDate As Date
        Dim thisI As Integer
        Dim mReadInt As Integer
        Dim amPM As Boolean
        Dim otherDay As Boolean = False

        thisI = 1
        mReadInt = MachinePeriods.Item(0).ShiftStart.Hour()

        Do While Not otherDay

            If VB.Hour(OldDate) = mReadInt Then
                DetectTheShift = thisI
                ' The adjusted tDate, moved back a day once the hour count has wrapped past
                ' midnight, is not part of the returned value.
                If ShiftChangeoverNumber = thisI Then
                    tDate = OldDate
                Else
                    tDate = OldDate
                    If amPM Then
                        tDate = tDate.AddDays(-1)
                    End If
                End If
                Exit Function
            End If

            mReadInt += 1
            If mReadInt = 24 Then
                mReadInt = 0
                amPM = True
            End If

            ' Periods whose start time string is empty never move the shift counter.
            If Not MachinePeriods.Item(thisI).ShiftStart.ToShortTimeString = "" Then
                If MachinePeriods.Item(thisI).ShiftStart.Hour = mReadInt Then
                    thisI += 1
                    ' The shift number wraps to 1 after NumberOfShifts, so shifts crossing
                    ' midnight keep counting from the first shift.
                    If thisI > NumberOfShifts Then thisI = 1
                End If
            End If
        Loop

        Exit Function

ErrorHandler:
        WriteErrors("DetectTheShift", Err)
        Err.Clear()
        Resume Next

    End Function
#End Region

#Region " Calc Day Total Shift and Set shift change to First Shift "

    ''' <summary>
    ''' Rolls every period before the one named Total into that Total period. Because the totals are
    ''' written at the moment the Total period is reached in the loop, any period listed after it is
    ''' not included.
    ''' </summary>
    Public Sub CalcTheDayShiftTotals()

        On Error GoTo ErrorHandler

        Dim mTotalInQuantity As Single
        Dim mTotalInQuantity2 As Single
        Dim mTotalOutQuantity As Single
        Dim mTotalRunMinutes As Single = 0
        Dim mTotalStoppageMinutes As Single
        Dim mTotalSTDMinutes As Single
        Dim mTotalSCADADownMinutes As Single
        Dim mTotalstoppages As Integer

        Dim myPeriod As Period

        '*************************************************
        '    Add the other shift data to the Day Total
        '    Don't add the Total Period which has not
        '    been used so far.
        '*************************************************

        For Each myPeriod In MachinePeriods

            With myPeriod

                'Add Input Quantity Values
                If .PeriodName <> "Total" Then
                    ' Quantities come from the CalcInQuantities, CalcInQuantities2 and
                    ' CalcQuantities members rather than the stored quantity fields. Minutes and
                    ' stoppage counts are read from the fields.
                    mTotalInQuantity += myPeriod.CalcInQuantities
                    mTotalInQuantity2 += myPeriod.CalcInQuantities2
                    'Add Output Quantity Values
                    mTotalOutQuantity += myPeriod.CalcQuantities
                    'Add the Run Minutes Value
                    mTotalRunMinutes += .RunMinutes
                    'Add the Stoppage Minutes Value
                    mTotalStoppageMinutes += .StoppageMinutes
                    'Add the STD Minutes Value
                    mTotalSTDMinutes += .STDMinutes
                    'SCADA Down Minutes
                    mTotalSCADADownMinutes += .SCADADownMinutes
                    'Add the Stoppages value
                    mTotalstoppages += .Stoppages
                Else
                    'Save Values to Day Total
                    .InputQuantity = mTotalInQuantity
                    .InputQuantity2 = mTotalInQuantity2
                    .OutQuantity = mTotalOutQuantity
                    .Stoppages = mTotalstoppages
                    .RunMinutes = mTotalRunMinutes
                    .StoppageMinutes = mTotalStoppageMinutes
                    ' The format call rounds the standard minutes to two decimals. The string is
                    ' converted back into the property because Option Strict is Off.
                    .STDMinutes = Format(mTotalSTDMinutes, "0.00")
                    .TotalMinutes = mTotalRunMinutes + mTotalStoppageMinutes
                    .SCADADownMinutes = mTotalSCADADownMinutes
                    ' Each percentage checks its divisor first and is set to 0 otherwise. For
                    ' example, run 300, stoppage 100 and standard 240 give utilisation 75.00,
                    ' efficiency 80.00 and effectiveness 60.00.
                    If mTotalRunMinutes + mTotalStoppageMinutes > 0 Then
                        .Utilisation = Format(((mTotalRunMinutes / (mTotalStoppageMinutes + mTotalRunMinutes)) * 100), "0.00")
                    Else
                        .Utilisation = 0
                    End If
                    If mTotalRunMinutes > 0 Then
                        .Efficiency = Format(((mTotalSTDMinutes / mTotalRunMinutes) * 100), "0.00")
                    Else
                        .Efficiency = 0
                    End If
                    If mTotalSTDMinutes > 0 And (mTotalRunMinutes + mTotalStoppageMinutes > 0) Then
                        .Effectiveness = Format(((mTotalSTDMinutes / (mTotalRunMinutes + mTotalStoppageMinutes)) * 100), "0.00")
                    Else
                        .Effectiveness = 0
                    End If
                End If

            End With

        Next

        Exit Sub

ErrorHandler:
        WriteErrors("CalcTheDayShiftTotals", Err)
        Err.Clear()
        Resume Next

    End Sub
#End Region

#Region " Set Shift and Products "
    ''' <summary>
    ''' Picks the product whose SwitchPosition matches. If none matches and mProduct is still
    ''' Nothing, it falls back to the product named Default. If a product was already passed in, or
    ''' no Default exists, mProduct is left as it was.
    ''' </summary>
    Private Sub setProduct(ByRef mProduct As Product, ByVal mSwitchPosition As Short)

        On Error GoTo ErrorHandler

        Dim thisProduct As Product

        For Each thisProduct In MachineProducts
            If thisProduct.SwitchPosition = mSwitchPosition Then
                mProduct = thisProduct
                Exit For
            End If
        Next

        If mProduct Is Nothing Then
            'find the Default Product
            For Each thisProduct In MachineProducts
                If thisProduct.ProductName = "Default" Then
                    mProduct = thisProduct
                    Exit For
                End If
            Next
        End If

        Exit Sub

ErrorHandler:
        WriteErrors("setProduct", Err)
        Err.Clear()
        Resume Next

    End Sub
#End Region

#Region " Edit Scada Last Record "
    ''' <summary>
    ''' Sets SCADALastRecord to myTime on this update row and on every row with a higher
    ''' RealTimeUpdateID, so later rows cannot keep an older last-record time.
    ''' </summary>
    Private Sub OverwriteScadaLastRecord(ByVal myTime As Date, ByVal ID As Long)

        Dim mySqlDataAdapter As New SqlDataAdapter

        On Error GoTo ErrorHandler

        Dim dRC As DataRow
        Dim strSQL As String = "Select  * from RealTimeUpdate_" & MachineName & " Where RealTimeUpdateID >= " & ID
        Dim Results As DataTable = GetTable("RealTimeUpdate_" & MachineName, mySqlDataAdapter, conCore, strSQL, True)

        For Each dRC In Results.Rows
            dRC("SCADALastRecord") = myTime
            mySqlDataAdapter.Update(Results)
        Next

        Results.Dispose()
        mySqlDataAdapter.Dispose()

        Exit Sub

ErrorHandler:
        WriteErrors("OverwriteScadaLastRecord", Err)
        Err.Clear()
        Resume Next

    End Sub
#End Region

#Region " Check Tacho and Start Stop Stoppages and Runs "

    ''' <summary>
    ''' Decides between run and stoppage by comparing the tacho values. Any change cancels the stop
    ''' timer, and no change cancels the run timer. The first time a timer is enabled, its start
    ''' time is stamped. Later calls leave the start time alone while the timer is still running.
    ''' </summary>
    Public Sub ReadTheCorrectTacho()
        On Error GoTo ErrorHandler

        If TachoOldValue <> TachoNewValue Then

            StopInterval.Enabled = False

            'RUN LOGIC

            If RunDetected Then
                ' Once RunDetected is true, a change clears both stop flags. It also moves the old
                ' tacho and input values up to the current ones, so the next comparison is
                ' measured from this reading.
                StopDetected(0) = False
                StopDetected(1) = False
                TachoOldValue = TachoNewValue
                InputOldValue = InputValue
                InputOldValue2 = InputValue2
            Else
                If Not RunInterval.Enabled Then
                    StartOFRunTime = VB.Now
                End If
                RunInterval.Enabled = True
            End If

        Else

            RunInterval.Enabled = False

            'STOPPAGE LOGIC

            If StopDetected(0) Then
                ' Only after StopDetected(0) has been set does an unchanged tacho clear
                ' RunDetected.
                RunDetected = False
            Else
                If Not StopInterval.Enabled Then
                    StartOfStoppageTime = VB.Now
                End If
                StopInterval.Enabled = True
            End If
        End If
        Exit Sub

ErrorHandler:
        WriteErrors("ReadTheCorrectTacho", Err)
        Err.Clear()
        Resume Next

    End Sub

#End Region

#Region "Get Last Day Data"
    ''' <summary>
    ''' Rebuilds the period objects from the day's RealTimeUpdate rows. It restores product and
    ''' quantities from each shift's newest Quantity row, then recalculates and saves the figures
    ''' for each shift.
    ''' </summary>
    Private Sub GetLastDayData(ByVal thisDataTable As DataTable)

        On Error GoTo ErrorHandler

        Dim dr As DataRow
        Dim thisPeriod As Period
        Dim mySqlDataAdapter As SqlDataAdapter
        Dim thisTable As DataTable
        Dim strSQL As String
        Dim thisShift As Shift
        Dim dr3 As DataRow
        Dim aProduct As Product

        For Each dr In thisDataTable.Rows
            'Calcs are done only on dates that have passed
            If dr.Item("ShiftPOS") > ShiftTime Then Exit For
            ' A row whose ShiftPos equals the row count is not recalculated here.
            If Not dr.Item("ShiftPos") = thisDataTable.Rows.Count Then

                ' This first part of the code as to detect the shifts and 
                ' the latest changes in the quantity.
                ' Products and shift mechanism

                thisPeriod = MachinePeriods(dr.Item("ShiftPos") - 1)

                thisPeriod.RealtimeUpdateID = dr.Item("RealtimeUpdateID")

                ProductStart = dr.Item("PeriodStart")

                If Not IsDBNull(dr.Item("ShiftNameID")) Then

                    thisPeriod.ShiftNameID = dr.Item("ShiftNameID")

                    ' The live shift identity, along with the PLC and SCADA shift switch
                    ' positions, is restored only for the row whose PeriodStart matches the
                    ' current period.
                    If CurrentPeriod.PeriodStart = dr.Item("PeriodStart") Then

                        For Each thisShift In MachineShifts
                            If thisShift.ShiftNameID = thisPeriod.ShiftNameID Then
                                CurrentPeriod.ShiftNameID = thisShift.ShiftNameID
                                PLCShift = thisShift.SwitchPosition
                                SCADAShift = thisShift.SwitchPosition
                                CurrentShift = thisShift
                            End If
                        Next

                    End If

                End If

                ' SELECT SYNTAX

                strSQL = "SELECT * "
                strSQL += "FROM Quantity_" & MachineName & " "
                strSQL += "WHERE RealTimeUpdateID = " & dr.Item("RealtimeUpdateID") & " "
                strSQL += "And StartTime >= '" & DateTimeToSqlString(dr.Item("PeriodStart")) & "' "
                ' Sorting by StartTime descending puts the latest quantity record of this shift in
                ' the first row.
                strSQL += "Order by StartTime Desc "

                mySqlDataAdapter = New SqlDataAdapter

                thisTable = GetTable("Quantity_" & MachineName, mySqlDataAdapter, conCore, strSQL, True)

                If thisTable.Rows.Count > 0 Then

                    dr3 = thisTable.Rows(0)

                    'and then we have access to all the products

                    For Each aProduct In MachineProducts
                        If aProduct.GroupItemID = dr3.Item("GroupItemID") Then
                            CurrentProduct = aProduct
                            SCADAProduct = aProduct.SwitchPosition
                            Exit For
                        End If
                    Next

                    ' The product start moves from the period start to the start of the newest
                    ' quantity record.
                    ProductStart = dr3.Item("StartTime")


                    'Change Input and Output Quantities
                    If Not IsDBNull(dr3.Item("InQuantity")) Then
                        thisPeriod.InputQuantity = dr3.Item("InQuantity")
                    End If
                    If Not IsDBNull(dr3.Item("InQuantity2")) Then
                        thisPeriod.InputQuantity2 = dr3.Item("InQuantity2")
                    End If
                    If Not IsDBNull(dr3.Item("OutQuantity")) Then
                        thisPeriod.OutQuantity = dr3.Item("OutQuantity")
                    End If

                    ' Update data to the table
                    mySqlDataAdapter.Update(thisTable)

                End If

                ' Free the memory of the table

                thisTable.Dispose()
                mySqlDataAdapter.Dispose()

                ' Assign new values


                InputValue = thisPeriod.InputQuantity
                ' The old values are set equal to the new ones so that ReadTheCorrectTacho sees no
                ' change until a real reading arrives.
                InputOldValue = InputValue

                InputValue2 = thisPeriod.InputQuantity2
                InputOldValue2 = InputValue2

                TachoNewValue = thisPeriod.OutQuantity
                TachoOldValue = TachoNewValue

                '********************************************
                '   Calculate SCADA down time
                '********************************************
                thisPeriod.SCADADownMinutes = CalcSCADADownMinutes(dr.Item("RealtimeUpdateID"), False)
                '********************************************
                '   Calculate Stoppage minutes
                '********************************************
                thisPeriod.StoppageMinutes = CalcStoppageMinutes(thisPeriod)
                '********************************************
                '   Calculate stoppages
                '********************************************
                thisPeriod.Stoppages = CalcStoppages(thisPeriod)
                '********************************************
                '   Calculate Run Minutes
                '********************************************
                thisPeriod.RunMinutes = CalcRunMinutes(thisPeriod)
                '********************************************
                '   Calculate Total Time
                '********************************************
                thisPeriod.TotalMinutes = CalcTotalMinutes(thisPeriod)
                'Calculate STD Minutes
                thisPeriod.STDMinutes = CalcSTDMinutes(thisPeriod)
                '********************************************
                '   Calculates all percentages
                '********************************************

                thisPeriod.Efficiency = CalcEfficiency(thisPeriod)
                thisPeriod.Utilisation = CalcUtilisation(thisPeriod)
                thisPeriod.Effectiveness = CalcOEE(thisPeriod)
                '********************************************
                '   Save to Clock Works
                '********************************************
                thisPeriod.SaveToClockWorks()

            End If
        Next

        ' Every period's RealtimeUpdateID is set from the row whose ShiftPOS equals its GridRow,
        ' including rows that the first loop skipped or never reached.
        For Each dr In thisDataTable.Rows
            'Updating RealTimeUpdateID
            For Each thisPeriod In MachinePeriods
                If thisPeriod.GridRow = dr("ShiftPOS") Then
                    thisPeriod.RealtimeUpdateID = dr("RealtimeUpdateID")
                End If
            Next
        Next

        Exit Sub

ErrorHandler:
        WriteErrors("GetLastDayData", Err)
        Err.Clear()
        Resume Next
    End Sub
#End Region

#Region "GetTable "
    ''' <summary>
    ''' Loads the query result into a new DataSet under mTableName. When UpdateQuery is true, the
    ''' adapter is also given delete and update commands from SqlCommandBuilder and an insert
    ''' command from BuildInsertCommand. Because the adapter is a reference, the caller's adapter
    ''' keeps these commands for later Update calls.
    ''' </summary>
    Public Function GetTable(ByVal mTableName As String, ByVal mSqlDataAdapter As SqlDataAdapter, ByVal connection As SqlConnection, ByVal query As String, ByVal UpdateQuery As Boolean) As DataTable

        Dim mDataSet As New DataSet
        Dim mySqlCb As SqlCommandBuilder

        Try
            'First get the schema of the table
            mSqlDataAdapter.SelectCommand = New SqlCommand(query, connection)
            ' The schema is loaded first so the table has key information before the command
            ' builder and BuildInsertCommand use it.
            mSqlDataAdapter.FillSchema(mDataSet, SchemaType.Mapped, mTableName)

            If UpdateQuery Then
                mySqlCb = New SqlCommandBuilder(mSqlDataAdapter)
                mSqlDataAdapter.DeleteCommand = mySqlCb.GetDeleteCommand()
                mSqlDataAdapter.InsertCommand = BuildInsertCommand(connection, mDataSet.Tables(mTableName))
                mSqlDataAdapter.UpdateCommand = mySqlCb.GetUpdateCommand()
            End If

            mSqlDataAdapter.Fill(mDataSet, mTableName)
            Return mDataSet.Tables(mTableName)

        Catch exc As SqlException
            ' Errors are shown to the user, not thrown, and the method then returns whatever table
            ' the data set holds under that name.
            startMsgBox(exc.Message, MsgBoxStyle.Critical, exc.Source.ToString & " - GetTable")
        Catch ex As Exception
            startMsgBox(ex.Message, ex.Source.ToString & " - GetTable", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try

        Return mDataSet.Tables(mTableName)
    End Function
#End Region

    ''' <summary>
    ''' Lists the column names of the ExtendedQuantity user table from the system catalog and offers
    ''' every column after the first two in a selection dialog. For example, five columns means rows
    ''' 2, 3 and 4 are offered. The chosen name is saved for this PLC only when the dialog reports a
    ''' confirmed choice, but it is returned either way.
    ''' </summary>
    Public Function getDefaultProductsSelection(ByVal thePLCid As Integer, ByVal theMAchineName As String) As String

        Dim mSqlDataAdapter As SqlDataAdapter

        Dim cbo As New ComboBox

        Dim tabletoUse As DataTable


        tabletoUse = New DataTable
        mSqlDataAdapter = New SqlDataAdapter


        Dim strSQL As String
        Dim count As Integer = 0
        Dim fixCount As Integer = 2
        Dim catSelected As String = ""
        Dim checkstring2 As String = ""
        Dim boolcheck As Boolean = False

        strSQL = "SELECT [syscolumns].[name]" & _
                 "From [sysobjects]" & _
                 "inner join  [syscolumns] on [syscolumns].[id] = [sysobjects].[id] " & _
                 "Where [sysobjects].xtype = 'u' and [sysobjects].[name] = 'ExtendedQuantity'"


        tabletoUse = GetTable("ProductToSelect", mSqlDataAdapter, conCore, strSQL, False)

        count = tabletoUse.Rows.Count

        ' The dialog opens only when the table has a column past the first two to offer. Otherwise
        ' an empty string is returned and nothing is saved.
        If count > fixCount Then

            Dim prod As New frmProdSelection
            While fixCount < count
                checkstring2 = tabletoUse.Rows(fixCount)("name")
                prod.cboSelectProduct.Items.Add(checkstring2)
                fixCount += 1

            End While

            ' The first offered column is preselected, so the dialog opens with a value already
            ' chosen.
            prod.cboSelectProduct.SelectedIndex = 0

            prod.lblComboMsg.Text = "Please Select For Machine " + theMAchineName + " : "
            prod.ShowDialog()
            catSelected = prod.categorySelected
            boolcheck = prod.boolCheck

            If boolcheck = True Then

                setDefaultProductsSelection(catSelected, thePLCid)

            End If

        End If

        Return catSelected
    End Function


    ''' <summary>
    ''' Stores the chosen column as this PLC's OutQuantityField through a parameterized update. A
    ''' Nothing name is written as an empty string, and any exception is discarded without a
    ''' message.
    ''' </summary>
    Public Sub setDefaultProductsSelection(ByVal outQuanField As String, ByVal aPLCid As Integer)


        Dim myStr As String
        Dim myComm As SqlCommand
        Dim rowsAffected As Integer

        myStr = "update InterfaceAdmin_PLC set OutQuantityField = @OutQuantityField where PLCID =  @PLCID "

        Try

            myComm = New SqlCommand(myStr, conCore)
            myComm.Parameters.AddWithValue("@OutQuantityField", If(outQuanField, ""))
            myComm.Parameters.AddWithValue("@PLCID", aPLCid)
            rowsAffected = myComm.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

End Class
