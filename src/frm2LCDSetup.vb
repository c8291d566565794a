' Sets up the text rows of a serially connected panel for the machine picked in cmbMachine, and
' sends that panel maintenance commands. Rows are built from the machine's shifts, products and
' stoppage categories by ButSetupfromDB_Click, or read back from the panel by butReadAll_Click,
' then written out by ButSaveAll_Click; the region counters and start/end offsets held in the
' form's fields carry the layout between these steps. Every command is a 26-character frame:
' "<^>", the slave number, a checksum from thisMachine.CRC_Send in byte 4, data in bytes 5-22, and
' a command letter between "(" and ")". Each frame is written to mfrmScada.thisCommPort, and
' replies come back through mfrmScada.ReadRFBytes. The longer commands are wrapped in
' ShowMaintenanceScreens and LockTheScreen calls, which put a status screen on the panel and
' disable the form's controls while frames are in flight. Two side grids filled from SQL Server
' supply text that can be dragged into the PLC column.
Imports System.Data.SqlClient

Partial Public Class frm2LCDSetup
    Inherits Form
    ''' <summary>
    ''' Owns the serial port and the reply reader; every frame this form sends goes through its
    ''' thisCommPort and ReadRFBytes, so it has to be set before any button is used.
    ''' </summary>
    Public mfrmScada As frmScada
    ''' <summary>
    ''' List bound to cmbMachine when the form loads; thisMachine is picked from it by name, so it
    ''' has to be set before Load runs.
    ''' </summary>
    Public mMachines As Machines
#Region "Declarations"
    ''' <summary>
    ''' Machine matched by name from mMachines, both in Load and on each selection change; every
    ''' frame takes its SlaveNumber and CRC_Send. If no name matches at load, it stays Nothing.
    ''' </summary>
    Dim thisMachine As Machine
    Dim inBuffer(32) As String
    ''' <summary>
    ''' Row counts per region of the panel layout. ButSetupfromDB_Click or butReadAll_Click sets
    ''' them, and ButSaveAll_Click reads them. NoCategory is set only by ButSetupfromDB_Click, so a
    ''' read leaves it at its last value.
    ''' </summary>
    Dim NoShifts As Integer = 0
    Dim NoProducts As Integer = 0
    Dim NoCategory As Integer = 0
    Dim NoStoppages As Integer = 0
    ''' <summary>
    ''' Total rows in DataGridView1. A grid that was never filled, or a read whose header gave no
    ''' rows, leaves this at zero or below, and ButSaveAll_Click then refuses to write.
    ''' </summary>
    Dim NoRows As Integer = 0

    ''' <summary>
    ''' ButSetupfromDB_Click sets this to the 4 fixed header rows, while butReadAll_Click uses it as
    ''' a running row cursor when labelling regions.
    ''' </summary>
    Dim NoStartLine As Integer = 0

    ''' <summary>
    ''' Byte offsets of each region in the panel's text memory, at 16 bytes per row.
    ''' ButSaveAll_Click sends each one as a high/low byte pair, adding 16 back onto StoppageEnd.
    ''' </summary>
    Dim ShiftStart As Integer = 0
    Dim ShiftEnd As Integer = 0
    Dim ProductStart As Integer = 0
    Dim ProductEnd As Integer = 0
    Dim StoppageStart As Integer = 0
    Dim StoppageEnd As Integer = 0
    ''' <summary>
    ''' Set by butUnlock_Click after the frmLogout dialog returns OK; LockTheScreen enables
    ''' GroupBox4 only while it is True.
    ''' </summary>
    Dim UnlockSettings As Boolean = False
    ''' <summary>
    ''' Hidden button hosted inside DataGridView1; it is hidden again whenever a cell edit ends and
    ''' on every row ButSaveAll_Click writes.
    ''' </summary>
    Public WithEvents Button1 As New System.Windows.Forms.Button
#End Region

#Region "Create the Screen"

    ''' <summary>
    ''' Gives DataGridView1 three columns, binds cmbMachine to mMachines, picks thisMachine by the
    ''' shown name and fills the two side grids. Any exception goes to startMsgBox and leaves the
    ''' later steps undone; an example is thisMachine staying Nothing when no name matches.
    ''' </summary>
    Private Sub frmLCDSetup_Load(sender As Object, _
                                 e As EventArgs) _
            Handles MyBase.Load
#Region "Declarations"
        ' One adapter serves both queries; GetTable replaces its SelectCommand each time.
        Dim thisDataAdapter As New SqlDataAdapter
        Dim thisDataTable As DataTable
        Dim SqlString As String
