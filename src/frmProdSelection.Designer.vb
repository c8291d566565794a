<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProdSelection
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents cboSelectProduct As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents chkKeepSettings As System.Windows.Forms.CheckBox
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblComboMsg As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cboSelectProduct = New System.Windows.Forms.ComboBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.chkKeepSettings = New System.Windows.Forms.CheckBox()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.lblComboMsg = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cboSelectProduct
        '
        Me.cboSelectProduct.FormattingEnabled = True
        Me.cboSelectProduct.Location = New System.Drawing.Point(31, 86)
        Me.cboSelectProduct.Name = "cboSelectProduct"
        Me.cboSelectProduct.Size = New System.Drawing.Size(249, 21)
        Me.cboSelectProduct.TabIndex = 0
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(111, 142)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 1
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'chkKeepSettings
        '
        Me.chkKeepSettings.AutoSize = True
        Me.chkKeepSettings.Checked = True
        Me.chkKeepSettings.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKeepSettings.Location = New System.Drawing.Point(51, 190)
        Me.chkKeepSettings.Name = "chkKeepSettings"
        Me.chkKeepSettings.Size = New System.Drawing.Size(104, 17)
        Me.chkKeepSettings.TabIndex = 2
        Me.chkKeepSettings.Text = "Keep this setting"
        Me.chkKeepSettings.UseVisualStyleBackColor = True
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(28, 38)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(252, 13)
        Me.lblMessage.TabIndex = 3
        Me.lblMessage.Text = "A default product selection needs to be set"
        '
        'lblComboMsg
        '
        Me.lblComboMsg.AutoSize = True
        Me.lblComboMsg.Location = New System.Drawing.Point(28, 70)
        Me.lblComboMsg.Name = "lblComboMsg"
        Me.lblComboMsg.Size = New System.Drawing.Size(75, 13)
        Me.lblComboMsg.TabIndex = 4
        Me.lblComboMsg.Text = "Please Select "
        '
        'frmProdSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(314, 219)
        Me.Controls.Add(Me.lblComboMsg)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.chkKeepSettings)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cboSelectProduct)
        Me.Name = "frmProdSelection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Default to be selected..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
