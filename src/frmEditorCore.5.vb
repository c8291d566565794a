Imports System.Windows.Forms
Imports System.Data.SqlClient
Partial Public Class frmEditorCore
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hiding the clockworks panel and setting bindSource back as the grid's DataSource makes the
    ''' grid show the editor table again, whatever it was bound to while the panel was open.
    ''' </summary>
    Private Sub butCloseClock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCloseClock.Click
        Try
            panClockworks.Visible = False
            gridData.DataSource = bindSource
        Catch ex As Exception
            startMsgBox(ex.Message, ex.Source.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Runs before a cell enters edit mode. Whether the edit is allowed depends on which table
    ''' bindSource.DataMember names. Setting e.Cancel keeps the cell read-only, and the message
    ''' tells the user where that value should be edited instead.
    ''' </summary>
    Private Sub gridData_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles gridData.CellBeginEdit
        If bindSource Is Nothing Then Exit Sub
        Try
            ' colReverse(False) runs at the start of every edit attempt, before any of the table
            ' rules below.
            colReverse(False)
            Select Case bindSource.DataMember
                Case "ProductName"
                    ' In ProductName, the SwitchPosition value before the edit is saved in
                    ' switchPos so gridData_CellValidating can put it back if the new value
                    ' clashes. A DBNull cell leaves switchPos holding whatever it held before.
                    If UCase(gridData.Columns(e.ColumnIndex).Name) = UCase("SwitchPosition") Then
                        If Not IsDBNull(gridData.CurrentCell.Value) Then switchPos = gridData.CurrentCell.Value
                        Exit Sub
                    ElseIf UCase(gridData.Columns(e.ColumnIndex).Name) = UCase("ProductName") Then
                        ' The ProductName column itself cannot be edited here. Other ProductName
                        ' columns fall through without e.Cancel, so they stay editable.
                        e.Cancel = True : startMsgBox("Please edit in standardItem table") : Exit Sub
                    End If
                Case "ProductNamePLC"
                    ' In ProductNamePLC only the StandardTime column may be edited. Every other
                    ' column is cancelled by the next line.
                    If UCase(gridData.Columns(e.ColumnIndex).Name) = UCase("StandardTime") Then Exit Sub
                    e.Cancel = True : startMsgBox("Please edit from list provided at the bottom") : Exit Sub
                Case "StandardItem1"
                    ' For StandardItem1 nothing sets e.Cancel, so ItemNumber and every other
                    ' column stay editable. The early exit for ItemNumber only skips the rest of
                    ' the handler.
                    If UCase(gridData.Columns(e.ColumnIndex).Name) = UCase("ItemNumber") Then Exit Sub
            End Select
        Catch ex As Exception
            startMsgBox(ex.Message, ex.Source.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub gridData_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridData.CellEndEdit
        Try
            Select Case bindSource.DataMember
                Case "ProductName"
                    If UCase(gridData.Columns(e.ColumnIndex).Name) = UCase("ProductName") Then
                    End If
                Case "StandardItem1"
                    If UCase(gridData.Columns(e.ColumnIndex).Name) = UCase("ItemNumber") Then
                    End If
            End Select
            ' Clearing the row's error text after any edit removes marks left by the validating
            ' handlers, such as "Switchposition already exists" or "Invalid values specified".
            gridData.Rows(e.RowIndex).ErrorText = String.Empty
        Catch ex As Exception
            startMsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in deleting row")
            ' The rollback covers every pending change in datEditor, not just the cell that was
            ' edited.
            datEditor.RejectChanges()
        End Try
    End Sub

    ''' <summary>
    ''' Checks, for the ProductName table, that a switch position is unique on each PLC. dv holds
    ''' every current ProductOverview row of the edited product, one per PLC. For each of those
    ''' PLCIDs, dv2 looks for another product on the same PLC with the typed position. Example:
    ''' product 7 sits on PLCs 2 and 5 and the user types 3. If product 9 on PLC 5 already has
    ''' SwitchPosition 3, dv2.Count is 1 and the edit is rejected.
    ''' </summary>
    Private Sub gridData_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles gridData.CellValidating
        Dim dv As DataView, i As Integer
        Dim dv2 As DataView
        Try
            If bindSource Is Nothing Then Exit Sub
            If bindSource.DataMember = "ProductName" Then
                If UCase(gridData.Columns(e.ColumnIndex).Name) = UCase("SwitchPosition") Then
                    ' DataViewRowState.CurrentRows leaves rows marked Deleted out of both views,
                    ' so a position freed by a pending delete counts as available.
                    dv = New DataView(datEditor.ProductOverview, "ProductNameID = " & gridData.Item("ProductNameID", e.RowIndex).Value, "PLCID", DataViewRowState.CurrentRows)
                    If dv.Count > 0 Then
                        For i = 0 To dv.Count - 1
                            ' The "not ProductNameID" clause leaves out the row being edited, so
                            ' typing the product's own current position again passes.
                            dv2 = New DataView(datEditor.ProductOverview, "PLCID = " & dv(i).Item("PLCID") & " and Switchposition = " & e.FormattedValue & " and not ProductNameID = " & gridData.Item("ProductNameID", e.RowIndex).Value, "SwitchPosition", DataViewRowState.CurrentRows)
                            If dv2.Count > 0 Then
                                gridData.Rows(e.RowIndex).ErrorText = "Switchposition already exists"
                                ' The value saved in gridData_CellBeginEdit is written back, and
                                ' e.Cancel keeps focus in the cell. The first clash found ends the
                                ' check.
                                gridData.CurrentCell.Value = switchPos
                                e.Cancel = True
                                Exit Sub
                            End If
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            startMsgBox(ex.Message, ex.Source.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' For StandardItem1, this adds two helper columns the user fills in for a new row:
    ''' NewRowSwitchPosition and NewRowProductCode. gridData_RowValidated later copies them into
    ''' ProductName. Only NewRowSwitchPosition is tested, because both columns are always added
    ''' together. The columns are coloured aqua and moved to display positions 1 and 2 so they stand
    ''' out beside the first column.
    ''' </summary>
    Private Sub bindSource_AddingNew(ByVal sender As Object, ByVal e As System.ComponentModel.AddingNewEventArgs) Handles bindSource.AddingNew
        Try
            If bindSource Is Nothing Then Exit Sub
            If bindSource.DataMember <> "" Then
                Select Case bindSource.DataMember
                    Case "StandardItem1"
                        If datEditor.Tables("StandardItem1").Columns("NewRowSwitchPosition") Is Nothing Then
                            datEditor.Tables("StandardItem1").Columns.Add("NewRowSwitchPosition", Type.GetType("System.Int32"), "")
                            datEditor.Tables("StandardItem1").Columns.Add("NewRowProductCode", Type.GetType("System.String"), "")
                            gridData.Columns("NewRowSwitchPosition").DefaultCellStyle.BackColor = Color.Aqua
                            gridData.Columns("NewRowProductCode").DefaultCellStyle.BackColor = Color.Aqua
                            gridData.Columns("NewRowSwitchPosition").DisplayIndex = 1
                            gridData.Columns("NewRowProductCode").DisplayIndex = 2
                        Else
                            ' The columns already exist in the table from an earlier add. They are
                            ' made visible again and given the same colour and position as on
                            ' first creation.
                            gridData.Columns("NewRowSwitchPosition").Visible = True
                            gridData.Columns("NewRowProductCode").Visible = True
                            gridData.Columns("NewRowSwitchPosition").DefaultCellStyle.BackColor = Color.Aqua
                            gridData.Columns("NewRowProductCode").DefaultCellStyle.BackColor = Color.Aqua
                            gridData.Columns("NewRowSwitchPosition").DisplayIndex = 1
                            gridData.Columns("NewRowProductCode").DisplayIndex = 2
                        End If
                        ' Resizes the columns so the newly shown helper columns get widths that
                        ' fit their content.
                        gridData.AutoResizeColumns()
                End Select
            End If
        Catch ex As Exception
            startMsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in bindsource_addnew")
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Escape on a pending new StandardItem1 row abandons it. The flag is reset and
    ''' RejectChanges undoes every pending change in datEditor, including values typed into the
    ''' helper columns.
    ''' </summary>
    Private Sub gridData_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridData.KeyDown
        Select Case bindSource.DataMember
            Case "StandardItem1"
                If rowadded And e.KeyCode = Keys.Escape Then
                    rowadded = False
                    datEditor.RejectChanges()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Once a new StandardItem1 row has passed gridData_RowValidating, every row that GetChanges
    ''' returns for that table produces two new rows. One goes into ItemSpecification, with
    ''' ItemNumber and Definition = True. The other goes into ProductName, with ProductName =
    ''' ItemNumber and ProductCode and SwitchPosition taken from the helper columns. The result is
    ''' then saved through butUpdate_Click.
    ''' </summary>
    Private Sub gridData_RowValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridData.RowValidated
        Dim dat As DataTable
        Dim objISR As MibeZo.datMainCore.ItemSpecificationRow
        Dim objRow As DataRow
        Dim objPNR As MibeZo.datMainCore.ProductNameRow
        Try
            If rowadded Then
                colReverse(False)
                Select Case bindSource.DataMember
                    Case "StandardItem1"
                        ' If the helper columns were never created, bindSource_AddingNew has not
                        ' run for this table, so there are no helper values to copy.
                        If datEditor.Tables("StandardItem1").Columns("NewRowSwitchPosition") Is Nothing Then Exit Sub
                        dat = datEditor.Tables("StandardItem1").GetChanges
                        ' GetChanges returns Nothing when the table has no added, modified or
                        ' deleted rows.
                        If dat Is Nothing Then Exit Sub
                        Try
                            If dat.Rows.Count > 0 Then
                                For Each dr As DataRow In dat.Rows
                                    objISR = datEditor.ItemSpecification.NewItemSpecificationRow
                                    objRow = datEditor.ItemSpecification.NewRow
                                    objISR.ItemNumber = CStr(dr("ItemNumber"))
                                    objISR.Definition = True
                                    datEditor.ItemSpecification.AddItemSpecificationRow(objISR)
                                    objPNR = datEditor.ProductName.NewProductNameRow
                                    objPNR.ProductName = dr("ItemNumber")
                                    objPNR.ProductCode = dr("NewRowProductCode")
                                    objPNR.SwitchPosition = dr("NewRowSwitchPosition")
                                    datEditor.ProductName.AddProductNameRow(objPNR)
                                Next
                                gridData.Rows(e.RowIndex).ErrorText = String.Empty
                                ' rowadded is cleared only after the copy, so a later validation
                                ' of the same row does not build the ItemSpecification and
                                ' ProductName rows a second time.
                                rowadded = False
                                If datEditor.HasChanges Then
                                    ' The pending StandardItem1, ItemSpecification and ProductName
                                    ' changes are saved through the update button's handler, using
                                    ' this event's sender and arguments.
                                    butUpdate_Click(sender, e)
                                End If
                            End If
                        Catch ex As Exception
                            ' If any row fails to copy or save, all pending dataset changes are
                            ' rolled back, the new StandardItem1 row included.
                            datEditor.RejectChanges()
                            startMsgBox(ex.Message, MsgBoxStyle.Exclamation, "Invalid Data")
                        End Try
                End Select
            End If
        Catch ex As Exception
            startMsgBox(ex.Message, MsgBoxStyle.Exclamation, "Invalid Data")
            datEditor.RejectChanges()
        End Try
    End Sub

    ''' <summary>
    ''' Acts only on the row that gridData_UserAddedRow recorded while rowadded is set. Both helper
    ''' columns must hold a value, or e.Cancel keeps the user in the row. This is why
    ''' gridData_RowValidated only ever copies complete rows. Example: a product code of "A1" with
    ''' an empty switch position is refused.
    ''' </summary>
    Private Sub gridData_RowValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles gridData.RowValidating
        Dim objGridRow As DataGridViewRow
        Try
            If rowadded And e.RowIndex = newRowIndex Then
                colReverse(False)
                Select Case bindSource.DataMember
                    Case "StandardItem1"
                        Try
                            objGridRow = gridData.Rows(e.RowIndex)
                            ' OrElse skips the string comparison when the product code is DBNull.
                            ' The outer Or always evaluates both sides.
                            If (IsDBNull(objGridRow.Cells("NewRowProductCode").Value) OrElse objGridRow.Cells("NewRowProductCode").Value = "") Or IsDBNull(objGridRow.Cells("NewRowSwitchPosition").Value) Then
                                startMsgBox("Please insert a value into Newrow... Fields")
                                gridData.Rows(e.RowIndex).ErrorText = "Invalid values specified"
                                e.Cancel = True
                            End If
                        Catch ex As Exception
                            ' An exception while reading the cells also keeps the user in the row
                            ' instead of letting an unchecked row through.
                            e.Cancel = True
                            startMsgBox(ex.Message, MsgBoxStyle.Exclamation, "Invalid Data")
                        End Try
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub gridData_UserAddedRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles gridData.UserAddedRow
        If bindSource Is Nothing Then Exit Sub
        If bindSource.DataMember <> "" Then
            Select Case bindSource.DataMember
                Case "StandardItem1"
                    ' newRowIndex and rowadded are the shared state that gridData_RowValidating,
                    ' gridData_RowValidated and gridData_KeyDown read to recognise the pending new
                    ' StandardItem1 row.
                    newRowIndex = e.Row.Index
                    rowadded = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Runs after the grid has removed a row. colReverse is called here with True, unlike the False
    ''' used by the edit handlers. For StandardItem1 the deletion is saved at once.
    ''' </summary>
    Private Sub gridData_UserDeletedRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles gridData.UserDeletedRow
        If bindSource Is Nothing Then Exit Sub
        If bindSource.DataMember <> "" Then
            Try
                colReverse(True)
                Select Case bindSource.DataMember
                    Case "StandardItem1"
                        butUpdate_Click(sender, e)
                End Select
            Catch ex As Exception
                startMsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error in deleting row")
                ' On failure the deleted row is restored in the dataset and colExecute is emptied.
                datEditor.RejectChanges()
                colExecute.Clear()
            End Try
        End If
        ' rowremoved is reset on every exit that passes the bindSource check, closing the cycle
        ' that gridData_UserDeletingRow opens.
        rowremoved = False
    End Sub

    ''' <summary>
    ''' Decides whether a StandardItem1 row may leave the grid. The query looks for any Job row
    ''' linked through itemspecification to this item number. ExecuteScalar returns Nothing when
    ''' there is none, so the item is unused. rowremoved is then set and the normal grid deletion
    ''' goes ahead, and gridData_UserDeletedRow saves it.
    ''' </summary>
    Private Sub gridData_UserDeletingRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles gridData.UserDeletingRow
        Dim cmdDetails As SqlCommand
        Dim myCmd3 As String, myRes3 As Object
        Dim dat As DataTable
        Dim objPNR As MibeZo.datMainCore.ProductNameRow
        Try
            If bindSource Is Nothing Then Exit Sub
            If bindSource.DataMember = "" Then Exit Sub
            Select Case bindSource.DataMember
                Case "StandardItem1"
                    myCmd3 = "select top 1 * FROM " & conCoreEditor.Database & ".dbo.itemspecification " & _
                            " inner join Job on Job.ItemspecID = itemspecification.ItemspecID " & _
                    "where Itemnumber = @ItemNumber"
                    cmdDetails = New SqlCommand(myCmd3, conCoreEditor)
                    cmdDetails.Parameters.AddWithValue("@ItemNumber", CStr(e.Row.Cells("Itemnumber").Value & ""))
                    myRes3 = cmdDetails.ExecuteScalar
                    If myRes3 Is Nothing Then
                        rowremoved = True
                        Exit Sub
                    End If
                    ' For an item that is already in use, the grid row itself is always kept
                    ' (e.Cancel). If the user agrees, only the matching ProductName rows can be
                    ' removed, and only when the row's Discontinued cell is True.
                    If MsgBox("Products already been used in Core, deletion there not allowed. Do you want to continue deleting the Product from Interface tables", MsgBoxStyle.YesNo, "Product Deletion") = MsgBoxResult.Yes Then
                        dat = datEditor.ProductName.GetChanges(DataRowState.Deleted)
                        If e.Row.Cells("Discontinued").Value = True Then
                            e.Cancel = True
                            For Each objPNR In datEditor.ProductName.Rows()
                                ' Delete marks each ProductName row whose ProductName equals the
                                ' item number. butUpdate_Click then sends those deletions to the
                                ' database.
                                If objPNR.ProductName = e.Row.Cells("Itemnumber").Value Then objPNR.Delete()
                            Next
                            butUpdate_Click(sender, e)
                        Else
                            e.Cancel = True
                            startMsgBox("Product is not discontinued in Core, thus deletion not allowed", MsgBoxStyle.Information, "Delete not allowed")
                        End If
                    Else
                        e.Cancel = True
                    End If
            End Select
        Catch ex As Exception
            startMsgBox(ex.Message, MsgBoxStyle.Exclamation, "Deleting error")
            ' Any error, including a failed lookup query, cancels the deletion so the grid row
            ' stays.
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' The button's action depends on the current mode in myStr. In "Query" mode, trimmed text that
    ''' starts with SELECT (any case) is read into a new DataTable, which becomes bindSource's data.
    ''' Any other text runs as a non-query on a new command. In every other mode, butAdd.Tag becomes
    ''' the mode and FillData loads it.
    ''' </summary>
    Private Sub butAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAdd.Click
        Dim myStr2 As String
        Try
            Select Case myStr
                Case "Query"
                    myStr2 = Trim(queryBox.Text)
                    If UCase(myStr2.Substring(0, 6)) = "SELECT" Then
                        myData = New DataTable("Reader")
                        myCommand.CommandText = myStr2
                        myReader = myCommand.ExecuteReader
                        Try
                            myData.Load(myReader)
                        Finally
                            ' Closing the reader in Finally means the connection is free for the
                            ' next command even when Load throws.
                            myReader.Close()
                        End Try
                        bindSource.DataSource = myData
                    Else
                        ' The new command replaces myCommand, so later SELECTs from this button
                        ' run on this command object against conCoreEditor.
                        myCommand = New SqlCommand(queryBox.Text, conCoreEditor)
                        myCommand.ExecuteNonQuery()
                    End If
                Case Else
                    myStr = CStr(butAdd.Tag)
                    FillData(butAdd.Tag)
            End Select
        Catch ex As Exception
            startMsgBox(ex.Message, ex.Source.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub queryBox_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles queryBox.DragDrop
        ' Appends the dropped text to the end of the query. Combined with treeSec_MouseDown,
        ' dragging a tree node inserts the node's table or column name.
        queryBox.Text &= e.Data.GetData("Text")
    End Sub

    Private Sub queryBox_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles queryBox.DragEnter
        ' Copy is offered only when the drag carries text. For any other data the effect stays at
        ' None and no drop follows.
        If e.Data.GetDataPresent("Text") Then e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' In "Query" mode this deletes the queryLibrary entry named in cmbTableSelect. The mode is
    ''' first switched to butAdd2.Tag, so FillData(myStr) reloads the view for that tag.
    ''' </summary>
    Private Sub butAdd2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAdd2.Click
        Dim myCMD As String, myRes As Integer
        Try
            Select Case myStr
                Case "Query"
                    myStr = CStr(butAdd2.Tag)
                    myCMD = "Delete from " & _
                    "core_" & ScadaConnect.sDatabase & ".dbo.queryLibrary " & _
                    "where QueryName = @QueryName"
                    myCommand.CommandText = myCMD
                    ' myCommand is shared with other handlers, so its old parameters are cleared
                    ' before @QueryName is added.
                    myCommand.Parameters.Clear()
                    myCommand.Parameters.AddWithValue("@QueryName", cmbTableSelect.Text)
                    myRes = myCommand.ExecuteNonQuery()
                    ' The success message and the reload happen only when exactly one row was
                    ' deleted. Zero or several deleted rows produce neither.
                    If myRes = 1 Then
                        startMsgBox("Delete successful", "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        FillData(myStr)
                    End If
                Case Else
                    myStr = CStr(butAdd2.Tag)
                    FillData(butAdd2.Tag)
            End Select
        Catch ex As Exception
            startMsgBox(ex.Message, ex.Source.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub treeSec_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles treeSec.MouseDown
        ' Every mouse button selects the node under the pointer. Clicking an empty area gives
        ' Nothing, which clears the selection and starts no drag.
        treeSec.SelectedNode = treeSec.GetNodeAt(e.X, e.Y)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If treeSec.SelectedNode IsNot Nothing Then
                ' The node's Name, which is the table or column name used as its key in
                ' buildTreeSec, is what gets dropped into queryBox.
                treeSec.DoDragDrop(treeSec.SelectedNode.Name, DragDropEffects.Copy)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills treeSec with two top-level nodes, "Core" and "Interface". Each has a child node per
    ''' base table and a grandchild per column. All nodes are keyed by name, so Nodes(name) can find
    ''' them again. Table names are read into colTotal and the reader is closed before the per-table
    ''' column queries run. A SqlConnection cannot run a second command while a reader is still open
    ''' on it.
    ''' </summary>
    Private Sub buildTreeSec()
        Dim colTotal As Collection, myStrTop As String, mystrBot As String
        Dim i As Integer
        Try
            colTotal = New Collection
            myStrTop = "use core_" & ScadaConnect.sDatabase & " " & _
            "select * from INFORMATION_SCHEMA.Tables " & _
            "where TAble_Type = 'Base Table' and Table_name != 'dtproperties'"
            mystrBot = "select * from INFORMATION_SCHEMA.columns where Table_Name = "
            treeSec.Nodes.Clear()
            mycommand2 = New SqlCommand(myStrTop, conCoreEditor)
            treeSec.Nodes.Add("Core", "Core Tables")
            ' colTotal is a VB Collection and is one-based, hence the loops from 1 to Count.
            Using myreader2
                myreader2 = mycommand2.ExecuteReader
                If myreader2.HasRows Then
                    Do While myreader2.Read
                        colTotal.Add(myreader2.Item("Table_Name"))
                    Loop
                    myreader2.Close()
                End If
            End Using
            Using myreader2
                For i = 1 To colTotal.Count
                    treeSec.Nodes("Core").Nodes.Add(colTotal(i).ToString, colTotal(i).ToString)
                    ' The table name goes in as the @TableName parameter, added to the end of the
                    ' column query. Parameters are cleared first so only one value is bound.
                    mycommand2.CommandText = mystrBot & "@TableName"
                    mycommand2.Parameters.Clear()
                    mycommand2.Parameters.AddWithValue("@TableName", colTotal(i).ToString)
                    myreader2 = mycommand2.ExecuteReader
                    If myreader2.HasRows Then
                        Do While myreader2.Read
                            treeSec.Nodes("Core").Nodes(colTotal(i).ToString).Nodes.Add(myreader2.Item("Column_Name").ToString, myreader2.Item("Column_Name").ToString)
                        Loop
                    End If
                    myreader2.Close()
                Next
            End Using
            ' The second section is built the same way. Each of its statements starts with its own
            ' "use", so both queries run against that database.
            myStrTop = "use Core_" & ScadaConnect.sDatabase & " " & _
            "select * from INFORMATION_SCHEMA.Tables " & _
            "where TAble_Type = 'Base Table' and Table_name != 'dtproperties'"
            mystrBot = "use Core_" & ScadaConnect.sDatabase & " " & _
            "select * from INFORMATION_SCHEMA.columns where Table_Name = "
            mycommand2.CommandText = myStrTop
            mycommand2.Parameters.Clear()
            colTotal.Clear()
            treeSec.Nodes.Add("Interface", "Interface Tables")
            Using myreader2
                myreader2 = mycommand2.ExecuteReader
                If myreader2.HasRows Then
                    Do While myreader2.Read
                        colTotal.Add(myreader2.Item("Table_Name"))
                    Loop
                    myreader2.Close()
                End If
            End Using
            Using myreader2
                For i = 1 To colTotal.Count
                    treeSec.Nodes("Interface").Nodes.Add(colTotal(i).ToString, colTotal(i).ToString)
                    mycommand2.CommandText = mystrBot & "@TableName"
                    mycommand2.Parameters.Clear()
                    mycommand2.Parameters.AddWithValue("@TableName", colTotal(i).ToString)
                    myreader2 = mycommand2.ExecuteReader
                    If myreader2.HasRows Then
                        Do While myreader2.Read
                            treeSec.Nodes("Interface").Nodes(colTotal(i).ToString).Nodes.Add(myreader2.Item("Column_Name").ToString, myreader2.Item("Column_Name").ToString)
                        Loop
                    End If
                    myreader2.Close()
                Next
            End Using
        Catch ex As Exception
            startMsgBox(ex.Message, ex.Source.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' After an error the reader is closed if still open, so later commands on
            ' conCoreEditor are not blocked.
            If myreader2 IsNot Nothing AndAlso Not myreader2.IsClosed Then myreader2.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Each colAdd overload stores one adapter and its table in the next row of arrAdapter, with
    ''' column 0 for the adapter and column 1 for the table, then advances arrcounter. The overloads
    ''' differ only in the adapter type they accept. Rows are filled in call order, and the caller
    ''' must keep arrcounter below the array's first bound.
    ''' </summary>
    Private Sub colAdd(ByRef adp As SqlClient.SqlDataAdapter, ByRef dat As DataTable)
        arrAdapter(arrcounter, 0) = adp
        arrAdapter(arrcounter, 1) = dat
        arrcounter += 1
    End Sub
    Private Sub colAdd(ByRef adp As datMainCoreTableAdapters.adpDelayCode, ByRef dat As DataTable)
        arrAdapter(arrcounter, 0) = adp
        arrAdapter(arrcounter, 1) = dat
        arrcounter += 1
    End Sub
    Private Sub colAdd(ByRef adp As datMainCoreTableAdapters.adpCategory, ByRef dat As DataTable)
        arrAdapter(arrcounter, 0) = adp
        arrAdapter(arrcounter, 1) = dat
        arrcounter += 1
    End Sub
    Private Sub colAdd(ByRef adp As datMainCoreTableAdapters.adpSubCategory, ByRef dat As DataTable)
        arrAdapter(arrcounter, 0) = adp
        arrAdapter(arrcounter, 1) = dat
        arrcounter += 1
    End Sub
    Private Sub colAdd(ByRef adp As datMainCoreTableAdapters.adpGroupItem, ByRef dat As DataTable)
        arrAdapter(arrcounter, 0) = adp
        arrAdapter(arrcounter, 1) = dat
        arrcounter += 1
    End Sub
    Private Sub colAdd(ByRef adp As datMainCoreTableAdapters.adpGroupMachine, ByRef dat As DataTable)
        arrAdapter(arrcounter, 0) = adp
        arrAdapter(arrcounter, 1) = dat
        arrcounter += 1
    End Sub

    Private Sub colAdd(ByRef adp As datMainCoreTableAdapters.adpItemSpecification, ByRef dat As DataTable)
        arrAdapter(arrcounter, 0) = adp
        arrAdapter(arrcounter, 1) = dat
        arrcounter += 1
    End Sub
    Private Sub colAdd(ByRef adp As datMainCoreTableAdapters.adpErrors, ByRef dat As DataTable)
        arrAdapter(arrcounter, 0) = adp
        arrAdapter(arrcounter, 1) = dat
        arrcounter += 1
    End Sub
    Private Sub colAdd(ByRef adp As datMainCoreTableAdapters.adpInterfaceAdmin, ByRef dat As DataTable)
        arrAdapter(arrcounter, 0) = adp
        arrAdapter(arrcounter, 1) = dat
        arrcounter += 1
    End Sub


End Class
