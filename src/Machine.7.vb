' Keeps one machine's per-shift production figures in its RealTimeUpdate table and keeps the
' current shift's run, stop and performance figures up to date. ScreenDump creates one row per
' shift plus a Total row for the current date if none exist, then copies each Period's quantities
' and minutes into those rows and passes every non-Total period to SaveToClockWorks. The two timer
' ticks raise RunDetected and StopDetected(0), which DetectCorrectRun and DetectCorrectStoppage
' use to switch the Stoppage state, save stoppage lines and recompute the current period's
' minutes. The Calc functions derive STD minutes, stop counts, run minutes, utilisation,
' efficiency and OEE from Period fields and SQL queries keyed by the period's RealtimeUpdateID.
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Math


Partial Public Class Machine

    '**************************************MACHINE**********************************

#Region " Properties"


    '----------------------------------Timers------------------------------


    '----------------------------------Others------------------------------

#End Region
#Region "Variables Declaration"
   
#End Region

    ''' <summary>
    ''' Writes the current date's shift rows to RealTimeUpdate_&lt;MachineName&gt;; when EndOfDay is
    ''' True, rows whose ShiftPOS is at or before ShiftTime also get final figures clamped to the
    ''' shift length.
    ''' </summary>
    Public Sub ScreenDump(ByVal EndOfDay As Boolean)

        Dim thisSQLAdapter As New SqlDataAdapter
        Dim thisSQLAdapter2 As New SqlDataAdapter
        Dim i As Integer, comString As String, thisDate As Date
        Dim LastNumOfRecords As Integer
        Dim startTime As Date, thisRow As DataRow
        Dim thisData2 As DataTable, mystr As String, thisShift As Period
        ' Any failure jumps to errorhandler, which disposes the table, logs and exits, so rows
        ' after the failing one are not written in that pass.
        On Error GoTo errorhandler


        ' Rows are matched on the day, month and year of effPeriod only, so the time of day in
        ' effPeriod never affects which rows belong to this date.
        thisDate = myCurrentDate.Date
        comString = "Select * from RealTimeUpdate_" & MachineName & _
                        " Where day(effPeriod) = " & thisDate.Day & _
                        " and month(effPeriod) = " & thisDate.Month & _
                        " and year(effPeriod) = " & thisDate.Year

        ' Ascending ID order matters because the later loop pairs the nth row with
        ' MachinePeriods.Item(n - 1) by position alone.
        comString = comString & " Order by RealTimeUpdateID Asc"
        '-----------------now get the table for that data and period-----------
        thisData2 = GetTable("RealTimeUpdate_" & MachineName, thisSQLAdapter, conCore, comString, True)

        ' No rows yet for this date, so seed one row per shift and then a Total row before the
        ' figures are written.
        If thisData2.Rows.Count = 0 Then
            ' PeriodStart accumulates shift durations from the first shift's start. Example: start
            ' 06:00 and three 480-minute shifts give 06:00, 14:00 and 22:00, and after the loop
            ' startTime is 06:00 on the next day.
            startTime = thisDate & " " & MachinePeriods.Item(0).ShiftStart.ToShortTimeString
            For i = 1 To NumberOfShifts
                thisRow = thisData2.NewRow
                ' effPeriod takes each shift's own start time on thisDate and does not roll over
                ' midnight the way PeriodStart does.
                thisRow("effPeriod") = thisDate & " " & MachinePeriods.Item(i - 1).ShiftStart.ToShortTimeString
                thisRow("PeriodStart") = startTime
                startTime = DateAdd("n", MachinePeriods.Item(i - 1).ShiftDurationMinutes, startTime)

                thisRow("ShiftPOS") = i
                thisRow("SCADALastRecord") = SCADALastRecord
                thisRow("ShiftNameID") = MachineShifts.ShiftDefaultID
                thisData2.Rows.Add(thisRow)
                ' Each new row is written to the database as soon as it is added, before the
                ' NoData lookup below queries the same table.
                thisSQLAdapter.Update(thisData2)

                If NoData Then
                    '**********************************To get the last Run Stop Value**************************************
                    mystr = "Select top 1 * from RealTimeUpdate_" & MachineName & " Order by RealTimeUpdateID Desc"
                    Dim thisDataView2 As DataTable
                    thisDataView2 = GetTable("RealTimeUpdate_" & MachineName, thisSQLAdapter2, conCore, mystr, True)

                    If thisDataView2.Rows.Count > 0 Then
                        thisRow("SCADALastRecord") = thisDataView2.Rows.Item(0)("SCADALastRecord")
                    Else
                        thisRow("SCADALastRecord") = Format(Now, thislocalDateFormat) & " " & MachinePeriods.Item(0).ShiftStart.ToShortTimeString
                    End If
                    thisSQLAdapter.Update(thisData2)

                End If

            Next i

            '----------------------------Add the Total Section-----------------------------------------------------

            thisRow = thisData2.NewRow
            thisRow("effPeriod") = thisDate & " " & ShiftChange.ToShortTimeString
            thisRow("PeriodStart") = startTime
            ' After the For loop, i is NumberOfShifts + 1, so with three shifts the Total row gets
            ' ShiftPOS 4.
            thisRow("ShiftPOS") = i
            thisRow("ShiftNameID") = MachineShifts.ShiftDefaultID
            thisData2.Rows.Add(thisRow)
            thisSQLAdapter.Update(thisData2)

            If NoData Then
                ' Walks every row, including Total, and sets SCADADownMinutes by position, so
                ' MachinePeriods needs at least NumberOfShifts + 1 items.
                i = 0
                For Each thisRow In thisData2.Rows
                    MachinePeriods.Item(i).SCADADownMinutes = CalcSCADADownMinutes(thisRow("RealtimeUpdateID"), False)
                    i = i + 1
                Next 

            End If

        End If
        ' Reloads the date's rows so that rows seeded above and rows that already existed are
        ' handled the same way, each with its database ID.
        comString = "Select * from RealTimeUpdate_" & MachineName & _
                        " Where day(effPeriod) = " & thisDate.Day & _
                        " and month(effPeriod) = " & thisDate.Month & _
                        " and year(effPeriod) = " & thisDate.Year

        comString = comString & " Order by RealTimeUpdateID Asc"
        '-----------------now get the table for that data and period-----------
        thisData2 = GetTable("RealTimeUpdate_" & MachineName, thisSQLAdapter, conCore, comString, True)
        ' i is the zero-based position that links each row to its Period in MachinePeriods.
        i = 0

        For Each thisRow In thisData2.Rows
            thisShift = MachinePeriods.Item(i) 'GETS CURRENT PERIOD OBJECT
            thisRow("ClockworksRec") = False
            ' ClockworksRec is True only for the row whose zero-based position equals ShiftTime.
            If i = ShiftTime Then thisRow("ClockworksRec") = True

            If thisShift.ShiftNameID <> 0 Then
                thisRow("ShiftNameID") = Trim(thisShift.ShiftNameID)
            End If
            thisRow("InQuantity") = thisShift.InputQuantity
            thisRow("InQuantity2") = thisShift.InputQuantity2
            thisRow("OutQuantity") = thisShift.OutQuantity
            ' Only the current period's row and the Total row get the live counter values through
            ' SetQuantity. Other rows keep the quantities their Period already holds.
            If CurrentPeriod.PeriodName = thisShift.PeriodName Then
                SetQuantity(thisRow("RealtimeUpdateID"), ProductStart, CurrentProduct.GroupItemID, InputValue, _
                    InputValue2, TachoNewValue)
            End If

            If thisShift.PeriodName = "Total" Then
                SetQuantity(thisRow("RealtimeUpdateID"), ProductStart, CurrentProduct.GroupItemID, InputValue, _
                    InputValue2, TachoNewValue)
            End If

            ' Format with "0" rounds the calculated quantities to whole numbers before they are
            ' placed in the display values.
            thisShift.ShiftInputQuantity.Value = Format(thisShift.CalcInQuantities, "0")
            thisShift.ShiftInputQuantity2.Value = Format(thisShift.CalcInQuantities2, "0")
            thisShift.ShiftOutQuantity.Value = Format(thisShift.CalcQuantities, "0")
            CalcTheDayShiftTotals()
            thisRow("Stoppages") = thisShift.Stoppages
            thisRow("TotalStopTime") = thisShift.StoppageMinutes
            thisRow("totalruntime") = thisShift.RunMinutes
            thisRow("TotalMinutes") = thisShift.TotalMinutes
            thisRow("runstop") = thisShift.Status
            ' Every row processed gets the current time as SCADALastRecord, stored as the
            ' local-format date plus the short time.
            SCADALastRecord = Now
            thisRow("SCADALastRecord") = Format(SCADALastRecord, thislocalDateFormat) & _
                                " " & SCADALastRecord.ToShortTimeString()

            ' The row's ID is stored back on the Period because CalcStoppages, CalcStoppageMinutes
            ' and CalcScadaLostMinutes look the period up by that ID.
            thisShift.RealtimeUpdateID = thisRow("RealtimeUpdateID")

            ' NoData is cleared at the end of this block, so only the first row of the loop gets
            ' this recalculation from the database.
            If NoData Then
                thisShift.Stoppages = CalcStoppages(thisShift)
                thisShift.StoppageMinutes = CalcStoppageMinutes(thisShift)
                thisShift.SCADADownMinutes = CalcScadaLostMinutes(thisShift.RealtimeUpdateID)
                ' Run minutes are the minutes elapsed since the shift started, minus stop and
                ' SCADA-down minutes. Example: start 06:00, now 08:30, 20 stop and 10 down give
                ' 150 - 30 = 120 run and 140 total.
                thisShift.RunMinutes = DateDiff("n", (thisShift.ShiftStart), Now()) - (thisShift.StoppageMinutes + thisShift.SCADADownMinutes)
                thisShift.TotalMinutes = thisShift.RunMinutes + thisShift.StoppageMinutes
                thisRow("Stoppages") = thisShift.Stoppages
                thisRow("TotalStopTime") = thisShift.StoppageMinutes
                thisRow("totalruntime") = thisShift.RunMinutes
                thisRow("TotalMinutes") = thisShift.TotalMinutes
                CalcTheDayShiftTotals()
                thisSQLAdapter.Update(thisData2)
                NoData = False
            End If
            ' The Total row's ShiftPOS is NumberOfShifts + 1, so it is finalised here only when
            ' ShiftTime exceeds the number of shifts.
            If EndOfDay And ShiftTime >= thisRow("ShiftPOS") Then

                thisRow("ClockworksRec") = False
                thisRow("Stoppages") = CalcStoppages(thisShift)
                thisShift.Stoppages = thisRow("Stoppages")
                thisRow("TotalStopTime") = CalcStoppageMinutes(thisShift)
                ' A negative stop time is made positive and then capped at the shift length, so
                ' later subtractions stay within the shift.
                If thisRow("TotalStopTime") < 0 Then thisRow("TotalStopTime") = thisRow("TotalStopTime") * (-1)
                If thisRow("TotalStopTime") > MachinePeriods.Item(i).ShiftDurationMinutes Then
                    thisRow("TotalStopTime") = MachinePeriods.Item(i).ShiftDurationMinutes
                End If
                thisShift.StoppageMinutes = thisRow("TotalStopTime")

                ' LastNumOfRecords holds the lost SCADA minutes. It is capped first at the shift
                ' length and then so that lost time plus stop time fits in the shift.
                LastNumOfRecords = CalcScadaLostMinutes(thisShift.RealtimeUpdateID)

                If LastNumOfRecords > MachinePeriods.Item(i).ShiftDurationMinutes Then
                    LastNumOfRecords = MachinePeriods.Item(i).ShiftDurationMinutes
                End If

                ' Example: a 480-minute shift with 300 stop and 250 lost has its lost time cut to
                ' 180, leaving run = 480 - 480 = 0 and total = 300.
                If LastNumOfRecords + thisRow("TotalStopTime") > MachinePeriods.Item(i).ShiftDurationMinutes Then
                    LastNumOfRecords = MachinePeriods.Item(i).ShiftDurationMinutes - thisRow("TotalStopTime")
                End If

                thisRow("totalruntime") = MachinePeriods.Item(i).ShiftDurationMinutes - (thisRow("TotalStopTime") + LastNumOfRecords)
                thisShift.RunMinutes = thisRow("totalruntime")
                thisRow("TotalMinutes") = thisRow("totalruntime") + thisRow("TotalStopTime")
                thisShift.TotalMinutes = thisRow("TotalMinutes")
                CalcTheDayShiftTotals()
                thisSQLAdapter.Update(thisData2)
            End If
            thisSQLAdapter.Update(thisData2)

            ' The Total row is summed from the shifts, so only the real shift periods are passed
            ' to SaveToClockWorks.
            If thisShift.PeriodName.ToUpper <> "TOTAL" Then
                thisShift.SaveToClockWorks()
            End If

            i = i + 1
        Next

        ' Marks that at least one full ScreenDump pass has finished.
        If FirstScreenPass = False Then FirstScreenPass = True
        If Not thisData2 Is Nothing Then
            thisData2.Dispose()
        End If
        Exit Sub
' The table is disposed on this path as well, and the method exits without retrying the rows that
' were left.
errorhandler:
        If Not thisData2 Is Nothing Then
            thisData2.Dispose()
        End If
        Call WriteErrors("ScreenDump", Err)
        Err.Clear()
        Exit Sub
        Resume Next

    End Sub
#Region "Run"


    ''' <summary>
    ''' One-shot timer: it disables itself and only raises RunDetected, leaving the work to the run
    ''' handling.
    ''' </summary>
    Private Sub RunInterval_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunInterval.Tick
        RunInterval.Enabled = False
        RunDetected = True

    End Sub


#End Region
#Region "Stoppage"

    ''' <summary>
    ''' One-shot timer: it disables itself and raises StopDetected(0), which DetectCorrectStoppage
    ''' treats as a new stop.
    ''' </summary>
    Private Sub StopInterval_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopInterval.Tick
        StopInterval.Enabled = False
        StopDetected(0) = True

    End Sub

#End Region
#Region "RunAndStopForScada"

    ''' <summary>
    ''' Handles a run signal. It closes any open stoppage, fills in SCADA-down time after a reboot,
    ''' updates the status lights and command, and recomputes the current period's minutes and
    ''' ratios.
    ''' </summary>
    Public Sub DetectCorrectRun()
        Dim res As Boolean
        On Error GoTo errorhandler

        ' A pending stop flag cancels the stop timer. In that case res stays False, so the method
        ' exits without recording a run.
        If StopDetected(0) = True Then StopInterval.Enabled = False

        If StopDetected(0) = False And Stoppage = True Then

            res = True

        ElseIf StopDetected(0) = False And Stoppage = False Then
            res = True
        End If
        ' res is True whenever StopDetected(0) is False, whatever the value of Stoppage.
        If res = False Then Exit Sub

        mfrmScada.ToolStripStatusLabel3.Text = "Connected"

        Dim tmp As Integer
        If SCADAreboot Then
            ' Stop_Run(3) holds StartOFRunTime while SaveStoppages runs from the last SCADA
            ' record, so the gap before the reboot is saved. The running start time is then
            ' restored.
            Stop_Run(3) = StartOFRunTime   '  save the last record time
            StartOFRunTime = SCADALastRecord
            '  Maybe fill out past time
            SaveStoppages(False, 0, False)
            StartOFRunTime = Stop_Run(3)  ' restore the time for still running
            tmp = ShiftTime
            Dim st As Date
            st = MachinePeriods.Item(ShiftTime - 1).ShiftStart
            Dim LostTime As Integer
            ' Lost time is the minutes since the current shift started, minus the minutes the
            ' period already accounts for. Example: start 06:00, now 09:00, TotalMinutes 150 gives
            ' 30 SCADA-down minutes.
            LostTime = DateDiff("n", st, Now)
            LostTime = LostTime - CurrentPeriod.TotalMinutes
            CurrentPeriod.SCADADownMinutes = LostTime
            SCADAreboot = False
        End If
        '-----------------------------save current stoppage-----------------------------
        If Stoppage Then SaveStoppages(False, 0, False)
        If Stoppage Then LockedStoppageTime = Now

        ' With no operator command pending ("" or "*"), the LEDs are cleared and the stoppage is
        ' locked, unless a shift change is in progress. If the stoppage is already locked while
        ' the LED is still lit, the pending command becomes "-".
        If LockTheStoppage = False And (ThisCommand = "" Or ThisCommand = "*") Then
            '-----------------------------Clear REG LEDS------------------------------------
            If LockTheStoppage = False And ShiftChangeActive = False Then
                ClearLeds()
                LockTheStoppage = True
                '---------------------------------------------------------------------
            End If

            '------------------end of RUN clear stop buttons-------------------
        ElseIf LockTheStoppage And StoppageLED And Stoppage = False Then
            If ThisCommand = "" Or ThisCommand = "*" Then ThisCommand = "-"
        End If

        Stoppage = False
        Dim myTemp As Date
        Dim MyLong As Integer
        tmp = ShiftTime
        '-------------------------------------add old stoppages-------------------------------
        CurrentPeriod.Status = "Run"
        CurrentPeriod.InputQuantity = InputValue
        CurrentPeriod.InputQuantity2 = InputValue2
        CurrentPeriod.OutQuantity = TachoNewValue
        ' ShiftTime is 1-based, so Item(ShiftTime - 1) is the current shift.
        myTemp = MachinePeriods.Item(ShiftTime - 1).ShiftStart
        MyLong = DateDiff("n", myTemp, Now)

        ' A negative difference means the shift started yesterday. Example: start 22:00 and now
        ' 01:00 give -1260, so the start moves back one day, the difference becomes 180, and
        ' myCurrentDate follows the earlier date.
        If MyLong < 0 Then
            myTemp = DateAdd("n", -1440, myTemp) 'if this python has reset at Midnight i.e. temp should not be < 0
            MyLong = DateDiff("n", myTemp, Now)
            myCurrentDate = myTemp.Date
        Else
            ' A difference over a full day is reduced by 1440 so it stays within one day.
            If MyLong > 1440 Then
                MyLong = MyLong - 1440
            End If
        End If

        ' SCADA-down minutes are taken out of run time but are not added to TotalMinutes, which
        ' counts only run plus stop.
        MyLong = MyLong - (CurrentPeriod.StoppageMinutes + CurrentPeriod.SCADADownMinutes)
        CurrentPeriod.RunMinutes = MyLong 'add current RunStop for each shift
        CurrentPeriod.TotalMinutes = MyLong + CurrentPeriod.StoppageMinutes
        ' STDMinutes must be set first, because CalcEfficiency and CalcOEE both divide it by the
        ' minutes set above.
        CurrentPeriod.STDMinutes = CalcSTDMinutes(CurrentPeriod)
        CurrentPeriod.Utilisation = CalcUtilisation(CurrentPeriod)
        CurrentPeriod.Efficiency = CalcEfficiency(CurrentPeriod)
        CurrentPeriod.Effectiveness = CalcOEE(CurrentPeriod)

        CalcTheDayShiftTotals()
        RunStopSubExecuted = True

        If StoppageInProgress Then StoppageInProgress = False
        Exit Sub
