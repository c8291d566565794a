<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConnect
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
    Public WithEvents cmdRemove As System.Windows.Forms.Button
    Public WithEvents cboDataBaseName As System.Windows.Forms.ComboBox
    Public WithEvents cboInterface As System.Windows.Forms.ComboBox
    Public WithEvents comCancel As System.Windows.Forms.Button
    Public WithEvents comOK As System.Windows.Forms.Button
    Public WithEvents frmSQLAuthentication As System.Windows.Forms.GroupBox
    Public WithEvents cboLogonUserName As System.Windows.Forms.ComboBox
    Public WithEvents txtLogonPassword As System.Windows.Forms.TextBox
    Public WithEvents lblLogonPassword As System.Windows.Forms.Label
    Public WithEvents lblLogonUserName As System.Windows.Forms.Label
    Public WithEvents chbLogonWithNT As System.Windows.Forms.CheckBox
    Public WithEvents lblCancelled As System.Windows.Forms.Label
    Public WithEvents lblDatabaseName As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents panIsCore As System.Windows.Forms.Panel
    Friend WithEvents panCore As System.Windows.Forms.Panel
    Public WithEvents lblServerName As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConnect))

        Me.cmdRemove = New System.Windows.Forms.Button
        Me.cboDataBaseName = New System.Windows.Forms.ComboBox
        Me.cboInterface = New System.Windows.Forms.ComboBox
        Me.comCancel = New System.Windows.Forms.Button
        Me.comOK = New System.Windows.Forms.Button
        Me.frmSQLAuthentication = New System.Windows.Forms.GroupBox
        Me.cboLogonUserName = New System.Windows.Forms.ComboBox
        Me.txtLogonPassword = New System.Windows.Forms.TextBox
        Me.lblLogonPassword = New System.Windows.Forms.Label
        Me.lblLogonUserName = New System.Windows.Forms.Label
        Me.chbLogonWithNT = New System.Windows.Forms.CheckBox
        Me.lblCancelled = New System.Windows.Forms.Label
        Me.lblDatabaseName = New System.Windows.Forms.Label
        Me.lblServerName = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.panIsCore = New System.Windows.Forms.Panel
        Me.panCore = New System.Windows.Forms.Panel
        Me.frmSQLAuthentication.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdRemove
        '
        Me.cmdRemove.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdRemove.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemove.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdRemove.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove.Location = New System.Drawing.Point(401, 230)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemove.Size = New System.Drawing.Size(65, 23)
        Me.cmdRemove.TabIndex = 27
        Me.cmdRemove.TabStop = False
        Me.cmdRemove.Text = "&Remove"
        Me.cmdRemove.UseVisualStyleBackColor = False
        '
        'cboDataBaseName
        '
        Me.cboDataBaseName.BackColor = System.Drawing.SystemColors.Window
        Me.cboDataBaseName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDataBaseName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDataBaseName.ForeColor = System.Drawing.Color.Maroon
        Me.cboDataBaseName.Location = New System.Drawing.Point(341, 32)
        Me.cboDataBaseName.Name = "cboDataBaseName"
        Me.cboDataBaseName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDataBaseName.Size = New System.Drawing.Size(153, 22)
        Me.cboDataBaseName.TabIndex = 17
        Me.cboDataBaseName.Text = "Combo2"
        '
        'cboInterface
        '
        Me.cboInterface.BackColor = System.Drawing.SystemColors.Window
        Me.cboInterface.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboInterface.DisplayMember = "LongName"
        Me.cboInterface.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboInterface.ForeColor = System.Drawing.Color.Maroon
        Me.cboInterface.Location = New System.Drawing.Point(341, 3)
        Me.cboInterface.Name = "cboInterface"
        Me.cboInterface.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboInterface.Size = New System.Drawing.Size(153, 22)
        Me.cboInterface.TabIndex = 16
        Me.cboInterface.Text = "Combo1"
        '
        'comCancel
        '
        Me.comCancel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.comCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.comCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comCancel.Location = New System.Drawing.Point(325, 230)
        Me.comCancel.Name = "comCancel"
        Me.comCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comCancel.Size = New System.Drawing.Size(65, 23)
        Me.comCancel.TabIndex = 24
        Me.comCancel.TabStop = False
        Me.comCancel.Text = "&Cancel"
        Me.comCancel.UseVisualStyleBackColor = False
        '
        'comOK
        '
        Me.comOK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.comOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.comOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comOK.Location = New System.Drawing.Point(249, 230)
        Me.comOK.Name = "comOK"
        Me.comOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comOK.Size = New System.Drawing.Size(61, 23)
        Me.comOK.TabIndex = 23
        Me.comOK.TabStop = False
        Me.comOK.Text = "&OK"
        Me.comOK.UseVisualStyleBackColor = False
        '
        'frmSQLAuthentication
        '
        Me.frmSQLAuthentication.BackColor = System.Drawing.SystemColors.ControlText
        Me.frmSQLAuthentication.Controls.Add(Me.cboLogonUserName)
        Me.frmSQLAuthentication.Controls.Add(Me.txtLogonPassword)
        Me.frmSQLAuthentication.Controls.Add(Me.lblLogonPassword)
        Me.frmSQLAuthentication.Controls.Add(Me.lblLogonUserName)
        Me.frmSQLAuthentication.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmSQLAuthentication.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.frmSQLAuthentication.Location = New System.Drawing.Point(212, 153)
        Me.frmSQLAuthentication.Name = "frmSQLAuthentication"
        Me.frmSQLAuthentication.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmSQLAuthentication.Size = New System.Drawing.Size(282, 71)
        Me.frmSQLAuthentication.TabIndex = 22
        Me.frmSQLAuthentication.TabStop = False
        Me.frmSQLAuthentication.Text = "SQL Server Authentication"
        '
        'cboLogonUserName
        '
        Me.cboLogonUserName.BackColor = System.Drawing.SystemColors.Window
        Me.cboLogonUserName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLogonUserName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLogonUserName.ForeColor = System.Drawing.Color.Maroon
        Me.cboLogonUserName.Location = New System.Drawing.Point(112, 16)
        Me.cboLogonUserName.Name = "cboLogonUserName"
        Me.cboLogonUserName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLogonUserName.Size = New System.Drawing.Size(151, 22)
        Me.cboLogonUserName.TabIndex = 4
        Me.cboLogonUserName.Text = "Combo1"
        '
        'txtLogonPassword
        '
        Me.txtLogonPassword.AcceptsReturn = True
        Me.txtLogonPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogonPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogonPassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogonPassword.ForeColor = System.Drawing.Color.Maroon
        Me.txtLogonPassword.Location = New System.Drawing.Point(112, 44)
        Me.txtLogonPassword.MaxLength = 0
        Me.txtLogonPassword.Name = "txtLogonPassword"
        Me.txtLogonPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtLogonPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogonPassword.Size = New System.Drawing.Size(151, 20)
        Me.txtLogonPassword.TabIndex = 5
        '
        'lblLogonPassword
        '
        Me.lblLogonPassword.BackColor = System.Drawing.Color.Transparent
        Me.lblLogonPassword.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLogonPassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogonPassword.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblLogonPassword.Location = New System.Drawing.Point(6, 44)
        Me.lblLogonPassword.Name = "lblLogonPassword"
        Me.lblLogonPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLogonPassword.Size = New System.Drawing.Size(106, 19)
        Me.lblLogonPassword.TabIndex = 10
        Me.lblLogonPassword.Text = "Logon Password :"
        '
        'lblLogonUserName
        '
        Me.lblLogonUserName.BackColor = System.Drawing.Color.Transparent
        Me.lblLogonUserName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLogonUserName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogonUserName.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblLogonUserName.Location = New System.Drawing.Point(6, 16)
        Me.lblLogonUserName.Name = "lblLogonUserName"
        Me.lblLogonUserName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLogonUserName.Size = New System.Drawing.Size(106, 19)
        Me.lblLogonUserName.TabIndex = 9
        Me.lblLogonUserName.Text = "Logon User Name :"
        '
        'chbLogonWithNT
        '
        Me.chbLogonWithNT.BackColor = System.Drawing.SystemColors.ControlText
        Me.chbLogonWithNT.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbLogonWithNT.Cursor = System.Windows.Forms.Cursors.Default
        Me.chbLogonWithNT.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbLogonWithNT.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.chbLogonWithNT.Location = New System.Drawing.Point(212, 131)
        Me.chbLogonWithNT.Name = "chbLogonWithNT"
        Me.chbLogonWithNT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chbLogonWithNT.Size = New System.Drawing.Size(263, 16)
        Me.chbLogonWithNT.TabIndex = 19
        Me.chbLogonWithNT.Text = "Use Windows NT Authentication"
        Me.chbLogonWithNT.UseVisualStyleBackColor = False
        '
        'lblCancelled
        '
        Me.lblCancelled.BackColor = System.Drawing.Color.Transparent
        Me.lblCancelled.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCancelled.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCancelled.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCancelled.Location = New System.Drawing.Point(-2, 233)
        Me.lblCancelled.Name = "lblCancelled"
        Me.lblCancelled.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCancelled.Size = New System.Drawing.Size(41, 17)
        Me.lblCancelled.TabIndex = 25
        Me.lblCancelled.Text = "NotCancelled"
        Me.lblCancelled.Visible = False
        '
        'lblDatabaseName
        '
        Me.lblDatabaseName.BackColor = System.Drawing.SystemColors.ControlText
        Me.lblDatabaseName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDatabaseName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatabaseName.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblDatabaseName.Location = New System.Drawing.Point(211, 35)
        Me.lblDatabaseName.Name = "lblDatabaseName"
        Me.lblDatabaseName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDatabaseName.Size = New System.Drawing.Size(124, 19)
        Me.lblDatabaseName.TabIndex = 21
        Me.lblDatabaseName.Text = "Database Name            :"
        '
        'lblServerName
        '
        Me.lblServerName.BackColor = System.Drawing.SystemColors.ControlText
        Me.lblServerName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblServerName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServerName.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblServerName.Location = New System.Drawing.Point(211, 9)
        Me.lblServerName.Name = "lblServerName"
        Me.lblServerName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblServerName.Size = New System.Drawing.Size(124, 16)
        Me.lblServerName.TabIndex = 20
        Me.lblServerName.Text = "Interface Server Name :"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Image = My.Resources.Resources.SyvodorAnimation
        Me.PictureBox1.Location = New System.Drawing.Point(1, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(205, 256)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 28
        Me.PictureBox1.TabStop = False
        '
        'panIsCore
        '
        Me.panIsCore.Location = New System.Drawing.Point(212, 60)
        Me.panIsCore.Name = "panIsCore"
        Me.panIsCore.Size = New System.Drawing.Size(282, 24)
        Me.panIsCore.TabIndex = 31
        '
        'panCore
        '
        Me.panCore.Location = New System.Drawing.Point(212, 87)
        Me.panCore.Name = "panCore"
        Me.panCore.Size = New System.Drawing.Size(285, 26)
        Me.panCore.TabIndex = 32
        Me.panCore.Visible = False
        '
        'frmConnect
        '
        Me.AcceptButton = Me.comOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.ControlText
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(497, 264)
        Me.Controls.Add(Me.panCore)
        Me.Controls.Add(Me.panIsCore)
        Me.Controls.Add(Me.cmdRemove)
        Me.Controls.Add(Me.cboDataBaseName)
        Me.Controls.Add(Me.cboInterface)
        Me.Controls.Add(Me.comCancel)
        Me.Controls.Add(Me.comOK)
        Me.Controls.Add(Me.chbLogonWithNT)
        Me.Controls.Add(Me.lblCancelled)
        Me.Controls.Add(Me.lblDatabaseName)
        Me.Controls.Add(Me.lblServerName)
        Me.Controls.Add(Me.frmSQLAuthentication)
        Me.Controls.Add(Me.PictureBox1)
        Me.Cursor = System.Windows.Forms.Cursors.AppStarting
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConnect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Syvodor Wireless Connect"
        Me.TopMost = True
        Me.frmSQLAuthentication.ResumeLayout(False)
        Me.frmSQLAuthentication.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
