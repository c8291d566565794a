Imports System.Data.SqlClient
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Data.OleDb
Partial Public Class Machine

    Public Sub WriteErrors(ByVal Procedure As String, ByVal tError As ErrObject)
        Dim mySqlComm As SqlCommand
        Dim inssql As String

        'Store error messages in a special table, so that the can be concenvien access....
        inssql = "INSERT INTO [Errors]"
        inssql = inssql + "("
        inssql = inssql + "[Procedure], "
        inssql = inssql + "[TimeHappened], "
        inssql = inssql + "[ErrorCode], "
        inssql = inssql + "[SlaveNumber], "
        inssql = inssql + "[StopStatus], "
        inssql = inssql + "[ShiftStatus]"
        inssql = inssql + ")"
        inssql = inssql + "VALUES("
        ' Erl gives the numbered line where the error occurred, and 0 when that line has no
        ' number.
        inssql = inssql + "'" & Procedure & " (Line-" & tError.Erl & ")', "
        inssql = inssql + "'" & DateTimeToSqlString(Now) & "', "
        inssql = inssql + "'" & tError.Description.Replace("'", "''") & "', "
        inssql = inssql + "'" & SlaveNumber & "', "
        inssql = inssql + "'" & Stoppage & "', "
        inssql = inssql + "'" & ShiftChangeActive & "'"
        inssql = inssql + ")"

        ' This method has no error handler, so a failed insert is raised to the caller.
        mySqlComm = New SqlCommand(inssql, conCore)
        mySqlComm.ExecuteNonQuery()
        mySqlComm.Dispose()
        thisScadaForm.ToolStripStatusLabel4.Text = "Error(" & MachineName & ": " & tError.Description
        thisScadaForm.ToolStripStatusLabel4.Image = thisScadaForm.ImageList1.Images(2)

    End Sub


    Public Sub DoReadOnly()

        On Error GoTo diaerror

        Dim myDA As New SqlDataAdapter
        Dim myDR As DataRow
        Dim myDT As DataTable
        Dim mysqlstring As String
        Dim Portperiod As Period

        ' This reads the NumberOfShifts+1 most recent records, newest first.
        mysqlstring = "Select top " & NumberOfShifts + 1 & " * from RealTimeUpdate_" & MachineName & " "
        mysqlstring = mysqlstring & "Order by RealTimeUpdateID Desc"

        myDT = GetTable("RealTimeUpdate_" & MachineName, myDA, conCore, mysqlstring, True)

        For Each myDR In myDT.Rows

            For Each Portperiod In MachinePeriods

                ' Rows are matched to periods by start time. The Total period recalculates the
                ' totals once per row read.
                If Portperiod.ShiftStart = myDR.Item("PeriodStart") And Portperiod.PeriodName <> "Total" Then

                    Portperiod.RealtimeUpdateID = myDR.Item("RealtimeUpdateID")
                    Portperiod.ShiftNameID = myDR.Item("ShiftNameID")

                    If Not IsDBNull(myDR("InQuantity")) Then
                        Portperiod.InputQuantity = myDR("InQuantity")
                    End If

                    If Not IsDBNull(myDR("InQuantity2")) Then
                        Portperiod.InputQuantity2 = myDR("InQuantity2")
                    End If

                    If Not IsDBNull(myDR("OutQuantity")) Then  'This to prevent an error if OutQuantity contains a value of NULL
                        Portperiod.OutQuantity = myDR("OutQuantity")
                    End If


                    Portperiod.Stoppages = myDR("Stoppages")

                    If Not IsDBNull(myDR("RunStop")) Then
                        Portperiod.Status = myDR("RunStop")
                    Else
                        Portperiod.Status = ""
                    End If


                    'This to prevent a null value on the gridview.....

                    Portperiod.RunMinutes = myDR("TotalRunTime")
                    Portperiod.StoppageMinutes = myDR("TotalStopTime")
                    Portperiod.TotalMinutes = myDR("TotalMinutes")
                    ' These run after the minute fields are filled, so they see this row's values.
                    Portperiod.STDMinutes = CalcSTDMinutes(Portperiod)

                    Portperiod.SCADADownMinutes = CalcScadaLostMinutes(Portperiod.RealtimeUpdateID)
                    Portperiod.Utilisation = CalcUtilisation(Portperiod)
                    Portperiod.Efficiency = CalcEfficiency(Portperiod)
                    Portperiod.Effectiveness = CalcOEE(Portperiod)

                ElseIf Portperiod.PeriodName = "Total" Then
                    'This is a total period..... 
                    'Need to calculate the Totals for the day and shift and send them to "frmScada"

                    CalcTheDayShiftTotals()

                End If

            Next Portperiod

        Next myDR

        Exit Sub

