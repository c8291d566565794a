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
End Class
