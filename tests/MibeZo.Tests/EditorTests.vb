Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Linq

''' <summary>
''' The data editor (frmEditorCore), opened from the main window's "Data Editor" menu and driven
''' through its tree, buttons, lists and grids; the rules its saves rest on.
''' </summary>
<Collection("Program")>
Public Class EditorTests
    ''' <summary>
    ''' xUnit passes in the fixture, and all tests of the "Program" collection share it, so they
    ''' drive one running program and one database; each test puts back the rows it changes in its
    ''' Finally block.
    ''' </summary>
    Private ReadOnly Program As ProgramFixture

    Public Sub New(ByVal fixture As ProgramFixture)
        Program = fixture
    End Sub

    ''' <summary>Runs SQL of the test's own beside the program and returns the first value.</summary>
    Private Function Sql(ByVal text As String, ParamArray values() As Object) As Object
        ' Each call opens a connection of the test's own on the connection string the program
        ' uses, read from conCore on the UI thread through OnUi, so the rows checked are the ones
        ' the editor writes.
        Using con As New SqlConnection(Program.OnUi(Function() conCore.ConnectionString))
            con.Open()
            Dim cmd As New SqlCommand(text, con)
            For i As Integer = 0 To values.Length - 1
                ' Values are named by position, values(0) as @p0 and so on, as the minutes query
                ' further down uses.
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            ' ExecuteScalar gives Nothing when no row comes back and DBNull when the first value
            ' is NULL; the tests tell these apart, with Assert.Null for a deleted row and
            ' Assert.IsType(Of DBNull) for a cleared column.
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Opens the editor as the main form's menu does and opens the named tree node, if one is named.</summary>
    Private Function OpenEditor(Optional ByVal node As String = Nothing) As frmEditorCore
        Return Program.OnUi(Function()
                                ' The menu click and the search run in one call on the UI thread;
                                ' Last takes the newest frmEditorCore, in case an earlier editor
                                ' is still open.
                                Program.Scada.mnuDataEditor.PerformClick()
                                Dim ed = Application.OpenForms.OfType(Of frmEditorCore)().Last()
                                If node IsNot Nothing Then OpenNode(ed, ed.treeMain, node)
                                Return ed
                            End Function)
    End Function

    ''' <summary>
    ''' Selects a node and takes "Open" from its context menu, opened as a right-click opens it (the
    ''' WM_CONTEXTMENU message: Mono only sets SourceControl, which mnuOpen reads, on that path).
    ''' </summary>
    Private Shared Sub OpenNode(ByVal ed As frmEditorCore, ByVal tree As TreeView, ByVal text As String)
        tree.SelectedNode = FindNode(tree, text)
        ' WndProc is protected, which is why reflection is used. 0x7B is WM_CONTEXTMENU, and an
        ' lParam of -1 is the Win32 form for a menu asked for from the keyboard, so no mouse
        ' position is taken from the message.
        GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tree, {Message.Create(tree.Handle, &H7B, tree.Handle, New IntPtr(-1))})
        ed.mnuOpen.PerformClick()
        ' The message shows ContextMenu1, but Open is clicked in code rather than through the
        ' menu, so the menu is closed here afterwards.
        ed.ContextMenu1.Close()
    End Sub

    ''' <summary>The tree's node, at any depth, that shows text.</summary>
    Private Shared Function FindNode(ByVal tree As TreeView, ByVal text As String) As TreeNode
        ' Nodes are gathered depth first, each parent before its children. First throws when no
        ' node has the text, and among nodes that share a text, the one met first in that order
        ' wins.
        Dim all As New List(Of TreeNode)
        Dim walk As Action(Of TreeNodeCollection) = Sub(nodes)
                                                        For Each n As TreeNode In nodes
                                                            all.Add(n) : walk(n.Nodes)
                                                        Next
                                                    End Sub
        walk(tree.Nodes)
        Return all.First(Function(n) n.Text = text)
    End Function

    ''' <summary>
    ''' Answers the next modal dialog titled caption (message box or input box) with reply, typing
    ''' text into an input box first.
    ''' </summary>
    Private Shared Sub Answer(ByVal caption As String, ByVal reply As DialogResult, Optional ByVal text As String = Nothing)
        ' WhenShown registers the answer ahead of time, so Answer must be called before the click
        ' that shows the dialog: a message box or input box shown from a button keeps PerformClick
        ' from returning until it closes. Setting DialogResult on a modal form closes it.
        ProgramFixture.WhenShown(Function(f) f.Modal AndAlso f.Text = caption,
                                 Sub(f)
                                     ' Only the form's direct controls are searched, and the first
                                     ' text box among them gets the text.
                                     If text IsNot Nothing Then f.Controls.OfType(Of TextBox)().First().Text = text
                                     f.DialogResult = reply
                                 End Sub)
    End Sub


    ''' <summary>The texts of the non-modal messages shown so far; closes them.</summary>
    Private Shared Function Messages() As String
        ' Each message is closed once it has been read, so the next call returns only messages
        ' shown since then. With none open, the result is an empty string, so a WaitFor that polls
        ' this sees each message once.
        Dim shown = Application.OpenForms.OfType(Of frmMessage)().ToList()
        Dim all As String = String.Join(" | ", shown.Select(Function(m) m.Label1.Text))
        shown.ForEach(Sub(m) m.Close())
        Return all
    End Function

    Private Shared Function Items(ByVal list As ListBox) As List(Of String)
        ' GetItemText applies the list's DisplayMember and formatting, so the texts are the ones
        ' on screen rather than the bound objects' ToString.
        Return list.Items.Cast(Of Object)().Select(Function(o) list.GetItemText(o)).ToList()
    End Function

    Private Shared Sub Pick(ByVal list As ListBox, ByVal text As String)
        ' Any earlier selection is cleared first. The first item that contains the text is then
        ' picked; when none does, FindIndex gives -1, which leaves nothing selected.
        list.ClearSelected()
        list.SelectedIndex = Items(list).FindIndex(Function(s) s.Contains(text))
    End Sub

    ''' <summary>
    ''' Changes a value of the row (key column = key) of the table the grid shows, as typing into
    ''' its cell does (the row reached through bindSource, as the grid's cell edit ends in it).
    ''' </summary>
    Private Shared Sub Edit(ByVal ed As frmEditorCore, ByVal key As String, ByVal keyValue As Object, ByVal column As String, ByVal value As Object)
        ' The row is matched with Object.Equals, so keyValue must have the column's own type: a
        ' boxed Integer 3 does not equal a Long 3, and First would throw for want of a match.
        ' BeginEdit and EndEdit commit the value into the underlying DataRow, where the editor's
        ' save finds it as a change.
        Dim row = ed.bindSource.List.Cast(Of DataRowView)().First(Function(r) Equals(r(key), keyValue))
        row.BeginEdit()
        row(column) = value
        row.EndEdit()
    End Sub

    Private Sub Close(ByVal ed As frmEditorCore)
        ' Both steps run on the UI thread; Messages also closes any message the test left open, so
        ' none carries over into the next test.
        Program.OnUi(Sub()
                         ed.Close()
                         Messages()
                     End Sub)
    End Sub

    Private Function ErrorsForm() As frmErrors
        ' Returns the newest frmErrors, the window the Error Evaluation node opens.
        Return Program.OnUi(Function() Application.OpenForms.OfType(Of frmErrors)().Last())
    End Function

    Private Function Ids(ByVal f As frmErrors) As List(Of Integer)
        ' Reads the first cell of each row as an Integer, in the grid's order, skipping the grid's
        ' blank new-row line.
        Return Program.OnUi(Function() f.DataGridErrors.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CInt(r.Cells(0).Value)).ToList())
    End Function

    <Fact>
    Public Sub ErrorLogShowsTheLatestRowsOneDayUntilADateAndATimeSpan()
        ' Both rows carry 'EditorTests' in [Procedure] so the Finally block can remove them. The
        ' asserts below take the later row's ID to be early + 1, so they rely on the two IDs being
        ' given one after the other in insert order.
        Sql("INSERT INTO Errors ([Procedure], TimeHappened, ErrorCode, SlaveNumber) VALUES ('EditorTests', '2001-02-03 10:00', 'early', 9), ('EditorTests', '2001-02-03 12:00', 'late', 9)")
        Dim early As Integer = CInt(Sql("SELECT MIN(ErrorID) FROM Errors WHERE [Procedure] = 'EditorTests'"))
        Dim ed = OpenEditor("Error Evaluation")
        Try
            Dim f = ErrorsForm()
            ' The window settles (on Mono a docked maximized child was resized without end and never painted).
            Dim resized As Integer = 0
            ' Resize events are counted for one second after the window opened; at most two are
            ' allowed.
            Program.OnUi(Sub() AddHandler f.Resize, Sub() resized += 1)
            Threading.Thread.Sleep(1000)
            Assert.InRange(resized, 0, 2)
            ' While the error window is shown, the editor's SplitContainer1 is hidden; cmdGoBack
            ' at the end must show it again.
            Assert.False(Program.OnUi(Function() ed.SplitContainer1.Visible))
            ' Each count typed into the box, one after the other, lists that many rows.
            Dim latest As List(Of Integer) = Nothing
            ' Typing 5 and then 2 shows that the second count replaces the first rather than
            ' adding to it; ctrl+a selects the old number so the new digits overwrite it.
            For Each count As Integer In {5, 2}
                ' (Not at the View click's point in its window: Mono takes a second click there within the double-click time for a double-click.)
                Program.Click(f.numUpDown, New Point(30, 10))
                Program.Keys("ctrl+a")
                Program.Keys(count.ToString(), True)
                Program.Click(f.cmbView, New Point(10, 10))
                latest = Ids(f)
                Assert.Equal(count, latest.Count)
            Next
            ' latest(0) must be the table's highest ErrorID and latest(1) a lower one, so the
            ' count view lists the newest errors first.
            Assert.Equal(CInt(Sql("SELECT MAX(ErrorID) FROM Errors")), latest(0))
            Assert.True(latest(0) > latest(1))

            Program.OnUi(Sub()
                             ' The start date is set before the radio button is checked, and no
                             ' View click follows: checking rbutDate alone must list the day's
                             ' rows for the next assert to pass.
                             f.DTPStart.Value = New Date(2001, 2, 3)
                             f.rbutDate.Checked = True
                         End Sub)
            ' Only the two rows of 3 February are listed, in ascending ID order, unlike the
            ' newest-first count view above.
            Assert.Equal({early, early + 1}, Ids(f))

            Program.OnUi(Sub()
                             f.rbutUntilDate.Checked = True
                             ' A range from 1 to 4 February, around the day of both rows.
                             f.DTPStart.Value = New Date(2001, 2, 1)
                             f.DTPEnd.Value = New Date(2001, 2, 4)
                             f.cmbView.PerformClick()
                         End Sub)
            Assert.Equal({early, early + 1}, Ids(f))
            ' The end day is listed too.
            Program.OnUi(Sub()
                             ' The end is set to the rows' own day at midnight, yet the 10:00 and
                             ' 12:00 rows are still listed, so the range runs to the end of that
                             ' day rather than stopping at its first moment.
                             f.DTPEnd.Value = New Date(2001, 2, 3)
                             f.cmbView.PerformClick()
                         End Sub)
            Assert.Equal({early, early + 1}, Ids(f))

            Program.OnUi(Sub()
                             ' RadioButton1 takes the dates with their times: 11:00 to 13:00 holds
                             ' only the 12:00 row, so early + 1 alone is listed.
                             f.RadioButton1.Checked = True
                             f.DTPStart.Value = New Date(2001, 2, 3, 11, 0, 0)
                             f.DTPEnd.Value = New Date(2001, 2, 3, 13, 0, 0)
                             f.cmbView.PerformClick()
                         End Sub)
            Assert.Equal({early + 1}, Ids(f))
            Program.OnUi(Sub() f.cmdGoBack.PerformClick())
            Assert.True(Program.OnUi(Function() ed.SplitContainer1.Visible))
        Finally
            ' The editor is closed before the rows are deleted, and both steps run even when an
            ' assert above has failed.
            Close(ed)
            Sql("DELETE FROM Errors WHERE [Procedure] = 'EditorTests'")
        End Try
    End Sub

    <Fact>
    Public Sub ErrorLogDeletesTheChosenRowThenAllRowsShown()
        ' Three rows one minute apart, all inside the 9:00 to 11:00 span chosen below.
        Sql("INSERT INTO Errors ([Procedure], TimeHappened, ErrorCode, SlaveNumber) VALUES ('EditorPurge', '2001-03-05 10:00', 'a', 9), ('EditorPurge', '2001-03-05 10:01', 'b', 9), ('EditorPurge', '2001-03-05 10:02', 'c', 9)")
        Dim ed = OpenEditor()
        Try
            ' Opened in the fresh editor as the user does: a double-click expands the folder, one on the node shows the menu, then Open.
            For Each text As String In {"Data Mining", "Error Evaluation"}
                Dim node As Rectangle = Program.OnUi(Function() FindNode(ed.treeMain, text).Bounds)
                Program.Click(ed.treeMain, New Point(node.X + node.Width \ 2, node.Y + node.Height \ 2), 2)
            Next
            ' The Open item is clicked at the centre of its Bounds within ContextMenu1, the menu
            ' that the double click on the node showed.
            Dim open As Rectangle = Program.OnUi(Function() ed.mnuOpen.Bounds)
            Program.Click(ed.ContextMenu1, New Point(open.X + open.Width \ 2, open.Y + open.Height \ 2))
            Dim f = ErrorsForm()
            Program.OnUi(Sub()
                             f.RadioButton1.Checked = True
                             f.DTPStart.Value = New Date(2001, 3, 5, 9, 0, 0)
                             f.DTPEnd.Value = New Date(2001, 3, 5, 11, 0, 0)
                             f.cmbView.PerformClick()
                         End Sub)
            ' shown keeps the grid's IDs in display order; its middle entry is the row that the
            ' header click below picks.
            Dim shown = Ids(f)
            Assert.Equal(3, shown.Count)
            ' The row is picked by a click on its header, placed in the grid's own X window once it has painted.
            Program.OnUi(Sub() f.DataGridErrors.Refresh())
            ' Column -1 is the row header and row 1 is the middle of the three rows, so the delete
            ' must remove shown(1) and leave shown(0) and shown(2).
            Dim header As Point = Program.CellPoint(f.DataGridErrors, -1, 1)
            ' With --window, xdotool takes the position relative to that X window, here the grid's
            ' own handle; click 1 is the left button.
            Program.Xdotool("mousemove --window " & Program.OnUi(Function() f.DataGridErrors.Handle).ToString() & " " & header.X & " " & header.Y & " click 1")
            Program.OnUi(Sub() f.cmdDelError.PerformClick())
            Assert.Equal({shown(0), shown(2)}, Ids(f))
            ' The chosen row is gone from the table as well as from the grid, leaving two of the
            ' three test rows.
            Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM Errors WHERE [Procedure] = 'EditorPurge'")))

            ' cmdDeleteAll removes the rows the grid shows, so both the table's test rows and the
            ' grid end up empty.
            Program.OnUi(Sub() f.cmdDeleteAll.PerformClick())
            Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM Errors WHERE [Procedure] = 'EditorPurge'")))
            Assert.Empty(Ids(f))
        Finally
            Close(ed)
            Sql("DELETE FROM Errors WHERE [Procedure] = 'EditorPurge'")
        End Try
    End Sub

    ''' <summary>Edits one cell of the row whose key column holds key in the open grid and saves it.</summary>
    Private Sub EditAndSave(ByVal ed As frmEditorCore, ByVal key As String, ByVal keyValue As Object, ByVal column As String, ByVal value As Object)
        Program.OnUi(Sub()
                         ' Edit and save run in one UI call, so nothing else runs on the UI thread
                         ' between the cell change and the click on butUpdate.
                         Edit(ed, key, keyValue, column, value)
                         ed.butUpdate.PerformClick()
                     End Sub)
    End Sub

    <Fact>
    Public Sub PlcAndScadaAdminGridsSaveTheirEdits()
        Dim ed = OpenEditor("PLC Admin")
        Try
            ' The PLC Admin grid writes to InterfaceAdmin_PLC. The value is saved as 7 and then as
            ' 0, which also checks that a second save of the same row works after the first.
            EditAndSave(ed, "MachineName", "Press3", "ScreenDumpInterval", 7)
            Assert.Equal(7, CInt(Sql("SELECT ScreenDumpInterval FROM InterfaceAdmin_PLC WHERE MachineName = 'Press3'")))
            Assert.Contains("Update successful", Program.OnUi(Function() Messages()))
            EditAndSave(ed, "MachineName", "Press3", "ScreenDumpInterval", 0)
            Assert.Equal(0, CInt(Sql("SELECT ScreenDumpInterval FROM InterfaceAdmin_PLC WHERE MachineName = 'Press3'")))

            ' The same editor switches to SCADA Admin, whose grid saves into InterfaceAdmin.
            Program.OnUi(Sub() OpenNode(ed, ed.treeMain, "SCADA Admin"))
            EditAndSave(ed, "MachineName", "Press3", "WirelessWarningSMSNumber", "0821234567")
            Assert.Equal("0821234567", Sql("SELECT WirelessWarningSMSNumber FROM InterfaceAdmin WHERE MachineName = 'Press3'"))
        Finally
            Close(ed)
            ' Both columns are put back, the SMS number to an empty text and the interval to 0,
            ' even if a save above failed.
            Sql("UPDATE InterfaceAdmin SET WirelessWarningSMSNumber = '' WHERE MachineName = 'Press3'")
            Sql("UPDATE InterfaceAdmin_PLC SET ScreenDumpInterval = 0 WHERE MachineName = 'Press3'")
        End Try
    End Sub

    ''' <summary>Opens an Add view from the overview node and picks the machine (or group) in the combo.</summary>
    Private Sub OpenAddView(ByVal ed As frmEditorCore, ByVal node As String, ByVal choice As String)
        Program.OnUi(Sub()
                         ' Node, Add and machine choice run in one UI call. FindStringExact gives
                         ' -1 for a name not in the combo, which leaves no machine selected rather
                         ' than throwing.
                         OpenNode(ed, ed.treeMain, node)
                         ed.butAdd.PerformClick()
                         ed.cmbData.SelectedIndex = ed.cmbData.FindStringExact(choice)
                     End Sub)
    End Sub

    <Fact>
    Public Sub ShiftNamesAndShiftsAreTakenFromAMachineAndGivenBack()
        Dim ed = OpenEditor("Shift names")
        Try
            ' Each entry gives the node, the item's text in the lists, and a FROM ... WHERE
            ' fragment that is joined onto a COUNT query to count that item's link to PLCID 3.
            For Each v In {New With {.Node = "Shift names", .Item = "Team C , 4", .Table = "ShiftNamePLC WHERE PLCID = 3 AND ShiftNameID = 4"},
                           New With {.Node = "Shifts", .Item = "Night , 3", .Table = "ShiftPLC WHERE PLCID = 3 AND ShiftID = 3"}}
                OpenAddView(ed, v.Node, "Press3")
                Program.OnUi(Sub()
                                 ' lstIn lists the items Press3 has and lstOut the rest, so lstOut
                                 ' starts empty because Press3 already has the item. butOut takes
                                 ' the picked item away and butIn gives it back, each asking
                                 ' 'Update Table?' first.
                                 Assert.Empty(Items(ed.lstOut))
                                 Pick(ed.lstIn, v.Item)
                                 Answer("Update Table?", DialogResult.Yes)
                                 ed.butOut.PerformClick()
                             End Sub)
                Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM " & v.Table)))
                Program.OnUi(Sub()
                                 ' The machine is chosen again before the lists are read, and the
                                 ' item that was taken away must now be the only entry in lstOut.
                                 ed.cmbData.SelectedIndex = ed.cmbData.FindStringExact("Press3")
                                 Assert.Equal({v.Item}, Items(ed.lstOut))
                                 Pick(ed.lstOut, v.Item)
                                 Answer("Update Table?", DialogResult.Yes)
                                 ed.butIn.PerformClick()
                             End Sub)
                ' Giving the item back restores exactly one link row.
                Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM " & v.Table)))
            Next
        Finally
            Close(ed)
            ' The two links are put back in case the test stops between taking an item away and
            ' giving it back.
            Sql("INSERT IGNORE INTO ShiftNamePLC VALUES (3, 4)")
            Sql("INSERT IGNORE INTO ShiftPLC VALUES (3, 3)")
        End Try
    End Sub

    ''' <summary>Picks a table from the Select Table list as the user does: a click on it and Down.</summary>
    Private Sub ChooseNextTable(ByVal ed As frmEditorCore)
        ' ClickForKeys gives the combo the keyboard; Down then moves to the table after the one
        ' shown.
        ClickForKeys(ed.cmbTableSelect, New Point(20, 8))
        Program.Keys("Down")
    End Sub

    <Fact>
    Public Sub ShiftNameAndShiftOpenFromSelectTableAndANewShiftNameIsSaved()
        Dim ed = OpenEditor("Shift names")
        Try
            OpenAddView(ed, "Shift names", "Press1")
            ChooseNextTable(ed)
            ' After Down in the Shift names Add view, the grid is bound to the ShiftName table.
            Assert.Equal("ShiftName", Program.OnUi(Function() ed.bindSource.DataMember))
            TypeRow(ed, "ShiftName", "Test Shift", "SwitchPosition", "8")
            Program.Click(ed.butUpdate, New Point(10, 10))
            ' Messages closes what it reads, so the success message is found once within the wait
            ' of up to 10.
            Assert.True(Program.WaitFor(Function() Messages().Contains("Update successful"), 10))
            Assert.Equal("8", Sql("SELECT SwitchPosition FROM ShiftName WHERE ShiftName = 'Test Shift'"))
            ' Both lists refill for the machine chosen (not PLCID 0).
            Assert.Contains("Test Shift", Program.OnUi(Function() String.Join("|", Items(ed.lstOut))))
            Assert.Contains("Team A", Program.OnUi(Function() String.Join("|", Items(ed.lstIn))))
            OpenAddView(ed, "Shifts", "Press1")
            ChooseNextTable(ed)
            ' In the Shifts Add view, the same step binds the Shift table, whose grid has a
            ' ShiftTime column.
            Assert.True(Program.OnUi(Function() ed.bindSource.DataMember = "Shift" AndAlso ed.gridData.Columns.Contains("ShiftTime")))
        Finally
            Close(ed)
            Sql("DELETE FROM ShiftName WHERE ShiftName = 'Test Shift'")
        End Try
    End Sub

    ''' <summary>Shows the named table of an Add view in the grid, as picking it in the table list does.</summary>
    Private Shared Sub ShowTable(ByVal ed As frmEditorCore, ByVal table As String)
        ' FindStringExact matches the whole text without regard to case; it gives -1 for a table
        ' not listed, which leaves no table chosen.
        ed.cmbTableSelect.SelectedIndex = ed.cmbTableSelect.FindStringExact(table)
    End Sub

    ''' <summary>
    ''' Clicks a control that is to take keys next, and gives it the keyboard as a window manager does
    ''' for the window clicked: Xvfb runs none, and Mono on its own gives the keyboard to no window once
    ''' a message window has closed.
    ''' </summary>
    Private Sub ClickForKeys(ByVal target As Control, ByVal point As Point)
        Program.Click(target, point)
        ' windowfocus is given the control's own X window, so the keys typed next reach the
        ' control itself.
        Program.Xdotool("windowfocus " & Program.OnUi(Function() target.Handle).ToString())
    End Sub

    ''' <summary>
    ''' Types a row into the grid's new-row line as the user does (pairs of column and text): the mouse
    ''' wheel brings the line into view when it is out of sight (the grid takes the wheel once clicked),
    ''' a click on its cell of the first column, then Tab until the current cell is in the next column.
    ''' </summary>
    Private Sub TypeRow(ByVal ed As frmEditorCore, ParamArray pairs() As String)
        Dim grid As DataGridView = ed.gridData
        ' NewRowIndex is the grid's blank line for a new row; when the bottom edge of its first
        ' cell lies below the client height, the line is out of sight.
        Dim row As Integer = Program.OnUi(Function() grid.NewRowIndex)
        If Program.OnUi(Function() grid.GetCellDisplayRectangle(0, row, False).Bottom > grid.ClientSize.Height) Then
            ' A click on the header of row 0 gives the grid the keyboard and the wheel. Button 5
            ' in X is the wheel turned down, sent 20 times, 20 ms apart, with the pointer over the
            ' grid's middle.
            ClickForKeys(grid, Program.CellPoint(grid, -1, 0))
            Dim middle As Point = Program.OnUi(Function() grid.PointToScreen(New Point(grid.Width \ 2, grid.Height \ 2)))
            Program.Xdotool("mousemove " & middle.X & " " & middle.Y & " click --repeat 20 --delay 20 5")
        End If
        ' Typing starts in the cell of the first pair's column on that line.
        ClickForKeys(grid, Program.CellPoint(grid, Program.OnUi(Function() grid.Columns(pairs(0)).Index), row))
        For i As Integer = 0 To pairs.Length - 1 Step 2
            Dim column As String = pairs(i)
            ' Tab is pressed, up to ten times, until the current cell is in the pair's column. For
            ' example, with "ACode", "Z01", "Planned", " " and Planned just right of ACode, one
            ' Tab comes before the second text. Past ten Tabs, the text goes into whatever cell is
            ' current.
            For tabs As Integer = 1 To 10
                If Program.OnUi(Function() grid.CurrentCell.OwningColumn.Name) = column Then Exit For
                Program.Keys("Tab")
            Next
            Program.Keys(pairs(i + 1), True)
        Next
    End Sub

    <Fact>
    Public Sub AProductTypedIntoTheNewRowLineIsSavedAndListed()
        Dim ed = OpenEditor("Product Names")
        Try
            OpenAddView(ed, "Product Names", "Press3")
            ' The NewRow columns take the new product's switch position and product code, which
            ' are then saved to ProductName.
            TypeRow(ed, "Itemnumber", "Test Widget", "NewRowSwitchPosition", "9", "NewRowProductCode", "TW9")
            ' There is no Update click: leaving the new line for row 0 is what saves it, after
            ' which the product shows in lstOut.
            Program.Click(ed.gridData, Program.CellPoint(ed.gridData, 0, 0))
            Assert.True(Program.WaitFor(Function() Items(ed.lstOut).Any(Function(s) s.Contains("Test Widget")), 15))
            Assert.Equal("TW9", Sql("SELECT ProductCode FROM ProductName WHERE ProductName = 'Test Widget'"))
            ' Saving the product also writes one ItemSpecification row for it; the Finally block
            ' cleans StandardItem too.
            Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM ItemSpecification WHERE ItemNumber = 'Test Widget'")))
            Assert.Contains("Bracket A10", Program.OnUi(Function() String.Join("|", Items(ed.lstIn))))
        Finally
            Close(ed)
            Sql("DELETE FROM ProductName WHERE ProductName = 'Test Widget'")
            Sql("DELETE FROM ItemSpecification WHERE ItemNumber = 'Test Widget'")
            Sql("DELETE FROM StandardItem WHERE Itemnumber = 'Test Widget'")
        End Try
    End Sub

    <Fact>
    Public Sub TabsTypedWhileAPollWaitsForItsReplyMoveToTheNextCell()
        Dim ed = OpenEditor("Product Names")
        Dim grid As DataGridView = ed.gridData
        ' With the panels off, each poll waits half a second for a reply that does not come.
        Program.Panel("off 1") : Program.Panel("off 2")
        Try
            OpenAddView(ed, "Product Names", "Press3")
            ClickForKeys(grid, Program.CellPoint(grid, Program.OnUi(Function() grid.Columns("Itemnumber").Index), Program.OnUi(Function() grid.NewRowIndex)))
            ' xdotool types each tab character as a Tab key, 50 ms apart: the name, two Tabs past
            ' the column in between, then 8 and TB8, all while polls to the switched-off panels
            ' are waiting.
            Program.Xdotool("type --delay 50 ""Tab Widget" & vbTab & vbTab & "8" & vbTab & "TB8""")
            Program.Click(grid, Program.CellPoint(grid, 0, 0))
            Assert.True(Program.WaitFor(Function() Items(ed.lstOut).Any(Function(s) s.Contains("Tab Widget")), 15))
            Assert.Equal("8|TB8", Sql("SELECT CONCAT(SwitchPosition, '|', ProductCode) FROM ProductName WHERE ProductName = 'Tab Widget'"))
        Finally
            ' The panels are switched back on first in Finally, so later tests poll panels that
            ' answer.
            Program.Panel("on 1") : Program.Panel("on 2")
            Close(ed)
            Sql("DELETE FROM ProductName WHERE ProductName = 'Tab Widget'")
            Sql("DELETE FROM ItemSpecification WHERE ItemNumber = 'Tab Widget'")
            Sql("DELETE FROM StandardItem WHERE Itemnumber = 'Tab Widget'")
        End Try
    End Sub

    <Fact>
    Public Sub AProductRowTypedAheadJustAfterAPollFrameLandsInItsColumns()
        Dim ed = OpenEditor("Product Names")
        Dim grid As DataGridView = ed.gridData
        Try
            OpenAddView(ed, "Product Names", "Press3")
            ' Past start-up and the LEDs' clearing, whose waits hand keys on without their pre-processing.
            Assert.True(Program.WaitFor(Function() Program.Scada.mMachines.Cast(Of Machine)().All(Function(m) m.FstPass > 0 And Not m.SettleTime And Not m.LinkLoss And (m.LockTheStoppage Or m.Stoppage)), 60))
            ClickForKeys(grid, Program.CellPoint(grid, Program.OnUi(Function() grid.Columns("Itemnumber").Index), Program.OnUi(Function() grid.NewRowIndex)))
            ' The keys start just after a poll frame of Press1, while its reply is taken in.
            Dim before As Long = Program.PanelLogLength()
            For i As Integer = 1 To 5000
                If Program.PanelLog(before).Contains("slave 1 '") Then Exit For
                Threading.Thread.Sleep(1)
            Next
            ' Typed at 12 ms a key, the two Tabs in one go.
            Program.Xdotool("type --delay 12 --terminator / ""T Widget"" / key --delay 0 Tab Tab type --delay 12 ""40" & vbTab & "T40" & vbTab & "3.5" & vbTab & "4.5" & vbTab & "20""")
            Program.Click(grid, Program.CellPoint(grid, 0, 0))
            Assert.True(Program.WaitFor(Function() Items(ed.lstOut).Any(Function(s) s.Contains("T Widget")), 15))
            Assert.Equal("40|T40", Sql("SELECT CONCAT(SwitchPosition, '|', ProductCode) FROM ProductName WHERE ProductName = 'T Widget'"))
            Assert.Equal("3.5|4.5|20", Sql("SELECT CONCAT(StandardCost, '|', StandardPrice, '|', ChangeoverMinutes) FROM StandardItem WHERE Itemnumber = 'T Widget'"))
        Finally
            Close(ed)
            Sql("DELETE FROM ProductName WHERE ProductName = 'T Widget'")
            Sql("DELETE FROM ItemSpecification WHERE ItemNumber = 'T Widget'")
            Sql("DELETE FROM StandardItem WHERE Itemnumber = 'T Widget'")
        End Try
    End Sub

    <Fact>
    Public Sub ProductsAreGivenToAMachineWithAStandardTimeAndTakenBack()
        Dim ed = OpenEditor("Product Names")
        Const onPress3 As String = "SELECT StandardTime FROM ProductNamePLC WHERE PLCID = 3 AND ProductNameID = 2"
        Const inGroup As String = "SELECT COUNT(*) FROM GroupItem WHERE Groupname = 'Press Line 3' AND ItemNumber = 'Bracket A20'"
        Try
            ' Before Add, the grid shows product names with their ProductNameID column.
            Assert.True(Program.OnUi(Function() ed.gridData.Columns.Contains("ProductNameID")))
            OpenAddView(ed, "Product Names", "Press3")
            Program.OnUi(Sub()
                             ' In the Add view for Press3, the grid holds StandardItem1 with the
                             ' new-row switch position hidden, and exactly one product, Bracket
                             ' A20, is not yet on Press3.
                             Assert.Equal("StandardItem1", ed.bindSource.DataMember)
                             Assert.False(ed.gridData.Columns("NewRowSwitchPosition").Visible)
                             Assert.Equal(1, Items(ed.lstOut).Count)
                             Pick(ed.lstOut, "Bracket A20")
                             Answer("Update Table?", DialogResult.Yes)
                             ' Giving a product asks for its standard time in an input box; the 33
                             ' typed there is read back as 33.0.
                             Answer("Insert Standard Time", DialogResult.OK, "33")
                             ed.butIn.PerformClick()
                         End Sub)
            Assert.Equal(33.0, CDbl(Sql(onPress3)))
            Assert.Equal(1, CInt(Sql(inGroup)))
            Program.OnUi(Sub()
                             ed.cmbData.SelectedIndex = ed.cmbData.FindStringExact("Press3")
                             Pick(ed.lstIn, "Bracket A20")
                             Answer("Update Table?", DialogResult.Yes)
                             ' Taking the product back asks a second question about deleting
                             ' standard times. With both answered Yes, the link row and the group
                             ' row are gone, so the query finds no row at all.
                             Answer("Standard Times will be deleted", DialogResult.Yes)
                             ed.butOut.PerformClick()
                         End Sub)
            Assert.Null(Sql(onPress3))
            Assert.Equal(0, CInt(Sql(inGroup)))
        Finally
            Close(ed)
            Sql("DELETE FROM ProductNamePLC WHERE PLCID = 3 AND ProductNameID = 2")
            Sql("DELETE FROM GroupItem WHERE Groupname = 'Press Line 3' AND ItemNumber = 'Bracket A20'")
        End Try
    End Sub

    <Fact>
    Public Sub StoppageCategoriesAndCodesAreAddedAndGivenToAGroup()
        Dim ed = OpenEditor("Stoppage Codes")
        ' The group name is appended to this query text together with its quotes.
        Const code As String = "SELECT CategoryID FROM DelayCode WHERE ACode = 'Z01' AND GroupName = "
        Try
            Assert.True(Program.OnUi(Function() ed.gridData.Columns.Contains("ACode")))
            OpenAddView(ed, "Stoppage Codes", "Press Line 3")
            Program.OnUi(Sub() ShowTable(ed, "Category"))
            ' The category is typed first so that the delay code row below can refer to TST.
            TypeRow(ed, "CategoryID", "TST", "Description", "Test stops")
            Program.OnUi(Sub() ShowTable(ed, "DelayCode"))
            ' A check box cell is ticked and unticked with the space bar (Planned, Deactivated: False).
            TypeRow(ed, "GroupName", "Press Line 3", "ACode", "Z01", "Planned", "  ", "CategoryID", "TST", "SubCategoryID", "UP", "Description", "Test stop", "Deactivated", "  ")
            Program.Click(ed.butUpdate, New Point(10, 10))
            Assert.True(Program.WaitFor(Function() Messages().Contains("Update successful"), 10))
            Assert.Equal("Test stops", Sql("SELECT Description FROM Category WHERE CategoryID = 'TST'"))
            Assert.Equal("TST", Sql(code & "'Press Line 3'"))
            Program.OnUi(Sub()
                             ed.cmbData.SelectedIndex = ed.cmbData.FindStringExact("Press Line 2")
                             ed.cmbSorter.SelectedIndex = 1
                             Pick(ed.lstOut, "Test stop")
                             Answer("Update Table?", DialogResult.Yes)
                             ed.butIn.PerformClick()
                         End Sub)
            Assert.Equal("TST", Sql(code & "'Press Line 2'"))
            Program.OnUi(Sub()
                             ed.cmbData.SelectedIndex = ed.cmbData.FindStringExact("Press Line 2")
                             Pick(ed.lstIn, "Test stop")
                             Answer("Update Table?", DialogResult.Yes)
                             ed.butOut.PerformClick()
                             Assert.Contains("Update successful", Messages())
                             ' The SubCategory table shows no ACode column, because the grid's
                             ' columns follow the table chosen.
                             ShowTable(ed, "SubCategory")
                             Assert.False(ed.gridData.Columns.Contains("ACode"))
                         End Sub)
            Assert.Null(Sql(code & "'Press Line 2'"))
            Assert.Equal("TST", Sql(code & "'Press Line 3'"))
        Finally
            Close(ed)
            Sql("DELETE FROM DelayCode WHERE ACode = 'Z01'")
            Sql("DELETE FROM Category WHERE CategoryID = 'TST'")
        End Try
    End Sub

    <Fact>
    Public Sub ASaveThatFailsPartWayLeavesNothingOfIt()
        Dim ed = OpenEditor("Stoppage Codes")
        Try
            OpenAddView(ed, "Stoppage Codes", "Press Line 3")
            ' Category TSB is written behind the editor's back before the rows are typed, so
            ' saving the editor's own TSB clashes with it.
            Sql("INSERT INTO Category VALUES ('TSB', 'Behind the back')")
            Program.OnUi(Sub() ShowTable(ed, "SubCategory"))
            TypeRow(ed, "SubCategoryID", "TSA", "Description", "Saved first")
            Program.OnUi(Sub() ShowTable(ed, "Category"))
            TypeRow(ed, "CategoryID", "TSB", "Description", "Clashes")
            Program.Click(ed.butUpdate, New Point(10, 10))
            ' There is no success message within 3, and the SubCategory row typed first is not in
            ' the table either: the failing save leaves none of its changes, and the TSB row keeps
            ' its own description.
            Assert.False(Program.WaitFor(Function() Messages().Contains("Update successful"), 3))
            Assert.Null(Sql("SELECT Description FROM SubCategory WHERE SubCategoryID = 'TSA'"))
            Assert.Equal("Behind the back", Sql("SELECT Description FROM Category WHERE CategoryID = 'TSB'"))
        Finally
            Close(ed)
            Sql("DELETE FROM SubCategory WHERE SubCategoryID = 'TSA'")
            Sql("DELETE FROM Category WHERE CategoryID = 'TSB'")
        End Try
    End Sub

    <Fact>
    Public Sub ARowChangedBehindTheEditorsBackIsNotOverwritten()
        Dim ed = OpenEditor("Product Names")
        Const minutes As String = "SELECT ChangeoverMinutes FROM StandardItem WHERE Itemnumber = @p0"
        Try
            ' Add here shows StandardItem rows, keyed by Itemnumber.
            Program.OnUi(Sub() ed.butAdd.PerformClick())
            EditAndSave(ed, "Itemnumber", "No Production", "ChangeoverMinutes", 7)
            Assert.Equal(7.0, CDbl(Sql(minutes, "No Production")))
            ' The first success message is read and closed, so the check at the end sees only what
            ' the second save shows.
            Program.OnUi(Function() Messages())
            ' StandardPrice changes in the table after the editor loaded the row. The editor's
            ' later save of that row must not be written over it, so ChangeoverMinutes stays NULL.
            Sql("UPDATE StandardItem SET StandardPrice = 2.5 WHERE Itemnumber = 'No Report'")
            EditAndSave(ed, "Itemnumber", "No Report", "ChangeoverMinutes", 7)
            Assert.IsType(Of DBNull)(Sql(minutes, "No Report"))
            ' The save is reported as failed, not as done.
            Assert.DoesNotContain("Update successful", Program.OnUi(Function() Messages()))
        Finally
            Close(ed)
            Sql("UPDATE StandardItem SET StandardPrice = NULL, ChangeoverMinutes = NULL WHERE Itemnumber IN ('No Production', 'No Report')")
        End Try
    End Sub

    <Fact>
    Public Sub ANewScadaRowWithoutAPcNameIsRefusedAndNotSaved()
        Dim ed = OpenEditor("SCADA Admin")
        Try
            ' Only the machine name is typed; PCName stays empty.
            TypeRow(ed, "MachineName", "Press9")
            Program.Click(ed.butUpdate, New Point(10, 10))
            Assert.True(Program.WaitFor(Function() Messages().Contains("PCName"), 10))
            ' The refused save leaves the editor open.
            Assert.True(Program.OnUi(Function() ed.Visible))
            Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM InterfaceAdmin WHERE MachineName = 'Press9'")))
        Finally
            Close(ed)
            Sql("DELETE FROM InterfaceAdmin WHERE MachineName = 'Press9'")
        End Try
    End Sub

    <Fact>
    Public Sub AScadaRowRefusedForItsPcNameTakesTheNameTypedAfterTheMessage()
        Dim ed = OpenEditor("SCADA Admin")
        Try
            ' A single space ticks the ActivePC and ScreenDump check boxes.
            TypeRow(ed, "MachineName", "Press9", "AdminUserName", "adm", "AdminPassword", "pw", "ActivePC", " ", "ScreenDump", " ", "WirelessWarningSMSNumber", "1")
            ' The PCName cell of the row being typed is made the current cell before Update, so
            ' the name typed after the message goes there.
            ClickForKeys(ed.gridData, Program.CellPoint(ed.gridData, Program.OnUi(Function() ed.gridData.Columns("PCName").Index), Program.OnUi(Function() ed.gridData.CurrentCellAddress.Y)))
            Program.Click(ed.butUpdate, New Point(10, 10))
            Assert.True(Program.WaitFor(Function() Messages().Contains("PCName"), 10))
            ' The message closed, the editor window has the keyboard (as a window manager gives it): the name is typed at once.
            Program.Xdotool("windowfocus " & Program.OnUi(Function() ed.Handle).ToString())
            Program.Keys("vm", True)
            Program.Click(ed.butUpdate, New Point(10, 10))
            Assert.True(Program.WaitFor(Function() Messages().Contains("Update successful"), 10))
            Assert.Equal("vm", Sql("SELECT PCName FROM InterfaceAdmin WHERE MachineName = 'Press9'"))
        Finally
            Close(ed)
            Sql("DELETE FROM InterfaceAdmin WHERE MachineName = 'Press9'")
        End Try
    End Sub

    <Fact>
    Public Sub EscapeTwiceTakesBackANewPlcRowWithTextInItsNumber()
        Dim ed = OpenEditor("PLC Admin")
        Try
            ' Tab commits the text x in the SlaveNumber cell, which brings up the 'not a valid
            ' value' message.
            TypeRow(ed, "MachineName", "Press9", "SlaveNumber", "x")
            Program.Keys("Tab")
            Assert.True(Program.WaitFor(Function() Messages().Contains("not a valid value"), 10))
            ' The first Escape drops the cell's edit and the second drops the new row, so Update
            ' has nothing left to save.
            Program.Keys("Escape Escape")
            Program.Click(ed.butUpdate, New Point(10, 10))
            Assert.True(Program.WaitFor(Function() Messages().Contains("Nothing to Update"), 10))
            Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM InterfaceAdmin_PLC WHERE MachineName = 'Press9'")))
        Finally
            Close(ed)
            Sql("DELETE FROM InterfaceAdmin_PLC WHERE MachineName = 'Press9'")
        End Try
    End Sub

    <Fact>
    Public Sub TextInANumberCellOfANewPlcRowSavesNoRow()
        Dim ed = OpenEditor("PLC Admin")
        Try
            TypeRow(ed, "MachineName", "Press9", "SlaveNumber", "x")
            ' There is no Tab here: the click on Update alone must bring up the message and save
            ' no row.
            Program.Click(ed.butUpdate, New Point(10, 10))
            Assert.True(Program.WaitFor(Function() Messages().Contains("not a valid value"), 10))
            Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM InterfaceAdmin_PLC WHERE MachineName = 'Press9'")))
        Finally
            Close(ed)
            Sql("DELETE FROM InterfaceAdmin_PLC WHERE MachineName = 'Press9'")
        End Try
    End Sub

    <Fact>
    Public Sub AnIncompleteProductRowKeepsTheCursor()
        Dim ed = OpenEditor("Product Names")
        Try
            OpenAddView(ed, "Product Names", "Press3")
            TypeRow(ed, "Itemnumber", "Half Widget")
            ' The index of the half-typed row, to compare against once the click has been refused.
            Dim row As Integer = Program.OnUi(Function() ed.gridData.CurrentCellAddress.Y)
            ' Leaving the row for row 0 brings a request for the missing values, and the current
            ' cell goes back to the half-typed row.
            Program.Click(ed.gridData, Program.CellPoint(ed.gridData, 0, 0))
            Assert.True(Program.WaitFor(Function() Messages().Contains("Please insert a value"), 10))
            Assert.True(Program.WaitFor(Function() ed.gridData.CurrentCellAddress.Y = row, 5))
        Finally
            Close(ed)
            Sql("DELETE FROM StandardItem WHERE Itemnumber = 'Half Widget'")
        End Try
    End Sub

    <Fact>
    Public Sub ShiftNamesAddOpenedAfterAddProductListsTheChosenMachines()
        Dim ed = OpenEditor("Product Names")
        Try
            ' Add in Product Names comes first, then Add in Shift names. The second Add view must
            ' still start on Press1, with Press1's shift names in lstIn and none left in lstOut.
            Program.Click(ed.butAdd, New Point(10, 10))
            Program.OnUi(Sub() OpenNode(ed, ed.treeMain, "Shift names"))
            Program.Click(ed.butAdd, New Point(10, 10))
            Program.OnUi(Sub()
                             Assert.Equal("Press1", ed.cmbData.Text)
                             Assert.Contains("Team A", String.Join("|", Items(ed.lstIn)))
                             Assert.Empty(Items(ed.lstOut))
                         End Sub)
        Finally
            Close(ed)
        End Try
    End Sub

    ''' <summary>Selects a grid row with a click on its header and presses Delete.</summary>
    Private Sub PressDelete(ByVal grid As DataGridView, ByVal column As String, ByVal value As Object)
        ' The row is matched by Object.Equals on the cell value, so the value must have the cell's
        ' type, and First throws when no row matches. The header click selects the whole row, and
        ' Delete acts on that selection.
        Dim row As Integer = Program.OnUi(Function() grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) Equals(r.Cells(column).Value, value)).Index)
        ClickForKeys(grid, Program.CellPoint(grid, -1, row))
        Program.Keys("Delete")
    End Sub

    <Fact>
    Public Sub DeleteRefusesAProductAJobUsesAndDeletesAnUnusedOne()
        ' A product that no job uses, inserted for the delete to remove.
        Sql("INSERT INTO StandardItem (Itemnumber) VALUES ('Unused Item')")
        Dim ed = OpenEditor("Product Names")
        Try
            Program.OnUi(Sub()
                             ' The answer to the Product Deletion question is registered along
                             ' with Add, before either Delete is pressed.
                             ed.butAdd.PerformClick()
                             Answer("Product Deletion", DialogResult.Yes)
                         End Sub)
            PressDelete(ed.gridData, "Itemnumber", "Bracket A10")
            ' Bracket A10 is used by a job, so it is refused with a message; ProductName keeps its
            ' row, as the last assert checks.
            Assert.True(Program.WaitFor(Function() Messages().Contains("Product is not discontinued"), 10))
            PressDelete(ed.gridData, "Itemnumber", "Unused Item")
            Assert.True(Program.WaitFor(Function() CInt(Sql("SELECT COUNT(*) FROM StandardItem WHERE Itemnumber = 'Unused Item'")) = 0, 10))
            Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM ProductName WHERE ProductName = 'Bracket A10'")))
        Finally
            Close(ed)
            Sql("DELETE FROM StandardItem WHERE Itemnumber = 'Unused Item'")
        End Try
    End Sub

    ''' <summary>A control of the form found by its name (for the editor's private query box).</summary>
    Private Shared Function Find(ByVal parent As Control, ByVal name As String) As Control
        ' Searches all nested controls; First throws when none has the name.
        Return parent.Controls.Find(name, True).First()
    End Function

    <Fact>
    Public Sub QueryLibrarySavesLoadsExecutesAndDeletesQueries()
        Dim ed = OpenEditor("SQL Query")
        Try
            Program.OnUi(Sub()
                             Dim box = Find(ed, "queryBox")
                             ' Picking the Machines query loads its text into the box; butAdd runs
                             ' the box's text, and its three rows fill the grid.
                             ShowTable(ed, "Machines")
                             Assert.StartsWith("SELECT MachineName", box.Text)
                             ed.butAdd.PerformClick()
                             Assert.Equal(3, ed.bindSource.Count)
                             ' Text that changes data also runs through butAdd; its effect on
                             ' QueryLibrary is checked after the UI call.
                             box.Text = "UPDATE QueryLibrary SET ExcelScript = 'run' WHERE QueryName = 'Machines'"
                             ed.butAdd.PerformClick()
                             ' Saving twice under the same name keeps one EditorQuery row, which
                             ' holds the second text.
                             For Each query In {"SELECT 1", "SELECT ACode FROM DelayCode"}
                                 box.Text = query
                                 Answer("Save Query", DialogResult.OK, "EditorQuery")
                                 ed.butUpdate.PerformClick()
                                 Assert.Contains("Save successful", Messages())
                             Next
                             ' Showing Machines and then EditorQuery reloads the box from the
                             ' saved query.
                             ShowTable(ed, "Machines")
                             ShowTable(ed, "EditorQuery")
                             Assert.Equal("SELECT ACode FROM DelayCode", box.Text)
                         End Sub)
            Assert.Equal("run", Sql("SELECT ExcelScript FROM QueryLibrary WHERE QueryName = 'Machines'"))
            Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM QueryLibrary WHERE QueryName = 'EditorQuery'")))
            ' butAdd2 deletes the query shown, EditorQuery, from QueryLibrary.
            Program.OnUi(Sub() ed.butAdd2.PerformClick())
            Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM QueryLibrary WHERE QueryName = 'EditorQuery'")))
        Finally
            Close(ed)
            Sql("UPDATE QueryLibrary SET ExcelScript = '' WHERE QueryName = 'Machines'")
            Sql("DELETE FROM QueryLibrary WHERE QueryName = 'EditorQuery'")
        End Try
    End Sub

    ''' <summary>Drops a tree node on the query box as dragging it there does (with the data the tree's drag carries).</summary>
    Private Shared Sub Drop(ByVal box As Control, ByVal node As TreeNode)
        ' The drag data is the node's Name, not its Text; Copy is the allowed effect and None the
        ' starting one. OnDragEnter must turn Effect to Copy before OnDragDrop runs, and both
        ' methods are protected, which is why reflection is used.
        Dim e As New DragEventArgs(New DataObject(node.Name), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
        Dim raise = Sub(m As String) GetType(Control).GetMethod(m, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {e})
        raise("OnDragEnter")
        Assert.Equal(DragDropEffects.Copy, e.Effect)
        raise("OnDragDrop")
    End Sub

    <Fact>
    Public Sub TableBrowserShowsTablesAndColumnsAndDropsThemIntoTheQuery()
        Dim ed = OpenEditor("SQL Query")
        Try
            Program.OnUi(Sub()
                             Dim box = Find(ed, "queryBox")
                             ' Table and column nodes are matched on lower-case text, so the test
                             ' holds whatever case the names are listed in.
                             Dim table = ed.treeSec.Nodes("Interface").Nodes.Cast(Of TreeNode)().First(Function(n) n.Text.ToLower() = "delaycode")
                             OpenNode(ed, ed.treeSec, table.Text)
                             ' Opening a table node writes a query for its first 100 rows into the
                             ' box.
                             Assert.Equal("Select top 100 * from [" & table.Text & "]", box.Text)
                             box.Text = "SELECT "
                             ' The column node and then the table node are dropped after the typed
                             ' words, building a one-column query on DelayCode.
                             Drop(box, table.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text.ToLower() = "acode"))
                             box.Text &= " FROM "
                             Drop(box, table)
                             ed.butAdd.PerformClick()
                             ' The grid shows a single column, so the dropped column name reached
                             ' the query's select list and the dropped table its FROM clause.
                             Assert.Equal(33, ed.bindSource.Count)
                             Assert.Equal(1, ed.gridData.Columns.Count)
                         End Sub)
        Finally
            Close(ed)
        End Try
    End Sub
End Class
