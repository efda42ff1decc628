<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DatabaseUtility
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DatabaseUtility))
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtSysAdminName = New System.Windows.Forms.TextBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.lblSysAdminName = New System.Windows.Forms.Label
        Me.chkUseSQLServerSecurity = New System.Windows.Forms.CheckBox
        Me.lblUseSQLServerSecurity = New System.Windows.Forms.Label
        Me.txtServerName = New System.Windows.Forms.TextBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnCreateEmpty = New System.Windows.Forms.Button
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblServerName = New System.Windows.Forms.Label
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.btnConvert = New System.Windows.Forms.Button
        Me.pbDatabase = New System.Windows.Forms.ProgressBar
        Me.pmConversion = New System.Windows.Forms.ProgressBar
        Me.lblDatabaseProgress = New System.Windows.Forms.Label
        Me.lblConversionProgress = New System.Windows.Forms.Label
        Me.txtCompanyCode = New System.Windows.Forms.TextBox
        Me.lblCompanyCode = New System.Windows.Forms.Label
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(169, 277)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(95, 20)
        Me.txtPassword.TabIndex = 10
        '
        'txtSysAdminName
        '
        Me.txtSysAdminName.Location = New System.Drawing.Point(169, 251)
        Me.txtSysAdminName.Name = "txtSysAdminName"
        Me.txtSysAdminName.Size = New System.Drawing.Size(95, 20)
        Me.txtSysAdminName.TabIndex = 8
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(39, 280)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(63, 13)
        Me.lblPassword.TabIndex = 9
        Me.lblPassword.Text = "lblPassword"
        '
        'lblSysAdminName
        '
        Me.lblSysAdminName.AutoSize = True
        Me.lblSysAdminName.Location = New System.Drawing.Point(39, 254)
        Me.lblSysAdminName.Name = "lblSysAdminName"
        Me.lblSysAdminName.Size = New System.Drawing.Size(91, 13)
        Me.lblSysAdminName.TabIndex = 7
        Me.lblSysAdminName.Text = "lblSysAdminName"
        '
        'chkUseSQLServerSecurity
        '
        Me.chkUseSQLServerSecurity.AutoSize = True
        Me.chkUseSQLServerSecurity.Location = New System.Drawing.Point(169, 227)
        Me.chkUseSQLServerSecurity.Name = "chkUseSQLServerSecurity"
        Me.chkUseSQLServerSecurity.Size = New System.Drawing.Size(81, 17)
        Me.chkUseSQLServerSecurity.TabIndex = 6
        Me.chkUseSQLServerSecurity.Text = "CheckBox1"
        Me.chkUseSQLServerSecurity.UseVisualStyleBackColor = True
        '
        'lblUseSQLServerSecurity
        '
        Me.lblUseSQLServerSecurity.AutoSize = True
        Me.lblUseSQLServerSecurity.Location = New System.Drawing.Point(39, 228)
        Me.lblUseSQLServerSecurity.Name = "lblUseSQLServerSecurity"
        Me.lblUseSQLServerSecurity.Size = New System.Drawing.Size(126, 13)
        Me.lblUseSQLServerSecurity.TabIndex = 5
        Me.lblUseSQLServerSecurity.Text = "lblUseSQLServerSecurity"
        '
        'txtServerName
        '
        Me.txtServerName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtServerName.Location = New System.Drawing.Point(169, 173)
        Me.txtServerName.Name = "txtServerName"
        Me.txtServerName.Size = New System.Drawing.Size(213, 20)
        Me.txtServerName.TabIndex = 2
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(443, 80)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(151, 23)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnCreateEmpty
        '
        Me.btnCreateEmpty.Location = New System.Drawing.Point(443, 22)
        Me.btnCreateEmpty.Name = "btnCreateEmpty"
        Me.btnCreateEmpty.Size = New System.Drawing.Size(151, 23)
        Me.btnCreateEmpty.TabIndex = 16
        Me.btnCreateEmpty.Text = "btnCreateEmpty"
        Me.btnCreateEmpty.UseVisualStyleBackColor = True
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(39, 419)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(529, 13)
        Me.lblVersion.TabIndex = 15
        Me.lblVersion.Text = "lblVersion"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblServerName
        '
        Me.lblServerName.AutoSize = True
        Me.lblServerName.Location = New System.Drawing.Point(39, 176)
        Me.lblServerName.Name = "lblServerName"
        Me.lblServerName.Size = New System.Drawing.Size(76, 13)
        Me.lblServerName.TabIndex = 1
        Me.lblServerName.Text = "lblServerName"
        '
        'lblInstructions
        '
        Me.lblInstructions.Location = New System.Drawing.Point(12, 22)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(416, 126)
        Me.lblInstructions.TabIndex = 0
        Me.lblInstructions.Text = "lblInstructions"
        '
        'btnConvert
        '
        Me.btnConvert.Location = New System.Drawing.Point(443, 51)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Size = New System.Drawing.Size(151, 23)
        Me.btnConvert.TabIndex = 17
        Me.btnConvert.Text = "btnConvertExisting"
        Me.btnConvert.UseVisualStyleBackColor = True
        '
        'pbDatabase
        '
        Me.pbDatabase.Location = New System.Drawing.Point(39, 336)
        Me.pbDatabase.Name = "pbDatabase"
        Me.pbDatabase.Size = New System.Drawing.Size(519, 19)
        Me.pbDatabase.TabIndex = 12
        '
        'pmConversion
        '
        Me.pmConversion.Location = New System.Drawing.Point(39, 381)
        Me.pmConversion.Name = "pmConversion"
        Me.pmConversion.Size = New System.Drawing.Size(519, 19)
        Me.pmConversion.TabIndex = 14
        '
        'lblDatabaseProgress
        '
        Me.lblDatabaseProgress.AutoSize = True
        Me.lblDatabaseProgress.Location = New System.Drawing.Point(39, 320)
        Me.lblDatabaseProgress.Name = "lblDatabaseProgress"
        Me.lblDatabaseProgress.Size = New System.Drawing.Size(104, 13)
        Me.lblDatabaseProgress.TabIndex = 11
        Me.lblDatabaseProgress.Text = "lblDatabaseProgress"
        '
        'lblConversionProgress
        '
        Me.lblConversionProgress.AutoSize = True
        Me.lblConversionProgress.Location = New System.Drawing.Point(39, 365)
        Me.lblConversionProgress.Name = "lblConversionProgress"
        Me.lblConversionProgress.Size = New System.Drawing.Size(111, 13)
        Me.lblConversionProgress.TabIndex = 13
        Me.lblConversionProgress.Text = "lblConversionProgress"
        '
        'txtCompanyCode
        '
        Me.txtCompanyCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCompanyCode.Location = New System.Drawing.Point(169, 199)
        Me.txtCompanyCode.Name = "txtCompanyCode"
        Me.txtCompanyCode.Size = New System.Drawing.Size(213, 20)
        Me.txtCompanyCode.TabIndex = 4
        '
        'lblCompanyCode
        '
        Me.lblCompanyCode.AutoSize = True
        Me.lblCompanyCode.Location = New System.Drawing.Point(39, 202)
        Me.lblCompanyCode.Name = "lblCompanyCode"
        Me.lblCompanyCode.Size = New System.Drawing.Size(86, 13)
        Me.lblCompanyCode.TabIndex = 3
        Me.lblCompanyCode.Text = "lblCompanyCode"
        '
        'lblCopyright
        '
        Me.lblCopyright.Location = New System.Drawing.Point(39, 441)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(529, 13)
        Me.lblCopyright.TabIndex = 19
        Me.lblCopyright.Text = "lblCopyright"
        Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DatabaseUtility
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(606, 463)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.txtCompanyCode)
        Me.Controls.Add(Me.lblCompanyCode)
        Me.Controls.Add(Me.lblConversionProgress)
        Me.Controls.Add(Me.lblDatabaseProgress)
        Me.Controls.Add(Me.pmConversion)
        Me.Controls.Add(Me.pbDatabase)
        Me.Controls.Add(Me.btnConvert)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtSysAdminName)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.lblSysAdminName)
        Me.Controls.Add(Me.chkUseSQLServerSecurity)
        Me.Controls.Add(Me.lblUseSQLServerSecurity)
        Me.Controls.Add(Me.txtServerName)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnCreateEmpty)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblServerName)
        Me.Controls.Add(Me.lblInstructions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DatabaseUtility"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DatabaseUtility"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtSysAdminName As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblSysAdminName As System.Windows.Forms.Label
    Friend WithEvents chkUseSQLServerSecurity As System.Windows.Forms.CheckBox
    Friend WithEvents lblUseSQLServerSecurity As System.Windows.Forms.Label
    Friend WithEvents txtServerName As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnCreateEmpty As System.Windows.Forms.Button
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblServerName As System.Windows.Forms.Label
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents btnConvert As System.Windows.Forms.Button
    Friend WithEvents pbDatabase As System.Windows.Forms.ProgressBar
    Friend WithEvents pmConversion As System.Windows.Forms.ProgressBar
    Friend WithEvents lblDatabaseProgress As System.Windows.Forms.Label
    Friend WithEvents lblConversionProgress As System.Windows.Forms.Label
    Friend WithEvents txtCompanyCode As System.Windows.Forms.TextBox
    Friend WithEvents lblCompanyCode As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
End Class