errorhandler:
        Call WriteErrors("DetectCorrectRun", Err)
        Err.Clear()
        Resume Next
    End Sub


    ''' <summary>
    ''' Handles a stop signal in two stages: the first call after StopDetected(0) registers the new
    ''' stop, and later calls extend the running stop's duration from StartOfStoppageTime.
    ''' </summary>
    Public Sub DetectCorrectStoppage()
        '---------------------------------------------------------------------------------------------
        '   2 Scanning methods have to occur 
        '       1. When an actual stoppage has occurred
        '   If a stoppage occurs then.
        '       SampleActive 
        '       Save Current RunStoppage
        '   If Stoppage Still Occurring then 
        '---------------------------------------------------------------------------------------------
        Dim TempDate As Date, myVar As Integer, thisShift As Integer
        On Error GoTo errorhandler

        thisShift = ShiftTime
        ' StopDetected(1) marks a stop that is already registered, so this branch runs only once
        ' for each stop signal.
        If StopDetected(0) And Not StopDetected(1) Then
            If (Stoppage = False) Then
                If SCADAreboot Then
                    Dim LostTime As Integer
                    ' After a reboot, lost time is the minutes since the shift start on today's
                    ' date minus the period's TotalMinutes. It is saved before the new stoppage
                    ' line is opened.
                    TempDate = Format(myCurrentDate, thislocalDateFormat) & " " & MachinePeriods.Item(thisShift - 1).ShiftStart.ToShortTimeString
                    myVar = DateDiff("n", TempDate, Now)
                    TempDate = Format(Now, thislocalDateFormat) & " " & MachinePeriods.Item(thisShift - 1).ShiftStart.ToShortTimeString
                    myVar = DateDiff("n", TempDate, Now)
                    LostTime = myVar - CurrentPeriod.TotalMinutes
                    CurrentPeriod.SCADADownMinutes = LostTime
                    SaveStoppages(False, 0, False)
                    SCADAreboot = False
                End If

                ' Passing True starts a new stoppage line. The counters below increase once per
                ' stop because this block needs Stoppage to be False.
                SaveStoppages(True, 0, False) 'New Stoppage Return Previous Stoppageline

                '-----------------Increment Number of Stoppages----------'

                CurrentPeriod.Stoppages += 1
                NumberOfRealStoppages += 1

            End If
            Stoppage = True
            ' The stop minutes are saved here so later calls add the elapsed time to this base
            ' instead of adding it again on each call.
            LastStoppageRunTime = CurrentPeriod.StoppageMinutes
            CurrentPeriod.Status = "Stopped"
            LockTheStoppage = False
            StopDetected(1) = True

            '----------------------------------------------

        ElseIf StopDetected(1) And StopDetected(1) Then
            mfrmScada.ToolStripStatusLabel3.Text = "Connected"

            ' Seconds since the stop began. Example: a base of 12 minutes and 90 seconds elapsed
            ' give 12 + 1.5 stop minutes.
            myVar = DateDiff("s", StartOfStoppageTime, Now)
            ' A nonzero RunMinutes counts as True here, which avoids dividing by zero when nothing
            ' has run yet.
            If CurrentPeriod.RunMinutes Then
                CurrentPeriod.Utilisation = (CurrentPeriod.RunMinutes / (CurrentPeriod.StoppageMinutes + CurrentPeriod.RunMinutes)) * 100
                CurrentPeriod.Utilisation = Format(CurrentPeriod.Utilisation, "0.00")
            End If

            CurrentPeriod.StoppageMinutes = LastStoppageRunTime + (myVar / 60)
            CurrentPeriod.TotalMinutes = CurrentPeriod.RunMinutes + CurrentPeriod.StoppageMinutes
            CurrentPeriod.Status = "Stopped"
            RunStopSubExecuted = True
        End If

        ' The live counter values are copied into the period only when Countvalue is 1.
        If Countvalue = 1 Then
            CurrentPeriod.InputQuantity = InputValue
            CurrentPeriod.InputQuantity2 = InputValue2
            CurrentPeriod.OutQuantity = TachoNewValue
        End If

        CurrentPeriod.STDMinutes = CalcSTDMinutes(CurrentPeriod)
        CurrentPeriod.Utilisation = CalcUtilisation(CurrentPeriod)
        CurrentPeriod.Efficiency = CalcEfficiency(CurrentPeriod)
        CurrentPeriod.Effectiveness = CalcOEE(CurrentPeriod)
        CalcTheDayShiftTotals()
        If StoppageInProgress Then StoppageInProgress = False
        Exit Sub
