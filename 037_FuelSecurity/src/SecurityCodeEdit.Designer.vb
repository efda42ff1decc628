<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SecurityCodeEdit
    Inherits FuelStdEditCtrl.EditControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.txtUserName = New FuelControls.FuelTextBox
        Me.lblUserName = New System.Windows.Forms.Label
        Me.txtPassword = New FuelControls.FuelTextBox
        Me.txtConfirmPassword = New FuelControls.FuelTextBox
        Me.lblConfirmPassword = New System.Windows.Forms.Label
        Me.lblPassword = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabUser = New System.Windows.Forms.TabPage
        Me.lblSecurityID = New System.Windows.Forms.Label
        Me.numSecurityID = New FuelControls.FuelNumber
        Me.tabMenuItems = New System.Windows.Forms.TabPage
        Me.dgvTablePermissions = New System.Windows.Forms.DataGridView
        Me.tabReports = New System.Windows.Forms.TabPage
        Me.dgvReports = New System.Windows.Forms.DataGridView
        Me.tabUtilities = New System.Windows.Forms.TabPage
        Me.dgvUtilities = New System.Windows.Forms.DataGridView
        Me.TabControl1.SuspendLayout()
        Me.tabUser.SuspendLayout()
        Me.tabMenuItems.SuspendLayout()
        CType(Me.dgvTablePermissions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabReports.SuspendLayout()
        CType(Me.dgvReports, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabUtilities.SuspendLayout()
        CType(Me.dgvUtilities, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtUserName
        '
        Me.txtUserName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUserName.Location = New System.Drawing.Point(146, 63)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(220, 20)
        Me.txtUserName.TabIndex = 2
        Me.txtUserName.ValidText = ""
        '
        'lblUserName
        '
        Me.lblUserName.AutoSize = True
        Me.lblUserName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblUserName.Location = New System.Drawing.Point(40, 66)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(67, 13)
        Me.lblUserName.TabIndex = 2
        Me.lblUserName.Text = "lblUserName"
        '
        'txtPassword
        '
        Me.txtPassword.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPassword.Location = New System.Drawing.Point(146, 89)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(114, 20)
        Me.txtPassword.TabIndex = 4
        Me.txtPassword.ValidText = ""
        '
        'txtConfirmPassword
        '
        Me.txtConfirmPassword.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtConfirmPassword.Location = New System.Drawing.Point(146, 115)
        Me.txtConfirmPassword.Name = "txtConfirmPassword"
        Me.txtConfirmPassword.Size = New System.Drawing.Size(114, 20)
        Me.txtConfirmPassword.TabIndex = 6
        Me.txtConfirmPassword.ValidText = ""
        '
        'lblConfirmPassword
        '
        Me.lblConfirmPassword.AutoSize = True
        Me.lblConfirmPassword.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblConfirmPassword.Location = New System.Drawing.Point(40, 118)
        Me.lblConfirmPassword.Name = "lblConfirmPassword"
        Me.lblConfirmPassword.Size = New System.Drawing.Size(98, 13)
        Me.lblConfirmPassword.TabIndex = 5
        Me.lblConfirmPassword.Text = "lblConfirmPassword"
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPassword.Location = New System.Drawing.Point(40, 92)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(63, 13)
        Me.lblPassword.TabIndex = 3
        Me.lblPassword.Text = "lblPassword"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabUser)
        Me.TabControl1.Controls.Add(Me.tabMenuItems)
        Me.TabControl1.Controls.Add(Me.tabReports)
        Me.TabControl1.Controls.Add(Me.tabUtilities)
        Me.TabControl1.Location = New System.Drawing.Point(17, 53)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(622, 408)
        Me.TabControl1.TabIndex = 1
        Me.TabControl1.TabStop = False
        '
        'tabUser
        '
        Me.tabUser.Controls.Add(Me.lblSecurityID)
        Me.tabUser.Controls.Add(Me.numSecurityID)
        Me.tabUser.Controls.Add(Me.txtUserName)
        Me.tabUser.Controls.Add(Me.lblUserName)
        Me.tabUser.Controls.Add(Me.lblConfirmPassword)
        Me.tabUser.Controls.Add(Me.txtPassword)
        Me.tabUser.Controls.Add(Me.lblPassword)
        Me.tabUser.Controls.Add(Me.txtConfirmPassword)
        Me.tabUser.Location = New System.Drawing.Point(4, 22)
        Me.tabUser.Name = "tabUser"
        Me.tabUser.Padding = New System.Windows.Forms.Padding(3)
        Me.tabUser.Size = New System.Drawing.Size(614, 382)
        Me.tabUser.TabIndex = 0
        Me.tabUser.Text = "User Info."
        Me.tabUser.UseVisualStyleBackColor = True
        '
        'lblSecurityID
        '
        Me.lblSecurityID.AutoSize = True
        Me.lblSecurityID.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSecurityID.Location = New System.Drawing.Point(40, 40)
        Me.lblSecurityID.Name = "lblSecurityID"
        Me.lblSecurityID.Size = New System.Drawing.Size(66, 13)
        Me.lblSecurityID.TabIndex = 0
        Me.lblSecurityID.Text = "lblSecurityID"
        '
        'numSecurityID
        '
        Me.numSecurityID.DecimalPlaces = 0
        Me.numSecurityID.Location = New System.Drawing.Point(146, 37)
        Me.numSecurityID.Name = "numSecurityID"
        Me.numSecurityID.Size = New System.Drawing.Size(75, 20)
        Me.numSecurityID.TabIndex = 1
        Me.numSecurityID.Text = "0"
        Me.numSecurityID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numSecurityID.TypeNumber = 0
        '
        'tabMenuItems
        '
        Me.tabMenuItems.Controls.Add(Me.dgvTablePermissions)
        Me.tabMenuItems.Location = New System.Drawing.Point(4, 22)
        Me.tabMenuItems.Name = "tabMenuItems"
        Me.tabMenuItems.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMenuItems.Size = New System.Drawing.Size(614, 382)
        Me.tabMenuItems.TabIndex = 1
        Me.tabMenuItems.Text = "Menu Items"
        Me.tabMenuItems.UseVisualStyleBackColor = True
        '
        'dgvTablePermissions
        '
        Me.dgvTablePermissions.AllowUserToAddRows = False
        Me.dgvTablePermissions.AllowUserToDeleteRows = False
        Me.dgvTablePermissions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTablePermissions.Location = New System.Drawing.Point(17, 15)
        Me.dgvTablePermissions.Name = "dgvTablePermissions"
        Me.dgvTablePermissions.Size = New System.Drawing.Size(550, 232)
        Me.dgvTablePermissions.TabIndex = 0
        '
        'tabReports
        '
        Me.tabReports.Controls.Add(Me.dgvReports)
        Me.tabReports.Location = New System.Drawing.Point(4, 22)
        Me.tabReports.Name = "tabReports"
        Me.tabReports.Padding = New System.Windows.Forms.Padding(3)
        Me.tabReports.Size = New System.Drawing.Size(614, 382)
        Me.tabReports.TabIndex = 3
        Me.tabReports.Text = "Reports"
        Me.tabReports.UseVisualStyleBackColor = True
        '
        'dgvReports
        '
        Me.dgvReports.AllowUserToAddRows = False
        Me.dgvReports.AllowUserToDeleteRows = False
        Me.dgvReports.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvReports.Location = New System.Drawing.Point(17, 15)
        Me.dgvReports.Name = "dgvReports"
        Me.dgvReports.Size = New System.Drawing.Size(550, 232)
        Me.dgvReports.TabIndex = 0
        '
        'tabUtilities
        '
        Me.tabUtilities.Controls.Add(Me.dgvUtilities)
        Me.tabUtilities.Location = New System.Drawing.Point(4, 22)
        Me.tabUtilities.Name = "tabUtilities"
        Me.tabUtilities.Size = New System.Drawing.Size(614, 382)
        Me.tabUtilities.TabIndex = 4
        Me.tabUtilities.Text = "Utilities"
        Me.tabUtilities.UseVisualStyleBackColor = True
        '
        'dgvUtilities
        '
        Me.dgvUtilities.AllowUserToAddRows = False
        Me.dgvUtilities.AllowUserToDeleteRows = False
        Me.dgvUtilities.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUtilities.Location = New System.Drawing.Point(17, 15)
        Me.dgvUtilities.Name = "dgvUtilities"
        Me.dgvUtilities.Size = New System.Drawing.Size(550, 232)
        Me.dgvUtilities.TabIndex = 0
        '
        'SecurityCodeEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "SecurityCodeEdit"
        Me.Size = New System.Drawing.Size(659, 481)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.tabUser.ResumeLayout(False)
        Me.tabUser.PerformLayout()
        Me.tabMenuItems.ResumeLayout(False)
        CType(Me.dgvTablePermissions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabReports.ResumeLayout(False)
        CType(Me.dgvReports, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabUtilities.ResumeLayout(False)
        CType(Me.dgvUtilities, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtUserName As FuelControls.FuelTextBox
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents txtPassword As FuelControls.FuelTextBox
    Friend WithEvents txtConfirmPassword As FuelControls.FuelTextBox
    Friend WithEvents lblConfirmPassword As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabUser As System.Windows.Forms.TabPage
    Friend WithEvents dgvTablePermissions As System.Windows.Forms.DataGridView
    Friend WithEvents tabMenuItems As System.Windows.Forms.TabPage
    Friend WithEvents tabReports As System.Windows.Forms.TabPage
    Friend WithEvents dgvReports As System.Windows.Forms.DataGridView
    Friend WithEvents tabUtilities As System.Windows.Forms.TabPage
    Friend WithEvents dgvUtilities As System.Windows.Forms.DataGridView
    Friend WithEvents lblSecurityID As System.Windows.Forms.Label
    Friend WithEvents numSecurityID As FuelControls.FuelNumber
End Class
