' Keeps the machines shown by the SCADA form in a CollectionBase, building each one from a
' configuration DataRow. Load filters the InterfaceAdmin rows for this PC, or for read-only mode,
' and passes each match to the row-based Add. That Add fills the Machine's fields, builds its tab
' page and status controls on the form, and links the first machine and the machine timer to the
' form. The LoadError flag is shared across every Add, so one failure keeps the timer off for the
' rest of the load. Lookups run by name or position over InnerList.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Public Class Machines
    Inherits System.Collections.CollectionBase

    ''' <summary>
    ''' Set by the first failing Add and never cleared here, so later successful Adds leave
    ''' timerMachine alone and pass True to PopulateGrid.
    ''' </summary>
    Dim LoadError As Boolean = False
    '----------------------------------------------------------------------------------------------------------------------


    '----------------------------------------------------------------------------
	Public Function Add(ByVal Value As Machine) As Machine

		' Appends the machine as given, with no duplicate or null check, and returns the same
		' reference to the caller.
		InnerList.Add(Value)

		Add = Value

	End Function

    '----------------------------------------------------------------------------
    Public Function Add(ByRef rfrmScada As frmScada, ByRef MyRow As System.Data.DataRow, ByRef LoadReadOnly As Boolean) As Machine
        ' The machine is created before the Try so it can still be returned when a later step
        ' throws.
        Dim tmpMachine As Machine
        tmpMachine = New Machine
        Dim lMachineName As String = ""
        Dim lPLCID As Integer = 0
        Try
            With tmpMachine


                ' Back-reference so the machine can reach the collection that owns it.
                .Parent = Me

                .thisScadaForm = rfrmScada
                ' Index 0 of the form's ImageList is taken as the gray LED image and index 1 as
                ' the red one, so the list must hold at least two images.
                .ImageGray = .thisScadaForm.ImageList1.Images(0)
                .ImageRed = .thisScadaForm.ImageList1.Images(1)

                ' PLCID, GroupName, MachineName, SlaveNumber, the three interval columns and
                ' PLCType are cast without DBNull checks, so a null in any of them throws and
                ' lands in the Catch.
                .PLCID = CShort(MyRow.Item("PLCID"))
                .GroupName = CStr(MyRow.Item("GroupName"))
                lPLCID = CInt(MyRow.Item("PLCID"))

                .MachineName = CStr(MyRow.Item("MachineName"))

                lMachineName = CStr(MyRow.Item("MachineName"))
                If Not IsDBNull(MyRow.Item("CensorConstant")) Then
                    .CensorConstant = CDbl(MyRow.Item("CensorConstant"))
                End If

                If Not IsDBNull(MyRow.Item("MeasuringUnit")) Then
                    .MeasuringUnit = CStr(MyRow.Item("MeasuringUnit"))
                End If

                .SlaveNumber = CByte(MyRow.Item("SlaveNumber"))
                .SCADARunInterval = CInt(MyRow.Item("ScadaRunInterval"))
                .SCADAStopInterval = CInt(MyRow.Item("ScadaStopInterval"))
                .SCADARequestTime = CInt(MyRow.Item("SCADARequestTime"))
                .PLCType = CStr(MyRow.Item("PLCType"))
                ' All three timing baselines start at the same load moment.
                .StartOFRunTime = Now
                .StartOfStoppageTime = Now
                .LockedStoppageTime = Now
                .SCADAreboot = True

                .ScadeTabPage.Text = CStr(MyRow.Item("MachineName"))
                If Not IsDBNull(MyRow.Item("InQuantityField")) Then
                    .InQuantityField = CStr(MyRow.Item("InQuantityField"))
                End If

                If Not IsDBNull(MyRow.Item("InQuantityField2")) Then
                    .InQuantityField2 = CStr(MyRow.Item("InQuantityField2"))
                End If
                ' When OutQuantityField is null, a default is worked out from this machine's PLCID
                ' and name instead of leaving the field empty.
                If Not IsDBNull(MyRow.Item("OutQuantityField")) Then
                    .OutQuantityField = CStr(MyRow.Item("OutQuantityField"))
                Else
                    .OutQuantityField = .getDefaultProductsSelection(lPLCID, lMachineName)
                End If


                'THE GRID
                With .MachineGrid
                    ' The grid sits at (5,5), 20 pixels narrower than the form's TabControl and
                    ' 180 high, so its bottom edge is at 185.
                    .Location = New System.Drawing.Point(5, 5)
                    .Size = New System.Drawing.Size(tmpMachine.thisScadaForm.TabControl1.Width - 20, 180)
                End With
                .ScadeTabPage.Controls.Add(CType(.MachineGrid, System.Windows.Forms.Control))

                ' Read-only loads get only the grid, with no status or debug group boxes.
                If Not LoadReadOnly Then
                    'PLC PANEL STATUS GROUP BOX

                    With .PLCPanelStatusGroupBox
                        .Text = "PLC Panel Status"
                        ' Top is grid bottom plus 20, so 5 + 180 + 20 = 205 with the grid above.
                        .Location = New System.Drawing.Point(5, tmpMachine.MachineGrid.Top + tmpMachine.MachineGrid.Height + 20)
                        .Size = New System.Drawing.Size(390, 200)
                    End With

                    Dim Label1 As System.Windows.Forms.Label
                    Label1 = New System.Windows.Forms.Label
                    With Label1
                        .TextAlign = System.Drawing.ContentAlignment.MiddleCenter

                        .Text = "Panel Change"
                        .Location = New System.Drawing.Point(20, 30)
                        ' Sized from the measured text plus 2 pixels, so the label fits its
                        ' caption at the current font.
                        .Size = New System.Drawing.Size(MeasureLabel(Label1).Width + 2, MeasureLabel(Label1).Height)
                    End With
                    'Leds for PLC PANEL STATUS
                    With .LEDPanelChange

                        ' Centers the 20-pixel LED under its label: a label at Left 20 that is 80
                        ' wide gives 20 + 40 - 10 = 50, with the LED top at the label's bottom.
                        .Location = New System.Drawing.Point(CInt(Label1.Left + Label1.Width / 2 - 10), CInt(Label1.Top + Label1.Height))
                        .Size = New System.Drawing.Size(20, 20)
                        .SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
                        .Image = CType(tmpMachine.ImageGray, System.Drawing.Image)
                    End With
                    .PLCPanelStatusGroupBox.Controls.Add(CType(.LEDPanelChange, System.Windows.Forms.Control))

                    Dim Label2 As System.Windows.Forms.Label
                    Label2 = New System.Windows.Forms.Label
                    With Label2
                        .Text = "Stoppage"
                        ' Each following label starts 20 pixels right of the previous label's
                        ' right edge, so the row spreads by measured text widths.
                        .Location = New System.Drawing.Point(CInt(Label1.Left + Label1.Width + 20), 30)
                        .Size = New System.Drawing.Size(MeasureLabel(Label2).Width + 2, MeasureLabel(Label2).Height)
                    End With
                    'Led for Stoppage
                    With .LEDStoppage

                        .Location = New System.Drawing.Point(CInt(Label2.Left + Label2.Width / 2 - 10), CInt(Label2.Top + Label2.Height))
                        .Size = New System.Drawing.Size(20, 20)
                        .SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
                        .Image = CType(tmpMachine.ImageGray, System.Drawing.Image)
                    End With
                    .PLCPanelStatusGroupBox.Controls.Add(CType(.LEDStoppage, System.Windows.Forms.Control))

                    Dim Label3 As System.Windows.Forms.Label
                    Label3 = New System.Windows.Forms.Label
                    With Label3
                        .Text = "Shift Change"
                        .Location = New System.Drawing.Point(CInt(Label2.Left + Label2.Width + 20), 30)
                        .Size = New System.Drawing.Size(MeasureLabel(Label3).Width + 2, MeasureLabel(Label3).Height)
                    End With
                    'Led for Shift Change
                    With .LEDShiftChange

                        .Location = New System.Drawing.Point(CInt(Label3.Left + Label3.Width / 2 - 10), CInt(Label3.Top + Label3.Height))
                        .Size = New System.Drawing.Size(20, 20)
                        .SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
                        .Image = CType(tmpMachine.ImageGray, System.Drawing.Image)
                    End With
                    .PLCPanelStatusGroupBox.Controls.Add(CType(.LEDShiftChange, System.Windows.Forms.Control))


                    'Lable Enter
                    Dim Label4 As System.Windows.Forms.Label
                    Label4 = New System.Windows.Forms.Label
                    With Label4
                        .TextAlign = System.Drawing.ContentAlignment.MiddleCenter

                        .Text = "Enter"
                        ' Under Option Strict Off these Double results are turned into Integers;
                        ' with the 390x200 box this gives about (300, 67).
                        .Location = New System.Drawing.Point(tmpMachine.PLCPanelStatusGroupBox.Width / 1.3, tmpMachine.PLCPanelStatusGroupBox.Height / 3)
                        .Size = New System.Drawing.Size(MeasureLabel(Label4).Width + 2, MeasureLabel(Label4).Height)
                    End With
                    'Leds for Enter
                    With .LEDEnter

                        ' The 32-pixel Enter LED is centered on the label with an offset of 16 and
                        ' placed fully above it.
                        .Location = New System.Drawing.Point(CInt(Label4.Left + Label4.Width / 2 - 16), Label4.Top - 32)
                        .Size = New System.Drawing.Size(32, 32)
                        .SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
                        .Image = CType(tmpMachine.ImageGray, System.Drawing.Image)
                    End With
                    ' The group's four LEDs and four labels are added as one batch each before the
                    ' box is put on the tab page.
                    .PLCPanelStatusGroupBox.Controls.AddRange(New System.Windows.Forms.PictureBox() {.LEDPanelChange, .LEDStoppage, .LEDShiftChange, .LEDEnter})
                    .PLCPanelStatusGroupBox.Controls.AddRange(New System.Windows.Forms.Label() {Label1, Label2, Label3, Label4})
                    .ScadeTabPage.Controls.Add(CType(.PLCPanelStatusGroupBox, System.Windows.Forms.Control))

                    'SCADA STATUS GROUP BOX
                    With .SCADAStatusGroupBox
                        .Text = "SCADA Status"
                        ' Placed just right of the PLC panel box, 5 + 390 = 395, at the same top
                        ' as that box.
                        .Location = New System.Drawing.Point(tmpMachine.PLCPanelStatusGroupBox.Left + tmpMachine.PLCPanelStatusGroupBox.Width, tmpMachine.MachineGrid.Top + tmpMachine.MachineGrid.Height + 20)

                        .Size = New System.Drawing.Size(390, 200)
                    End With

                    Dim Label5 As System.Windows.Forms.Label
                    Label5 = New System.Windows.Forms.Label
                    With Label5
                        .TextAlign = System.Drawing.ContentAlignment.MiddleCenter

                        .Text = "Shift Change Active"
                        .Location = New System.Drawing.Point(20, 30)
                        .Size = New System.Drawing.Size(MeasureLabel(Label5).Width + 2, MeasureLabel(Label5).Height)
                    End With
                    'Led Shift Change Active
                    With .LEDShiftChangeActive

                        .Location = New System.Drawing.Point(CInt(Label5.Left + Label5.Width / 2 - 10), CInt(Label5.Top + Label5.Height))
                        .Size = New System.Drawing.Size(20, 20)
                        .SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
                        .Image = CType(tmpMachine.ImageGray, System.Drawing.Image)
                    End With

                    Dim Label6 As System.Windows.Forms.Label
                    Label6 = New System.Windows.Forms.Label
                    With Label6
                        .Text = "Stoppage Active"
                        .Location = New System.Drawing.Point(CInt(Label5.Left + Label5.Width + 20), 30)
                        .Size = New System.Drawing.Size(MeasureLabel(Label6).Width + 2, MeasureLabel(Label6).Height)
                    End With
                    'Led Stoppage Active
                    With .LEDStoppageActive

                        .Location = New System.Drawing.Point(CInt(Label6.Left + Label6.Width / 2 - 10), CInt(Label6.Top + Label6.Height))
                        .Size = New System.Drawing.Size(20, 20)
                        .SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
                        .Image = CType(tmpMachine.ImageGray, System.Drawing.Image)
                    End With

                    Dim Label7 As System.Windows.Forms.Label
                    Label7 = New System.Windows.Forms.Label
                    With Label7
                        .Text = "Packet Received from PLC"
                        ' This label starts 15 pixels after the previous one, not 20, and is sized
                        ' without the extra 2 pixels.
                        .Location = New System.Drawing.Point(CInt(Label6.Left + Label6.Width + 15), 30)
                        .Size = New System.Drawing.Size(MeasureLabel(Label7).Width, MeasureLabel(Label7).Height)
                    End With
                    'Led for Packet Received From PLC
                    With .LEDPacketReceivedFromPLC

                        ' This LED is placed 40 pixels from the label's left edge, not centered on
                        ' it like the others.
                        .Location = New System.Drawing.Point(Label7.Left + 40, Label7.Top + Label7.Height)
                        .Size = New System.Drawing.Size(20, 20)
                        .SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
                        .Image = CType(tmpMachine.ImageGray, System.Drawing.Image)
                    End With
                    Dim Label8 As System.Windows.Forms.Label
                    Label8 = New System.Windows.Forms.Label
                    With Label8
                        .TextAlign = System.Drawing.ContentAlignment.MiddleCenter

                        .Text = "Packet Send to PLC"

                        ' The vertical position uses the PLC panel box height, 200 / 1.8, which
                        ' rounds to 111 and puts this label on a second row under the
                        ' received-packet label.
                        .Location = New System.Drawing.Point(CInt(Label6.Left + Label6.Width + 20), CInt(tmpMachine.PLCPanelStatusGroupBox.Height / 1.8))
                        .Size = New System.Drawing.Size(MeasureLabel(Label8).Width + 2, MeasureLabel(Label8).Height)
                    End With
                    'Led for Packet Sent to PLC
                    With .LEDPacketSendToPLC

                        .Location = New System.Drawing.Point(Label8.Left + 40, Label8.Top + Label8.Height)
                        .Size = New System.Drawing.Size(20, 20)
                        .SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
                        .Image = CType(tmpMachine.ImageGray, System.Drawing.Image)
                    End With
                    .SCADAStatusGroupBox.Controls.AddRange(New System.Windows.Forms.PictureBox() {.LEDShiftChangeActive, .LEDStoppageActive, .LEDPacketReceivedFromPLC, .LEDPacketSendToPLC})
                    .SCADAStatusGroupBox.Controls.AddRange(New System.Windows.Forms.Label() {Label5, Label6, Label7, Label8})
                    .ScadeTabPage.Controls.Add(CType(.SCADAStatusGroupBox, System.Windows.Forms.Control))

                    'DEBUG GROUP BOX
                    With .DebugGroupBox
                        .Text = "Communication Info"
                        ' The debug box is placed right of the SCADA box, at 395 + 390 = 785, and
                        ' is 420 high, taller than the two status boxes.
                        .Location = New System.Drawing.Point(tmpMachine.SCADAStatusGroupBox.Left + tmpMachine.SCADAStatusGroupBox.Width, tmpMachine.MachineGrid.Top + tmpMachine.MachineGrid.Height + 20)

                        .Size = New System.Drawing.Size(200, 420)
                    End With
                    .ScadeTabPage.Controls.Add(CType(.DebugGroupBox, System.Windows.Forms.Control))
                End If

                ' The tab page carries its Machine in Tag, so form code can get from a selected
                ' tab back to the machine.
                .ScadeTabPage.Tag = tmpMachine
                ' Tested before this machine is added, so the first machine to get through (not
                ' the first row) becomes the form's current machine.
                If Me.InnerList.Count = 0 Then
                    rfrmScada.mMachine = tmpMachine
                End If
                .thisScadaForm.TabControl1.TabPages.Add(.ScadeTabPage)

                ' The timer is turned on only if no earlier Add in this collection's life has
                ' failed.
                If Not LoadError Then
                    rfrmScada.timerMachine.Enabled = True
                End If

                ' Receives the shared flag, so it sees True if any earlier Add failed.
                .PopulateGrid(LoadError)
            End With

            ' Reached only when every step above succeeded; a machine whose setup threw is never
            ' stored.
            Me.InnerList.Add(tmpMachine)

		Catch ex As Exception
			' Records the failure for all later Adds, stops the machine timer and shows the
			' message, then carries on. The partly built machine is still returned below, and its
			' tab may already be on the form.
			LoadError = True
            rfrmScada.timerMachine.Enabled = False
	        startMsgBox(ex.Message)

		End Try

        Return tmpMachine

	End Function

	'----------------------------------------------------------------------------
    Default Public ReadOnly Property getMachine(ByVal MachineName As String) As Machine
        'DATAMODULE MACHINES COLLECTION-ITEM
        Get
            ' Stays -1 when no name matches, which turns into a Nothing result.
            Dim Index As Integer = -1

            ' Linear search that stops at the first machine whose MachineName equals the argument,
            ' so with duplicate names only the first is found.
            For Each DataMachine As Machine In Me
                If DataMachine.MachineName = MachineName Then
                    Index = Me.InnerList.IndexOf(DataMachine)
                    Exit For
                End If
            Next
            If Index < 0 Then Return Nothing
            Return CType(Me.InnerList.Item(Index), Machine)
        End Get

    End Property

    '----------------------------------------------------------------------------
    Default Public ReadOnly Property getMachine(ByVal MachineName As Integer) As Machine
        Get
            ' Despite the parameter name this is a position in InnerList; an index outside 0 to
            ' Count - 1 throws from the list.
            Return CType(Me.InnerList.Item(MachineName), Machine)
        End Get
    End Property

	'----------------------------------------------------------------------------
	Public Function Index(ByVal Scada As Machine) As Integer
		'FUNCTIONS WITHIN DATAMODULE MACHINES COLLECTION

		Index = Me.InnerList.IndexOf(Scada)

	End Function

	'----------------------------------------------------------------------------
	Public Function Item(ByVal Index As Integer) As Machine
		' Positional access like the Integer default property; out-of-range indexes throw.
		Item = CType(Me.InnerList.Item(Index), Machine)
	End Function

	'----------------------------------------------------------------------------
	Public Function Item(ByVal Scada As Machine) As Machine
		' Returns the stored machine that IndexOf matches to the argument.
		Dim Index As Integer

		' IndexOf gives -1 for a machine not in the list, and the following Item call then throws.
		Index = Me.InnerList.IndexOf(Scada)
		Item = CType(Me.InnerList.Item(Index), Machine)

	End Function

	'----------------------------------------------------------------------------
	Public Sub Remove(ByVal Scada As Machine)
		' Removes the first matching entry; a machine not in the list is ignored.
		InnerList.Remove(Scada)

	End Sub

	'----------------------------------------------------------------------------
	Public Sub Remove(ByVal Index As Integer)
		Dim Scada As Machine

		' Looks up the entry by position first, so an invalid index throws here, then removes it
		' by reference.
		Scada = CType(Me.InnerList.Item(Index), Machine)
		If Not Scada Is Nothing Then
			InnerList.Remove(Scada)
		End If

	End Sub

	'----------------------------------------------------------------------------
    Private Function MeasureLabel(ByVal rLabel As System.Windows.Forms.Label) As System.Drawing.SizeF
        ' Graphics comes from the label itself so measurement uses its device context, and Using
        ' disposes it after each call. Callers call this twice per label.
        Using g As System.Drawing.Graphics = rLabel.CreateGraphics
            Return g.MeasureString(rLabel.Text, rLabel.Font)
        End Using
    End Function

	'----------------------------------------------------------------------------
	Public Sub Load(ByRef rsLogger As DataSet, ByRef rfrmScada As frmScada, ByRef LoadReadOnly As Boolean)

		' Requires a table named InterfaceAdmin in the DataSet; rows are visited in table order,
		' which sets tab order and which machine becomes current.
		For Each MyRow As DataRow In rsLogger.Tables("InterfaceAdmin").Rows
			If Not LoadReadOnly Then
				' Normal mode takes only rows whose PCName matches this PC's name, compared
				' case-insensitively through UCase.
				If UCase(MyRow("PCName")) = UCase(ScadaConnect.PCName) Then
					Add(rfrmScada, MyRow, LoadReadOnly)
				End If
			Else
				' Read-only mode takes rows whose PCName is READONLY in any letter case. A failing
				' row is handled inside Add, so the loop goes on to the remaining rows.
				If UCase(MyRow("PCName")) = "READONLY" Then
					Add(rfrmScada, MyRow, LoadReadOnly)
				End If
			End If
		Next MyRow

	End Sub

End Class
