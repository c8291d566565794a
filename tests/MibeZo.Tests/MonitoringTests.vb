Imports System.Data.SqlClient

''' <summary>
''' Live monitoring of the PLC panels (jobs 4, 8-11, 29) on the panel stand-in, and the link rules
''' they rest on. Press1 counts and stops; Press2 takes the link faults, power-up and demo LEDs.
''' </summary>
<Collection("Program")>
Public Class MonitoringTests
    Private ReadOnly Program As ProgramFixture

    Public Sub New(ByVal fixture As ProgramFixture)
        Program = fixture
    End Sub

    Private Function Machine(ByVal slave As Integer) As Machine
        Return Program.OnUi(Function() Program.Scada.mMachines.Cast(Of Machine)().First(Function(m) m.SlaveNumber = slave))
    End Function

    ''' <summary>Waits until the machine is past its start-up (or recovery) packets.</summary>
    Private Sub Ready(ByVal m As Machine)
        Assert.True(Program.WaitFor(Function() m.FstPass > 0 And Not m.SettleTime And Not m.LinkLoss And Not m.SCADAreboot, 60), m.MachineName & " did not settle")
    End Sub

    Private Function PanelState(ByVal slave As Integer) As Dictionary(Of String, String)
        Dim state As New Dictionary(Of String, String)
        For Each pair As String In Program.Panel("status " & slave).Split(" "c)
            If pair.Contains("=") Then state(pair.Split("="c)(0)) = pair.Split("="c)(1)
        Next
        Return state
    End Function

    Private Function PanelSays(ByVal slave As Integer, ByVal key As String, ByVal value As String) As Boolean
        Dim until As Date = Now.AddSeconds(20)
        Do
            If PanelState(slave)(key) = value Then Return True
        Loop While Now < until
        Return False
    End Function

    Private Function Scalar(ByVal sql As String, ParamArray values() As Object) As Object
        Return Program.OnUi(Function()
                                Using cmd As New SqlCommand(sql, conCore)
                                    For i As Integer = 0 To values.Length - 1
                                        cmd.Parameters.AddWithValue("@p" & i, values(i))
                                    Next
                                    Return cmd.ExecuteScalar()
                                End Using
                            End Function)
    End Function

    ''' <summary>Double-clicks a control of the machine's tab with the mouse, at a point or in its middle.</summary>
    Private Sub DoubleClick(ByVal m As Machine, ByVal target As Control, Optional ByVal point As Drawing.Point? = Nothing)
        Program.OnUi(Sub() Program.Scada.TabControl1.SelectedTab = m.ScadeTabPage)
        Program.Click(target, If(point, New Drawing.Point(target.Width \ 2, target.Height \ 2)), 2)
    End Sub

    ''' <summary>The middle of the machine's grid cell in the current shift's row.</summary>
    Private Function ShiftCell(ByVal m As Machine, ByVal column As String) As Drawing.Point
        Return Program.CellPoint(m.MachineGrid, Program.OnUi(Function() m.MachineGrid.Columns(column).Index), Program.OnUi(Function() m.ShiftTime - 1))
    End Function

    ''' <summary>The newest row of a machine's stoppage log.</summary>
    Private Function LastLogged(ByVal machineName As String, ByVal column As String) As Object
        Return Scalar("SELECT " & column & " FROM LoggedData_" & machineName & " WHERE LoggedID = (SELECT MAX(LoggedID) FROM LoggedData_" & machineName & ")")
    End Function

    ''' <summary>A category with codes that is neither the default nor the changeovers'.</summary>
    Private Function OrdinaryCategory(ByVal m As Machine) As StoppageCategory
        Return Program.OnUi(Function() m.MachineStoppageCategories.Cast(Of StoppageCategory)().First(
            Function(c) c IsNot m.MachineStoppageCategories.DefaultStoppageCategory AndAlso c.MachineStoppages.Count > 0 AndAlso c.StoppageCategoryID <> "CC"))
    End Function

    ''' <summary>Runs the machine's panel until the PC sees it run, then stops it until the PC logs the stoppage.</summary>
    Private Sub RunThenStop(ByVal m As Machine)
        Program.Panel("run " & m.SlaveNumber & " 5")
        Assert.True(Program.WaitFor(Function() m.CurrentPeriod.Status = "Run", 40))
        Program.Panel("stop " & m.SlaveNumber)
        Assert.True(Program.WaitFor(Function() m.Stoppage, 40))
    End Sub

    ''' <summary>Answers the next InputBox (a dialog with an OK button, not one of the program's forms).</summary>
    Private Sub WhenInputBox(ByVal text As String)
        ProgramFixture.WhenShown(Function(f) f.AcceptButton IsNot Nothing AndAlso f.GetType().Assembly IsNot GetType(Machine).Assembly,
                                 Sub(f)
                                     Dim boxes As New List(Of Control)({f})
                                     For i As Integer = 0 To 3
                                         boxes.AddRange(boxes.SelectMany(Function(c) c.Controls.Cast(Of Control)()).ToList())
                                     Next
                                     boxes.OfType(Of TextBox)().First().Text = text
                                     CType(f.AcceptButton, Button).PerformClick()
                                 End Sub)
    End Sub


    <Fact>
    Public Sub LiveCountersRunStatusAndConnectedAreShownOnTheMachinesTab()
        Dim m As Machine = Machine(1)
        Ready(m)
        Program.Panel("run 1 5")
        Assert.True(Program.WaitFor(Function() m.CurrentPeriod.Status = "Run" AndAlso CInt(m.MachineGrid.Rows(m.ShiftTime - 1).Cells("Out Quantity").Value) > 0 _
            AndAlso Program.Scada.ToolStripStatusLabel3.Text = "Connected", 40))
        Dim shown As Integer = Program.OnUi(Function() CInt(m.MachineGrid.Rows(m.ShiftTime - 1).Cells("Out Quantity").Value))
        Assert.True(Program.WaitFor(Function() CInt(m.MachineGrid.Rows(m.ShiftTime - 1).Cells("Out Quantity").Value) > shown, 10), "the count does not rise")
        ' The Total row's Utilisation is run minutes over run and stoppage minutes: 100.00 while the shifts have no stoppage minutes.
        ' (The shift under way is given a run minute more: just after the day's first shift starts, the day has none yet.)
        Dim utilisation As Object = Program.OnUi(Function()
                                                     Dim shifts = m.MachinePeriods.Cast(Of Period)().Where(Function(p) p.PeriodName <> "Total").ToList()
                                                     Dim stopped = shifts.Select(Function(p) p.StoppageMinutes).ToList()
                                                     shifts.ForEach(Sub(p) p.StoppageMinutes = 0)
                                                     m.CurrentPeriod.RunMinutes += 1
                                                     m.CalcTheDayShiftTotals()
                                                     Dim shownTotal As Object = m.MachinePeriods.Item(m.NumberOfShifts).ShiftUtilisation.Value
                                                     m.CurrentPeriod.RunMinutes -= 1
                                                     For i As Integer = 0 To shifts.Count - 1 : shifts(i).StoppageMinutes = stopped(i) : Next
                                                     m.CalcTheDayShiftTotals()
                                                     Return shownTotal
                                                 End Function)
        Assert.Equal("100.00", utilisation)
    End Sub

    <Fact>
    Public Sub RunAndStopAreDetectedAndThePeriodIsSaved()
        Dim m As Machine = Machine(1)
        Ready(m)
        Program.Panel("run 1 5")
        Assert.True(Program.WaitFor(Function() m.CurrentPeriod.Status = "Run" And m.CurrentPeriod.OutQuantity > 0, 40))
        Dim id As Integer = Program.OnUi(Function() m.CurrentPeriod.RealtimeUpdateID)
        Assert.True(Program.WaitFor(Function() CInt(Scalar("SELECT OutQuantity FROM RealTimeUpdate_Press1 WHERE RealtimeUpdateID = @p0", id)) > 0 _
            And CStr(Scalar("SELECT RunStop FROM RealTimeUpdate_Press1 WHERE RealtimeUpdateID = @p0", id)) = "Run", 20))
        Dim lastLog As Integer = CInt(Scalar("SELECT ISNULL(MAX(LoggedID), 0) FROM LoggedData_Press1"))
        Program.Panel("stop 1")
        ' Stopped once the count stays still for ScadaStopInterval: an open stoppage row is logged.
        Assert.True(Program.WaitFor(Function() m.Stoppage And m.CurrentPeriod.Status = "Stopped", 40))
        Assert.True(CBool(Scalar("SELECT StoppageStatus FROM LoggedData_Press1 WHERE LoggedID = (SELECT MAX(LoggedID) FROM LoggedData_Press1) AND LoggedID > @p0", lastLog)))
    End Sub

    <Fact>
    Public Sub AStoppageIsClassifiedWithEnterAtThePanel()
        Dim m As Machine = Machine(1)
        Ready(m)
        RunThenStop(m)
        Dim category As StoppageCategory = OrdinaryCategory(m)
        Dim code As Stoppage = category.MachineStoppages.Cast(Of Stoppage)().Last()
        Program.Panel("category 1 " & category.SwitchPosition)
        Program.Panel("stoppage 1 " & code.SwitchPosition)
        Program.Panel("enter 1")
        ' The open stoppage row takes the knobs; "*" or "+" back makes the panel take them and drop Enter.
        Assert.True(Program.WaitFor(Function() CStr(LastLogged("Press1", "CategoryID")) = category.StoppageCategoryID _
            And CInt(LastLogged("Press1", "GroupDelayID")) = code.StoppageID, 20))
        Assert.True(PanelSays(1, "enter", "0"))
        Assert.Equal(category.SwitchPosition & "/" & category.SwitchPosition, PanelState(1)("category"))
        Program.Panel("category 1 0")
        Program.Panel("stoppage 1 0")
    End Sub

    <Fact>
    Public Sub ACounterCorrectedOnTheGridReachesThePanelBeyond65535()
        Dim m As Machine = Machine(1)
        Ready(m)
        Program.Panel("stop 1")
        ' 70000 = 1 * 65535 + 17 * 256 + 209: every one of the three bytes is used.
        Program.OnUi(Sub() WhenInputBox("70000"))
        DoubleClick(m, m.MachineGrid, ShiftCell(m, "Out Quantity"))
        Assert.True(PanelSays(1, "out", "70000"))
        ' Read back from the panel's replies (DoMachine) as the same value.
        Assert.True(Program.WaitFor(Function() m.TachoNewValue = 70000 And m.ThisCommand = "*", 20))
    End Sub

    ''' <summary>
    ''' The edit is made while Press2's poll waits for its (late) reply: that reply is still taken, and
    ''' the "#" goes to Press1 once, its reply taken as a poll's.
    ''' </summary>
    <Fact>
    Public Sub ACounterEditDuringTheOtherMachinesPollLosesNoPacketAndSendsOnce()
        Dim m As Machine = Machine(1), other As Machine = Machine(2)
        Ready(m)
        Ready(other)
        Program.Panel("stop 1")
        Dim cell As Drawing.Point = ShiftCell(m, "Out Quantity")
        Dim lost As Integer = Program.OnUi(Function() other.RFLossCount)
        Program.OnUi(Sub() WhenInputBox("4321"))
        Program.Panel("fault 2 4")
        Dim before As Long = Program.PanelLogLength()
        Try
            For i As Integer = 1 To 500
                If Program.PanelLog(before).Contains("slave 2 '") Then Exit For
                Threading.Thread.Sleep(10)
            Next
            DoubleClick(m, m.MachineGrid, cell)
            Assert.True(PanelSays(1, "out", "4321"))
            Assert.True(Program.WaitFor(Function() m.TachoNewValue = 4321 And m.ThisCommand = "*", 20))
        Finally
            Program.Panel("fault 2 0")
        End Try
        Assert.Equal(1, Split(Program.PanelLog(before), "slave 1 '#'").Length - 1)
        Assert.Equal(lost, Program.OnUi(Function() other.RFLossCount))
    End Sub

    <Fact>
    Public Sub AChangeoverAtThePanelZeroesTheCountersAndStartsTheNewProduct()
        Dim m As Machine = Machine(1)
        Ready(m)
        RunThenStop(m)
        Dim changeover As StoppageCategory = Program.OnUi(Function() m.MachineStoppageCategories.Cast(Of StoppageCategory)().First(Function(c) c.StoppageCategoryID = "CC"))
        Dim code As Stoppage = changeover.MachineStoppages.Cast(Of Stoppage)().First()
        Dim product As Product = Program.OnUi(Function() m.MachineProducts.Cast(Of Product)().First(Function(p) p.SwitchPosition <> m.SCADAProduct))
        Dim before As Long = Program.PanelLogLength()
        Program.Panel("product 1 " & product.SwitchPosition)
        Program.Panel("category 1 " & changeover.SwitchPosition)
        Program.Panel("stoppage 1 " & code.SwitchPosition)
        Program.Panel("enter 1")
        Try
            ' "@" zeroes the panel's counters and makes the new product its SCADA product.
            Assert.True(PanelSays(1, "product", product.SwitchPosition & "/" & product.SwitchPosition))
            Assert.Contains("slave 1 '@'", Program.PanelLog(before))
            ' The open stoppage becomes the changeover, of the new product, which starts with it.
            Assert.True(Program.WaitFor(Function() CStr(LastLogged("Press1", "CategoryID")) = "CC" And CInt(LastLogged("Press1", "GroupDelayID")) = code.StoppageID, 20))
            Assert.Equal(product.GroupItemID, CInt(LastLogged("Press1", "GroupItemID")))
            Dim start As Date = CDate(LastLogged("Press1", "TimeLog"))
            Assert.True(Program.WaitFor(Function() m.SCADAProduct = product.SwitchPosition And m.ProductStart = start And m.TachoNewValue = 0, 20))
            Dim id As Integer = Program.OnUi(Function() m.CurrentPeriod.RealtimeUpdateID)
            Assert.True(Program.WaitFor(Function() CInt(Scalar("SELECT COUNT(*) FROM Quantity_Press1 WHERE RealTimeUpdateID = @p0 AND StartTime = @p1 AND GroupItemID = @p2", id, start, product.GroupItemID)) = 1, 20))
            ' The machine's SCADA stoppage boxes show the changeover's category and stoppage.
            Assert.True(Program.WaitFor(Function() m.txtStoppageCategoryScada.Text = Trim(changeover.SwitchPosition) & " - " & changeover.StoppageCategoryName _
                And m.txtStoppageScada.Text = Trim(code.SwitchPosition) & " - " & code.StoppageName, 20))
        Finally
            Program.Panel("category 1 0")
            Program.Panel("stoppage 1 0")
        End Try
    End Sub

    ''' <summary>
    ''' A shift confirmed with Enter while the machine runs puts the shift LED out (E frame), so a
    ''' stoppage's Enter afterwards is taken as a stoppage again.
    ''' </summary>
    <Fact>
    Public Sub AfterAShiftConfirmationAStoppageIsClassifiedWithEnter()
        Dim m As Machine = Machine(2)
        Ready(m)
        Program.Panel("run 2 5")
        Assert.True(Program.WaitFor(Function() m.CurrentPeriod.Status = "Run", 40))
        Program.Panel("shift 2 " & PanelState(2)("shift").Split("/"c)(0))
        Assert.True(Program.WaitFor(Function() m.ShiftChangeLED, 20))
        Program.Panel("enter 2")
        Assert.True(Program.WaitFor(Function() Not m.ShiftChangeLED And Not m.LEDShiftChangePLC, 20))
        Assert.True(PanelSays(2, "enter", "0"))
        Program.Panel("stop 2")
        Assert.True(Program.WaitFor(Function() m.Stoppage, 40))
        Dim category As StoppageCategory = OrdinaryCategory(m)
        Program.Panel("category 2 " & category.SwitchPosition)
        Program.Panel("enter 2")
        Try
            Assert.True(Program.WaitFor(Function() CStr(LastLogged("Press2", "CategoryID")) = category.StoppageCategoryID, 20))
            Assert.True(PanelSays(2, "stopled", "1"))
        Finally
            Program.Panel("category 2 0")
        End Try
    End Sub

    <Fact>
    Public Sub ProductAndShiftChangedFromThePcAreTakenByThePanel()
        Dim m As Machine = Machine(2)
        Ready(m)
        For Each title As String In New String() {"Change Product", "Change Sift"}
            Dim key As String = If(title = "Change Product", "product", "shift")
            Dim box As TextBox = If(title = "Change Product", m.txtProductScada, m.txtSiftScada)
            Dim before As Integer = Program.OnUi(Function() If(title = "Change Product", m.SCADAProduct, m.SCADAShift))
            Dim chosen As String = ""
            For Each pick As Boolean In New Boolean() {True, False}
                chosen = ""
                Program.OnUi(Sub()
                                 ProgramFixture.WhenShown(Of frmStatus)(Sub(f)
                                                                            Assert.Equal(title, f.Text)
                                                                            f.cboStatus.SelectedIndex = If(pick, (f.cboStatus.SelectedIndex + 1) Mod f.cboStatus.Items.Count, f.cboStatus.FindString(before & " - "))
                                                                            chosen = Split(f.cboStatus.Text, " - ")(0)
                                                                            f.OK_Button.PerformClick()
                                                                        End Sub)
                             End Sub)
                DoubleClick(m, box)
                ' The dialog may be answered after the double-click returns.
                Assert.True(Program.WaitFor(Function() chosen <> "", 10))
                Assert.True(PanelSays(2, key, PanelState(2)(key).Split("/"c)(0) & "/" & chosen), title & " " & chosen)
                Assert.True(Program.WaitFor(Function() box.Text.StartsWith(chosen & " - "), 10))
                If pick And key = "shift" Then
                    ' A stoppage classified at the panel afterwards leaves the PC's shift on the panel and in the box.
                    Dim knob As String = PanelState(2)("shift").Split("/"c)(0)
                    RunThenStop(m)
                    Dim category As StoppageCategory = OrdinaryCategory(m)
                    Program.Panel("category 2 " & category.SwitchPosition)
                    Program.Panel("enter 2")
                    Assert.True(Program.WaitFor(Function() CStr(LastLogged("Press2", "CategoryID")) = category.StoppageCategoryID, 20))
                    Program.Panel("category 2 0")
                    Assert.False(Program.WaitFor(Function() Not box.Text.StartsWith(chosen & " - "), 3))
                    Assert.Equal(knob & "/" & chosen, PanelState(2)("shift"))
                End If
            Next
        Next
    End Sub

    <Fact>
    Public Sub DemoLedsSetInFrmDemoReachThePanel()
        Dim m As Machine = Machine(2)
        Ready(m)
        Assert.True(PanelSays(2, "shiftled", "0"))
        ' The main menu's Demo opens frmDemo on the selected tab's machine.
        Dim demo As frmDemo = Program.OnUi(Function()
                                               Program.Scada.TabControl1.SelectedTab = m.ScadeTabPage
                                               Program.Scada.mnuDemo.PerformClick()
                                               Return Application.OpenForms.OfType(Of frmDemo)().Last()
                                           End Function)
        Assert.Same(m, demo.thisMachine)

        Program.OnUi(Sub()
                         demo.ChkStoppageLED.Checked = True
                         demo.ChkShiftLED.Checked = True
                     End Sub)
        Assert.True(PanelSays(2, "stopled", "1"))
        Assert.True(PanelSays(2, "shiftled", "1"))
        Program.OnUi(Sub()
                         demo.Close()
                         m.StopDemo = False
                         m.ShiftDemo = False
                     End Sub)
    End Sub

    <Fact>
    Public Sub PowerUpAtThePanelIsClearedAndCountedAsPowerLoss()
        Dim m As Machine = Machine(2)
        Ready(m)
        Dim losses As Integer = Program.OnUi(Function() m.PowerLossCount)
        Program.Panel("powerup 2")
        Assert.True(Program.WaitFor(Function() m.PowerLossCount = losses + 1, 20))
        Assert.True(PanelSays(2, "powerup", "0"))
        Ready(m)
    End Sub

    <Fact>
    Public Sub NoReplyIsALinkLossUntilRepliesComeAgain()
        Dim m As Machine = Machine(2)
        Ready(m)
        Dim lost As Integer = Program.OnUi(Function() m.RFLossCount)
        Program.Panel("fault 2 3")
        Try
            Assert.True(Program.WaitFor(Function() m.LinkLoss And m.RFLossCount > lost + 2 And m.CurrentPeriod.Status = "Link Loss", 30))
        Finally
            Program.Panel("fault 2 0")
        End Try
        Ready(m)
    End Sub

    <Fact>
    Public Sub RepliesWithABadChecksumOrFromAnotherSlaveAreNotTaken()
        Dim m As Machine = Machine(2)
        For Each fault As Integer In New Integer() {1, 2}
            Ready(m)
            Dim crc As Double = Program.OnUi(Function() m.CRCCount)
            Dim lost As Integer = Program.OnUi(Function() m.RFLossCount)
            Program.Panel("fault 2 " & fault)
            Try
                Assert.True(Program.WaitFor(Function() m.LinkLoss And m.RFLossCount > lost, 20))
                Assert.Equal(If(fault = 1, True, False), Program.OnUi(Function() m.CRCCount > crc))
            Finally
                Program.Panel("fault 2 0")
            End Try
        Next
        Ready(m)
    End Sub

    <Fact>
    Public Sub ThePanelAnswersNoFrameWithABadChecksumOrForAnotherSlave()
        Dim m As Machine = Machine(1)
        Program.OnUi(Sub() frmLCDVisable = True)
        Threading.Thread.Sleep(1500)
        Try
            Dim replies As String() = Program.OnUi(Function()
                                                       Dim answers As New List(Of String)
                                                       For Each kind As Integer In New Integer() {0, 1, 2}
                                                           Dim frame() As Char = ("<^>" & Chr(If(kind = 2, 9, 1)) & New String("0"c, 19) & "(:)").ToCharArray()
                                                           frame(4) = Chr(m.CRC_Send(frame, 25) Xor If(kind = 1, 1, 0))
                                                           Program.Scada.thisCommPort.DiscardInBuffer()
                                                           Program.Scada.thisCommPort.Write(New String(frame))
                                                           answers.Add(Program.Scada.ReadRFBytes())
                                                       Next
                                                       Return answers.ToArray()
                                                   End Function)
            Assert.Equal(33, replies(0).Length)
            Assert.Equal("", replies(1))
            Assert.Equal("", replies(2))
        Finally
            Program.OnUi(Sub() frmLCDVisable = False)
        End Try
    End Sub

    <Fact>
    Public Sub SwitchPositionsThatMatchNothingShowTheDefaultEntry()
        Dim m As Machine = Machine(2)
        Ready(m)
        Program.Panel("category 2 77")
        Program.Panel("stoppage 2 77")
        Try
            Assert.True(Program.WaitFor(Function() m.txtStoppageCategoryPlc.Text = "77 - No Value" And m.txtStoppagePlc.Text = "77 - No Value" _
                And m.CurrentPLCStoppageCategory Is m.MachineStoppageCategories.DefaultStoppageCategory _
                And m.CurrentPLCStoppage Is m.MachineStoppageCategories.DefaultStoppage, 20))
        Finally
            Program.Panel("category 2 0")
            Program.Panel("stoppage 2 0")
        End Try
    End Sub

    <Fact>
    Public Sub AFailedPollIsLoggedInErrorsAndShownOnTheStatusBar()
        Dim m As Machine = Machine(2)
        Ready(m)
        Dim last As Integer = CInt(Scalar("SELECT ISNULL(MAX(ErrorID), 0) FROM Errors"))
        ' The serial port going away makes the poll fail.
        Program.OnUi(Sub() Program.Scada.thisCommPort.Close())
        Try
            Assert.True(Program.WaitFor(Function() CInt(Scalar("SELECT COUNT(*) FROM Errors WHERE ErrorID > @p0 AND [Procedure] LIKE 'frmScada.PollMachine%'", last)) > 0, 20))
            Assert.StartsWith("Error(", Program.OnUi(Function() Program.Scada.ToolStripStatusLabel4.Text))
        Finally
            Program.OnUi(Sub() Program.Scada.thisCommPort.Open())
        End Try
        Ready(m)
    End Sub
    <Fact>
    Public Sub AtTheEndOfAShiftThePeriodIsClosedAndTheNextShiftBegins()
        Dim m As Machine = Machine(2)
        Ready(m)
        ' The machine is put back in the shift before the clock's one: that shift's time is up, so the
        ' next poll rolls over to the shift the clock is in. In the day's first shift that is the last
        ' shift of the day before, whose rollover starts a new day.
        Dim shift As Short = Program.OnUi(Function() m.ShiftTime)
        Dim current As Period = Program.OnUi(Function() m.CurrentPeriod)
        Dim last As Period = Program.OnUi(Function() m.MachinePeriods.Item(If(shift = 1, m.NumberOfShifts, shift - 1) - 1))
        Dim day As Date = Program.OnUi(Function() m.myCurrentDate.AddDays(If(shift = 1, -1, 0)))
        Program.Panel("run 2 5")
        Assert.True(Program.WaitFor(Function() m.CurrentPeriod.Status = "Run", 40))
        Program.Panel("count 2 100")
        ' The panel is given a shift start now while polling pauses, so that it starts its next shift
        ' at the poll at which the PC does.
        Dim shifts As String = PanelState(2)("shifts")
        Program.OnUi(Sub() frmLCDVisable = True)
        Threading.Thread.Sleep(1500)
        Program.Panel("shifts 2 " & Now.ToString("HH:mm:ss"))
        Program.OnUi(Sub()
                         m.myCurrentDate = day
                         m.ShiftTime = CShort(last.GridRow)
                         m.CurrentPeriod = last
                         m.ProductStart = current.ShiftStart.AddMinutes(-last.ShiftDurationMinutes)
                         frmLCDVisable = False
                     End Sub)
        Try
            Assert.True(Program.WaitFor(Function() m.ShiftTime = shift And m.CurrentPeriod Is current And m.ShiftChangeActive, 20))
            ' The new period's product starts with the shift, and its quantity row is written from there.
            Assert.Equal(current.ShiftStart, Program.OnUi(Function() m.ProductStart))
            Assert.True(Program.WaitFor(Function() CInt(Scalar("SELECT COUNT(*) FROM Quantity_Press2 WHERE RealTimeUpdateID = @p0 AND StartTime = @p1", current.RealtimeUpdateID, current.ShiftStart)) = 1, 10))
            ' The old period's row, on its own day, is closed at the shift's length: run plus stop, no more.
            Dim row = Function(col As String) CInt(Scalar("SELECT " & col & " FROM RealTimeUpdate_Press2 WHERE ShiftPOS = @p0 AND effPeriod >= @p1 AND effPeriod < @p2", last.GridRow, day, day.AddDays(1)))
            Assert.Equal(row("TotalMinutes"), row("TotalRunTime") + row("TotalStopTime"))
            Assert.InRange(row("TotalMinutes"), 0, last.ShiftDurationMinutes)
            ' The old shift keeps its count, the new one counts from zero, and the Total is their sum.
            Assert.True(Program.WaitFor(Function() row("OutQuantity") >= 100 And current.OutQuantity > 0 And current.OutQuantity < 100, 20))
            Program.OnUi(Sub()
                             Dim cells = m.MachineGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells("Out Quantity").Value)).ToList()
                             Assert.Equal(cells.Last(), cells.Take(cells.Count - 1).Sum())
                         End Sub)
        Finally
            Program.OnUi(Sub() m.ShiftChangeActive = False)
            Program.Panel("shifts 2 " & shifts)
            Program.Panel("stop 2")
        End Try
    End Sub
End Class