' Resume Next continues with the statement after the one that failed, so one bad field does not
' stop the remaining updates.
diaerror:
        WriteErrors("DoReadOnly", Err())
        Err.Clear()
        Resume Next

    End Sub

    Public Sub LinkLossActivate(ByVal LostPackets As Boolean)

        On Error GoTo dialerror

        LinkLoss = True
        ShiftChangeActive = False
        Stoppage = False

        'If the value of LostPackets is set to True, then the 
        'Stopages are out of sync between this application and the machine, due to the 
        'lost Packets..... Need to carry on with the stoppage until the Packets are recovered

        'If lost packets is set to FALSE then there has been a "link-Loss" where SCADA was unavailable. 
        'This means that the stoppage will not have been entered on the machine and so should be ignored.... 
        'When the machine re-establises a link, the current state of the machine will continue to determine
        'if the machine is running or not.

        If LostPackets = False Then
            ' No packets were lost, so nothing counted during the outage is added. Setting new
            ' equal to old makes the next difference zero.
            TachoNewValue = TachoOldValue
            StartOfLinkLoss = SCADALastRecord
            LinkLossTime = CurrentPeriod.SCADADownMinutes

        End If


        If LostPackets = True Then
            ' The link-loss count restarts, so LinkLossDo waits two more calls before timing.
            CountLinkLoss = 0

            If SettleTime = False Then
                StartOfLinkLoss = SCADALastRecord
            End If

        End If

        Exit Sub

dialerror:
        WriteErrors("LinkLossActivate", Err())
        Err.Clear()
        Resume Next

    End Sub

    Public Sub LinkLossDo()

        On Error GoTo dialerror


        '[this routine needs to decide if the outage was short and recover, or long and has probably lost Packets]

        If SettleTime Then
            CountLinkLoss = CountLinkLoss + 1
            ' The second call made while settling ends the settle wait and starts timing the loss
            ' from now. Earlier calls only count.
            If CountLinkLoss = 2 Then
                GetScreenDump(True)
                SettleTime = False
                StartOfLinkLoss = Now
            End If
        End If

        If SettleTime = False Then
            'This calculates the amount of time that the "SCADA" system is down for.....
            If CurrentPeriod.Status <> "Link Loss" Then
                CurrentPeriod.Status = "Link Loss"
            End If

            ScreenDump(False)
            ShiftChanges()

            LinkLossTime = CalcScadaLostMinutes(CurrentPeriod.RealtimeUpdateID)

            'If there have been a number of link losses in a stoppage, the 
            'the length of the link losses must be added together....

            Dim myLost As Int32 = DateDiff("n", StartOfLinkLoss, Now)
            CurrentPeriod.SCADADownMinutes = myLost + LinkLossTime

            SaveStoppages(True, 0, False)

        End If

        Exit Sub

