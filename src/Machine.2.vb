' Builds this machine's status panels and its period grid, and keeps each period's shift dates and
' counters in step with a chosen day. The constructor creates the panel controls and the Periods,
' Shifts, Products and StoppageCategories collections, points each collection's Parent back at
' this Machine, and lays the PLC and SCADA text boxes out in matching columns. PopulateGrid
' defines the grid columns and loads the shifts linked to PLCID into MachinePeriods, followed by a
' closing Total period. It then calls LoadReload and walks the hours to find which shift the clock
' is in and which date that shift belongs to. ClearGrid later re-dates every period against a new
' day and zeroes its figures.
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class Machine

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Creates the controls, collections and buffers, sets the starting flags and counters, and
    ''' positions the panel controls. The layout code below must come after all the New calls, since
    ''' each position is computed from other controls' Top, Left, Width and Height.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ScadeTabPage = New System.Windows.Forms.TabPage
        MachineGrid = New System.Windows.Forms.DataGridView
        QuantitySet = False
        StopDemo = False
        ShiftDemo = False
        RunInterval = New System.Windows.Forms.Timer
        StopInterval = New System.Windows.Forms.Timer
        LEDPanelChange = New System.Windows.Forms.PictureBox
        LEDStoppage = New System.Windows.Forms.PictureBox
        LEDShiftChange = New System.Windows.Forms.PictureBox
        LEDEnter = New System.Windows.Forms.PictureBox
        LEDShiftChangeActive = New System.Windows.Forms.PictureBox
        LEDStoppageActive = New System.Windows.Forms.PictureBox
        LEDPacketReceivedFromPLC = New System.Windows.Forms.PictureBox
        LEDPacketSendToPLC = New System.Windows.Forms.PictureBox
        PLCPanelStatusGroupBox = New System.Windows.Forms.GroupBox
        lblPlc = New System.Windows.Forms.Label
        lblScada = New System.Windows.Forms.Label
        txtSiftPlc = New System.Windows.Forms.TextBox
        txtSiftScada = New System.Windows.Forms.TextBox
        txtProductPlc = New System.Windows.Forms.TextBox
        txtProductScada = New System.Windows.Forms.TextBox
        txtStoppageCategoryPlc = New System.Windows.Forms.TextBox
        txtStoppageCategoryScada = New System.Windows.Forms.TextBox
        txtStoppagePlc = New System.Windows.Forms.TextBox
        txtStoppageScada = New System.Windows.Forms.TextBox
        lblSift = New System.Windows.Forms.Label
        lblProduct = New System.Windows.Forms.Label
        lblStoppageCategory = New System.Windows.Forms.Label
        lblStoppage = New System.Windows.Forms.Label
        SCADAStatusGroupBox = New System.Windows.Forms.GroupBox
        lblCommand = New System.Windows.Forms.Label
        lblCommsTimerStatus = New System.Windows.Forms.Label
        lblCRCStatus = New System.Windows.Forms.Label
        lblPLCStatus = New System.Windows.Forms.Label
        txtCommand = New System.Windows.Forms.TextBox
        txtCommsTimerStatus = New System.Windows.Forms.TextBox
        txtCRCStatus = New System.Windows.Forms.TextBox
        txtPLCStatus = New System.Windows.Forms.TextBox
        DebugGroupBox = New System.Windows.Forms.GroupBox
        txtDebugInfo = New System.Windows.Forms.RichTextBox
        MachinePeriods = New Periods
        MachineShifts = New Shifts
        MachineProducts = New Products
        MachineStoppageCategories = New StoppageCategories
        ' VB array bounds are upper indexes, so this buffer holds 33 characters, Stop_Run 4
        ' strings, each of the three shift-quantity arrays 6 strings, and mStopDetected 3 flags.
        myBuffer = New Char(32) {}
        SettleTime = True
        Stop_Run = New String(3) {}
        CountLinkLoss = 0
        ' Captures the current culture's short date pattern once, at construction; a later change
        ' of culture does not update this field.
        thislocalDateFormat = System.Globalization.DateTimeFormatInfo.CurrentInfo.ShortDatePattern
        ShiftToChange = False
        CounterSetByUser = False
        CounterSetCount = 2
        mCRCCount = 0
        ProductSetByUser = False
        RFLossCount = 0
        PowerLossCount = 0
        mDebugInfo = ""
        mCensorConstant = 1.0
        mMeasuringUnit = ""
        mShiftQuantity = New String(5) {}
        mShiftInQuantity = New String(5) {}
        mShiftInQuantity2 = New String(5) {}
        mStopDetected = New Boolean(2) {}

        ' A spacing of -1 makes each stacked box overlap the one before it by one pixel, so the
        ' FixedSingle borders of neighbouring boxes share a single line.
        Dim spacing As Integer = -1
        Dim i As Integer
        ' The bound 5 matches the upper index of all three quantity arrays. Chr(CInt("0")) is
        ' Chr(0), so each slot starts as the character with code 0, not the digit zero.
        For i = 0 To 5
            mShiftQuantity(i) = Chr(CInt("0"))
            mShiftInQuantity(i) = Chr(CInt("0"))
            mShiftInQuantity2(i) = Chr(CInt("0"))
        Next i

        ' Each collection is pointed back at this Machine before any period, product, shift or
        ' category data is loaded into it.
        MachinePeriods.Parent = Me
        MachineProducts.Parent = Me
        MachineShifts.Parent = Me
        MachineStoppageCategories.Parent = Me
        lblPlc.Size = New System.Drawing.Size(130, 23)
        txtSiftPlc.Size = New System.Drawing.Size(130, 23)
        txtProductPlc.Size = New System.Drawing.Size(130, 23)
        txtStoppageCategoryPlc.Size = New System.Drawing.Size(130, 23)
        txtStoppagePlc.Size = New System.Drawing.Size(130, 23)
        ' Worked layout: lblPlc sits at y 80 with height 23, so the first PLC box lands at y 103
        ' and each later box at the previous Top plus 23 minus 1, giving 125, 147 and 169.
        lblPlc.Location = New System.Drawing.Point(20, 80)
        txtSiftPlc.Location = New System.Drawing.Point(20, lblPlc.Top + lblPlc.Height)
        txtProductPlc.Location = New System.Drawing.Point(20, txtSiftPlc.Top + txtSiftPlc.Height + spacing)
        txtStoppageCategoryPlc.Location = New System.Drawing.Point(20, txtProductPlc.Top + txtProductPlc.Height + spacing)
        txtStoppagePlc.Location = New System.Drawing.Point(20, txtStoppageCategoryPlc.Top + txtStoppageCategoryPlc.Height + spacing)
        lblPlc.Text = "PLC (Box)"
        lblPlc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        lblScada.Size = New System.Drawing.Size(130, 23)
        txtSiftScada.Size = New System.Drawing.Size(130, 23)
        txtProductScada.Size = New System.Drawing.Size(130, 23)
        txtStoppageCategoryScada.Size = New System.Drawing.Size(130, 23)
        txtStoppageScada.Size = New System.Drawing.Size(130, 23)
        ' The SCADA column starts at the PLC column's Left plus Width plus spacing, 20 + 130 - 1 =
        ' 149, and each SCADA box copies the Top of its PLC partner so the two columns line up row
        ' by row.
        lblScada.Location = New System.Drawing.Point(txtSiftPlc.Left + txtSiftPlc.Width + spacing, 80)
        txtSiftScada.Location = New System.Drawing.Point(txtSiftPlc.Left + txtSiftPlc.Width + spacing, txtSiftPlc.Top)
        txtProductScada.Location = New System.Drawing.Point(txtSiftPlc.Left + txtSiftPlc.Width + spacing, txtProductPlc.Top)
        txtStoppageCategoryScada.Location = New System.Drawing.Point(txtSiftPlc.Left + txtSiftPlc.Width + spacing, txtStoppageCategoryPlc.Top)
        txtStoppageScada.Location = New System.Drawing.Point(txtSiftPlc.Left + txtSiftPlc.Width + spacing, txtStoppagePlc.Top)
        lblScada.Text = "SCADA (PC)"
        lblScada.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        ' All eight value boxes are read-only with a grey background, so users cannot edit the
        ' values shown.
        txtSiftPlc.ReadOnly = True
        txtSiftPlc.BackColor = Color.LightGray
        txtSiftPlc.BorderStyle = BorderStyle.FixedSingle
        txtProductPlc.ReadOnly = True
        txtProductPlc.BackColor = Color.LightGray
        txtProductPlc.BorderStyle = BorderStyle.FixedSingle
        txtStoppageCategoryPlc.ReadOnly = True
        txtStoppageCategoryPlc.BackColor = Color.LightGray
        txtStoppageCategoryPlc.BorderStyle = BorderStyle.FixedSingle
        txtStoppagePlc.ReadOnly = True
        txtStoppagePlc.BackColor = Color.LightGray
        txtStoppagePlc.BorderStyle = BorderStyle.FixedSingle
        txtSiftScada.ReadOnly = True
        txtSiftScada.BackColor = Color.LightGray
        txtSiftScada.BorderStyle = BorderStyle.FixedSingle
        txtProductScada.ReadOnly = True
        txtProductScada.BackColor = Color.LightGray
        txtProductScada.BorderStyle = BorderStyle.FixedSingle
        txtStoppageCategoryScada.ReadOnly = True
        txtStoppageCategoryScada.BackColor = Color.LightGray
        txtStoppageCategoryScada.BorderStyle = BorderStyle.FixedSingle
        txtStoppageScada.ReadOnly = True
        txtStoppageScada.BackColor = Color.LightGray
        txtStoppageScada.BorderStyle = BorderStyle.FixedSingle
        ' Row captions sit to the right of the SCADA column at 149 + 130 - 1 + 2 = 280, each at
        ' the Top of its row's boxes. The extra 2 pixels leave a small gap after the box border.
        lblSift.Location = New System.Drawing.Point(txtSiftScada.Left + txtSiftScada.Width + spacing + 2, txtSiftScada.Top)
        lblProduct.Location = New System.Drawing.Point(txtSiftScada.Left + txtSiftScada.Width + spacing + 2, txtProductScada.Top)
        lblStoppageCategory.Location = New System.Drawing.Point(txtSiftScada.Left + txtSiftScada.Width + spacing + 2, txtStoppageCategoryScada.Top)
        lblStoppage.Location = New System.Drawing.Point(txtSiftScada.Left + txtSiftScada.Width + spacing + 2, txtStoppageScada.Top)
        lblSift.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        lblProduct.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        lblStoppageCategory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        lblStoppage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        lblSift.Text = "Shift"
        lblProduct.Text = "Product"
        lblStoppageCategory.Text = "Stoppage Category"
        lblStoppage.Text = "Stoppage Code"
        lblSift.Size = New System.Drawing.Size(60, 23)
        lblProduct.Size = New System.Drawing.Size(60, 23)
        lblStoppageCategory.Size = New System.Drawing.Size(105, 23)
        lblStoppage.Size = New System.Drawing.Size(105, 23)
        ' Controls join the group box only after their sizes and positions are final. The group
        ' box's own size and position are not set in this constructor.
        Me.PLCPanelStatusGroupBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblPlc, Me.lblScada, Me.lblSift, Me.lblProduct, Me.lblStoppageCategory, Me.lblStoppage})
        Me.PLCPanelStatusGroupBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtSiftPlc, Me.txtSiftScada, Me.txtProductPlc, Me.txtProductScada, Me.txtStoppageCategoryPlc, Me.txtStoppagePlc, Me.txtStoppageCategoryScada, Me.txtStoppageScada})

        ' These status boxes keep the TextBox default size, so each caption's x position and each
        ' next row's y follow from that default width and height rather than from fixed numbers.
        txtCommand.Location = New System.Drawing.Point(20, 100)
        lblCommand.Location = New System.Drawing.Point(txtCommand.Left + txtCommand.Width + spacing + 2, txtCommand.Top)
        txtCommsTimerStatus.Location = New System.Drawing.Point(20, txtCommand.Top + txtCommand.Height + spacing)
        lblCommsTimerStatus.Location = New System.Drawing.Point(txtCommsTimerStatus.Left + txtCommsTimerStatus.Width + spacing + 2, txtCommsTimerStatus.Top)
        txtCRCStatus.Location = New System.Drawing.Point(20, txtCommsTimerStatus.Top + txtCommsTimerStatus.Height + spacing)
        lblCRCStatus.Location = New System.Drawing.Point(txtCRCStatus.Left + txtCRCStatus.Width + spacing + 2, txtCRCStatus.Top)
        txtPLCStatus.Location = New System.Drawing.Point(20, txtCRCStatus.Top + txtCRCStatus.Height + spacing)
        lblPLCStatus.Location = New System.Drawing.Point(txtPLCStatus.Left + txtPLCStatus.Width + spacing + 2, txtPLCStatus.Top)
        lblCommand.Text = "Command"
        lblCommand.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        lblCommsTimerStatus.Text = "Comms Timer Status"
        lblCommsTimerStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        lblCRCStatus.Text = "CRC Status"
        lblCRCStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        lblPLCStatus.Text = "PLC Reboot Status"
        lblPLCStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        lblCommand.Size = New System.Drawing.Size(110, 23)
        lblCommsTimerStatus.Size = New System.Drawing.Size(110, 23)
        lblCRCStatus.Size = New System.Drawing.Size(110, 23)
        lblPLCStatus.Size = New System.Drawing.Size(110, 23)
        txtCommand.BackColor = Color.LightGray
        txtCommand.ForeColor = Color.Black
        txtCommand.BorderStyle = BorderStyle.FixedSingle
        txtCommand.ReadOnly = True
        txtCommsTimerStatus.ReadOnly = True
        txtCommsTimerStatus.BackColor = Color.LightGray
        txtCommsTimerStatus.ForeColor = Color.Black
        txtCommsTimerStatus.BorderStyle = BorderStyle.FixedSingle
        txtCRCStatus.ReadOnly = True
        txtCRCStatus.BackColor = Color.LightGray
        txtCRCStatus.ForeColor = Color.Black
        txtCRCStatus.BorderStyle = BorderStyle.FixedSingle
        txtPLCStatus.ReadOnly = True
        txtPLCStatus.BackColor = Color.LightGray
        txtPLCStatus.ForeColor = Color.Black
        txtPLCStatus.BorderStyle = BorderStyle.FixedSingle
        Me.SCADAStatusGroupBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblCommand, Me.lblCommsTimerStatus, Me.lblCRCStatus, Me.lblPLCStatus})
        Me.SCADAStatusGroupBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtCommand, Me.txtCommsTimerStatus, Me.txtCRCStatus, Me.txtPLCStatus})

        ' The debug box fills a fixed 190 by 400 area inside DebugGroupBox, offset 5 and 15 pixels
        ' from its corner, and offers scroll bars in both directions.
        With txtDebugInfo
            .ReadOnly = True
            .Multiline = True
            .ScrollBars = RichTextBoxScrollBars.Both
            .Location = New System.Drawing.Point(5, 15)
            .Size = New System.Drawing.Size(190, 400)
        End With
        Me.DebugGroupBox.Controls.AddRange(New System.Windows.Forms.Control() {txtDebugInfo})
    End Sub
    ''' <summary>
    ''' Re-dates every period to newCurrentDate and zeroes its quantities, minutes, ratios and
    ''' status, then resets the CRC, RF-loss and power-loss counters.
    ''' </summary>
    Private Sub ClearGrid(ByVal newCurrentDate As Date)
        'Purpose:   Initialises the local time component and resets Grid
        '           Period data.
        Dim aPeriod As Period
        On Error GoTo ClearGrid_Error
        'Clear Grid of period data
        For Each aPeriod In Me.MachinePeriods
            ' Every period except the one named Total is dated from its own time of day. Total is
            ' handled in the Else branch.
            If aPeriod.PeriodName <> "Total" Then
                With aPeriod
                    ' PeriodStart is midnight of newCurrentDate plus the period's time of day in
                    ' minutes. A 06:00 period adds 360 minutes, so it starts at 06:00 that day.
                    .PeriodStart = DateAdd(DateInterval.Minute, .ShiftTime.TimeOfDay.TotalMinutes, newCurrentDate.Date)
                    ' While no changeover period is known, ShiftStart takes the same value as
                    ' PeriodStart.
                    If Me.MachinePeriods.ChangeoverShift Is Nothing Then
                        .ShiftStart = DateAdd(DateInterval.Minute, .ShiftTime.TimeOfDay.TotalMinutes, newCurrentDate.Date)
                    Else
                        ' This compares times of day only, whatever date either period holds. A
                        ' period whose time of day is earlier than the changeover shift's time is
                        ' moved 1440 minutes (one day) later. With the changeover shift starting
                        ' at 22:00, a 06:00 period starts at 06:00 on the day after newCurrentDate.
                        If Me.MachinePeriods.ChangeoverShift.ShiftTime.TimeOfDay > .ShiftTime.TimeOfDay Then
                            .ShiftStart = DateAdd(DateInterval.Minute, .ShiftTime.TimeOfDay.TotalMinutes + 1440, newCurrentDate.Date)
                        Else
                            .ShiftStart = DateAdd(DateInterval.Minute, .ShiftTime.TimeOfDay.TotalMinutes, newCurrentDate.Date)
                        End If
                    End If
                    ' ShiftEnd is counted from ShiftStart, so a next-day ShiftStart set above
                    ' carries into it. A 06:00 start with 480 minutes ends at 14:00.
                    .ShiftEnd = DateAdd(DateInterval.Minute, .ShiftDurationMinutes, .ShiftStart)
                    ' ChangeoverShift changes inside this loop. In this call, only periods after
                    ' the changeover period in collection order are compared against it; earlier
                    ' ones use whatever value it held on entry. The changeover period compares
                    ' equal to itself and keeps the same-day start.
                    If .ShiftChange = True Then
                        Me.MachinePeriods.ChangeoverShift = aPeriod
                    End If
                    .ShiftNameID = 0
                    .InputQuantity = 0
                    .InputQuantity2 = 0
                    .OutQuantity = 0
                    ' Only the Value of ShiftOutQuantity is set, so the object held by the period
                    ' stays in place.
                    .ShiftOutQuantity.Value = 0
                    .Stoppages = 0
                    .RunMinutes = 0
                    .StoppageMinutes = 0
                    .STDMinutes = 0
                    .TotalMinutes = 0
                    .SCADADownMinutes = 0
                    .Utilisation = 0
                    .Efficiency = 0
                    .Effectiveness = 0
                    .Status = ""
                End With
            Else
                With aPeriod
                    ' Total is dated on the day after newCurrentDate at its own time of day. Its
                    ' ShiftStart and ShiftEnd are not touched here.
                    .PeriodStart = DateAdd(DateInterval.Minute, .ShiftTime.TimeOfDay.TotalMinutes, newCurrentDate.Date.AddDays(1))
                    .ShiftNameID = 0
                    .InputQuantity = 0
                    .InputQuantity2 = 0
                    .OutQuantity = 0
                    .ShiftOutQuantity.Value = 0
                    .Stoppages = 0
                    .RunMinutes = 0
                    .StoppageMinutes = 0
                    .STDMinutes = 0
                    .TotalMinutes = 0
                    .SCADADownMinutes = 0
                    .Utilisation = 0
                    .Efficiency = 0
                    .Effectiveness = 0
                    .Status = ""
                End With
            End If
        Next aPeriod

        ' These counters are cleared once per call, after all periods, so they restart together
        ' with the period figures.
        Me.CRCCount = 0
        Me.RFLossCount = 0
        Me.PowerLossCount = 0
        Exit Sub
