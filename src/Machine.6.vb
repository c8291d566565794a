' Works out machine running minutes from logged stoppage events, and brings this machine's
' per-shift realtime update records up to the current date. CalcRunMinutesClockWorks subtracts
' summed stoppage durations from a period's length. GetScreenDump first closes off the last logged
' stoppage state through SaveStoppages and finds the date to resume from. For each missing day up
' to myCurrentDate it then inserts one row per shift plus a trailing day-change row, seeds
' quantities, saves temporary periods and recomputes SCADA down minutes. Both methods handle
' errors by reporting them and resuming at the next statement.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Partial Public Class Machine

    ''' <summary>
    ''' Returns the minutes between the two dates less the summed Duration of status-1 TimeEvent
    ''' rows for this machine that lie wholly inside the window; e.g. 06:00 to 14:00 is 480 minutes,
    ''' and stoppages summing 45 give 435. Events that start before thisPeriodStart or end after
    ''' thisPeriodEnd are not counted at all.
    ''' </summary>
    Private Function CalcRunMinutesClockWorks(ByVal thisPeriodStart As Date, ByVal thisPeriodEnd As Date) As Integer
        Dim thisMachine As String
        Dim thisDataAdapter As SqlDataAdapter
        Dim thisData As DataTable

        thisMachine = MachineName
        thisDataAdapter = New SqlDataAdapter
        Dim StoppageDuration As Integer = 0

        On Error GoTo ThisError

        CalcRunMinutesClockWorks = 0

        Dim MyString As String = "Select SUM(ISNULL(Duration,0.00)) as StoppageDuration from [TimeEvent] "
        ' Single quotes in the machine name are doubled so the name stays inside the SQL string
        ' literal.
        MyString = MyString + "WHERE [MachineID] = '" & Replace(thisMachine, "'", "''") & "' "
        MyString = MyString + "AND [MachineStatus] = 1 "
        MyString = MyString + "AND [Time] >= '" & ScadaConnect.DateTimeToSqlString(thisPeriodStart) & "' "
        MyString = MyString + "AND [EndTime] <= '" & ScadaConnect.DateTimeToSqlString(thisPeriodEnd) & "' "
        thisData = GetTable("TimeEvent", thisDataAdapter, conCore, MyString, False)
        If thisData.Rows.Count > 0 Then
            ' SUM over no matching rows yields NULL, so StoppageDuration stays 0 in that case;
            ' otherwise the sum is converted to a whole number.
            If Not IsDBNull(thisData.Rows(0)("StoppageDuration")) Then StoppageDuration = CType((thisData.Rows(0)("StoppageDuration")), Integer)
        End If

        ' DateDiff with "n" counts minute boundaries crossed, so seconds in either date do not add
        ' a partial minute.
        CalcRunMinutesClockWorks = DateDiff("n", thisPeriodStart, thisPeriodEnd) - StoppageDuration

        'clean up
        thisData.Dispose()
        thisDataAdapter.Dispose()
        'clean up

        Exit Function

