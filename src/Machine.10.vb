' Double-clicks and hovers on one machine's panel are handled here, along with writing its
' per-product quantities and sending two fixed commands to its PLC over the serial port. On the
' machine grid, a double-click on a row other than the TOTAL row opens a modal frmDisplayStops
' dialog. It shows either the quantity or the stoppage details and totals for that row's
' RealtimeUpdateID, read from the machine's own Quantity_ and LoggedData_ tables. On the current
' shift's row, when the scada form is not read-only, not settling and the link is up, a
' double-click on a counter cell asks for a new value. The machine timer is paused, the full
' counter set is queued with ChangePLCCounter and sent with SendPackage, and the timer is then
' restarted. SetQuantity inserts or updates one quantity row per RealtimeUpdateID and StartTime.
' ClearLeds and ClearPLCPowerUp share one framing-and-retry pattern and differ only in the command
' letter.
Imports System.Data.SqlClient

Partial Public Class Machine

#Region " DataGrids "

    ''' <summary>
    ''' Three checks run one after another rather than as ElseIf: the Period column, the two
    ''' stoppage columns, and the counter columns. Each compares against different column names, so
    ''' at most one branch does anything on a given double-click.
    ''' </summary>
    Private Sub MachineGrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles MachineGrid.CellDoubleClick

        ' A click on the column header row gives RowIndex -1, and a click on the row header gives
        ' ColumnIndex -1. Both are skipped because Columns and MachinePeriods.Item are indexed
        ' with these values below.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then

            If MachineGrid.Columns(e.ColumnIndex).Name = "Period" Then
                ' Grid rows line up with MachinePeriods by index. The row whose PeriodName is
                ' "total", compared without regard to case, is excluded.
                If MachinePeriods.Item(e.RowIndex).PeriodName.ToUpper <> "TOTAL" Then
                    'Display Quantites
                    Dim sQuerySiftTotals As String = ""
                    ' The detail query returns one row per Quantity_<MachineName> record for the
                    ' period, ordered by StartTime. Std Speed comes from the per-machine scalar
                    ' function dbo.StandardSpeed_<MachineName>, called with the row's item number,
                    ' so the table and function used both depend on MachineName.
                    Dim sQuerySift As String = "SELECT GroupItem.ItemNumber AS [Product Name], "
                    sQuerySift &= vbCrLf & "[Std Speed] = (dbo.[StandardSpeed_" & Me.MachineName & "] (GroupItem.ItemNumber)), "
                    sQuerySift &= vbCrLf & "Table1.StartTime AS [Start Of Product], "
                    sQuerySift &= vbCrLf & "Table1.InQuantity AS [In Quantity], "
                    sQuerySift &= vbCrLf & "Table1.InQuantity2 AS [In Quantity2], "
                    sQuerySift &= vbCrLf & "Table1.OutQuantity AS [Out Quantity] "

                    sQuerySift &= vbCrLf & "FROM Quantity_" & Me.MachineName & " Table1 "
                    sQuerySift &= vbCrLf & "INNER JOIN GroupItem  ON Table1.GroupItemID = GroupItem.GroupItemID "
                    sQuerySift &= vbCrLf & "WHERE Table1.RealtimeUpdateID = " & Me.MachinePeriods.Item(e.RowIndex).RealtimeUpdateID & " "
                    sQuerySift &= vbCrLf & "ORDER BY Table1.StartTime"

                    sQuerySiftTotals = "SELECT "
                    sQuerySiftTotals &= vbCrLf & "GroupItem.ItemNumber AS [Product Name], "
                    ' STD Minutes is SUM(OutQuantity * CensorConstant / standard speed) per
                    ' product, cast to DECIMAL(10,2). For example, OutQuantity 600, CensorConstant
                    ' 60 and speed 120 give 600 * 60 / 120 = 300.00.
                    sQuerySiftTotals &= vbCrLf & "CAST(SUM(Table1.OutQuantity * " & Me.CensorConstant & " / (dbo.[StandardSpeed_" & Me.MachineName & "] (GroupItem.ItemNumber))) as DECIMAL(10,2)) as [STD Minutes], "
                    ' An In column is added only when its caption field is set, and the caption
                    ' becomes the column alias, so the totals grid shows the machine's own names.
                    ' The same tests are repeated in the TOTAL part, which keeps both halves of
                    ' the UNION ALL at the same column count.
                    If InQuantityField IsNot Nothing Then
                        sQuerySiftTotals &= vbCrLf & "SUM(Table1.InQuantity) AS [" & Me.InQuantityField & "], "
                    End If

                    If InQuantityField2 IsNot Nothing Then
                        sQuerySiftTotals &= vbCrLf & "SUM(Table1.InQuantity2) AS [" & Me.InQuantityField2 & "], "
                    End If
                    sQuerySiftTotals &= vbCrLf & "SUM(Table1.OutQuantity) AS [" & Me.OutQuantityField & "] "

                    sQuerySiftTotals &= vbCrLf & "FROM Quantity_" & Me.MachineName & " Table1 "
                    sQuerySiftTotals &= vbCrLf & "INNER JOIN GroupItem  ON Table1.GroupItemID = GroupItem.GroupItemID "
                    sQuerySiftTotals &= vbCrLf & "WHERE(Table1.RealtimeUpdateID = " & Me.MachinePeriods.Item(e.RowIndex).RealtimeUpdateID & ") "
                    sQuerySiftTotals &= vbCrLf & "GROUP BY GroupItem.ItemNumber "
                    'These are for the Totals 
                    sQuerySiftTotals &= vbCrLf & "UNION ALL "
                    ' This second SELECT has no GROUP BY, so it folds the whole period into a
                    ' single row labelled TOTAL after the per-product rows. In a UNION the column
                    ' names come from the first SELECT, so the [ProductName] alias here does not
                    ' rename anything.
                    sQuerySiftTotals &= vbCrLf & "SELECT "
                    sQuerySiftTotals &= vbCrLf & "[ProductName] = 'TOTAL', "
                    sQuerySiftTotals &= vbCrLf & "CAST(SUM(Table1.OutQuantity * " & Me.CensorConstant & " / (dbo.[StandardSpeed_" & Me.MachineName & "] (GroupItem.ItemNumber))) as DECIMAL(10,2)) as [STD Minutes], "
                    If InQuantityField IsNot Nothing Then
                        sQuerySiftTotals &= vbCrLf & "SUM(Table1.InQuantity) AS [" & Me.InQuantityField & "], "
                    End If

                    If InQuantityField2 IsNot Nothing Then
                        sQuerySiftTotals &= vbCrLf & "SUM(Table1.InQuantity2) AS [" & Me.InQuantityField2 & "], "
                    End If
                    sQuerySiftTotals &= vbCrLf & "SUM(Table1.OutQuantity) AS [" & Me.OutQuantityField & "] "

                    sQuerySiftTotals &= vbCrLf & "FROM Quantity_" & Me.MachineName & " Table1 "
                    sQuerySiftTotals &= vbCrLf & "INNER JOIN GroupItem  ON Table1.GroupItemID = GroupItem.GroupItemID "
                    sQuerySiftTotals &= vbCrLf & "WHERE(Table1.RealtimeUpdateID = " & Me.MachinePeriods.Item(e.RowIndex).RealtimeUpdateID & ") "

                    ' Create New DataAdapters
                    Dim mssqlDataTable_SiftTotals As New DataTable
                    ' One adapter is shared by both GetTable calls below. Each call returns a
                    ' fresh DataTable that replaces the one created here.
                    Dim mssqlDataTable As New DataTable
                    Dim mysqlDataAdapater As New SqlDataAdapter

                    'Create and Set-up DataGrid TableStyles
                    Dim frmDisplayStops As New frmDisplayStops

                    ' Use a Try-Catch Block to Trap Errors 
                    Try

                        ' IDs of zero or less are never queried. The user gets a message instead,
                        ' and the form is still disposed in Finally.
                        Dim ID As Integer = MachinePeriods.Item(e.RowIndex).RealtimeUpdateID
                        If ID > 0 Then
                            ' The totals table goes into dgTotals with default column layout. Only
                            ' the detail grid, dgStoppages, gets a table style below.
                            mssqlDataTable_SiftTotals = GetTable("Stoppage Totals", mysqlDataAdapater, conCore, sQuerySiftTotals, False)
                            frmDisplayStops.dgTotals.DataSource = mssqlDataTable_SiftTotals
                            frmDisplayStops.Text = "Quantity Details"
                            frmDisplayStops.dgTotals.CaptionText = "Totals For Realtime Update ID : " & ID
                            mssqlDataTable = GetTable("Stoppage Details", mysqlDataAdapater, conCore, sQuerySift, False)

                            frmDisplayStops.dgStoppages.DataSource = mssqlDataTable
                            frmDisplayStops.dgStoppages.CaptionText = "Realtime Update ID : " & ID

                            With frmDisplayStops.dgStoppages
                                ' Any earlier styles are cleared first, so only the style built
                                ' here can match. A DataGridTableStyle applies only when its
                                ' MappingName equals the bound table's TableName, which is why
                                ' that name is read from the loaded table.
                                .TableStyles.Clear()

                                Dim dgTableStyle1 As New DataGridTableStyle

                                With dgTableStyle1
                                    .MappingName = mssqlDataTable.TableName
                                    .ReadOnly = True
                                End With

                                Dim dgTextBoxColumn3 As New DataGridTextBoxColumn

                                With dgTextBoxColumn3
                                    ' Each column style's MappingName has to equal the SQL alias
                                    ' exactly ("Product Name", "Std Speed" and so on). Once a
                                    ' style with column styles applies, only those columns are
                                    ' displayed.
                                    .MappingName = "Product Name"
                                    .HeaderText = "Product Name"
                                    .Width = 120
                                End With
                                dgTableStyle1.GridColumnStyles.Add(dgTextBoxColumn3)

                                Dim dgTextBoxColumn7 As New DataGridTextBoxColumn

                                With dgTextBoxColumn7
                                    .MappingName = "Std Speed"
                                    .HeaderText = "Std Speed"
                                    .Width = 80
                                End With
                                dgTableStyle1.GridColumnStyles.Add(dgTextBoxColumn7)

                                Dim dgTextBoxColumn0 As New DataGridTextBoxColumn
                                With dgTextBoxColumn0
                                    .MappingName = "Start Of Product"
                                    .HeaderText = "Start Of Product"
                                    ' Format "G" shows the start time as a general date and time
                                    ' in the current culture.
                                    .Format = "G"
                                    .Width = 130
                                End With
                                dgTableStyle1.GridColumnStyles.Add(dgTextBoxColumn0)

                                ' These optional columns follow the same field tests as the totals
                                ' query. The header shows the configured caption, while the
                                ' mapping stays on the fixed aliases "In Quantity" and "In
                                ' Quantity2".
                                If InQuantityField IsNot Nothing Then
                                    Dim dgTextBoxColumn4 As New DataGridTextBoxColumn
                                    With dgTextBoxColumn4
                                        .MappingName = "In Quantity"
                                        .HeaderText = Me.InQuantityField
                                        .Width = 100
                                    End With
                                    dgTableStyle1.GridColumnStyles.Add(dgTextBoxColumn4)
                                End If

                                If InQuantityField2 IsNot Nothing Then
                                    Dim dgTextBoxColumn5 As New DataGridTextBoxColumn
                                    With dgTextBoxColumn5
                                        .MappingName = "In Quantity2"
                                        .HeaderText = Me.InQuantityField2
                                        .Width = 100
                                    End With
                                    dgTableStyle1.GridColumnStyles.Add(dgTextBoxColumn5)
                                End If

                                Dim dgTextBoxColumn6 As New DataGridTextBoxColumn

                                With dgTextBoxColumn6
                                    .MappingName = "Out Quantity"
                                    .HeaderText = Me.OutQuantityField
                                    .Width = 100
                                End With
                                dgTableStyle1.GridColumnStyles.Add(dgTextBoxColumn6)

                                .TableStyles.Add(dgTableStyle1)
                            End With
                            frmDisplayStops.Width = 900
                            ' ShowDialog blocks until the user closes the dialog.
                            frmDisplayStops.ShowDialog()
                        Else
                            startMsgBox("No Quantities can be viewed at this time.", MsgBoxStyle.Exclamation, "Stoppages")
                        End If

                    Catch e1 As Exception

                    Finally
                        ' A form shown with ShowDialog is only hidden when closed, not disposed,
                        ' so Finally disposes it. This runs whether or not the dialog was shown.
                        frmDisplayStops.Dispose()
                    End Try


                End If
            End If
            ' Display Current Stoppages if a Totals Cell is not clicked
            If (MachineGrid.Columns(e.ColumnIndex).Name = "Stoppages") Or _
               (MachineGrid.Columns(e.ColumnIndex).Name = "Stoppage Minutes") Then
                ' This is the same TOTAL-row exclusion as the quantity branch.
                If MachinePeriods.Item(e.RowIndex).PeriodName.ToUpper <> "TOTAL" Then
                    ' Create Stoppage Details SQL
                    ' Linked to LoggedData Table by RealtimeUpdateID
                    Dim sQueryTotals As String = ""
                    ' A stoppage is a pair of LoggedData_<MachineName> rows: Table1 marks the
                    ' start, and Table2 is the row whose JoinInt equals Table1.LoggedID. The inner
                    ' joins drop any start without such an end row or without a matching Category
                    ' and DelayCode. Minutes are DATEDIFF seconds cast to decimal and divided by
                    ' 60, so 150 s gives 2.50.
                    Dim sQuery As String = "SELECT Category.CategoryID + ' - ' + Category.Description AS [Category], "
                    sQuery &= vbCrLf & "DelayCode.ACode + ' - ' + DelayCode.Description AS [Stoppage Code], "
                    sQuery &= vbCrLf & "Table1.TimeLog AS [Start Of Stoppage], "
                    sQuery &= vbCrLf & "Table2.TimeLog AS [End Of Stoppage], "
                    sQuery &= vbCrLf & "CAST((CAST(DATEDIFF(s, Table1.TimeLog, Table2.TimeLog) as DECIMAL(38,2))/60)as DECIMAL(38,2)) As [Stoppage Minutes] "
                    sQuery &= vbCrLf & "FROM LoggedData_" & Me.MachineName & " Table1 "
                    sQuery &= vbCrLf & "INNER JOIN LoggedData_" & Me.MachineName & " Table2 ON Table1.LoggedID = Table2.JoinInt "
                    sQuery &= vbCrLf & "INNER JOIN Category ON Table1.CategoryID = Category.CategoryID "
                    sQuery &= vbCrLf & "INNER JOIN DelayCode ON Table1.GroupDelayID = DelayCode.GroupDelayID "
                    sQuery &= vbCrLf & "WHERE Table1.RealtimeUpdateID = " & Me.MachinePeriods.Item(e.RowIndex).RealtimeUpdateID & " "

                    ' The totals query builds four labelled rows with UNION ALL. Scada Down has
                    ' both descriptions equal to 'Undefined Minutes'. Stoppages has neither
                    ' description equal to it and CategoryID not 'CC'. Configuration Changes has
                    ' CategoryID 'CC'. ALL covers every stoppage. A stoppage with only one
                    ' 'Undefined Minutes' description, and outside 'CC', appears only in ALL, so
                    ' the first three rows need not add up to ALL.
                    sQueryTotals &= "SELECT "
                    sQueryTotals &= vbCrLf & "[TOTAL] = 'Scada Down', "
                    sQueryTotals &= vbCrLf & "SUM(CAST((CAST(DATEDIFF(s, Table1.TimeLog, Table2.TimeLog) as DECIMAL(38,2))/60)as DECIMAL(38,2))) As [Stoppage Minutes], "
                    ' SUM over no rows gives NULL while COUNT gives 0, so an empty group shows
                    ' blank minutes and a count of 0.
                    sQueryTotals &= vbCrLf & "[Count] = COUNT(DelayCode.ACode) "
                    sQueryTotals &= vbCrLf & "FROM LoggedData_" & Me.MachineName & " Table1 "
                    sQueryTotals &= vbCrLf & "INNER JOIN LoggedData_" & Me.MachineName & " Table2 ON Table1.LoggedID = Table2.JoinInt "
                    sQueryTotals &= vbCrLf & "INNER JOIN Category ON Table1.CategoryID = Category.CategoryID "
                    sQueryTotals &= vbCrLf & "INNER JOIN DelayCode ON Table1.GroupDelayID = DelayCode.GroupDelayID "
                    sQueryTotals &= vbCrLf & "WHERE(Table1.RealtimeUpdateID = " & Me.MachinePeriods.Item(e.RowIndex).RealtimeUpdateID & ") "
                    sQueryTotals &= vbCrLf & "AND Category.Description = 'Undefined Minutes' "
                    sQueryTotals &= vbCrLf & "AND DelayCode.Description = 'Undefined Minutes' "

                    sQueryTotals &= vbCrLf & "UNION ALL "
                    sQueryTotals &= vbCrLf & "SELECT "
                    sQueryTotals &= vbCrLf & "[TOTAL] = 'Stoppages', "
                    sQueryTotals &= vbCrLf & "SUM(CAST((CAST(DATEDIFF(s, Table1.TimeLog, Table2.TimeLog) as DECIMAL(38,2))/60)as DECIMAL(38,2))) As [Stoppage Minutes], "
                    sQueryTotals &= vbCrLf & "[Count] = COUNT(DelayCode.ACode) "
                    sQueryTotals &= vbCrLf & "FROM LoggedData_" & Me.MachineName & " Table1 "
                    sQueryTotals &= vbCrLf & "INNER JOIN LoggedData_" & Me.MachineName & " Table2 ON Table1.LoggedID = Table2.JoinInt "
                    sQueryTotals &= vbCrLf & "INNER JOIN Category ON Table1.CategoryID = Category.CategoryID "
                    sQueryTotals &= vbCrLf & "INNER JOIN DelayCode ON Table1.GroupDelayID = DelayCode.GroupDelayID "
                    sQueryTotals &= vbCrLf & "WHERE(Table1.RealtimeUpdateID = " & Me.MachinePeriods.Item(e.RowIndex).RealtimeUpdateID & ") "
                    sQueryTotals &= vbCrLf & "AND Category.Description <> 'Undefined Minutes' "
                    sQueryTotals &= vbCrLf & "AND DelayCode.Description <> 'Undefined Minutes' "
                    sQueryTotals &= vbCrLf & "AND Category.CategoryID <> 'CC' "
                    sQueryTotals &= vbCrLf & "UNION ALL "

                    ' No vbCrLf is added here, but the "UNION ALL " before it ends in a space, so
                    ' the SQL still splits correctly.
                    sQueryTotals &= "SELECT "
                    sQueryTotals &= vbCrLf & "[TOTAL] = 'Configuration Changes', "
                    sQueryTotals &= vbCrLf & "SUM(CAST((CAST(DATEDIFF(s, Table1.TimeLog, Table2.TimeLog) as DECIMAL(38,2))/60)as DECIMAL(38,2))) As [Stoppage Minutes], "
                    sQueryTotals &= vbCrLf & "[Count] = COUNT(DelayCode.ACode) "
                    sQueryTotals &= vbCrLf & "FROM LoggedData_" & Me.MachineName & " Table1 "
                    sQueryTotals &= vbCrLf & "INNER JOIN LoggedData_" & Me.MachineName & " Table2 ON Table1.LoggedID = Table2.JoinInt "
                    sQueryTotals &= vbCrLf & "INNER JOIN Category ON Table1.CategoryID = Category.CategoryID "
                    sQueryTotals &= vbCrLf & "INNER JOIN DelayCode ON Table1.GroupDelayID = DelayCode.GroupDelayID "
                    sQueryTotals &= vbCrLf & "WHERE(Table1.RealtimeUpdateID = " & Me.MachinePeriods.Item(e.RowIndex).RealtimeUpdateID & ") "
                    sQueryTotals &= vbCrLf & "AND Category.CategoryID = 'CC' "
                    sQueryTotals &= vbCrLf & "UNION ALL "
                    sQueryTotals &= vbCrLf & "SELECT "
                    sQueryTotals &= vbCrLf & "[TOTAL] = 'ALL', "
                    sQueryTotals &= vbCrLf & "SUM(CAST((CAST(DATEDIFF(s, Table1.TimeLog, Table2.TimeLog) as DECIMAL(38,2))/60)as DECIMAL(38,2))) As [Stoppage Minutes], "
                    sQueryTotals &= vbCrLf & "[Count] = COUNT(DelayCode.ACode) "
                    sQueryTotals &= vbCrLf & "FROM LoggedData_" & Me.MachineName & " Table1 "
                    sQueryTotals &= vbCrLf & "INNER JOIN LoggedData_" & Me.MachineName & " Table2 ON Table1.LoggedID = Table2.JoinInt "
                    sQueryTotals &= vbCrLf & "INNER JOIN Category ON Table1.CategoryID = Category.CategoryID "
                    sQueryTotals &= vbCrLf & "INNER JOIN DelayCode ON Table1.GroupDelayID = DelayCode.GroupDelayID "
                    sQueryTotals &= vbCrLf & "WHERE(Table1.RealtimeUpdateID = " & Me.MachinePeriods.Item(e.RowIndex).RealtimeUpdateID & ") "


                    ' Create New DataAdapters
                    Dim mssqlDataTable_Totals As New DataTable
                    Dim mssqlDataTable As New DataTable
                    Dim mysqlDataAdapater As New SqlDataAdapter

                    'Create and Set-up DataGrid TableStyles
                    Dim frmDisplayStops As New frmDisplayStops

                    ' Use a Try-Catch Block to Trap Errors 
                    Try

                        Dim ID As Integer = MachinePeriods.Item(e.RowIndex).RealtimeUpdateID
                        ' As in the quantity branch, IDs of zero or less only produce a message.
                        If ID > 0 Then

                            ' The totals go to dgTotals and the per-stoppage rows to dgStoppages,
                            ' both loaded through the shared adapter.
                            mssqlDataTable_Totals = GetTable("Stoppage Totals", mysqlDataAdapater, conCore, sQueryTotals, False)

                            frmDisplayStops.dgTotals.DataSource = mssqlDataTable_Totals
                            frmDisplayStops.dgTotals.CaptionText = "Totals For Realtime Update ID : " & ID
                            mssqlDataTable = GetTable("Stoppage Details", mysqlDataAdapater, conCore, sQuery, False)

                            frmDisplayStops.dgStoppages.DataSource = mssqlDataTable
                            frmDisplayStops.dgStoppages.CaptionText = "Realtime Update ID : " & ID

                            With frmDisplayStops.dgStoppages
                                .TableStyles.Clear()

                                Dim dgTableStyle1 As New DataGridTableStyle

                                With dgTableStyle1
                                    ' The style is keyed to the loaded detail table's name so that
                                    ' it matches the bound source.
                                    .MappingName = mssqlDataTable.TableName
                                    .ReadOnly = True
                                End With

                                Dim dgTextBoxColumn3 As New DataGridTextBoxColumn

                                With dgTextBoxColumn3
                                    .MappingName = "Category"
                                    .HeaderText = "Category"
                                    .Width = 120
                                End With

                                Dim dgTextBoxColumn4 As New DataGridTextBoxColumn

                                With dgTextBoxColumn4
                                    .MappingName = "Stoppage Code"
                                    .HeaderText = "Stoppage Code"
                                    .Width = 120
                                End With

                                Dim dgTextBoxColumn0 As New DataGridTextBoxColumn
                                With dgTextBoxColumn0
                                    .MappingName = "Start Of Stoppage"
                                    .HeaderText = "Start Of Stoppage"
                                    .Format = "G"
                                    .Width = 120
                                End With

                                Dim dgTextBoxColumn1 As New DataGridTextBoxColumn
                                With dgTextBoxColumn1
                                    .MappingName = "End Of Stoppage"
                                    .HeaderText = "End Of Stoppage"
                                    .Format = "G"
                                    .Width = 120
                                End With

                                Dim dgTextBoxColumn2 As New DataGridTextBoxColumn
                                With dgTextBoxColumn2
                                    .MappingName = "Stoppage Minutes"
                                    .HeaderText = "Stoppage Minutes"
                                    .Width = 100
                                End With

                                ' AddRange sets the display order from the array (Category,
                                ' Stoppage Code, Start, End, Minutes), not from the order the
                                ' styles were created.
                                dgTableStyle1.GridColumnStyles.AddRange(New Windows.Forms.DataGridColumnStyle() {dgTextBoxColumn3, dgTextBoxColumn4, dgTextBoxColumn0, dgTextBoxColumn1, dgTextBoxColumn2})

                                .TableStyles.Add(dgTableStyle1)
                            End With

                            ' Unlike the quantity dialog, the form keeps its default width and
                            ' title here.
                            frmDisplayStops.ShowDialog()
                        Else
                            startMsgBox("No Stoppages can be viewed at this time.", MsgBoxStyle.Exclamation, "Stoppages")
                        End If

                    Catch ex As Exception

                    Finally
                        frmDisplayStops.Dispose()
                    End Try


                End If
            End If
            'Did we two-click on a cell of the current shift of a machine running in real time?
            If ShiftTime = (e.RowIndex + 1) _
                And mfrmScada.LoadReadOnly = False _
                And SettleTime = False _
                And Me.LinkLoss = False Then
                'Carry On Changing counters
                If Me.MachineGrid.Columns(e.ColumnIndex).Name = "Out Quantity" Then
                    'Did we two-click on the outtacho cell??? and if so, change that puppy, pronto!
                    Dim sTemp As String = InputBox("Set Current Out Counter to ?", Me.MachineName, Me.TachoNewValue)
                    ' InputBox returns an empty string on Cancel, and IsNumeric also rejects it.
                    ' Decimal text passes this check and is then rounded by CLng.
                    If (sTemp <> "") And IsNumeric(sTemp) Then
                        ' The value is converted before the timer is paused. If the conversion
                        ' throws, the timer is still running and no field has changed.
                        Dim lOutValue As Long = CLng(sTemp)
                        ' This machine's timer stays off while the counter fields are rewritten
                        ' and the package is sent, and it is turned back on once the package has
                        ' been sent.
                        Me.thisScadaForm.EnabledTimer(Me, False)
                        ' The counter keeps the value as typed, but CLng sends it with
                        ' banker's rounding, so 12.5 is sent as 12 and 13.5 as 14. A value outside
                        ' the Long range passes IsNumeric but makes CLng throw an
                        ' OverflowException.
                        Me.TachoNewValue = CSng(sTemp)
                        TachoOldValue = TachoNewValue
                        ' Queue the change
                        ChangePLCCounter(CLng(Me.InputValue), CLng(Me.InputValue2), lOutValue, "#")
                        ' now send the package to the PLC if its waiting for a command
                        Me.thisScadaForm.SendPackage(Me)

                        ' Every manual counter set in any of the three branches raises
                        ' CounterSetByUser and restarts CounterSetCount at 0.
                        Me.CounterSetByUser = True
                        Me.CounterSetCount = 0

                        Me.thisScadaForm.EnabledTimer(Me, True)
                    End If
                End If

                If Me.MachineGrid.Columns(e.ColumnIndex).Name = "Input Quantity" Then
                    'WORT? Are we on the incoming counter??? OK, you want to change that, follow me!
                    Dim sTemp As String = InputBox("Set Current Input Counter to ?", Me.MachineName, Me.InputValue)
                    If (sTemp <> "") And IsNumeric(sTemp) Then
                        ' ChangePLCCounter always receives all three counters. The typed value
                        ' replaces the input counter, while InputValue2 and TachoNewValue are
                        ' passed as they stand, rounded by CLng.
                        Dim lInValue As Long = CLng(sTemp)
                        Me.thisScadaForm.EnabledTimer(Me, False)
                        ' The field keeps the typed value as a Single, and the same value is
                        ' copied to InputOldValue so the two match afterwards.
                        Me.InputValue = CSng(sTemp)
                        Me.InputOldValue = Me.InputValue
                        ' Queue the change
                        ChangePLCCounter(lInValue, CLng(Me.InputValue2), CLng(Me.TachoNewValue), "#")
                        ' now send the package to the PLC if its waiting for a command
                        Me.thisScadaForm.SendPackage(Me)

                        Me.CounterSetByUser = True
                        Me.CounterSetCount = 0

                        Me.thisScadaForm.EnabledTimer(Me, True)
                    End If
                End If
                'Is it the second incoming Quantity???
                If Me.MachineGrid.Columns(e.ColumnIndex).Name = "Input Quantity2" Then
                    ' The prompt's default text is the current InputValue2, so pressing OK without
                    ' editing sends the same value again.
                    Dim sTemp As String = InputBox("Set Current Input Counter2 to ?", Me.MachineName, Me.InputValue2)
                    If (sTemp <> "") And IsNumeric(sTemp) Then
                        ' The second input counter follows the same order as the other two:
                        ' convert, pause, update the fields, queue and send, flag, resume.
                        Dim lInValue2 As Long = CLng(sTemp)
                        Me.thisScadaForm.EnabledTimer(Me, False)
                        Me.InputValue2 = CSng(sTemp)
                        Me.InputOldValue2 = Me.InputValue2
                        ' Queue the change
                        ChangePLCCounter(CLng(Me.InputValue), lInValue2, CLng(Me.TachoNewValue), "#")
                        ' now send the package to the PLC if its waiting for a command
                        Me.thisScadaForm.SendPackage(Me)

                        Me.CounterSetByUser = True
                        Me.CounterSetCount = 0

                        Me.thisScadaForm.EnabledTimer(Me, True)
                    End If
                End If
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' This runs only when the product box has text. frmStatus is opened modally with mMachine set
    ''' to this machine, and its title tells it apart from the Sift variant below.
    ''' </summary>
    Private Sub txtProductScada_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtProductScada.MouseDoubleClick
        'Change the product for a selected box
        If txtProductScada.Text <> "" Then
            Dim dumCombobox As New ComboBox
            Try
                Dim frmStatus As New frmStatus
                frmStatus.mMachine = Me
                frmStatus.Text = "Change Product"
                frmStatus.ShowDialog()
                frmStatus.Dispose()
            Catch ex As Exception
                ' An error raised while opening the dialog is reported with its message and
                ' source. Dispose is reached only when ShowDialog returns normally.
                startMsgBox(ex.Message, ex.Source.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' This is the same flow as the product box, with the dialog titled "Change Sift".
    ''' </summary>
    Private Sub txtSiftScada_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSiftScada.MouseDoubleClick
        'Change the Sift for a selected box
        If txtSiftScada.Text <> "" Then
            Dim dumCombobox As New ComboBox
            Try
                Dim frmStatus As New frmStatus
                frmStatus.mMachine = Me
                frmStatus.Text = "Change Sift"
                frmStatus.ShowDialog()
                frmStatus.Dispose()
            Catch ex As Exception
                startMsgBox(ex.Message, ex.Source.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' ToolTip1 belongs to mfrmScada and is shared. Setting Active to False while this box is empty
    ''' turns off tips for every control using it until another hover turns it back on.
    ''' </summary>
    Private Sub txtProductScada_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProductScada.MouseHover

        If txtProductScada.Text <> "" Then
            Me.mfrmScada.ToolTip1.Active = True
            Me.mfrmScada.ToolTip1.SetToolTip(Me.txtProductScada, "Change PLC Shift and/or Product")
        Else
            Me.mfrmScada.ToolTip1.Active = False
        End If
    End Sub

    ''' <summary>
    ''' The Sift box shows the same tooltip text as the product box.
    ''' </summary>
    Private Sub txtSiftScada_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSiftScada.MouseHover

        If txtSiftScada.Text <> "" Then
            Me.mfrmScada.ToolTip1.Active = True
            Me.mfrmScada.ToolTip1.SetToolTip(Me.txtSiftScada, "Change PLC Shift and/or Product")
        Else
            Me.mfrmScada.ToolTip1.Active = False
        End If
    End Sub

    ''' <summary>
    ''' Set Quantity
    ''' Inserts or Updates the Quantity data
    ''' </summary>
    Public Sub SetQuantity(ByVal RealtimeUpdateID As Integer, ByVal StartTime As Date, ByVal GroupItemID As Integer, _
   ByVal InQuantity As Integer, ByVal InQuantity2 As Integer, ByVal OutQuantity As Integer)

        ' The physical table is this prefix plus MachineName, for example Quantity_ followed by
        ' the machine's name.
        Const sTABLENAME As String = "Quantity_"

        Dim mdaDataAdapter As New SqlDataAdapter
        Dim mdaDatatable As DataTable
        Dim sSQL As String
        Dim drow As DataRow

        ' The key is RealtimeUpdateID plus StartTime. Selecting every column gives the adapter the
        ' full row shape it needs for both the update and the insert below.
        sSQL = "SELECT * "
        sSQL += "FROM " & sTABLENAME & Me.MachineName & " "
        sSQL += "WHERE RealTimeUpdateID = " & RealtimeUpdateID & " "
        ' The date goes in as yyyy-MM-dd HH:mm:ss whatever the culture, with no fractional
        ' seconds, so a match depends on StartTime holding whole seconds. With no match, a new row
        ' is inserted.
        sSQL += "AND StartTime = '" & DateTimeToSqlString(StartTime) & "' "

        ' The same table name is passed as the DataTable name, and the last argument is True here,
        ' unlike the read-only display queries.
        mdaDatatable = GetTable(sTABLENAME & Me.MachineName, mdaDataAdapter, conCore, sSQL, True)

        ' Every matching row is overwritten with the new item and quantities. Update is called
        ' after each row changes, so each call sends whatever changes are pending for the whole
        ' table.
        If mdaDatatable.Rows.Count > 0 Then
            For Each drow In mdaDatatable.Rows
                drow.Item("GroupItemID") = GroupItemID
                drow.Item("InQuantity") = InQuantity
                drow.Item("InQuantity2") = InQuantity2
                drow.Item("OutQuantity") = OutQuantity
                mdaDataAdapter.Update(mdaDatatable)
            Next
        Else
            ' With no match, a new row carrying all six values, key included, is added and written
            ' with a single Update.
            drow = mdaDatatable.NewRow
            drow.Item("RealTimeUpdateID") = RealtimeUpdateID
            drow.Item("StartTime") = StartTime
            drow.Item("GroupItemID") = GroupItemID
            drow.Item("InQuantity") = InQuantity
            drow.Item("InQuantity2") = InQuantity2
            drow.Item("OutQuantity") = OutQuantity
            mdaDatatable.Rows.Add(drow)
            mdaDataAdapter.Update(mdaDatatable)
        End If

        ' Only the table and adapter are disposed here; conCore is passed in and left as it is.
        mdaDatatable.Dispose()
        mdaDataAdapter.Dispose()

    End Sub

    ''' <summary>
    ''' ClearLeds builds a 26-character frame: "&lt;^&gt;", the slave number as a character, zero
    ''' fillers at indexes 4 to 22, then the command "(E)" at 23 to 25. It then sends the frame and
    ''' waits for any reply.
    ''' </summary>
    Private Sub ClearLeds()
        Dim sData(25) As Char
        Dim ctr As Integer
        Dim udtStartTime As Double
        Dim sTemp As String
        Dim udtCommandStartTime As Double
        Dim CommandReadCount As Integer = 0
        ' The machine timer is off and frmLCDVisable is True for the whole exchange. Both are
        ' restored at the end.
        mfrmScada.timerMachine.Enabled = False
        frmLCDVisable = True
        sData(0) = "<"
        sData(1) = "^"
        sData(2) = ">"
        sData(3) = Chr(Me.SlaveNumber)
        For ctr = 4 To 22
            sData(ctr) = "0"
        Next
        sData(23) = "("
        sData(24) = "E"
        sData(25) = ")"
        ' Calculate CRC and place in 4th byte to send
        sData(4) = Chr((CRC_Send(sData, 25)))
        ' Each attempt clears the input buffer, writes the frame, waits 0.5 s, then reads. The
        ' count starts at 0 and is checked before it is incremented, so there are at most four
        ' writes (counts 0, 1, 2, 3) before giving up.
        Do
            mfrmScada.thisCommPort.DiscardInBuffer()
            mfrmScada.thisCommPort.Write(sData)
            udtCommandStartTime = Microsoft.VisualBasic.DateAndTime.Timer
            udtStartTime = udtCommandStartTime + 0.5
            Do While (Microsoft.VisualBasic.DateAndTime.Timer < udtStartTime)
                ' DoEvents keeps the UI processing messages during the half-second wait, so other
                ' event handlers can run meanwhile.
                My.Application.DoEvents()
            Loop
            sTemp = mfrmScada.ReadRFBytes()
            ' Any non-empty reply ends the retries. Its content is not checked and is not kept.
            If sTemp <> "" Then Exit Do
            If CommandReadCount >= 3 Then
                Exit Do
            Else
                CommandReadCount += 1
            End If
        Loop
        frmLCDVisable = False
        mfrmScada.timerMachine.Enabled = True
    End Sub

    ''' <summary>
    ''' This is identical to ClearLeds except that the command letter at index 24 is 'H', giving
    ''' "(H)".
    ''' </summary>
    Private Sub ClearPLCPowerUp()
        Dim sData(25) As Char
        Dim ctr As Integer
        Dim udtStartTime As Double
        Dim sTemp As String
        Dim udtCommandStartTime As Double
        Dim CommandReadCount As Integer = 0
        mfrmScada.timerMachine.Enabled = False
        frmLCDVisable = True
        sData(0) = "<"
        sData(1) = "^"
        sData(2) = ">"
        sData(3) = Chr(Me.SlaveNumber)
        For ctr = 4 To 22
            sData(ctr) = "0"
        Next
        sData(23) = "("
        sData(24) = "H"
        sData(25) = ")"
        ' Calculate CRC and place in 4th byte to send
        sData(4) = Chr((CRC_Send(sData, 25)))
        ' This uses the same retry rule: at most four writes with a 0.5 s wait each, stopping at
        ' the first non-empty reply.
        Do
            mfrmScada.thisCommPort.DiscardInBuffer()
            mfrmScada.thisCommPort.Write(sData)
            udtCommandStartTime = Microsoft.VisualBasic.DateAndTime.Timer
            udtStartTime = udtCommandStartTime + 0.5
            Do While (Microsoft.VisualBasic.DateAndTime.Timer < udtStartTime)
                My.Application.DoEvents()
            Loop
            sTemp = mfrmScada.ReadRFBytes()
            If sTemp <> "" Then Exit Do
            If CommandReadCount >= 3 Then
                Exit Do
            Else
                CommandReadCount += 1
            End If
        Loop
        frmLCDVisable = False
        mfrmScada.timerMachine.Enabled = True
    End Sub

End Class
