<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LocationCodeEdit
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
        Me.txtLocationCode = New FuelControls.FuelTextBox()
        Me.grpStatus = New System.Windows.Forms.GroupBox()
        Me.chkActive = New FuelControls.FuelCheckBox()
        Me.phnFax = New FuelControls.FuelPhoneNumber()
        Me.lblFax = New System.Windows.Forms.Label()
        Me.phnPhone = New FuelControls.FuelPhoneNumber()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.lblActive = New System.Windows.Forms.Label()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtContact = New FuelControls.FuelTextBox()
        Me.lblContact = New System.Windows.Forms.Label()
        Me.txtEmail = New FuelControls.FuelTextBox()
        Me.lblLocationCode = New System.Windows.Forms.Label()
        Me.txtAddress = New FuelControls.FuelTextBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtCompanyName = New FuelControls.FuelTextBox()
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.grpStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtLocationCode
        '
        Me.txtLocationCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLocationCode.Location = New System.Drawing.Point(134, 85)
        Me.txtLocationCode.Name = "txtLocationCode"
        Me.txtLocationCode.Size = New System.Drawing.Size(220, 20)
        Me.txtLocationCode.TabIndex = 2
        Me.txtLocationCode.ValidText = ""
        '
        'grpStatus
        '
        Me.grpStatus.Controls.Add(Me.chkActive)
        Me.grpStatus.Controls.Add(Me.phnFax)
        Me.grpStatus.Controls.Add(Me.lblFax)
        Me.grpStatus.Controls.Add(Me.phnPhone)
        Me.grpStatus.Controls.Add(Me.lblPhone)
        Me.grpStatus.Controls.Add(Me.lblActive)
        Me.grpStatus.Location = New System.Drawing.Point(380, 85)
        Me.grpStatus.Name = "grpStatus"
        Me.grpStatus.Size = New System.Drawing.Size(247, 122)
        Me.grpStatus.TabIndex = 11
        Me.grpStatus.TabStop = False
        Me.grpStatus.Text = "Status:"
        '
        'chkActive
        '
        Me.chkActive.AutoSize = True
        Me.chkActive.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkActive.Location = New System.Drawing.Point(123, 29)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(44, 17)
        Me.chkActive.TabIndex = 1
        Me.chkActive.Text = "Yes"
        Me.chkActive.UseVisualStyleBackColor = True
        Me.chkActive.ValidValue = 0
        '
        'phnFax
        '
        Me.phnFax.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.phnFax.Location = New System.Drawing.Point(123, 81)
        Me.phnFax.MaxLength = 14
        Me.phnFax.Name = "phnFax"
        Me.phnFax.Size = New System.Drawing.Size(90, 20)
        Me.phnFax.TabIndex = 9
        Me.phnFax.ValidText = ""
        '
        'lblFax
        '
        Me.lblFax.AutoSize = True
        Me.lblFax.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblFax.Location = New System.Drawing.Point(20, 84)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(71, 13)
        Me.lblFax.TabIndex = 8
        Me.lblFax.Text = "lblFaxNumber"
        '
        'phnPhone
        '
        Me.phnPhone.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.phnPhone.Location = New System.Drawing.Point(123, 55)
        Me.phnPhone.MaxLength = 14
        Me.phnPhone.Name = "phnPhone"
        Me.phnPhone.Size = New System.Drawing.Size(90, 20)
        Me.phnPhone.TabIndex = 7
        Me.phnPhone.ValidText = ""
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = True
        Me.lblPhone.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPhone.Location = New System.Drawing.Point(20, 58)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(85, 13)
        Me.lblPhone.TabIndex = 6
        Me.lblPhone.Text = "lblPhoneNumber"
        '
        'lblActive
        '
        Me.lblActive.AutoSize = True
        Me.lblActive.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblActive.Location = New System.Drawing.Point(20, 30)
        Me.lblActive.Name = "lblActive"
        Me.lblActive.Size = New System.Drawing.Size(47, 13)
        Me.lblActive.TabIndex = 0
        Me.lblActive.Text = "lblActive"
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblEmail.Location = New System.Drawing.Point(36, 207)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(42, 13)
        Me.lblEmail.TabIndex = 7
        Me.lblEmail.Text = "lblEmail"
        '
        'txtContact
        '
        Me.txtContact.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtContact.Location = New System.Drawing.Point(134, 233)
        Me.txtContact.Name = "txtContact"
        Me.txtContact.Size = New System.Drawing.Size(220, 20)
        Me.txtContact.TabIndex = 10
        Me.txtContact.ValidText = ""
        '
        'lblContact
        '
        Me.lblContact.AutoSize = True
        Me.lblContact.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblContact.Location = New System.Drawing.Point(36, 236)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(54, 13)
        Me.lblContact.TabIndex = 9
        Me.lblContact.Text = "lblContact"
        '
        'txtEmail
        '
        Me.txtEmail.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEmail.Location = New System.Drawing.Point(134, 207)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(220, 20)
        Me.txtEmail.TabIndex = 8
        Me.txtEmail.ValidText = ""
        '
        'lblLocationCode
        '
        Me.lblLocationCode.AutoSize = True
        Me.lblLocationCode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLocationCode.Location = New System.Drawing.Point(36, 88)
        Me.lblLocationCode.Name = "lblLocationCode"
        Me.lblLocationCode.Size = New System.Drawing.Size(83, 13)
        Me.lblLocationCode.TabIndex = 1
        Me.lblLocationCode.Text = "lblLocationCode"
        '
        'txtAddress
        '
        Me.txtAddress.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAddress.Location = New System.Drawing.Point(134, 137)
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(220, 64)
        Me.txtAddress.TabIndex = 6
        Me.txtAddress.ValidText = ""
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAddress.Location = New System.Drawing.Point(36, 140)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(55, 13)
        Me.lblAddress.TabIndex = 5
        Me.lblAddress.Text = "lblAddress"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCompanyName.Location = New System.Drawing.Point(134, 111)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(220, 20)
        Me.txtCompanyName.TabIndex = 4
        Me.txtCompanyName.ValidText = ""
        '
        'lblCompanyName
        '
        Me.lblCompanyName.AutoSize = True
        Me.lblCompanyName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCompanyName.Location = New System.Drawing.Point(36, 114)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(89, 13)
        Me.lblCompanyName.TabIndex = 3
        Me.lblCompanyName.Text = "lblCompanyName"
        '
        'LocationCodeEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.txtLocationCode)
        Me.Controls.Add(Me.grpStatus)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.txtContact)
        Me.Controls.Add(Me.lblContact)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.lblLocationCode)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.txtCompanyName)
        Me.Controls.Add(Me.lblCompanyName)
        Me.Name = "LocationCodeEdit"
        Me.Size = New System.Drawing.Size(650, 326)
        Me.Controls.SetChildIndex(Me.lblCompanyName, 0)
        Me.Controls.SetChildIndex(Me.txtCompanyName, 0)
        Me.Controls.SetChildIndex(Me.lblAddress, 0)
        Me.Controls.SetChildIndex(Me.txtAddress, 0)
        Me.Controls.SetChildIndex(Me.lblLocationCode, 0)
        Me.Controls.SetChildIndex(Me.txtEmail, 0)
        Me.Controls.SetChildIndex(Me.lblContact, 0)
        Me.Controls.SetChildIndex(Me.txtContact, 0)
        Me.Controls.SetChildIndex(Me.lblEmail, 0)
        Me.Controls.SetChildIndex(Me.grpStatus, 0)
        Me.Controls.SetChildIndex(Me.txtLocationCode, 0)
        Me.grpStatus.ResumeLayout(False)
        Me.grpStatus.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtLocationCode As FuelControls.FuelTextBox
    Friend WithEvents grpStatus As System.Windows.Forms.GroupBox
    Friend WithEvents chkActive As FuelControls.FuelCheckBox
    Friend WithEvents phnFax As FuelControls.FuelPhoneNumber
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents phnPhone As FuelControls.FuelPhoneNumber
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents lblActive As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtContact As FuelControls.FuelTextBox
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents txtEmail As FuelControls.FuelTextBox
    Friend WithEvents lblLocationCode As System.Windows.Forms.Label
    Friend WithEvents txtAddress As FuelControls.FuelTextBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtCompanyName As FuelControls.FuelTextBox
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label

End Class
