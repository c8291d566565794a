<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSlaveNumber
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblProductSelect = New System.Windows.Forms.Label
        Me.lblShiftSelect = New System.Windows.Forms.Label
        Me.ComOldSlave = New System.Windows.Forms.ComboBox
        Me.ComNewSlave = New System.Windows.Forms.ComboBox
        Me.ComUseDebounce0Port = New System.Windows.Forms.ComboBox
        Me.ComUseDebounce1Port = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ComSen3DeTimeH = New System.Windows.Forms.ComboBox
        Me.ComSen3DeTimeL = New System.Windows.Forms.ComboBox
        Me.ComSen1DeTimeH = New System.Windows.Forms.ComboBox
        Me.ComSen1DeTimeL = New System.Windows.Forms.ComboBox
        Me.ComSen0DeTimeH = New System.Windows.Forms.ComboBox
        Me.ComSen0DeTimeL = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ComSiren = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ComDisplayCounter = New System.Windows.Forms.ComboBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblProductSelect
        '
        Me.lblProductSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductSelect.Location = New System.Drawing.Point(7, 48)
        Me.lblProductSelect.Name = "lblProductSelect"
        Me.lblProductSelect.Size = New System.Drawing.Size(37, 20)
        Me.lblProductSelect.TabIndex = 23
        Me.lblProductSelect.Text = "New"
        Me.lblProductSelect.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblShiftSelect
        '
        Me.lblShiftSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShiftSelect.Location = New System.Drawing.Point(7, 22)
        Me.lblShiftSelect.Name = "lblShiftSelect"
        Me.lblShiftSelect.Size = New System.Drawing.Size(37, 20)
        Me.lblShiftSelect.TabIndex = 19
        Me.lblShiftSelect.Text = "Old"
        Me.lblShiftSelect.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComOldSlave
        '
        Me.ComOldSlave.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComOldSlave.FormattingEnabled = True
        Me.ComOldSlave.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "255"})
        Me.ComOldSlave.Location = New System.Drawing.Point(44, 22)
        Me.ComOldSlave.Name = "ComOldSlave"
        Me.ComOldSlave.Size = New System.Drawing.Size(66, 21)
        Me.ComOldSlave.TabIndex = 40
        '
        'ComNewSlave
        '
        Me.ComNewSlave.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComNewSlave.FormattingEnabled = True
        Me.ComNewSlave.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "255"})
        Me.ComNewSlave.Location = New System.Drawing.Point(44, 49)
        Me.ComNewSlave.Name = "ComNewSlave"
        Me.ComNewSlave.Size = New System.Drawing.Size(66, 21)
        Me.ComNewSlave.TabIndex = 41
        '
        'ComUseDebounce0Port
        '
        Me.ComUseDebounce0Port.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComUseDebounce0Port.FormattingEnabled = True
        Me.ComUseDebounce0Port.Items.AddRange(New Object() {"Yes", "No"})
        Me.ComUseDebounce0Port.Location = New System.Drawing.Point(62, 40)
        Me.ComUseDebounce0Port.Name = "ComUseDebounce0Port"
        Me.ComUseDebounce0Port.Size = New System.Drawing.Size(45, 21)
        Me.ComUseDebounce0Port.TabIndex = 42
        '
        'ComUseDebounce1Port
        '
        Me.ComUseDebounce1Port.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComUseDebounce1Port.FormattingEnabled = True
        Me.ComUseDebounce1Port.Items.AddRange(New Object() {"Yes", "No"})
        Me.ComUseDebounce1Port.Location = New System.Drawing.Point(62, 67)
        Me.ComUseDebounce1Port.Name = "ComUseDebounce1Port"
        Me.ComUseDebounce1Port.Size = New System.Drawing.Size(45, 21)
        Me.ComUseDebounce1Port.TabIndex = 43
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 20)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "Sensor 0"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 20)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "Sensor 1"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 20)
        Me.Label6.TabIndex = 48
        Me.Label6.Text = "Sensor 3"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComUseDebounce1Port)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.ComUseDebounce0Port)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 100)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(128, 135)
        Me.GroupBox1.TabIndex = 49
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Use Debounce Port"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ComSen3DeTimeH)
        Me.GroupBox2.Controls.Add(Me.ComSen3DeTimeL)
        Me.GroupBox2.Controls.Add(Me.ComSen1DeTimeH)
        Me.GroupBox2.Controls.Add(Me.ComSen1DeTimeL)
        Me.GroupBox2.Controls.Add(Me.ComSen0DeTimeH)
        Me.GroupBox2.Controls.Add(Me.ComSen0DeTimeL)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(155, 101)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(154, 134)
        Me.GroupBox2.TabIndex = 50
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Sensor Debounce Time"
        Me.GroupBox2.UseCompatibleTextRendering = True
        '
        'ComSen3DeTimeH
        '
        Me.ComSen3DeTimeH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComSen3DeTimeH.FormattingEnabled = True
        Me.ComSen3DeTimeH.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "8", "10", "15", "20", "30", "50", "100", "200"})
        Me.ComSen3DeTimeH.Location = New System.Drawing.Point(77, 95)
        Me.ComSen3DeTimeH.Name = "ComSen3DeTimeH"
        Me.ComSen3DeTimeH.Size = New System.Drawing.Size(62, 21)
        Me.ComSen3DeTimeH.TabIndex = 48
        '
        'ComSen3DeTimeL
        '
        Me.ComSen3DeTimeL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComSen3DeTimeL.FormattingEnabled = True
        Me.ComSen3DeTimeL.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "8", "10", "15", "20", "30", "50", "100", "200"})
        Me.ComSen3DeTimeL.Location = New System.Drawing.Point(9, 95)
        Me.ComSen3DeTimeL.Name = "ComSen3DeTimeL"
        Me.ComSen3DeTimeL.Size = New System.Drawing.Size(62, 21)
        Me.ComSen3DeTimeL.TabIndex = 47
        '
        'ComSen1DeTimeH
        '
        Me.ComSen1DeTimeH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComSen1DeTimeH.FormattingEnabled = True
        Me.ComSen1DeTimeH.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "8", "10", "15", "20", "30", "50", "100", "200"})
        Me.ComSen1DeTimeH.Location = New System.Drawing.Point(77, 68)
        Me.ComSen1DeTimeH.Name = "ComSen1DeTimeH"
        Me.ComSen1DeTimeH.Size = New System.Drawing.Size(62, 21)
        Me.ComSen1DeTimeH.TabIndex = 46
        '
        'ComSen1DeTimeL
        '
        Me.ComSen1DeTimeL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComSen1DeTimeL.FormattingEnabled = True
        Me.ComSen1DeTimeL.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "8", "10", "15", "20", "30", "50", "100", "200"})
        Me.ComSen1DeTimeL.Location = New System.Drawing.Point(9, 68)
        Me.ComSen1DeTimeL.Name = "ComSen1DeTimeL"
        Me.ComSen1DeTimeL.Size = New System.Drawing.Size(62, 21)
        Me.ComSen1DeTimeL.TabIndex = 45
        '
        'ComSen0DeTimeH
        '
        Me.ComSen0DeTimeH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComSen0DeTimeH.FormattingEnabled = True
        Me.ComSen0DeTimeH.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "8", "10", "15", "20", "30", "50", "100", "200"})
        Me.ComSen0DeTimeH.Location = New System.Drawing.Point(76, 41)
        Me.ComSen0DeTimeH.Name = "ComSen0DeTimeH"
        Me.ComSen0DeTimeH.Size = New System.Drawing.Size(62, 21)
        Me.ComSen0DeTimeH.TabIndex = 44
        '
        'ComSen0DeTimeL
        '
        Me.ComSen0DeTimeL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComSen0DeTimeL.FormattingEnabled = True
        Me.ComSen0DeTimeL.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "8", "10", "15", "20", "30", "50", "100", "200"})
        Me.ComSen0DeTimeL.Location = New System.Drawing.Point(9, 41)
        Me.ComSen0DeTimeL.Name = "ComSen0DeTimeL"
        Me.ComSen0DeTimeL.Size = New System.Drawing.Size(62, 21)
        Me.ComSen0DeTimeL.TabIndex = 43
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "Low"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(92, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "High"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ComNewSlave)
        Me.GroupBox3.Controls.Add(Me.lblShiftSelect)
        Me.GroupBox3.Controls.Add(Me.lblProductSelect)
        Me.GroupBox3.Controls.Add(Me.ComOldSlave)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(128, 84)
        Me.GroupBox3.TabIndex = 51
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Slave Number"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.ComSiren)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.ComDisplayCounter)
        Me.GroupBox4.Location = New System.Drawing.Point(155, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(154, 84)
        Me.GroupBox4.TabIndex = 52
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "PLC Settings"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 20)
        Me.Label7.TabIndex = 41
        Me.Label7.Text = "Siren ON/OFF"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComSiren
        '
        Me.ComSiren.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComSiren.FormattingEnabled = True
        Me.ComSiren.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20"})
        Me.ComSiren.Location = New System.Drawing.Point(93, 49)
        Me.ComSiren.Name = "ComSiren"
        Me.ComSiren.Size = New System.Drawing.Size(55, 21)
        Me.ComSiren.TabIndex = 42
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 20)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Display Sensor"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComDisplayCounter
        '
        Me.ComDisplayCounter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComDisplayCounter.FormattingEnabled = True
        Me.ComDisplayCounter.Items.AddRange(New Object() {"0", "1", "3"})
        Me.ComDisplayCounter.Location = New System.Drawing.Point(93, 22)
        Me.ComDisplayCounter.Name = "ComDisplayCounter"
        Me.ComDisplayCounter.Size = New System.Drawing.Size(55, 21)
        Me.ComDisplayCounter.TabIndex = 40
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(74, 255)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 53
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'frmSlaveNumber
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(323, 296)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmSlaveNumber"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PLC (Box) Settings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblProductSelect As System.Windows.Forms.Label
    Friend WithEvents lblShiftSelect As System.Windows.Forms.Label
    Friend WithEvents ComOldSlave As System.Windows.Forms.ComboBox
    Friend WithEvents ComNewSlave As System.Windows.Forms.ComboBox
    Friend WithEvents ComUseDebounce0Port As System.Windows.Forms.ComboBox
    Friend WithEvents ComUseDebounce1Port As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComDisplayCounter As System.Windows.Forms.ComboBox
    Friend WithEvents ComSen3DeTimeH As System.Windows.Forms.ComboBox
    Friend WithEvents ComSen3DeTimeL As System.Windows.Forms.ComboBox
    Friend WithEvents ComSen1DeTimeH As System.Windows.Forms.ComboBox
    Friend WithEvents ComSen1DeTimeL As System.Windows.Forms.ComboBox
    Friend WithEvents ComSen0DeTimeH As System.Windows.Forms.ComboBox
    Friend WithEvents ComSen0DeTimeL As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComSiren As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

End Class
