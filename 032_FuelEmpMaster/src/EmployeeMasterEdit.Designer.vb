<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
 Partial Class EmployeeMasterEdit
    Inherits FuelStdEditCtrl.EditControl

    'UserControl1 overrides dispose to clean up the component list.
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
        Me.tabEmployee = New System.Windows.Forms.TabControl
        Me.tabInformation = New System.Windows.Forms.TabPage
        Me.listLocation = New FuelListBox.FuelListBox
        Me.lblLocation = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.txtTitle = New FuelControls.FuelTextBox
        Me.txtLastName = New FuelControls.FuelTextBox
        Me.txtMiddleInitial = New FuelControls.FuelTextBox
        Me.listDepartment = New FuelListBox.FuelListBox
        Me.lblDepartment = New System.Windows.Forms.Label
        Me.grpStatus = New System.Windows.Forms.GroupBox
        Me.lblPagerNumber = New System.Windows.Forms.Label
        Me.phnPager = New FuelControls.FuelPhoneNumber
        Me.lblExtension = New System.Windows.Forms.Label
        Me.lblCellNumber = New System.Windows.Forms.Label
        Me.txtExtension = New FuelControls.FuelTextBox
        Me.phnCell = New FuelControls.FuelPhoneNumber
        Me.phnWorkNumber = New FuelControls.FuelPhoneNumber
        Me.lblHomeNumber = New System.Windows.Forms.Label
        Me.lblWorkNumber = New System.Windows.Forms.Label
        Me.phnHomeNumber = New FuelControls.FuelPhoneNumber
        Me.lblName = New System.Windows.Forms.Label
        Me.txtFirstName = New FuelControls.FuelTextBox
        Me.lblAddress = New System.Windows.Forms.Label
        Me.txtEmail = New FuelControls.FuelTextBox
        Me.txtAddress = New FuelControls.FuelTextBox
        Me.lblEmail = New System.Windows.Forms.Label
        Me.txtCity = New FuelControls.FuelTextBox
        Me.txtState = New FuelControls.FuelTextBox
        Me.txtPostalCode = New FuelControls.FuelTextBox
        Me.txtCountry = New FuelControls.FuelTextBox
        Me.lblCountry = New System.Windows.Forms.Label
        Me.tabStatus = New System.Windows.Forms.TabPage
        Me.phnEmergencyNumber = New FuelControls.FuelPhoneNumber
        Me.lblDateTerminated = New System.Windows.Forms.Label
        Me.lblEmergencyNumber = New System.Windows.Forms.Label
        Me.lblSocSecNumber = New System.Windows.Forms.Label
        Me.dDateTerminated = New FuelControls.FuelDate
        Me.lblEmployeeNumber = New System.Windows.Forms.Label
        Me.dDateHired = New FuelControls.FuelDate
        Me.txtSocSecNumber = New FuelControls.FuelTextBox
        Me.dBirthDate = New FuelControls.FuelDate
        Me.txtEmergencyContact = New FuelControls.FuelTextBox
        Me.lblEmergencyContact = New System.Windows.Forms.Label
        Me.lblBirthDate = New System.Windows.Forms.Label
        Me.lblDateHired = New System.Windows.Forms.Label
        Me.txtEmployeeNumber = New FuelControls.FuelTextBox
        Me.tabNotes = New System.Windows.Forms.TabPage
        Me.txtNotes = New FuelControls.FuelTextBox
        Me.chkActiveEmployee = New FuelControls.FuelCheckBox
        Me.txtEmployeeCode = New FuelControls.FuelTextBox
        Me.lblActiveEmployee = New System.Windows.Forms.Label
        Me.lblEmployeeCode = New System.Windows.Forms.Label
        Me.tabEmployee.SuspendLayout()
        Me.tabInformation.SuspendLayout()
        Me.grpStatus.SuspendLayout()
        Me.tabStatus.SuspendLayout()
        Me.tabNotes.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabEmployee
        '
        Me.tabEmployee.Controls.Add(Me.tabInformation)
        Me.tabEmployee.Controls.Add(Me.tabStatus)
        Me.tabEmployee.Controls.Add(Me.tabNotes)
        Me.tabEmployee.Location = New System.Drawing.Point(18, 106)
        Me.tabEmployee.Name = "tabEmployee"
        Me.tabEmployee.SelectedIndex = 0
        Me.tabEmployee.Size = New System.Drawing.Size(691, 348)
        Me.tabEmployee.TabIndex = 5
        '
        'tabInformation
        '
        Me.tabInformation.Controls.Add(Me.listLocation)
        Me.tabInformation.Controls.Add(Me.lblLocation)
        Me.tabInformation.Controls.Add(Me.lblTitle)
        Me.tabInformation.Controls.Add(Me.txtTitle)
        Me.tabInformation.Controls.Add(Me.txtLastName)
        Me.tabInformation.Controls.Add(Me.txtMiddleInitial)
        Me.tabInformation.Controls.Add(Me.listDepartment)
        Me.tabInformation.Controls.Add(Me.lblDepartment)
        Me.tabInformation.Controls.Add(Me.grpStatus)
        Me.tabInformation.Controls.Add(Me.lblName)
        Me.tabInformation.Controls.Add(Me.txtFirstName)
        Me.tabInformation.Controls.Add(Me.lblAddress)
        Me.tabInformation.Controls.Add(Me.txtEmail)
        Me.tabInformation.Controls.Add(Me.txtAddress)
        Me.tabInformation.Controls.Add(Me.lblEmail)
        Me.tabInformation.Controls.Add(Me.txtCity)
        Me.tabInformation.Controls.Add(Me.txtState)
        Me.tabInformation.Controls.Add(Me.txtPostalCode)
        Me.tabInformation.Controls.Add(Me.txtCountry)
        Me.tabInformation.Controls.Add(Me.lblCountry)
        Me.tabInformation.Location = New System.Drawing.Point(4, 22)
        Me.tabInformation.Name = "tabInformation"
        Me.tabInformation.Padding = New System.Windows.Forms.Padding(3)
        Me.tabInformation.Size = New System.Drawing.Size(683, 322)
        Me.tabInformation.TabIndex = 0
        Me.tabInformation.Text = "tabInformation"
        Me.tabInformation.UseVisualStyleBackColor = True
        '
        'listLocation
        '
        Me.listLocation.BackColor = System.Drawing.Color.Transparent
        Me.listLocation.DepartmentID = 0
        Me.listLocation.Location = New System.Drawing.Point(119, 233)
        Me.listLocation.LocationID = 0
        Me.listLocation.Name = "listLocation"
        Me.listLocation.PrimaryKey = 0
        Me.listLocation.ShowShortCut = True
        Me.listLocation.Size = New System.Drawing.Size(260, 21)
        Me.listLocation.TabIndex = 16
        Me.listLocation.ValidText = "UNKNOWN"
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLocation.Location = New System.Drawing.Point(44, 236)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(58, 13)
        Me.lblLocation.TabIndex = 15
        Me.lblLocation.Text = "lblLocation"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTitle.Location = New System.Drawing.Point(44, 69)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(37, 13)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "lblTitle"
        '
        'txtTitle
        '
        Me.txtTitle.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTitle.Location = New System.Drawing.Point(119, 66)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(271, 20)
        Me.txtTitle.TabIndex = 5
        Me.txtTitle.ValidText = ""
        '
        'txtLastName
        '
        Me.txtLastName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLastName.Location = New System.Drawing.Point(255, 30)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(135, 20)
        Me.txtLastName.TabIndex = 3
        Me.txtLastName.ValidText = ""
        '
        'txtMiddleInitial
        '
        Me.txtMiddleInitial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMiddleInitial.Location = New System.Drawing.Point(225, 30)
        Me.txtMiddleInitial.Name = "txtMiddleInitial"
        Me.txtMiddleInitial.Size = New System.Drawing.Size(24, 20)
        Me.txtMiddleInitial.TabIndex = 2
        Me.txtMiddleInitial.ValidText = ""
        '
        'listDepartment
        '
        Me.listDepartment.BackColor = System.Drawing.Color.Transparent
        Me.listDepartment.DepartmentID = 0
        Me.listDepartment.Location = New System.Drawing.Point(119, 206)
        Me.listDepartment.LocationID = 0
        Me.listDepartment.Name = "listDepartment"
        Me.listDepartment.PrimaryKey = 0
        Me.listDepartment.ShowShortCut = True
        Me.listDepartment.Size = New System.Drawing.Size(260, 21)
        Me.listDepartment.TabIndex = 14
        Me.listDepartment.ValidText = "UNKNOWN"
        '
        'lblDepartment
        '
        Me.lblDepartment.AutoSize = True
        Me.lblDepartment.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDepartment.Location = New System.Drawing.Point(44, 209)
        Me.lblDepartment.Name = "lblDepartment"
        Me.lblDepartment.Size = New System.Drawing.Size(72, 13)
        Me.lblDepartment.TabIndex = 13
        Me.lblDepartment.Text = "lblDepartment"
        '
        'grpStatus
        '
        Me.grpStatus.Controls.Add(Me.lblPagerNumber)
        Me.grpStatus.Controls.Add(Me.phnPager)
        Me.grpStatus.Controls.Add(Me.lblExtension)
        Me.grpStatus.Controls.Add(Me.lblCellNumber)
        Me.grpStatus.Controls.Add(Me.txtExtension)
        Me.grpStatus.Controls.Add(Me.phnCell)
        Me.grpStatus.Controls.Add(Me.phnWorkNumber)
        Me.grpStatus.Controls.Add(Me.lblHomeNumber)
        Me.grpStatus.Controls.Add(Me.lblWorkNumber)
        Me.grpStatus.Controls.Add(Me.phnHomeNumber)
        Me.grpStatus.Location = New System.Drawing.Point(443, 30)
        Me.grpStatus.Name = "grpStatus"
        Me.grpStatus.Size = New System.Drawing.Size(217, 197)
        Me.grpStatus.TabIndex = 19
        Me.grpStatus.TabStop = False
        Me.grpStatus.Text = "grpStatus"
        '
        'lblPagerNumber
        '
        Me.lblPagerNumber.AutoSize = True
        Me.lblPagerNumber.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPagerNumber.Location = New System.Drawing.Point(15, 144)
        Me.lblPagerNumber.Name = "lblPagerNumber"
        Me.lblPagerNumber.Size = New System.Drawing.Size(45, 13)
        Me.lblPagerNumber.TabIndex = 8
        Me.lblPagerNumber.Text = "lblPager"
        '
        'phnPager
        '
        Me.phnPager.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.phnPager.Location = New System.Drawing.Point(106, 141)
        Me.phnPager.MaxLength = 14
        Me.phnPager.Name = "phnPager"
        Me.phnPager.Size = New System.Drawing.Size(90, 20)
        Me.phnPager.TabIndex = 9
        Me.phnPager.ValidText = ""
        '
        'lblExtension
        '
        Me.lblExtension.AutoSize = True
        Me.lblExtension.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblExtension.Location = New System.Drawing.Point(15, 65)
        Me.lblExtension.Name = "lblExtension"
        Me.lblExtension.Size = New System.Drawing.Size(63, 13)
        Me.lblExtension.TabIndex = 2
        Me.lblExtension.Text = "lblExtension"
        '
        'lblCellNumber
        '
        Me.lblCellNumber.AutoSize = True
        Me.lblCellNumber.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCellNumber.Location = New System.Drawing.Point(15, 118)
        Me.lblCellNumber.Name = "lblCellNumber"
        Me.lblCellNumber.Size = New System.Drawing.Size(34, 13)
        Me.lblCellNumber.TabIndex = 6
        Me.lblCellNumber.Text = "lblCell"
        '
        'txtExtension
        '
        Me.txtExtension.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtExtension.Location = New System.Drawing.Point(106, 62)
        Me.txtExtension.Name = "txtExtension"
        Me.txtExtension.Size = New System.Drawing.Size(53, 20)
        Me.txtExtension.TabIndex = 3
        Me.txtExtension.ValidText = ""
        '
        'phnCell
        '
        Me.phnCell.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.phnCell.Location = New System.Drawing.Point(106, 115)
        Me.phnCell.MaxLength = 14
        Me.phnCell.Name = "phnCell"
        Me.phnCell.Size = New System.Drawing.Size(90, 20)
        Me.phnCell.TabIndex = 7
        Me.phnCell.ValidText = ""
        '
        'phnWorkNumber
        '
        Me.phnWorkNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.phnWorkNumber.Location = New System.Drawing.Point(106, 36)
        Me.phnWorkNumber.MaxLength = 14
        Me.phnWorkNumber.Name = "phnWorkNumber"
        Me.phnWorkNumber.Size = New System.Drawing.Size(90, 20)
        Me.phnWorkNumber.TabIndex = 1
        Me.phnWorkNumber.ValidText = ""
        '
        'lblHomeNumber
        '
        Me.lblHomeNumber.AutoSize = True
        Me.lblHomeNumber.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblHomeNumber.Location = New System.Drawing.Point(15, 91)
        Me.lblHomeNumber.Name = "lblHomeNumber"
        Me.lblHomeNumber.Size = New System.Drawing.Size(82, 13)
        Me.lblHomeNumber.TabIndex = 4
        Me.lblHomeNumber.Text = "lblHomeNumber"
        '
        'lblWorkNumber
        '
        Me.lblWorkNumber.AutoSize = True
        Me.lblWorkNumber.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblWorkNumber.Location = New System.Drawing.Point(15, 39)
        Me.lblWorkNumber.Name = "lblWorkNumber"
        Me.lblWorkNumber.Size = New System.Drawing.Size(48, 13)
        Me.lblWorkNumber.TabIndex = 0
        Me.lblWorkNumber.Text = "lblPhone"
        '
        'phnHomeNumber
        '
        Me.phnHomeNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.phnHomeNumber.Location = New System.Drawing.Point(106, 88)
        Me.phnHomeNumber.MaxLength = 14
        Me.phnHomeNumber.Name = "phnHomeNumber"
        Me.phnHomeNumber.Size = New System.Drawing.Size(90, 20)
        Me.phnHomeNumber.TabIndex = 5
        Me.phnHomeNumber.ValidText = ""
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblName.Location = New System.Drawing.Point(44, 33)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(45, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "lblName"
        '
        'txtFirstName
        '
        Me.txtFirstName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFirstName.Location = New System.Drawing.Point(119, 30)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(100, 20)
        Me.txtFirstName.TabIndex = 1
        Me.txtFirstName.ValidText = ""
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAddress.Location = New System.Drawing.Point(44, 105)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(55, 13)
        Me.lblAddress.TabIndex = 6
        Me.lblAddress.Text = "lblAddress"
        '
        'txtEmail
        '
        Me.txtEmail.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEmail.Location = New System.Drawing.Point(119, 268)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(271, 20)
        Me.txtEmail.TabIndex = 18
        Me.txtEmail.ValidText = ""
        '
        'txtAddress
        '
        Me.txtAddress.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAddress.Location = New System.Drawing.Point(119, 102)
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(271, 35)
        Me.txtAddress.TabIndex = 7
        Me.txtAddress.ValidText = ""
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblEmail.Location = New System.Drawing.Point(44, 271)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(42, 13)
        Me.lblEmail.TabIndex = 17
        Me.lblEmail.Text = "lblEmail"
        '
        'txtCity
        '
        Me.txtCity.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCity.Location = New System.Drawing.Point(119, 143)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(130, 20)
        Me.txtCity.TabIndex = 8
        Me.txtCity.ValidText = ""
        '
        'txtState
        '
        Me.txtState.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtState.Location = New System.Drawing.Point(255, 143)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(43, 20)
        Me.txtState.TabIndex = 9
        Me.txtState.ValidText = ""
        '
        'txtPostalCode
        '
        Me.txtPostalCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPostalCode.Location = New System.Drawing.Point(305, 143)
        Me.txtPostalCode.Name = "txtPostalCode"
        Me.txtPostalCode.Size = New System.Drawing.Size(85, 20)
        Me.txtPostalCode.TabIndex = 10
        Me.txtPostalCode.ValidText = ""
        '
        'txtCountry
        '
        Me.txtCountry.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCountry.Location = New System.Drawing.Point(119, 169)
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.Size = New System.Drawing.Size(130, 20)
        Me.txtCountry.TabIndex = 12
        Me.txtCountry.ValidText = ""
        '
        'lblCountry
        '
        Me.lblCountry.AutoSize = True
        Me.lblCountry.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCountry.Location = New System.Drawing.Point(44, 172)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(53, 13)
        Me.lblCountry.TabIndex = 11
        Me.lblCountry.Text = "lblCountry"
        '
        'tabStatus
        '
        Me.tabStatus.Controls.Add(Me.phnEmergencyNumber)
        Me.tabStatus.Controls.Add(Me.lblDateTerminated)
        Me.tabStatus.Controls.Add(Me.lblEmergencyNumber)
        Me.tabStatus.Controls.Add(Me.lblSocSecNumber)
        Me.tabStatus.Controls.Add(Me.dDateTerminated)
        Me.tabStatus.Controls.Add(Me.lblEmployeeNumber)
        Me.tabStatus.Controls.Add(Me.dDateHired)
        Me.tabStatus.Controls.Add(Me.txtSocSecNumber)
        Me.tabStatus.Controls.Add(Me.dBirthDate)
        Me.tabStatus.Controls.Add(Me.txtEmergencyContact)
        Me.tabStatus.Controls.Add(Me.lblEmergencyContact)
        Me.tabStatus.Controls.Add(Me.lblBirthDate)
        Me.tabStatus.Controls.Add(Me.lblDateHired)
        Me.tabStatus.Controls.Add(Me.txtEmployeeNumber)
        Me.tabStatus.Location = New System.Drawing.Point(4, 22)
        Me.tabStatus.Name = "tabStatus"
        Me.tabStatus.Size = New System.Drawing.Size(683, 322)
        Me.tabStatus.TabIndex = 2
        Me.tabStatus.Text = "tabStatus"
        Me.tabStatus.UseVisualStyleBackColor = True
        '
        'phnEmergencyNumber
        '
        Me.phnEmergencyNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.phnEmergencyNumber.Location = New System.Drawing.Point(306, 219)
        Me.phnEmergencyNumber.MaxLength = 14
        Me.phnEmergencyNumber.Name = "phnEmergencyNumber"
        Me.phnEmergencyNumber.Size = New System.Drawing.Size(90, 20)
        Me.phnEmergencyNumber.TabIndex = 13
        Me.phnEmergencyNumber.ValidText = ""
        '
        'lblDateTerminated
        '
        Me.lblDateTerminated.AutoSize = True
        Me.lblDateTerminated.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDateTerminated.Location = New System.Drawing.Point(184, 168)
        Me.lblDateTerminated.Name = "lblDateTerminated"
        Me.lblDateTerminated.Size = New System.Drawing.Size(93, 13)
        Me.lblDateTerminated.TabIndex = 8
        Me.lblDateTerminated.Text = "lblDateTerminated"
        '
        'lblEmergencyNumber
        '
        Me.lblEmergencyNumber.AutoSize = True
        Me.lblEmergencyNumber.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblEmergencyNumber.Location = New System.Drawing.Point(185, 221)
        Me.lblEmergencyNumber.Name = "lblEmergencyNumber"
        Me.lblEmergencyNumber.Size = New System.Drawing.Size(48, 13)
        Me.lblEmergencyNumber.TabIndex = 12
        Me.lblEmergencyNumber.Text = "lblPhone"
        '
        'lblSocSecNumber
        '
        Me.lblSocSecNumber.AutoSize = True
        Me.lblSocSecNumber.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSocSecNumber.Location = New System.Drawing.Point(184, 89)
        Me.lblSocSecNumber.Name = "lblSocSecNumber"
        Me.lblSocSecNumber.Size = New System.Drawing.Size(92, 13)
        Me.lblSocSecNumber.TabIndex = 2
        Me.lblSocSecNumber.Text = "lblSocSecNumber"
        '
        'dDateTerminated
        '
        Me.dDateTerminated.Location = New System.Drawing.Point(306, 165)
        Me.dDateTerminated.Name = "dDateTerminated"
        Me.dDateTerminated.Size = New System.Drawing.Size(75, 20)
        Me.dDateTerminated.TabIndex = 9
        '
        'lblEmployeeNumber
        '
        Me.lblEmployeeNumber.AutoSize = True
        Me.lblEmployeeNumber.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblEmployeeNumber.Location = New System.Drawing.Point(184, 63)
        Me.lblEmployeeNumber.Name = "lblEmployeeNumber"
        Me.lblEmployeeNumber.Size = New System.Drawing.Size(100, 13)
        Me.lblEmployeeNumber.TabIndex = 0
        Me.lblEmployeeNumber.Text = "lblEmployeeNumber"
        '
        'dDateHired
        '
        Me.dDateHired.Location = New System.Drawing.Point(306, 138)
        Me.dDateHired.Name = "dDateHired"
        Me.dDateHired.Size = New System.Drawing.Size(75, 20)
        Me.dDateHired.TabIndex = 7
        '
        'txtSocSecNumber
        '
        Me.txtSocSecNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSocSecNumber.Location = New System.Drawing.Point(306, 86)
        Me.txtSocSecNumber.Name = "txtSocSecNumber"
        Me.txtSocSecNumber.Size = New System.Drawing.Size(115, 20)
        Me.txtSocSecNumber.TabIndex = 3
        Me.txtSocSecNumber.ValidText = ""
        '
        'dBirthDate
        '
        Me.dBirthDate.Location = New System.Drawing.Point(306, 113)
        Me.dBirthDate.Name = "dBirthDate"
        Me.dBirthDate.Size = New System.Drawing.Size(75, 20)
        Me.dBirthDate.TabIndex = 5
        '
        'txtEmergencyContact
        '
        Me.txtEmergencyContact.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEmergencyContact.Location = New System.Drawing.Point(306, 191)
        Me.txtEmergencyContact.Name = "txtEmergencyContact"
        Me.txtEmergencyContact.Size = New System.Drawing.Size(212, 20)
        Me.txtEmergencyContact.TabIndex = 11
        Me.txtEmergencyContact.ValidText = ""
        '
        'lblEmergencyContact
        '
        Me.lblEmergencyContact.AutoSize = True
        Me.lblEmergencyContact.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblEmergencyContact.Location = New System.Drawing.Point(185, 194)
        Me.lblEmergencyContact.Name = "lblEmergencyContact"
        Me.lblEmergencyContact.Size = New System.Drawing.Size(107, 13)
        Me.lblEmergencyContact.TabIndex = 10
        Me.lblEmergencyContact.Text = "lblEmergencyContact"
        '
        'lblBirthDate
        '
        Me.lblBirthDate.AutoSize = True
        Me.lblBirthDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblBirthDate.Location = New System.Drawing.Point(184, 116)
        Me.lblBirthDate.Name = "lblBirthDate"
        Me.lblBirthDate.Size = New System.Drawing.Size(61, 13)
        Me.lblBirthDate.TabIndex = 4
        Me.lblBirthDate.Text = "lblBirthDate"
        '
        'lblDateHired
        '
        Me.lblDateHired.AutoSize = True
        Me.lblDateHired.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDateHired.Location = New System.Drawing.Point(184, 141)
        Me.lblDateHired.Name = "lblDateHired"
        Me.lblDateHired.Size = New System.Drawing.Size(65, 13)
        Me.lblDateHired.TabIndex = 6
        Me.lblDateHired.Text = "lblDateHired"
        '
        'txtEmployeeNumber
        '
        Me.txtEmployeeNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEmployeeNumber.Location = New System.Drawing.Point(306, 60)
        Me.txtEmployeeNumber.Name = "txtEmployeeNumber"
        Me.txtEmployeeNumber.Size = New System.Drawing.Size(79, 20)
        Me.txtEmployeeNumber.TabIndex = 1
        Me.txtEmployeeNumber.ValidText = ""
        '
        'tabNotes
        '
        Me.tabNotes.Controls.Add(Me.txtNotes)
        Me.tabNotes.Location = New System.Drawing.Point(4, 22)
        Me.tabNotes.Name = "tabNotes"
        Me.tabNotes.Padding = New System.Windows.Forms.Padding(3)
        Me.tabNotes.Size = New System.Drawing.Size(683, 322)
        Me.tabNotes.TabIndex = 1
        Me.tabNotes.Text = "tabNotes"
        Me.tabNotes.UseVisualStyleBackColor = True
        '
        'txtNotes
        '
        Me.txtNotes.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNotes.Location = New System.Drawing.Point(18, 19)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(647, 283)
        Me.txtNotes.TabIndex = 0
        Me.txtNotes.ValidText = ""
        '
        'chkActiveEmployee
        '
        Me.chkActiveEmployee.AutoSize = True
        Me.chkActiveEmployee.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkActiveEmployee.Location = New System.Drawing.Point(546, 72)
        Me.chkActiveEmployee.Name = "chkActiveEmployee"
        Me.chkActiveEmployee.Size = New System.Drawing.Size(44, 17)
        Me.chkActiveEmployee.TabIndex = 4
        Me.chkActiveEmployee.Text = "Yes"
        Me.chkActiveEmployee.UseVisualStyleBackColor = True
        Me.chkActiveEmployee.ValidValue = 0
        '
        'txtEmployeeCode
        '
        Me.txtEmployeeCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEmployeeCode.Location = New System.Drawing.Point(192, 70)
        Me.txtEmployeeCode.Name = "txtEmployeeCode"
        Me.txtEmployeeCode.Size = New System.Drawing.Size(220, 20)
        Me.txtEmployeeCode.TabIndex = 2
        Me.txtEmployeeCode.ValidText = ""
        '
        'lblActiveEmployee
        '
        Me.lblActiveEmployee.AutoSize = True
        Me.lblActiveEmployee.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblActiveEmployee.Location = New System.Drawing.Point(447, 73)
        Me.lblActiveEmployee.Name = "lblActiveEmployee"
        Me.lblActiveEmployee.Size = New System.Drawing.Size(93, 13)
        Me.lblActiveEmployee.TabIndex = 3
        Me.lblActiveEmployee.Text = "lblActiveEmployee"
        '
        'lblEmployeeCode
        '
        Me.lblEmployeeCode.AutoSize = True
        Me.lblEmployeeCode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblEmployeeCode.Location = New System.Drawing.Point(98, 73)
        Me.lblEmployeeCode.Name = "lblEmployeeCode"
        Me.lblEmployeeCode.Size = New System.Drawing.Size(88, 13)
        Me.lblEmployeeCode.TabIndex = 1
        Me.lblEmployeeCode.Text = "lblEmployeeCode"
        '
        'EmployeeMasterEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.tabEmployee)
        Me.Controls.Add(Me.chkActiveEmployee)
        Me.Controls.Add(Me.txtEmployeeCode)
        Me.Controls.Add(Me.lblActiveEmployee)
        Me.Controls.Add(Me.lblEmployeeCode)
        Me.Name = "EmployeeMasterEdit"
        Me.Size = New System.Drawing.Size(723, 471)
        Me.Controls.SetChildIndex(Me.lblEmployeeCode, 0)
        Me.Controls.SetChildIndex(Me.lblActiveEmployee, 0)
        Me.Controls.SetChildIndex(Me.txtEmployeeCode, 0)
        Me.Controls.SetChildIndex(Me.chkActiveEmployee, 0)
        Me.Controls.SetChildIndex(Me.tabEmployee, 0)
        Me.tabEmployee.ResumeLayout(False)
        Me.tabInformation.ResumeLayout(False)
        Me.tabInformation.PerformLayout()
        Me.grpStatus.ResumeLayout(False)
        Me.grpStatus.PerformLayout()
        Me.tabStatus.ResumeLayout(False)
        Me.tabStatus.PerformLayout()
        Me.tabNotes.ResumeLayout(False)
        Me.tabNotes.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tabEmployee As System.Windows.Forms.TabControl
    Friend WithEvents tabInformation As System.Windows.Forms.TabPage
    Friend WithEvents listLocation As FuelListBox.FuelListBox
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtTitle As FuelControls.FuelTextBox
    Friend WithEvents txtLastName As FuelControls.FuelTextBox
    Friend WithEvents txtMiddleInitial As FuelControls.FuelTextBox
    Friend WithEvents listDepartment As FuelListBox.FuelListBox
    Friend WithEvents lblDepartment As System.Windows.Forms.Label
    Friend WithEvents grpStatus As System.Windows.Forms.GroupBox
    Friend WithEvents lblPagerNumber As System.Windows.Forms.Label
    Friend WithEvents phnPager As FuelControls.FuelPhoneNumber
    Friend WithEvents lblExtension As System.Windows.Forms.Label
    Friend WithEvents lblCellNumber As System.Windows.Forms.Label
    Friend WithEvents txtExtension As FuelControls.FuelTextBox
    Friend WithEvents phnCell As FuelControls.FuelPhoneNumber
    Friend WithEvents phnWorkNumber As FuelControls.FuelPhoneNumber
    Friend WithEvents lblHomeNumber As System.Windows.Forms.Label
    Friend WithEvents lblWorkNumber As System.Windows.Forms.Label
    Friend WithEvents phnHomeNumber As FuelControls.FuelPhoneNumber
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtFirstName As FuelControls.FuelTextBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtEmail As FuelControls.FuelTextBox
    Friend WithEvents txtAddress As FuelControls.FuelTextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtCity As FuelControls.FuelTextBox
    Friend WithEvents txtState As FuelControls.FuelTextBox
    Friend WithEvents txtPostalCode As FuelControls.FuelTextBox
    Friend WithEvents txtCountry As FuelControls.FuelTextBox
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents tabStatus As System.Windows.Forms.TabPage
    Friend WithEvents phnEmergencyNumber As FuelControls.FuelPhoneNumber
    Friend WithEvents lblDateTerminated As System.Windows.Forms.Label
    Friend WithEvents lblEmergencyNumber As System.Windows.Forms.Label
    Friend WithEvents lblSocSecNumber As System.Windows.Forms.Label
    Friend WithEvents dDateTerminated As FuelControls.FuelDate
    Friend WithEvents lblEmployeeNumber As System.Windows.Forms.Label
    Friend WithEvents dDateHired As FuelControls.FuelDate
    Friend WithEvents txtSocSecNumber As FuelControls.FuelTextBox
    Friend WithEvents dBirthDate As FuelControls.FuelDate
    Friend WithEvents txtEmergencyContact As FuelControls.FuelTextBox
    Friend WithEvents lblEmergencyContact As System.Windows.Forms.Label
    Friend WithEvents lblBirthDate As System.Windows.Forms.Label
    Friend WithEvents lblDateHired As System.Windows.Forms.Label
    Friend WithEvents txtEmployeeNumber As FuelControls.FuelTextBox
    Friend WithEvents tabNotes As System.Windows.Forms.TabPage
    Friend WithEvents txtNotes As FuelControls.FuelTextBox
    Friend WithEvents chkActiveEmployee As FuelControls.FuelCheckBox
    Friend WithEvents txtEmployeeCode As FuelControls.FuelTextBox
    Friend WithEvents lblActiveEmployee As System.Windows.Forms.Label
    Friend WithEvents lblEmployeeCode As System.Windows.Forms.Label

End Class
