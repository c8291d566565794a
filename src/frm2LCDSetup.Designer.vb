<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm2LCDSetup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ButSetupfromDB = New System.Windows.Forms.Button
        Me.ButSaveAll = New System.Windows.Forms.Button
        Me.butReadAll = New System.Windows.Forms.Button
        Me.butSlavenumber = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbMachine = New System.Windows.Forms.ComboBox
        Me.DataGridView3 = New System.Windows.Forms.DataGridView
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ButTestComms = New System.Windows.Forms.Button
        Me.ButFactor = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ButRestartPLC = New System.Windows.Forms.Button
        Me.ButCounters = New System.Windows.Forms.Button
        Me.butUnlock = New System.Windows.Forms.Button
        Me.ButToggle = New System.Windows.Forms.Button
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowDrop = True
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(1, 3)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(411, 629)
        Me.DataGridView1.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ButSetupfromDB)
        Me.GroupBox3.Controls.Add(Me.ButSaveAll)
        Me.GroupBox3.Controls.Add(Me.butReadAll)
        Me.GroupBox3.Location = New System.Drawing.Point(419, 369)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(85, 143)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "LCD"
        '
        'ButSetupfromDB
        '
        Me.ButSetupfromDB.Location = New System.Drawing.Point(6, 19)
        Me.ButSetupfromDB.Name = "ButSetupfromDB"
        Me.ButSetupfromDB.Size = New System.Drawing.Size(73, 36)
        Me.ButSetupfromDB.TabIndex = 6
        Me.ButSetupfromDB.Text = "Setup from DB"
        Me.ButSetupfromDB.UseVisualStyleBackColor = True
        '
        'ButSaveAll
        '
        Me.ButSaveAll.Location = New System.Drawing.Point(6, 97)
        Me.ButSaveAll.Name = "ButSaveAll"
        Me.ButSaveAll.Size = New System.Drawing.Size(73, 30)
        Me.ButSaveAll.TabIndex = 4
        Me.ButSaveAll.Text = "Write"
        Me.ButSaveAll.UseVisualStyleBackColor = True
        '
        'butReadAll
        '
        Me.butReadAll.Location = New System.Drawing.Point(6, 61)
        Me.butReadAll.Name = "butReadAll"
        Me.butReadAll.Size = New System.Drawing.Size(73, 30)
        Me.butReadAll.TabIndex = 3
        Me.butReadAll.Text = "Read"
        Me.butReadAll.UseVisualStyleBackColor = True
        '
        'butSlavenumber
        '
        Me.butSlavenumber.Location = New System.Drawing.Point(1, 19)
        Me.butSlavenumber.Name = "butSlavenumber"
        Me.butSlavenumber.Size = New System.Drawing.Size(82, 38)
        Me.butSlavenumber.TabIndex = 13
        Me.butSlavenumber.Text = "Change Slavenumber"
        Me.butSlavenumber.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbMachine)
        Me.GroupBox1.Controls.Add(Me.DataGridView3)
        Me.GroupBox1.Controls.Add(Me.DataGridView2)
        Me.GroupBox1.Location = New System.Drawing.Point(508, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(487, 629)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Info"
        '
        'cmbMachine
        '
        Me.cmbMachine.FormattingEnabled = True
        Me.cmbMachine.Location = New System.Drawing.Point(28, 19)
        Me.cmbMachine.Name = "cmbMachine"
        Me.cmbMachine.Size = New System.Drawing.Size(295, 21)
        Me.cmbMachine.TabIndex = 9
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Location = New System.Drawing.Point(6, 424)
        Me.DataGridView3.MultiSelect = False
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.Size = New System.Drawing.Size(475, 199)
        Me.DataGridView3.TabIndex = 8
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(6, 51)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.Size = New System.Drawing.Size(475, 367)
        Me.DataGridView2.TabIndex = 7
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ButTestComms)
        Me.GroupBox2.Location = New System.Drawing.Point(419, 549)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(84, 68)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Test PLC"
        '
        'ButTestComms
        '
        Me.ButTestComms.Location = New System.Drawing.Point(5, 19)
        Me.ButTestComms.Name = "ButTestComms"
        Me.ButTestComms.Size = New System.Drawing.Size(74, 30)
        Me.ButTestComms.TabIndex = 8
        Me.ButTestComms.Text = "Comms"
        Me.ButTestComms.UseVisualStyleBackColor = True
        '
        'ButFactor
        '
        Me.ButFactor.Location = New System.Drawing.Point(3, 63)
        Me.ButFactor.Name = "ButFactor"
        Me.ButFactor.Size = New System.Drawing.Size(82, 38)
        Me.ButFactor.TabIndex = 13
        Me.ButFactor.Text = "Change Sensor Factor"
        Me.ButFactor.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ButToggle)
        Me.GroupBox4.Controls.Add(Me.ButRestartPLC)
        Me.GroupBox4.Controls.Add(Me.ButCounters)
        Me.GroupBox4.Controls.Add(Me.butSlavenumber)
        Me.GroupBox4.Controls.Add(Me.ButFactor)
        Me.GroupBox4.Enabled = False
        Me.GroupBox4.Location = New System.Drawing.Point(418, 66)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(85, 283)
        Me.GroupBox4.TabIndex = 19
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Settings"
        '
        'ButRestartPLC
        '
        Me.ButRestartPLC.Location = New System.Drawing.Point(7, 168)
        Me.ButRestartPLC.Name = "ButRestartPLC"
        Me.ButRestartPLC.Size = New System.Drawing.Size(72, 32)
        Me.ButRestartPLC.TabIndex = 17
        Me.ButRestartPLC.Text = "Restart PLC"
        Me.ButRestartPLC.UseVisualStyleBackColor = True
        '
        'ButCounters
        '
        Me.ButCounters.Location = New System.Drawing.Point(7, 107)
        Me.ButCounters.Name = "ButCounters"
        Me.ButCounters.Size = New System.Drawing.Size(72, 38)
        Me.ButCounters.TabIndex = 16
        Me.ButCounters.Text = "Counters ON/OFF"
        Me.ButCounters.UseVisualStyleBackColor = True
        '
        'butUnlock
        '
        Me.butUnlock.Location = New System.Drawing.Point(419, 12)
        Me.butUnlock.Name = "butUnlock"
        Me.butUnlock.Size = New System.Drawing.Size(82, 38)
        Me.butUnlock.TabIndex = 18
        Me.butUnlock.Text = "Unlock Settings"
        Me.butUnlock.UseVisualStyleBackColor = True
        '
        'ButToggle
        '
        Me.ButToggle.Location = New System.Drawing.Point(7, 241)
        Me.ButToggle.Name = "ButToggle"
        Me.ButToggle.Size = New System.Drawing.Size(72, 36)
        Me.ButToggle.TabIndex = 18
        Me.ButToggle.Text = "Toggle Counter"
        Me.ButToggle.UseVisualStyleBackColor = True
        '
        'frm2LCDSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 652)
        Me.Controls.Add(Me.butUnlock)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "frm2LCDSetup"
        Me.Text = "Setup PLC Settings"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ButSaveAll As System.Windows.Forms.Button
    Friend WithEvents butReadAll As System.Windows.Forms.Button
    Friend WithEvents butSlavenumber As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbMachine As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ButTestComms As System.Windows.Forms.Button
    Friend WithEvents ButFactor As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ButCounters As System.Windows.Forms.Button
    Friend WithEvents ButRestartPLC As System.Windows.Forms.Button
    Friend WithEvents butUnlock As System.Windows.Forms.Button
    Friend WithEvents ButToggle As System.Windows.Forms.Button
    Friend WithEvents ButSetupfromDB As System.Windows.Forms.Button
End Class