errorhandler:
        Call WriteErrors("DetectCorrectStoppage", Err)
        Err.Clear()
        Resume Next

    End Sub

#End Region
#Region "Totalling Routines"

    ''' <summary>
    ''' Efficiency is STD minutes divided by run minutes, times 100, rounded to two places. Example:
    ''' 90 STD and 120 run give 75.00. It is 0 when nothing has run.
    ''' </summary>
    Public Function CalcEfficiency(ByVal thisShift As Period) As Single
        On Error GoTo errorhandler
        If thisShift.RunMinutes > 0.0 Then
            CalcEfficiency = (thisShift.STDMinutes / thisShift.RunMinutes) * 100
        Else
            CalcEfficiency = 0
        End If
        CalcEfficiency = Format(CalcEfficiency, "0.00")
        Exit Function
errorhandler:
        Call WriteErrors("CalcEfficiency", Err)
        Err.Clear()
        Resume Next
    End Function

    ''' <summary>
    ''' OEE divides STD minutes by total run plus stop minutes. Example: 90 / 150 gives 60.00. It is
    ''' 0 unless both values are positive.
    ''' </summary>
    Private Function CalcOEE(ByVal thisShift As Period) As Single
        On Error GoTo errorhandler

        If thisShift.STDMinutes > 0.0 And thisShift.TotalMinutes > 0.0 Then
            CalcOEE = Format(thisShift.STDMinutes / thisShift.TotalMinutes * 100, "0.00")    '   total std / (Total Stop time+total run time )
        Else
            CalcOEE = 0
        End If
        CalcOEE = Format(CalcOEE, "0.00")
        Exit Function
