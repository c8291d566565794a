' Lets the user move items between two list boxes so that they become assigned to the PLC or delay
' group chosen in cmbData, for whichever mode myStr names (ProductAdd, ShiftAdd, ShiftNameAdd or
' StoppageAdd). fillListOut queries the database for items not yet assigned and binds them to
' lstOut. fillListIn binds the assigned items to lstIn through a filtered DataView over datEditor
' tables. butIn_Click commits the lstOut selection, either as SQL inserts inside a transaction or
' as new datEditor rows, and then calls butUpdate_Click. All of these read the shared myStr,
' myData, myView and cmbData state, so cmbData must hold a valid selection before any of them
' runs. colReverse flips the row order of the shared arrAdapter grid and keeps isReversed in step
' with it.
Partial Public Class frmEditorCore
    Inherits System.Windows.Forms.Form

#Region " declarations "

#End Region


#Region " methods "

    ''' <summary>
    ''' Flips the row order of arrAdapter only when the request differs from isReversed, so repeated
    ''' calls with the same flag leave it unchanged. Both branches do the same mirror; only the flag
    ''' they set differs.
    ''' </summary>
    Private Sub colReverse(ByVal doreverse As Boolean)
        ' Scratch copy with six rows, indexed 0 to 5, and three columns. The loops below use its
        ' row count, so arrAdapter is expected to fit this shape.
        Dim arrHlp(5, 2) As Object
        Dim i As Integer
        Dim j As Integer

        If doreverse And Not isReversed Then

            Array.Copy(arrAdapter, arrHlp, arrAdapter.Length)

            ' Cleared before refilling, so only columns 0 and 1 of each row are written back.
            Array.Clear(arrAdapter, 0, arrAdapter.Length)
            For i = 0 To arrHlp.GetLength(0) - 1

                ' Mirrors the rows: with 6 rows, row i goes to row 5 - i, so 0 swaps with 5, 1
                ' with 4 and 2 with 3.
                arrAdapter((arrHlp.GetLength(0) - (i + 1)), 0) = arrHlp(i, 0)
                arrAdapter((arrHlp.GetLength(0) - (i + 1)), 1) = arrHlp(i, 1)

            Next

            ' Recording the state here is what lets a second call with True do nothing.
            isReversed = True

        ElseIf Not doreverse And isReversed Then

            Array.Copy(arrAdapter, arrHlp, arrAdapter.Length)

            Array.Clear(arrAdapter, 0, arrAdapter.Length)
            For j = 0 To arrHlp.GetLength(0) - 1

                arrAdapter((arrHlp.GetLength(0) - (j + 1)), 0) = arrHlp(j, 0)
                arrAdapter((arrHlp.GetLength(0) - (j + 1)), 1) = arrHlp(j, 1)

            Next

            isReversed = False

        End If
    End Sub

    ''' <summary>
    ''' Fills lstOut with the items not yet linked to the current selection in cmbData, ordered by
    ''' the column named in sorter. sorter is placed straight into the ORDER BY clause and also
    ''' picks the display format, so it must be a real column name of the queried table.
    ''' </summary>
    Private Sub fillListOut(ByVal sorter As String)
        Dim myString As String

        Try
            Select Case myStr
                Case "ProductAdd"
                    myString = "Select * "
                    ' Excludes products already linked to the selected PLC by ProductCode, and
                    ' also any product whose Switchposition is already used by a linked product.
                    myString &= " from ProductName SP where SP.ProductCode not in "
                    myString &= "(Select  S.ProductCode from ProductName S  "
                    myString &= "inner join productNameplc PID on PID.ProductNameID = S.ProductNameID "
                    myString &= "where S.ProductNameID  in (Select PID.ProductNameID WHERE PID.PLCID = " & CInt(cmbData.SelectedValue) & "))  and Switchposition not in (Select  S.Switchposition from ProductName S inner join productNameplc PID on PID.ProductNameID = S.ProductNameID  where S.ProductNameID  in (Select PID.ProductNameID WHERE PID.PLCID = " & CInt(cmbData.SelectedValue) & ")) "
                    myString &= "order by SP.[" & sorter & "] asc "

                    myData = getDataTable(myAdapter, myString, conCoreEditor, False, False, "")

                    ' The Info column starts with the ProductNameID-first format. The Select Case
                    ' below swaps in a format that puts the sort column first, and an unmatched
                    ' sorter keeps this default.
                    myData.Columns.Add("Info", GetType(System.String), "ProductNameID + ' , ' + ProductName + ' , ' + ProductCode + ' , ' + SwitchPosition")

                    Select Case sorter
                        Case "ProductNameID"
                            myData.Columns("Info").Expression = "ProductNameID + ' , ' + ProductName + ' , ' + ProductCode + ' , ' + SwitchPosition"
                        Case "ProductName"
                            myData.Columns("Info").Expression = "ProductName + ' , ' + ProductCode + ' , ' + ProductNameID + ' , ' + SwitchPosition"
                        Case "ProductCode"
                            myData.Columns("Info").Expression = "ProductCode + ' , ' + ProductName + ' , ' + ProductNameID + ' , ' + SwitchPosition"
                        Case "SwitchPosition"
                            myData.Columns("Info").Expression = "SwitchPosition + ' , ' + ProductName + ' , ' + ProductCode + ' , ' + ProductNameID"
                    End Select

                    lstOut.DataSource = myData
                    lstOut.ValueMember = "ProductNameID"
                    lstOut.DisplayMember = "Info"

                Case "ShiftAdd"
                    ' Info is built in SQL here, so no expression column is needed for shifts.
                    myString = "Select ShiftName  + ' , ' + cast(ShiftID as nvarchar)  as Info, ShiftID from Shift S "
                    myString &= "where S.ShiftID not in (Select ShiftID from ShiftPLC where PLCID = " & CInt(cmbData.SelectedValue) & ") order by S.[" & sorter & "] asc "

                    myData = getDataTable(myAdapter, myString, conCoreEditor, False, False, "")

                    lstOut.DataSource = myData
                    lstOut.ValueMember = "ShiftID"
                    lstOut.DisplayMember = "Info"

                Case "ShiftNameAdd"
                    myString = "Select ShiftName + ' , ' + cast(ShiftNameID as nvarchar) as Info, ShiftNameID from ShiftName S "
                    myString &= "where S.ShiftNameID not in (Select ShiftNameID from ShiftNamePLC where PLCID = " & CInt(cmbData.SelectedValue) & ") order by S.[" & sorter & "] asc "

                    myData = getDataTable(myAdapter, myString, conCoreEditor, False, False, "")

                    lstOut.DataSource = myData
                    lstOut.ValueMember = "ShiftNameID"
                    lstOut.DisplayMember = "Info"

                Case "StoppageAdd"
                    myString = "Select * from delaycode SS "
                    myString &= "where SS.ACODE not in "
                    myString &= "(Select  S.ACODE from DELAYCODE S where  "
                    ' Quotes inside the group name are doubled so the literal stays one SQL
                    ' string.
                    myString &= "S.GROUPNAME = '" & Replace(Convert.ToString(cmbData.SelectedItem("GroupName")), "'", "''") & "') "
                    myString &= "order by SS.[" & sorter & "] asc  "

                    myData = getDataTable(myAdapter, myString, conCoreEditor, False, False, "")

                    myData.Columns.Add("Info", GetType(System.String), "ACODE + ' , ' + Description + ' , ' + GroupdelayID + ' , ' + CategoryID + ' , ' + SubCategoryID")

                    ' Compared in upper case, so the sorter may arrive in any letter case for
                    ' delay codes.
                    Select Case UCase(sorter)
                        Case "ACODE"
                            myData.Columns("Info").Expression = "ACODE + ' , ' + Description + ' , ' + GroupdelayID + ' , ' + CategoryID + ' , ' + SubCategoryID"
                        Case "CATEGORYID"
                            myData.Columns("Info").Expression = "CategoryID + ' , ' + SubCategoryID + ' , ' + DESCRIPTION + ' , ' + ACODE + ' , ' + GroupdelayID"
                        Case "SUBCATEGORYID"
                            myData.Columns("Info").Expression = "SubCategoryID + ' , ' + ACODE + ' , ' + Description + ' , ' + GroupdelayID + ' , ' + CategoryID"
                        Case "DESCRIPTION"
                            myData.Columns("Info").Expression = "Description + ' , ' + ACODE + ' , ' + CategoryID + ' , ' + SubCategoryID + ' , ' + GroupdelayID"
                        Case "GROUPDELAYID"
                            myData.Columns("Info").Expression = "GroupdelayID + ' , ' + Description + ' , ' + ACODE + ' , ' + CategoryID + ' , ' + SubCategoryID"
                    End Select

                    lstOut.DataSource = myData
                    ' GroupDelayID is the value member, while butIn_Click rebuilds rows from
                    ' ACODE, Description and the other columns of the selected item.
                    lstOut.ValueMember = "GroupDelayID"
                    lstOut.DisplayMember = "Info"

            End Select

        Catch ex As Exception
            ' A failed query or binding is reported and the method returns, leaving lstOut with
            ' its previous binding.
            startMsgBox(ex.Message(), ex.Source.ToString(), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Exit Sub

        End Try


    End Sub
    ''' <summary>
    ''' Binds lstIn to the items already linked to the current cmbData selection, using typed
    ''' datEditor tables instead of ad hoc SQL. It has no error handling of its own, so failures
    ''' reach the caller.
    ''' </summary>
    Private Sub fillListIn(ByVal sorter As String)

        Select Case myStr
            Case "ProductAdd"
                ' Refilled on every call so that rows added or removed since the last load show up
                ' in lstIn.
                AdpProductOverview.Fill(datEditor.ProductOverview)

                Select Case sorter
                    Case "ProductNameID"
                        ' Setting Expression on the existing Info column changes only the display
                        ' text. The view created below does the actual ordering by sorter.
                        datEditor.ProductOverview.Columns("Info").Expression = "ProductNameID + ' , ' + ProductName + ' , ' + ProductCode + ' , ' + SwitchPosition"
                    Case "ProductName"
                        datEditor.ProductOverview.Columns("Info").Expression = "ProductName + ' , ' + ProductCode + ' , ' + ProductNameID + ' , ' + SwitchPosition"
                    Case "ProductCode"
                        datEditor.ProductOverview.Columns("Info").Expression = "ProductCode + ' , ' + ProductName + ' , ' + ProductNameID + ' , ' + SwitchPosition"
                    Case "SwitchPosition"
                        datEditor.ProductOverview.Columns("Info").Expression = "SwitchPosition + ' , ' + ProductName + ' , ' + ProductCode + ' , ' + ProductNameID"
                End Select

                ' The row filter keeps only the rows for the selected PLC, and CurrentRows means
                ' rows added but not yet saved in datEditor are listed too.
                myView = New DataView(datEditor.ProductOverview, "PLCID = " & CInt(cmbData.SelectedValue), sorter & " ASC", DataViewRowState.CurrentRows)
                lstIn.DataSource = myView
                lstIn.ValueMember = "ProductNameID"
                lstIn.DisplayMember = "Info"

            Case "ShiftAdd"
                AdpShiftsOverview.Fill(datEditor.ShiftsOverview)

                myView = New DataView(datEditor.ShiftsOverview, "PLCID = " & CInt(cmbData.SelectedValue), sorter & " ASC", DataViewRowState.CurrentRows)
                lstIn.DataSource = myView
                lstIn.ValueMember = "ShiftID"
                lstIn.DisplayMember = "Info"


            Case "ShiftNameAdd"
                AdpShiftNameOverview.Fill(datEditor.ShiftNameOverview)

                myView = New DataView(datEditor.ShiftNameOverview, "PLCID = " & CInt(cmbData.SelectedValue), sorter & " ASC", DataViewRowState.CurrentRows)
                lstIn.DataSource = myView
                lstIn.ValueMember = "ShiftNameID"
                lstIn.DisplayMember = "Info"


            ' The DelayCode table is not refilled here, so lstIn shows it as last loaded plus any
            ' pending rows added by butIn_Click.
            Case "StoppageAdd"

                Select Case UCase(sorter)
                    Case "ACODE"
                        datEditor.DelayCode.Columns("Info").Expression = "ACODE + ' , ' + Description + ' , ' + GroupdelayID + ' , ' + CategoryID + ' , ' + SubCategoryID"
                    Case "CATEGORYID"
                        datEditor.DelayCode.Columns("Info").Expression = "CategoryID + ' , ' + SubCategoryID + ' , ' + DESCRIPTION + ' , ' + ACODE + ' , ' + GroupdelayID"
                    Case "SUBCATEGORYID"
                        datEditor.DelayCode.Columns("Info").Expression = "SubCategoryID + ' , ' + ACODE + ' , ' + Description + ' , ' + GroupdelayID + ' , ' + CategoryID"
                    Case "DESCRIPTION"
                        datEditor.DelayCode.Columns("Info").Expression = "Description + ' , ' + ACODE + ' , ' + CategoryID + ' , ' + SubCategoryID + ' , ' + GroupdelayID"
                    Case "GROUPDELAYID"
                        datEditor.DelayCode.Columns("Info").Expression = "GroupdelayID + ' , ' + Description + ' , ' + ACODE + ' , ' + CategoryID + ' , ' + SubCategoryID"
                End Select

                ' Filters by group name, with quotes doubled in the same way as fillListOut so the
                ' filter literal stays intact.
                myView = New DataView(datEditor.DelayCode, "GroupName = '" & Replace(Convert.ToString(cmbData.SelectedItem("GroupName")), "'", "''") & "'", sorter & " ASC", DataViewRowState.CurrentRows)
                lstIn.DataSource = myView
                lstIn.ValueMember = "GroupDelayID"
                lstIn.DisplayMember = "INFO"


        End Select

    End Sub
    ''' <summary>
    ''' After confirmation, links each selected lstOut item to the current cmbData selection and
    ''' then calls butUpdate_Click. Shift modes write through SQL inside one transaction. Product
    ''' and stoppage modes add rows to datEditor and leave saving to that later step.
    ''' </summary>
    Private Sub butIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butIn.Click
        Dim reloadneed As Boolean
        Dim cmdAdapter As SqlClient.SqlCommand

        Dim stdTime As Integer
        Dim myTrans As SqlClient.SqlTransaction
        Dim myRows() As DataRow

        Dim i As Integer

        Try
            ' Any answer other than Yes leaves the data and the cursor untouched.
            If MessageBox.Show("Do you want to update the changes?", "Update Table?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) <> Windows.Forms.DialogResult.Yes Then

                Exit Sub

            Else
                Cursor = Cursors.WaitCursor

                reloadneed = False
                ' Shift inserts are enlisted in this transaction so a failure on any item undoes
                ' the earlier ones.
                myTrans = conCoreEditor.BeginTransaction()

                cmdAdapter = conCoreEditor.CreateCommand
                cmdAdapter.Transaction = myTrans

                Try

                    For i = 0 To lstOut.SelectedItems.Count - 1

                        lstOut.SelectedItems(i).item(lstOut.ValueMember)

                        Select Case myStr
                            Case "ProductAdd"

                                ' The InputBox answer is converted to Integer. A blank, cancelled
                                ' or non-numeric answer fails conversion and ends in the inner
                                ' Catch, which rolls back and rejects changes.
                                stdTime = InputBox("Please insert a Standard Time for this Product " & lstOut.SelectedItems(i).item("ProductName").ToString(), "Insert Standard Time", 0)

                                Dim myRow As datMainCore.ProductNamePLCRow = datEditor.ProductNamePLC.NewProductNamePLCRow()

                                myRow.PLCID = CInt(cmbData.SelectedValue)
                                myRow.ProductNameID = CType(lstOut.SelectedItems(i).item(lstOut.ValueMember), Integer)
                                myRow.StandardTime = stdTime
                                datEditor.ProductNamePLC.AddProductNamePLCRow(myRow)

                                Dim myItem As datMainCore.GroupItemRow = datEditor.GroupItem.NewGroupItemRow

                                ' The combo's MachineName is matched against
                                ' GroupMachine.MachineID, and only the first match is used. With
                                ' no match, myRows(0) throws and the whole batch is undone in the
                                ' Catch.
                                myRows = datEditor.GroupMachine.Select("MachineID = '" & cmbData.SelectedItem("MachineName") & "'")
                                myItem.Groupname = CStr(myRows(0)("GroupName"))
                                myItem.ItemNumber = lstOut.SelectedItems(i).item("ProductName")
                                datEditor.GroupItem.AddGroupItemRow(myItem)

                                reloadneed = False
                                ' An empty command text tells the check below to skip
                                ' ExecuteNonQuery for modes that only change datEditor.
                                cmdAdapter.CommandText = ""
                            Case "ShiftAdd"
                                ' Positional insert: the column order of ShiftPLC must be PLCID
                                ' and then ShiftID for this to work.
                                cmdAdapter.CommandText = "insert into ShiftPLC values (" & CInt(cmbData.SelectedValue) & "," & CType(lstOut.SelectedItems(i).item(lstOut.ValueMember), Integer) & ")"
                                reloadneed = True
                            Case "ShiftNameAdd"
                                cmdAdapter.CommandText = "insert into ShiftNamePLC values (" & CInt(cmbData.SelectedValue) & "," & CType(lstOut.SelectedItems(i).item(lstOut.ValueMember), Integer) & ")"
                                reloadneed = True
                            Case "StoppageAdd"
                                Dim myItem As datMainCore.DelayCodeRow = datEditor.DelayCode.NewDelayCodeRow
                                myItem.Description = lstOut.SelectedItems(i).item("Description")
                                myItem.ACode = lstOut.SelectedItems(i).item("ACODE")
                                myItem.CategoryID = lstOut.SelectedItems(i).item("CATEGORYID")
                                myItem.SubCategoryID = lstOut.SelectedItems(i).item("SUBCATEGORYID")
                                myItem.Planned = lstOut.SelectedItems(i).item("PLANNED")
                                myItem.Deactivated = lstOut.SelectedItems(i).item("DEACTIVATED")
                                ' GroupName takes the combo's value member, while fillListOut and
                                ' fillListIn filter on its GroupName column, so both must hold the
                                ' same text.
                                myItem.GroupName = cmbData.SelectedValue
                                datEditor.DelayCode.AddDelayCodeRow(myItem)

                                reloadneed = False
                                cmdAdapter.CommandText = ""
                        End Select
                        If cmdAdapter.CommandText <> "" Then
                            cmdAdapter.ExecuteNonQuery()
                        End If

                    Next
                    ' A transaction that has already been committed or rolled back has no
                    ' Connection, and this check avoids committing it twice.
                    If Not myTrans.Connection Is Nothing Then
                        myTrans.Commit()

                    End If
                    ' Runs inside the try, so if it throws after the commit, the Catch finds no
                    ' Connection and skips the rollback, but it still rejects datEditor changes.
                    Call butUpdate_Click(sender, e)

                Catch ex As Exception
                    If Not myTrans Is Nothing AndAlso Not myTrans.Connection Is Nothing Then
                        myTrans.Rollback()
                    End If
                    If Not datEditor Is Nothing AndAlso datEditor.HasChanges Then
                        ' RejectChanges discards every pending change in datEditor, including
                        ' edits made before this click.
                        datEditor.RejectChanges()
                    End If
                    startMsgBox(ex.Message(), ex.Source.ToString(), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

                ' The selected index is saved because FillData may rebind cmbData. Restoring it
                ' keeps the user on the same PLC or group.
                position = cmbData.SelectedIndex
                ' Only the shift modes set reloadneed, because their inserts went straight to the
                ' database and never passed through datEditor.
                If reloadneed Then
                    FillData(myStr)
                End If
                cmbData.SelectedIndex = position
                position = 0

                Cursor = Cursors.Default

            End If

        Catch ex As Exception
            ' Catches failures outside the inner block, such as BeginTransaction, and resets the
            ' cursor that the inner path would otherwise reset.
            startMsgBox(ex.Message(), ex.Source.ToString(), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Exit Sub

        End Try

    End Sub

#End Region

End Class
