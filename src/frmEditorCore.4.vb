' Event handlers for the core editor form, all branching on the mode string myStr: removing list
' items from the chosen PLC or group, saving edited tables or named queries, filtering the grid
' and item lists when a combo changes, and mirroring list picks into the grid. butOut_Click
' removes items either with direct SQL inside its own transaction or by deleting rows in
' datEditor, then calls butUpdate_Click to push every pending dataset change through the adapters
' in arrAdapter. Both handlers share the conCoreEditor connection and begin their transactions on
' it one after another, so butOut_Click commits its own before calling butUpdate_Click. The combos
' drive myView's RowFilter and bindSource's DataMember, which decide what the grid and lists show.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms

Partial Public Class frmEditorCore
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes every item picked in lstIn from the PLC, group or category chosen in cmbData, after
    ''' one confirmation, or two in ProductAdd mode.
    ''' </summary>
    Private Sub butOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOut.Click
        Try
            If MessageBox.Show("Do you want to update the changes?", "Update Table?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.Yes Then
                Cursor = Cursors.Default
                Exit Sub
            End If

            ' The wait cursor is set only after the first prompt; each early exit puts the default
            ' cursor back.
            Cursor = Cursors.WaitCursor
            ' Mono's grid moves its current cell into the new-row line when the current row (the
            ' last one, as lstIn's pick makes it) is deleted below, and so adds a blank row to the
            ' save. Leaving no current cell stops that.
            gridData.CurrentCell = Nothing
            If myStr = "ProductAdd" Then
                If MsgBox("Standard Times will be lost. Are you sure you want to continue?", MsgBoxStyle.YesNo, "Standard Times will be deleted") <> MsgBoxResult.Yes Then
                    Cursor = Cursors.Default
                    Exit Sub
                End If
            End If

            Dim ShouldRefill As Boolean = False
            Dim SqlTran As SqlTransaction
            Dim SqlCommand As SqlCommand

            ' SQL deletes for all picked items share this transaction, so one failure rolls back
            ' every one of them.
            SqlTran = conCoreEditor.BeginTransaction()
            SqlCommand = conCoreEditor.CreateCommand()
            SqlCommand.Transaction = SqlTran

            Try
                ' Example in ShiftAdd mode with PLCID 3 and shifts 2 and 5 picked: two statements
                ' run, deleting ShiftID 2 and then ShiftID 5 for PLCID 3.
                For m As Integer = 0 To lstIn.SelectedItems.Count - 1
                    lstIn.SelectedItems(m).item(lstIn.ValueMember)
                    Select Case myStr
                        Case Is = "ProductAdd"
                            ' ProductAdd only marks rows deleted in datEditor; no SQL runs here,
                            ' and the deletion reaches the database through butUpdate_Click's
                            ' adapters.
                            If datEditor.ProductNamePLC.FindByPLCIDProductNameID(cmbData.SelectedValue, lstIn.SelectedItems(m).item(lstIn.ValueMember)) Is Nothing = False Then

                                datEditor.ProductNamePLC.FindByPLCIDProductNameID(cmbData.SelectedValue, lstIn.SelectedItems(m).item(lstIn.ValueMember)).Delete()
                            End If

                            ' Finds the group of the machine chosen in cmbData; only the first
                            ' matching row is used, and with no match the index fails, the catch
                            ' below rolls back, and all pending dataset changes are rejected.
                            Dim tmpDrows() As DataRow = datEditor.GroupMachine.Select("MachineID = '" & cmbData.SelectedItem("MachineName") & "'")
                            If datEditor.GroupItem.FindByGroupnameItemNumber(CStr(tmpdrows(0)("GroupName")), lstIn.SelectedItems(m).item("ProductName")) Is Nothing = False Then
                                datEditor.GroupItem.FindByGroupnameItemNumber(CStr(tmpdrows(0)("GroupName")), lstIn.SelectedItems(m).item("ProductName")).Delete()
                            End If
                            ' An empty command text keeps ExecuteNonQuery from running for this
                            ' item.
                            SqlCommand.CommandText = ""
                            ShouldRefill = False

                        Case Is = "ShiftAdd"
                            ' CInt on both values lets only whole numbers into the statement text.
                            SqlCommand.CommandText = ("delete from ShiftPLC where PLCID = " & CInt(cmbData.SelectedValue) & " and ShiftID = " & CInt(lstIn.SelectedItems(m).item(lstIn.ValueMember)))
                            ShouldRefill = True
                        Case Is = "ShiftNameAdd"
                            SqlCommand.CommandText = "delete from ShiftNamePLC where PLCID = " & CInt(cmbData.SelectedValue) & " and ShiftNameID = " & CInt(lstIn.SelectedItems(m).item(lstIn.ValueMember))
                            ShouldRefill = True
                        ' Like ProductAdd, StoppageAdd deletes only in the dataset and leaves the
                        ' command text empty, as CreateCommand gave it.
                        Case Is = "StoppageAdd"
                            If datEditor.DelayCode.FindByGroupNameACode(CStr(cmbData.SelectedValue), lstIn.SelectedItems(m).item("ACODE")) Is Nothing = False Then
                                datEditor.DelayCode.FindByGroupNameACode(CStr(cmbData.SelectedValue), lstIn.SelectedItems(m).item("ACODE")).Delete()
                            End If
                            ShouldRefill = False
                    End Select
                    If SqlCommand.CommandText <> "" Then
                        SqlCommand.ExecuteNonQuery()
                    End If
                Next

                ' A SqlTransaction's Connection is Nothing once it has completed, so this guard
                ' avoids committing twice.
                If SqlTran.Connection IsNot Nothing Then SqlTran.Commit()
                ' Pushes the dataset deletions from ProductAdd and StoppageAdd to the database;
                ' butUpdate_Click reports and handles its own failures and throws nothing back
                ' here.
                butUpdate_Click(sender, e)

            Catch ex As Exception
                If SqlTran IsNot Nothing AndAlso SqlTran.Connection IsNot Nothing Then SqlTran.Rollback()

                ' Undoes dataset rows already marked deleted so the grid matches the rolled-back
                ' database.
                If datEditor IsNot Nothing AndAlso datEditor.HasChanges Then datEditor.RejectChanges()

                startMsgBox(ex.Message, ex.Source.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' The combo index is kept across the optional refill and put back, so the user stays
            ' on the same entry; position is then cleared to 0.
            position = cmbData.SelectedIndex

            ' Only the SQL modes refill, because their deletes bypass the dataset, which would
            ' otherwise still show the removed rows.
            If ShouldRefill Then FillData(myStr)

            cmbData.SelectedIndex = position
            position = 0
            Cursor = Cursors.Default

        Catch ex As Exception
            startMsgBox(ex.Message, ex.Source.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Narrows the grid's view to the entry chosen in cmbData and rebuilds the outer list in the
    ''' current sort.
    ''' </summary>
    Private Sub cmbData_SelectedIndexChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbData.SelectedIndexChanged
        Try
            ' Both tests are always evaluated, since And does not short-circuit; neither can
            ' throw.
            If myView IsNot Nothing And cmbData.SelectedValue IsNot Nothing Then
                ' Values that are not Integer leave the filter unchanged.
                If TypeOf cmbData.SelectedValue Is Integer Then
                    Select Case myStr
                        Case Is = "StoppageAdd"
                            ' Stoppage mode filters by category; every other mode filters by
                            ' PLCID.
                            myView.RowFilter = "StoppageCategoryID = " & CInt(cmbData.SelectedValue)
                        Case Else
                            myView.RowFilter = "PLCID = " & CInt(cmbData.SelectedValue)
                    End Select
                    ' If cmbSorter has no selection, this throws and the catch shows the message.
                    fillListOut(cmbSorter.SelectedItem.ToString)
                End If
            End If
        Catch ex As Exception
            startMsgBox(ex.Message, ex.Source.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds both lists in the newly chosen order.
    ''' </summary>
    Private Sub cmbSorter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSorter.SelectedIndexChanged
        Try
            fillListIn(cmbSorter.SelectedItem.ToString)
            fillListOut(cmbSorter.SelectedItem.ToString)
        Catch ex As Exception
            startMsgBox(ex.Message, ex.Source.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Highlights the grid rows matching the items picked in lstIn, choosing the compared column by
    ''' mode and, for products, by the table bound to the grid.
    ''' </summary>
    Private Sub lstIn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstIn.SelectedIndexChanged
        Try
            ' Only numeric selected values start a match; other modes, such as ShiftAdd, just
            ' clear the grid selection.
            If lstIn.SelectedValue IsNot Nothing AndAlso Not IsDBNull(lstIn.SelectedValue) AndAlso IsNumeric(lstIn.SelectedValue) AndAlso gridData IsNot Nothing Then
                gridData.ClearSelection()

                Select Case myStr
                    Case Is = "ProductAdd"
                        Select Case bindSource.DataMember
                            Case Is = "StandardItem1"
                                lstInIndexChangeManager("ItemNumber")
                            Case Else
                                lstInIndexChangeManager("ProductNameId")
                        End Select
                    Case Is = "StoppageAdd"
                        lstInIndexChangeManager("GroupDelayID")
                    Case Is = "ShiftNameAdd"
                        lstInIndexChangeManager("ShiftNameID")
                End Select
            End If
        Catch ex As Exception
            startMsgBox(ex.Message, MsgBoxStyle.Information, "Selected Index Issues")
        End Try
    End Sub

    ''' <summary>
    ''' Selects every grid row whose thisstr cell equals the matching field of any item picked in
    ''' lstIn; the members after row are resolved at run time.
    ''' </summary>
    Private Sub lstInIndexChangeManager(ByVal thisstr As String)
        ' A table that lacks the column leaves the selection untouched.
        If gridData.Columns(thisstr) Is Nothing Then Exit Sub
        For Each row As DataGridViewRow In gridData.Rows
            If row.IsNewRow Then Continue For

            For m As Integer = 0 To lstIn.SelectedItems.Count - 1
                ' Empty cells never match; new-row lines are skipped above.
                If row.Cells(thisstr).value IsNot Nothing Then
                    Select Case myStr
                        Case Is = "ProductAdd"
                            Select Case bindSource.DataMember
                                Case Is = "StandardItem1"
                                    ' StandardItem1 keys rows by ItemNumber, which is compared
                                    ' with the item's product name rather than its id.
                                    If row.Cells(thisstr).value = lstIn.SelectedItems(m).row.productname Then
                                        row.Selected = True
                                    End If
                                Case Else
                                    If row.Cells(thisstr).Value = lstIn.SelectedItems(m).row.productnameid Then
                                        row.Selected = True
                                    End If
                            End Select
                        Case Is = "StoppageAdd"
                            If row.Cells(thisstr).value = lstIn.SelectedItems(m).row.groupdelayid Then
                                row.Selected = True
                            End If
                        Case Is = "ShiftNameAdd"
                            If row.Cells(thisstr).value = lstIn.SelectedItems(m).row.shiftnameid Then
                                row.Selected = True
                            End If
                    End Select
                End If

            Next
        Next
        ' Only a single match moves the binding position, and with it the current record; with two
        ' matches, say ids 5 and 7, both rows are highlighted and the position stays.
        If gridData.SelectedRows.Count > 0 AndAlso gridData.SelectedRows.Count = 1 Then
            bindSource.Position = gridData.SelectedRows(0).Index
        End If
    End Sub

    ''' <summary>
    ''' Saves either the text in queryBox as a named query, or every pending change in datEditor
    ''' inside one transaction.
    ''' </summary>
    Private Sub butUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butUpdate.Click
        Dim sqlTran As SqlTransaction = Nothing

        Try
            Dim myQueryName As String
            Dim mystring As String
            Dim myCount As Integer
            Dim myTable As String
            Select Case myStr
                Case Is = "Query"
                    ' InputBox returns an empty string on Cancel, so cancelling saves nothing.
                    myQueryName = InputBox("Save query as..", "Save Query", cmbTableSelect.Text)
                    If myQueryName <> "" Then
                        myTable = "core_" & ScadaConnect.sDatabase & ".dbo.queryLibrary"

                        ' One batch updates the query if the name exists and inserts it otherwise,
                        ' with default values for the remaining columns and an empty string for
                        ' the last.
                        mystring = "If Exists(Select QueryName from " & myTable & " where Queryname = @QueryName) Begin "
                        mystring = mystring & " update " & myTable & " set SqlQuery = @SqlQuery where QueryName = @QueryName" & " End"
                        mystring = mystring & " else Begin Insert into " & myTable & " values (@QueryName,@SqlQuery,default,default,default,'') End"

                        myCommand.CommandText = mystring
                        myCommand.Parameters.Clear()
                        myCommand.Parameters.AddWithValue("@QueryName", myQueryName)
                        myCommand.Parameters.AddWithValue("@SqlQuery", queryBox.Text)
                        myCount = myCommand.ExecuteNonQuery
                        myCommand.Parameters.Clear()

                        ' Only when exactly one row changed is success reported and the query list
                        ' reloaded.
                        If myCount = 1 Then
                            startMsgBox("Save successful", "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            FillData(myStr)
                        End If
                    End If
                Case Else
                    If datEditor.HasChanges Then
                        ' Pushes any open grid edit and the current row edit into the dataset
                        ' before the adapters read it.
                        Me.Validate()
                        bindSource.EndEdit()

                        sqlTran = conCoreEditor.BeginTransaction()

                        ' arrAdapter pairs each adapter in column 0 with the data it updates in
                        ' column 1; updates run in array order, and empty slots are skipped.
                        For I As Integer = 0 To arrAdapter.GetLength(0) - 1
                            If arrAdapter(I, 0) Is Nothing Then Continue For

                            ' Commands on a connection with an open transaction must carry it, so
                            ' all three SqlDataAdapter commands are enlisted; other adapter types
                            ' enlist themselves through createTransact.
                            If TypeOf arrAdapter(I, 0) Is SqlDataAdapter Then
                                arrAdapter(I, 0).deletecommand.transaction = sqlTran
                                arrAdapter(I, 0).updatecommand.transaction = sqlTran
                                arrAdapter(I, 0).insertcommand.transaction = sqlTran
                            Else
                                arrAdapter(I, 0).createTransact(sqlTran)
                            End If

                            ' A concurrency failure is rethrown so the whole save rolls back.
                            Try
                                arrAdapter(I, 0).Update(arrAdapter(I, 1))
                            Catch ex As DBConcurrencyException
                                'nothing to accept in case that were causing the db concurrency
                                Throw
                            End Try
                        Next

                        If sqlTran.Connection IsNot Nothing Then sqlTran.Commit()
                        ' Rows are accepted only after the commit, so a failed save leaves them
                        ' marked as changed.
                        datEditor.AcceptChanges()

                        ' Mono's combo drops its selection when AcceptChanges resets its list, where Windows'
                        ' keeps the item at the binding's position; without it the lists refill for PLCID 0.
                        If cmbSorter.Visible Then cmbData.SelectedIndex = BindingContext(cmbData.DataSource).Position
                        ' Rebuilds both lists so they show the saved data.
                        If cmbSorter.Visible Then cmbSorter_SelectedIndexChanged(sender, e)
                        startMsgBox("Update successful", "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        startMsgBox("Nothing to Update", "UnSuccessful", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
            End Select

        Catch ex As Exception
            ' Rolls back only a transaction still open; the Connection test skips one already
            ' completed.
            If sqlTran IsNot Nothing AndAlso sqlTran.Connection IsNot Nothing Then sqlTran.Rollback()

            startMsgBox(ex.Message, ex.Source.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)

            If datEditor IsNot Nothing AndAlso datEditor.HasChanges Then
                Try
                    ' If rejecting changes throws, the tables are reloaded instead.
                    datEditor.RejectChanges()
                Catch
                    FillData(myStr)
                End Try
            End If

            ' colExecute is emptied after every failed save.
            colExecute.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the chosen saved query into queryBox or binds the grid to the chosen table, then
    ''' applies that table's edit limits.
    ''' </summary>
    Private Sub cmbTableSelect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTableSelect.SelectedIndexChanged
        Try
            ' Full editing is restored first, so limits set for the previous table do not carry
            ' over.
            gridData.AllowUserToDeleteRows = True
            gridData.AllowUserToAddRows = True
            gridData.ReadOnly = False

            Select Case myStr
                Case Is = "Query"
                    Dim mystring As String = "Select SQLQuery, IsStoredProcedure from Core_" & ScadaConnect.sDatabase & _
                                            ".dbo.QueryLibrary where QueryName = @QueryName"
                    mycommand2 = New SqlCommand(mystring, conCoreEditor)
                    mycommand2.Parameters.AddWithValue("@QueryName", cmbTableSelect.Text)
                    myreader2 = mycommand2.ExecuteReader
                    Using myreader2
                        ' With no saved query of that name, queryBox keeps its previous text.
                        If myreader2.HasRows Then
                            myreader2.Read()
                            queryBox.Text = myreader2.Item("SQLQuery")
                        End If
                        myreader2.Close()
                    End Using

                Case Else
                    Dim queryString As String = cmbTableSelect.SelectedItem.ToString
                    ' Mono's grid moves its current cell to the old list position when the list
                    ' changes and fails there on a shorter table, so the position starts at the top.
                    bindSource.Position = 0
                    bindSource.DataMember = cmbTableSelect.SelectedItem.ToString

                    ' Limits are applied only while the combo is visible and enabled.
                    If cmbTableSelect.Visible And cmbTableSelect.Enabled Then
                        ' Example: a table named Line_Overview matches "*OVERVIEW*" after UCase
                        ' and is shown read-only.
                        If UCase(cmbTableSelect.SelectedItem.ToString) Like "*OVERVIEW*" Or UCase(cmbTableSelect.SelectedItem.ToString) Like "*INTERFACEADMIN_PLC*" Then
                            gridData.ReadOnly = True
                        End If
                        ' Product tables allow editing but not adding or deleting rows;
                        ' StandardItem1 hides two new-row columns when they exist.
                        Select Case UCase(cmbTableSelect.SelectedItem.ToString)
                            Case Is = "PRODUCTNAME"
                                gridData.AllowUserToAddRows = False
                                gridData.AllowUserToDeleteRows = False
                            Case Is = "PRODUCTNAMEPLC"
                                gridData.AllowUserToAddRows = False
                                gridData.AllowUserToDeleteRows = False
                            Case Is = "STANDARDITEM1"
                                If gridData.Columns("NewRowSwitchPosition") IsNot Nothing Then
                                    gridData.Columns("NewRowSwitchPosition").Visible = False
                                    gridData.Columns("NewRowProductCode").Visible = False
                                End If
                        End Select
                    End If
            End Select

        Catch ex As Exception
            ' Closes the form's myReader if it was left open, before the message is shown.
            If myReader IsNot Nothing AndAlso myReader.IsClosed = False Then
                myReader.Close()
            End If
            startMsgBox(ex.Message, ex.Source.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
