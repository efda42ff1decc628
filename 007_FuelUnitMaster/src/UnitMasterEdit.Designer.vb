<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitMasterEdit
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
        Me.lblUnitStatus = New System.Windows.Forms.Label
        Me.lblActive = New System.Windows.Forms.Label
        Me.tabUnitMaster = New System.Windows.Forms.TabControl
        Me.tabGeneralInfo = New System.Windows.Forms.TabPage
        Me.txtTagNumber = New FuelControls.FuelTextBox
        Me.lblTagNumber = New System.Windows.Forms.Label
        Me.numModelYear = New FuelControls.FuelNumber
        Me.listTax = New FuelListBox.FuelListBox
        Me.lblTax = New System.Windows.Forms.Label
        Me.listEmployee = New FuelListBox.FuelListBox
        Me.lblEmployee = New System.Windows.Forms.Label
        Me.listLocation = New FuelListBox.FuelListBox
        Me.lblLocation = New System.Windows.Forms.Label
        Me.listDepartment = New FuelListBox.FuelListBox
        Me.lblDepartment = New System.Windows.Forms.Label
        Me.lblModelYear = New System.Windows.Forms.Label
        Me.listModel = New FuelListBox.FuelListBox
        Me.lblModel = New System.Windows.Forms.Label
        Me.listManufacturer = New FuelListBox.FuelListBox
        Me.lblManufacturer = New System.Windows.Forms.Label
        Me.txtTitleState = New FuelControls.FuelTextBox
        Me.lblTitleState = New System.Windows.Forms.Label
        Me.txtTitleNumber = New FuelControls.FuelTextBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.txtVinNumber = New FuelControls.FuelTextBox
        Me.lblVinNumber = New System.Windows.Forms.Label
        Me.tabFuelMeters = New System.Windows.Forms.TabPage
        Me.tabMeterInfo = New System.Windows.Forms.TabControl
        Me.tabMeterOdometer = New System.Windows.Forms.TabPage
        Me.numLastOdometer = New FuelControls.FuelNumber
        Me.lblLastOdometer = New System.Windows.Forms.Label
        Me.numOdometerNumber = New FuelControls.FuelNumber
        Me.lblOdometerLastUpdate = New System.Windows.Forms.Label
        Me.txtOdometerUpdate = New FuelControls.FuelTextBox
        Me.lblOdometerStart = New System.Windows.Forms.Label
        Me.lblOdometerNumber = New System.Windows.Forms.Label
        Me.dOdometerStartDate = New FuelControls.FuelDate
        Me.tabMeterHourMeter = New System.Windows.Forms.TabPage
        Me.numLastHourMeter = New FuelControls.FuelNumber
        Me.lblLastHourMeter = New System.Windows.Forms.Label
        Me.lblHourLastUpdate = New System.Windows.Forms.Label
        Me.lblHourStartDate = New System.Windows.Forms.Label
        Me.lblHourNumber = New System.Windows.Forms.Label
        Me.txtHourMeterUpdate = New FuelControls.FuelTextBox
        Me.numHourNumber = New FuelControls.FuelNumber
        Me.dHourStartDate = New FuelControls.FuelDate
        Me.tabMeterFuelMeter = New System.Windows.Forms.TabPage
        Me.numLastFuelMeter = New FuelControls.FuelNumber
        Me.txtFuelMeterUpdate = New FuelControls.FuelTextBox
        Me.lblLastFuelMeter = New System.Windows.Forms.Label
        Me.lblFuelLastUpdate = New System.Windows.Forms.Label
        Me.lblFuelStartDate = New System.Windows.Forms.Label
        Me.lblFuelNumber = New System.Windows.Forms.Label
        Me.numFuelNumber = New FuelControls.FuelNumber
        Me.dFuelStartDate = New FuelControls.FuelDate
        Me.tabMeterOtherMeter = New System.Windows.Forms.TabPage
        Me.txtOtherMeterUdpate = New FuelControls.FuelTextBox
        Me.lblOtherLastUpdate = New System.Windows.Forms.Label
        Me.lblOtherNumber = New System.Windows.Forms.Label
        Me.lblLastOtherMeter = New System.Windows.Forms.Label
        Me.lblOtherStartDate = New System.Windows.Forms.Label
        Me.numLastOtherMeter = New FuelControls.FuelNumber
        Me.numOtherNumber = New FuelControls.FuelNumber
        Me.dOtherStartDate = New FuelControls.FuelDate
        Me.grpFuel = New System.Windows.Forms.GroupBox
        Me.numFuelTankSize = New FuelControls.FuelNumber
        Me.lblFuelTankSize = New System.Windows.Forms.Label
        Me.cmbPrimaryMeter = New FuelControls.FuelComboBox
        Me.txtFuelCard = New FuelControls.FuelTextBox
        Me.lblFuelCard = New System.Windows.Forms.Label
        Me.chkFuelTaxReport = New FuelControls.FuelCheckBox
        Me.lblFuelTaxReport = New System.Windows.Forms.Label
        Me.cmbTypeUse = New FuelControls.FuelComboBox
        Me.lblTypeUse = New System.Windows.Forms.Label
        Me.lblPrimaryMeter = New System.Windows.Forms.Label
        Me.listTypeFuel = New FuelListBox.FuelListBox
        Me.lblTypeFuel = New System.Windows.Forms.Label
        Me.tabNotes = New System.Windows.Forms.TabPage
        Me.txtNotes = New FuelControls.FuelTextBox
        Me.lblUnitID = New System.Windows.Forms.Label
        Me.listStatusCode = New FuelListBox.FuelListBox
        Me.chkActive = New FuelControls.FuelCheckBox
        Me.txtUnitID = New FuelControls.FuelTextBox
        Me.tabUnitMaster.SuspendLayout()
        Me.tabGeneralInfo.SuspendLayout()
        Me.tabFuelMeters.SuspendLayout()
        Me.tabMeterInfo.SuspendLayout()
        Me.tabMeterOdometer.SuspendLayout()
        Me.tabMeterHourMeter.SuspendLayout()
        Me.tabMeterFuelMeter.SuspendLayout()
        Me.tabMeterOtherMeter.SuspendLayout()
        Me.grpFuel.SuspendLayout()
        Me.tabNotes.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblUnitStatus
        '
        Me.lblUnitStatus.AutoSize = True
        Me.lblUnitStatus.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblUnitStatus.Location = New System.Drawing.Point(457, 72)
        Me.lblUnitStatus.Name = "lblUnitStatus"
        Me.lblUnitStatus.Size = New System.Drawing.Size(66, 13)
        Me.lblUnitStatus.TabIndex = 5
        Me.lblUnitStatus.Text = "lblUnitStatus"
        '
        'lblActive
        '
        Me.lblActive.AutoSize = True
        Me.lblActive.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblActive.Location = New System.Drawing.Point(306, 72)
        Me.lblActive.Name = "lblActive"
        Me.lblActive.Size = New System.Drawing.Size(47, 13)
        Me.lblActive.TabIndex = 3
        Me.lblActive.Text = "lblActive"
        '
        'tabUnitMaster
        '
        Me.tabUnitMaster.Controls.Add(Me.tabGeneralInfo)
        Me.tabUnitMaster.Controls.Add(Me.tabFuelMeters)
        Me.tabUnitMaster.Controls.Add(Me.tabNotes)
        Me.tabUnitMaster.Location = New System.Drawing.Point(21, 114)
        Me.tabUnitMaster.Multiline = True
        Me.tabUnitMaster.Name = "tabUnitMaster"
        Me.tabUnitMaster.SelectedIndex = 0
        Me.tabUnitMaster.Size = New System.Drawing.Size(812, 324)
        Me.tabUnitMaster.TabIndex = 7
        Me.tabUnitMaster.TabStop = False
        '
        'tabGeneralInfo
        '
        Me.tabGeneralInfo.Controls.Add(Me.txtTagNumber)
        Me.tabGeneralInfo.Controls.Add(Me.lblTagNumber)
        Me.tabGeneralInfo.Controls.Add(Me.numModelYear)
        Me.tabGeneralInfo.Controls.Add(Me.listTax)
        Me.tabGeneralInfo.Controls.Add(Me.lblTax)
        Me.tabGeneralInfo.Controls.Add(Me.listEmployee)
        Me.tabGeneralInfo.Controls.Add(Me.lblEmployee)
        Me.tabGeneralInfo.Controls.Add(Me.listLocation)
        Me.tabGeneralInfo.Controls.Add(Me.lblLocation)
        Me.tabGeneralInfo.Controls.Add(Me.listDepartment)
        Me.tabGeneralInfo.Controls.Add(Me.lblDepartment)
        Me.tabGeneralInfo.Controls.Add(Me.lblModelYear)
        Me.tabGeneralInfo.Controls.Add(Me.listModel)
        Me.tabGeneralInfo.Controls.Add(Me.lblModel)
        Me.tabGeneralInfo.Controls.Add(Me.listManufacturer)
        Me.tabGeneralInfo.Controls.Add(Me.lblManufacturer)
        Me.tabGeneralInfo.Controls.Add(Me.txtTitleState)
        Me.tabGeneralInfo.Controls.Add(Me.lblTitleState)
        Me.tabGeneralInfo.Controls.Add(Me.txtTitleNumber)
        Me.tabGeneralInfo.Controls.Add(Me.lblTitle)
        Me.tabGeneralInfo.Controls.Add(Me.txtVinNumber)
        Me.tabGeneralInfo.Controls.Add(Me.lblVinNumber)
        Me.tabGeneralInfo.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneralInfo.Name = "tabGeneralInfo"
        Me.tabGeneralInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeneralInfo.Size = New System.Drawing.Size(804, 298)
        Me.tabGeneralInfo.TabIndex = 0
        Me.tabGeneralInfo.Text = "tabGeneralInfo"
        Me.tabGeneralInfo.UseVisualStyleBackColor = True
        '
        'txtTagNumber
        '
        Me.txtTagNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTagNumber.Location = New System.Drawing.Point(515, 32)
        Me.txtTagNumber.Name = "txtTagNumber"
        Me.txtTagNumber.Size = New System.Drawing.Size(126, 20)
        Me.txtTagNumber.TabIndex = 3
        Me.txtTagNumber.ValidText = ""
        '
        'lblTagNumber
        '
        Me.lblTagNumber.AutoSize = True
        Me.lblTagNumber.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTagNumber.Location = New System.Drawing.Point(431, 35)
        Me.lblTagNumber.Name = "lblTagNumber"
        Me.lblTagNumber.Size = New System.Drawing.Size(73, 13)
        Me.lblTagNumber.TabIndex = 2
        Me.lblTagNumber.Text = "lblTagNumber"
        '
        'numModelYear
        '
        Me.numModelYear.DecimalPlaces = 0
        Me.numModelYear.Location = New System.Drawing.Point(515, 122)
        Me.numModelYear.Name = "numModelYear"
        Me.numModelYear.Size = New System.Drawing.Size(38, 20)
        Me.numModelYear.TabIndex = 13
        Me.numModelYear.Text = "0"
        Me.numModelYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numModelYear.TypeNumber = 0
        '
        'listTax
        '
        Me.listTax.BackColor = System.Drawing.Color.Transparent
        Me.listTax.DepartmentID = 0
        Me.listTax.Location = New System.Drawing.Point(152, 187)
        Me.listTax.LocationID = 0
        Me.listTax.Name = "listTax"
        Me.listTax.PrimaryKey = 0
        Me.listTax.ShowShortCut = True
        Me.listTax.Size = New System.Drawing.Size(260, 21)
        Me.listTax.TabIndex = 19
        Me.listTax.ValidText = "UNKNOWN"
        '
        'lblTax
        '
        Me.lblTax.AutoSize = True
        Me.lblTax.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTax.Location = New System.Drawing.Point(50, 189)
        Me.lblTax.Name = "lblTax"
        Me.lblTax.Size = New System.Drawing.Size(35, 13)
        Me.lblTax.TabIndex = 18
        Me.lblTax.Text = "lblTax"
        '
        'listEmployee
        '
        Me.listEmployee.BackColor = System.Drawing.Color.Transparent
        Me.listEmployee.DepartmentID = 0
        Me.listEmployee.Location = New System.Drawing.Point(515, 187)
        Me.listEmployee.LocationID = 0
        Me.listEmployee.Name = "listEmployee"
        Me.listEmployee.PrimaryKey = 0
        Me.listEmployee.ShowShortCut = True
        Me.listEmployee.Size = New System.Drawing.Size(260, 21)
        Me.listEmployee.TabIndex = 21
        Me.listEmployee.ValidText = "UNKNOWN"
        '
        'lblEmployee
        '
        Me.lblEmployee.AutoSize = True
        Me.lblEmployee.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblEmployee.Location = New System.Drawing.Point(431, 190)
        Me.lblEmployee.Name = "lblEmployee"
        Me.lblEmployee.Size = New System.Drawing.Size(63, 13)
        Me.lblEmployee.TabIndex = 20
        Me.lblEmployee.Text = "lblEmployee"
        '
        'listLocation
        '
        Me.listLocation.BackColor = System.Drawing.Color.Transparent
        Me.listLocation.DepartmentID = 0
        Me.listLocation.Location = New System.Drawing.Point(152, 160)
        Me.listLocation.LocationID = 0
        Me.listLocation.Name = "listLocation"
        Me.listLocation.PrimaryKey = 0
        Me.listLocation.ShowShortCut = True
        Me.listLocation.Size = New System.Drawing.Size(260, 21)
        Me.listLocation.TabIndex = 15
        Me.listLocation.ValidText = "UNKNOWN"
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLocation.Location = New System.Drawing.Point(50, 163)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(58, 13)
        Me.lblLocation.TabIndex = 14
        Me.lblLocation.Text = "lblLocation"
        '
        'listDepartment
        '
        Me.listDepartment.BackColor = System.Drawing.Color.Transparent
        Me.listDepartment.DepartmentID = 0
        Me.listDepartment.Location = New System.Drawing.Point(515, 160)
        Me.listDepartment.LocationID = 0
        Me.listDepartment.Name = "listDepartment"
        Me.listDepartment.PrimaryKey = 0
        Me.listDepartment.ShowShortCut = True
        Me.listDepartment.Size = New System.Drawing.Size(260, 21)
        Me.listDepartment.TabIndex = 17
        Me.listDepartment.ValidText = "UNKNOWN"
        '
        'lblDepartment
        '
        Me.lblDepartment.AutoSize = True
        Me.lblDepartment.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDepartment.Location = New System.Drawing.Point(431, 163)
        Me.lblDepartment.Name = "lblDepartment"
        Me.lblDepartment.Size = New System.Drawing.Size(72, 13)
        Me.lblDepartment.TabIndex = 16
        Me.lblDepartment.Text = "lblDepartment"
        '
        'lblModelYear
        '
        Me.lblModelYear.AutoSize = True
        Me.lblModelYear.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblModelYear.Location = New System.Drawing.Point(431, 125)
        Me.lblModelYear.Name = "lblModelYear"
        Me.lblModelYear.Size = New System.Drawing.Size(68, 13)
        Me.lblModelYear.TabIndex = 12
        Me.lblModelYear.Text = "lblModelYear"
        '
        'listModel
        '
        Me.listModel.BackColor = System.Drawing.Color.Transparent
        Me.listModel.DepartmentID = 0
        Me.listModel.Location = New System.Drawing.Point(152, 121)
        Me.listModel.LocationID = 0
        Me.listModel.Name = "listModel"
        Me.listModel.PrimaryKey = 0
        Me.listModel.ShowShortCut = True
        Me.listModel.Size = New System.Drawing.Size(260, 21)
        Me.listModel.TabIndex = 11
        Me.listModel.ValidText = "UNKNOWN"
        '
        'lblModel
        '
        Me.lblModel.AutoSize = True
        Me.lblModel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblModel.Location = New System.Drawing.Point(50, 125)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.Size = New System.Drawing.Size(46, 13)
        Me.lblModel.TabIndex = 10
        Me.lblModel.Text = "lblModel"
        '
        'listManufacturer
        '
        Me.listManufacturer.BackColor = System.Drawing.Color.Transparent
        Me.listManufacturer.DepartmentID = 0
        Me.listManufacturer.Location = New System.Drawing.Point(152, 95)
        Me.listManufacturer.LocationID = 0
        Me.listManufacturer.Name = "listManufacturer"
        Me.listManufacturer.PrimaryKey = 0
        Me.listManufacturer.ShowShortCut = True
        Me.listManufacturer.Size = New System.Drawing.Size(260, 21)
        Me.listManufacturer.TabIndex = 9
        Me.listManufacturer.ValidText = "UNKNOWN"
        '
        'lblManufacturer
        '
        Me.lblManufacturer.AutoSize = True
        Me.lblManufacturer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblManufacturer.Location = New System.Drawing.Point(50, 99)
        Me.lblManufacturer.Name = "lblManufacturer"
        Me.lblManufacturer.Size = New System.Drawing.Size(80, 13)
        Me.lblManufacturer.TabIndex = 8
        Me.lblManufacturer.Text = "lblManufacturer"
        '
        'txtTitleState
        '
        Me.txtTitleState.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTitleState.Location = New System.Drawing.Point(515, 57)
        Me.txtTitleState.Name = "txtTitleState"
        Me.txtTitleState.Size = New System.Drawing.Size(88, 20)
        Me.txtTitleState.TabIndex = 7
        Me.txtTitleState.ValidText = ""
        '
        'lblTitleState
        '
        Me.lblTitleState.AutoSize = True
        Me.lblTitleState.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTitleState.Location = New System.Drawing.Point(431, 60)
        Me.lblTitleState.Name = "lblTitleState"
        Me.lblTitleState.Size = New System.Drawing.Size(62, 13)
        Me.lblTitleState.TabIndex = 6
        Me.lblTitleState.Text = "lblTitleState"
        '
        'txtTitleNumber
        '
        Me.txtTitleNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTitleNumber.Location = New System.Drawing.Point(152, 57)
        Me.txtTitleNumber.Name = "txtTitleNumber"
        Me.txtTitleNumber.Size = New System.Drawing.Size(199, 20)
        Me.txtTitleNumber.TabIndex = 5
        Me.txtTitleNumber.ValidText = ""
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTitle.Location = New System.Drawing.Point(50, 60)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(37, 13)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "lblTitle"
        '
        'txtVinNumber
        '
        Me.txtVinNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtVinNumber.Location = New System.Drawing.Point(152, 32)
        Me.txtVinNumber.Name = "txtVinNumber"
        Me.txtVinNumber.Size = New System.Drawing.Size(199, 20)
        Me.txtVinNumber.TabIndex = 1
        Me.txtVinNumber.ValidText = ""
        '
        'lblVinNumber
        '
        Me.lblVinNumber.AutoSize = True
        Me.lblVinNumber.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblVinNumber.Location = New System.Drawing.Point(50, 35)
        Me.lblVinNumber.Name = "lblVinNumber"
        Me.lblVinNumber.Size = New System.Drawing.Size(69, 13)
        Me.lblVinNumber.TabIndex = 0
        Me.lblVinNumber.Text = "lblVinNumber"
        '
        'tabFuelMeters
        '
        Me.tabFuelMeters.Controls.Add(Me.tabMeterInfo)
        Me.tabFuelMeters.Controls.Add(Me.grpFuel)
        Me.tabFuelMeters.Location = New System.Drawing.Point(4, 22)
        Me.tabFuelMeters.Name = "tabFuelMeters"
        Me.tabFuelMeters.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFuelMeters.Size = New System.Drawing.Size(804, 298)
        Me.tabFuelMeters.TabIndex = 2
        Me.tabFuelMeters.Text = "lblFuelMeters"
        Me.tabFuelMeters.UseVisualStyleBackColor = True
        '
        'tabMeterInfo
        '
        Me.tabMeterInfo.Controls.Add(Me.tabMeterOdometer)
        Me.tabMeterInfo.Controls.Add(Me.tabMeterHourMeter)
        Me.tabMeterInfo.Controls.Add(Me.tabMeterFuelMeter)
        Me.tabMeterInfo.Controls.Add(Me.tabMeterOtherMeter)
        Me.tabMeterInfo.Location = New System.Drawing.Point(20, 158)
        Me.tabMeterInfo.Name = "tabMeterInfo"
        Me.tabMeterInfo.SelectedIndex = 0
        Me.tabMeterInfo.Size = New System.Drawing.Size(762, 124)
        Me.tabMeterInfo.TabIndex = 1
        '
        'tabMeterOdometer
        '
        Me.tabMeterOdometer.Controls.Add(Me.numLastOdometer)
        Me.tabMeterOdometer.Controls.Add(Me.lblLastOdometer)
        Me.tabMeterOdometer.Controls.Add(Me.numOdometerNumber)
        Me.tabMeterOdometer.Controls.Add(Me.lblOdometerLastUpdate)
        Me.tabMeterOdometer.Controls.Add(Me.txtOdometerUpdate)
        Me.tabMeterOdometer.Controls.Add(Me.lblOdometerStart)
        Me.tabMeterOdometer.Controls.Add(Me.lblOdometerNumber)
        Me.tabMeterOdometer.Controls.Add(Me.dOdometerStartDate)
        Me.tabMeterOdometer.Location = New System.Drawing.Point(4, 22)
        Me.tabMeterOdometer.Name = "tabMeterOdometer"
        Me.tabMeterOdometer.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMeterOdometer.Size = New System.Drawing.Size(754, 98)
        Me.tabMeterOdometer.TabIndex = 0
        Me.tabMeterOdometer.Text = "lblMeterOdometer"
        Me.tabMeterOdometer.UseVisualStyleBackColor = True
        '
        'numLastOdometer
        '
        Me.numLastOdometer.DecimalPlaces = 0
        Me.numLastOdometer.Location = New System.Drawing.Point(127, 27)
        Me.numLastOdometer.Name = "numLastOdometer"
        Me.numLastOdometer.Size = New System.Drawing.Size(86, 20)
        Me.numLastOdometer.TabIndex = 1
        Me.numLastOdometer.Text = "0"
        Me.numLastOdometer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numLastOdometer.TypeNumber = 0
        '
        'lblLastOdometer
        '
        Me.lblLastOdometer.AutoSize = True
        Me.lblLastOdometer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLastOdometer.Location = New System.Drawing.Point(31, 30)
        Me.lblLastOdometer.Name = "lblLastOdometer"
        Me.lblLastOdometer.Size = New System.Drawing.Size(83, 13)
        Me.lblLastOdometer.TabIndex = 0
        Me.lblLastOdometer.Text = "lblLastOdometer"
        '
        'numOdometerNumber
        '
        Me.numOdometerNumber.DecimalPlaces = 0
        Me.numOdometerNumber.Location = New System.Drawing.Point(468, 27)
        Me.numOdometerNumber.Name = "numOdometerNumber"
        Me.numOdometerNumber.Size = New System.Drawing.Size(40, 20)
        Me.numOdometerNumber.TabIndex = 3
        Me.numOdometerNumber.Text = "0"
        Me.numOdometerNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numOdometerNumber.TypeNumber = 0
        '
        'lblOdometerLastUpdate
        '
        Me.lblOdometerLastUpdate.AutoSize = True
        Me.lblOdometerLastUpdate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblOdometerLastUpdate.Location = New System.Drawing.Point(352, 56)
        Me.lblOdometerLastUpdate.Name = "lblOdometerLastUpdate"
        Me.lblOdometerLastUpdate.Size = New System.Drawing.Size(118, 13)
        Me.lblOdometerLastUpdate.TabIndex = 6
        Me.lblOdometerLastUpdate.Text = "lblOdometerLastUpdate"
        '
        'txtOdometerUpdate
        '
        Me.txtOdometerUpdate.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOdometerUpdate.Location = New System.Drawing.Point(468, 53)
        Me.txtOdometerUpdate.Name = "txtOdometerUpdate"
        Me.txtOdometerUpdate.Size = New System.Drawing.Size(144, 20)
        Me.txtOdometerUpdate.TabIndex = 7
        Me.txtOdometerUpdate.ValidText = ""
        '
        'lblOdometerStart
        '
        Me.lblOdometerStart.AutoSize = True
        Me.lblOdometerStart.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblOdometerStart.Location = New System.Drawing.Point(31, 56)
        Me.lblOdometerStart.Name = "lblOdometerStart"
        Me.lblOdometerStart.Size = New System.Drawing.Size(85, 13)
        Me.lblOdometerStart.TabIndex = 4
        Me.lblOdometerStart.Text = "lblOdometerStart"
        '
        'lblOdometerNumber
        '
        Me.lblOdometerNumber.AutoSize = True
        Me.lblOdometerNumber.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblOdometerNumber.Location = New System.Drawing.Point(352, 30)
        Me.lblOdometerNumber.Name = "lblOdometerNumber"
        Me.lblOdometerNumber.Size = New System.Drawing.Size(100, 13)
        Me.lblOdometerNumber.TabIndex = 2
        Me.lblOdometerNumber.Text = "lblOdometerNumber"
        '
        'dOdometerStartDate
        '
        Me.dOdometerStartDate.Location = New System.Drawing.Point(127, 53)
        Me.dOdometerStartDate.Name = "dOdometerStartDate"
        Me.dOdometerStartDate.Size = New System.Drawing.Size(75, 20)
        Me.dOdometerStartDate.TabIndex = 5
        '
        'tabMeterHourMeter
        '
        Me.tabMeterHourMeter.Controls.Add(Me.numLastHourMeter)
        Me.tabMeterHourMeter.Controls.Add(Me.lblLastHourMeter)
        Me.tabMeterHourMeter.Controls.Add(Me.lblHourLastUpdate)
        Me.tabMeterHourMeter.Controls.Add(Me.lblHourStartDate)
        Me.tabMeterHourMeter.Controls.Add(Me.lblHourNumber)
        Me.tabMeterHourMeter.Controls.Add(Me.txtHourMeterUpdate)
        Me.tabMeterHourMeter.Controls.Add(Me.numHourNumber)
        Me.tabMeterHourMeter.Controls.Add(Me.dHourStartDate)
        Me.tabMeterHourMeter.Location = New System.Drawing.Point(4, 22)
        Me.tabMeterHourMeter.Name = "tabMeterHourMeter"
        Me.tabMeterHourMeter.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMeterHourMeter.Size = New System.Drawing.Size(754, 98)
        Me.tabMeterHourMeter.TabIndex = 1
        Me.tabMeterHourMeter.Text = "lblMeterHourMeter"
        Me.tabMeterHourMeter.UseVisualStyleBackColor = True
        '
        'numLastHourMeter
        '
        Me.numLastHourMeter.DecimalPlaces = 0
        Me.numLastHourMeter.Location = New System.Drawing.Point(127, 27)
        Me.numLastHourMeter.Name = "numLastHourMeter"
        Me.numLastHourMeter.Size = New System.Drawing.Size(86, 20)
        Me.numLastHourMeter.TabIndex = 1
        Me.numLastHourMeter.Text = "0"
        Me.numLastHourMeter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numLastHourMeter.TypeNumber = 0
        '
        'lblLastHourMeter
        '
        Me.lblLastHourMeter.AutoSize = True
        Me.lblLastHourMeter.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLastHourMeter.Location = New System.Drawing.Point(31, 30)
        Me.lblLastHourMeter.Name = "lblLastHourMeter"
        Me.lblLastHourMeter.Size = New System.Drawing.Size(87, 13)
        Me.lblLastHourMeter.TabIndex = 0
        Me.lblLastHourMeter.Text = "lblLastHourMeter"
        '
        'lblHourLastUpdate
        '
        Me.lblHourLastUpdate.AutoSize = True
        Me.lblHourLastUpdate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblHourLastUpdate.Location = New System.Drawing.Point(352, 56)
        Me.lblHourLastUpdate.Name = "lblHourLastUpdate"
        Me.lblHourLastUpdate.Size = New System.Drawing.Size(95, 13)
        Me.lblHourLastUpdate.TabIndex = 6
        Me.lblHourLastUpdate.Text = "lblHourLastUpdate"
        '
        'lblHourStartDate
        '
        Me.lblHourStartDate.AutoSize = True
        Me.lblHourStartDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblHourStartDate.Location = New System.Drawing.Point(31, 56)
        Me.lblHourStartDate.Name = "lblHourStartDate"
        Me.lblHourStartDate.Size = New System.Drawing.Size(85, 13)
        Me.lblHourStartDate.TabIndex = 4
        Me.lblHourStartDate.Text = "lblHourStartDate"
        '
        'lblHourNumber
        '
        Me.lblHourNumber.AutoSize = True
        Me.lblHourNumber.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblHourNumber.Location = New System.Drawing.Point(352, 30)
        Me.lblHourNumber.Name = "lblHourNumber"
        Me.lblHourNumber.Size = New System.Drawing.Size(77, 13)
        Me.lblHourNumber.TabIndex = 2
        Me.lblHourNumber.Text = "lblHourNumber"
        '
        'txtHourMeterUpdate
        '
        Me.txtHourMeterUpdate.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtHourMeterUpdate.Location = New System.Drawing.Point(472, 53)
        Me.txtHourMeterUpdate.Name = "txtHourMeterUpdate"
        Me.txtHourMeterUpdate.Size = New System.Drawing.Size(144, 20)
        Me.txtHourMeterUpdate.TabIndex = 7
        Me.txtHourMeterUpdate.ValidText = ""
        '
        'numHourNumber
        '
        Me.numHourNumber.DecimalPlaces = 0
        Me.numHourNumber.Location = New System.Drawing.Point(472, 27)
        Me.numHourNumber.Name = "numHourNumber"
        Me.numHourNumber.Size = New System.Drawing.Size(40, 20)
        Me.numHourNumber.TabIndex = 3
        Me.numHourNumber.Text = "0"
        Me.numHourNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numHourNumber.TypeNumber = 0
        '
        'dHourStartDate
        '
        Me.dHourStartDate.Location = New System.Drawing.Point(127, 53)
        Me.dHourStartDate.Name = "dHourStartDate"
        Me.dHourStartDate.Size = New System.Drawing.Size(75, 20)
        Me.dHourStartDate.TabIndex = 5
        '
        'tabMeterFuelMeter
        '
        Me.tabMeterFuelMeter.Controls.Add(Me.numLastFuelMeter)
        Me.tabMeterFuelMeter.Controls.Add(Me.txtFuelMeterUpdate)
        Me.tabMeterFuelMeter.Controls.Add(Me.lblLastFuelMeter)
        Me.tabMeterFuelMeter.Controls.Add(Me.lblFuelLastUpdate)
        Me.tabMeterFuelMeter.Controls.Add(Me.lblFuelStartDate)
        Me.tabMeterFuelMeter.Controls.Add(Me.lblFuelNumber)
        Me.tabMeterFuelMeter.Controls.Add(Me.numFuelNumber)
        Me.tabMeterFuelMeter.Controls.Add(Me.dFuelStartDate)
        Me.tabMeterFuelMeter.Location = New System.Drawing.Point(4, 22)
        Me.tabMeterFuelMeter.Name = "tabMeterFuelMeter"
        Me.tabMeterFuelMeter.Size = New System.Drawing.Size(754, 98)
        Me.tabMeterFuelMeter.TabIndex = 2
        Me.tabMeterFuelMeter.Text = "lblMeterFuelMeter"
        Me.tabMeterFuelMeter.UseVisualStyleBackColor = True
        '
        'numLastFuelMeter
        '
        Me.numLastFuelMeter.DecimalPlaces = 0
        Me.numLastFuelMeter.Location = New System.Drawing.Point(127, 27)
        Me.numLastFuelMeter.Name = "numLastFuelMeter"
        Me.numLastFuelMeter.Size = New System.Drawing.Size(86, 20)
        Me.numLastFuelMeter.TabIndex = 1
        Me.numLastFuelMeter.Text = "0"
        Me.numLastFuelMeter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numLastFuelMeter.TypeNumber = 0
        '
        'txtFuelMeterUpdate
        '
        Me.txtFuelMeterUpdate.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFuelMeterUpdate.Location = New System.Drawing.Point(455, 53)
        Me.txtFuelMeterUpdate.Name = "txtFuelMeterUpdate"
        Me.txtFuelMeterUpdate.Size = New System.Drawing.Size(144, 20)
        Me.txtFuelMeterUpdate.TabIndex = 7
        Me.txtFuelMeterUpdate.ValidText = ""
        '
        'lblLastFuelMeter
        '
        Me.lblLastFuelMeter.AutoSize = True
        Me.lblLastFuelMeter.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLastFuelMeter.Location = New System.Drawing.Point(27, 30)
        Me.lblLastFuelMeter.Name = "lblLastFuelMeter"
        Me.lblLastFuelMeter.Size = New System.Drawing.Size(84, 13)
        Me.lblLastFuelMeter.TabIndex = 0
        Me.lblLastFuelMeter.Text = "lblLastFuelMeter"
        '
        'lblFuelLastUpdate
        '
        Me.lblFuelLastUpdate.AutoSize = True
        Me.lblFuelLastUpdate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblFuelLastUpdate.Location = New System.Drawing.Point(348, 56)
        Me.lblFuelLastUpdate.Name = "lblFuelLastUpdate"
        Me.lblFuelLastUpdate.Size = New System.Drawing.Size(92, 13)
        Me.lblFuelLastUpdate.TabIndex = 6
        Me.lblFuelLastUpdate.Text = "lblFuelLastUpdate"
        '
        'lblFuelStartDate
        '
        Me.lblFuelStartDate.AutoSize = True
        Me.lblFuelStartDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblFuelStartDate.Location = New System.Drawing.Point(27, 56)
        Me.lblFuelStartDate.Name = "lblFuelStartDate"
        Me.lblFuelStartDate.Size = New System.Drawing.Size(82, 13)
        Me.lblFuelStartDate.TabIndex = 4
        Me.lblFuelStartDate.Text = "lblFuelStartDate"
        '
        'lblFuelNumber
        '
        Me.lblFuelNumber.AutoSize = True
        Me.lblFuelNumber.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblFuelNumber.Location = New System.Drawing.Point(348, 30)
        Me.lblFuelNumber.Name = "lblFuelNumber"
        Me.lblFuelNumber.Size = New System.Drawing.Size(74, 13)
        Me.lblFuelNumber.TabIndex = 2
        Me.lblFuelNumber.Text = "lblFuelNumber"
        '
        'numFuelNumber
        '
        Me.numFuelNumber.DecimalPlaces = 0
        Me.numFuelNumber.Location = New System.Drawing.Point(455, 27)
        Me.numFuelNumber.Name = "numFuelNumber"
        Me.numFuelNumber.Size = New System.Drawing.Size(40, 20)
        Me.numFuelNumber.TabIndex = 3
        Me.numFuelNumber.Text = "0"
        Me.numFuelNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numFuelNumber.TypeNumber = 0
        '
        'dFuelStartDate
        '
        Me.dFuelStartDate.Location = New System.Drawing.Point(127, 53)
        Me.dFuelStartDate.Name = "dFuelStartDate"
        Me.dFuelStartDate.Size = New System.Drawing.Size(75, 20)
        Me.dFuelStartDate.TabIndex = 5
        '
        'tabMeterOtherMeter
        '
        Me.tabMeterOtherMeter.Controls.Add(Me.txtOtherMeterUdpate)
        Me.tabMeterOtherMeter.Controls.Add(Me.lblOtherLastUpdate)
        Me.tabMeterOtherMeter.Controls.Add(Me.lblOtherNumber)
        Me.tabMeterOtherMeter.Controls.Add(Me.lblLastOtherMeter)
        Me.tabMeterOtherMeter.Controls.Add(Me.lblOtherStartDate)
        Me.tabMeterOtherMeter.Controls.Add(Me.numLastOtherMeter)
        Me.tabMeterOtherMeter.Controls.Add(Me.numOtherNumber)
        Me.tabMeterOtherMeter.Controls.Add(Me.dOtherStartDate)
        Me.tabMeterOtherMeter.Location = New System.Drawing.Point(4, 22)
        Me.tabMeterOtherMeter.Name = "tabMeterOtherMeter"
        Me.tabMeterOtherMeter.Size = New System.Drawing.Size(754, 98)
        Me.tabMeterOtherMeter.TabIndex = 3
        Me.tabMeterOtherMeter.Text = "lblMeterOtherMeter"
        Me.tabMeterOtherMeter.UseVisualStyleBackColor = True
        '
        'txtOtherMeterUdpate
        '
        Me.txtOtherMeterUdpate.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOtherMeterUdpate.Location = New System.Drawing.Point(455, 53)
        Me.txtOtherMeterUdpate.Name = "txtOtherMeterUdpate"
        Me.txtOtherMeterUdpate.Size = New System.Drawing.Size(144, 20)
        Me.txtOtherMeterUdpate.TabIndex = 7
        Me.txtOtherMeterUdpate.ValidText = ""
        '
        'lblOtherLastUpdate
        '
        Me.lblOtherLastUpdate.AutoSize = True
        Me.lblOtherLastUpdate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblOtherLastUpdate.Location = New System.Drawing.Point(352, 56)
        Me.lblOtherLastUpdate.Name = "lblOtherLastUpdate"
        Me.lblOtherLastUpdate.Size = New System.Drawing.Size(98, 13)
        Me.lblOtherLastUpdate.TabIndex = 6
        Me.lblOtherLastUpdate.Text = "lblOtherLastUpdate"
        '
        'lblOtherNumber
        '
        Me.lblOtherNumber.AutoSize = True
        Me.lblOtherNumber.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblOtherNumber.Location = New System.Drawing.Point(352, 30)
        Me.lblOtherNumber.Name = "lblOtherNumber"
        Me.lblOtherNumber.Size = New System.Drawing.Size(80, 13)
        Me.lblOtherNumber.TabIndex = 2
        Me.lblOtherNumber.Text = "lblOtherNumber"
        '
        'lblLastOtherMeter
        '
        Me.lblLastOtherMeter.AutoSize = True
        Me.lblLastOtherMeter.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLastOtherMeter.Location = New System.Drawing.Point(31, 30)
        Me.lblLastOtherMeter.Name = "lblLastOtherMeter"
        Me.lblLastOtherMeter.Size = New System.Drawing.Size(90, 13)
        Me.lblLastOtherMeter.TabIndex = 0
        Me.lblLastOtherMeter.Text = "lblLastOtherMeter"
        '
        'lblOtherStartDate
        '
        Me.lblOtherStartDate.AutoSize = True
        Me.lblOtherStartDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblOtherStartDate.Location = New System.Drawing.Point(31, 56)
        Me.lblOtherStartDate.Name = "lblOtherStartDate"
        Me.lblOtherStartDate.Size = New System.Drawing.Size(88, 13)
        Me.lblOtherStartDate.TabIndex = 4
        Me.lblOtherStartDate.Text = "lblOtherStartDate"
        '
        'numLastOtherMeter
        '
        Me.numLastOtherMeter.DecimalPlaces = 0
        Me.numLastOtherMeter.Location = New System.Drawing.Point(127, 27)
        Me.numLastOtherMeter.Name = "numLastOtherMeter"
        Me.numLastOtherMeter.Size = New System.Drawing.Size(86, 20)
        Me.numLastOtherMeter.TabIndex = 1
        Me.numLastOtherMeter.Text = "0"
        Me.numLastOtherMeter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numLastOtherMeter.TypeNumber = 0
        '
        'numOtherNumber
        '
        Me.numOtherNumber.DecimalPlaces = 0
        Me.numOtherNumber.Location = New System.Drawing.Point(455, 27)
        Me.numOtherNumber.Name = "numOtherNumber"
        Me.numOtherNumber.Size = New System.Drawing.Size(40, 20)
        Me.numOtherNumber.TabIndex = 3
        Me.numOtherNumber.Text = "0"
        Me.numOtherNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numOtherNumber.TypeNumber = 0
        '
        'dOtherStartDate
        '
        Me.dOtherStartDate.Location = New System.Drawing.Point(127, 53)
        Me.dOtherStartDate.Name = "dOtherStartDate"
        Me.dOtherStartDate.Size = New System.Drawing.Size(75, 20)
        Me.dOtherStartDate.TabIndex = 5
        '
        'grpFuel
        '
        Me.grpFuel.Controls.Add(Me.numFuelTankSize)
        Me.grpFuel.Controls.Add(Me.lblFuelTankSize)
        Me.grpFuel.Controls.Add(Me.cmbPrimaryMeter)
        Me.grpFuel.Controls.Add(Me.txtFuelCard)
        Me.grpFuel.Controls.Add(Me.lblFuelCard)
        Me.grpFuel.Controls.Add(Me.chkFuelTaxReport)
        Me.grpFuel.Controls.Add(Me.lblFuelTaxReport)
        Me.grpFuel.Controls.Add(Me.cmbTypeUse)
        Me.grpFuel.Controls.Add(Me.lblTypeUse)
        Me.grpFuel.Controls.Add(Me.lblPrimaryMeter)
        Me.grpFuel.Controls.Add(Me.listTypeFuel)
        Me.grpFuel.Controls.Add(Me.lblTypeFuel)
        Me.grpFuel.Location = New System.Drawing.Point(20, 13)
        Me.grpFuel.Name = "grpFuel"
        Me.grpFuel.Size = New System.Drawing.Size(762, 119)
        Me.grpFuel.TabIndex = 0
        Me.grpFuel.TabStop = False
        Me.grpFuel.Text = "grpFuel"
        '
        'numFuelTankSize
        '
        Me.numFuelTankSize.DecimalPlaces = 0
        Me.numFuelTankSize.Location = New System.Drawing.Point(472, 82)
        Me.numFuelTankSize.Name = "numFuelTankSize"
        Me.numFuelTankSize.Size = New System.Drawing.Size(40, 20)
        Me.numFuelTankSize.TabIndex = 11
        Me.numFuelTankSize.Text = "0"
        Me.numFuelTankSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numFuelTankSize.TypeNumber = 0
        '
        'lblFuelTankSize
        '
        Me.lblFuelTankSize.AutoSize = True
        Me.lblFuelTankSize.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblFuelTankSize.Location = New System.Drawing.Point(352, 87)
        Me.lblFuelTankSize.Name = "lblFuelTankSize"
        Me.lblFuelTankSize.Size = New System.Drawing.Size(82, 13)
        Me.lblFuelTankSize.TabIndex = 10
        Me.lblFuelTankSize.Text = "lblFuelTankSize"
        '
        'cmbPrimaryMeter
        '
        Me.cmbPrimaryMeter.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPrimaryMeter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrimaryMeter.FormattingEnabled = True
        Me.cmbPrimaryMeter.Location = New System.Drawing.Point(127, 29)
        Me.cmbPrimaryMeter.Name = "cmbPrimaryMeter"
        Me.cmbPrimaryMeter.Size = New System.Drawing.Size(149, 21)
        Me.cmbPrimaryMeter.TabIndex = 1
        Me.cmbPrimaryMeter.ValidText = ""
        '
        'txtFuelCard
        '
        Me.txtFuelCard.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFuelCard.Location = New System.Drawing.Point(127, 84)
        Me.txtFuelCard.Name = "txtFuelCard"
        Me.txtFuelCard.Size = New System.Drawing.Size(88, 20)
        Me.txtFuelCard.TabIndex = 9
        Me.txtFuelCard.ValidText = ""
        '
        'lblFuelCard
        '
        Me.lblFuelCard.AutoSize = True
        Me.lblFuelCard.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblFuelCard.Location = New System.Drawing.Point(31, 87)
        Me.lblFuelCard.Name = "lblFuelCard"
        Me.lblFuelCard.Size = New System.Drawing.Size(59, 13)
        Me.lblFuelCard.TabIndex = 8
        Me.lblFuelCard.Text = "lblFuelCard"
        '
        'chkFuelTaxReport
        '
        Me.chkFuelTaxReport.AutoSize = True
        Me.chkFuelTaxReport.Checked = True
        Me.chkFuelTaxReport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFuelTaxReport.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkFuelTaxReport.Location = New System.Drawing.Point(688, 86)
        Me.chkFuelTaxReport.Name = "chkFuelTaxReport"
        Me.chkFuelTaxReport.Size = New System.Drawing.Size(44, 17)
        Me.chkFuelTaxReport.TabIndex = 13
        Me.chkFuelTaxReport.Text = "Yes"
        Me.chkFuelTaxReport.UseVisualStyleBackColor = True
        Me.chkFuelTaxReport.ValidValue = 1
        '
        'lblFuelTaxReport
        '
        Me.lblFuelTaxReport.AutoSize = True
        Me.lblFuelTaxReport.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblFuelTaxReport.Location = New System.Drawing.Point(583, 87)
        Me.lblFuelTaxReport.Name = "lblFuelTaxReport"
        Me.lblFuelTaxReport.Size = New System.Drawing.Size(87, 13)
        Me.lblFuelTaxReport.TabIndex = 12
        Me.lblFuelTaxReport.Text = "lblFuelTaxReport"
        '
        'cmbTypeUse
        '
        Me.cmbTypeUse.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTypeUse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTypeUse.FormattingEnabled = True
        Me.cmbTypeUse.Location = New System.Drawing.Point(127, 56)
        Me.cmbTypeUse.Name = "cmbTypeUse"
        Me.cmbTypeUse.Size = New System.Drawing.Size(149, 21)
        Me.cmbTypeUse.TabIndex = 5
        Me.cmbTypeUse.ValidText = ""
        '
        'lblTypeUse
        '
        Me.lblTypeUse.AutoSize = True
        Me.lblTypeUse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTypeUse.Location = New System.Drawing.Point(31, 59)
        Me.lblTypeUse.Name = "lblTypeUse"
        Me.lblTypeUse.Size = New System.Drawing.Size(60, 13)
        Me.lblTypeUse.TabIndex = 4
        Me.lblTypeUse.Text = "lblTypeUse"
        '
        'lblPrimaryMeter
        '
        Me.lblPrimaryMeter.AutoSize = True
        Me.lblPrimaryMeter.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPrimaryMeter.Location = New System.Drawing.Point(31, 32)
        Me.lblPrimaryMeter.Name = "lblPrimaryMeter"
        Me.lblPrimaryMeter.Size = New System.Drawing.Size(78, 13)
        Me.lblPrimaryMeter.TabIndex = 0
        Me.lblPrimaryMeter.Text = "lblPrimaryMeter"
        '
        'listTypeFuel
        '
        Me.listTypeFuel.BackColor = System.Drawing.Color.Transparent
        Me.listTypeFuel.DepartmentID = 0
        Me.listTypeFuel.Location = New System.Drawing.Point(472, 29)
        Me.listTypeFuel.LocationID = 0
        Me.listTypeFuel.Name = "listTypeFuel"
        Me.listTypeFuel.PrimaryKey = 0
        Me.listTypeFuel.ShowShortCut = True
        Me.listTypeFuel.Size = New System.Drawing.Size(260, 21)
        Me.listTypeFuel.TabIndex = 3
        Me.listTypeFuel.ValidText = "UNKNOWN"
        '
        'lblTypeFuel
        '
        Me.lblTypeFuel.AutoSize = True
        Me.lblTypeFuel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTypeFuel.Location = New System.Drawing.Point(352, 32)
        Me.lblTypeFuel.Name = "lblTypeFuel"
        Me.lblTypeFuel.Size = New System.Drawing.Size(61, 13)
        Me.lblTypeFuel.TabIndex = 2
        Me.lblTypeFuel.Text = "lblTypeFuel"
        '
        'tabNotes
        '
        Me.tabNotes.Controls.Add(Me.txtNotes)
        Me.tabNotes.Location = New System.Drawing.Point(4, 22)
        Me.tabNotes.Name = "tabNotes"
        Me.tabNotes.Padding = New System.Windows.Forms.Padding(3)
        Me.tabNotes.Size = New System.Drawing.Size(804, 298)
        Me.tabNotes.TabIndex = 6
        Me.tabNotes.Text = "tabNotes"
        Me.tabNotes.UseVisualStyleBackColor = True
        '
        'txtNotes
        '
        Me.txtNotes.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNotes.Location = New System.Drawing.Point(18, 19)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(763, 260)
        Me.txtNotes.TabIndex = 0
        Me.txtNotes.ValidText = ""
        '
        'lblUnitID
        '
        Me.lblUnitID.AutoSize = True
        Me.lblUnitID.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblUnitID.Location = New System.Drawing.Point(70, 72)
        Me.lblUnitID.Name = "lblUnitID"
        Me.lblUnitID.Size = New System.Drawing.Size(47, 13)
        Me.lblUnitID.TabIndex = 1
        Me.lblUnitID.Text = "lblUnitID"
        '
        'listStatusCode
        '
        Me.listStatusCode.BackColor = System.Drawing.SystemColors.Control
        Me.listStatusCode.DepartmentID = 0
        Me.listStatusCode.Location = New System.Drawing.Point(540, 69)
        Me.listStatusCode.LocationID = 0
        Me.listStatusCode.Name = "listStatusCode"
        Me.listStatusCode.PrimaryKey = 0
        Me.listStatusCode.ShowShortCut = True
        Me.listStatusCode.Size = New System.Drawing.Size(260, 21)
        Me.listStatusCode.TabIndex = 6
        Me.listStatusCode.ValidText = "UNKNOWN"
        '
        'chkActive
        '
        Me.chkActive.AutoSize = True
        Me.chkActive.Checked = True
        Me.chkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActive.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkActive.Location = New System.Drawing.Point(359, 71)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(44, 17)
        Me.chkActive.TabIndex = 4
        Me.chkActive.Text = "Yes"
        Me.chkActive.UseVisualStyleBackColor = True
        Me.chkActive.ValidValue = 1
        '
        'txtUnitID
        '
        Me.txtUnitID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUnitID.Location = New System.Drawing.Point(123, 69)
        Me.txtUnitID.Name = "txtUnitID"
        Me.txtUnitID.Size = New System.Drawing.Size(120, 20)
        Me.txtUnitID.TabIndex = 2
        Me.txtUnitID.ValidText = ""
        '
        'UnitMasterEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.tabUnitMaster)
        Me.Controls.Add(Me.listStatusCode)
        Me.Controls.Add(Me.chkActive)
        Me.Controls.Add(Me.lblUnitStatus)
        Me.Controls.Add(Me.lblActive)
        Me.Controls.Add(Me.lblUnitID)
        Me.Controls.Add(Me.txtUnitID)
        Me.Name = "UnitMasterEdit"
        Me.Size = New System.Drawing.Size(855, 459)
        Me.Controls.SetChildIndex(Me.txtUnitID, 0)
        Me.Controls.SetChildIndex(Me.lblUnitID, 0)
        Me.Controls.SetChildIndex(Me.lblActive, 0)
        Me.Controls.SetChildIndex(Me.lblUnitStatus, 0)
        Me.Controls.SetChildIndex(Me.chkActive, 0)
        Me.Controls.SetChildIndex(Me.listStatusCode, 0)
        Me.Controls.SetChildIndex(Me.tabUnitMaster, 0)
        Me.tabUnitMaster.ResumeLayout(False)
        Me.tabGeneralInfo.ResumeLayout(False)
        Me.tabGeneralInfo.PerformLayout()
        Me.tabFuelMeters.ResumeLayout(False)
        Me.tabMeterInfo.ResumeLayout(False)
        Me.tabMeterOdometer.ResumeLayout(False)
        Me.tabMeterOdometer.PerformLayout()
        Me.tabMeterHourMeter.ResumeLayout(False)
        Me.tabMeterHourMeter.PerformLayout()
        Me.tabMeterFuelMeter.ResumeLayout(False)
        Me.tabMeterFuelMeter.PerformLayout()
        Me.tabMeterOtherMeter.ResumeLayout(False)
        Me.tabMeterOtherMeter.PerformLayout()
        Me.grpFuel.ResumeLayout(False)
        Me.grpFuel.PerformLayout()
        Me.tabNotes.ResumeLayout(False)
        Me.tabNotes.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents listStatusCode As FuelListBox.FuelListBox
    Friend WithEvents chkActive As FuelControls.FuelCheckBox
    Friend WithEvents lblUnitStatus As System.Windows.Forms.Label
    Friend WithEvents lblActive As System.Windows.Forms.Label
    Friend WithEvents tabUnitMaster As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneralInfo As System.Windows.Forms.TabPage
    Friend WithEvents listTax As FuelListBox.FuelListBox
    Friend WithEvents lblTax As System.Windows.Forms.Label
    Friend WithEvents listEmployee As FuelListBox.FuelListBox
    Friend WithEvents lblEmployee As System.Windows.Forms.Label
    Friend WithEvents listLocation As FuelListBox.FuelListBox
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents listDepartment As FuelListBox.FuelListBox
    Friend WithEvents lblDepartment As System.Windows.Forms.Label
    Friend WithEvents lblModelYear As System.Windows.Forms.Label
    Friend WithEvents listModel As FuelListBox.FuelListBox
    Friend WithEvents lblModel As System.Windows.Forms.Label
    Friend WithEvents listManufacturer As FuelListBox.FuelListBox
    Friend WithEvents lblManufacturer As System.Windows.Forms.Label
    Friend WithEvents txtTitleState As FuelControls.FuelTextBox
    Friend WithEvents lblTitleState As System.Windows.Forms.Label
    Friend WithEvents txtTitleNumber As FuelControls.FuelTextBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtVinNumber As FuelControls.FuelTextBox
    Friend WithEvents lblVinNumber As System.Windows.Forms.Label
    Friend WithEvents tabFuelMeters As System.Windows.Forms.TabPage
    Friend WithEvents tabMeterInfo As System.Windows.Forms.TabControl
    Friend WithEvents tabMeterOdometer As System.Windows.Forms.TabPage
    Friend WithEvents numLastOdometer As FuelControls.FuelNumber
    Friend WithEvents lblLastOdometer As System.Windows.Forms.Label
    Friend WithEvents numOdometerNumber As FuelControls.FuelNumber
    Friend WithEvents lblOdometerLastUpdate As System.Windows.Forms.Label
    Friend WithEvents txtOdometerUpdate As FuelControls.FuelTextBox
    Friend WithEvents lblOdometerStart As System.Windows.Forms.Label
    Friend WithEvents lblOdometerNumber As System.Windows.Forms.Label
    Friend WithEvents dOdometerStartDate As FuelControls.FuelDate
    Friend WithEvents tabMeterHourMeter As System.Windows.Forms.TabPage
    Friend WithEvents numLastHourMeter As FuelControls.FuelNumber
    Friend WithEvents lblLastHourMeter As System.Windows.Forms.Label
    Friend WithEvents txtHourMeterUpdate As FuelControls.FuelTextBox
    Friend WithEvents lblHourLastUpdate As System.Windows.Forms.Label
    Friend WithEvents numHourNumber As FuelControls.FuelNumber
    Friend WithEvents lblHourStartDate As System.Windows.Forms.Label
    Friend WithEvents lblHourNumber As System.Windows.Forms.Label
    Friend WithEvents dHourStartDate As FuelControls.FuelDate
    Friend WithEvents tabMeterFuelMeter As System.Windows.Forms.TabPage
    Friend WithEvents numLastFuelMeter As FuelControls.FuelNumber
    Friend WithEvents txtFuelMeterUpdate As FuelControls.FuelTextBox
    Friend WithEvents lblLastFuelMeter As System.Windows.Forms.Label
    Friend WithEvents lblFuelLastUpdate As System.Windows.Forms.Label
    Friend WithEvents numFuelNumber As FuelControls.FuelNumber
    Friend WithEvents lblFuelStartDate As System.Windows.Forms.Label
    Friend WithEvents lblFuelNumber As System.Windows.Forms.Label
    Friend WithEvents dFuelStartDate As FuelControls.FuelDate
    Friend WithEvents tabMeterOtherMeter As System.Windows.Forms.TabPage
    Friend WithEvents txtOtherMeterUdpate As FuelControls.FuelTextBox
    Friend WithEvents lblOtherLastUpdate As System.Windows.Forms.Label
    Friend WithEvents numLastOtherMeter As FuelControls.FuelNumber
    Friend WithEvents lblOtherNumber As System.Windows.Forms.Label
    Friend WithEvents lblLastOtherMeter As System.Windows.Forms.Label
    Friend WithEvents numOtherNumber As FuelControls.FuelNumber
    Friend WithEvents dOtherStartDate As FuelControls.FuelDate
    Friend WithEvents lblOtherStartDate As System.Windows.Forms.Label
    Friend WithEvents grpFuel As System.Windows.Forms.GroupBox
    Friend WithEvents txtFuelCard As FuelControls.FuelTextBox
    Friend WithEvents lblFuelCard As System.Windows.Forms.Label
    Friend WithEvents chkFuelTaxReport As FuelControls.FuelCheckBox
    Friend WithEvents lblFuelTaxReport As System.Windows.Forms.Label
    Friend WithEvents cmbTypeUse As FuelControls.FuelComboBox
    Friend WithEvents lblTypeUse As System.Windows.Forms.Label
    Friend WithEvents lblPrimaryMeter As System.Windows.Forms.Label
    Friend WithEvents listTypeFuel As FuelListBox.FuelListBox
    Friend WithEvents lblTypeFuel As System.Windows.Forms.Label
    Friend WithEvents tabNotes As System.Windows.Forms.TabPage
    Friend WithEvents txtNotes As FuelControls.FuelTextBox
    Friend WithEvents lblUnitID As System.Windows.Forms.Label
    Friend WithEvents txtUnitID As FuelControls.FuelTextBox
    Friend WithEvents cmbPrimaryMeter As FuelControls.FuelComboBox
    Friend WithEvents numFuelTankSize As FuelControls.FuelNumber
    Friend WithEvents lblFuelTankSize As System.Windows.Forms.Label
    Friend WithEvents numModelYear As FuelControls.FuelNumber
    Friend WithEvents txtTagNumber As FuelControls.FuelTextBox
    Friend WithEvents lblTagNumber As System.Windows.Forms.Label

End Class
