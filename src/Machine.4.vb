' Records the start or end of a machine stoppage as a new row in the machine's LoggedData table,
' and reads the two newest rows to decide whether a row is needed at all. A start is written only
' when the newest row is not already an open stoppage. An end is written only when it is, and the
' end links back to its start through JoinInt. The row's time comes from the shift table when a
' shift position is given, and otherwise from the tracked stoppage or link-loss start. After
' saving, the row is passed to SaveClockWorksStoppage, and on an end the current period's stoppage
' totals are recalculated.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class Machine

    Public Sub SaveStoppages(ByVal StartOrEnd As Boolean, ByVal ShiftPOS As Integer, Optional ByVal StopOnShiftChange As Boolean = False)
        'Save a stoppage start or end in the relevant file

        Dim DataAdapter As New System.Data.SqlClient.SqlDataAdapter
        ' Errors are logged by WriteErrors and the save ends there, so no later step (the row, the
        ' ClockWorks copy, the period totals) runs after a load or update that failed.
        On Error GoTo ErrHandle

        Dim ShiftCount As Integer
        Dim JoinID As Long
        Dim ReasonID As String
        Dim GroupDelayID As Integer
        Dim UpdateDate As Date
        Dim JoinUpdateDate As Date
        Dim SQLString As String

        ' Only the two newest rows are read. Row 0 decides whether a start or end is due, and the
        ' older row supplies the reason when a stoppage follows a shift change.
        SQLString = "Select top 2 * from LoggedData_" & MachineName & " Order by LoggedID Desc"

        Dim DataTable As DataTable = GetTable("LoggedData_" & MachineName, DataAdapter, conCore, SQLString, True)

        Dim CurrentReading As System.Data.DataRow

        If Not StartOrEnd Then 'When saving the end of a stoppage
            ' An empty table has no open stoppage to close, so nothing is written.
            If DataTable.Rows.Count = 0 Then Exit Sub
            'Check that the last reading was a stoppage and if so save the end
            CurrentReading = DataTable.Rows(0)
            If CurrentReading("StoppageStatus") = True Then
                'Checks that there is a Start of stoppage to be saved

                JoinID = CLng(CurrentReading("LoggedID")) 'return ID of start record

                ' The start's reason and delay group are copied onto the end row so both halves of
                ' the stoppage share one category.
                ReasonID = CurrentReading("CategoryID")
                GroupDelayID = CInt(CurrentReading("GroupDelayID"))

                JoinUpdateDate = CDate(CurrentReading("Timelog"))

                ' When the open start is later than StartOFRunTime, the start row is pulled back
                ' to StartOFRunTime and saved at once. StartOFRunTime then takes the start's old
                ' time, which the end row uses below.
                If CurrentReading("Timelog") > StartOFRunTime Then
                    CurrentReading("Timelog") = StartOFRunTime
                    DataAdapter.Update(DataTable)
                    StartOFRunTime = JoinUpdateDate 'Don't use currentperiod so that this will trickle down to next shift
                End If


                ' The new row stays detached until it is added after the time fields are filled
                ' in.
                CurrentReading = DataTable.NewRow

                CurrentReading("StoppageStatus") = False
                CurrentReading("JoinInt") = JoinID

                UpdateDate = StartOFRunTime

                CurrentReading("CategoryID") = ReasonID
                CurrentReading("GroupDelayID") = GroupDelayID

                setProduct(CurrentProduct, SCADAProduct)
                CurrentReading("GroupItemID") = CurrentProduct.GroupItemID
            Else
                ' The newest row is not an open start, so there is nothing to end and no unmatched
                ' end row is created.
                Exit Sub
            End If

        Else 'When saving the start of a stoppage

            ' With no history, only the status and product are set here. CategoryID and
            ' GroupDelayID stay DBNull and receive the defaults further down.
            If DataTable.Rows.Count = 0 Then
                'Set status of disabled and insert a blank row
                CurrentReading = DataTable.NewRow
                CurrentReading("StoppageStatus") = True
                If LinkLoss Then
                    UpdateDate = StartOfLinkLoss
                Else
                    UpdateDate = StartOfStoppageTime
                    If ShiftPOS > 0 Then
                        ' ShiftPOS is one-based and MachinePeriods is zero-based, so shift 1
                        ' counts into item 0. Link-loss starts are not counted.
                        MachinePeriods.Item(ShiftPOS - 1).Stoppages += 1
                    End If
                End If


                setProduct(CurrentProduct, SCADAProduct)
                CurrentReading("GroupItemID") = CurrentProduct.GroupItemID

            Else
                CurrentReading = DataTable.Rows(0)

                If CurrentReading("StoppageStatus") = False Then
                    'set status to disabled
                    If LinkLoss Then
                        ReasonID = MachineStoppageCategories.UndefinedStoppageCategory.StoppageCategoryID
                        GroupDelayID = MachineStoppageCategories.UndefinedStoppage.StoppageID
                    Else
                        ReasonID = MachineStoppageCategories.DefaultStoppageCategory.StoppageCategoryID
                        GroupDelayID = MachineStoppageCategories.DefaultStoppage.StoppageID
                        If ShiftPOS > 0 Then
                            MachinePeriods.Item(ShiftPOS - 1).Stoppages += 1
                        End If

                    End If

                    'Select stoppage time

                    If LinkLoss Then
                        UpdateDate = StartOfLinkLoss
                    Else
                        UpdateDate = StartOfStoppageTime
                    End If

                    Dim Lasttime As Date = CDate(CurrentReading("Timelog"))

                    ' This stops a new start from being stamped earlier than the previous row. For
                    ' example, a previous end at 10:05 and a stoppage start of 10:02 gives 10:05,
                    ' and StartOfStoppageTime is moved to match.
                    If Lasttime > UpdateDate Then 'The Timelog needs to be updated
                        UpdateDate = Lasttime
                        StartOfStoppageTime = Lasttime
                    End If

                    If StopOnShiftChange Then
                        ' Rows(Count - 1) is the older of the two rows read, or row 0 itself when
                        ' only one exists; its reason carries across the shift change.
                        CurrentReading = DataTable.Rows(DataTable.Rows.Count - 1)

                        ReasonID = CStr(CurrentReading("CategoryID"))
                        GroupDelayID = CInt(CurrentReading("GroupDelayID"))
                    End If

                    CurrentReading = DataTable.NewRow()
                    CurrentReading("StoppageStatus") = True
                    CurrentReading("CategoryID") = ReasonID
                    CurrentReading("GroupDelayID") = GroupDelayID

                    setProduct(CurrentProduct, SCADAProduct)
                    CurrentReading("GroupItemID") = CurrentProduct.GroupItemID
                Else
                    ' The newest row is already an open start, so a second start is not written.
                    Exit Sub
                End If

            End If
        End If

        If ShiftPOS > 0 Then
            If Not StartOrEnd Then 'Final Entry
                ' This loop finds the shift after ShiftPOS and wraps around. With three shifts,
                ' ShiftPOS 2 gives 3 and ShiftPOS 3 gives 1. ShiftCount is then used one-based,
                ' like ShiftPOS.
                For ShiftCount = 1 To NumberOfShifts
                    If ShiftCount = ShiftPOS Then
                        'The Period end time will not be the period start of the next one
                        ShiftCount = ShiftCount + 1
                        If ShiftCount > NumberOfShifts Then
                            ShiftCount = 1
                            Exit For
                        Else
                            Exit For
                        End If
                    End If
                Next

                If RecalcUndefined = False Then
                    ' An end is stamped with the next shift's start time on today's date, or on
                    ' RecalcDate when RecalcUndefined is set. RealtimeUpdateID still comes from
                    ' the shift that is ending.
                    CurrentReading("Timelog") = Format(Now, thislocalDateFormat) & " " & MachinePeriods.Item(ShiftCount - 1).ShiftStart.ToShortTimeString
                Else
                    CurrentReading("Timelog") = Format(RecalcDate, thislocalDateFormat) & " " & MachinePeriods.Item(ShiftCount - 1).ShiftStart.ToShortTimeString
                End If
                CurrentReading("RealtimeUpdateID") = MachinePeriods.Item(ShiftPOS - 1).RealtimeUpdateID
            Else

                If RecalcUndefined = False Then
                    ' A start is stamped with ShiftPOS's own shift start time.
                    CurrentReading("Timelog") = Format(Now, thislocalDateFormat) & " " & MachinePeriods.Item(ShiftPOS - 1).ShiftStart.ToShortTimeString
                Else
                    CurrentReading("Timelog") = Format(RecalcDate, thislocalDateFormat) & " " & MachinePeriods.Item(ShiftPOS - 1).ShiftStart.ToShortTimeString
                End If

                CurrentReading("RealtimeUpdateID") = MachinePeriods.Item(ShiftPOS - 1).RealtimeUpdateID
            End If
        Else
            ' Without a shift position, the time chosen in the branches above is used, and the row
            ' is tied to the current period.
            CurrentReading("Timelog") = DateTimeToSqlString(UpdateDate)
            CurrentReading("RealtimeUpdateID") = CurrentPeriod.RealtimeUpdateID
        End If

        ' Only new rows are detached. These fallbacks fill whatever the branches left as DBNull,
        ' such as the category of a first-ever start.
        If CurrentReading.RowState = DataRowState.Detached Then
            If IsDBNull(CurrentReading("ShiftNumber")) Then CurrentReading("ShiftNumber") = 1
            If IsDBNull(CurrentReading("CategoryID")) Then CurrentReading("CategoryID") = MachineStoppageCategories.DefaultStoppageCategory.StoppageCategoryID
            If IsDBNull(CurrentReading("GroupDelayID")) Then CurrentReading("GroupDelayID") = MachineStoppageCategories.DefaultStoppage.StoppageID
            If IsDBNull(CurrentReading("StoppageAccepted")) Then CurrentReading("StoppageAccepted") = 0

            DataTable.Rows.Add(CurrentReading)
        End If

        DataAdapter.Update(DataTable)

        ' LoggedID is read only after Update has written the row, so the ClockWorks copy receives
        ' the key of the row just saved.
        SaveClockWorksStoppage(CInt(CurrentReading("LoggedID")))

        DataTable.Dispose()
        DataAdapter.Dispose()

        ' Period totals are rebuilt only when a stoppage closes; starts only adjust the Stoppages
        ' counter of the shift period directly.
        If Not StartOrEnd Then 'Recalc stoppages
            CurrentPeriod.StoppageMinutes = CalcStoppageMinutes(CurrentPeriod)
            CurrentPeriod.Stoppages = CalcStoppages(CurrentPeriod)
            CurrentPeriod.SCADADownMinutes = CalcScadaLostMinutes(CurrentPeriod.RealtimeUpdateID)
        End If
        Exit Sub
ErrHandle:
        WriteErrors("Machine.SaveStoppages", Err)
        ' Err is cleared after logging so the error does not stay set for the caller.
        Err.Clear()
        Exit Sub
    End Sub

End Class