ClearGrid_Error:
        ' Resume Next continues with the statement after the one that failed. A failure inside the
        ' loop therefore skips only that statement, and clearing goes on for the remaining fields
        ' and periods.
        WriteErrors("ClearGrid", Err)
        Resume Next
    End Sub
    Public Sub AutoFitFlexGrid()
    End Sub
    ''' <summary>
    ''' Builds the grid columns, loads this PLC's shifts into MachinePeriods, adds a Total period,
    ''' and sets the current shift number and its date. LoadError is passed by reference: any
    ''' exception sets it and disables timerMachine. The error box is shown only when the flag was
    ''' False on entry, so a caller reusing the same flag sees at most one box.
    ''' </summary>
    Public Sub PopulateGrid(ByRef LoadError As Boolean)
        'Purpose:   Populates MachinePeriods Collection with data from the database and thence
        '           into the Grid
        Dim NewShift As Integer

        Dim stSQL As String
        Dim adr As SqlDataAdapter
        Dim tbl As DataTable
        Dim row As DataRow

        Dim ShiftTime As Date
        Dim ChangeoverShift As Boolean
        Dim ShiftIsChangeover As Boolean

        Dim ThisHour As Integer
        Dim StartHour As Integer

        Dim StopProcessing As Boolean

        Try

            ' The grid is read-only, with fixed rows, column order and sizes. Headers wrap within
            ' 55 pixels, and selected cells keep a white background and black text.
            With MachineGrid
                .Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToOrderColumns = False
                .AllowUserToResizeColumns = False
                .AllowUserToResizeRows = False
                .EnableHeadersVisualStyles = False
                .ShowCellToolTips = True

                .ColumnHeadersDefaultCellStyle.BackColor = Color.LightGray
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .ColumnHeadersHeight = 55
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.True
                .RowHeadersVisible = False
                .GridColor = Color.Black
                .DefaultCellStyle.SelectionBackColor = Color.White
                .DefaultCellStyle.SelectionForeColor = Color.Black
                .Columns.Add("Period", "Period")
                .Columns("Period").Width = 55
                .Columns("Period").SortMode = DataGridViewColumnSortMode.NotSortable
                'Add Shift Name
                .Columns.Add("Shift", "Shift")
                .Columns("Shift").Width = 50
                .Columns("Shift").SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns.Add("Shift Time", "Shift Time")
                .Columns("Shift Time").Width = 40
                .Columns("Shift Time").SortMode = DataGridViewColumnSortMode.NotSortable
                ' The three quantity columns take their header text from InQuantityField2,
                ' InQuantityField and OutQuantityField. A column whose field is empty is still
                ' added but hidden, so lookups by column name still find it.
                .Columns.Add("Input Quantity2", InQuantityField2)
                .Columns("Input Quantity2").Width = 60
                .Columns("Input Quantity2").SortMode = DataGridViewColumnSortMode.NotSortable
                If InQuantityField2 = vbNullString Then
                    .Columns("Input Quantity2").Visible = False
                End If
                .Columns.Add("Input Quantity", InQuantityField)
                .Columns("Input Quantity").Width = 60
                .Columns("Input Quantity").SortMode = DataGridViewColumnSortMode.NotSortable
                If InQuantityField = vbNullString Then
                    .Columns("Input Quantity").Visible = False
                End If
                .Columns.Add("Out Quantity", OutQuantityField)
                .Columns("Out Quantity").Width = 60
                .Columns("Out Quantity").SortMode = DataGridViewColumnSortMode.NotSortable
                If OutQuantityField = vbNullString Then
                    .Columns("Out Quantity").Visible = False
                End If
            End With
            With MachineGrid
                .Columns.Add("Stoppages", "Stoppages")
                .Columns("Stoppages").Width = 60
                .Columns("Stoppages").SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns.Add("Stoppage Minutes", "Stoppage Minutes")
                .Columns("Stoppage Minutes").Width = 50
                .Columns("Stoppage Minutes").SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns.Add("Run Minutes", "Run Minutes")
                .Columns("Run Minutes").Width = 50
                .Columns("Run Minutes").SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns.Add("STD Minutes", "STD Minutes")
                .Columns("STD Minutes").Width = 50
                .Columns("STD Minutes").SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns.Add("Total Minutes", "Total Minutes")
                .Columns("Total Minutes").Width = 60
                .Columns("Total Minutes").SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns.Add("SCADA Down Minutes", "SCADA Down Minutes")
                .Columns("SCADA Down Minutes").Width = 50
                .Columns("SCADA Down Minutes").SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns.Add("Utilisation", "Utilisation")
                .Columns("Utilisation").Width = 50
                .Columns("Utilisation").SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns.Add("Efficiency", "Efficiency")
                .Columns("Efficiency").Width = 50
                .Columns("Efficiency").SortMode = DataGridViewColumnSortMode.NotSortable
                ' The space after the hyphen gives the wrapping header a break point, so the word
                ' can split across two lines in the 50-pixel column.
                .Columns.Add("Effectiveness", "Effective- ness")
                .Columns("Effectiveness").Width = 50
                .Columns("Effectiveness").SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns.Add("Status", "Status")
                .Columns("Status").Width = 60
                .Columns("Status").SortMode = DataGridViewColumnSortMode.NotSortable
            End With

            'Collect data from database
            stSQL = "SELECT "
            stSQL = stSQL & "[Shift].[ShiftName], "
            stSQL = stSQL & "[Shift].[ShiftTime], "
            stSQL = stSQL & "[Shift].[ShiftDurationMinutes], "
            stSQL = stSQL & "[Shift].[ChangeOver] "
            stSQL = stSQL & "FROM [Shift]"
            stSQL = stSQL & "INNER JOIN [ShiftPLC] ON [ShiftPLC].ShiftID = [Shift].ShiftID "
            ' Only shifts linked to this PLCID through ShiftPLC are read. CInt turns PLCID into an
            ' integer before it is joined into the statement text.
            stSQL = stSQL & "WHERE [ShiftPLC].[PLCID] = " & CInt(PLCID) & ""
            adr = New SqlDataAdapter
            tbl = GetTable("Shift", adr, modRoutines.conCore, stSQL, False)

            ' NewShift counts rows from 1, so after the loop NewShift - 1 is the number of shifts
            ' read. Three rows leave it at 4 and NumberOfShifts at 3.
            NewShift = 1
            For Each row In tbl.Rows
                MachinePeriods.Parent = Me
                ' A null ChangeOver counts as not a changeover. The local ShiftTime keeps the time
                ' of the last changeover row; if there is none it keeps the Date default, and the
                ' Total period below is created with that value.
                ShiftIsChangeover = False
                If Not IsDBNull(row.Item("ChangeOver")) Then
                    ShiftIsChangeover = CBool(row.Item("ChangeOver"))
                    If ShiftIsChangeover Then
                        ShiftTime = CDate(row.Item("ShiftTime"))
                    End If
                End If
                MachinePeriods.Add(row.Item("ShiftName").ToString, CDate(row.Item("ShiftTime")), _
                  CInt(row.Item("ShiftDurationMinutes")), ShiftIsChangeover)
                If ShiftIsChangeover Then
                    ' Me.ShiftChange keeps only the time of day, because the changeover row's
                    ' ShiftTime passes through its short time string before CDate.
                    Me.ShiftChange = CDate(row.Item("ShiftTime").ToShortTimeString)
                End If
                NewShift += 1
            Next row
            ' The table is released once its rows have been copied into MachinePeriods.
            Call tbl.Dispose()
            Me.NumberOfShifts = CShort(NewShift - 1)
            ' Total is added last, with zero duration and no changeover flag, after the shift
            ' count has been taken, so NumberOfShifts does not include it.
            MachinePeriods.Add("Total", ShiftTime, 0, False)
            Call LoadReload()
            StopProcessing = False
            NewShift = 1
            ' The walk starts at the hour of the first period's ShiftStart, as it stands after
            ' LoadReload, and steps one hour at a time. ThisHour wraps at 24, so it passes through
            ' every hour within 24 steps and always meets Hour(Now), which ends the loop.
            StartHour = MachinePeriods.Item(0).ShiftStart.Hour
            ThisHour = StartHour
            While StopProcessing = False
                ' When the walk reaches the current hour, NewShift is the shift in force and
                ' becomes Me.ShiftTime. myCurrentDate is today, moved back one day only if the
                ' walk crossed midnight and this shift is not the changeover shift.
                If Hour(Now) = ThisHour Then
                    Me.ShiftTime = CShort(NewShift)
                    If Me.ShiftChangeoverNumber = NewShift Then
                        Me.myCurrentDate = Now.Date
                    Else
                        Me.myCurrentDate = Now.Date
                        If ChangeoverShift Then
                            Me.myCurrentDate = Me.myCurrentDate.AddDays(-1)
                        End If
                    End If
                    Exit While
                Else
                    ThisHour += 1
                    ' Crossing midnight sets the local ChangeoverShift flag, which the branch
                    ' above uses to move myCurrentDate back one day.
                    If ThisHour = 24 Then
                        ThisHour = 0
                        ChangeoverShift = True
                    End If
                    If MachinePeriods.Item(NewShift).ShiftStart.ToShortTimeString = "" Then
                        'Do Nothing
                    Else
                        ' NewShift advances when the walk reaches the start hour of
                        ' Item(NewShift), and wraps from NumberOfShifts back to 1. Suppose
                        ' Item(0), Item(1) and Item(2) start at 06:00, 14:00 and 22:00 and the
                        ' clock reads 15:00. NewShift becomes 2 when the walk reaches hour 14, and
                        ' at hour 15 ShiftTime is set to 2 with today's date.
                        If MachinePeriods.Item(NewShift).ShiftStart.Hour = ThisHour Then
                            NewShift = NewShift + 1
                            If NewShift > NumberOfShifts Then
                                NewShift = 1
                            End If
                        End If
                    End If
                End If
            End While
            AutoFitFlexGrid()
        Catch ex As Exception

            If Not LoadError Then
                LoadError = True
                mfrmScada.timerMachine.Enabled = False
                modRoutines.startMsgBox(ex.Message, ex.Source.ToString & " - PopulateGrid", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

#End Region

End Class
