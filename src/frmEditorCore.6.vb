Partial Public Class frmEditorCore
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the pair in the next free row and advances the counter; registering the same pair
    ''' twice uses two rows.
    ''' </summary>
    Private Sub colAdd(ByRef adp As datMainCoreTableAdapters.adpInterfaceAdmin_PLC, ByRef dat As DataTable)
        arrAdapter(arrcounter, 0) = adp
        arrAdapter(arrcounter, 1) = dat
        arrcounter = arrcounter + 1
    End Sub
    Private Sub colAdd(ByRef adp As datMainCoreTableAdapters.adpProductName, ByRef dat As DataTable)
        arrAdapter(arrcounter, 0) = adp
        arrAdapter(arrcounter, 1) = dat
        arrcounter = arrcounter + 1
    End Sub
    Private Sub colAdd(ByRef adp As datMainCoreTableAdapters.adpProductNamePLC, ByRef dat As DataTable)
        arrAdapter(arrcounter, 0) = adp
        arrAdapter(arrcounter, 1) = dat
        arrcounter = arrcounter + 1
    End Sub
    Private Sub colAdd(ByRef adp As datMainCoreTableAdapters.adpShift, ByRef dat As DataTable)
        arrAdapter(arrcounter, 0) = adp
        arrAdapter(arrcounter, 1) = dat
        arrcounter = arrcounter + 1
    End Sub
    Private Sub colAdd(ByRef adp As datMainCoreTableAdapters.adpShiftName, ByRef dat As DataTable)
        arrAdapter(arrcounter, 0) = adp
        arrAdapter(arrcounter, 1) = dat
        arrcounter = arrcounter + 1
    End Sub
    Private Sub colAdd(ByRef adp As datMainCoreTableAdapters.adpShiftNamePLC, ByRef dat As DataTable)
        arrAdapter(arrcounter, 0) = adp
        arrAdapter(arrcounter, 1) = dat
        arrcounter = arrcounter + 1
    End Sub
    Private Sub colAdd(ByRef adp As datMainCoreTableAdapters.adpShiftPLC, ByRef dat As DataTable)
        arrAdapter(arrcounter, 0) = adp
        arrAdapter(arrcounter, 1) = dat
        arrcounter = arrcounter + 1
    End Sub
    Private Sub colAdd(ByRef adp As datMainCoreTableAdapters.adpQueryLibrary, ByRef dat As DataTable)
        arrAdapter(arrcounter, 0) = adp
        arrAdapter(arrcounter, 1) = dat
        arrcounter = arrcounter + 1
    End Sub


    ''' <summary>
    ''' Add and Remove use the same ToString text, so items are matched by string equality; removing
    ''' an absent item does nothing. Other myStr values leave the list unchanged.
    ''' </summary>
    Private Sub chkTableAll_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTableAll.CheckedChanged
        Try
            If chkTableAll.Checked = True Then
                Select Case myStr
                    Case "ProductAdd"
                        cmbTableSelect.Items.Add(datEditor.ItemSpecification.ToString)
                        cmbTableSelect.Items.Add(datEditor.GroupItem.ToString)
                        cmbTableSelect.Items.Add(datEditor.GroupMachine.ToString)

                    Case "StoppageAdd"
                        cmbTableSelect.Items.Add(datEditor.GroupMachine.ToString)
                End Select
            Else
                Select Case myStr
                    Case "ProductAdd"
                        cmbTableSelect.Items.Remove(datEditor.ItemSpecification.ToString)
                        cmbTableSelect.Items.Remove(datEditor.GroupItem.ToString)
                        cmbTableSelect.Items.Remove(datEditor.GroupMachine.ToString)

                    Case "StoppageAdd"
                        cmbTableSelect.Items.Remove(datEditor.GroupMachine.ToString)
                End Select
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mono's DataGridView makes no columns when only the binding's DataMember or DataSource
    ''' changes or a table column is added, so the grid is bound again.
    ''' </summary>
    Private Sub bindSource_DataMemberChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bindSource.DataMemberChanged, bindSource.DataSourceChanged, bindSource.ListChanged
        ' Of the list changes only a new table column the grid lacks counts (not a relation).
        Dim listChange = TryCast(e, System.ComponentModel.ListChangedEventArgs)
        If listChange IsNot Nothing AndAlso _
            (listChange.ListChangedType <> System.ComponentModel.ListChangedType.PropertyDescriptorAdded _
             OrElse gridData.Columns.Contains(listChange.PropertyDescriptor.Name) _
             OrElse GetType(IList).IsAssignableFrom(listChange.PropertyDescriptor.PropertyType)) Then Exit Sub
        If gridData.DataSource Is bindSource Then gridData.DataSource = Nothing : gridData.DataSource = bindSource
    End Sub

    ''' <summary>True on Mono's WinForms, whose grid the handlers below mend (frmErrors reads it too).</summary>
    Friend Shared ReadOnly onMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
    ''' <summary>The new-row line the current cell rests on while Mono may not start a row there.</summary>
    Private heldRow As DataGridViewRow

    ''' <summary>
    ''' Mono's grid starts a row (AddNew) as soon as its current cell enters the new-row line, and then
    ''' takes the line away from under the cell: entered from the last row, or on the move that leaves a
    ''' cell of the started row (Tab, Enter), that cancels rows, commits empty ones or fails (index out of
    ''' range), and a refill that lands the cell there leaves an empty row behind. So on Mono the line
    ''' holds the current cell while the list allows no new row, and the row starts on the first key,
    ''' as Windows' grid does (gridData_StartRow).
    ''' </summary>
    Private Sub gridData_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles gridData.CellEnter
        If Not onMono Then Exit Sub
        Dim row As DataGridViewRow = gridData.Rows(e.RowIndex)
        If e.RowIndex = gridData.NewRowIndex OrElse row Is heldRow Then
            heldRow = row
            allowNewRows(False)
            ' Entering from another row moved the binding position to the last row, and the cell with it.
            If gridData.CurrentCellAddress.Y <> e.RowIndex Then gridData.CurrentCell = row.Cells(e.ColumnIndex)
        ElseIf heldRow IsNot Nothing Then
            heldRow = Nothing
            allowNewRows(True)
        End If
    End Sub

    ''' <summary>The first key in the held new-row line starts the row, as Windows' grid does.</summary>
    Private Sub gridData_StartRow(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles gridData.CellBeginEdit
        If heldRow Is Nothing OrElse gridData.Rows(e.RowIndex) IsNot heldRow Then Exit Sub
        heldRow = Nothing
        allowNewRows(True)
        bindSource.CurrencyManager.AddNew()
        gridData_UserAddedRow(gridData, New DataGridViewRowEventArgs(gridData.CurrentRow))
        gridData.BeginEdit(True)
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Switches the list's AllowNew without the reset it raises; a reset while the line was held has
    ''' left the grid without it, so it is put back.
    ''' </summary>
    Private Sub allowNewRows(ByVal allow As Boolean)
        Dim view As DataView = TryCast(bindSource.List, DataView)
        If view Is Nothing Then Exit Sub
        bindSource.RaiseListChangedEvents = False
        view.AllowNew = allow
        bindSource.RaiseListChangedEvents = True
        If allow AndAlso gridData.AllowUserToAddRows AndAlso gridData.Rows.Count = bindSource.Count Then
            gridData.AllowUserToAddRows = False : gridData.AllowUserToAddRows = True
        End If
    End Sub

    ''' <summary>The row the current cell last left, for gridData_RowEnter (Mono).</summary>
    Private rowLeft As Integer = -1
    ''' <summary>Set while keepIn puts the current cell back, so that the row it leaves is not validated.</summary>
    Private puttingBack As Boolean

    ''' <summary>
    ''' Mono's grid raises neither RowValidating nor RowValidated, so on Mono the row left is validated
    ''' when the current cell has entered another row or the grid is validated on losing the focus, as
    ''' Windows does on leaving it (a row being added is committed first). Mono's grid shows a row twice
    ''' when it hears the commit of a row it added, so the binding is kept quiet while the position move
    ''' commits it; and a commit that fails there would throw out of Mono's grid, so the constraints wait
    ''' until the move is over (a row that does not meet them is put back by validateRow).
    ''' </summary>
    Private Sub gridData_RowLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles gridData.RowLeave
        If Not onMono Then Exit Sub
        rowLeft = e.RowIndex
        bindSource.RaiseListChangedEvents = Not rowBeingAdded()
        If Not bindSource.RaiseListChangedEvents Then datEditor.EnforceConstraints = False
    End Sub

    Private Sub gridData_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles gridData.RowEnter
        If Not onMono Then Exit Sub
        bindSource.RaiseListChangedEvents = True
        Try
            datEditor.EnforceConstraints = True
        Catch ex As ConstraintException
        End Try
        ' After the move: a save from RowValidated that resets the grid would break Mono's move under way.
        If rowLeft >= 0 AndAlso rowLeft <> e.RowIndex AndAlso Not puttingBack Then BeginInvoke(New Func(Of Integer, Boolean)(AddressOf validateRow), rowLeft)
        rowLeft = -1
    End Sub

    ''' <summary>
    ''' Windows' grid, on losing the focus, validates and keeps the focus (the click that took it is
    ''' not acted on) if the cell's value or the row cannot be taken or RowValidating cancels; on Mono
    ''' the grid's Validating does so (Mono's grid leaves a cell whose value it cannot take in edit).
    ''' </summary>
    Private Sub gridData_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gridData.Validating
        If onMono Then e.Cancel = gridData.IsCurrentCellInEditMode OrElse Not validateRow(gridData.CurrentCellAddress.Y)
    End Sub

    Private Function validateRow(ByVal row As Integer) As Boolean
        If row < 0 OrElse row >= bindSource.Count Then Return True
        If Not datEditor.EnforceConstraints Then
            ' The row left was committed unchecked (gridData_RowLeave): it is added again, unsaved, as
            ' Windows' grid keeps it, and taken as any row being added.
            Dim values() As Object = CType(bindSource(row), DataRowView).Row.ItemArray
            CType(bindSource(row), DataRowView).Row.RejectChanges()
            datEditor.EnforceConstraints = True
            allowNewRows(True)
            bindSource.CurrencyManager.AddNew()
            CType(bindSource.Current, DataRowView).Row.ItemArray = values
            row = bindSource.Position
        End If
        If rowBeingAdded() AndAlso bindSource.Position = row Then
            Try
                bindSource.RaiseListChangedEvents = False : bindSource.EndEdit()
            Catch ex As Exception
                startMsgBox(ex.Message, MsgBoxStyle.Exclamation, "Invalid Data")
                Return keepIn(row)
            Finally
                bindSource.RaiseListChangedEvents = True
            End Try
        End If
        Dim validating As New DataGridViewCellCancelEventArgs(gridData.CurrentCellAddress.X, row)
        gridData_RowValidating(gridData, validating)
        If validating.Cancel Then Return keepIn(row)
        gridData_RowValidated(gridData, New DataGridViewCellEventArgs(gridData.CurrentCellAddress.X, row))
        Return True
    End Function

    ''' <summary>
    ''' Windows' grid keeps the current cell in a row it cannot commit or whose RowValidating cancels;
    ''' Mono's has moved on by then, so the cell is put back.
    ''' </summary>
    Private Function keepIn(ByVal row As Integer) As Boolean
        If gridData.CurrentCellAddress.Y <> row Then
            puttingBack = True
            gridData.CurrentCell = gridData.Rows(row).Cells(gridData.CurrentCellAddress.X)
            puttingBack = False
        End If
        Return False
    End Function

    Private Function rowBeingAdded() As Boolean
        Dim current As DataRowView = TryCast(bindSource.Current, DataRowView)
        Return current IsNot Nothing AndAlso current.IsNew
    End Function

    ''' <summary>
    ''' Mono's grid shows nothing when it cannot take a cell's value (text in a number column), where
    ''' Windows' grid shows its error dialog, and then commits the row being added, which it shows
    ''' twice on hearing it; so on Mono (only, as a handler replaces Windows' dialog) the message is
    ''' shown and that commit kept quiet and unchecked, for validateRow to take up as on leaving the row.
    ''' </summary>
    Private Sub gridData_MonoDataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        startMsgBox(e.Exception.Message, MsgBoxStyle.Exclamation, "Invalid Data")
        If Not rowBeingAdded() Then Exit Sub
        bindSource.RaiseListChangedEvents = False : datEditor.EnforceConstraints = False
        BeginInvoke(New Action(Sub() bindSource.RaiseListChangedEvents = True))
    End Sub

    ''' <summary>
    ''' Mono gives the keyboard of the editor, an MDI container, to its MdiClient when the editor is made
    ''' the active window again (a message window closed) and no MDI child is open; Windows gives it back
    ''' to the control that had it (the grid's cell), so on Mono that control takes it back.
    ''' </summary>
    Private Sub mdiClient_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        If ActiveMdiChild IsNot Nothing Then Exit Sub
        Dim inner As Control = ActiveControl
        Do While TypeOf inner Is ContainerControl AndAlso CType(inner, ContainerControl).ActiveControl IsNot Nothing
            inner = CType(inner, ContainerControl).ActiveControl
        Loop
        If inner IsNot Nothing Then inner.Focus()
    End Sub

    ''' <summary>
    ''' Windows' grid takes back a row being added on Escape outside an edit; Mono's leaves it, so on
    ''' Mono the key takes it back here, also when Mono has committed it on a value error (unchecked,
    ''' gridData_MonoDataError) and the row has not been left.
    ''' </summary>
    Private Sub gridData_EscapeKey(ByVal sender As Object, ByVal e As KeyEventArgs) Handles gridData.KeyDown
        If Not onMono OrElse e.KeyCode <> Keys.Escape Then Exit Sub
        If rowBeingAdded() Then
            bindSource.CancelEdit()
        ElseIf Not datEditor.EnforceConstraints AndAlso bindSource.Current IsNot Nothing Then
            CType(bindSource.Current, DataRowView).Row.RejectChanges()
            datEditor.EnforceConstraints = True
        End If
    End Sub

    ''' <summary>
    ''' Mono's grid, on Escape in a cell's edit, takes the editing control away with the keyboard in it,
    ''' so that no control has it; Windows' grid keeps it, so on Mono the grid takes it back.
    ''' </summary>
    Private Sub gridData_ControlRemoved(ByVal sender As Object, ByVal e As ControlEventArgs) Handles gridData.ControlRemoved
        If onMono AndAlso e.Control.Focused Then gridData.Focus()
    End Sub

    <Runtime.InteropServices.DllImport("libX11")> Private Shared Function XSelectInput(ByVal display As IntPtr, ByVal window As IntPtr, ByVal mask As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' On Mono's X11 the X server gives a key to the window under the pointer: keys typed ahead after
    ''' a click on a cell (while the window is busy, e.g. with a poll's reply) go to the X windows of
    ''' the cell's editing control, which Mono's grid destroys when a Tab ends the edit, and Mono drops
    ''' the keys still queued for them (Windows queues keys for the focus). So on Mono those windows
    ''' take no keys (Mono's masks for them less KeyPress and KeyRelease): the keys reach the grid's
    ''' window, and Mono hands them to the control with the focus in their order.
    ''' </summary>
    Private Sub gridData_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles gridData.EditingControlShowing
        If Not onMono Then Exit Sub
        Dim forms As Reflection.Assembly = GetType(Control).Assembly
        Dim display As IntPtr = forms.GetType("System.Windows.Forms.XplatUIX11").GetField("DisplayHandle", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        If display = IntPtr.Zero Then Exit Sub
        Dim hwnd As Object = forms.GetType("System.Windows.Forms.Hwnd").GetMethod("ObjectFromHandle").Invoke(Nothing, New Object() {e.Control.Handle})
        XSelectInput(display, hwnd.ClientWindow, New IntPtr(&H2A80FC))
        XSelectInput(display, hwnd.WholeWindow, New IntPtr(&H6A80FC))
    End Sub

    ''' <summary>
    ''' Mono's grid deletes the selected rows on the Delete key without raising UserDeletingRow or
    ''' UserDeletedRow, so on Mono the key is taken here and goes the way Windows' grid takes it; the
    ''' selection is cleared so that Mono's own handling that follows finds nothing to delete.
    ''' </summary>
    Private Sub gridData_DeleteKey(ByVal sender As Object, ByVal e As KeyEventArgs) Handles gridData.KeyDown
        If Not onMono OrElse e.KeyCode <> Keys.Delete OrElse Not gridData.AllowUserToDeleteRows Then Exit Sub
        Dim selected() As DataGridViewRow = gridData.SelectedRows.Cast(Of DataGridViewRow)().ToArray()
        If selected.Length = 0 Then Exit Sub
        For Each row As DataGridViewRow In selected
            If row.IsNewRow Then Continue For
            Dim deleting As New DataGridViewRowCancelEventArgs(row)
            gridData_UserDeletingRow(gridData, deleting)
            If deleting.Cancel Then Continue For
            bindSource.RemoveAt(row.Index)
            gridData_UserDeletedRow(gridData, New DataGridViewRowEventArgs(row))
        Next
        gridData.ClearSelection()
        e.Handled = True
    End Sub
End Class
