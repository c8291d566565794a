Partial Public Class frmDisplayStops
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents dgStoppages As System.Windows.Forms.DataGrid
    Friend WithEvents dgTotals As System.Windows.Forms.DataGrid
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.dgStoppages = New System.Windows.Forms.DataGrid
        Me.dgTotals = New System.Windows.Forms.DataGrid
        CType(Me.dgStoppages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgTotals, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgStoppages
        '
        Me.dgStoppages.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgStoppages.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgStoppages.DataMember = ""
        Me.dgStoppages.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgStoppages.Location = New System.Drawing.Point(0, 128)
        Me.dgStoppages.Name = "dgStoppages"
        Me.dgStoppages.ReadOnly = True
        Me.dgStoppages.Size = New System.Drawing.Size(704, 249)
        Me.dgStoppages.TabIndex = 0
        '
        'dgTotals
        '
        Me.dgTotals.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgTotals.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgTotals.DataMember = ""
        Me.dgTotals.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgTotals.Location = New System.Drawing.Point(0, 0)
        Me.dgTotals.Name = "dgTotals"
        Me.dgTotals.ReadOnly = True
        Me.dgTotals.Size = New System.Drawing.Size(704, 128)
        Me.dgTotals.TabIndex = 1
        '
        'frmDisplayStops
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(704, 389)
        Me.Controls.Add(Me.dgTotals)
        Me.Controls.Add(Me.dgStoppages)
        Me.Name = "frmDisplayStops"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stoppage Details"
        CType(Me.dgStoppages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgTotals, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
