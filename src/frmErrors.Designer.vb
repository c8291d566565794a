Partial Class frmErrors
    Inherits System.Windows.Forms.Form

    Friend WithEvents DTPStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents numUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents DataGridErrors As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents cmdDelError As System.Windows.Forms.Button
    Friend WithEvents DataGrid2 As System.Windows.Forms.DataGrid
    Friend WithEvents cmbView As System.Windows.Forms.Button
    Friend WithEvents rbutRecent As System.Windows.Forms.RadioButton
    Friend WithEvents rbutDate As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbutUntilDate As System.Windows.Forms.RadioButton
    Friend WithEvents cmdDeleteAll As System.Windows.Forms.Button
    Friend WithEvents cmdGoBack As System.Windows.Forms.Button
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents lblLoading As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdDelError = New System.Windows.Forms.Button
        Me.cmdDeleteAll = New System.Windows.Forms.Button
        Me.DataGrid2 = New System.Windows.Forms.DataGrid
        Me.cmbView = New System.Windows.Forms.Button
        Me.rbutRecent = New System.Windows.Forms.RadioButton
        Me.rbutDate = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.rbutUntilDate = New System.Windows.Forms.RadioButton
        Me.cmdGoBack = New System.Windows.Forms.Button
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.lblTime = New System.Windows.Forms.Label
        Me.lblLoading = New System.Windows.Forms.Label
        Me.DTPStart = New System.Windows.Forms.DateTimePicker
        Me.DTPEnd = New System.Windows.Forms.DateTimePicker
        Me.numUpDown = New System.Windows.Forms.NumericUpDown
        Me.DataGridErrors = New System.Windows.Forms.DataGridView
        Me.Panel1 = New System.Windows.Forms.Panel
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridErrors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdDelError
        '
        Me.cmdDelError.Location = New System.Drawing.Point(406, 10)
        Me.cmdDelError.Name = "cmdDelError"
        Me.cmdDelError.Size = New System.Drawing.Size(88, 24)
        Me.cmdDelError.TabIndex = 1
        Me.cmdDelError.Text = "Delete"
        Me.cmdDelError.Visible = False
        '
        'cmdDeleteAll
        '
        Me.cmdDeleteAll.Location = New System.Drawing.Point(295, 10)
        Me.cmdDeleteAll.Name = "cmdDeleteAll"
        Me.cmdDeleteAll.Size = New System.Drawing.Size(96, 24)
        Me.cmdDeleteAll.TabIndex = 2
        Me.cmdDeleteAll.Text = "Delete All"
        Me.cmdDeleteAll.Visible = False
        '
        'DataGrid2
        '
        Me.DataGrid2.DataMember = ""
        Me.DataGrid2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid2.Location = New System.Drawing.Point(8, 424)
        Me.DataGrid2.Name = "DataGrid2"
        Me.DataGrid2.Size = New System.Drawing.Size(24, 16)
        Me.DataGrid2.TabIndex = 5
        Me.DataGrid2.Visible = False
        '
        'cmbView
        '
        Me.cmbView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbView.Location = New System.Drawing.Point(11, 10)
        Me.cmbView.Name = "cmbView"
        Me.cmbView.Size = New System.Drawing.Size(88, 24)
        Me.cmbView.TabIndex = 13
        Me.cmbView.Text = "View"
        '
        'rbutRecent
        '
        Me.rbutRecent.Checked = True
        Me.rbutRecent.Location = New System.Drawing.Point(24, 0)
        Me.rbutRecent.Name = "rbutRecent"
        Me.rbutRecent.Size = New System.Drawing.Size(128, 24)
        Me.rbutRecent.TabIndex = 14
        Me.rbutRecent.TabStop = True
        Me.rbutRecent.Text = "View Latest"
        '
        'rbutDate
        '
        Me.rbutDate.Location = New System.Drawing.Point(24, 24)
        Me.rbutDate.Name = "rbutDate"
        Me.rbutDate.Size = New System.Drawing.Size(128, 24)
        Me.rbutDate.TabIndex = 15
        Me.rbutDate.Text = "Date Specific"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(160, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 24)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Date"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbutUntilDate
        '
        Me.rbutUntilDate.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbutUntilDate.Enabled = False
        Me.rbutUntilDate.Location = New System.Drawing.Point(160, 48)
        Me.rbutUntilDate.Name = "rbutUntilDate"
        Me.rbutUntilDate.Size = New System.Drawing.Size(72, 24)
        Me.rbutUntilDate.TabIndex = 17
        Me.rbutUntilDate.Text = "Until Date"
        Me.rbutUntilDate.Visible = False
        '
        'cmdGoBack
        '
        Me.cmdGoBack.Location = New System.Drawing.Point(510, 10)
        Me.cmdGoBack.Name = "cmdGoBack"
        Me.cmdGoBack.Size = New System.Drawing.Size(80, 24)
        Me.cmdGoBack.TabIndex = 18
        Me.cmdGoBack.Text = "Cancel"
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(24, 48)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(128, 24)
        Me.RadioButton1.TabIndex = 26
        Me.RadioButton1.Text = "Time Specific"
        '
        'lblTime
        '
        Me.lblTime.Location = New System.Drawing.Point(128, 48)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(88, 24)
        Me.lblTime.TabIndex = 27
        Me.lblTime.Text = "To Date/Time"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTime.Visible = False
        '
        'lblLoading
        '
        Me.lblLoading.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoading.Location = New System.Drawing.Point(127, 10)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(136, 24)
        Me.lblLoading.TabIndex = 28
        Me.lblLoading.Text = "Loading..."
        Me.lblLoading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLoading.Visible = False
        '
        'DTPStart
        '
        Me.DTPStart.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.DTPStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPStart.Location = New System.Drawing.Point(248, 18)
        Me.DTPStart.Name = "DTPStart"
        Me.DTPStart.Size = New System.Drawing.Size(122, 20)
        Me.DTPStart.TabIndex = 29
        '
        'DTPEnd
        '
        Me.DTPEnd.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.DTPEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPEnd.Location = New System.Drawing.Point(248, 48)
        Me.DTPEnd.Name = "DTPEnd"
        Me.DTPEnd.Size = New System.Drawing.Size(122, 20)
        Me.DTPEnd.TabIndex = 30
        '
        'numUpDown
        '
        Me.numUpDown.Location = New System.Drawing.Point(112, 0)
        Me.numUpDown.Name = "numUpDown"
        Me.numUpDown.Size = New System.Drawing.Size(120, 20)
        Me.numUpDown.TabIndex = 31
        Me.numUpDown.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'DataGridErrors
        '
        Me.DataGridErrors.AllowUserToOrderColumns = True
        Me.DataGridErrors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridErrors.Location = New System.Drawing.Point(1, 78)
        Me.DataGridErrors.Name = "DataGridErrors"
        Me.DataGridErrors.Size = New System.Drawing.Size(637, 292)
        Me.DataGridErrors.TabIndex = 32
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmbView)
        Me.Panel1.Controls.Add(Me.lblLoading)
        Me.Panel1.Controls.Add(Me.cmdDeleteAll)
        Me.Panel1.Controls.Add(Me.cmdDelError)
        Me.Panel1.Controls.Add(Me.cmdGoBack)
        Me.Panel1.Location = New System.Drawing.Point(1, 376)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(637, 43)
        Me.Panel1.TabIndex = 33
        '
        'frmErrors
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(640, 481)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DataGridErrors)
        Me.Controls.Add(Me.numUpDown)
        Me.Controls.Add(Me.DTPEnd)
        Me.Controls.Add(Me.DTPStart)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.rbutUntilDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rbutDate)
        Me.Controls.Add(Me.rbutRecent)
        Me.Controls.Add(Me.DataGrid2)
        Me.Name = "frmErrors"
        Me.Text = "Errors"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridErrors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
