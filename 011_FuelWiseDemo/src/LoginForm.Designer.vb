<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoginForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoginForm))
        Me.lblUserName = New System.Windows.Forms.Label
        Me.lblPassword = New System.Windows.Forms.Label
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblServerName = New System.Windows.Forms.Label
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblCompanyName = New System.Windows.Forms.Label
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox
        Me.cmbCompanyName = New System.Windows.Forms.ComboBox
        Me.cmbServerName = New System.Windows.Forms.ComboBox
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.chkUseSQLServerSecurity = New System.Windows.Forms.CheckBox
        Me.lblInstructions = New System.Windows.Forms.Label
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblUserName
        '
        resources.ApplyResources(Me.lblUserName, "lblUserName")
        Me.lblUserName.Name = "lblUserName"
        Me.HelpProvider1.SetShowHelp(Me.lblUserName, CType(resources.GetObject("lblUserName.ShowHelp"), Boolean))
        '
        'lblPassword
        '
        resources.ApplyResources(Me.lblPassword, "lblPassword")
        Me.lblPassword.Name = "lblPassword"
        Me.HelpProvider1.SetShowHelp(Me.lblPassword, CType(resources.GetObject("lblPassword.ShowHelp"), Boolean))
        '
        'txtUserName
        '
        Me.HelpProvider1.SetHelpKeyword(Me.txtUserName, resources.GetString("txtUserName.HelpKeyword"))
        Me.HelpProvider1.SetHelpString(Me.txtUserName, resources.GetString("txtUserName.HelpString"))
        resources.ApplyResources(Me.txtUserName, "txtUserName")
        Me.txtUserName.Name = "txtUserName"
        Me.HelpProvider1.SetShowHelp(Me.txtUserName, CType(resources.GetObject("txtUserName.ShowHelp"), Boolean))
        '
        'txtPassword
        '
        Me.HelpProvider1.SetHelpKeyword(Me.txtPassword, resources.GetString("txtPassword.HelpKeyword"))
        Me.HelpProvider1.SetHelpString(Me.txtPassword, resources.GetString("txtPassword.HelpString"))
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.Name = "txtPassword"
        Me.HelpProvider1.SetShowHelp(Me.txtPassword, CType(resources.GetObject("txtPassword.ShowHelp"), Boolean))
        '
        'btnOk
        '
        Me.HelpProvider1.SetHelpKeyword(Me.btnOk, resources.GetString("btnOk.HelpKeyword"))
        Me.HelpProvider1.SetHelpString(Me.btnOk, resources.GetString("btnOk.HelpString"))
        resources.ApplyResources(Me.btnOk, "btnOk")
        Me.btnOk.Name = "btnOk"
        Me.HelpProvider1.SetShowHelp(Me.btnOk, CType(resources.GetObject("btnOk.ShowHelp"), Boolean))
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.HelpProvider1.SetHelpKeyword(Me.btnCancel, resources.GetString("btnCancel.HelpKeyword"))
        Me.HelpProvider1.SetHelpString(Me.btnCancel, resources.GetString("btnCancel.HelpString"))
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.HelpProvider1.SetShowHelp(Me.btnCancel, CType(resources.GetObject("btnCancel.ShowHelp"), Boolean))
        '
        'lblServerName
        '
        resources.ApplyResources(Me.lblServerName, "lblServerName")
        Me.lblServerName.Name = "lblServerName"
        Me.HelpProvider1.SetShowHelp(Me.lblServerName, CType(resources.GetObject("lblServerName.ShowHelp"), Boolean))
        '
        'lblCopyright
        '
        Me.lblCopyright.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblCopyright, "lblCopyright")
        Me.lblCopyright.Name = "lblCopyright"
        Me.HelpProvider1.SetShowHelp(Me.lblCopyright, CType(resources.GetObject("lblCopyright.ShowHelp"), Boolean))
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblVersion, "lblVersion")
        Me.lblVersion.Name = "lblVersion"
        Me.HelpProvider1.SetShowHelp(Me.lblVersion, CType(resources.GetObject("lblVersion.ShowHelp"), Boolean))
        '
        'lblCompanyName
        '
        resources.ApplyResources(Me.lblCompanyName, "lblCompanyName")
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.HelpProvider1.SetShowHelp(Me.lblCompanyName, CType(resources.GetObject("lblCompanyName.ShowHelp"), Boolean))
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Image = My.Resources.Resources.FuelWiseLogo
        Me.LogoPictureBox.InitialImage = My.Resources.Resources.FuelWiseLogo
        resources.ApplyResources(Me.LogoPictureBox, "LogoPictureBox")
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.HelpProvider1.SetShowHelp(Me.LogoPictureBox, CType(resources.GetObject("LogoPictureBox.ShowHelp"), Boolean))
        Me.LogoPictureBox.TabStop = False
        '
        'cmbCompanyName
        '
        Me.cmbCompanyName.FormattingEnabled = True
        Me.HelpProvider1.SetHelpKeyword(Me.cmbCompanyName, resources.GetString("cmbCompanyName.HelpKeyword"))
        Me.HelpProvider1.SetHelpString(Me.cmbCompanyName, resources.GetString("cmbCompanyName.HelpString"))
        resources.ApplyResources(Me.cmbCompanyName, "cmbCompanyName")
        Me.cmbCompanyName.Name = "cmbCompanyName"
        Me.HelpProvider1.SetShowHelp(Me.cmbCompanyName, CType(resources.GetObject("cmbCompanyName.ShowHelp"), Boolean))
        Me.cmbCompanyName.TabStop = False
        '
        'cmbServerName
        '
        Me.cmbServerName.FormattingEnabled = True
        Me.HelpProvider1.SetHelpKeyword(Me.cmbServerName, resources.GetString("cmbServerName.HelpKeyword"))
        Me.HelpProvider1.SetHelpString(Me.cmbServerName, resources.GetString("cmbServerName.HelpString"))
        resources.ApplyResources(Me.cmbServerName, "cmbServerName")
        Me.cmbServerName.Name = "cmbServerName"
        Me.HelpProvider1.SetShowHelp(Me.cmbServerName, CType(resources.GetObject("cmbServerName.ShowHelp"), Boolean))
        Me.cmbServerName.TabStop = False
        '
        'chkUseSQLServerSecurity
        '
        resources.ApplyResources(Me.chkUseSQLServerSecurity, "chkUseSQLServerSecurity")
        Me.chkUseSQLServerSecurity.Name = "chkUseSQLServerSecurity"
        Me.HelpProvider1.SetShowHelp(Me.chkUseSQLServerSecurity, CType(resources.GetObject("chkUseSQLServerSecurity.ShowHelp"), Boolean))
        Me.chkUseSQLServerSecurity.UseVisualStyleBackColor = True
        '
        'lblInstructions
        '
        resources.ApplyResources(Me.lblInstructions, "lblInstructions")
        Me.lblInstructions.Name = "lblInstructions"
        '
        'LoginForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chkUseSQLServerSecurity)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.cmbServerName)
        Me.Controls.Add(Me.cmbCompanyName)
        Me.Controls.Add(Me.lblCompanyName)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblServerName)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtUserName)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.lblUserName)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.HelpProvider1.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.HelpProvider1.SetHelpString(Me, resources.GetString("$this.HelpString"))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LoginForm"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblServerName As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents cmbCompanyName As System.Windows.Forms.ComboBox
    Friend WithEvents cmbServerName As System.Windows.Forms.ComboBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents chkUseSQLServerSecurity As System.Windows.Forms.CheckBox
End Class
