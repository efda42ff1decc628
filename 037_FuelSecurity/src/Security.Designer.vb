<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Security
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Security))
        Me.btnCreateSQLSecurity = New System.Windows.Forms.Button
        Me.txtNewUser = New System.Windows.Forms.TextBox
        Me.lblNewUserLogin = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtSysAdminName = New System.Windows.Forms.TextBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.lblSysAdminName = New System.Windows.Forms.Label
        Me.chkUseSQLServerSecurity = New System.Windows.Forms.CheckBox
        Me.lblUseSQLServerSecurity = New System.Windows.Forms.Label
        Me.txtServerName = New System.Windows.Forms.TextBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnCreateWindowsSecurity = New System.Windows.Forms.Button
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblServerName = New System.Windows.Forms.Label
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.txtDomainName = New System.Windows.Forms.TextBox
        Me.lblDomainName = New System.Windows.Forms.Label
        Me.btnRevokeSecurity = New System.Windows.Forms.Button
        Me.btnRevokeSQLSecurity = New System.Windows.Forms.Button
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnCreateSQLSecurity
        '
        Me.btnCreateSQLSecurity.Location = New System.Drawing.Point(430, 51)
        Me.btnCreateSQLSecurity.Name = "btnCreateSQLSecurity"
        Me.btnCreateSQLSecurity.Size = New System.Drawing.Size(173, 23)
        Me.btnCreateSQLSecurity.TabIndex = 15
        Me.btnCreateSQLSecurity.Text = "btnCreateSQLSecurity"
        Me.btnCreateSQLSecurity.UseVisualStyleBackColor = True
        '
        'txtNewUser
        '
        Me.txtNewUser.Location = New System.Drawing.Point(166, 272)
        Me.txtNewUser.Name = "txtNewUser"
        Me.txtNewUser.Size = New System.Drawing.Size(213, 20)
        Me.txtNewUser.TabIndex = 12
        '
        'lblNewUserLogin
        '
        Me.lblNewUserLogin.AutoSize = True
        Me.lblNewUserLogin.Location = New System.Drawing.Point(34, 275)
        Me.lblNewUserLogin.Name = "lblNewUserLogin"
        Me.lblNewUserLogin.Size = New System.Drawing.Size(87, 13)
        Me.lblNewUserLogin.TabIndex = 11
        Me.lblNewUserLogin.Text = "lblNewUserLogin"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(166, 246)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(95, 20)
        Me.txtPassword.TabIndex = 10
        '
        'txtSysAdminName
        '
        Me.txtSysAdminName.Location = New System.Drawing.Point(166, 220)
        Me.txtSysAdminName.Name = "txtSysAdminName"
        Me.txtSysAdminName.Size = New System.Drawing.Size(95, 20)
        Me.txtSysAdminName.TabIndex = 8
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(34, 249)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(63, 13)
        Me.lblPassword.TabIndex = 9
        Me.lblPassword.Text = "lblPassword"
        '
        'lblSysAdminName
        '
        Me.lblSysAdminName.AutoSize = True
        Me.lblSysAdminName.Location = New System.Drawing.Point(34, 223)
        Me.lblSysAdminName.Name = "lblSysAdminName"
        Me.lblSysAdminName.Size = New System.Drawing.Size(91, 13)
        Me.lblSysAdminName.TabIndex = 7
        Me.lblSysAdminName.Text = "lblSysAdminName"
        '
        'chkUseSQLServerSecurity
        '
        Me.chkUseSQLServerSecurity.AutoSize = True
        Me.chkUseSQLServerSecurity.Location = New System.Drawing.Point(166, 197)
        Me.chkUseSQLServerSecurity.Name = "chkUseSQLServerSecurity"
        Me.chkUseSQLServerSecurity.Size = New System.Drawing.Size(81, 17)
        Me.chkUseSQLServerSecurity.TabIndex = 6
        Me.chkUseSQLServerSecurity.Text = "CheckBox1"
        Me.chkUseSQLServerSecurity.UseVisualStyleBackColor = True
        '
        'lblUseSQLServerSecurity
        '
        Me.lblUseSQLServerSecurity.AutoSize = True
        Me.lblUseSQLServerSecurity.Location = New System.Drawing.Point(34, 197)
        Me.lblUseSQLServerSecurity.Name = "lblUseSQLServerSecurity"
        Me.lblUseSQLServerSecurity.Size = New System.Drawing.Size(126, 13)
        Me.lblUseSQLServerSecurity.TabIndex = 5
        Me.lblUseSQLServerSecurity.Text = "lblUseSQLServerSecurity"
        '
        'txtServerName
        '
        Me.txtServerName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtServerName.Location = New System.Drawing.Point(166, 140)
        Me.txtServerName.Name = "txtServerName"
        Me.txtServerName.Size = New System.Drawing.Size(213, 20)
        Me.txtServerName.TabIndex = 2
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(430, 138)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(173, 23)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnCreateWindowsSecurity
        '
        Me.btnCreateWindowsSecurity.Location = New System.Drawing.Point(430, 22)
        Me.btnCreateWindowsSecurity.Name = "btnCreateWindowsSecurity"
        Me.btnCreateWindowsSecurity.Size = New System.Drawing.Size(173, 23)
        Me.btnCreateWindowsSecurity.TabIndex = 14
        Me.btnCreateWindowsSecurity.Text = "btnCreatesWindowsSecurity"
        Me.btnCreateWindowsSecurity.UseVisualStyleBackColor = True
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(26, 322)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(568, 13)
        Me.lblVersion.TabIndex = 13
        Me.lblVersion.Text = "lblVersion"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblServerName
        '
        Me.lblServerName.AutoSize = True
        Me.lblServerName.Location = New System.Drawing.Point(34, 143)
        Me.lblServerName.Name = "lblServerName"
        Me.lblServerName.Size = New System.Drawing.Size(76, 13)
        Me.lblServerName.TabIndex = 1
        Me.lblServerName.Text = "lblServerName"
        '
        'lblInstructions
        '
        Me.lblInstructions.Location = New System.Drawing.Point(25, 22)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(378, 110)
        Me.lblInstructions.TabIndex = 0
        Me.lblInstructions.Text = "lblInstructions"
        '
        'txtDomainName
        '
        Me.txtDomainName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDomainName.Location = New System.Drawing.Point(166, 166)
        Me.txtDomainName.Name = "txtDomainName"
        Me.txtDomainName.Size = New System.Drawing.Size(213, 20)
        Me.txtDomainName.TabIndex = 4
        '
        'lblDomainName
        '
        Me.lblDomainName.AutoSize = True
        Me.lblDomainName.Location = New System.Drawing.Point(34, 169)
        Me.lblDomainName.Name = "lblDomainName"
        Me.lblDomainName.Size = New System.Drawing.Size(81, 13)
        Me.lblDomainName.TabIndex = 3
        Me.lblDomainName.Text = "lblDomainName"
        '
        'btnRevokeSecurity
        '
        Me.btnRevokeSecurity.Location = New System.Drawing.Point(430, 80)
        Me.btnRevokeSecurity.Name = "btnRevokeSecurity"
        Me.btnRevokeSecurity.Size = New System.Drawing.Size(173, 23)
        Me.btnRevokeSecurity.TabIndex = 16
        Me.btnRevokeSecurity.Text = "btnRevokeSecurity"
        Me.btnRevokeSecurity.UseVisualStyleBackColor = True
        '
        'btnRevokeSQLSecurity
        '
        Me.btnRevokeSQLSecurity.Location = New System.Drawing.Point(430, 109)
        Me.btnRevokeSQLSecurity.Name = "btnRevokeSQLSecurity"
        Me.btnRevokeSQLSecurity.Size = New System.Drawing.Size(173, 23)
        Me.btnRevokeSQLSecurity.TabIndex = 17
        Me.btnRevokeSQLSecurity.Text = "btnRevokeSQLSecurity"
        Me.btnRevokeSQLSecurity.UseVisualStyleBackColor = True
        '
        'lblCopyright
        '
        Me.lblCopyright.Location = New System.Drawing.Point(26, 344)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(568, 13)
        Me.lblCopyright.TabIndex = 20
        Me.lblCopyright.Text = "lblCopyright"
        Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Security
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(621, 365)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.btnRevokeSQLSecurity)
        Me.Controls.Add(Me.btnRevokeSecurity)
        Me.Controls.Add(Me.txtDomainName)
        Me.Controls.Add(Me.lblDomainName)
        Me.Controls.Add(Me.btnCreateSQLSecurity)
        Me.Controls.Add(Me.txtNewUser)
        Me.Controls.Add(Me.lblNewUserLogin)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtSysAdminName)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.lblSysAdminName)
        Me.Controls.Add(Me.chkUseSQLServerSecurity)
        Me.Controls.Add(Me.lblUseSQLServerSecurity)
        Me.Controls.Add(Me.txtServerName)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnCreateWindowsSecurity)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblServerName)
        Me.Controls.Add(Me.lblInstructions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Security"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NewSecurity"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCreateSQLSecurity As System.Windows.Forms.Button
    Friend WithEvents txtNewUser As System.Windows.Forms.TextBox
    Friend WithEvents lblNewUserLogin As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtSysAdminName As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblSysAdminName As System.Windows.Forms.Label
    Friend WithEvents chkUseSQLServerSecurity As System.Windows.Forms.CheckBox
    Friend WithEvents lblUseSQLServerSecurity As System.Windows.Forms.Label
    Friend WithEvents txtServerName As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnCreateWindowsSecurity As System.Windows.Forms.Button
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblServerName As System.Windows.Forms.Label
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents txtDomainName As System.Windows.Forms.TextBox
    Friend WithEvents lblDomainName As System.Windows.Forms.Label
    Friend WithEvents btnRevokeSecurity As System.Windows.Forms.Button
    Friend WithEvents btnRevokeSQLSecurity As System.Windows.Forms.Button
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
End Class
