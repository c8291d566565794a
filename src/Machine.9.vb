' Reacts to the operator's Enter signal from the PLC. It reconciles the machine's selected
' product, shift, stoppage category and stoppage with the newest rows of the machine's LoggedData
' table, then sets ResetEnterBit, ThisCommand and the LED flags that go back to the PLC.
' TestPLCResponce first restores those selections once after a SCADA reboot. It then handles a
' product changeover, relabels or splits an open stoppage, or acknowledges a shift change.
' ChangePLCCounter packs counter values into three-character arrays for the PLC, and the two Build
' functions generate UPDATE and INSERT commands from a DataTable's columns.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Partial Public Class Machine


    ''' <summary>
    ''' Returns nothing. It reads the shared flags (EnteredON, LockTheStoppage, ShiftChangeLED,
    ''' StoppageLED) and the PLC and SCADA switch positions, and leaves its result in ResetEnterBit,
    ''' ThisCommand, the LED flags and the edited logged rows.
    ''' </summary>
    Public Sub TestPLCResponce()
        ' Stays False unless an open stoppage is split into a new one. It then makes the command
        ' "+" instead of "*".
        Dim vShiftsCounter As Boolean
        ' The same adapter is passed to every GetTable call and then used for Update, so edits go
        ' back through whatever the latest read left in it.
        Dim myAdapter As New SqlClient.SqlDataAdapter
        Dim StoppageData As New DataTable
        ' Any runtime error is logged by Err_Handler, and execution then goes to Exit_Handler,
        ' which releases the table and adapter and returns. A failed read therefore also skips the
        ' LED, command and shift steps further down.
        On Error GoTo Err_Handler
        Dim MySQL As String
        Dim vProduct As Product
        Dim vShift As Shift
        Dim vStoppage As Stoppage
        Dim vStoppageCategory As StoppageCategory
        ' SCADARecover is set before anything else, so this restore block runs once per reboot.
        ' Products, categories and stoppages are matched on their SCADA positions, shifts on
        ' PLCShift. Each match is copied into both the PLC and the SCADA field so the two agree.
        If SCADAreboot And Not SCADARecover Then
            SCADARecover = True
            For Each vProduct In MachineProducts
                If vProduct.SwitchPosition = SCADAProduct Then
                    PLCProduct = vProduct.SwitchPosition
                    SCADAProduct = vProduct.SwitchPosition
                    CurrentProduct = vProduct
                    ' Resends the period's input quantities and the output quantity with command
                    ' "#". It is called for every product that matches, because this loop has no
                    ' Exit For.
                    ChangePLCCounter(CurrentPeriod.InputQuantity, CurrentPeriod.InputQuantity2, getActiveProductValue(), "#")
                End If
            Next

            For Each vShift In MachineShifts
                If vShift.SwitchPosition = PLCShift Then
                    CurrentPeriod.ShiftNameID = vShift.ShiftNameID
                    PLCShift = vShift.SwitchPosition
                    SCADAShift = vShift.SwitchPosition
                    CurrentShift = vShift
                End If
            Next
            ' Stoppages are searched only inside the matched category, and both loops stop at the
            ' first match.
            For Each vStoppageCategory In MachineStoppageCategories
                If vStoppageCategory.SwitchPosition = SCADAStoppageCategory Then
                    PLCStoppageCategory = vStoppageCategory.SwitchPosition
                    SCADAStoppageCategory = vStoppageCategory.SwitchPosition
                    For Each vStoppage In vStoppageCategory.MachineStoppages
                        If vStoppage.SwitchPosition = SCADAStoppage Then
                            PLCStoppage = vStoppage.SwitchPosition
                            SCADAStoppage = vStoppage.SwitchPosition
                            Exit For
                        End If
                    Next
                    Exit For
                End If
            Next
        End If
        If EnteredON Then
            ResetEnterBit = False
            ' Full handling needs the stoppage unlocked and no shift change pending. Otherwise
            ' control goes to the StoppageLED branch and the shift-change block below.
            If LockTheStoppage = False And ShiftChangeLED = False Then

                ' UCase on both sides makes the name test case-insensitive, so "CONFIGURATION
                ' CHANGES" also matches. The changeover path also needs the selected stoppage to
                ' be flagged as a product changeover.
                If UCase(CurrentPLCStoppageCategory.StoppageCategoryName) = UCase("Configuration Changes") And _
CurrentPLCStoppage.IsProductChangeOver Then
                    ' A changeover happens only when the PLC product differs from the SCADA
                    ' product. If they are equal, the press is only acknowledged.
                    If Not (PLCProduct = SCADAProduct) Then

                        ' Working on the Current Product Change Over Category and Timer
                        ResetEnterBit = True
                        ' The tacho and input readings are zeroed so counting restarts from zero
                        ' for the new product. The PLC counters are then zeroed as well with
                        ' command "@".
                        TachoOldValue = 0
                        TachoNewValue = 0
                        InputOldValue = 0
                        InputValue = 0
                        InputOldValue2 = 0
                        InputValue2 = 0
                        LEDStoppagePLC = True
                        'Change Tachos to 0 on the PLC
                        ChangePLCCounter(0, 0, 0, "@")

                        ' The first product at PLCProduct becomes current. If none matches,
                        ' CurrentProduct and GroupItemID keep their previous values, and that
                        ' GroupItemID is written to the logged row.
                        For Each vProduct In MachineProducts
                            If vProduct.SwitchPosition = PLCProduct Then
                                CurrentProduct = vProduct
                                GroupItemID = vProduct.GroupItemID
                                Exit For
                            End If
                        Next
                        ' TOP 1 ordered by LoggedID descending reads only the newest logged row.
                        ' An empty table skips every row edit below.
                        MySQL = "Select top 1 * from " & "LoggedData_" & MachineName & " Order by LoggedID Desc"
                        StoppageData = GetTable("LoggedData_" & MachineName, myAdapter, conCore, MySQL, True)

                        ' There are three outcomes for the newest row. If it is open with the
                        ' default category, it is relabelled in place. If it is open with any
                        ' other category, the stoppage is split and the new row is labelled. If it
                        ' is closed, nothing is changed.
                        If StoppageData.Rows.Count > 0 Then
                            'If the last record is an open record the stoppage is still ongoing
                            If StoppageData.Rows(0)("StoppageStatus") = True And _
                                StoppageData.Rows(0)("CategoryID") = _
                                MachineStoppageCategories.DefaultStoppageCategory.StoppageCategoryID Then
                                ' The new product's start time is the TimeLog of the open
                                ' stoppage, not the time of the key press.
                                ProductStart = StoppageData.Rows(0)("TimeLog")
                                ' The category is always replaced when a match is found. The delay
                                ' ID is replaced only while it still holds the default stoppage,
                                ' so a delay chosen earlier is kept.
                                For Each vStoppageCategory In MachineStoppageCategories
                                    If vStoppageCategory.SwitchPosition = PLCStoppageCategory Then
                                        StoppageData.Rows(0)("CategoryID") = vStoppageCategory.StoppageCategoryID
                                        'if the stoppage is unknown, change the delay ID as well
                                        If StoppageData.Rows(0)("GroupDelayID") = _
                                            MachineStoppageCategories.DefaultStoppage.StoppageID Then
                                            For Each vStoppage In vStoppageCategory.MachineStoppages
                                                If vStoppage.SwitchPosition = PLCStoppage Then
                                                    StoppageData.Rows(0)("GroupDelayID") = vStoppage.StoppageID
                                                    Exit For
                                                End If
                                            Next
                                            Exit For
                                        End If
                                    End If
                                Next
                                StoppageData.Rows(0)("GroupItemID") = GroupItemID
                                ' Update writes the edited row back before SaveClockWorksStoppage
                                ' is given its LoggedID.
                                myAdapter.Update(StoppageData)
                                SaveClockWorksStoppage(StoppageData.Rows(0)("LoggedID"))

                            ElseIf StoppageData.Rows(0)("StoppageStatus") = True Then
                                'stopped due to a product change over

                                'If it is an open stoppage that has not been updated with the correct data
                                'used to work out the downtime
                                Stop_Run(0) = Now
                                ' SaveStoppages is called with False and then True, each after
                                ' stamping Now into Stop_Run and the matching start field. The
                                ' newest row is then re-read, so the row edited next is whatever
                                ' these two calls leave last.
                                StartOFRunTime = Stop_Run(0)
                                SaveStoppages(False, 0, False)

                                Stop_Run(1) = Now
                                StartOfStoppageTime = Stop_Run(1)
                                SaveStoppages(True, 0, False)

                                ' The stoppage count of the current period goes up by one for the
                                ' split.
                                CurrentPeriod.Stoppages += 1
                                For Each vProduct In MachineProducts
                                    If vProduct.SwitchPosition = PLCProduct Then
                                        CurrentProduct = vProduct
                                        GroupItemID = vProduct.GroupItemID
                                        Exit For
                                    End If
                                Next
                                MySQL = "Select top 1 * from " & "LoggedData_" & MachineName & "  Order by LoggedID Desc"
                                StoppageData = GetTable("LoggedData_" & MachineName, myAdapter, conCore, MySQL, True)

                                If StoppageData.Rows.Count > 0 Then
                                    'If the last record is an open record the stoppage is still ongoing
                                    If StoppageData.Rows(0)("StoppageStatus") = True Then
                                        ProductStart = StoppageData.Rows(0)("TimeLog")

                                        ' Category and delay are reset to the defaults before the
                                        ' search. A PLC position with no match therefore leaves
                                        ' default IDs rather than values copied from the previous
                                        ' stoppage.
                                        StoppageData.Rows(0)("CategoryID") = _
                                            MachineStoppageCategories.DefaultStoppageCategory.StoppageCategoryID
                                        For Each vStoppageCategory In MachineStoppageCategories
                                            If vStoppageCategory.SwitchPosition = PLCStoppageCategory Then
                                                StoppageData.Rows(0)("CategoryID") = vStoppageCategory.StoppageCategoryID
                                                'if the stoppage is unknown, change the delay ID as well
                                                StoppageData.Rows(0)("GroupDelayID") = _
                                            MachineStoppageCategories.DefaultStoppage.StoppageID
                                                For Each vStoppage In vStoppageCategory.MachineStoppages
                                                    If vStoppage.SwitchPosition = PLCStoppage Then
                                                        StoppageData.Rows(0)("GroupDelayID") = vStoppage.StoppageID
                                                        Exit For
                                                    End If
                                                Next
                                                Exit For
                                            End If
                                        Next
                                        StoppageData.Rows(0)("GroupItemID") = GroupItemID
                                        myAdapter.Update(StoppageData)
                                        SaveClockWorksStoppage(StoppageData.Rows(0)("LoggedID"))
                                    End If
                                End If
                            End If
                        End If
                    ElseIf PLCProduct = SCADAProduct Then
                        ' With the product unchanged, no row is touched. Only the Enter press is
                        ' acknowledged.
                        ResetEnterBit = True
                    End If
                Else
                    ' Every category other than a product changeover uses this path. Unlike the
                    ' changeover path, it never writes GroupItemID.
                    ResetEnterBit = True
                    'Writing stoppage info.
                    MySQL = "Select top 1 * from " & "LoggedData_" & MachineName & "  Order by LoggedID Desc"
                    StoppageData = GetTable("LoggedData_" & MachineName, myAdapter, conCore, MySQL, True)

                    If StoppageData.Rows.Count > 0 Then
                        'If the last record is an open record the stoppage is still ongoing
                        If StoppageData.Rows(0)("StoppageStatus") = True And _
                            StoppageData.Rows(0)("CategoryID") = MachineStoppageCategories.DefaultStoppageCategory.StoppageCategoryID Then
                            ' An open row with the default category gets the PLC category, and
                            ' gets the PLC stoppage only while its delay is still the default.
                            StoppageData.Rows(0)("CategoryID") = MachineStoppageCategories.DefaultStoppageCategory.StoppageCategoryID
                            For Each vStoppageCategory In MachineStoppageCategories
                                If vStoppageCategory.SwitchPosition = PLCStoppageCategory Then
                                    StoppageData.Rows(0)("CategoryID") = vStoppageCategory.StoppageCategoryID
                                    'if the stoppage is unknown, change the delay ID as well
                                    If StoppageData.Rows(0)("GroupDelayID") = _
                                        MachineStoppageCategories.DefaultStoppage.StoppageID Then
                                        For Each vStoppage In vStoppageCategory.MachineStoppages
                                            If vStoppage.SwitchPosition = PLCStoppage Then
                                                StoppageData.Rows(0)("GroupDelayID") = vStoppage.StoppageID
                                                Exit For
                                            End If
                                        Next
                                    End If
                                    Exit For
                                End If
                            Next
                            myAdapter.Update(StoppageData)
                            SaveClockWorksStoppage(StoppageData.Rows(0)("LoggedID"))

                        ElseIf StoppageData.Rows(0)("StoppageStatus") = True Then
                            ' The stoppage is split only if the PLC category or stoppage differs
                            ' from SCADA. For example, with both categories at 3 and stoppages 5
                            ' against 4, it splits. If both pairs are equal, nothing is written
                            ' and "*" is still sent.
                            If Not (PLCStoppageCategory = SCADAStoppageCategory And PLCStoppage = SCADAStoppage) Then

                                'If it is an open stoppage that has not been updated with the correct data
                                'used to work out the downtime
                                Stop_Run(1) = Now
                                StartOFRunTime = Stop_Run(1)
                                SaveStoppages(False, 0, False)

                                Stop_Run(0) = Now
                                StartOfStoppageTime = Stop_Run(0)
                                SaveStoppages(True, 0, False)

                                ' LastStoppageRunTime takes the period's StoppageMinutes after the
                                ' two SaveStoppages calls.
                                LastStoppageRunTime = CurrentPeriod.StoppageMinutes
                                CurrentPeriod.Stoppages += 1

                                MySQL = "Select top 1 * from " & "LoggedData_" & MachineName & "  Order by LoggedID Desc"
                                StoppageData = GetTable("LoggedData_" & MachineName, myAdapter, conCore, MySQL, True)

                                If StoppageData.Rows.Count > 0 Then
                                    If StoppageData.Rows(0)("StoppageStatus") = True Then

                                        StoppageData.Rows(0)("CategoryID") = MachineStoppageCategories.DefaultStoppageCategory.StoppageCategoryID
                                        For Each vStoppageCategory In MachineStoppageCategories
                                            If vStoppageCategory.SwitchPosition = PLCStoppageCategory Then
                                                ' SCADA positions are updated only when a match is
                                                ' found. A later press with the same selection then
                                                ' fails the test above and does not split again.
                                                SCADAStoppageCategory = PLCStoppageCategory
                                                StoppageData.Rows(0)("CategoryID") = vStoppageCategory.StoppageCategoryID
                                                'if the stoppage is unknown, change the delay ID as well
                                                StoppageData.Rows(0)("GroupDelayID") = _
                                        MachineStoppageCategories.DefaultStoppage.StoppageID
                                                For Each vStoppage In vStoppageCategory.MachineStoppages
                                                    If vStoppage.SwitchPosition = PLCStoppage Then
                                                        SCADAStoppage = PLCStoppage
                                                        StoppageData.Rows(0)("GroupDelayID") = vStoppage.StoppageID
                                                        Exit For
                                                    End If
                                                Next
                                                Exit For
                                            End If
                                        Next
                                        myAdapter.Update(StoppageData)
                                        SaveClockWorksStoppage(StoppageData.Rows(0)("LoggedID"))

                                    End If

                                End If
                                vShiftsCounter = True
                            End If
                        Else
                            ' If the newest row is closed, the two newest rows are read: Rows(0)
                            ' is the newest and Rows(1) the one before it. With fewer than two
                            ' rows nothing happens.
                            MySQL = "Select top 2 * from " & "LoggedData_" & MachineName & "  Order by LoggedID desc"
                            StoppageData = GetTable("LoggedData_" & MachineName, myAdapter, conCore, MySQL, True)
                            If StoppageData.Rows.Count = 2 Then
                                'If it is an open stoppage that has not been updated with the correct data
                                'used to work out the downtime
                                If StoppageData.Rows(1)("StoppageStatus") = True Then
                                    ' When the earlier row is an open stoppage, both rows get the
                                    ' same category and delay, with the defaults kept wherever the
                                    ' PLC position has no match.
                                    StoppageData.Rows(1)("CategoryID") = MachineStoppageCategories.DefaultStoppageCategory.StoppageCategoryID
                                    StoppageData.Rows(0)("CategoryID") = MachineStoppageCategories.DefaultStoppageCategory.StoppageCategoryID
                                    For Each vStoppageCategory In MachineStoppageCategories
                                        If vStoppageCategory.SwitchPosition = PLCStoppageCategory Then
                                            StoppageData.Rows(1)("CategoryID") = vStoppageCategory.StoppageCategoryID
                                            StoppageData.Rows(0)("CategoryID") = vStoppageCategory.StoppageCategoryID
                                            'if the stoppage is unknown, change the delay ID as well
                                            StoppageData.Rows(1)("GroupDelayID") = _
                                    MachineStoppageCategories.DefaultStoppage.StoppageID
                                            StoppageData.Rows(0)("GroupDelayID") = _
                                    MachineStoppageCategories.DefaultStoppage.StoppageID
                                            For Each vStoppage In vStoppageCategory.MachineStoppages
                                                If vStoppage.SwitchPosition = PLCStoppage Then
                                                    StoppageData.Rows(1)("GroupDelayID") = vStoppage.StoppageID
                                                    StoppageData.Rows(0)("GroupDelayID") = vStoppage.StoppageID
                                                    Exit For
                                                End If
                                            Next
                                            Exit For
                                        End If
                                    Next

                                    myAdapter.Update(StoppageData)
                                    ' Both LoggedIDs are passed on, newest first, after a single
                                    ' Update covers both rows.
                                    SaveClockWorksStoppage(StoppageData.Rows(0)("LoggedID"))
                                    SaveClockWorksStoppage(StoppageData.Rows(1)("LoggedID"))
                                End If
                            End If
                        End If

                        ' LEDStoppagePLC is set either way. Only the command differs: "+" after a
                        ' split, "*" otherwise.
                        If vShiftsCounter Then
                            LEDStoppagePLC = True
                            ThisCommand = "+"

                        Else
                            LEDStoppagePLC = True
                            ThisCommand = "*"
                        End If
                    End If
                End If
            ElseIf StoppageLED Then
                ' This branch is reached when the stoppage is locked or a shift change is pending
                ' while StoppageLED is on. "-" is sent only in the locked case.
                If Not ShiftChangeLED Then
                    ThisCommand = "-"
                End If
            End If
            ' Runs after the branches above whenever a shift change is pending. The loop has no
            ' Exit For, so the last shift at PLCShift wins. LEDs are cleared only when no stoppage
            ' is active.
            If ShiftChangeLED Then
                ResetEnterBit = True
                LEDShiftChangePLC = True
                ShiftChangeActive = False
                For Each vShift In MachineShifts
                    If PLCShift = vShift.SwitchPosition Then
                        CurrentPeriod.ShiftNameID = vShift.ShiftNameID
                        CurrentShift = vShift
                        SCADAShift = vShift.SwitchPosition
                    End If


                Next
                If Not Stoppage Then
                    ClearLeds()
                End If
            End If
        Else
            ' ResetEnterBit is cleared whenever Enter is not set.
            ResetEnterBit = False
        End If
Exit_Handler:
        ' Errors are ignored during cleanup so a failing Dispose cannot jump back into
        ' Err_Handler.
        On Error Resume Next
        If Not StoppageData Is Nothing Then
            StoppageData.Dispose()
        End If
        If Not myAdapter Is Nothing Then
            myAdapter.Dispose()
        End If
        Exit Sub
Err_Handler:
        ' The error is logged under this method's name. Err.Clear and Resume then send control to
        ' Exit_Handler for cleanup.
        WriteErrors("Machine.TestPLCResponce", Err)
        Err.Clear()
        Resume Exit_Handler

    End Sub

    ''' <summary>
    ''' Splits each value into three characters: a high part from value \ 65535, a middle part from
    ''' the rest \ 256, and a low part from what remains. CounterValue fills ShiftQuantity, and the
    ''' two inputs fill ShiftInQuantity and ShiftInQuantity2. ThisCommand is set before any split,
    ''' so it stays set even if a later step throws.
    ''' </summary>
    Public Sub ChangePLCCounter(ByVal InCounterValue As Long, ByVal InCounterValue2 As Long, ByVal CounterValue As Long, ByVal myCommand As String)
        Dim Counter As System.Int64
        Try
            If Not IsNumeric(CounterValue) Then Exit Sub
            ThisCommand = myCommand
            ' Example: 70000 gives 70000 \ 65535 = 1, then (70000 - 65535) \ 256 = 4465 \ 256 =
            ' 17, then 4465 - 4352 = 113, so the characters are 1, 17, 113. A value of 300 gives
            ' 0, 1, 44.
            Counter = Int(CounterValue) \ 65535
            Me.ShiftQuantity(0) = Chr(Counter)
            Dim Remainder As System.Int64
            Dim tempp As System.Int64 = (Int(CounterValue) - Counter * 65535) \ 256
            Me.ShiftQuantity(1) = Chr(tempp)
            Remainder = Int(CounterValue) - (Counter * 65535 + tempp * 256)
            Me.ShiftQuantity(2) = Chr(Remainder)

            ' This uses the same three-part split as above, here for the first input counter.
            Counter = Int(InCounterValue) \ 65535
            Me.ShiftInQuantity(0) = Chr(Counter)
            tempp = (Int(InCounterValue) - Counter * 65535) \ 256
            Me.ShiftInQuantity(1) = Chr(tempp)
            Remainder = Int(InCounterValue) - (Counter * 65535 + tempp * 256)
            Me.ShiftInQuantity(2) = Chr(Remainder)

            ' This uses the same split for the second input counter.
            Counter = Int(InCounterValue2) \ 65535
            Me.ShiftInQuantity2(0) = Chr(Counter)
            tempp = (Int(InCounterValue2) - Counter * 65535) \ 256
            Me.ShiftInQuantity2(1) = Chr(tempp)
            Remainder = Int(InCounterValue2) - (Counter * 65535 + tempp * 256)
            Me.ShiftInQuantity2(2) = Chr(Remainder)

        Catch ex As Exception
            ' Any exception is shown in a message box rather than logged. Array slots filled
            ' before the failure keep their new characters.
            startMsgBox(ex.Message, ex.Source.ToString & " - " & "ChangePLCCounter", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the current period's output quantity as an Integer. On an exception it shows the
    ''' message and ends without a Return, so the caller gets 0.
    ''' </summary>
    Private Function getActiveProductValue() As Integer
        Try
            Return CurrentPeriod.OutQuantity
        Catch ex As Exception
            startMsgBox(ex.Message, ex.Source.ToString & " - " & "getActiveProductValue", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Function BuildUpdateCommand(ByRef Data As DataTable) As SqlClient.SqlCommand
        BuildUpdateCommand = New SqlClient.SqlCommand
        BuildUpdateCommand.Connection = conCore

        Dim SQL1 As String = ""
        Dim SQL2 As String = ""
        Dim datCol As DataColumn
        For Each datCol In Data.Columns
            If datCol.AutoIncrement Then
                SQL2 = datCol.ColumnName & " = @" & datCol.ColumnName
            Else
                If SQL1 <> "" Then
                    SQL1 &= ", "
                End If
                SQL1 &= datCol.ColumnName & " = @" & datCol.ColumnName
            End If
            ' Each column, the key included, gets a parameter named after it, with SourceColumn
            ' set so a data adapter can fill the value from the row being updated.
            Dim Parm As New SqlClient.SqlParameter
            Parm.ParameterName = "@" & datCol.ColumnName
            Parm.SourceColumn = datCol.ColumnName
            BuildUpdateCommand.Parameters.Add(Parm)
        Next
        Dim SQL As String
        SQL = "UPDATE " & Data.TableName & " SET " & SQL1 & " WHERE " & SQL2
        BuildUpdateCommand.CommandText = SQL
    End Function

    Private Function BuildInsertCommand(ByVal connection As SqlConnection, ByRef Data As DataTable) As SqlClient.SqlCommand
        BuildInsertCommand = New SqlClient.SqlCommand
        BuildInsertCommand.Connection = connection

        Dim SQL1 As String = ""
        Dim SQL2 As String = ""
        Dim SQL3 As String = ""
        Dim datCol As DataColumn
        Dim cnt As Integer
        cnt = 0
        For Each datCol In Data.Columns
            ' cnt counts every column, including skipped ones, so parameter names follow column
            ' position and can have gaps. For columns ID (auto-increment), Name, Calc (read-only)
            ' and Qty, the parameters are @P2 and @P4.
            cnt = cnt + 1
            If datCol.AutoIncrement Then

                ' SCOPE_IDENTITY returns the identity created by this INSERT in the same scope,
                ' aliased to the key column's name.
                SQL3 = "SELECT SCOPE_IDENTITY() AS [" & datCol.ColumnName & "]"

            ElseIf datCol.ReadOnly Then
                ' Read-only columns are left out of the column list, the value list and the
                ' parameters. The Debug.Print call only writes an empty line to debug output.
                Debug.Print("")
            Else
                If SQL1 <> "" Then
                    SQL1 &= ", "
                End If
                SQL1 &= "[" & datCol.ColumnName & "]"
                If SQL2 <> "" Then
                    SQL2 &= ", "
                End If
                ' Each value placeholder matches the parameter created just below it, so the
                ' column list and the value list stay in the same order.
                SQL2 &= "@P" & cnt
                Dim Parm As New SqlClient.SqlParameter
                Parm.ParameterName = "@P" & cnt
                Parm.SourceColumn = datCol.ColumnName
                BuildInsertCommand.Parameters.Add(Parm)
            End If
        Next
        Dim SQL As String
        ' Table and column names are wrapped in square brackets, so names containing spaces or
        ' reserved words still form valid SQL Server syntax.
        SQL = "INSERT INTO [" & Data.TableName & "] (" & SQL1 & ") VALUES(" & SQL2 & ")"
        If SQL3 <> "" Then
            SQL &= "; " & SQL3
        End If
        BuildInsertCommand.CommandText = SQL
    End Function

End Class