ThisError:
        ' The message names this function, and execution then resumes at the statement after the
        ' failing one.
        startMsgBox(Err.Description, Err.Source.ToString & " - CalcRunMinutesClockWorks", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Err.Clear()
        Resume Next
    End Function

    ''' <summary>
    ''' Reconciles this machine's LoggedData and RealTimeUpdate tables with myCurrentDate; StartUp
    ''' only decides whether GetLastDayData runs when the resume date is today or later.
    ''' </summary>
    Public Sub GetScreenDump(ByVal StartUp As Boolean)
        Dim myPeriod As New DataTable
        Dim thisDataAdapter As New SqlDataAdapter
        Dim thisDataAdapterx As New SqlDataAdapter
        Dim updateScadaLostMinutes As Integer
        Dim FoundPastData As Boolean
        Dim thisDate As Date
        Dim ShiftStart As Date
        Dim i As Integer
        Dim tempPeriod As Period
        Dim flushQuantity As Boolean
        Dim stoppedLast As Boolean = False
        Dim PeriodStart As Date
        Dim RealtimeUpdateID As Long
        Dim myRealTimeData As New DataTable
        Dim TheRow As DataRow

        On Error GoTo ThisError

        ' PeriodStart keeps only the date part and is used below to pick today's RealTimeUpdate
        ' rows by day, month and year.
        PeriodStart = myCurrentDate.Date

        ' Latest logged row already tied to a realtime update record; its StoppageStatus picks the
        ' branch below.
        Dim mySQLString As String = "Select Top 1 * from LoggedData_" & MachineName & " "
        mySQLString = mySQLString & "WHERE RealTimeUpdateID <> 0 "
        mySQLString = mySQLString & "order by LoggedID desc "
        myPeriod = GetTable("LoggedData_" & MachineName, thisDataAdapter, conCore, mySQLString, True)

        If myPeriod.Rows.Count > 0 Then

            mySQLString = "Select * from RealTimeUpdate_" & MachineName & " Where RealTimeUpdateID = " & myPeriod.Rows(0)("RealtimeUpdateID")
            myRealTimeData = GetTable("RealTimeUpdate_" & MachineName, thisDataAdapterx, conCore, mySQLString, True)

            ' Both branches follow one pattern: StartOFRunTime is parked in Stop_Run(3) and
            ' replaced by the last SCADA record time, or Now when no realtime row exists, while
            ' SaveStoppages runs, then restored. The newest logged row is re-read and stamped with
            ' a realtime update ID. Either way stoppedLast becomes True, which skips the date
            ' search further down.
            If myPeriod.Rows(0)("StoppageStatus") = True Then
                If myRealTimeData.Rows.Count > 0 Then
                    SCADALastRecord = myRealTimeData.Rows(0)("SCADALastRecord")

                    Stop_Run(3) = StartOFRunTime
                    StartOFRunTime = myRealTimeData.Rows(0)("SCADALastRecord")

                    GroupItemID = myPeriod.Rows(0)("GroupItemID")

                    SaveStoppages(False, 0, False)

                    mySQLString = "Select top 1 * From LoggedData_" & MachineName & " order by LoggedID desc "
                    myPeriod = GetTable("LoggedData_" & MachineName, thisDataAdapter, conCore, mySQLString, True)

                    ' The re-read row gets the realtime update ID and group item found above
                    ' before being written back through the same adapter.
                    myPeriod.Rows(0)("RealtimeUpdateID") = myRealTimeData.Rows(0)("RealtimeUpdateID")
                    myPeriod.Rows(0)("GroupItemID") = GroupItemID

                    thisDataAdapter.Update(myPeriod)

                    StartOFRunTime = Stop_Run(3)
                    thisDate = myPeriod.Rows(0)("Timelog")
                Else
                    SCADALastRecord = myPeriod.Rows(0)("Timelog")

                    Stop_Run(3) = StartOFRunTime
                    StartOFRunTime = Now

                    SaveStoppages(False, 0, False)

                    mySQLString = "Select top 1 * From LoggedData_" & MachineName & " order by LoggedID desc "
                    myPeriod = GetTable("LoggedData_" & MachineName, thisDataAdapter, conCore, mySQLString, True)
                    ' Without a realtime row the current shift's RealtimeUpdateID is used;
                    ' ShiftTime is a 1-based shift position, hence the -1 index.
                    myPeriod.Rows(0)("RealtimeUpdateID") = MachinePeriods.Item(ShiftTime - 1).RealtimeUpdateID

                    thisDataAdapter.Update(myPeriod)

                    thisDate = myPeriod.Rows(0)("Timelog")
                    StartOFRunTime = Stop_Run(3)
                End If
                stoppedLast = True
            Else
                If myRealTimeData.Rows.Count > 0 Then
                    SCADALastRecord = myRealTimeData.Rows(0)("SCADALastRecord")
                    Stop_Run(3) = StartOFRunTime
                    StartOFRunTime = myRealTimeData.Rows(0)("SCADALastRecord")
                    GroupItemID = myPeriod.Rows(0)("GroupItemID")

                    SaveStoppages(False, 0, False)

                    mySQLString = "Select top 1 * From LoggedData_" & MachineName & " order by LoggedID desc "
                    myPeriod = GetTable("LoggedData_" & MachineName, thisDataAdapter, conCore, mySQLString, True)

                    myPeriod.Rows(0)("RealtimeUpdateID") = myRealTimeData.Rows(0)("RealtimeUpdateID")
                    myPeriod.Rows(0)("GroupItemID") = GroupItemID

                    thisDataAdapter.Update(myPeriod)

                    StartOFRunTime = Stop_Run(3)
                    thisDate = myPeriod.Rows(0)("Timelog")
                Else
                    SCADALastRecord = myPeriod.Rows(0)("Timelog")
                    Stop_Run(3) = StartOFRunTime
                    StartOFRunTime = Now

                    SaveStoppages(False, 0, False)

                    mySQLString = "Select top 1 * From LoggedData_" & MachineName & " order by LoggedID desc "
                    myPeriod = GetTable("LoggedData_" & MachineName, thisDataAdapter, conCore, mySQLString, True)

                    myPeriod.Rows(0)("RealtimeUpdateID") = MachinePeriods.Item(ShiftTime - 1).RealtimeUpdateID

                    thisDataAdapter.Update(myPeriod)

                    thisDate = myPeriod.Rows(0)("Timelog")
                    StartOFRunTime = Stop_Run(3)
                End If
                stoppedLast = True
            End If

        Else
            ' With no logged data the run clock starts now and the current shift's start stands in
            ' as the last SCADA record.
            SCADALastRecord = MachinePeriods.Item(ShiftTime - 1).ShiftStart
            StartOFRunTime = Now
            Stop_Run(3) = StartOFRunTime
            thisDate = StartOFRunTime
        End If

        ' Matching day, month and year separately selects every row whose effPeriod falls anywhere
        ' on today's date, in ID order.
        mySQLString = "Select * from RealTimeUpdate_" & MachineName & _
                    " Where day(effPeriod) = " & PeriodStart.Day & _
                    " and month(effPeriod) = " & PeriodStart.Month & _
                    " and year(effPeriod) = " & PeriodStart.Year
        mySQLString = mySQLString & " Order by RealTimeUpdateID Asc"
        myRealTimeData = GetTable("RealTimeUpdate_" & MachineName, thisDataAdapterx, conCore, mySQLString, True)

        ' stoppedLast is set whenever a logged row was found, so these searches run only when
        ' LoggedData had none.
        If (myRealTimeData.Rows.Count > 0) And (Not stoppedLast) Then
            thisDate = myRealTimeData.Rows(0)("effPeriod")

        ElseIf (myRealTimeData.Rows.Count = 0) And (Not stoppedLast) Then

            'search backwards
            mySQLString = "Select top " & NumberOfShifts + 1 & " * from RealTimeUpdate_" & MachineName
            ' Takes the newest NumberOfShifts + 1 rows; the last of them in this descending order
            ' is the oldest, e.g. with 3 shifts the fourth newest row.
            mySQLString = mySQLString & " Order by RealTimeUpdateID Desc"
            myRealTimeData = GetTable("RealTimeUpdate_" & MachineName, thisDataAdapterx, conCore, mySQLString, True)


            If myRealTimeData.Rows.Count <> 0 Then
                TheRow = myRealTimeData.Rows(myRealTimeData.Rows.Count - 1)

                RealtimeUpdateID = TheRow("RealtimeUpdateID")

                'search forwards again to local time
                mySQLString = "Select  * from RealTimeUpdate_" & MachineName
                ' Re-reads from that row forward in ascending order, so Rows(0) holds the earliest
                ' effPeriod of that window.
                mySQLString = mySQLString & " Where RealTimeUpdateID >= " & RealtimeUpdateID
                mySQLString = mySQLString & " Order by RealTimeUpdateID ASC"
                myRealTimeData = GetTable("RealTimeUpdate_" & MachineName, thisDataAdapterx, conCore, mySQLString, True)

                If myRealTimeData.Rows.Count > 0 Then
                    thisDate = myRealTimeData.Rows(0)("effPeriod")
                Else
                    NoData = True
                    thisDate = Now
                End If

            Else  'no data
                thisDate = MachinePeriods.Item(ShiftTime - 1).ShiftStart
                NoData = True
            End If



        End If

        ' Three cases by resume date: today, an earlier day that needs back-filling, or a later
        ' day.
        If thisDate.Date = myCurrentDate.Date Then
            If myRealTimeData.Rows.Count = 0 Then
                NoData = True

            ElseIf StartUp Then
                GetLastDayData(myRealTimeData)

            ElseIf LinkLoss Then

                ' After a link loss the current period's down minutes, stoppages, run minutes and
                ' total minutes are recomputed in that order.
                CurrentPeriod.SCADADownMinutes = CalcSCADADownMinutes(CurrentPeriod.RealtimeUpdateID, False)
                CurrentPeriod.Stoppages = CalcStoppages(CurrentPeriod)
                CurrentPeriod.RunMinutes = CalcRunMinutes(CurrentPeriod)
                CurrentPeriod.TotalMinutes = CalcTotalMinutes(CurrentPeriod)
            End If
        ElseIf CDate(thisDate).Date < myCurrentDate.Date Then
            FoundPastData = False
            If NoData Then

                ' With NoData the day-by-day back-fill loop below is skipped entirely.
                FoundPastData = True

            Else

                ' Once any row has ClockworksRec set, flushQuantity stays True for the rest of the
                ' rows, so that row and every later shift row get their SCADA down minutes
                ' recalculated; each flag is cleared and saved as it is met.
                For Each TheRow In myRealTimeData.Rows
                    If (TheRow("ClockworksRec") = True) Then
                        flushQuantity = True
                        TheRow("ClockworksRec") = False
                        thisDataAdapterx.Update(myRealTimeData)

                    End If
                    ' A ShiftPOS above NumberOfShifts marks a day-change row, which is never
                    ' recalculated.
                    If TheRow("ShiftPOS") <= NumberOfShifts And flushQuantity Then
                        RecalcUndefined = True
                        RecalcDate = TheRow("PeriodStart")
                        updateScadaLostMinutes = CalcSCADADownMinutes(TheRow("RealtimeUpdateID"), True)
                        RecalcUndefined = False
                    End If
                Next
                flushQuantity = False
            End If

            ' Steps forward one day at a time from the resume date until past myCurrentDate,
            ' creating that day's rows on each pass.
            Do While Not FoundPastData
                thisDate = thisDate.AddDays(1)
                ' ShiftStart begins at the first shift's start time on the new day and advances by
                ' each shift's duration, e.g. 06:00 with 480-minute shifts gives 06:00, 14:00,
                ' 22:00.
                ShiftStart = Format(thisDate, thislocalDateFormat) & " " & _
                                    MachinePeriods.Item(0).ShiftStart.ToShortTimeString
                If thisDate.Date <= myCurrentDate.Date Then
                    mySQLString = "Select  * from RealTimeUpdate_" & MachineName
                    mySQLString = mySQLString & " Where RealTimeUpdateID = " & 0
                    ' The new day's rows are appended to the table this ID-0 query returns, and
                    ' the recalculation loops below walk all its rows.
                    myRealTimeData = GetTable("RealTimeUpdate_" & MachineName, thisDataAdapterx, conCore, mySQLString, True)

                    'need to add in Days Periods but ends at 0, 23, 0, 3
                    For i = 1 To NumberOfShifts
                        TheRow = myRealTimeData.NewRow
                        ' effPeriod uses each shift's own configured start time, while PeriodStart
                        ' uses the running ShiftStart.
                        TheRow("effPeriod") = Format(thisDate, thislocalDateFormat) & " " & _
                                    MachinePeriods.Item(i - 1).ShiftStart.ToShortTimeString

                        TheRow("PeriodStart") = ShiftStart
                        TheRow("ShiftPOS") = i
                        TheRow("SCADALastRecord") = System.DBNull.Value


                        TheRow("ShiftNameID") = MachineShifts.ShiftDefaultID
                        TheRow("InQuantity") = 0
                        TheRow("InQuantity2") = 0
                        TheRow("OutQuantity") = 0
                        TheRow("Stoppages") = 0
                        TheRow("totalruntime") = 0
                        TheRow("TotalStopTime") = 0
                        TheRow("TotalMinutes") = 0
                        TheRow("ClockworksRec") = 0
                        ' This replaces the DBNull set above, so each new row records the first
                        ' shift's start on that day.
                        TheRow("SCADALastRecord") = Format(thisDate, thislocalDateFormat) & " " & _
                                   MachinePeriods.Item(0).ShiftStart.ToShortTimeString

                        myRealTimeData.Rows.Add(TheRow)
                        ' Each row is saved as soon as it is added, and its RealtimeUpdateID is
                        ' then read from the row for SetQuantity and the temporary period.
                        thisDataAdapterx.Update(myRealTimeData)

                        ' ProductStart follows the latest new shift start that is not in the
                        ' future.
                        If ShiftStart <= Now Then ProductStart = ShiftStart

                        SetQuantity(TheRow.Item("RealtimeUpdateID"), ShiftStart, GroupItemID, 0, 0, 0)
                        ShiftStart = DateAdd("n", MachinePeriods.Item(i - 1).ShiftDurationMinutes, ShiftStart)

                        ' A throwaway Period named Temp, attached to MachinePeriods and ending at
                        ' the next shift start, is saved to ClockWorks for the new row.
                        tempPeriod = New Period
                        tempPeriod.PeriodName = "Temp"
                        tempPeriod.Parent = MachinePeriods
                        tempPeriod.ShiftEnd = ShiftStart
                        tempPeriod.RealtimeUpdateID = TheRow.Item("RealtimeUpdateID")
                        tempPeriod.SaveToClockWorks()

                    Next i

                    ' After the loop i equals NumberOfShifts + 1, so this day-change row at
                    ' ShiftChange time gets a ShiftPOS one above the last shift, e.g. 4 with three
                    ' shifts, and its PeriodStart is the end of the last shift.
                    TheRow = myRealTimeData.NewRow
                    TheRow("effPeriod") = Format(thisDate, thislocalDateFormat) & " " & _
                                                 ShiftChange.ToShortTimeString()
                    TheRow("PeriodStart") = ShiftStart
                    TheRow("ShiftPOS") = i
                    TheRow("ShiftNameID") = MachineShifts.ShiftDefaultID
                    TheRow("InQuantity") = 0
                    TheRow("InQuantity2") = 0
                    TheRow("OutQuantity") = 0
                    TheRow("Stoppages") = 0
                    TheRow("totalruntime") = 0
                    TheRow("TotalStopTime") = 0
                    TheRow("TotalMinutes") = 0
                    TheRow("ClockworksRec") = 0
                    TheRow("SCADALastRecord") = Format(thisDate, thislocalDateFormat) & " " & _
                                    MachinePeriods.Item(0).ShiftStart.ToShortTimeString

                    myRealTimeData.Rows.Add(TheRow)
                    thisDataAdapterx.Update(myRealTimeData)

                    SetQuantity(TheRow.Item("RealtimeUpdateID"), ShiftStart, GroupItemID, 0, 0, 0)
                    ' For a past day every shift row is recalculated as a finished shift; for
                    ' today only shifts up to ShiftTime are.
                    If thisDate.Date < myCurrentDate.Date Then

                        'need to adjust periods in database
                        For Each TheRow In myRealTimeData.Rows 'above day change
                            If TheRow("ShiftPOS") <= NumberOfShifts Then ' has to be old days records as the old shifts are higher than Current Shift
                                RecalcUndefined = True
                                RecalcDate = TheRow("PeriodStart")
                                updateScadaLostMinutes = CalcSCADADownMinutes(TheRow("RealtimeUpdateID"), True)
                                RecalcUndefined = False
                            End If
                        Next
                    Else 'Today
                        For Each TheRow In myRealTimeData.Rows 'above day change
                            If TheRow("ShiftPOS") <= ShiftTime Then
                                RecalcDate = TheRow("PeriodStart")
                                ' Shifts before the current one are recalculated with
                                ' RecalcUndefined set, the current shift without it.
                                If TheRow("ShiftPOS") < ShiftTime Then
                                    RecalcUndefined = True
                                Else : RecalcUndefined = False
                                End If

                                updateScadaLostMinutes = CalcSCADADownMinutes(TheRow("RealtimeUpdateID"), True)
                                If TheRow("ShiftPOS") < ShiftTime Then
                                    ' i is reused here as a zero-based index into MachinePeriods,
                                    ' e.g. ShiftPOS 2 maps to item 1; the shift loop has finished
                                    ' with it and resets it on the next day.
                                    i = TheRow("ShiftPOS") - 1

                                    MachinePeriods.Item(i).SCADADownMinutes = _
                                    CalcScadaLostMinutes(TheRow("RealtimeUpdateID"))

                                End If
                            End If
                        Next
                    End If

                Else
                    ' Leaves the loop once the next day would be after myCurrentDate.
                    Exit Do
                End If
            Loop
        Else
            ' Reached when the resume date lies after myCurrentDate.
            If StartUp Then GetLastDayData(myRealTimeData)
        End If
        ' Final save of pending changes to the realtime table before it is disposed.
        thisDataAdapterx.Update(myRealTimeData)
        myRealTimeData.Dispose()
        Exit Sub
ThisError:
        ' Errors are logged through WriteErrors and execution resumes at the next statement.
        WriteErrors("GetScreenDump", Err)
        Err.Clear()
        Resume Next
    End Sub

End Class