errorhandler:
        Call WriteErrors("CalcOEE", Err)
        Err.Clear()
        Resume Next

    End Function

    ''' <summary>
    ''' Utilisation is run minutes divided by total minutes. Example: 120 / 150 gives 80.00. It is 0
    ''' unless both values are positive.
    ''' </summary>
    Private Function CalcUtilisation(ByVal thisShift As Period) As Single
        On Error GoTo errorhandler

        If thisShift.RunMinutes > 0.0 And thisShift.TotalMinutes > 0.0 Then
            CalcUtilisation = Format(thisShift.RunMinutes / thisShift.TotalMinutes * 100, "0.00")     '   Total Run time / (total stoppage time and total run time) 
        Else
            CalcUtilisation = 0
        End If
        CalcUtilisation = Format(CalcUtilisation, "0.00")
        Exit Function
errorhandler:
        Call WriteErrors("CalcUtilisation", Err)
        Err.Clear()
        Resume Next

    End Function

#Region "SQLLevelCalcs"
    ''' <summary>
    ''' Sums OutQuantity times CensorConstant divided by the item's standard speed from the
    ''' machine's SQL function, over the period's Quantity rows. It returns 0 when the ID or the
    ''' product's StandardTime is not positive, or when the sum is NULL.
    ''' </summary>
    Private Function CalcSTDMinutes(ByVal thisShift As Period) As Single
        On Error GoTo errorhandler

        Dim ratioSql As String, thisID As Long, thisTable As New DataTable
        Dim thisSQLAdapter As New SqlDataAdapter
        Dim thisForm As frmDisplayStops
        thisForm = New frmDisplayStops
        Dim temp As Single
        temp = 0
        thisID = thisShift.RealtimeUpdateID
        If thisID > 0 And CurrentProduct.StandardTime > 0 Then
            ratioSql = "SELECT "

            ' SQL Server casts the sum to DECIMAL(10,2), so the STD minutes reach the code already
            ' rounded to two places.
            ratioSql &= vbNewLine & "CAST(SUM(Table1.OutQuantity * " & CensorConstant & " / " & _
                            "(dbo.[StandardSpeed_" & MachineName & "] (GroupItem.ItemNumber))) as DECIMAL(10,2)) as [STD Minutes] "

            ratioSql = ratioSql & vbNewLine & "FROM Quantity_" & MachineName & " Table1 "
            ratioSql &= vbNewLine & "INNER JOIN GroupItem  ON Table1.GroupItemID = GroupItem.GroupItemID "

            ratioSql &= vbNewLine & "WHERE(Table1.RealtimeUpdateID = " & thisID & ") "
            thisTable = GetTable("Stoppage Totals", thisSQLAdapter, conCore, ratioSql, False)
            If thisTable.Rows.Count > 0 Then
                If Not IsDBNull(thisTable.Rows(0)("STD Minutes")) Then
                    temp += thisTable.Rows(0)("STD Minutes")
                End If
            End If
        End If
        thisTable.Dispose()
        thisSQLAdapter.Dispose()
        CalcSTDMinutes = temp
        Exit Function
errorhandler:
        Call WriteErrors("CalcSTDMinutes", Err)
        Err.Clear()
        Resume Next
    End Function


    ''' <summary>
    ''' Also writes StoppageMinutes and SCADADownMinutes into the Period it is given, not just the
    ''' returned run minutes.
    ''' </summary>
    Public Function CalcRunMinutes(ByVal thisShift As Period) As Integer
        '---------------------------------
        Dim temp As Integer, thisTable As DataTable
        Dim thisSQLAdapter As New SqlDataAdapter

        On Error GoTo errorhandler

        temp = 0

        Dim mystr As String
        mystr = "Select  * from RealTimeUpdate_" & MachineName & _
                " Where RealTimeUpdateID = " & thisShift.RealtimeUpdateID


        thisTable = GetTable("RealTimeUpdate_" & MachineName, thisSQLAdapter, conCore, mystr, True)
        If thisTable.Rows.Count > 0 Then
            thisShift.StoppageMinutes = CalcStoppageMinutes(thisShift)

            thisShift.SCADADownMinutes = CalcScadaLostMinutes(thisShift.RealtimeUpdateID)
            ' For the running shift, run time counts from the row's PeriodStart up to now. Other
            ' shifts use their full scheduled duration.
            If thisTable.Rows(0)("ShiftPOS") = ShiftTime Then


                temp = thisShift.StoppageMinutes + thisShift.SCADADownMinutes
                temp = DateDiff("n", (thisTable.Rows(0)("PeriodStart")), Now) - temp
            Else

                temp = thisShift.StoppageMinutes + thisShift.SCADADownMinutes
                ' ShiftPOS is 1-based, so the row's period is Item(ShiftPOS - 1).
                temp = MachinePeriods.Item(thisTable.Rows(0)("ShiftPOS") - 1).ShiftDurationMinutes - temp

            End If
        End If
        ' A result of exactly -1 is returned as 0.
        If temp = -1 Then temp = 0
        CalcRunMinutes = temp
        thisTable.Dispose()
        thisSQLAdapter.Dispose()
        Exit Function
errorhandler:
        Call WriteErrors("CalcRunMinutes", Err)
        Err.Clear()
        Resume Next
    End Function

    ''' <summary>
    ''' Counts the period's logged rows with StoppageStatus 1, leaving out rows whose category or
    ''' delay code is 'Undefined Minutes'. The inner joins also leave out rows with no matching
    ''' Category or DelayCode.
    ''' </summary>
    Private Function CalcStoppages(ByVal thisShift As Period) As Integer
        '---------------------------------
        Dim tmp As Integer
        Dim comString As String, thisTable As DataTable
        Dim thisSQLAdapter As New SqlDataAdapter

        On Error GoTo errorhandler

        '----format the SQLstring for the data to display
        comString = "SELECT Count(*) as TotalStops "
        comString &= vbNewLine & "FROM LoggedData_" & MachineName & " LoggedData "
        comString &= vbNewLine & "INNER JOIN Category ON LoggedData.CategoryID = Category.CategoryID "
        comString &= vbNewLine & "INNER JOIN DelayCode ON LoggedData.GroupDelayID = DelayCode.GroupDelayID "


        comString &= vbNewLine & "WHERE LoggedData.RealTimeUpdateID = " & thisShift.RealtimeUpdateID & " "
        comString &= vbNewLine & "AND Category.Description <> 'Undefined Minutes' "
        comString &= vbNewLine & "AND DelayCode.Description <> 'Undefined Minutes' "
        comString &= vbNewLine & "AND LoggedData.StoppageStatus = 1 "

        thisTable = GetTable("LoggedData_" & MachineName, thisSQLAdapter, conCore, comString, False)
        ' COUNT(*) always returns one row, so row 0 is present even when the count is zero.
        tmp = thisTable.Rows(0)("TotalStops")
        thisTable.Dispose()
        thisSQLAdapter.Dispose()
        CalcStoppages = tmp
        Exit Function
errorhandler:
        Call WriteErrors("CalcStoppages", Err)
        Err.Clear()
        Resume Next
    End Function


    ''' <summary>
    ''' Total minutes are stop minutes plus run minutes. SCADA-down time is not included, which
    ''' matches the totals in DetectCorrectRun.
    ''' </summary>
    Private Function CalcTotalMinutes(ByVal thisShift As Period) As Integer
        On Error GoTo errorhandler
        CalcTotalMinutes = thisShift.StoppageMinutes + thisShift.RunMinutes
        Exit Function
errorhandler:
        Call WriteErrors("CalcTotalMinutes", Err)
        Err.Clear()
        Resume Next
    End Function

#End Region

#End Region


End Class