dialerror:
        WriteErrors("LinkLossDo", Err())
        Err.Clear()
        Resume Next

    End Sub

    Public Sub LinkLossRecover()
        'Allow 2 counts(1 sec) before deciding if we have lost packets.....

        On Error GoTo dialerror

        'when the link "recovers" sets the running status to false.
        'It will become true again if the machine is running.

        LinkLoss = False

        'Status is set to Recover And the % of the OEE will be 0 and not 100 
        'As you have no INQuantity And no runhours 
        'OutQuantity / InQuantity * StdMinute / RunMinutes * Rununinterupt.

        CurrentPeriod.Status = "Recover"

        ' Aligning the received count with the sent count stops the recovery itself from being
        ' read as lost packets. FstPass=0 makes the next matching packet do a first-pass reset,
        ' and Countvalue=0 makes the packet after it settle the counters.
        NumberOFPacketsRX = NumberOFPacketsTX
        SettleTime = True
        FstPass = 0
        Countvalue = 0
        SCADAreboot = True
        SCADARecover = False

        Exit Sub

dialerror:
        WriteErrors("LinkLossRecover", Err())
        Err.Clear()
        Resume Next

    End Sub

    Public Sub DoMachine()
        On Error GoTo dialerror

        Dim cnt As Integer
        Dim StatusCode As Integer
        Dim CounterRef As Long

        ' Packets for another slave number are ignored, apart from the grid refit below.
        If SlaveNumber = Asc(myBuffer(3)) Then

            ' The first matching packet after start-up or a recovery only resets state and records
            ' the packet counter. It returns before decoding, clearing the buffer or toggling the
            ' LED.
            If FstPass <= 0 Then
                ClearPLCPowerUp()
                'Reset all the variables before the first pass.....
                StoppageInProgress = False
                RunDetected = False
                StopDetected(0) = True
                StopDetected(1) = False
                Stoppage = False
                StartOfStoppageTime = Now
                ThisCommand = "%"
                FstPass = FstPass + 1
                NumberOFPacketsRX = Asc(myBuffer(24))
                Exit Sub
            End If

            If SettleTime = False And LinkLoss = False Then

                'This only gets executed after the initial counters have been set......
                'If SCADAreboot = True Then we casn accept the values from the PLC  
                'If SCADAreboot now = False Then we may not be accepting the value from 
                'the machine, so the count may go Neg or over its realistic value.
                ' In this case discard the value, and substitue the NegTravel and 
                ' Overtravel.

                If SCADAreboot = False Then
                    TachoNewValue = Asc(myBuffer(5)) * 1
                    TachoNewValue = TachoNewValue * 256
                    TachoNewValue = TachoNewValue + Asc(myBuffer(4))
                    CounterRef = Asc(myBuffer(6))
                    ' Each counter is built from three packet bytes: the high byte times 256, plus
                    ' the low byte, plus the third byte times 65535. For example, bytes 4=16, 5=2
                    ' and 6=1 give 2*256+16=528, then 528+65535=66063.
                    TachoNewValue = (CounterRef * 65535) + TachoNewValue
                End If

                PLCPowerUp = Asc(myBuffer(20))

                ' A nonzero power-up byte is handled as a link loss without lost packets. The rest
                ' of the packet is discarded and the buffer is not cleared, because of the early
                ' exit.
                If PLCPowerUp Then
                    PowerLossCount = PowerLossCount + 1
                    Call LinkLossActivate(False)
                    ClearPLCPowerUp()
                    Exit Sub
                End If

                If CounterSetCount < 3 Then
                    CounterSetCount = CounterSetCount + 1
                End If

                ' The user counter flag is cleared only after a "*" command is seen and at least
                ' three packets have been counted. CounterSetCount stops at 3.
                If CounterSetByUser = True And ThisCommand = "*" And CounterSetCount = 3 Then
                    CounterSetByUser = False
                End If

                If SCADAreboot = False Then

                    InputValue = Asc(myBuffer(8)) * 1
                    InputValue = InputValue * 256
                    InputValue = InputValue + Asc(myBuffer(7))
                    CounterRef = Asc(myBuffer(9))
                    InputValue = (CounterRef * 65535) + InputValue

                    InputValue2 = Asc(myBuffer(26)) * 1
                    InputValue2 = InputValue2 * 256
                    InputValue2 = InputValue2 + Asc(myBuffer(25))
                    CounterRef = Asc(myBuffer(27))
                    InputValue2 = (CounterRef * 65535) + InputValue2
                End If

                PLCShift = Asc(myBuffer(14))
                SCADAShift = Asc(myBuffer(15))
                PLCProduct = Asc(myBuffer(10))

                ' Skipping one read keeps the product set by the user from being overwritten by a
                ' packet sent before the machine updated.
                If ProductSetByUser = True Then
                    'This check just sets SCADA to catch up with the machine
                    'After the ProductChanged was called, on SCADA, but before the machine
                    'Updates...

                    ProductSetByUser = False
                Else
                    SCADAProduct = Asc(myBuffer(11))
                End If

                PLCStoppageCategory = Asc(myBuffer(12))
                SCADAStoppageCategory = Asc(myBuffer(13))
                PLCStoppage = Asc(myBuffer(16))
                SCADAStoppage = Asc(myBuffer(17))
                EnteredON = Asc(myBuffer(18))
                cnt = Asc(myBuffer(19))

                If Asc(myBuffer(19)) = 1 Then
                    ThisCommand = "*"
                End If

                'this is the number of times we have a stoppage since the last
                'time we turned it OFF....

                If SCADAreboot Then
                    NumberOfRealStoppages = Asc(myBuffer(21))
                End If

                StoppageLED = Asc(myBuffer(22))
                ShiftChangeLED = Asc(myBuffer(23))

                StatusCode = Asc(myBuffer(29))
                txtPLCStatus.Text = ""

                'This routine reads the status byte from the PLC, and displays
                'the applicable text.....

                If (StatusCode And &H1) > 0 Then
                    txtPLCStatus.Text = "Power Up Reset"
                End If

                If (StatusCode And &H2) > 0 Then
                    txtPLCStatus.Text = "Not Used"
                End If

                If (StatusCode And &H4) > 0 Then
                    txtPLCStatus.Text = "Missing Pulse Detected"
                End If

                If (StatusCode And &H8) > 0 Then
                    txtPLCStatus.Text = "Watchdog Time Out"
                End If

                If (StatusCode And &H10) > 0 Then
                    txtPLCStatus.Text = "Scada Reboot Command"
                End If

                NumberOFPacketsRX = Asc(myBuffer(24))

                thisScadaForm.UpdateDebugInfo(Me, "")

                Call TestPLCResponce()

                Call ReadTheCorrectTacho()

                ' read Input and Output or RunTime 

                'must be before PLC IO has been reset

                DetectCorrectStoppage()
                DetectCorrectRun()
                ScreenDump(False)
                ShiftChanges()

            Else

                'The Command "%" is sent in the form frmscada.vb to speed up the "reboot" process.....

                If LinkLoss = True Then
                    LinkLossRecover()
                Else
                    'this routine settles a counter after a reboot by comparing
                    'subsequent reads, while all this is happening the timer 
                    'has all screendumps disabled until a golden read is established

                    If Countvalue = 0 Then
                        SettleCounters()
                        GetScreenDump(True)
                        ThisCommand = ":"
                        NumberOFPacketsRX = Asc(myBuffer(24))
                        SettleTime = False
                    End If

                    If Countvalue = 1 Then
                        SettleTime = False
                    End If

                    Countvalue = Countvalue + 1

                End If
            End If

            ' re initiate buffer values, so that we can see the difference between reads

            For cnt = 0 To 32

                myBuffer(cnt) = Chr(0)

            Next

            ' The LED flips once for each accepted packet.
            If LEDPacketReceivedFromPLC.Image Is ImageRed Then
                LEDPacketReceivedFromPLC.Image = ImageGray
            Else
                LEDPacketReceivedFromPLC.Image = ImageRed
            End If

        End If

        AutoFitFlexGrid()

        Exit Sub

