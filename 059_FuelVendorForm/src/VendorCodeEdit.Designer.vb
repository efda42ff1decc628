<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VendorCodeEdit
    Inherits [FuelStdEditCtrl].EditControl

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer - do not modify
    'it using the Component Designer.
    'Do not modify it using the code editor.
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtVendorCode = New FuelControls.FuelTextBox
        Me.chkActive = New FuelControls.FuelCheckBox
        Me.tabVendor = New System.Windows.Forms.TabControl
        Me.tabInforation = New System.Windows.Forms.TabPage
        Me.grpStatus = New System.Windows.Forms.GroupBox
        Me.txtVendorNumber = New FuelControls.FuelTextBox
        Me.txtFedID = New FuelControls.FuelTextBox
        Me.lblVendorNumber = New System.Windows.Forms.Label
        Me.lblFedID = New System.Windows.Forms.Label
        Me.lblPONumber = New System.Windows.Forms.Label
        Me.lblNight = New System.Windows.Forms.Label
        Me.txtPONumber = New FuelControls.FuelTextBox
        Me.phnNight = New FuelControls.FuelPhoneNumber
        Me.phnPhone = New FuelControls.FuelPhoneNumber
        Me.lblFax = New System.Windows.Forms.Label
        Me.lblPhone = New System.Windows.Forms.Label
        Me.phnFax = New FuelControls.FuelPhoneNumber
        Me.lblName = New System.Windows.Forms.Label
        Me.txtVendorName = New FuelControls.FuelTextBox
        Me.lblAddress = New System.Windows.Forms.Label
        Me.txtEmail = New FuelControls.FuelTextBox
        Me.txtAddress1 = New FuelControls.FuelTextBox
        Me.lblEmail = New System.Windows.Forms.Label
        Me.txtAddress2 = New FuelControls.FuelTextBox
        Me.txtCity = New FuelControls.FuelTextBox
        Me.txtState = New FuelControls.FuelTextBox
        Me.txtPostalCode = New FuelControls.FuelTextBox
        Me.txtCountry = New FuelControls.FuelTextBox
        Me.lblCountry = New System.Windows.Forms.Label
        Me.lblContact = New System.Windows.Forms.Label
        Me.txtContact = New FuelControls.FuelTextBox
        Me.tabNotes = New System.Windows.Forms.TabPage
        Me.txtNotes = New FuelControls.FuelTextBox
        Me.lblVendorCode = New System.Windows.Forms.Label
        Me.lblActive = New System.Windows.Forms.Label
        Me.tabVendor.SuspendLayout()
        Me.tabInforation.SuspendLayout()
        Me.grpStatus.SuspendLayout()
        Me.tabNotes.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtVendorCode
        '
        Me.txtVendorCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtVendorCode.Location = New System.Drawing.Point(202, 72)
        Me.txtVendorCode.Name = "txtVendorCode"
        Me.txtVendorCode.Size = New System.Drawing.Size(220, 20)
        Me.txtVendorCode.TabIndex = 2
        Me.txtVendorCode.ValidText = ""
        '
        'chkActive
        '
        Me.chkActive.AutoSize = True
        Me.chkActive.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkActive.Location = New System.Drawing.Point(587, 74)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(44, 17)
        Me.chkActive.TabIndex = 4
        Me.chkActive.Text = "Yes"
        Me.chkActive.UseVisualStyleBackColor = True
        Me.chkActive.ValidValue = 0
        '
        'tabVendor
        '
        Me.tabVendor.Controls.Add(Me.tabInforation)
        Me.tabVendor.Controls.Add(Me.tabNotes)
        Me.tabVendor.Location = New System.Drawing.Point(19, 111)
        Me.tabVendor.Name = "tabVendor"
        Me.tabVendor.SelectedIndex = 0
        Me.tabVendor.Size = New System.Drawing.Size(718, 277)
        Me.tabVendor.TabIndex = 5
        '
        'tabInforation
        '
        Me.tabInforation.Controls.Add(Me.grpStatus)
        Me.tabInforation.Controls.Add(Me.lblName)
        Me.tabInforation.Controls.Add(Me.txtVendorName)
        Me.tabInforation.Controls.Add(Me.lblAddress)
        Me.tabInforation.Controls.Add(Me.txtEmail)
        Me.tabInforation.Controls.Add(Me.txtAddress1)
        Me.tabInforation.Controls.Add(Me.lblEmail)
        Me.tabInforation.Controls.Add(Me.txtAddress2)
        Me.tabInforation.Controls.Add(Me.txtCity)
        Me.tabInforation.Controls.Add(Me.txtState)
        Me.tabInforation.Controls.Add(Me.txtPostalCode)
        Me.tabInforation.Controls.Add(Me.txtCountry)
        Me.tabInforation.Controls.Add(Me.lblCountry)
        Me.tabInforation.Controls.Add(Me.lblContact)
        Me.tabInforation.Controls.Add(Me.txtContact)
        Me.tabInforation.Location = New System.Drawing.Point(4, 22)
        Me.tabInforation.Name = "tabInforation"
        Me.tabInforation.Padding = New System.Windows.Forms.Padding(3)
        Me.tabInforation.Size = New System.Drawing.Size(710, 251)
        Me.tabInforation.TabIndex = 0
        Me.tabInforation.Text = "tabInformation"
        Me.tabInforation.UseVisualStyleBackColor = True
        '
        'grpStatus
        '
        Me.grpStatus.Controls.Add(Me.txtVendorNumber)
        Me.grpStatus.Controls.Add(Me.txtFedID)
        Me.grpStatus.Controls.Add(Me.lblVendorNumber)
        Me.grpStatus.Controls.Add(Me.lblFedID)
        Me.grpStatus.Controls.Add(Me.lblPONumber)
        Me.grpStatus.Controls.Add(Me.lblNight)
        Me.grpStatus.Controls.Add(Me.txtPONumber)
        Me.grpStatus.Controls.Add(Me.phnNight)
        Me.grpStatus.Controls.Add(Me.phnPhone)
        Me.grpStatus.Controls.Add(Me.lblFax)
        Me.grpStatus.Controls.Add(Me.lblPhone)
        Me.grpStatus.Controls.Add(Me.phnFax)
        Me.grpStatus.Location = New System.Drawing.Point(415, 16)
        Me.grpStatus.Name = "grpStatus"
        Me.grpStatus.Size = New System.Drawing.Size(261, 197)
        Me.grpStatus.TabIndex = 14
        Me.grpStatus.TabStop = False
        Me.grpStatus.Text = "grpStatus"
        '
        'txtVendorNumber
        '
        Me.txtVendorNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtVendorNumber.Location = New System.Drawing.Point(122, 19)
        Me.txtVendorNumber.Name = "txtVendorNumber"
        Me.txtVendorNumber.Size = New System.Drawing.Size(100, 20)
        Me.txtVendorNumber.TabIndex = 1
        Me.txtVendorNumber.ValidText = ""
        '
        'txtFedID
        '
        Me.txtFedID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFedID.Location = New System.Drawing.Point(122, 152)
        Me.txtFedID.Name = "txtFedID"
        Me.txtFedID.Size = New System.Drawing.Size(100, 20)
        Me.txtFedID.TabIndex = 11
        Me.txtFedID.ValidText = ""
        '
        'lblVendorNumber
        '
        Me.lblVendorNumber.AutoSize = True
        Me.lblVendorNumber.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblVendorNumber.Location = New System.Drawing.Point(28, 22)
        Me.lblVendorNumber.Name = "lblVendorNumber"
        Me.lblVendorNumber.Size = New System.Drawing.Size(88, 13)
        Me.lblVendorNumber.TabIndex = 0
        Me.lblVendorNumber.Text = "lblVendorNumber"
        '
        'lblFedID
        '
        Me.lblFedID.AutoSize = True
        Me.lblFedID.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblFedID.Location = New System.Drawing.Point(28, 155)
        Me.lblFedID.Name = "lblFedID"
        Me.lblFedID.Size = New System.Drawing.Size(46, 13)
        Me.lblFedID.TabIndex = 10
        Me.lblFedID.Text = "lblFedID"
        '
        'lblPONumber
        '
        Me.lblPONumber.AutoSize = True
        Me.lblPONumber.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPONumber.Location = New System.Drawing.Point(28, 50)
        Me.lblPONumber.Name = "lblPONumber"
        Me.lblPONumber.Size = New System.Drawing.Size(66, 13)
        Me.lblPONumber.TabIndex = 2
        Me.lblPONumber.Text = "lblVendorPO"
        '
        'lblNight
        '
        Me.lblNight.AutoSize = True
        Me.lblNight.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNight.Location = New System.Drawing.Point(28, 129)
        Me.lblNight.Name = "lblNight"
        Me.lblNight.Size = New System.Drawing.Size(42, 13)
        Me.lblNight.TabIndex = 8
        Me.lblNight.Text = "lblNight"
        '
        'txtPONumber
        '
        Me.txtPONumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPONumber.Location = New System.Drawing.Point(122, 47)
        Me.txtPONumber.Name = "txtPONumber"
        Me.txtPONumber.Size = New System.Drawing.Size(100, 20)
        Me.txtPONumber.TabIndex = 3
        Me.txtPONumber.ValidText = ""
        '
        'phnNight
        '
        Me.phnNight.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.phnNight.Location = New System.Drawing.Point(122, 126)
        Me.phnNight.MaxLength = 14
        Me.phnNight.Name = "phnNight"
        Me.phnNight.Size = New System.Drawing.Size(90, 20)
        Me.phnNight.TabIndex = 9
        Me.phnNight.ValidText = ""
        '
        'phnPhone
        '
        Me.phnPhone.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.phnPhone.Location = New System.Drawing.Point(122, 74)
        Me.phnPhone.MaxLength = 14
        Me.phnPhone.Name = "phnPhone"
        Me.phnPhone.Size = New System.Drawing.Size(90, 20)
        Me.phnPhone.TabIndex = 5
        Me.phnPhone.ValidText = ""
        '
        'lblFax
        '
        Me.lblFax.AutoSize = True
        Me.lblFax.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblFax.Location = New System.Drawing.Point(28, 103)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(34, 13)
        Me.lblFax.TabIndex = 6
        Me.lblFax.Text = "lblFax"
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = True
        Me.lblPhone.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPhone.Location = New System.Drawing.Point(28, 77)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(48, 13)
        Me.lblPhone.TabIndex = 4
        Me.lblPhone.Text = "lblPhone"
        '
        'phnFax
        '
        Me.phnFax.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.phnFax.Location = New System.Drawing.Point(122, 100)
        Me.phnFax.MaxLength = 14
        Me.phnFax.Name = "phnFax"
        Me.phnFax.Size = New System.Drawing.Size(90, 20)
        Me.phnFax.TabIndex = 7
        Me.phnFax.ValidText = ""
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblName.Location = New System.Drawing.Point(28, 38)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(89, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "lblCompanyName"
        '
        'txtVendorName
        '
        Me.txtVendorName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtVendorName.Location = New System.Drawing.Point(128, 35)
        Me.txtVendorName.Name = "txtVendorName"
        Me.txtVendorName.Size = New System.Drawing.Size(260, 20)
        Me.txtVendorName.TabIndex = 1
        Me.txtVendorName.ValidText = ""
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAddress.Location = New System.Drawing.Point(28, 66)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(55, 13)
        Me.lblAddress.TabIndex = 2
        Me.lblAddress.Text = "lblAddress"
        '
        'txtEmail
        '
        Me.txtEmail.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEmail.Location = New System.Drawing.Point(128, 197)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(260, 20)
        Me.txtEmail.TabIndex = 13
        Me.txtEmail.ValidText = ""
        '
        'txtAddress1
        '
        Me.txtAddress1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAddress1.Location = New System.Drawing.Point(128, 63)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(260, 20)
        Me.txtAddress1.TabIndex = 3
        Me.txtAddress1.ValidText = ""
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblEmail.Location = New System.Drawing.Point(28, 200)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(42, 13)
        Me.lblEmail.TabIndex = 12
        Me.lblEmail.Text = "lblEmail"
        '
        'txtAddress2
        '
        Me.txtAddress2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAddress2.Location = New System.Drawing.Point(128, 90)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(260, 20)
        Me.txtAddress2.TabIndex = 4
        Me.txtAddress2.ValidText = ""
        '
        'txtCity
        '
        Me.txtCity.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCity.Location = New System.Drawing.Point(128, 116)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(123, 20)
        Me.txtCity.TabIndex = 5
        Me.txtCity.ValidText = ""
        '
        'txtState
        '
        Me.txtState.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtState.Location = New System.Drawing.Point(257, 116)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(36, 20)
        Me.txtState.TabIndex = 6
        Me.txtState.ValidText = ""
        '
        'txtPostalCode
        '
        Me.txtPostalCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPostalCode.Location = New System.Drawing.Point(299, 116)
        Me.txtPostalCode.Name = "txtPostalCode"
        Me.txtPostalCode.Size = New System.Drawing.Size(89, 20)
        Me.txtPostalCode.TabIndex = 7
        Me.txtPostalCode.ValidText = ""
        '
        'txtCountry
        '
        Me.txtCountry.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCountry.Location = New System.Drawing.Point(128, 142)
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.Size = New System.Drawing.Size(91, 20)
        Me.txtCountry.TabIndex = 9
        Me.txtCountry.ValidText = ""
        '
        'lblCountry
        '
        Me.lblCountry.AutoSize = True
        Me.lblCountry.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCountry.Location = New System.Drawing.Point(28, 145)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(53, 13)
        Me.lblCountry.TabIndex = 8
        Me.lblCountry.Text = "lblCountry"
        '
        'lblContact
        '
        Me.lblContact.AutoSize = True
        Me.lblContact.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblContact.Location = New System.Drawing.Point(28, 174)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(54, 13)
        Me.lblContact.TabIndex = 10
        Me.lblContact.Text = "lblContact"
        '
        'txtContact
        '
        Me.txtContact.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtContact.Location = New System.Drawing.Point(128, 171)
        Me.txtContact.Name = "txtContact"
        Me.txtContact.Size = New System.Drawing.Size(260, 20)
        Me.txtContact.TabIndex = 11
        Me.txtContact.ValidText = ""
        '
        'tabNotes
        '
        Me.tabNotes.Controls.Add(Me.txtNotes)
        Me.tabNotes.Location = New System.Drawing.Point(4, 22)
        Me.tabNotes.Name = "tabNotes"
        Me.tabNotes.Padding = New System.Windows.Forms.Padding(3)
        Me.tabNotes.Size = New System.Drawing.Size(710, 251)
        Me.tabNotes.TabIndex = 1
        Me.tabNotes.Text = "tabNotes"
        Me.tabNotes.UseVisualStyleBackColor = True
        '
        'txtNotes
        '
        Me.txtNotes.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNotes.Location = New System.Drawing.Point(21, 16)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(670, 215)
        Me.txtNotes.TabIndex = 0
        Me.txtNotes.ValidText = ""
        '
        'lblVendorCode
        '
        Me.lblVendorCode.AutoSize = True
        Me.lblVendorCode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblVendorCode.Location = New System.Drawing.Point(120, 75)
        Me.lblVendorCode.Name = "lblVendorCode"
        Me.lblVendorCode.Size = New System.Drawing.Size(76, 13)
        Me.lblVendorCode.TabIndex = 1
        Me.lblVendorCode.Text = "lblVendorCode"
        '
        'lblActive
        '
        Me.lblActive.AutoSize = True
        Me.lblActive.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblActive.Location = New System.Drawing.Point(519, 75)
        Me.lblActive.Name = "lblActive"
        Me.lblActive.Size = New System.Drawing.Size(47, 13)
        Me.lblActive.TabIndex = 3
        Me.lblActive.Text = "lblActive"
        '
        'VendorCodeEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.txtVendorCode)
        Me.Controls.Add(Me.chkActive)
        Me.Controls.Add(Me.tabVendor)
        Me.Controls.Add(Me.lblVendorCode)
        Me.Controls.Add(Me.lblActive)
        Me.Name = "VendorCodeEdit"
        Me.Size = New System.Drawing.Size(751, 403)
        Me.Controls.SetChildIndex(Me.lblActive, 0)
        Me.Controls.SetChildIndex(Me.lblVendorCode, 0)
        Me.Controls.SetChildIndex(Me.tabVendor, 0)
        Me.Controls.SetChildIndex(Me.chkActive, 0)
        Me.Controls.SetChildIndex(Me.txtVendorCode, 0)
        Me.tabVendor.ResumeLayout(False)
        Me.tabInforation.ResumeLayout(False)
        Me.tabInforation.PerformLayout()
        Me.grpStatus.ResumeLayout(False)
        Me.grpStatus.PerformLayout()
        Me.tabNotes.ResumeLayout(False)
        Me.tabNotes.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtVendorCode As FuelControls.FuelTextBox
    Friend WithEvents chkActive As FuelControls.FuelCheckBox
    Friend WithEvents tabVendor As System.Windows.Forms.TabControl
    Friend WithEvents tabInforation As System.Windows.Forms.TabPage
    Friend WithEvents grpStatus As System.Windows.Forms.GroupBox
    Friend WithEvents txtVendorNumber As FuelControls.FuelTextBox
    Friend WithEvents txtFedID As FuelControls.FuelTextBox
    Friend WithEvents lblVendorNumber As System.Windows.Forms.Label
    Friend WithEvents lblFedID As System.Windows.Forms.Label
    Friend WithEvents lblPONumber As System.Windows.Forms.Label
    Friend WithEvents lblNight As System.Windows.Forms.Label
    Friend WithEvents txtPONumber As FuelControls.FuelTextBox
    Friend WithEvents phnNight As FuelControls.FuelPhoneNumber
    Friend WithEvents phnPhone As FuelControls.FuelPhoneNumber
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents phnFax As FuelControls.FuelPhoneNumber
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtVendorName As FuelControls.FuelTextBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtEmail As FuelControls.FuelTextBox
    Friend WithEvents txtAddress1 As FuelControls.FuelTextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtAddress2 As FuelControls.FuelTextBox
    Friend WithEvents txtCity As FuelControls.FuelTextBox
    Friend WithEvents txtState As FuelControls.FuelTextBox
    Friend WithEvents txtPostalCode As FuelControls.FuelTextBox
    Friend WithEvents txtCountry As FuelControls.FuelTextBox
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents txtContact As FuelControls.FuelTextBox
    Friend WithEvents tabNotes As System.Windows.Forms.TabPage
    Friend WithEvents txtNotes As FuelControls.FuelTextBox
    Friend WithEvents lblVendorCode As System.Windows.Forms.Label
    Friend WithEvents lblActive As System.Windows.Forms.Label

End Class
