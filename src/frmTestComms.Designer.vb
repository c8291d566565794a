<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTestComms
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
        Me.txtReply = New System.Windows.Forms.TextBox
        Me.ButSend = New System.Windows.Forms.Button
        Me.ButClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtReply
        '
        Me.txtReply.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReply.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReply.Location = New System.Drawing.Point(12, 12)
        Me.txtReply.Multiline = True
        Me.txtReply.Name = "txtReply"
        Me.txtReply.ReadOnly = True
        Me.txtReply.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReply.Size = New System.Drawing.Size(460, 200)
        Me.txtReply.TabIndex = 2
        '
        'ButSend
        '
        Me.ButSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButSend.Location = New System.Drawing.Point(324, 222)
        Me.ButSend.Name = "ButSend"
        Me.ButSend.Size = New System.Drawing.Size(71, 23)
        Me.ButSend.TabIndex = 0
        Me.ButSend.Text = "Send"
        '
        'ButClose
        '
        Me.ButClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButClose.Location = New System.Drawing.Point(401, 222)
        Me.ButClose.Name = "ButClose"
        Me.ButClose.Size = New System.Drawing.Size(71, 23)
        Me.ButClose.TabIndex = 1
        Me.ButClose.Text = "Close"
        '
        'frmTestComms
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButClose
        Me.ClientSize = New System.Drawing.Size(484, 257)
        Me.Controls.Add(Me.ButClose)
        Me.Controls.Add(Me.ButSend)
        Me.Controls.Add(Me.txtReply)
        Me.MinimizeBox = False
        Me.Name = "frmTestComms"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Test Comms"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtReply As System.Windows.Forms.TextBox
    Friend WithEvents ButSend As System.Windows.Forms.Button
    Friend WithEvents ButClose As System.Windows.Forms.Button

End Class