dialerror:
        WriteErrors("DoMachine", Err())
        Err.Clear()
        Resume Next

    End Sub

    Public Sub SettleCounters()

        TachoOldValue = TachoNewValue
        InputOldValue = InputValue
        InputOldValue2 = InputValue2

    End Sub

    Public Function ShiftChanges() As Boolean

        On Error GoTo diaerror

        Dim ThisMinsSinceStartOfShift As Int32
        Dim ShiftDuration As Int32
        Dim EnteredTime As Date
        Dim ShiftStartDT As Date
        Dim ThisDT As Date
        Dim Period_Shift As Int32
        Dim AllShiftRows As DataTable
        Dim AllShiftRow As DataRow
        Dim ThisShiftPeriod As Period
        Dim SQL As String
        Dim MyDA As SqlDataAdapter
        Dim ChangingShift As Boolean 'This property is set when we are changing the shift.

        ' This returns True only when a shift change was carried out on this call.
        ShiftToChange = False
        ShiftChanges = False

        'Add some dual parameters.....
        If Stop_Run(1) = "" Then
            Stop_Run(1) = Now
        End If

        If Stop_Run(0) = "" Then
            Stop_Run(0) = Now
        End If

        ShiftStartDT = myCurrentDate
        ThisDT = Now
        Period_Shift = ShiftTime
        ' ShiftTime is 1-based here. A value of 0 would index -1 and jump to the handler.
        EnteredTime = Format(ShiftStartDT, thislocalDateFormat) & " " & MachinePeriods.Item(Period_Shift - 1).ShiftStart.ToShortTimeString

        'Check if the recorded shift start dataTime is the next day

        ThisMinsSinceStartOfShift = DateDiff("n", EnteredTime, ThisDT)

        ' When a full day or more has passed since the computed start, the start moves forward one
        ' day before the minutes are measured again.
        If ThisMinsSinceStartOfShift >= 1440 And MachinePeriods.Item(Period_Shift - 1).ShiftStart.ToShortTimeString >= #1/1/2006 12:00:00 AM#.ToShortTimeString Then

            EnteredTime = DateAdd("d", 1, EnteredTime)

        End If

        ThisMinsSinceStartOfShift = DateDiff("n", EnteredTime, ThisDT)

        If ThisMinsSinceStartOfShift < 0 Then
            'Changing to the next shift DUE To TIME
            'Need to ensure that you are running a shift to change away From....that is it's not in 
            'The past, becaise the input data to SCADA is late....
            If MachinePeriods.Item(Period_Shift - 1).ShiftDurationMinutes + ThisMinsSinceStartOfShift < 0 Then
                'Das ist nich ein Shift change
            Else

                'Change on clock only  If


                ShiftToChange = True
            End If
        Else

            ' This is the number of minutes left in the shift. For example, 480 minutes minus 480
            ' elapsed gives 0, which triggers the change.
            ShiftDuration = MachinePeriods.Item(Period_Shift - 1).ShiftDurationMinutes - ThisMinsSinceStartOfShift

            If ShiftDuration <= 0 Then

                ShiftToChange = True

            End If

        End If


        If ShiftToChange = True Then

            'We are changing the Shift.....save the current shift....
            'Need to save the rest of the shift....

            If Stoppage = True Or LinkLoss = True Then

                ' An open stoppage or link loss is closed at the end of the old shift, so no
                ' minutes spill into the next shift.
                StartOFRunTime = CurrentPeriod.ShiftEnd
                RecalcDate = StartOFRunTime

                SaveStoppages(False, Period_Shift, False)

                If Stoppage = True Then
                    StoppageInProgress = True
                End If

                If LinkLoss = True Then
                    CurrentPeriod.SCADADownMinutes = CalcScadaLostMinutes(CurrentPeriod.RealtimeUpdateID)
                End If

            End If

            ScreenDump(True)

            ' After the last shift of the day ShiftTime goes to 0, and the increment below makes
            ' it 1. So the next day always starts at shift 1.
            If NumberOfShifts = Period_Shift Then

                myCurrentDate = Now.Date

                'Reset the data to shift 1 if we are entering a new day...
                'Need to save the rest of the 24 hr min Screen dump
                ShiftTime = 0
                ChangingShift = True

            End If


            'This routine clears the last shift time in the Database, so that the 
            'next shift time can be added...

            SQL = "Select top " & NumberOfShifts + 1 & " * from RealTimeUpdate_" & MachineName & " "
            SQL = SQL & "Order by RealTimeUpdateID Desc"

            MyDA = New SqlDataAdapter

            AllShiftRows = GetTable("RealTimeUpdate_" & MachineName, MyDA, conCore, SQL, True)

            For Each AllShiftRow In AllShiftRows.Rows

                AllShiftRow("ClockworksRec") = False

                ' The row is picked using ShiftTime before it is advanced: 0 on a day change,
                ' otherwise the shift being left.
                If AllShiftRow("ShiftPOS") = ShiftTime Then
                    'The shift time to delete has been found.....
                    AllShiftRow("ClockworksRec") = True

                End If

                ' Update runs inside the loop, so each pass writes all pending row changes of the
                ' table.
                MyDA.Update(AllShiftRows)

            Next

            ShiftTime = ShiftTime + 1
            Shift = Format(myCurrentDate, thislocalDateFormat) & " " & MachinePeriods.Item(ShiftTime - 1).ShiftStart.ToShortTimeString
            LastStoppageRunTime = 0
            Stop_Run(0) = Format(myCurrentDate, thislocalDateFormat) & " " & MachinePeriods.Item(ShiftTime - 1).ShiftStart.ToShortTimeString
            Stop_Run(1) = Stop_Run(0)

            StartOfStoppageTime = Stop_Run(0)
            StartOFRunTime = Stop_Run(1)
            StartOfLinkLoss = Stop_Run(1)
            RecalcDate = Stop_Run(1)

            ' On a same-day change, an ongoing stoppage or link loss restarts at the new period's
            ' ShiftStart. On a new day this save happens further down, after the grid is cleared
            ' and the active period is set.
            If ChangingShift = False Then

                If Stoppage = True Or LinkLoss = True Then

                    For Each ThisShiftPeriod In MachinePeriods

                        If ThisShiftPeriod.ShiftStart.ToShortTimeString = MachinePeriods.Item(ShiftTime - 1).ShiftStart.ToShortTimeString And ThisShiftPeriod.PeriodName <> "Total" Then

                            EnteredTime = ThisShiftPeriod.ShiftStart

                            Exit For

                        End If

                    Next

                    'Change The StartOfStoppageTime to the new shift start
                    Shift = EnteredTime
                    Stop_Run(0) = Shift
                    Stop_Run(1) = Stop_Run(0)

                    StartOfStoppageTime = Stop_Run(0)
                    StartOFRunTime = Stop_Run(1)
                    StartOfLinkLoss = Stop_Run(1)
                    RecalcDate = Stop_Run(1)

                    SaveStoppages(True, ShiftTime, True)

                End If

            End If

            If StoppageInProgress = True Then

                StoppageInProgress = False

            End If

            ' The counters are zeroed so that the new shift counts from zero.
            TachoOldValue = 0

            TachoNewValue = 0
            InputOldValue = 0

            InputValue = 0
            InputOldValue2 = 0

            InputValue2 = 0
            ' LinkLossActivate clears this flag again.
            ShiftChangeActive = True
            ProductStart = Shift

            If ChangingShift = True Then
                'if a new day then Clear the Grid back to zero

                ClearGrid(myCurrentDate)

                MachinePeriods.setActivePeriod()

                ScreenDump(False)

                If Stoppage = True Or LinkLoss = True Then
                    SaveStoppages(True, ShiftTime, True)
                End If

                setProduct(CurrentProduct, SCADAProduct)

                ChangingShift = False
            End If

            MachinePeriods.setActivePeriod()

        End If

        ShiftChanges = ShiftToChange

        Exit Function

diaerror:
        WriteErrors("ShiftChanges", Err())
        Err.Clear()
        Resume Next

    End Function

End Class
