<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDemo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Close_Button = New System.Windows.Forms.Button
        Me.ChkShiftLED = New System.Windows.Forms.CheckBox
        Me.ChkStoppageLED = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'Close_Button
        '
        Me.Close_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Close_Button.Location = New System.Drawing.Point(31, 125)
        Me.Close_Button.Name = "Close_Button"
        Me.Close_Button.Size = New System.Drawing.Size(67, 23)
        Me.Close_Button.TabIndex = 3
        Me.Close_Button.Text = "Close"
        '
        'ChkShiftLED
        '
        Me.ChkShiftLED.AutoSize = True
        Me.ChkShiftLED.Location = New System.Drawing.Point(11, 24)
        Me.ChkShiftLED.Name = "ChkShiftLED"
        Me.ChkShiftLED.Size = New System.Drawing.Size(71, 17)
        Me.ChkShiftLED.TabIndex = 6
        Me.ChkShiftLED.Text = "Shift LED"
        Me.ChkShiftLED.UseVisualStyleBackColor = True
        '
        'ChkStoppageLED
        '
        Me.ChkStoppageLED.AutoSize = True
        Me.ChkStoppageLED.Location = New System.Drawing.Point(11, 58)
        Me.ChkStoppageLED.Name = "ChkStoppageLED"
        Me.ChkStoppageLED.Size = New System.Drawing.Size(96, 17)
        Me.ChkStoppageLED.TabIndex = 7
        Me.ChkStoppageLED.Text = "Stoppage LED"
        Me.ChkStoppageLED.UseVisualStyleBackColor = True
        '
        'frmDemo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(140, 160)
        Me.Controls.Add(Me.ChkStoppageLED)
        Me.Controls.Add(Me.ChkShiftLED)
        Me.Controls.Add(Me.Close_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDemo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Demo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Close_Button As System.Windows.Forms.Button
    Friend WithEvents ChkShiftLED As System.Windows.Forms.CheckBox
    Friend WithEvents ChkStoppageLED As System.Windows.Forms.CheckBox
End Class