#End Region

        Try
            With DataGridView1
                Button1.Visible = False
                ' Added to the grid's Controls rather than the form's, so any position given to it
                ' is in grid coordinates.
                .Controls.Add(Button1)
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToOrderColumns = False
                .AllowUserToResizeColumns = False
                .AllowUserToResizeRows = False
                .ColumnHeadersDefaultCellStyle.BackColor = Color.LightGray
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.True

                .RowHeadersDefaultCellStyle.BackColor = Color.LightGray
                .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders

                .GridColor = Color.Black

                ' Index holds the row's byte offset (0, 16, 32 ...), which ButSaveAll_Click sends
                ' as the row address.
                .Columns.Add("Index", "Index")
                .Columns("Index").Width = 40
                .Columns("Index").SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns("Index").ReadOnly = True

                ' PLC holds text read back from the panel or dropped in from the side grids; it
                ' cannot be typed into.
                .Columns.Add("PLC", "PLC")
                .Columns("PLC").Width = 110
                .Columns("PLC").SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns("PLC").ReadOnly = True

                ' Scada is the only editable column; its text is what ButSaveAll_Click writes to
                ' the panel.
                .Columns.Add("Scada", "Scada")
                .Columns("Scada").Width = 110
                .Columns("Scada").SortMode = DataGridViewColumnSortMode.NotSortable

                ' The selection is later matched back to a Machine by the displayed MachineName,
                ' not by the PLCID value member.
                With cmbMachine  'Machines DropDown
                    .ValueMember = "PLCID"
                    .DisplayMember = "MachineName"
                    .DataSource = mMachines
                    .SelectedItem = 0
                End With

                'Get a thisMachine Object
                For Each TestMachine As Machine In mMachines
                    ' Compared against cmbMachine.Text. With duplicate names the last match wins;
                    ' with no match, thisMachine keeps its earlier value.
                    If TestMachine.MachineName = cmbMachine.Text Then
                        thisMachine = TestMachine
                    End If
                Next

                ' Stoppage codes for the machine's group, joined to their category. Single quotes
                ' in the group name are doubled, so A'B is sent as A''B.
                SqlString = "SELECT Category.CategoryID as StoppageCategoryCode, Category.Description as StoppageCategoryName, "
                SqlString &= "DelayCode.ACode as StoppageCode, DelayCode.Description as StoppageName "
                SqlString &= "FROM DelayCode "
                SqlString &= "INNER JOIN Category ON DelayCode.CategoryID = Category.CategoryID "
                SqlString &= "WHERE DelayCode.GroupName = '" & Replace(thisMachine.GroupName, "'", "''") & "' "
                SqlString &= "ORDER BY Category.Description, DelayCode.Description"

                ' Shown in DataGridView2, whose cells can be dragged into the PLC column.
                thisDataTable = GetTable("StoppageCategory", thisDataAdapter, conCore, SqlString, False)
                DataGridView2.DataSource = thisDataTable

                ' Items of the group in ListOrder, skipping those with no ListOrder. The standard
                ' speed comes from a function named dbo.[StandardSpeed_<MachineName>], with any ]
                ' in the name doubled so it stays inside the brackets, and a NULL result is shown
                ' as 0.
                SqlString = "SELECT [GroupItemID], " & vbNewLine
                SqlString &= "[ItemNumber], " & vbNewLine
                SqlString &= "[Std Speed] = ISNULL((dbo.[StandardSpeed_" & Replace(thisMachine.MachineName, "]", "]]") & "] (GroupItem.ItemNumber)),0) " & vbNewLine
                SqlString &= "FROM [GroupItem] " & vbNewLine
                SqlString &= "WHERE [GroupName] = '" & Replace(thisMachine.GroupName, "'", "''") & "' " & vbNewLine
                SqlString &= "AND NOT [ListOrder] IS NULL " & vbNewLine
                SqlString &= "ORDER BY [ListOrder] "

                thisDataTable = GetTable("GroupItem", thisDataAdapter, conCore, SqlString, False)
                DataGridView3.DataSource = thisDataTable

            End With
        Catch ex As Exception
            ' The grid columns added before a failure stay in place.
            startMsgBox(ex.Message, ex.Source.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#Region "Screen Buttons"

    ''' <summary>
    ''' Lets the user edit the slave number and sensor settings in frmSlaveNumber, then sends them
    ''' in one "S" frame addressed to the old slave number. The machine's SlaveNumber changes only
    ''' if a reply byte arrives within half a second. Either way, the reset screen is then sent to
    ''' the new number.
    ''' </summary>
    Private Sub butSlavenumber_Click(sender As Object,
                                     e As EventArgs) _
            Handles butSlavenumber.Click
#Region "Declarations"
        ' Indexes 0 to 25 give the 26 characters every frame in this form uses.
        Dim thisCommandBuffer(25) As Char
        Dim ComOldSlaveValue As String = thisMachine.SlaveNumber
        Dim ComNewSlaveValue As String = thisMachine.SlaveNumber
        ' The dialog defaults are held as strings because they pass through text boxes; they are
        ' converted to numbers only when the frame is built.
        Dim ComDisplayCounterValue As String = 0
        Dim ComSen0DeTimeLValue As String = 50
        Dim ComSen0DeTimeHValue As String = 50
        Dim ComSen1DeTimeLValue As String = 50
        Dim ComSen1DeTimeHValue As String = 50
        Dim ComSen3DeTimeLValue As String = 50
        Dim ComSen3DeTimeHValue As String = 50
        Dim ComDebounce0Port As Integer = 0
        Dim ComDebounce1Port As Integer = 0
        Dim ComSirenValue As String = 2
        Dim Comms1 As String
        Dim lngWait As Double
        Dim timeVariable As Double
#End Region

        ' Any runtime error jumps to PROC_ERR, which restores the reset screen and unlocks the
        ' form; one example is a non-numeric entry reaching Chr.
        On Error GoTo PROC_ERR

        Dim ctrlSlaveNumber As New frmSlaveNumber
        With ctrlSlaveNumber
            .ComOldSlave.Text = ComOldSlaveValue
            .ComNewSlave.Text = ComNewSlaveValue

            .ComDisplayCounter.Text = ComDisplayCounterValue
            .ComSen0DeTimeL.Text = ComSen0DeTimeLValue
            .ComSen0DeTimeH.Text = ComSen0DeTimeHValue
            .ComSen1DeTimeL.Text = ComSen1DeTimeLValue
            .ComSen1DeTimeH.Text = ComSen1DeTimeHValue
            .ComSen3DeTimeL.Text = ComSen3DeTimeLValue
            .ComSen3DeTimeH.Text = ComSen3DeTimeHValue
            .ComSiren.Text = ComSirenValue
            .ComUseDebounce0Port.Text = .GetYesNoString(ComDebounce0Port)
            .ComUseDebounce1Port.Text = .GetYesNoString(ComDebounce1Port)

            ' Cancel sends nothing and re-enables the form.
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                .Close()
                .Dispose()
                MsgBox("Setting Slave Number canceled. Please set again!")
                LockTheScreen(True)
                Exit Sub
            Else
                ComOldSlaveValue = .ComOldSlave.Text
                ComNewSlaveValue = .ComNewSlave.Text

                ComDisplayCounterValue = .ComDisplayCounter.Text
                ComSen0DeTimeLValue = .ComSen0DeTimeL.Text
                ComSen0DeTimeHValue = .ComSen0DeTimeH.Text
                ComSen1DeTimeLValue = .ComSen1DeTimeL.Text
                ComSen1DeTimeHValue = .ComSen1DeTimeH.Text
                ComSen3DeTimeLValue = .ComSen3DeTimeL.Text
                ComSen3DeTimeHValue = .ComSen3DeTimeH.Text
                ComSirenValue = .ComSiren.Text
                ComDebounce0Port = .GetYesNoValue(.ComUseDebounce0Port.Text)
                ComDebounce1Port = .GetYesNoValue(.ComUseDebounce1Port.Text)

                .Close()
                .Dispose()
            End If
            ctrlSlaveNumber = Nothing

            'Freeze screen
            LockTheScreen(False)
            'Show Setting Slave Number Screen
            ShowMaintenanceScreens(MaintenanceType.NewSlave, ComOldSlaveValue)

            ' Byte 3 carries the old address, so the panel still set to that number receives the
            ' frame; byte 5 carries the new number.
            thisCommandBuffer(0) = "<"
            thisCommandBuffer(1) = "^"
            thisCommandBuffer(2) = ">"
            thisCommandBuffer(3) = Chr(ComOldSlaveValue)
            thisCommandBuffer(4) = "0"
            thisCommandBuffer(5) = Chr(ComNewSlaveValue)
            ' Debounce times travel divided by 5, so the default 50 goes out as character code 10.
            ' Chr takes an Integer, so 52 gives 10.4 and goes out as 10.
            thisCommandBuffer(6) = Chr(ComSen0DeTimeLValue / 5)
            thisCommandBuffer(7) = Chr(ComSen0DeTimeHValue / 5)
            thisCommandBuffer(8) = Chr(ComSen1DeTimeLValue / 5)
            thisCommandBuffer(9) = Chr(ComSen1DeTimeHValue / 5)
            thisCommandBuffer(10) = Chr(ComSen3DeTimeLValue / 5)
            thisCommandBuffer(11) = Chr(ComSen3DeTimeHValue / 5)
            thisCommandBuffer(12) = Chr(ComDisplayCounterValue)
            thisCommandBuffer(13) = Chr(ComSirenValue)
            thisCommandBuffer(14) = "0"
            thisCommandBuffer(15) = Chr(ComDebounce0Port)
            thisCommandBuffer(16) = Chr(ComDebounce1Port)
            ' Bytes 17-22 are padding.
            For NewIndex = 17 To 22
                thisCommandBuffer(NewIndex) = "0"
            Next
            thisCommandBuffer(23) = "("
            thisCommandBuffer(24) = "S"
            thisCommandBuffer(25) = ")"
            ' Byte 4 holds "0" while thisMachine.CRC_Send runs and then receives its result; every
            ' frame in this form keeps this order.
            thisCommandBuffer(4) = Chr(thisMachine.CRC_Send(thisCommandBuffer, 25))

            'Write
            mfrmScada.thisCommPort.Write(New String(thisCommandBuffer))

            'Wait for prompt reply
            timeVariable = DateAndTime.Timer
            ' A half-second pause; DoEvents keeps the form painting meanwhile. Any arrived byte
            ' counts as success, and its content is not checked.
            lngWait = timeVariable + 0.5
            Do Until DateAndTime.Timer >= lngWait
                My.Application.DoEvents()
            Loop

            If mfrmScada.thisCommPort.BytesToRead > 0 Then
                Comms1 = mfrmScada.ReadRFBytes
                ' From here on, later frames from this form go to the new number.
                thisMachine.SlaveNumber = ComNewSlaveValue
                MsgBox("Slave Number set OK!")
            Else
                MsgBox("Error setting Slave Number. Please set again!")
            End If

            ' Sent to the new number even when setting the number failed.
            ShowMaintenanceScreens(MaintenanceType.ResetPLC, ComNewSlaveValue)
            LockTheScreen(True)

        End With

        Exit Sub

' Resets using thisMachine.SlaveNumber, which still holds the old number unless the failure came
' after the success branch.
PROC_ERR:
        MsgBox("Error Setting Slave Number. Please set again!")
        ShowMaintenanceScreens(MaintenanceType.ResetPLC, thisMachine.SlaveNumber)
        LockTheScreen(True)

    End Sub

    ''' <summary>
    ''' Requests the panel's layout with a "Z" frame and rebuilds DataGridView1 with that many rows,
    ''' then fetches each row's text with an "A" frame. Bytes 5-16 of the header reply hold three
    ''' start/end offset pairs, high byte first, which set the counters and offsets that
    ''' ButSaveAll_Click uses. Every empty reply asks the user whether to retry.
    ''' </summary>
    Private Sub butReadAll_Click(sender As Object, e As EventArgs) Handles butReadAll.Click
#Region "Declarations"
        Dim intX As Integer
        ' Replaced by mfrmScada.myBuffer once the header reply arrives; each entry is read as one
        ' character.
        Dim strCommand2() As String = New String(32) {}
        Dim thisCommandBuffer(25) As Char
        Dim inBufferString As String = ""
#End Region

        On Error GoTo ErrorHandler

        LockTheScreen(False)
        Me.Cursor = Cursors.WaitCursor

        ' Loops until a header reply arrives; answering No leaves through LeaveSub, which unlocks
        ' the form.
        While inBufferString.Length = 0
            thisCommandBuffer(0) = "<"
            thisCommandBuffer(1) = "^"
            thisCommandBuffer(2) = ">"
            ' The "Z" request carries only the slave number; bytes 5-22 are "0".
            thisCommandBuffer(3) = Chr(thisMachine.SlaveNumber)
            thisCommandBuffer(4) = "0"
            For NewIndex = 5 To 22
                thisCommandBuffer(NewIndex) = "0"
            Next
            thisCommandBuffer(23) = "("
            thisCommandBuffer(24) = "Z"
            thisCommandBuffer(25) = ")"
            thisCommandBuffer(4) = Chr(thisMachine.CRC_Send(thisCommandBuffer, 25))

            'Write
            mfrmScada.thisCommPort.DiscardInBuffer()
            ' Clearing both buffers keeps leftover bytes from an earlier exchange from being taken
            ' as the header reply.
            mfrmScada.thisCommPort.DiscardOutBuffer()
            mfrmScada.thisCommPort.Write(New String(thisCommandBuffer))

            'Wait for reply
            inBufferString = mfrmScada.ReadRFBytes()

            ' An empty reply prompts the user; Yes goes round the loop and sends the header
            ' request again.
            If inBufferString.Length = 0 Then
                If MessageBox.Show("Error Reading, Continue? Yes or No", My.Application.Info.ProductName,
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
                    GoTo LeaveSub
                End If
            Else
                Exit While
            End If
        End While
        ' The header fields are taken from myBuffer, not from inBufferString.
        strCommand2 = mfrmScada.myBuffer

        ' The grid and counters are cleared before parsing, so a bad header leaves an empty grid.
        DataGridView1.Rows.Clear()
        NoRows = 0
        NoStartLine = 0

        ' Each offset is high byte * 256 + low byte: codes 0 and 64 give 64, and codes 1 and 0
        ' give 256. A region's row count is its span divided by 16, so a span from 64 to 128 means
        ' 4 shifts; a span that is not a multiple of 16 is rounded when stored.
        ShiftStart = (Asc(strCommand2(5)) * 256) + Asc(strCommand2(6))
        ShiftEnd = (Asc(strCommand2(7)) * 256) + Asc(strCommand2(8))
        NoShifts = (ShiftEnd - ShiftStart) / 16

        ProductStart = (Asc(strCommand2(9)) * 256) + Asc(strCommand2(10))
        ProductEnd = (Asc(strCommand2(11)) * 256) + Asc(strCommand2(12))
        NoProducts = (ProductEnd - ProductStart) / 16

        StoppageStart = (Asc(strCommand2(13)) * 256) + Asc(strCommand2(14))
        StoppageEnd = (Asc(strCommand2(15)) * 256) + Asc(strCommand2(16))
        NoStoppages = (StoppageEnd - StoppageStart) / 16
        ' The panel sends the address just past the last row; StoppageEnd holds the last row's offset,
        ' as ButSetupfromDB sets it and ButSaveAll uses it, so a Write after a Read adds no blank row.
        StoppageEnd -= 16

        ' The 4 start lines are assumed, not read. The stoppage span counts category rows and
        ' stoppage rows alike, matching the layout ButSetupfromDB_Click builds.
        NoRows = 4 + NoShifts + NoProducts + NoStoppages

        ' A zero or negative count stops here with the form unlocked; an end offset below its
        ' start produces one.
        If NoRows <= 0 Then
            MessageBox.Show("Problem reading Values" & vbNewLine & "Rows = " & NoRows, My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            GoTo LeaveSub
        Else
            DataGridView1.RowCount = NoRows
        End If

        Dim strCount As Integer = 0
        Dim thisCount As Integer = 1
        ' Labels here are numbered from 1, while ButSetupfromDB_Click numbers shifts and products
        ' from 0. Each For loop's bounds are fixed on entry, so raising NoStartLine inside a loop
        ' only moves the next loop's start.
        For i = 0 To 3
            DataGridView1.Rows(i).HeaderCell.Value = "Start Line " & thisCount
            DataGridView1.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
            thisCount = thisCount + 1
            NoStartLine = NoStartLine + 1
        Next
        thisCount = 1
        For i = NoStartLine To NoShifts - 1 + NoStartLine
            DataGridView1.Rows(i).HeaderCell.Value = "Shift " & thisCount
            thisCount = thisCount + 1
            NoStartLine = NoStartLine + 1
        Next
        thisCount = 1
        For i = NoStartLine To NoProducts - 1 + NoStartLine
            DataGridView1.Rows(i).HeaderCell.Value = "Product " & thisCount
            thisCount = thisCount + 1
            NoStartLine = NoStartLine + 1
        Next
        thisCount = 1
        ' Every row in the stoppage region is labelled "Stoppage", none "Category", so
        ' ButSaveAll_Click gathers no categories from rows read here.
        For i = NoStartLine To NoStoppages - 1 + NoStartLine
            DataGridView1.Rows(i).HeaderCell.Value = "Stoppage " & thisCount
            thisCount = thisCount + 1
            NoStartLine = NoStartLine + 1
        Next
        ' Bytes 5-6 carry the row number itself (0, 1, 2 ...), high byte first, so row 300 goes
        ' out as 1 and 44. The Index cell instead receives strCount, which steps by 16.
        For intX = 0 To NoRows - 1
' Retry point: the frame is rebuilt and sent again for the same row.
read_PLC_again:
            thisCommandBuffer(0) = "<"
            thisCommandBuffer(1) = "^"
            thisCommandBuffer(2) = ">"
            thisCommandBuffer(3) = Chr(thisMachine.SlaveNumber)
            thisCommandBuffer(4) = "0"
            thisCommandBuffer(5) = Chr(intX \ 256)
            thisCommandBuffer(6) = Chr(intX Mod 256)
            For NewIndex = 7 To 22
                thisCommandBuffer(NewIndex) = "0"
            Next
            thisCommandBuffer(23) = "("
            thisCommandBuffer(24) = "A"
            thisCommandBuffer(25) = ")"
            thisCommandBuffer(4) = Chr(thisMachine.CRC_Send(thisCommandBuffer, 25))
            'Write and Wait For PLc Message
            mfrmScada.thisCommPort.DiscardInBuffer()
            mfrmScada.thisCommPort.Write(New String(thisCommandBuffer))

            'Update screen and wait
            DataGridView1.CurrentCell = DataGridView1.Rows(intX).Cells(1)
            ' The current cell was just moved to this row's PLC column; this shows read progress,
            ' and the reply is written into that cell.
            Me.Refresh()

            inBufferString = mfrmScada.ReadRFBytes()

            ' Yes resends this row; No abandons the rest of the read.
            If inBufferString.Length = 0 Then
                If MessageBox.Show("Error Reading, Continue? Yes or No", My.Application.Info.ProductName,
                       MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    GoTo read_PLC_again
                Else
                    GoTo LeaveSub
                End If
            End If

            ' The reply fills both PLC and Scada, so a write straight after a read sends back the
            ' text that was read.
            DataGridView1.CurrentCell.Value = inBufferString
            DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(2).Value = inBufferString
            DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(0).Value = strCount
            Me.Refresh()

            strCount = strCount + 16
        Next

LeaveSub:
        LockTheScreen(True)
        Me.Cursor = Cursors.Default
        Exit Sub

' Resume Next carries on with the statement after the failing one, so one bad row shows a message
' and the loop continues.
ErrorHandler:
        MsgBox(Err.Description, vbCritical + vbOKOnly, Err.Source.ToString & " - butReadAll_Click")
        Err.Clear()
        Resume Next

    End Sub

    Private Sub DataGridView1_CellBeginEdit(sender As Object,
                                            e As DataGridViewCellCancelEventArgs) _
            Handles DataGridView1.CellBeginEdit

    End Sub

    ''' <summary>
    ''' Re-reads one row from the panel with an "A" frame addressed by the clicked row's number and
    ''' puts the reply in its PLC cell. There is no retry; an empty reply leaves the cell empty.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, _
                                        e As DataGridViewCellEventArgs) _
            Handles DataGridView1.CellClick
#Region "Declarations"
        Dim thisCommandBuffer(25) As Char
#End Region

        On Error GoTo PROC_ERR

        ' Only a click in the Scada column re-reads that row, and the reply lands in the PLC cell.
        ' Mono raises CellClick before it marks the clicked cell Selected (Windows after), so there
        ' the click on the Scada cell itself counts.
        If DataGridView1.CurrentRow.Cells("Scada").Selected OrElse e.ColumnIndex = DataGridView1.Columns("Scada").Index Then
            'Get the Cell select in the Scada column
            Cursor = Cursors.WaitCursor
            mfrmScada.thisCommPort.DiscardInBuffer()
            ' The row number is held as a String, and the arithmetic below converts it back: row
            ' 300 gives Int(300/256) = 1 and 300 Mod 256 = 44.
            Dim strCount As String = DataGridView1.CurrentRow.Index
            thisCommandBuffer(0) = "<"
            thisCommandBuffer(1) = "^"
            thisCommandBuffer(2) = ">"
            thisCommandBuffer(3) = Chr(thisMachine.SlaveNumber)
            thisCommandBuffer(4) = "0"
            thisCommandBuffer(5) = Chr(Int(strCount / 256))
            thisCommandBuffer(6) = Chr(strCount Mod 256)
            For NewIndex = 7 To 22
                thisCommandBuffer(NewIndex) = "0"
            Next
            thisCommandBuffer(23) = "("
            thisCommandBuffer(24) = "A"
            thisCommandBuffer(25) = ")"
            thisCommandBuffer(4) = Chr(thisMachine.CRC_Send(thisCommandBuffer, 25))
            'Write and Wait For PLc Message
            mfrmScada.thisCommPort.DiscardInBuffer()
            mfrmScada.thisCommPort.Write(New String(thisCommandBuffer))

            'Update screen and wait
            DataGridView1.CurrentCell = DataGridView1.Rows(strCount).Cells(1)
            Refresh()

            ' The reply goes into the clicked row's PLC cell, made current just above;
            ' Rows(strCount) turns the string back into an index.
            Dim inBufferString As String = mfrmScada.ReadRFBytes()

            DataGridView1.CurrentCell.Value = inBufferString
            Me.Refresh()
            Cursor = Cursors.Default
        End If

        Exit Sub

PROC_ERR:
        ' Shows the error and resumes with the statement after the failing one.
        MsgBox(Err.Description, 0 & 16, Err.Source.ToString & " - butReadAll_Click")
        Err.Clear()
        Resume Next
    End Sub

    ''' <summary>
    ''' Hides the grid-hosted Button1 whenever any cell edit ends.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Button1.Visible = False
    End Sub
#End Region

#End Region

#Region "Utilities"
    ''' <summary>
    ''' Loads the query result into a new DataSet under mTableName, reading the schema first so that
    ''' key, auto-increment and read-only flags are set. With UpdateQuery True, it also gives the
    ''' adapter delete and update commands from SqlCommandBuilder and an insert command from
    ''' BuildInsertCommand. On failure it shows the error and returns whatever table exists: Nothing
    ''' if the schema read failed, or the empty schema table if only the fill failed.
    ''' </summary>
    Public Function GetTable(mTableName As String,
                             mSqlDataAdapter As SqlDataAdapter,
                             connection As SqlClient.SqlConnection,
                             query As String,
                             UpdateQuery As Boolean) As DataTable
        Dim dataset As New DataSet

        Try
            ' The caller's adapter keeps this SelectCommand after the call returns.
            mSqlDataAdapter.SelectCommand = New SqlCommand(query, connection)
            ' This has to run first, because BuildInsertCommand reads AutoIncrement and ReadOnly
            ' from these columns.
            mSqlDataAdapter.FillSchema(dataset, SchemaType.Mapped, mTableName)
            If UpdateQuery Then
                ' The builder derives its commands from the select command set above.
                Dim sql As New SqlCommandBuilder(mSqlDataAdapter)
                mSqlDataAdapter.DeleteCommand = sql.GetDeleteCommand
                mSqlDataAdapter.InsertCommand = BuildInsertCommand(connection, dataset.Tables(mTableName))
                mSqlDataAdapter.UpdateCommand = sql.GetUpdateCommand
            End If
            mSqlDataAdapter.Fill(dataset, mTableName)
            Return dataset.Tables(mTableName)
        Catch ex As SqlException
            ' SqlException is caught before the general case; both report the error and fall
            ' through to the return below.
            startMsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source.ToString & " - GetTable")
        Catch ex As Exception
            startMsgBox(ex.Message, ex.Source.ToString & " - GetTable", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return dataset.Tables(mTableName)
    End Function
    Private Function BuildUpdateCommand(connection As SqlClient.SqlConnection, ByRef Data As DataTable) As SqlClient.SqlCommand
        Dim cmdText As String
        Dim sqlUpdateCommand As New SqlClient.SqlCommand

        sqlUpdateCommand.Connection = connection
        Dim sqlFields As String = ""
        Dim sqlWhere As String = ""
        For Each Field As DataColumn In Data.Columns
            If Field.AutoIncrement Then
                sqlWhere = Field.ColumnName & " = @" & Field.ColumnName
            Else
                If sqlFields <> "" Then sqlFields &= ", "
                sqlFields &= Field.ColumnName & " = @" & Field.ColumnName
            End If
            Dim param As New SqlClient.SqlParameter
            param.ParameterName = "@" & Field.ColumnName
            param.SourceColumn = Field.ColumnName
            sqlUpdateCommand.Parameters.Add(param)
        Next
        cmdText = "UPDATE " & Data.TableName & " SET " & sqlFields & " WHERE " & sqlWhere
        sqlUpdateCommand.CommandText = cmdText
        Return sqlUpdateCommand

    End Function

    Private Function BuildInsertCommand(connection As SqlClient.SqlConnection, ByRef Data As DataTable) As SqlClient.SqlCommand
        Dim cmdText As String
        Dim sqlInsertCommand As New SqlClient.SqlCommand

        sqlInsertCommand.Connection = connection
        Dim sqlFields As String = ""
        Dim sqlValues As String = ""
        Dim sqlIdentity As String = ""


        For Each Field As DataColumn In Data.Columns
            If Field.AutoIncrement Then
                ' With several auto-increment columns, only the last one's SELECT is kept.
                sqlIdentity = "SELECT SCOPE_IDENTITY() AS [" & Field.ColumnName & "]"
            ElseIf Field.ReadOnly Then
                Debug.Print("")
            Else
                If sqlFields <> "" Then sqlFields &= ", "
                sqlFields &= "[" & Field.ColumnName & "]"

                If sqlValues <> "" Then sqlValues &= ", "
                sqlValues &= "@" & Replace(Field.ColumnName, " ", "_")

                Dim param As New SqlClient.SqlParameter
                param.ParameterName = "@" & Replace(Field.ColumnName, " ", "_")
                param.SourceColumn = Field.ColumnName
                sqlInsertCommand.Parameters.Add(param)
            End If
        Next
        ' For example: INSERT INTO [T] ([A], [B C]) VALUES(@A, @B_C); SELECT SCOPE_IDENTITY() AS
        ' [ID].
        cmdText = "INSERT INTO [" & Data.TableName & "] (" & sqlFields & ") VALUES(" & sqlValues & ")"
        If sqlIdentity <> "" Then cmdText &= "; " & sqlIdentity
        sqlInsertCommand.CommandText = cmdText
        Return sqlInsertCommand
    End Function
#End Region

#Region "DataGridView"
    Private Sub DataGridView1_CellEnter(sender As Object,
                                        e As DataGridViewCellEventArgs) _
            Handles DataGridView1.CellEnter

    End Sub

    ''' <summary>
    ''' Accepts dragged text, such as a cell from DataGridView2 or DataGridView3, and writes it only
    ''' into the PLC column (index 1); drops anywhere else are ignored.
    ''' </summary>
    Private Sub DataGridView1_DragDrop(sender As Object,
                                       e As DragEventArgs) _
            Handles DataGridView1.DragDrop
#Region "Declarations"
        ' The drop point comes in screen coordinates; HitTest takes the grid's own.
        Dim pt As Point = DataGridView1.PointToClient(New Point(e.X, e.Y))
        Dim ht As DataGridView.HitTestInfo = DataGridView1.HitTest(pt.X, pt.Y)
#End Region

        ' Only the Cell case acts; every other case is left empty.
        Select Case ht.Type
            Case DataGridViewHitTestType.None

            Case DataGridViewHitTestType.Cell
                If ht.ColumnIndex = 1 Then
                    ' A drop on the PLC column writes the dragged text into the row under the cursor.
                    DataGridView1.Rows(ht.RowIndex).Cells(ht.ColumnIndex).Value = e.Data.GetData(DataFormats.Text).ToString()
                    DataGridView1.CurrentCell = DataGridView1.Rows(ht.RowIndex).Cells(ht.ColumnIndex)
                End If

            Case DataGridViewHitTestType.ColumnHeader

            Case DataGridViewHitTestType.TopLeftHeader

            Case DataGrid.HitTestType.ColumnResize

            Case DataGrid.HitTestType.RowResize

            Case DataGrid.HitTestType.Caption

            Case DataGrid.HitTestType.ParentRows

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Shows the copy effect only for text. With None, the grid raises no DragDrop for that drag.
    ''' </summary>
    Private Sub DataGridView1_DragEnter(sender As Object,
                                        e As DragEventArgs) _
            Handles DataGridView1.DragEnter

        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Opens frmTestComms modally with the shared port owner and the current machine, then disposes
    ''' it. The cursor is reset afterwards whether or not this failed.
    ''' </summary>
    Private Sub ButTestComms_Click(sender As Object,
                                   e As EventArgs) _
            Handles ButTestComms.Click

        Try
            'Show test Comms Screen
            With New frmTestComms
                .mfrmScada = mfrmScada
                .thisMachine = thisMachine
                .ShowDialog()
                .Dispose()
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Application.Info.ProductName,
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Any mouse button pressed inside a cell starts a copy drag of that cell's value; this is what
    ''' feeds DataGridView1_DragDrop.
    ''' </summary>
    Private Sub DataGridView3_MouseDown(sender As Object,
                                        e As System.Windows.Forms.MouseEventArgs) _
            Handles DataGridView3.MouseDown
#Region "Declarations"
        Dim ht As DataGridView.HitTestInfo = DataGridView3.HitTest(e.X, e.Y)
#End Region

        Select Case ht.Type
            Case DataGridViewHitTestType.Cell
                ' Presses on headers or empty space fall outside the Cell case and start no drag.
                DataGridView3.DoDragDrop(DataGridView3.Rows(ht.RowIndex).Cells(ht.ColumnIndex).Value, DragDropEffects.Copy)
        End Select
    End Sub

    ''' <summary>
    ''' Same as DataGridView3_MouseDown for the stoppage grid: a press in any cell, category code
    ''' columns included, starts a copy drag of that cell's value.
    ''' </summary>
    Private Sub DataGridView2_MouseDown(sender As Object,
                                        e As System.Windows.Forms.MouseEventArgs) _
            Handles DataGridView2.MouseDown
#Region "Declarations"
        Dim ht As DataGridView.HitTestInfo = DataGridView2.HitTest(e.X, e.Y)
#End Region

        Select Case ht.Type
            Case DataGridViewHitTestType.Cell
                DataGridView2.DoDragDrop(DataGridView2.Rows(ht.RowIndex).Cells(ht.ColumnIndex).Value, DragDropEffects.Copy)
        End Select
    End Sub

    ''' <summary>
    ''' Writes the whole layout to the panel in a fixed order. A "D" frame carries the region
    ''' offsets and category count, and the panel must acknowledge it and an "X" frame before any
    ''' text goes. Then one "C" frame per grid row carries up to 16 characters of its Scada text,
    ''' followed by "Y" frames with the category IDs. Last, each shift's SwitchPosition is set to
    ''' its position in MachineShifts and saved. A failed acknowledgement or a declined retry jumps
    ''' to LeaveWrite.
    ''' </summary>
    Private Sub ButSaveAll_Click(sender As Object,
                                 e As EventArgs) _
            Handles ButSaveAll.Click
#Region "Declarations"
        Dim deTime As Double
        Dim intX As Integer
        Dim RowsToSend As Integer
        Dim ShiftNumber As Integer = 0
        Dim Row As String

        Dim thisCommandBuffer(25) As Char
        Dim StoppagesCategories As New StoppageCategories

#End Region

        On Error GoTo PROC_ERR
        ' NoRows is set only by ButSetupfromDB_Click or butReadAll_Click.
        If NoRows <= 0 Then
            MsgBox("Enter values first!", vbInformation, "LCD Setup")
            Exit Sub
        End If

        'Show Saving Screen
        ShowMaintenanceScreens(MaintenanceType.WriteMessages, thisMachine.SlaveNumber)
        'Freeze screen
        LockTheScreen(False)

        thisCommandBuffer(0) = "<"
        thisCommandBuffer(1) = "^"
        thisCommandBuffer(2) = ">"
        thisCommandBuffer(3) = Chr(thisMachine.SlaveNumber)
        thisCommandBuffer(4) = "0"
        ' Each offset goes out high byte first: ShiftStart 64 as codes 0 and 64, and a StoppageEnd
        ' of 240 as 256, so codes 1 and 0, because 16 is added back.
        thisCommandBuffer(5) = Chr(ShiftStart \ 256)
        thisCommandBuffer(6) = Chr(ShiftStart Mod 256)
        thisCommandBuffer(7) = Chr(ShiftEnd \ 256)
        thisCommandBuffer(8) = Chr(ShiftEnd Mod 256)
        thisCommandBuffer(9) = Chr(ProductStart \ 256)
        thisCommandBuffer(10) = Chr(ProductStart Mod 256)
        thisCommandBuffer(11) = Chr(ProductEnd \ 256)
        thisCommandBuffer(12) = Chr(ProductEnd Mod 256)
        thisCommandBuffer(13) = Chr(StoppageStart \ 256)
        thisCommandBuffer(14) = Chr(StoppageStart Mod 256)
        thisCommandBuffer(15) = Chr((StoppageEnd + 16) \ 256)
        thisCommandBuffer(16) = Chr((StoppageEnd + 16) Mod 256)
        ' The category count travels as one character code.
        thisCommandBuffer(17) = Chr(NoCategory)
        For NewIndex = 18 To 22
            thisCommandBuffer(NewIndex) = "0"
        Next
        thisCommandBuffer(23) = "("
        thisCommandBuffer(24) = "D"
        thisCommandBuffer(25) = ")"
        thisCommandBuffer(4) = Chr(thisMachine.CRC_Send(thisCommandBuffer, 25))

        'Write
        mfrmScada.thisCommPort.DiscardInBuffer()
        mfrmScada.thisCommPort.Write(New String(thisCommandBuffer))

        'Wait for prompt reply
        Dim TimeVariable As Double = DateAndTime.Timer
        Dim lngWait As Double = TimeVariable + 0.5
        ' Busy-waits half a second without DoEvents, so the form does not repaint during the
        ' pause.
        While DateAndTime.Timer < lngWait
        End While

        'Send Comand and check if PLC ready reply
        Dim Comms1 As String = mfrmScada.ReadRFBytes
        ' The length test comes first so Substring(0, 2) never asks for more characters than the
        ' reply has; the reply has to start with OK.
        If Comms1.Length < 2 Then
            MsgBox("Error writing LCD Address", vbInformation, System.Windows.Forms.Application.ProductName)
            GoTo LeaveWrite
        ElseIf Comms1.Substring(0, 2) <> "OK" Then
            MsgBox("Error writing LCD Address", vbInformation, System.Windows.Forms.Application.ProductName)
            GoTo LeaveWrite
        End If
        thisCommandBuffer(0) = "<"
        thisCommandBuffer(1) = "^"
        thisCommandBuffer(2) = ">"
        thisCommandBuffer(3) = Chr(thisMachine.SlaveNumber)
        ' An "X" frame with every data byte "0"; its failure is reported as "Error Clear Rom".
        For NewIndex = 4 To 22
            thisCommandBuffer(NewIndex) = "0"
        Next
        thisCommandBuffer(23) = "("
        thisCommandBuffer(24) = "X"
        thisCommandBuffer(25) = ")"
        thisCommandBuffer(4) = Chr(thisMachine.CRC_Send(thisCommandBuffer, 25))

        'Write
        mfrmScada.thisCommPort.DiscardInBuffer()
        mfrmScada.thisCommPort.Write(New String(thisCommandBuffer))

        'Send Comand and check if PLC ready reply
        Comms1 = mfrmScada.ReadRFBytes
        ' This reply has to be longer than two characters and start with OK, while the "D" reply
        ' above may be exactly two.
        If Comms1.Length <= 2 Then
            MsgBox("Error Clear Rom", vbInformation, System.Windows.Forms.Application.ProductName)
            GoTo LeaveWrite
        ElseIf Comms1.Substring(0, 2) <> "OK" Then
            MsgBox("Error Clear Rom", vbInformation, System.Windows.Forms.Application.ProductName)
            GoTo LeaveWrite
        End If

        Dim LCDValueMessage As String
        Dim rowCount As Integer = 0

        'Start Writting
        For intX = 0 To DataGridView1.RowCount - 1
            ' Rows go out in grid order, whatever their labels. The address sent is the row's
            ' Index cell, its byte offset, not its position.
            DataGridView1.CurrentCell = DataGridView1.Rows(intX).Cells("Scada")
            'Get row index and number
            Dim RowIndex As Integer = DataGridView1.CurrentCell.RowIndex
            Dim rowNumber As Integer = DataGridView1.Rows(RowIndex).Cells("Index").Value
            'Load the categories
            If DataGridView1.Rows(RowIndex).HeaderCell.Value.ToString.StartsWith("Category") Then
                ' Only rows whose header begins with "Category", as ButSetupfromDB_Click labels
                ' them, are passed to StoppagesCategories.Add with their Index offset and header
                ' text, for the "Y" frames.
                StoppagesCategories.Add(DataGridView1.Rows(RowIndex).Cells("Index").Value, DataGridView1.Rows(RowIndex).HeaderCell.Value.ToString)
            End If

            'Hide the import button
            Button1.Visible = False
            'Change cursor shape
            Cursor = Cursors.WaitCursor

            ' A Nothing Scada cell ends up as an empty string after Trim and Mid, so that row is
            ' sent as 16 spaces.
            Row = DataGridView1.Rows(intX).Cells("Scada").Value

            LCDValueMessage = RTrim(Row)
            ' Trimmed on both sides and cut to 16 characters, so "  Shift A  " is sent as "Shift
            ' A" followed by 9 spaces.
            Row = Mid(Trim(Row), 1, 16)
            RowsToSend = Len(Row)

            'Command to Write (Slave number, Address High, Address Low, Data, 0, 0, 0, 0, 0, 0, 0 to 13, "(", "D", ")"
            thisCommandBuffer(0) = "<"
            thisCommandBuffer(1) = "^"
            thisCommandBuffer(2) = ">"
            thisCommandBuffer(3) = Chr(thisMachine.SlaveNumber)
            thisCommandBuffer(4) = "0"
            thisCommandBuffer(5) = Chr(rowNumber \ 256)
            thisCommandBuffer(6) = Chr(rowNumber Mod 256)
            For NewIndex = 7 To 22
                ' A String assigned to a Char keeps its first character, so byte 7 + k receives
                ' character k of Row; the remaining bytes are padded with spaces.
                If (NewIndex - 7) < Row.Length Then
                    thisCommandBuffer(NewIndex) = Row.Substring(NewIndex - 7)
                Else
                    thisCommandBuffer(NewIndex) = " "
                End If
            Next
            thisCommandBuffer(23) = "("
            thisCommandBuffer(24) = "C"
            thisCommandBuffer(25) = ")"
            thisCommandBuffer(4) = Chr(thisMachine.CRC_Send(thisCommandBuffer, 25))

' Retries resend the same frame with the same checksum.
Write_PLC_again:
            'Write and Wait For PLc Message
            mfrmScada.thisCommPort.DiscardInBuffer()
            mfrmScada.thisCommPort.Write(New String(thisCommandBuffer))

            Dim lngWait2 As Double
            deTime = DateAndTime.Timer
            lngWait2 = deTime + 0.5
            ' Spins only while reply bytes are already waiting and half a second has not passed;
            ' with an empty buffer it ends at once.
            Do While DateAndTime.Timer < lngWait2 And mfrmScada.thisCommPort.BytesToRead > 0
            Loop

            Comms1 = ""
            Comms1 = mfrmScada.ReadRFBytes
            ' Only an empty reply is retried; any non-empty reply, OK or not, moves on. rowCount
            ' is reset only after a prompt, so empty replies on different rows add up: five silent
            ' resends, then a prompt on the sixth, then the count starts over.
            If Comms1 = "" Then
                If rowCount < 5 Then
                    rowCount = rowCount + 1
                Else
                    rowCount = 0
                    If MessageBox.Show("Continue? Yes or No", My.Application.Info.ProductName,
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
                        GoTo LeaveWrite
                    End If
                End If

                GoTo Write_PLC_again
            End If

            Me.Refresh()
        Next

        ' Category IDs go out in "Y" frames of eight two-byte entries in bytes 7-22. Bytes 5 and 6
        ' carry the first and last entry numbers, counted from 1. With NoCategory = 5, one frame
        ' is sent carrying 1 and 5; with 17, three frames carry 1-8, 9-16 and 17-17.
        For ShiftNumber = 0 To (NoCategory - 1) \ 8
            thisCommandBuffer(0) = "<"
            thisCommandBuffer(1) = "^"
            thisCommandBuffer(2) = ">"
            thisCommandBuffer(3) = Chr(thisMachine.SlaveNumber)
            thisCommandBuffer(4) = "0"

            'Get highest row Address
            Dim TempStart As Integer
            Dim TempEnd As Integer
            Dim Stoppage As Integer
            TempStart = (ShiftNumber * 8) + 1
            ' TempStart for frame n is 8n + 1, giving 1, 9 and 17 for the first three frames.
            thisCommandBuffer(5) = Chr(TempStart)
            If ShiftNumber = (NoCategory - 1) \ 8 Then
                ' The last frame ends at the last category. With no category, the one frame sends
                ' the same number as first and last.
                If NoCategory = 0 Then
                    TempEnd = TempStart
                Else
                    TempEnd = NoCategory
                End If
            Else
                TempEnd = TempStart + 7
            End If
            thisCommandBuffer(6) = Chr(TempEnd)

            ' Stoppage walks the 0-based positions 8n to 8n + 7. A slot that returns Nothing goes
            ' out as two bytes of character code 0, because Chr("0") converts the string to the
            ' number 0, unlike the "0" digit characters used as padding elsewhere.
            Stoppage = ShiftNumber * 8

            For NewIndex = 7 To 22 Step 2
                If StoppagesCategories(Stoppage) Is Nothing Then
                    thisCommandBuffer(NewIndex) = Chr(("0"))
                    thisCommandBuffer(NewIndex + 1) = Chr(("0"))
                Else
                    ' A category ID goes out high byte first, so ID 300 is sent as codes 1 and 44.
                    thisCommandBuffer(NewIndex) = Chr(StoppagesCategories(Stoppage).StoppageCategoryID \ 256)
                    thisCommandBuffer(NewIndex + 1) = Chr(StoppagesCategories(Stoppage).StoppageCategoryID Mod 256)
                End If
                Stoppage = Stoppage + 1
            Next
            thisCommandBuffer(23) = "("
            thisCommandBuffer(24) = "Y"
            thisCommandBuffer(25) = ")"
            thisCommandBuffer(4) = Chr(thisMachine.CRC_Send(thisCommandBuffer, 25))

Write_Category_PLC_again:
            mfrmScada.thisCommPort.DiscardInBuffer()
            mfrmScada.thisCommPort.Write(New String(thisCommandBuffer))

            'Update screen and wait
            Me.Refresh()
            TimeVariable = DateAndTime.Timer
            lngWait = TimeVariable + 0.5
            ' The same spin as in the row loop: it waits only while bytes are already buffered.
            While DateAndTime.Timer < lngWait And mfrmScada.thisCommPort.BytesToRead > 0
            End While

            Comms1 = mfrmScada.ReadRFBytes
            ' The reply has to be more than two characters long and start with OK; Yes resends the
            ' same frame, and No abandons the write.
            If Comms1.Length <= 2 Then
                If MessageBox.Show("Error Save Rom. Continue? Yes or No", My.Application.Info.ProductName,
                                      MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    GoTo Write_Category_PLC_again
                Else
                    GoTo LeaveWrite
                End If

            ElseIf Comms1.Substring(0, 2) <> "OK" Then
                If MessageBox.Show("Error Save Rom. Continue? Yes or No", My.Application.Info.ProductName,
                                                  MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    GoTo Write_Category_PLC_again
                Else
                    GoTo LeaveWrite
                End If
            End If

        Next

        Dim i As Integer = 0
        ' Reached only after every frame was acknowledged; any jump to LeaveWrite skips this
        ' renumbering.
        For Each ShiftData As Shift In thisMachine.MachineShifts
            ShiftData.SwitchPosition = i
            ShiftData.Save()
            i += 1
        Next

        MsgBox("Finished writing to Rom", vbInformation, System.Windows.Forms.Application.ProductName)
' Reached on success and on every abandon path; the reset screen and the unlock follow in both
' cases.
LeaveWrite:
        'Show Finished Screen
        ShowMaintenanceScreens(MaintenanceType.ResetPLC, thisMachine.SlaveNumber)
        LockTheScreen(True)
        Cursor = Cursors.Default
        Exit Sub

' Resume Next continues with the statement after the failing one, so a failed step does not stop
' the remaining rows.
PROC_ERR:
        MsgBox(Err.Description, 0 & 16, Err.Source.ToString & " - butReadAll_Click")
        Err.Clear()
        Resume Next
    End Sub

    ''' <summary>
    ''' After binding, each change of selection picks thisMachine again by name, reloads both side
    ''' grids for its group and calls ButSetupfromDB_Click directly. That rebuilds DataGridView1
    ''' from the database and discards any unsaved edits in it.
    ''' </summary>
    Private Sub cmbMachine_SelectedIndexChanged(sender As Object,
                                                e As EventArgs) _
            Handles cmbMachine.SelectedIndexChanged
#Region "Declarations"
        Dim thisDataAdapter As New SqlDataAdapter
        Dim SqlString As String
        Dim thisDataTable As DataTable
#End Region

        ' Does nothing until a data source is bound.
        If cmbMachine.DataSource IsNot Nothing Then
            'Get a thisMachine Object
            For Each TestMachine As Machine In mMachines
                If TestMachine.MachineName = cmbMachine.Text Then
                    thisMachine = TestMachine
                End If
            Next

            SqlString = "SELECT Category.CategoryID as StoppageCategoryCode, Category.Description as StoppageCategoryName, "
            SqlString &= "DelayCode.ACode as StoppageCode, DelayCode.Description as StoppageName "
            SqlString &= "FROM DelayCode "
            SqlString &= "INNER JOIN Category ON DelayCode.CategoryID = Category.CategoryID "
            SqlString &= "WHERE DelayCode.GroupName = '" & Replace(thisMachine.GroupName, "'", "''") & "' "
            SqlString &= "ORDER BY Category.Description, DelayCode.Description"

            thisDataTable = GetTable("StoppageCategory", thisDataAdapter, conCore, SqlString, False)
            DataGridView2.DataSource = thisDataTable

            SqlString = "SELECT [GroupItemID], " & vbNewLine
            SqlString &= "[ItemNumber], " & vbNewLine
            SqlString &= "[Std Speed] = ISNULL((dbo.[StandardSpeed_" & Replace(thisMachine.MachineName, "]", "]]") & "] (GroupItem.ItemNumber)),0) " & vbNewLine
            SqlString &= "FROM [GroupItem] " & vbNewLine
            SqlString &= "WHERE [GroupName] = '" & Replace(thisMachine.GroupName, "'", "''") & "' " & vbNewLine
            SqlString &= "AND NOT [ListOrder] IS NULL " & vbNewLine
            SqlString &= "ORDER BY [ListOrder] "

            thisDataTable = GetTable("GroupItem", thisDataAdapter, conCore, SqlString, False)
            DataGridView3.DataSource = thisDataTable

            ButSetupfromDB_Click(Me, New System.EventArgs)

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds DataGridView1 from thisMachine in this order: four fixed start lines, a "No Shift"
    ''' row, every other shift, and all products except "Default". Each category that has stoppages
    ''' and is not "Undefined Minutes" or "No Value" then gets a category row followed by its
    ''' stoppage rows. Each row's Index is its byte offset, at 16 per row from 0, and the region
    ''' offsets are worked out from the counts at the end.
    ''' </summary>
    Private Sub ButSetupfromDB_Click(sender As Object,
                                     e As EventArgs) _
            Handles ButSetupfromDB.Click
        Dim ScadaIndex As Integer = 0

        On Error GoTo ErrorHandler

        ' Layout is suspended while the rows are added and resumed at the end.
        Me.SuspendLayout()
        DataGridView1.SuspendLayout()

        DataGridView1.Rows.Clear()
        Me.Cursor = Cursors.WaitCursor
        LockTheScreen(False)
        '---------------
        NoStartLine = 0
        ' The counters are reset so that a rebuild never adds to the previous layout.
        NoShifts = 0
        NoProducts = 0
        NoCategory = 0
        NoStoppages = 0

        'Start Lines
        NoStartLine = 4

        Dim thisRow As Integer = DataGridView1.Rows.Add

        DataGridView1.Rows(thisRow).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView1.Rows(thisRow).Cells("Index").Value = ScadaIndex
        DataGridView1.Rows(thisRow).HeaderCell.Value = "Start Line 1"
        ' The start-line texts are fixed: two literals, the machine name, and "Slave " followed by
        ' the slave number.
        DataGridView1.Rows(thisRow).Cells("Scada").Value = "Syvodor"

        thisRow = DataGridView1.Rows.Add

        DataGridView1.Rows(thisRow).DefaultCellStyle.BackColor = Color.LightGray
        ScadaIndex = ScadaIndex + 16
        DataGridView1.Rows(thisRow).Cells("Index").Value = ScadaIndex
        DataGridView1.Rows(thisRow).HeaderCell.Value = "Start Line 2"
        DataGridView1.Rows(thisRow).Cells("Scada").Value = "Version 3"

        thisRow = DataGridView1.Rows.Add

        DataGridView1.Rows(thisRow).DefaultCellStyle.BackColor = Color.LightGray
        ScadaIndex = ScadaIndex + 16
        DataGridView1.Rows(thisRow).Cells("Index").Value = ScadaIndex
        DataGridView1.Rows(thisRow).HeaderCell.Value = "Start Line 3"
        DataGridView1.Rows(thisRow).Cells("Scada").Value = thisMachine.MachineName

        thisRow = DataGridView1.Rows.Add

        DataGridView1.Rows(thisRow).DefaultCellStyle.BackColor = Color.LightGray
        ScadaIndex = ScadaIndex + 16
        DataGridView1.Rows(thisRow).Cells("Index").Value = ScadaIndex
        DataGridView1.Rows(thisRow).HeaderCell.Value = "Start Line 4"
        DataGridView1.Rows(thisRow).Cells("Scada").Value = "Slave " & thisMachine.SlaveNumber

        'Shifts
        thisRow = DataGridView1.Rows.Add

        ' The "No Shift" row always comes first in the shift region and is labelled Shift 0.
        DataGridView1.Rows(thisRow).DefaultCellStyle.BackColor = Color.DarkGray
        ScadaIndex = ScadaIndex + 16
        DataGridView1.Rows(thisRow).Cells("Index").Value = ScadaIndex
        DataGridView1.Rows(thisRow).HeaderCell.Value = "Shift " & NoShifts
        DataGridView1.Rows(thisRow).Cells("Scada").Value = "No Shift"
        NoShifts = NoShifts + 1

        'Shifts
        For Each AShift As Shift In thisMachine.MachineShifts
            ' The name is trimmed before comparing, so a stored "No Shift " with trailing spaces
            ' does not get a second row.
            If Trim(AShift.ShiftName) <> "No Shift" Then
                thisRow = DataGridView1.Rows.Add
                ScadaIndex = ScadaIndex + 16
                DataGridView1.Rows(thisRow).Cells("Index").Value = ScadaIndex
                DataGridView1.Rows(thisRow).HeaderCell.Value = "Shift " & NoShifts
                DataGridView1.Rows(thisRow).Cells("Scada").Value = AShift.ShiftName
                NoShifts = NoShifts + 1
            End If
        Next

        'Products
        For Each AProduct As Product In thisMachine.MachineProducts
            ' Only the first listed product row is shaded; the comparison with "Default" is exact,
            ' with no trim.
            If AProduct.ProductName <> "Default" Then
                thisRow = DataGridView1.Rows.Add

                ScadaIndex = ScadaIndex + 16
                If NoProducts = 0 Then
                    DataGridView1.Rows(thisRow).DefaultCellStyle.BackColor = Color.DarkGray
                End If
                DataGridView1.Rows(thisRow).Cells("Index").Value = ScadaIndex
                DataGridView1.Rows(thisRow).HeaderCell.Value = "Product " & NoProducts
                DataGridView1.Rows(thisRow).Cells("Scada").Value = AProduct.ProductName
                NoProducts = NoProducts + 1
            End If
        Next

        'StoppageCategory
        For Each aCategory As StoppageCategory In thisMachine.MachineStoppageCategories
            ' A skipped category adds no row and none of its stoppages. A kept one is shaded and
            ' counted in NoCategory, but its row sits in the stoppage region.
            If Not (aCategory.StoppageCategoryName = "Undefined Minutes" Or aCategory.StoppageCategoryName = "No Value" Or _
                    aCategory.MachineStoppages.Count = 0) Then
                thisRow = DataGridView1.Rows.Add
                DataGridView1.Rows(thisRow).DefaultCellStyle.BackColor = Color.DarkGray
                ScadaIndex = ScadaIndex + 16
                DataGridView1.Rows(thisRow).Cells("Index").Value = ScadaIndex
                DataGridView1.Rows(thisRow).HeaderCell.Value = "Category " & NoCategory
                DataGridView1.Rows(thisRow).Cells("Scada").Value = aCategory.StoppageCategoryName
                NoCategory = NoCategory + 1

                Dim ScadaStoppageNumber As Integer = 0

                'Stoppages 
                If aCategory.MachineStoppages.Count > 0 Then
                    For Each aStoppage As Stoppage In aCategory.MachineStoppages
                        If Not (aStoppage.StoppageName = "Undefined Minutes" Or aStoppage.StoppageName = "No Value") Then
                            Dim thisRow1 As Integer = DataGridView1.Rows.Add
                            ScadaIndex = ScadaIndex + 16
                            DataGridView1.Rows(thisRow1).Cells("Index").Value = ScadaIndex
                            ' The header joins aCategory.Index with a per-category count from 0,
                            ' so with Index 2 the first stoppage reads "2 Stoppage 0". It does not
                            ' start with "Category", the word ButSaveAll_Click uses to gather
                            ' category rows.
                            DataGridView1.Rows(thisRow1).HeaderCell.Value = aCategory.Index & " Stoppage " & ScadaStoppageNumber
                            DataGridView1.Rows(thisRow1).Cells("Scada").Value = aStoppage.StoppageName
                            NoStoppages = NoStoppages + 1
                            ScadaStoppageNumber = ScadaStoppageNumber + 1
                        End If
                    Next
                End If
            End If
        Next

        ' NoStartLine counts as 4 here.
        NoRows = NoStartLine + NoShifts + NoProducts + NoCategory + NoStoppages

        ' Worked example with 3 shifts, 2 products, 2 categories and 5 stoppages: ShiftStart 64,
        ' ShiftEnd 112, ProductStart 112, ProductEnd 144, StoppageStart 144, and StoppageEnd 144 +
        ' 7 * 16 - 16 = 240, which is the Index of the 16th and last row.
        ShiftStart = NoStartLine * 16
        ShiftEnd = ShiftStart + (NoShifts * 16)
        ProductStart = ShiftEnd
        ProductEnd = ProductStart + (NoProducts * 16)
        StoppageStart = ProductEnd
        StoppageEnd = StoppageStart + (((NoCategory + NoStoppages) * 16) - 16)

        LockTheScreen(True)
        Me.Cursor = Cursors.Default

        DataGridView1.ResumeLayout()
        Me.ResumeLayout()

        Exit Sub

ErrorHandler:
        MsgBox(Err.Description, vbCritical + vbOKOnly, Err.Source.ToString & " - butReadAll_Click")
        Err.Clear()
        Resume Next

    End Sub

    ''' <summary>
    ''' Lets the user enter three multiplication factors in frmFactor and sends them in one "G"
    ''' frame as 18 digit values, six per factor. Success is judged only by whether any reply byte
    ''' arrives within half a second.
    ''' </summary>
    Private Sub ButFactor_Click(sender As Object,
                                e As EventArgs) _
            Handles ButFactor.Click
#Region "Declarations"
        ' Each factor starts at 1, formatted as 001.000; the dialog is not given the panel's
        ' current factors.
        Dim SensorFactor0Value As String = Format(1, _
                                                            "000.000")
        Dim SensorFactor1Value As String = Format(1, _
                                                            "000.000")
        Dim SensorFactor3Value As String = Format(1, _
                                                            "000.000")

        Dim thisCommandBuffer(25) As Char
        Dim timeVariable As Double


#End Region

        On Error GoTo PROC_ERR
        'Freeze the screen
        LockTheScreen(False)

        Dim ctrlFactors As New frmFactor
        With ctrlFactors
            .txtMultiplicationFactor0.Text = SensorFactor0Value
            .txtMultiplicationFactor1.Text = SensorFactor1Value
            .txtMultiplicationFactor3.Text = SensorFactor3Value

            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                .Close()
                .Dispose()
                MsgBox("Setting Sensor factors canceled. Please set again!")
                LockTheScreen(True)
                Exit Sub
            Else
                ' The text is rounded to three decimals by FormatNumber, converted to Single and
                ' formatted again with three integer digits, so "12.5" becomes "012.500".
                SensorFactor0Value = Format(CSng(FormatNumber(.txtMultiplicationFactor0.Text, 3, _
                                                                           TriState.True, TriState.UseDefault, TriState.UseDefault)), _
                                                            "000.000")
                SensorFactor1Value = Format(CSng(FormatNumber(.txtMultiplicationFactor1.Text, 3, _
                                                                           TriState.True, TriState.UseDefault, TriState.UseDefault)), _
                                                            "000.000")
                SensorFactor3Value = Format(CSng(FormatNumber(.txtMultiplicationFactor3.Text, 3, _
                                                                           TriState.True, TriState.UseDefault, TriState.UseDefault)), _
                                                            "000.000")
                .Close()
                .Dispose()
            End If
            ctrlFactors = Nothing

            'Show Sending Sensor Screen
            ShowMaintenanceScreens(MaintenanceType.OffsetChange, thisMachine.SlaveNumber)

            thisCommandBuffer(0) = "<"
            thisCommandBuffer(1) = "^"
            thisCommandBuffer(2) = ">"
            thisCommandBuffer(3) = Chr(thisMachine.SlaveNumber)
            thisCommandBuffer(4) = "0"
            ' Positions 0-2 and 4-6 skip the decimal point, and each digit is sent as its numeric
            ' value rather than its character, so "012.500" goes out as codes 0, 1, 2, 5, 0, 0. A
            ' factor of 1000 or more formats longer, and these positions then no longer line up
            ' with its digits.
            thisCommandBuffer(5) = Chr(CInt(SensorFactor0Value.Substring(0, 1)))
            thisCommandBuffer(6) = Chr(CInt(SensorFactor0Value.Substring(1, 1)))
            thisCommandBuffer(7) = Chr(CInt(SensorFactor0Value.Substring(2, 1)))
            thisCommandBuffer(8) = Chr(CInt(SensorFactor0Value.Substring(4, 1)))
            thisCommandBuffer(9) = Chr(CInt(SensorFactor0Value.Substring(5, 1)))
            thisCommandBuffer(10) = Chr(CInt(SensorFactor0Value.Substring(6, 1)))

            thisCommandBuffer(11) = Chr(CInt(SensorFactor1Value.Substring(0, 1)))
            thisCommandBuffer(12) = Chr(CInt(SensorFactor1Value.Substring(1, 1)))
            thisCommandBuffer(13) = Chr(CInt(SensorFactor1Value.Substring(2, 1)))
            thisCommandBuffer(14) = Chr(CInt(SensorFactor1Value.Substring(4, 1)))
            thisCommandBuffer(15) = Chr(CInt(SensorFactor1Value.Substring(5, 1)))
            thisCommandBuffer(16) = Chr(CInt(SensorFactor1Value.Substring(6, 1)))

            thisCommandBuffer(17) = Chr(CInt(SensorFactor3Value.Substring(0, 1)))
            thisCommandBuffer(18) = Chr(CInt(SensorFactor3Value.Substring(1, 1)))
            thisCommandBuffer(19) = Chr(CInt(SensorFactor3Value.Substring(2, 1)))
            thisCommandBuffer(20) = Chr(CInt(SensorFactor3Value.Substring(4, 1)))
            thisCommandBuffer(21) = Chr(CInt(SensorFactor3Value.Substring(5, 1)))
            thisCommandBuffer(22) = Chr(CInt(SensorFactor3Value.Substring(6, 1)))
            thisCommandBuffer(23) = "("
            thisCommandBuffer(24) = "G"
            thisCommandBuffer(25) = ")"
            thisCommandBuffer(4) = Chr(thisMachine.CRC_Send(thisCommandBuffer, 25))

            'Write
            mfrmScada.thisCommPort.DiscardInBuffer()
            mfrmScada.thisCommPort.Write(New String(thisCommandBuffer))

            'Wait for prompt reply
            timeVariable = DateAndTime.Timer
            Dim lngWait As Double = timeVariable + 0.5
            ' Busy-waits without DoEvents, so the form stays frozen for the half second.
            Do Until DateAndTime.Timer >= lngWait
            Loop

            'Send Comand and check if PLC ready reply
            If mfrmScada.thisCommPort.BytesToRead > 0 Then
                Dim Comms1 As String = mfrmScada.ReadRFBytes
                MsgBox("Sensor factors set OK!")
            Else
                MsgBox("Error setting Sensor factors. Please set again!")
            End If
            ShowMaintenanceScreens(MaintenanceType.ResetPLC, thisMachine.SlaveNumber)

            LockTheScreen(True)
        End With

        Exit Sub

' Any failure lands here, restores the panel's reset screen and unlocks the form; one example is a
' non-numeric factor rejected by FormatNumber.
PROC_ERR:
        MsgBox("Error Setting Sensor factors. Please set again!")
        ShowMaintenanceScreens(MaintenanceType.ResetPLC, thisMachine.SlaveNumber)
        LockTheScreen(True)

    End Sub

#Region "Procedures"

    ''' <summary>
    ''' Sends a bare "B" frame with every data byte "0" and reads one reply, which is discarded.
    ''' ShowMaintenanceScreens uses the same letter with a screen letter in byte 5. No lock, status
    ''' screen or error handler surrounds this send.
    ''' </summary>
    Private Sub ButToggle_Click(sender As Object,
                                e As EventArgs) Handles ButToggle.Click
#Region "Declarations"
        Dim thisCommandBuffer(25) As Char
        Dim Comms1 As String
#End Region

        thisCommandBuffer(0) = "<"
        thisCommandBuffer(1) = "^"
        thisCommandBuffer(2) = ">"
        thisCommandBuffer(3) = Chr(thisMachine.SlaveNumber)
        For NewIndex = 4 To 22
            thisCommandBuffer(NewIndex) = "0"
        Next
        thisCommandBuffer(23) = "("
        thisCommandBuffer(24) = "B"
        thisCommandBuffer(25) = ")"
        thisCommandBuffer(4) = Chr(thisMachine.CRC_Send(thisCommandBuffer, 25))

        'Write
        mfrmScada.thisCommPort.DiscardInBuffer()
        mfrmScada.thisCommPort.Write(New String(thisCommandBuffer))

        'Send Comand and check if PLC ready reply
        Comms1 = mfrmScada.ReadRFBytes

    End Sub

    ''' <summary>
    ''' Status screens the panel can be told to show. ShowMaintenanceScreens maps each to a letter;
    ''' WriteMessages, NewSlave and OffsetChange use "C", "S" and "G", the same letters as the
    ''' command frames they accompany.
    ''' </summary>
    Public Enum MaintenanceType As Integer
        WriteMessages
        NewSlave
        OffsetChange
        ReadMessages
        ClearRAMSpace
        ReprogrammingPLC
        ResetPLC
    End Enum

    ''' <summary>
    ''' Tells the given slave to show a status screen by sending a "B" frame with the screen letter
    ''' in byte 5, then reads one reply and discards it. Any other value falls back to "H", the same
    ''' letter as ResetPLC. SlaveNumber is a Byte, so a caller's number above 255 fails to convert.
    ''' </summary>
    Public Sub ShowMaintenanceScreens(ScreenType As MaintenanceType, _
        SlaveNumber As Byte)
        Dim thisCommandBuffer(25) As Char
        Dim ScreenLetter As String = "H"

        Select Case ScreenType
            Case MaintenanceType.WriteMessages
                ScreenLetter = "C"
            Case MaintenanceType.NewSlave
                ScreenLetter = "S"
            Case MaintenanceType.OffsetChange
                ScreenLetter = "G"
            Case MaintenanceType.ReadMessages
                ScreenLetter = "A"
            Case MaintenanceType.ClearRAMSpace
                ScreenLetter = "X"
            Case MaintenanceType.ReprogrammingPLC
                ScreenLetter = "F"
            Case MaintenanceType.ResetPLC
                ScreenLetter = "H"
        End Select

        thisCommandBuffer(0) = "<"
        thisCommandBuffer(1) = "^"
        thisCommandBuffer(2) = ">"
        thisCommandBuffer(3) = Chr(SlaveNumber)
        thisCommandBuffer(4) = "0"
        thisCommandBuffer(5) = CChar(ScreenLetter)
        For NewIndex = 6 To 22
            thisCommandBuffer(NewIndex) = "0"
        Next
        thisCommandBuffer(23) = "("
        thisCommandBuffer(24) = "B"
        thisCommandBuffer(25) = ")"
        ' The checksum routine comes from thisMachine even when SlaveNumber names another address,
        ' as happens while a slave number is being changed.
        thisCommandBuffer(4) = Chr(thisMachine.CRC_Send(thisCommandBuffer, 25))

        'Write
        mfrmScada.thisCommPort.DiscardInBuffer()
        mfrmScada.thisCommPort.Write(New String(thisCommandBuffer))

        'Wait for prompt reply
        Dim Comms1 As String = mfrmScada.ReadRFBytes

    End Sub

    ''' <summary>
    ''' Passing False disables the setup controls and the grid while frames are in flight, and True
    ''' enables them again, but enables GroupBox4 only while UnlockSettings is set. Callers disable
    ''' before sending and re-enable on their exit paths.
    ''' </summary>
    Public Sub LockTheScreen(ControlsAvailable As Boolean)

        GroupBox1.Enabled = ControlsAvailable
        GroupBox2.Enabled = ControlsAvailable
        GroupBox3.Enabled = ControlsAvailable
        If UnlockSettings Then
            GroupBox4.Enabled = ControlsAvailable
        Else
            GroupBox4.Enabled = False
        End If
        DataGridView1.Enabled = ControlsAvailable
        butUnlock.Enabled = ControlsAvailable

    End Sub

#End Region

    ''' <summary>
    ''' Lets the user switch three counters on or off in frmCounters and sends the values in bytes
    ''' 5-7 of a "W" frame, padded with spaces rather than "0". It shows the same OffsetChange
    ''' screen as ButFactor_Click and, like it, treats any reply byte within half a second as
    ''' success.
    ''' </summary>
    Private Sub ButCounters_Click(sender As Object, _
                                  e As EventArgs) _
            Handles ButCounters.Click
#Region "Declarations"
        Dim thisCommandBuffer(25) As Char
        Dim timeVariable As Double
        Dim Comms1 As String

        ' Each counter starts at 1, shown through GetOnOffString; the panel's current state is not
        ' read.
        Dim Counter0Value As Integer = 1
        Dim Counter1Value As Integer = 1
        Dim Counter3Value As Integer = 1
#End Region

        'Freeze screen
        LockTheScreen(False)
        On Error GoTo PROC_ERR

        Dim ctrlCounters As New frmCounters
        With ctrlCounters
            'Fill Box
            .ComCounter0.Text = .GetOnOffString(Counter0Value)
            .ComCounter1.Text = .GetOnOffString(Counter1Value)
            .ComCounter3.Text = .GetOnOffString(Counter3Value)

            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                .Close()
                .Dispose()
                MsgBox("Setting Counters canceled. Please set again!")
                LockTheScreen(True)
                Exit Sub
            Else
                'Update settings 
                Counter0Value = .GetOnOffValue(.ComCounter0.Text)
                Counter1Value = .GetOnOffValue(.ComCounter1.Text)
                Counter3Value = .GetOnOffValue(.ComCounter3.Text)

                .Close()
                .Dispose()
            End If
            ctrlCounters = Nothing

            'Show Sending Sensor Screen
            ShowMaintenanceScreens(MaintenanceType.OffsetChange, thisMachine.SlaveNumber)

            thisCommandBuffer(0) = "<"
            thisCommandBuffer(1) = "^"
            thisCommandBuffer(2) = ">"
            thisCommandBuffer(3) = Chr(thisMachine.SlaveNumber)
            thisCommandBuffer(4) = "0"
            ' Each counter value is sent as its character code, so 1 goes out as code 1.
            thisCommandBuffer(5) = Chr(Counter0Value)
            thisCommandBuffer(6) = Chr(Counter1Value)
            thisCommandBuffer(7) = Chr(Counter3Value)
            For NewIndex = 8 To 22
                thisCommandBuffer(NewIndex) = " "
            Next
            thisCommandBuffer(23) = "("
            thisCommandBuffer(24) = "W"
            thisCommandBuffer(25) = ")"
            thisCommandBuffer(4) = Chr(thisMachine.CRC_Send(thisCommandBuffer, 25))

            'Write
            mfrmScada.thisCommPort.DiscardInBuffer()
            mfrmScada.thisCommPort.Write(New String(thisCommandBuffer))

            'Wait for prompt reply
            timeVariable = DateAndTime.Timer
            Dim lngWait As Double = timeVariable + 0.5
            Do Until DateAndTime.Timer >= lngWait
            Loop

            'Send Comand and check if PLC ready reply
            If mfrmScada.thisCommPort.BytesToRead > 0 Then
                Comms1 = mfrmScada.ReadRFBytes
                MsgBox("Counters set OK!")
            Else
                MsgBox("Error setting Counters. Please set again!")
            End If
            ShowMaintenanceScreens(MaintenanceType.ResetPLC, thisMachine.SlaveNumber)

            LockTheScreen(True)

        End With
        Exit Sub

PROC_ERR:
        MsgBox("Error Setting Counters. Please set again!")
        ShowMaintenanceScreens(MaintenanceType.ResetPLC, thisMachine.SlaveNumber)
        LockTheScreen(True)

    End Sub

    ''' <summary>
    ''' Sends an "R" frame with every data byte "0" and reads one reply, which is discarded; no lock
    ''' or status screen is used.
    ''' </summary>
    Private Sub ButRestartPLC_Click(sender As Object,
                                    e As EventArgs) _
            Handles ButRestartPLC.Click
#Region "Declarations"
        Dim thisCommandBuffer(25) As Char
        Dim Comms1 As String
#End Region

        thisCommandBuffer(0) = "<"
        thisCommandBuffer(1) = "^"
        thisCommandBuffer(2) = ">"
        thisCommandBuffer(3) = Chr(thisMachine.SlaveNumber)
        For NewIndex = 4 To 22
            thisCommandBuffer(NewIndex) = "0"
        Next
        thisCommandBuffer(23) = "("
        thisCommandBuffer(24) = "R"
        thisCommandBuffer(25) = ")"
        thisCommandBuffer(4) = Chr(thisMachine.CRC_Send(thisCommandBuffer, 25))

        'Write
        mfrmScada.thisCommPort.DiscardInBuffer()
        mfrmScada.thisCommPort.Write(New String(thisCommandBuffer))

        Comms1 = mfrmScada.ReadRFBytes

    End Sub

    ''' <summary>
    ''' Toggles access to GroupBox4: unlocking needs an OK from the frmLogout dialog, while locking
    ''' needs nothing. UnlockSettings keeps the choice, so each LockTheScreen(True) afterwards
    ''' enables GroupBox4 again only while unlocked.
    ''' </summary>
    Private Sub butUnlock_Click(sender As Object,
                                e As EventArgs) _
            Handles butUnlock.Click

        If Not GroupBox4.Enabled Then
            Dim ctrlFrmLogout As New frmLogout
            If ctrlFrmLogout.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                GroupBox4.Enabled = True
                UnlockSettings = True
                butUnlock.Text = "Lock Settings"
            End If
        Else
            butUnlock.Text = "Unlock Settings"
            GroupBox4.Enabled = False
            UnlockSettings = False
        End If
    End Sub

#End Region

End Class
