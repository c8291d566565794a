Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

''' <summary>
''' The main window: connects to the database, loads this workstation's machines onto tabs and
''' polls their PLC panels over one serial link.
''' </summary>
Public Class frmScada

    ''' <summary>
    ''' The serial radio link shared by all PLC panels. Frames carry bytes 0-255 built with Chr and
    ''' read with Asc, so the port uses the ANSI code page that they use.
    ''' </summary>
    Public thisCommPort As New System.IO.Ports.SerialPort
    ''' <summary>
    ''' The last reply, one received char per element, indexed like the frame.
    ''' </summary>
    Public myBuffer() As String = New String(32) {}
    Public mMachine As Machine
    Public mMachines As New Machines
    ''' <summary>
    ''' True when no machine is assigned to this PC: the READONLY machines are shown from the
    ''' database and no serial traffic takes place.
    ''' </summary>
    Public LoadReadOnly As Boolean
    Private mPolling As Boolean
    ''' <summary>PLC Setup was chosen and waits for the exchange under way: no new poll starts.</summary>
    Private mSetupChosen As Boolean
    ''' <summary>Machines sent for at once (SendPackage) while another exchange was under way.</summary>
    Private mWaiting As New List(Of Machine)

    Private Sub frmScada_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim thisConnections As New CWXConnections
        Dim thisConnect As New frmConnect
        Dim UseDropDown As Boolean
        Dim sServer, sLogon, sPassword As String

        thisConnections.Load(UseDropDown)
        thisConnect.thisConnectionCollection = thisConnections
        thisConnect.ShowDialog()
        If thisConnect.lblCancelled.Text = "Cancelled" Then End

        sServer = thisConnect.cboInterface.Text
        sDatabase = thisConnect.cboDataBaseName.Text
        sLogon = If(thisConnect.chbLogonWithNT.Checked, "NT", "SQL")
        sUID = thisConnect.cboLogonUserName.Text
        sPassword = thisConnect.txtLogonPassword.Text
        thisConnect.Dispose()
        PCName = Environment.MachineName
        ToolStripStatusLabel1.Text = sServer & " - Core_" & sDatabase
        ToolStripStatusLabel2.Text = PCName

        Try
            conCore.ConnectionString = "Data Source=" & sServer & ";Initial Catalog=Core_" & sDatabase & ";Persist Security Info=True;" & _
                If(sLogon = "NT", "Integrated Security=SSPI", "User ID=" & sUID & ";Password=" & sPassword)
            conCore.Open()
            thisConnections.Save(sServer, sDatabase, sLogon, sUID, sPassword, "")
            My.MySettings.Default("Core_BSContainersConnectionString") = conCore.ConnectionString
            LoadMachines()
        Catch ex As Exception
            timerMachine.Enabled = False
            startMsgBox(ex.Message, "Connecting to Core_" & sDatabase, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Mono leaves the form disabled by the dialogs shown from its own Load.
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Reads the machines with their PLC settings and group, and loads those of this PC (or the
    ''' READONLY ones when this PC has none). A live workstation opens the machines' port first,
    ''' since dialogs shown while loading let the poll timer run.
    ''' </summary>
    Friend Sub LoadMachines()
        Dim ds As New DataSet
        Dim myAdapter As New SqlDataAdapter("SELECT InterfaceAdmin.PCName, InterfaceAdmin_PLC.PLCID, GroupMachine.GroupName, InterfaceAdmin_PLC.MachineName, " & _
            "InterfaceAdmin_PLC.CensorConstant, InterfaceAdmin_PLC.MeasuringUnit, InterfaceAdmin_PLC.SlaveNumber, InterfaceAdmin_PLC.ScadaRunInterval, " & _
            "InterfaceAdmin_PLC.ScadaStopInterval, InterfaceAdmin_PLC.SCADARequestTime, InterfaceAdmin_PLC.PLCType, InterfaceAdmin_PLC.InQuantityField, " & _
            "InterfaceAdmin_PLC.InQuantityField2, InterfaceAdmin_PLC.OutQuantityField, InterfaceAdmin_PLC.PortNumber " & _
            "FROM InterfaceAdmin INNER JOIN InterfaceAdmin_PLC ON InterfaceAdmin.MachineName = InterfaceAdmin_PLC.MachineName " & _
            "INNER JOIN GroupMachine ON GroupMachine.MachineID = InterfaceAdmin_PLC.MachineName WHERE GroupMachine.MoveFrom IS NULL", conCore)
        myAdapter.Fill(ds, "InterfaceAdmin")
        myAdapter.Dispose()

        Dim myRows() As DataRow = ds.Tables("InterfaceAdmin").Select("PCName = '" & PCName.Replace("'", "''") & "'")
        LoadReadOnly = (myRows.Length = 0)
        If Not LoadReadOnly Then
            thisCommPort.PortName = "COM" & myRows(0)("PortNumber")
            thisCommPort.BaudRate = 9600
            thisCommPort.Encoding = System.Text.Encoding.GetEncoding(Globalization.CultureInfo.CurrentCulture.TextInfo.ANSICodePage)
            thisCommPort.Open()
        End If
        mMachines.Load(ds, Me, LoadReadOnly)
        mnuPLCSetup.Enabled = Not LoadReadOnly
        mnuDemo.Enabled = Not LoadReadOnly
        timerMachine.Enabled = mMachines.Count > 0
    End Sub

    ''' <summary>
    ''' One poll cycle. A read-only workstation refreshes each machine from the database; a live
    ''' one sends each machine its packet and hands a reply from that slave to DoMachine. A
    ''' missing or damaged reply counts as a lost packet.
    ''' </summary>
    Private Async Sub timerMachine_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerMachine.Tick
        If frmLCDVisable Or mPolling Or mSetupChosen Then Exit Sub
        mPolling = True
        For Each thisMachine As Machine In mMachines
            If LoadReadOnly Then
                thisMachine.DoReadOnly()
            Else
                Await PollMachine(thisMachine)
                Await SendWaiting()
            End If
            If frmLCDVisable Or mSetupChosen Then Exit For
        Next
        mPolling = False
    End Sub

    ''' <remarks>
    ''' The reply is awaited on a worker thread, and the windows go on in their own message loops
    ''' meanwhile. Mono's DoEvents hands keys on without the pre-processing of those loops, so Tab,
    ''' Return and Escape typed during a DoEvents wait were lost, and a dialog opened from inside
    ''' the wait held the polling until it closed.
    ''' </remarks>
    Private Async Function PollMachine(ByVal thisMachine As Machine) As Task
        Dim sReply As String
        Dim bSetByUser As Boolean = thisMachine.ProductSetByUser
        Dim sSent As String = thisMachine.SCADAProduct & "/" & thisMachine.SCADAShift
        Try
            WritePackage(thisMachine)
            sReply = Await Task.Run(Function() ReadRFBytes(False))
            If sReply.Length >= 33 AndAlso Asc(sReply(3)) = thisMachine.SlaveNumber Then
                If thisMachine.CRC_Send(sReply.ToCharArray(), 32) = &H30 Then
                    For i As Integer = 0 To 32
                        thisMachine.myBuffer(i) = sReply(i)
                    Next
                    ' A product or shift chosen while this reply was awaited (frmStatus set the flag,
                    ' or changed them while it was set) was not in the packet: DoMachine reads past
                    ' this reply, the panel's shift in it does not replace the choice, and the choice
                    ' goes with the next packet.
                    bSetByUser = thisMachine.ProductSetByUser And (Not bSetByUser Or sSent <> thisMachine.SCADAProduct & "/" & thisMachine.SCADAShift)
                    Dim nProduct As Short = thisMachine.SCADAProduct, nShift As Short = thisMachine.SCADAShift
                    thisMachine.DoMachine()
                    If bSetByUser Then thisMachine.ProductSetByUser = True : thisMachine.SCADAProduct = nProduct : thisMachine.SCADAShift = nShift
                    Exit Function
                End If
                thisMachine.CRCCount = thisMachine.CRCCount + 1
            End If
            thisMachine.RFLossCount = thisMachine.RFLossCount + 1
            If Not thisMachine.LinkLoss Then thisMachine.LinkLossActivate(True)
            thisMachine.LinkLossDo()
            UpdateDebugInfo(thisMachine, "No reply")
        Catch
            thisMachine.WriteErrors("frmScada.PollMachine", Err())
            Err.Clear()
        End Try
    End Function

    ''' <summary>
    ''' Sends the machine's poll packet, 26 bytes:
    ''' 0-2 "&lt;^&gt;", 3 slave number, 4 checksum (XOR of all 26 bytes = &amp;H30),
    ''' 5-7 out counter, 8-10 input 1, 11-13 input 2 (each top, high, low: top*65535 + high*256 + low,
    ''' as ChangePLCCounter sets them), 14 stoppage LED, 15 shift-change LED, 16 reset Enter,
    ''' 17 stoppage LED demo, 18 shift LED demo (Chr 1 or 0 each), 19 packet count,
    ''' 20 SCADA product, 21 SCADA shift switch position, 22 Chr 1 when the user set them (frmStatus),
    ''' 23 "(", 24 the command (ThisCommand), 25 ")".
    ''' The panel answers with 33 bytes, laid out as Machine.DoMachine reads them, ending with
    ''' "(", a checksum that makes the XOR of all 33 bytes &amp;H30, and ")".
    ''' </summary>
    Private Sub WritePackage(ByVal thisMachine As Machine)
        Dim sData(25) As Char
        With thisMachine
            sData(0) = "<"
            sData(1) = "^"
            sData(2) = ">"
            sData(3) = Chr(.SlaveNumber)
            sData(4) = "0"
            For i As Integer = 0 To 2
                sData(5 + i) = .ShiftQuantity(i)
                sData(8 + i) = .ShiftInQuantity(i)
                sData(11 + i) = .ShiftInQuantity2(i)
            Next
            sData(14) = Chr(If(.LEDStoppagePLC, 1, 0))
            sData(15) = Chr(If(.LEDShiftChangePLC, 1, 0))
            sData(16) = Chr(If(.ResetEnterBit, 1, 0))
            sData(17) = Chr(If(.StopDemo, 1, 0))
            sData(18) = Chr(If(.ShiftDemo, 1, 0))
            sData(19) = Chr(.NumberOFPacketsTX Mod 256)
            sData(20) = Chr(.SCADAProduct)
            sData(21) = Chr(.SCADAShift)
            sData(22) = Chr(If(.ProductSetByUser, 1, 0))
            sData(23) = "("
            ' "%" speeds up the restart while the machine has had no reply (see DoMachine).
            sData(24) = If(.LinkLoss Or .ThisCommand = "", "%", .ThisCommand)
            sData(25) = ")"
            sData(4) = Chr(.CRC_Send(sData, 25))
            .NumberOFPacketsTX = (.NumberOFPacketsTX + 1) Mod 256
            thisCommPort.DiscardInBuffer()
            thisCommPort.Write(New String(sData))
            .LEDPacketSendToPLC.Image = If(.LEDPacketSendToPLC.Image Is .ImageRed, .ImageGray, .ImageRed)
        End With
    End Sub

    ''' <summary>
    ''' Sends the machine's packet at once (a counter edit or a product/shift choice) and takes the
    ''' reply as a poll does. Made while an exchange is under way (the windows work while a reply
    ''' is awaited), it goes out when that exchange is over, so that neither loses its reply.
    ''' </summary>
    Public Async Sub SendPackage(ByVal thisMachine As Machine)
        If Not mWaiting.Contains(thisMachine) Then mWaiting.Add(thisMachine)
        If mPolling Then Exit Sub
        mPolling = True
        Await SendWaiting()
        mPolling = False
    End Sub

    Private Async Function SendWaiting() As Task
        Do While mWaiting.Count > 0
            Dim thisMachine As Machine = mWaiting(0)
            mWaiting.RemoveAt(0)
            Await PollMachine(thisMachine)
        Loop
    End Function

    ''' <summary>
    ''' Waits up to half a second for a reply, then reads until the line is quiet for 50 ms,
    ''' letting the window work meanwhile (DoEvents, unless bDoEvents is False: a poll reads on a
    ''' worker thread). Returns what came ("" for nothing) and keeps it char by char in myBuffer.
    ''' </summary>
    Public Function ReadRFBytes(Optional ByVal bDoEvents As Boolean = True) As String
        Dim sReply As String = ""
        Dim myWatch As Stopwatch = Stopwatch.StartNew()
        Dim lastByte As Long = 0
        Do
            If thisCommPort.BytesToRead > 0 Then
                sReply &= thisCommPort.ReadExisting()
                lastByte = myWatch.ElapsedMilliseconds
            ElseIf myWatch.ElapsedMilliseconds - lastByte > If(sReply = "", 500, 50) Then
                Exit Do
            End If
            If bDoEvents Then My.Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
        For i As Integer = 0 To 32
            myBuffer(i) = If(i < sReply.Length, sReply(i), Chr(0))
        Next
        Return sReply
    End Function

    ''' <summary>
    ''' Switches polling around a change made by hand and shows the state on the machine's tab.
    ''' </summary>
    Public Sub EnabledTimer(ByVal thisMachine As Machine, ByVal TimerOn As Boolean)
        timerMachine.Enabled = TimerOn
        thisMachine.txtCommsTimerStatus.Text = If(TimerOn, "Timer On", "Timer Off")
    End Sub

    Public Sub UpdateDebugInfo(ByVal thisMachine As Machine, ByVal Info As String)
        With thisMachine
            .DebugInfo = "Command: " & .ThisCommand & vbCrLf & "Packets TX: " & .NumberOFPacketsTX & vbCrLf & _
                "Packets RX: " & .NumberOFPacketsRX & vbCrLf & "RF Loss: " & .RFLossCount & vbCrLf & _
                "Power Loss: " & .PowerLossCount & vbCrLf & "CRC Errors: " & .CRCCount & vbCrLf & Info
        End With
    End Sub

    ''' <remarks>
    ''' Chosen while a poll awaits its reply (the windows work meanwhile), the screen opens once that
    ''' exchange and its handling are over, and no poll or direct send runs while it is open, so the
    ''' screen's frames never share the port with a poll's.
    ''' </remarks>
    Private Async Sub mnuPLCSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPLCSetup.Click
        If mSetupChosen Then Exit Sub
        mSetupChosen = True
        Do While mPolling
            Await Task.Delay(10)
        Loop
        mPolling = True
        mSetupChosen = False
        Dim thisSetup As New frm2LCDSetup
        thisSetup.mfrmScada = Me
        thisSetup.mMachines = mMachines
        frmLCDVisable = True
        thisSetup.ShowDialog()
        frmLCDVisable = False
        thisSetup.Dispose()
        mPolling = False
    End Sub

    Private Sub mnuDataEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataEditor.Click
        Dim thisEditor As New frmEditorCore
        thisEditor.Show()
    End Sub

    Private Sub mnuDemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDemo.Click
        If TabControl1.SelectedTab Is Nothing Then Exit Sub
        Dim thisDemo As New frmDemo
        thisDemo.mfrmScada = Me
        thisDemo.thisMachine = TabControl1.SelectedTab.Tag
        thisDemo.Show()
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        Dim thisHelp As New HelpFile
        thisHelp.Show()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim thisAbout As New frmAbout
        thisAbout.ShowDialog()
        thisAbout.Dispose()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub frmScada_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        timerMachine.Enabled = False
        If thisCommPort.IsOpen Then thisCommPort.Close()
    End Sub

End Class
