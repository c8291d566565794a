''' <summary>
''' Picks the product or shift the PC sends to a machine's panel. The caller sets mMachine and
''' the title: "Change Product" lists the machine's products, "Change Sift" its shifts.
''' </summary>
Public Class frmStatus

    Public mMachine As Machine

    ' Switch positions of the entries of cboStatus, in the same order.
    Private mPositions As New List(Of Integer)

    Private ReadOnly Property IsProduct() As Boolean
        Get
            Return Me.Text = "Change Product"
        End Get
    End Property

    ''' <summary>
    ''' Lists the entries as "position - name", like the machine's boxes, with the current SCADA
    ''' value selected.
    ''' </summary>
    Private Sub frmStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim current As Integer
        If IsProduct Then
            lblSelect.Text = "Product"
            current = mMachine.SCADAProduct
            For Each thisProduct As Product In mMachine.MachineProducts
                cboStatus.Items.Add(thisProduct.SwitchPosition & " - " & thisProduct.ProductName)
                mPositions.Add(thisProduct.SwitchPosition)
            Next
        Else
            lblSelect.Text = "Shift"
            current = mMachine.SCADAShift
            For Each thisShift As Shift In mMachine.MachineShifts
                cboStatus.Items.Add(thisShift.SwitchPosition & " - " & thisShift.ShiftName)
                mPositions.Add(thisShift.SwitchPosition)
            Next
        End If
        cboStatus.SelectedIndex = mPositions.IndexOf(current)
    End Sub

    ''' <summary>
    ''' Hands the choice to the machine and sends it through SendPackage, as the counter edits do:
    ''' the packet carries SCADAProduct/SCADAShift with ProductSetByUser set, so the panel takes
    ''' them, and DoMachine skips one read of the panel's SCADA product so the value sent is not
    ''' overwritten.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If cboStatus.SelectedIndex >= 0 Then
            If IsProduct Then
                mMachine.SCADAProduct = CShort(mPositions(cboStatus.SelectedIndex))
            Else
                mMachine.SCADAShift = CShort(mPositions(cboStatus.SelectedIndex))
            End If
            mMachine.ProductSetByUser = True
            mMachine.thisScadaForm.SendPackage(mMachine)
        End If
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
