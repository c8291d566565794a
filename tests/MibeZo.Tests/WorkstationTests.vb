Imports System.Data.SqlClient

''' <summary>
''' A workstation with no machine of its own (read-only, the READONLY machine Press3 shown from
''' the database), the output-quantity field chosen while machines load, and the period detail
''' views opened from a machine's grid. Each test loads a second main form on the program's UI
''' thread as the program loads its machines (frmScada.LoadMachines) for a PC name no
''' InterfaceAdmin row has; the form is not shown (its Load would connect again).
''' </summary>
<Collection("Program")>
Public Class WorkstationTests
    ''' <summary>
    ''' This fixture is shared with the other "Program" tests; each test here builds its own second
    ''' frmScada and disposes it.
    ''' </summary>
    Private ReadOnly Program As ProgramFixture

    Public Sub New(ByVal fixture As ProgramFixture)
        Program = fixture
    End Sub

    ''' <summary>Loads the machines as a PC without machines of its own would, on the UI thread.</summary>
    Private Function LoadReadOnlyWorkstation() As frmScada
        ' PCName is a global read by LoadMachines; it is set to a name with no machines and
        ' restored in Finally even if LoadMachines throws, so later tests in the collection still
        ' see the real PC name.
        Return Program.OnUi(Function()
                                Dim thisPC As String = PCName
                                Dim thisForm As New frmScada
                                Try
                                    PCName = "NO-MACHINES-HERE"
                                    thisForm.LoadMachines()
                                Finally
                                    PCName = thisPC
                                End Try
                                Return thisForm
                            End Function)
    End Function

    Private Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Return Program.OnUi(Function()
                                Dim thisTable As New DataTable
                                Using myCommand As New SqlCommand(sql, conCore)
                                    For i As Integer = 0 To values.Length - 1
                                        myCommand.Parameters.AddWithValue("@p" & i, values(i))
                                    Next
                                    thisTable.Load(myCommand.ExecuteReader())
                                End Using
                                Return thisTable
                            End Function)
    End Function

    ''' <summary>Sets Press3's output-quantity field and returns the one it had.</summary>
    Private Function SwapOutQuantityField(ByVal value As Object) As Object
        ' Rows(0)(0) expects the Press3 row to exist; an unset field comes back as DBNull and is
        ' returned as is, so the caller can restore it exactly.
        Dim before As Object = Query("SELECT OutQuantityField FROM InterfaceAdmin_PLC WHERE MachineName = 'Press3'").Rows(0)(0)
        Query("UPDATE InterfaceAdmin_PLC SET OutQuantityField = @p0 WHERE MachineName = 'Press3'", value)
        Return before
    End Function

    ''' <summary>
    ''' Double-clicks a cell of the machine's grid as a user would (the grid raises CellDoubleClick,
    ''' which the machine handles) and hands the frmDisplayStops it opens to look before it closes.
    ''' </summary>
    Private Function OpenDetails(ByVal thisMachine As Machine, ByVal column As String, ByVal row As Integer) As frmDisplayStops
        ' Stays Nothing if the double-click opens no frmDisplayStops; the callers assert NotNull.
        Dim shown As frmDisplayStops = Nothing
        Program.OnUi(Sub()
                         ' The handler is registered before the double-click because the machine's
                         ' handler shows the form; the callback records the form and closes it so
                         ' the call returns.
                         ProgramFixture.WhenShown(Of frmDisplayStops)(Sub(f)
                                                                          shown = f
                                                                          f.Close()
                                                                      End Sub)
                         ' The column is found by its name to get its index; row is the zero-based
                         ' grid row, so 0 is the first period.
                         Dim e As New DataGridViewCellEventArgs(thisMachine.MachineGrid.Columns(column).Index, row)
                         ' OnCellDoubleClick is protected, so it is called through reflection; it
                         ' raises CellDoubleClick just as a real double-click would, and the
                         ' machine's handler runs without mouse input.
                         GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
                             .Invoke(thisMachine.MachineGrid, New Object() {e})
                     End Sub)
        Return shown
    End Function

    Private Shared Function Cell(ByVal thisMachine As Machine, ByVal row As Integer, ByVal column As String) As String
        ' Grid values are compared as text, so database values are passed through CStr before
        ' being compared with a cell.
        Return CStr(thisMachine.MachineGrid.Rows(row).Cells(column).Value)
    End Function

    <Fact>
    Public Sub AReadOnlyWorkstationShowsTheReadOnlyMachinesFromTheDatabase()
        Dim thisForm As frmScada = LoadReadOnlyWorkstation()
        Try
            ' The Machine is read on the UI thread; the reference is then polled from the test
            ' thread by WaitFor.
            Dim press3 As Machine = Program.OnUi(Function() thisForm.mMachine)
            Program.OnUi(Sub()
                             Assert.True(thisForm.LoadReadOnly)
                             Assert.Equal(1, thisForm.TabControl1.TabPages.Count)
                             Assert.Equal("Press3", thisForm.TabControl1.TabPages(0).Text)
                             Assert.False(thisForm.thisCommPort.IsOpen)
                             Assert.False(thisForm.mnuPLCSetup.Enabled)
                             Assert.True(thisForm.timerMachine.Enabled)
                         End Sub)
            ' ShiftPOS <= 2 picks the first two periods, ordered so that row i pairs with
            ' MachinePeriods.Item(i) in the loop below.
            Dim stored As DataTable = Query("SELECT PeriodStart, InQuantity, OutQuantity, Stoppages FROM RealTimeUpdate_Press3 WHERE ShiftPOS <= 2 ORDER BY ShiftPOS")
            Assert.Equal(2, stored.Rows.Count)
            ' The period data arrives after LoadMachines returns, so the test waits (limit 20, as
            ' WaitFor takes it) until the second period has a RealtimeUpdateID before comparing.
            Assert.True(Program.WaitFor(Function() press3.MachinePeriods.Item(1).RealtimeUpdateID > 0, 20))
            Program.OnUi(Sub()
                             For i As Integer = 0 To 1
                                 ' For each of the two periods, the start time must match the
                                 ' stored PeriodStart, and the three grid columns must match the
                                 ' stored quantities and stoppage count as text.
                                 Assert.Equal(CDate(stored.Rows(i)("PeriodStart")), press3.MachinePeriods.Item(i).ShiftStart)
                                 Assert.Equal(CStr(stored.Rows(i)("InQuantity")), Cell(press3, i, "Input Quantity"))
                                 Assert.Equal(CStr(stored.Rows(i)("OutQuantity")), Cell(press3, i, "Out Quantity"))
                                 Assert.Equal(CStr(stored.Rows(i)("Stoppages")), Cell(press3, i, "Stoppages"))
                             Next
                         End Sub)
        Finally
            ' Disposing in Finally on the UI thread means a failed assertion does not leave the
            ' second main form alive for the next test.
            Program.OnUi(Sub() thisForm.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub AMachineWithoutOutputFieldAsksForOneAndKeepsIt()
        Dim offered As New List(Of String)
        ' Clearing the field to DBNull makes LoadMachines ask for one through frmProdSelection;
        ' the old value is kept for Finally.
        Dim kept As Object = SwapOutQuantityField(DBNull.Value)
        ' The dialog appears during LoadMachines, so its handler must be registered before the
        ' workstation is loaded.
        Program.OnUi(Sub() ProgramFixture.WhenShown(Of frmProdSelection)(Sub(f)
                                                                            For Each item As Object In f.cboSelectProduct.Items
                                                                                offered.Add(CStr(item))
                                                                            Next
                                                                            f.cboSelectProduct.SelectedIndex = 1
                                                                            f.chkKeepSettings.Checked = True
                                                                            f.cmdOk.PerformClick()
                                                                        End Sub))
        Dim thisForm As frmScada = LoadReadOnlyWorkstation()
        Try
            ' ExtendedQuantity's columns after QuantityID and Slow Run Reason are offered.
            Assert.Equal(New String() {"Good Parts", "Blanks", "Rejects"}, offered.ToArray())
            ' The stored value shows the choice was kept in the database; the column header shows
            ' the grid uses it.
            Assert.Equal("Blanks", Query("SELECT OutQuantityField FROM InterfaceAdmin_PLC WHERE MachineName = 'Press3'").Rows(0)(0))
            Program.OnUi(Sub() Assert.Equal("Blanks", thisForm.mMachine.MachineGrid.Columns("Out Quantity").HeaderText))
        Finally
            Program.OnUi(Sub() thisForm.Dispose())
            ' The field is restored only after the form is disposed, so the database is back to
            ' its earlier state for the other tests.
            SwapOutQuantityField(kept)
        End Try
    End Sub

    ''' <summary>Without "Keep this setting" the machine uses the choice but the field stays unset.</summary>
    <Fact>
    Public Sub AnOutputFieldChosenWithoutKeepingItIsUsedButNotStored()
        Dim kept As Object = SwapOutQuantityField(DBNull.Value)
        Program.OnUi(Sub() ProgramFixture.WhenShown(Of frmProdSelection)(Sub(f)
                                                                            ' Index 2 is "Rejects", in the order asserted in the
                                                                            ' previous test.
                                                                            f.cboSelectProduct.SelectedIndex = 2
                                                                            f.chkKeepSettings.Checked = False
                                                                            f.cmdOk.PerformClick()
                                                                        End Sub))
        Dim thisForm As frmScada = LoadReadOnlyWorkstation()
        Try
            ' The column must still be DBNull, while the loaded machine reports "Rejects" as its
            ' output field.
            Assert.True(IsDBNull(Query("SELECT OutQuantityField FROM InterfaceAdmin_PLC WHERE MachineName = 'Press3'").Rows(0)(0)))
            Program.OnUi(Sub() Assert.Equal("Rejects", thisForm.mMachine.OutQuantityField))
        Finally
            Program.OnUi(Sub() thisForm.Dispose())
            SwapOutQuantityField(kept)
        End Try
    End Sub

    ''' <summary>
    ''' The quantity view lists the period's product runs (the Quantity_Press3 rows of its
    ''' RealTimeUpdate row, all starting inside the period) and totals them per product and in a
    ''' TOTAL row, whose output column is named after the machine's output field and equals what
    ''' the machine's grid shows for the period.
    ''' </summary>
    <Fact>
    Public Sub DoubleClickingAPeriodShowsItsQuantities()
        Dim thisForm As frmScada = LoadReadOnlyWorkstation()
        Try
            Dim press3 As Machine = Program.OnUi(Function() thisForm.mMachine)
            ' Quantity rows are looked up by the first period's RealtimeUpdateID, so the test
            ' waits until it is loaded.
            Assert.True(Program.WaitFor(Function() press3.MachinePeriods.Item(0).RealtimeUpdateID > 0, 20))
            Dim morning As Period = Program.OnUi(Function() press3.MachinePeriods.Item(0))
            ' The stored runs are ordered by StartTime so they pair with the view's rows one by
            ' one.
            Dim stored As DataTable = Query("SELECT StartTime, OutQuantity FROM Quantity_Press3 WHERE RealTimeUpdateID = @p0 ORDER BY StartTime", morning.RealtimeUpdateID)
            Assert.Equal(2, stored.Rows.Count)

            ' Double-clicking the "Period" column of row 0 opens the quantity view for the first
            ' period.
            Dim details As frmDisplayStops = OpenDetails(press3, "Period", 0)
            Assert.NotNull(details)
            Program.OnUi(Sub()
                             Assert.Equal("Quantity Details", details.Text)
                             Dim rows As DataTable = details.dgStoppages.DataSource
                             Assert.Equal(stored.Rows.Count, rows.Rows.Count)
                             For i As Integer = 0 To rows.Rows.Count - 1
                                 Dim started As Date = rows.Rows(i)("Start Of Product")
                                 Assert.Equal(CDate(stored.Rows(i)("StartTime")), started)
                                 ' InRange includes both bounds, so subtracting one second from
                                 ' ShiftEnd means a run starting exactly at ShiftEnd fails the
                                 ' check.
                                 Assert.InRange(started, morning.ShiftStart, morning.ShiftEnd.AddSeconds(-1))
                                 Assert.Equal(CInt(stored.Rows(i)("OutQuantity")), CInt(rows.Rows(i)("Out Quantity")))
                             Next
                             Dim totals As DataTable = details.dgTotals.DataSource
                             Dim total As DataRow = totals.Rows(totals.Rows.Count - 1)
                             ' Three rows means one row per product plus the TOTAL row, which is
                             ' the last; so the two stored runs belong to two different products.
                             Assert.Equal(3, totals.Rows.Count)
                             Assert.Equal("TOTAL", total("Product Name"))
                             ' The output column is found by the machine's OutQuantityField, so
                             ' its name must follow the chosen field; its value must equal both
                             ' the stored SUM and the grid's Out Quantity for period 0.
                             Assert.Equal(CInt(stored.Compute("SUM(OutQuantity)", "")), CInt(total(press3.OutQuantityField)))
                             Assert.Equal(Cell(press3, 0, "Out Quantity"), CStr(total(press3.OutQuantityField)))
                         End Sub)
        Finally
            Program.OnUi(Sub() thisForm.Dispose())
        End Try
    End Sub

    ''' <summary>
    ''' Both stoppage columns open the stoppage view: each ended stoppage of the period (starting
    ''' inside it, minutes = end - start), and totals split into changeovers (category CC) and
    ''' other stoppages that add up to the ALL row and to the machine's grid.
    ''' </summary>
    <Fact>
    Public Sub DoubleClickingAPeriodsStoppagesShowsThem()
        Dim thisForm As frmScada = LoadReadOnlyWorkstation()
        Try
            Dim press3 As Machine = Program.OnUi(Function() thisForm.mMachine)
            Assert.True(Program.WaitFor(Function() press3.MachinePeriods.Item(0).RealtimeUpdateID > 0, 20))
            Dim morning As Period = Program.OnUi(Function() press3.MachinePeriods.Item(0))
            ' Both columns must open the same stoppage view, so the full check runs once for each.
            For Each column As String In New String() {"Stoppages", "Stoppage Minutes"}
                Dim details As frmDisplayStops = OpenDetails(press3, column, 0)
                Assert.NotNull(details)
                Program.OnUi(Sub()
                                 Assert.Equal("Stoppage Details", details.Text)
                                 Dim rows As DataTable = details.dgStoppages.DataSource
                                 ' The number of detail rows, as text, must equal the grid's
                                 ' Stoppages cell for the first period.
                                 Assert.Equal(Cell(press3, 0, "Stoppages"), CStr(rows.Rows.Count))
                                 Dim changeovers As Decimal = 0, others As Decimal = 0
                                 For Each row As DataRow In rows.Rows
                                     Dim started As Date = row("Start Of Stoppage")
                                     Assert.InRange(started, morning.ShiftStart, morning.ShiftEnd.AddSeconds(-1))
                                     Dim minutes As Decimal = row("Stoppage Minutes")
                                     ' Minutes are recomputed as end minus start, rounded to two
                                     ' decimals: a stoppage from 10:00:00 to 10:07:30 must show
                                     ' 7.5.
                                     Assert.Equal(CDec(Math.Round(CDate(row("End Of Stoppage")).Subtract(started).TotalMinutes, 2)), minutes)
                                     ' A category starting with "CC " counts as a changeover;
                                     ' every other category counts toward the other stoppages.
                                     If CStr(row("Category")).StartsWith("CC ") Then changeovers += minutes Else others += minutes
                                 Next
                                 Dim totals As DataTable = details.dgTotals.DataSource
                                 Dim names As New List(Of String)
                                 For Each row As DataRow In totals.Rows
                                     names.Add(CStr(row("TOTAL")))
                                 Next
                                 ' The totals rows come in a fixed order; rows 1 to 3 are checked
                                 ' below against the detail rows, while the "Scada Down" row is
                                 ' not.
                                 Assert.Equal(New String() {"Scada Down", "Stoppages", "Configuration Changes", "ALL"}, names.ToArray())
                                 Assert.Equal(others, CDec(totals.Rows(1)("Stoppage Minutes")))
                                 Assert.Equal(changeovers, CDec(totals.Rows(2)("Stoppage Minutes")))
                                 Assert.Equal(changeovers + others, CDec(totals.Rows(3)("Stoppage Minutes")))
                                 ' The ALL row's count must equal the number of detail rows.
                                 Assert.Equal(rows.Rows.Count, CInt(totals.Rows(3)("Count")))
                                 ' The grid's minutes for the period must equal the sum of
                                 ' changeovers and other stoppages.
                                 Assert.Equal(CDec(Cell(press3, 0, "Stoppage Minutes")), changeovers + others)
                             End Sub)
            Next
        Finally
            ' The second form is disposed on the UI thread even when an assertion fails.
            Program.OnUi(Sub() thisForm.Dispose())
        End Try
    End Sub
End Class
