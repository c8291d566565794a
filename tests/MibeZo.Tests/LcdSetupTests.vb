Imports System.Threading

''' <summary>
''' The PLC set-up screen (frm2LCDSetup), opened from the main window's "PLC Setup" menu while
''' polling is paused, against the PLC panel stand-in (Press1 = slave 1).
''' </summary>
<Collection("Program")>
Public Class LcdSetupTests
    ''' <summary>
    ''' Shared with every test class in the "Program" collection, so a test that changes the panel,
    ''' database or machines must put them back before it ends.
    ''' </summary>
    Private ReadOnly Program As ProgramFixture
    ''' <summary>Texts of the message boxes shown while the screen was open.</summary>
    Private ReadOnly Messages As New List(Of String)
    ''' <summary>The button that answers a message box offering it ("OK" otherwise).</summary>
    Private Reply As String = "OK"

    Public Sub New(ByVal fixture As ProgramFixture)
        Program = fixture
    End Sub

    ''' <summary>
    ''' Opens the set-up screen through the menu, runs work on it from inside its modal loop, closes it
    ''' and hands on a failure. Message boxes meanwhile are answered and their texts kept.
    ''' </summary>
    Private Sub OnSetup(ByVal work As Action(Of frm2LCDSetup))
        ' Set inside the callback on the UI thread and read here only after the closed signal, so
        ' a failed assertion comes back to the test thread.
        Dim failure As Exception = Nothing
        ' Chosen during a poll, the screen opens after it, so the menu click may return first.
        Dim closed As New ManualResetEventSlim
        ' The WinForms timer is created on the UI thread, so its ticks run there and keep arriving
        ' while a modal dialog runs its own message loop.
        Dim watch As System.Windows.Forms.Timer = Nothing
        Program.OnUi(Sub()
                         watch = New System.Windows.Forms.Timer With {.Interval = 100}
                         AddHandler watch.Tick, AddressOf AnswerMessageBoxes
                         watch.Start()
                         ' The handler is registered before the menu click so it catches the
                         ' screen once shown; work then runs on the UI thread inside the screen's
                         ' modal loop.
                         ProgramFixture.WhenShown(Of frm2LCDSetup)(Sub(f)
                                                                      Try
                                                                          work(f)
                                                                      Catch ex As Exception
                                                                          failure = ex
                                                                      End Try
                                                                      ' Closed even when work failed, so the modal loop
                                                                      ' ends and the next test does not find the screen
                                                                      ' still open.
                                                                      f.Close()
                                                                      closed.Set()
                                                                  End Sub)
                         ' PerformClick may return before the screen exists, because the screen
                         ' waits for a poll to end, so the test thread waits on closed and not on
                         ' this call.
                         Program.Scada.mnuPLCSetup.PerformClick()
                     End Sub)
        ' If the screen is never closed, the wait gives up after two minutes and the test goes on.
        closed.Wait(TimeSpan.FromMinutes(2))
        Program.OnUi(Sub() watch.Dispose())
        ' ExceptionDispatchInfo rethrows the captured exception with its original stack trace, so
        ' xUnit reports the assertion where it failed inside work.
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Runs on every timer tick. A visible message box is found by its form type's name, its text
    ''' is read from a non-public field, and one of its buttons is clicked.
    ''' </summary>
    Private Sub AnswerMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        ' The open forms are copied to an array first, because clicking a button closes a box and
        ' changes Application.OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If f.Visible AndAlso f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                Dim buttons = f.Controls.OfType(Of Button)()
                ' "&" is removed because button texts carry mnemonic markers. When no button
                ' matches Reply, the first button is clicked, so every box is answered.
                Dim answer As Button = If(buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = Reply), buttons.First())
                answer.PerformClick()
            End If
        Next
    End Sub

    ''' <summary>Unlocks the settings through frmLogout as user admin.</summary>
    Private Shared Sub Unlock(ByVal f As frm2LCDSetup, Optional ByVal password As String = "secret")
        ' The login dialog handler is registered before butUnlock is clicked, because the click
        ' opens frmLogout.
        ProgramFixture.WhenShown(Of frmLogout)(Sub(l)
                                                   l.txtUserName.Text = "admin"
                                                   l.txtPassword.Text = password
                                                   l.OK_Button.PerformClick()
                                               End Sub)
        f.butUnlock.PerformClick()
    End Sub

    ''' <summary>LCD row n of the panel of a slave, as the panel's "row" line prints it.</summary>
    Private Function PanelRow(ByVal slave As Integer, ByVal n As Integer) As String
        ' Only log text written after this length is searched, so a row line printed for an
        ' earlier request cannot be taken.
        Dim before As Long = Program.PanelLogLength()
        Dim marker As String = "row slave=" & slave & " " & n & ": "
        Program.Panel("row " & slave & " " & n)
        ' Tries 50 times at 100 ms, about five seconds. If no line comes, Nothing is returned and
        ' the caller's Assert.Equal fails.
        For i As Integer = 1 To 50
            Thread.Sleep(100)
            Dim found = Program.PanelLog(before).Split(ChrW(10)).FirstOrDefault(Function(l) l.StartsWith(marker))
            If found IsNot Nothing Then Return found.Substring(marker.Length)
        Next
        Return Nothing
    End Function

    ''' <summary>One key=value field of the panel's status line of a slave.</summary>
    Private Function PanelState(ByVal slave As Integer, ByVal key As String) As String
        ' A key the status line lacks gives an empty string, because the Value of a failed match's
        ' group is "". For example "status 1" containing "display=3" gives "3" for the key
        ' display.
        Return Text.RegularExpressions.Regex.Match(Program.Panel("status " & slave), "\b" & key & "=(\S*)").Groups(1).Value
    End Function

    Private Shared Function ScadaTexts(ByVal f As frm2LCDSetup) As String()
        ' Reads the menu text the screen built for each row from the database, in row order.
        Return f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Scada").Value)).ToArray()
    End Function

    <Fact>
    Public Sub SetupFromDbBuildsTheMenuOfTheChosenMachine()
        OnSetup(Sub(f)
                    ' Index 1 of the machine list is Press2; the assertion below shows this
                    ' through its name and slave in rows 2 and 3.
                    f.cmbMachine.SelectedIndex = 1
                    Dim rows = f.DataGridView1.Rows.Cast(Of DataGridViewRow).ToArray()
                    Assert.Equal(New String() {"Syvodor", "Version 3", "Press2", "Slave 2", "No Shift", "Team A", "Team B", "Team C",
                                               "Bracket A10", "Bracket A20", "Panel B100"}, ScadaTexts(f).Take(11).ToArray())
                    ' Each category row is followed by its stoppages; Undefined Minutes and No Value get none.
                    Assert.Equal("Category 0", rows(11).HeaderCell.Value)
                    Assert.Equal(New String() {"Electrical", "Sensor Fault"}, ScadaTexts(f).Skip(11).Take(2).ToArray())
                    Assert.DoesNotContain("No Value", ScadaTexts(f))
                    ' Each row's Index is its byte offset on the panel at 16 characters per row;
                    ' for example row 3 is at 48 and row 11 at 176.
                    For i As Integer = 0 To rows.Length - 1
                        Assert.Equal(i * 16, CInt(rows(i).Cells("Index").Value))
                    Next
                    ' The third grid of the screen is bound to a DataTable that holds three rows
                    ' for this machine.
                    Assert.Equal(3, CType(f.DataGridView3.DataSource, DataTable).Rows.Count)

                    ' Machine 0 is Press1. Its row 2 is edited and then rebuilt from the database,
                    ' which shows that Setup from DB overwrites edits made in the grid.
                    f.cmbMachine.SelectedIndex = 0
                    f.DataGridView1.Rows(2).Cells("Scada").Value = "edited"
                    f.ButSetupfromDB.PerformClick()
                    Assert.Equal("Press1", ScadaTexts(f)(2))

                    ' A stoppage name dragged onto the first row's PLC cell lands in that row.
                    Dim source As Drawing.Point = f.DataGridView2.PointToScreen(f.DataGridView2.GetCellDisplayRectangle(f.DataGridView2.Columns("StoppageName").Index, 0, False).Location + New Drawing.Size(10, 5))
                    ' Both points are taken 10 by 5 pixels inside a cell and turned into screen
                    ' coordinates, because xdotool moves the real X pointer.
                    Dim target As Drawing.Point = f.DataGridView1.PointToScreen(f.DataGridView1.GetCellDisplayRectangle(1, 0, False).Location + New Drawing.Size(10, 5))
                    ' The pointer stops 5 pixels short of the target first, so the drag is under
                    ' way before it reaches the cell. Process.Start does not wait for xdotool to
                    ' finish.
                    Process.Start("xdotool", $"mousemove {source.X} {source.Y} mousedown 1 sleep 0.3 mousemove {target.X - 5} {target.Y} sleep 0.3 mousemove {target.X} {target.Y} sleep 0.3 mouseup 1")
                    Dim dropped As String = CStr(CType(f.DataGridView2.DataSource, DataTable).Rows(0)("StoppageName"))
                    Dim until As Date = Now.AddSeconds(10)
                    ' This code runs on the UI thread, so DoEvents must be pumped; otherwise the
                    ' drag and drop messages are never handled. The loop gives up after ten
                    ' seconds.
                    Do Until CStr(f.DataGridView1.Rows(0).Cells(1).Value) = dropped OrElse Now > until
                        Application.DoEvents()
                    Loop
                    Assert.Equal(dropped, CStr(f.DataGridView1.Rows(0).Cells(1).Value))
                End Sub)
    End Sub

    ''' <summary>
    ''' Also the rule of the write's addresses: Press1's menu runs past offset 255, so row 16 goes to
    ''' offset 256 (bytes 1, 0) and the stoppage end 368 + 16 is sent as 1, 128.
    ''' </summary>
    <Fact>
    Public Sub WriteStoresTheMenuInThePanelAndSavesTheShiftPositions()
        ' Every SwitchPosition is first set to "9", so the final check can only pass if Write
        ' stores new positions.
        Program.OnUi(Sub()
                         Using c As New SqlClient.SqlCommand("UPDATE ShiftName SET SwitchPosition = @p", conCore)
                             c.Parameters.AddWithValue("@p", "9")
                             c.ExecuteNonQuery()
                         End Using
                     End Sub)
        ' Cleared so that only boxes shown by this test are checked.
        Messages.Clear()
        OnSetup(Sub(f)
                    Dim texts = ScadaTexts(f)
                    ' Clicking Write stores all 24 rows. Message boxes are answered by the timer
                    ' in OnSetup while the write runs.
                    f.ButSaveAll.PerformClick()
                    Assert.Contains("Finished writing to Rom", Messages)
                    Assert.Equal(24, texts.Length)
                    ' Rows 15 and 16 sit on either side of offset 255: row 15 is at 240 and row 16
                    ' at 256, sent as the bytes 1 and 0.
                    For Each n As Integer In {0, 4, 15, 16, 23}
                        ' The panel prints each row as exactly 16 characters, so the text from the
                        ' database is padded with spaces to match.
                        Assert.Equal(texts(n).PadRight(16), PanelRow(1, n))
                    Next
                    ' The values read as high/low byte pairs: 0,64 is 64, row 4; 1,128 is 256 +
                    ' 128 = 384, which is 368 + 16, the end of row 23. The last field is compared
                    ' as it stands.
                    Assert.Equal("0,64,0,128,0,128,0,192,0,192,1,128,5", PanelState(1, "header"))
                    Assert.Equal("H", PanelState(1, "screen"))

                    ' Category IDs (their rows' offsets) go out eight to a frame: with 17 categories the
                    ' 16th and the 17th reach the panel too.
                    Dim categories = Program.Scada.mMachines.Cast(Of Machine)().First(Function(m) m.SlaveNumber = 1).MachineStoppageCategories
                    ' The category count is saved so the Finally block can restore it after the
                    ' added categories are removed.
                    Dim count As Integer = categories.NumberOfCategories
                    Dim added As New List(Of StoppageCategory)
                    Try
                        ' The five categories already present plus these twelve make 17. At eight
                        ' per frame that is 8 + 8 + 1, so a third frame carries only the 17th.
                        For i As Integer = 1 To 12
                            added.Add(categories.Add(CStr(900 + i), "Extra " & i))
                            ' Each added category gets one stoppage, numbered 901 to 912, so it
                            ' shows in the menu.
                            added.Last().MachineStoppages.Add(900 + i, "Stop " & i, "S" & i, False)
                        Next
                        ' The menu is rebuilt from the changed in-memory categories before it is
                        ' written again.
                        f.ButSetupfromDB.PerformClick()
                        f.ButSaveAll.PerformClick()
                        Dim rows = f.DataGridView1.Rows.Cast(Of DataGridViewRow)()
                        Assert.Equal(17, rows.Count(Function(r) CStr(r.HeaderCell.Value).StartsWith("Category")))
                        ' The Index of each category row, joined with commas, must equal the
                        ' panel's categories field.
                        Assert.Equal(String.Join(",", rows.Where(Function(r) CStr(r.HeaderCell.Value).StartsWith("Category")).Select(Function(r) r.Cells("Index").Value)),
                                     PanelState(1, "categories"))
                    Finally
                        ' Runs even when an assertion fails, so later tests and the next Write see
                        ' the original categories and count.
                        For Each c In added : categories.Remove(c) : Next
                        categories.NumberOfCategories = count
                    End Try
                End Sub)
        ' Read after the screen is closed; each query runs on the UI thread through OnUi, where
        ' the program's connection conCore is used.
        Dim positions = Program.OnUi(Function()
                                         Using c As New SqlClient.SqlCommand("SELECT SwitchPosition FROM ShiftName ORDER BY ShiftNameID", conCore)
                                             Using r = c.ExecuteReader()
                                                 Dim l As New List(Of String)
                                                 Do While r.Read() : l.Add(r.GetString(0)) : Loop
                                                 Return l.ToArray()
                                             End Using
                                         End Using
                                     End Function)
        ' Write renumbered the four shifts 0 to 3 in ShiftNameID order, replacing the "9" set at
        ' the start.
        Assert.Equal(New String() {"0", "1", "2", "3"}, positions)
    End Sub

    ''' <summary>
    ''' Also the rule of the header (Z): start/end offsets 16 bytes a row give the sections' row counts.
    ''' </summary>
    <Fact>
    Public Sub ReadBringsBackTheMenuFromThePanelAndACellClickRereadsARow()
        ' The screen is opened without waiting for it: the click on a Scada cell goes through X, which
        ' the UI thread takes only while it is free, so the work is done from here.
        Dim watch As System.Windows.Forms.Timer = Nothing
        ' The menu click is queued with BeginInvoke, so OnUi returns before the modal screen
        ' starts and the UI thread stays free to take X input.
        Program.OnUi(Sub()
                         watch = New System.Windows.Forms.Timer With {.Interval = 100}
                         AddHandler watch.Tick, AddressOf AnswerMessageBoxes
                         watch.Start()
                         Program.Scada.BeginInvoke(New MethodInvoker(AddressOf Program.Scada.mnuPLCSetup.PerformClick))
                     End Sub)
        ' Waits up to 30 seconds for the screen to become visible.
        Assert.True(Program.WaitFor(Function() Application.OpenForms.OfType(Of frm2LCDSetup)().Any(Function(s) s.Visible), 30))
        Dim f As frm2LCDSetup = Program.OnUi(Function() Application.OpenForms.OfType(Of frm2LCDSetup)().First())
        Try
            Program.OnUi(Sub()
                             Dim texts = ScadaTexts(f)
                             f.ButSaveAll.PerformClick()
                             ' The grid is emptied so that Read must refill every row from the
                             ' panel.
                             f.DataGridView1.Rows.Clear()
                             f.butReadAll.PerformClick()
                             ' A Write after the Read stores the same rows: the next Read finds no row added.
                             f.ButSaveAll.PerformClick()
                             ' A second Read after the Write must give the same 24 rows; a
                             ' duplicate would change the row count and the offsets.
                             f.butReadAll.PerformClick()
                             Dim rows = f.DataGridView1.Rows.Cast(Of DataGridViewRow).ToArray()
                             ' A row holds 16 characters, so a longer name comes back cut.
                             Assert.Equal(texts.Select(Function(t) Left(t, 16).PadRight(16)), rows.Select(Function(r) CStr(r.Cells("PLC").Value)))
                             ' Headers name each section's rows; for example rows 4 to 7 read
                             ' Shift 1 to Shift 4, so the panel holds four shift rows.
                             Assert.Equal({"Start Line 4", "Shift 1", "Shift 4", "Product 1", "Product 4", "Stoppage 1", "Stoppage 12"},
                                          {3, 4, 7, 8, 11, 12, 23}.Select(Function(i) CStr(rows(i).HeaderCell.Value)))
                             ' 23 × 16 = 368, the offset of the last row, the same 368 used in the
                             ' write's header.
                             Assert.Equal(23 * 16, CInt(rows(23).Cells("Index").Value))
                             ' A stale value is planted so the cell click below can be seen to
                             ' re-read that single row from the panel.
                             rows(5).Cells("PLC").Value = "stale"
                         End Sub)
            ' A real click on row 5's Scada cell, sent through X, which is why the UI thread was
            ' left free.
            Program.Click(f.DataGridView1, Program.CellPoint(f.DataGridView1, Program.OnUi(Function() f.DataGridView1.Columns("Scada").Index), 5))
            ' Row 5 is Team A on the panel, padded to 16 characters. The test allows ten seconds
            ' for the re-read.
            Assert.True(Program.WaitFor(Function() CStr(f.DataGridView1.Rows(5).Cells("PLC").Value) = "Team A".PadRight(16), 10))
        Finally
            ' The screen is closed and the timer disposed even when an assertion fails.
            Program.OnUi(Sub()
                             f.Close()
                             watch.Dispose()
                         End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' PLC Setup chosen while a poll awaits Press2's late reply opens once that exchange is over, so
    ''' the screen's Read meets no poll.
    ''' </summary>
    <Fact>
    Public Sub SetupChosenWhileAPollAwaitsItsReplyReadsThePanel()
        Dim watch As System.Windows.Forms.Timer = Nothing
        Dim f As frm2LCDSetup = Nothing
        Messages.Clear()
        ' "No" answers the read-error box if it appears, so the screen does not keep retrying; the
        ' assertion below checks that no such box came.
        Reply = "No"
        Program.OnUi(Sub()
                         watch = New System.Windows.Forms.Timer With {.Interval = 100}
                         AddHandler watch.Tick, AddressOf AnswerMessageBoxes
                         watch.Start()
                     End Sub)
        ' Per the summary above, fault 4 makes Press2 answer late, so a poll waits on its reply
        ' while the menu is chosen.
        Program.Panel("fault 2 4")
        Try
            Dim menu As Drawing.Point = Program.OnUi(Function() Program.Scada.MenuStrip1.PointToScreen(Program.Scada.mnuPLCSetup.Bounds.Location + New Drawing.Size(10, 10)))
            Dim before As Long = Program.PanelLogLength()
            ' Spins until a frame to slave 2 appears in the log, so the poll is already waiting
            ' when the menu is clicked. There is no timeout.
            Do Until Program.PanelLog(before).Contains("slave 2 '")
                Thread.Sleep(5)
            Loop
            ' Moved on so that the 'Z' check below only sees frames sent after the click.
            before = Program.PanelLogLength()
            ' Clicked without the fixture's pause after it, so that Read is clicked as soon as the screen shows.
            Process.Start("xdotool", "mousemove " & menu.X & " " & menu.Y & " click 1").WaitForExit()
            ' Loops without sleeping, so Read is clicked as soon as the screen is visible.
            Do While f Is Nothing
                f = Program.OnUi(Function() Application.OpenForms.OfType(Of frm2LCDSetup)().FirstOrDefault(Function(s) s.Visible))
            Loop
            Program.Click(f.butReadAll, New Drawing.Point(10, 10))
            ' Waits up to 60 seconds for a 'Z' frame to slave 1 and for the unlock button to be
            ' enabled again.
            Assert.True(Program.WaitFor(Function() Program.PanelLog(before).Contains("slave 1 'Z'") AndAlso Program.OnUi(Function() f.butUnlock.Enabled), 60))
            Assert.DoesNotContain("Error Reading, Continue? Yes or No", Messages)
            Dim texts As String() = Program.OnUi(Function() f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("PLC").Value)).ToArray())
            ' Every PLC cell must equal the row the panel prints for the same index.
            Assert.Equal(Enumerable.Range(0, texts.Length).Select(Function(n) PanelRow(1, n)), texts)
        Finally
            ' Undoes the fault and the reply so later tests meet a normal Press2 and OK answers.
            Program.Panel("fault 2 0")
            Reply = "OK"
            Program.OnUi(Sub()
                             If f IsNot Nothing Then f.Close()
                             watch.Dispose()
                         End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub CommsShowsThePanelsReply()
        Dim sReply As String = Nothing
        OnSetup(Sub(f)
                    ' Registered before Test Comms is clicked. The reply text is copied before the
                    ' dialog is closed, while its controls still hold it.
                    ProgramFixture.WhenShown(Of frmTestComms)(Sub(t)
                                                                  t.ButSend.PerformClick()
                                                                  sReply = t.txtReply.Text
                                                                  t.ButClose.PerformClick()
                                                              End Sub)
                    f.ButTestComms.PerformClick()
                End Sub)
        ' The dialog reports byte counts; 26 are sent to slave 1 and 33 come back from a panel
        ' that answers.
        Assert.Contains("Sent to slave 1: 26 bytes", sReply)
        Assert.Contains("Reply: 33 bytes", sReply)
    End Sub

    <Fact>
    Public Sub SettingsUnlockOnlyForAPriviledgedPassword()
        Messages.Clear()
        OnSetup(Sub(f)
                    ' A wrong password must leave the settings group disabled and show the
                    ' "Password wrong!" box.
                    Unlock(f, "wrong")
                    Assert.Contains("Password wrong!", Messages)
                    Assert.False(f.GroupBox4.Enabled)
                    ' A user with no password stored (NULL) is not let in with an empty one.
                    Using c As New SqlClient.SqlCommand("UPDATE Priviledges SET NTUserGroup = NULL WHERE PersonID = 'admin'", conCore)
                        ' With the stored password set to NULL, an empty password must still not
                        ' unlock. The password is restored at once, because Unlock uses "secret"
                        ' by default.
                        c.ExecuteNonQuery()
                        Unlock(f, "")
                        c.CommandText = "UPDATE Priviledges SET NTUserGroup = 'secret' WHERE PersonID = 'admin'"
                        c.ExecuteNonQuery()
                    End Using
                    Assert.False(f.GroupBox4.Enabled)
                    Unlock(f)
                    ' Once unlocked, the button offers Lock Settings, and a second click disables
                    ' the group again.
                    Assert.True(f.GroupBox4.Enabled)
                    Assert.Equal("Lock Settings", f.butUnlock.Text)
                    f.butUnlock.PerformClick()
                    Assert.False(f.GroupBox4.Enabled)
                End Sub)
    End Sub

    <Fact>
    Public Sub SlaveNumberAndBoxSettingsMoveThePanelToTheNewNumber()
        Messages.Clear()
        OnSetup(Sub(f)
                    Unlock(f)
                    Dim before As Long = Program.PanelLogLength()
                    ProgramFixture.WhenShown(Of frmSlaveNumber)(Sub(d)
                                                                    d.ComNewSlave.Text = "9"
                                                                    d.ComSen0DeTimeL.Text = "100"
                                                                    d.ComDisplayCounter.Text = "1"
                                                                    d.ComSiren.Text = "3"
                                                                    d.OK_Button.PerformClick()
                                                                End Sub)
                    f.butSlavenumber.PerformClick()
                    Try
                        Assert.Contains("Slave Number set OK!", Messages)
                        Assert.Equal(9, Program.Scada.mMachine.SlaveNumber)
                        ' The panel now answers as slave 9, and its box settings show the values
                        ' sent from the dialog.
                        Assert.Equal("20,10,10,10,10,10,1,3,48,0,0", PanelState(9, "box"))
                        ' The log must show, in order, a 'B' frame and an 'S' frame to slave 1 and
                        ' then a 'B' frame to slave 9 answered with "OKB".
                        Assert.Matches("slave 1 'B' .*\n.*slave 1 'S' .*\n.*slave 9 'B' -> 'OKB'", Program.PanelLog(before))
                    Finally
                        ' Moves the panel back to slave 1 even on failure, since every other test
                        ' polls Press1 as slave 1. Only the slave number is changed here.
                        ProgramFixture.WhenShown(Of frmSlaveNumber)(Sub(d)
                                                                        d.ComNewSlave.Text = "1"
                                                                        d.OK_Button.PerformClick()
                                                                    End Sub)
                        f.butSlavenumber.PerformClick()
                    End Try
                    ' Both the program and the panel must agree on slave 1 again.
                    Assert.Equal(1, Program.Scada.mMachine.SlaveNumber)
                    Assert.Equal("1", PanelState(1, "slave"))
                End Sub)
    End Sub

    <Fact>
    Public Sub SensorFactorsReachThePanel()
        Messages.Clear()
        OnSetup(Sub(f)
                    Unlock(f)
                    ProgramFixture.WhenShown(Of frmFactor)(Sub(d)
                                                               ' Only factors 0, 1 and 3 are typed in; the panel's
                                                               ' factors field below lists the three values sent.
                                                               d.txtMultiplicationFactor0.Text = "1.5"
                                                               d.txtMultiplicationFactor1.Text = "2"
                                                               d.txtMultiplicationFactor3.Text = "12.25"
                                                               d.OK_Button.PerformClick()
                                                           End Sub)
                    f.ButFactor.PerformClick()
                    Assert.Contains("Sensor factors set OK!", Messages)
                    ' The factors come back from the panel formatted as plain numbers, for example
                    ' 2 rather than 2.0.
                    Assert.Equal("1.5,2,12.25", PanelState(1, "factors"))
                End Sub)
    End Sub

    Private Shared Sub SetCounters(ByVal f As frm2LCDSetup, ByVal input1 As String)
        ' Registered before ButCounters is clicked, which opens frmCounters.
        ProgramFixture.WhenShown(Of frmCounters)(Sub(d)
                                                     d.ComCounter1.Text = input1
                                                     d.OK_Button.PerformClick()
                                                 End Sub)
        f.ButCounters.PerformClick()
    End Sub

    <Fact>
    Public Sub ACounterSwitchedOffStopsCounting()
        Messages.Clear()
        OnSetup(Sub(f)
                    Unlock(f)
                    SetCounters(f, "OFF")
                    Try
                        Assert.Contains("Counters set OK!", Messages)
                        ' Compared with "1,1,1" after ON is set again, switching counter 1 off
                        ' changes only the middle value.
                        Assert.Equal("1,0,1", PanelState(1, "on"))
                        Dim in1 As String = PanelState(1, "in1")
                        ' Five pulses on a counter that is off must leave in1 unchanged.
                        Program.Panel("count 1 5")
                        Assert.Equal(in1, PanelState(1, "in1"))
                    Finally
                        ' Switched back on even if an assertion fails, so later counting tests
                        ' work.
                        SetCounters(f, "ON")
                    End Try
                    Assert.Equal("1,1,1", PanelState(1, "on"))
                End Sub)
    End Sub

    <Fact>
    Public Sub RestartPutsThePanelThroughPowerUp()
        OnSetup(Sub(f)
                    Unlock(f)
                    f.ButRestartPLC.PerformClick()
                    ' Right after the restart the panel is in power-up. Polling is paused while
                    ' the screen is open, so nothing has cleared it yet.
                    Assert.Equal("1", PanelState(1, "powerup"))
                End Sub)
        ' Polling goes on after the screen closes and clears the power-up (H).
        Dim until As Date = Now.AddSeconds(20)
        ' Checks every 300 ms for up to 20 seconds.
        Do While PanelState(1, "powerup") <> "0" AndAlso Now < until
            Thread.Sleep(300)
        Loop
        Assert.Equal("0", PanelState(1, "powerup"))
    End Sub

    <Fact>
    Public Sub ToggleCounterStepsThePanelsDisplayedCounter()
        OnSetup(Sub(f)
                    Unlock(f)
                    Dim shown As String = PanelState(1, "display")
                    f.ButToggle.PerformClick()
                    ' The displayed counter steps 0 → 1 → 3 → 0; for example, from 1 one press
                    ' gives 3, and two more give 0 and then 1.
                    Assert.Equal(If(shown = "0", "1", If(shown = "1", "3", "0")), PanelState(1, "display"))
                    f.ButToggle.PerformClick()
                    f.ButToggle.PerformClick()
                    ' Three presses return to the start, whatever the first value was.
                    Assert.Equal(shown, PanelState(1, "display"))
                End Sub)
    End Sub

    <Fact>
    Public Sub WhenThePanelDoesNotAnswerTheScreenSaysSoAndStaysUsable()
        Dim sReply As String = Nothing
        Messages.Clear()
        Reply = "No"
        ' The panel stops answering slave 1, so Read, Write and Test Comms all meet silence.
        Program.Panel("off 1")
        Try
            OnSetup(Sub(f)
                        Dim texts = ScadaTexts(f)
                        f.butReadAll.PerformClick()
                        ' The read-error box is answered "No", so the read stops and the grid
                        ' keeps the rows built from the database.
                        Assert.Contains("Error Reading, Continue? Yes or No", Messages)
                        Assert.Equal(texts, ScadaTexts(f))

                        f.ButSaveAll.PerformClick()
                        ' The write stops with an address error and never reports finishing.
                        Assert.Contains("Error writing LCD Address", Messages)
                        Assert.DoesNotContain("Finished writing to Rom", Messages)
                        ' Group box 3 stays enabled after the failed write, so the screen can
                        ' still be used.
                        Assert.True(f.GroupBox3.Enabled)

                        ProgramFixture.WhenShown(Of frmTestComms)(Sub(t)
                                                                      t.ButSend.PerformClick()
                                                                      sReply = t.txtReply.Text
                                                                      t.ButClose.PerformClick()
                                                                  End Sub)
                        f.ButTestComms.PerformClick()
                    End Sub)
        Finally
            ' The panel is switched back on and the reply reset even on failure, so the next tests
            ' have a panel that answers.
            Program.Panel("on 1")
            Reply = "OK"
        End Try
        ' Checked after the screen closes, using the text copied inside the Test Comms handler.
        Assert.Contains("No reply", sReply)
    End Sub

End Class
