<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PostedTicketEdit
    Inherits FuelStdEditCtrl.EditControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.numTicketID = New FuelControls.FuelNumber
        Me.lblTicketID = New System.Windows.Forms.Label
        Me.lblTicketDate = New System.Windows.Forms.Label
        Me.txtTransactionNO = New FuelControls.FuelTextBox
        Me.lblTransactionNo = New System.Windows.Forms.Label
        Me.grpOptions = New System.Windows.Forms.GroupBox
        Me.chkCostPerUnitEntered = New FuelControls.FuelCheckBox
        Me.lblCostPerUnitEntered = New System.Windows.Forms.Label
        Me.chkOutsidePurchase = New FuelControls.FuelCheckBox
        Me.lblOutsidePurchase = New System.Windows.Forms.Label
        Me.chkMeterReading = New FuelControls.FuelCheckBox
        Me.lblMeterReading = New System.Windows.Forms.Label
        Me.chkFuelTaxRpt = New FuelControls.FuelCheckBox
        Me.lblFuelTaxReport = New System.Windows.Forms.Label
        Me.dTicketDate = New FuelControls.FuelDate
        Me.dReadingDate = New FuelControls.FuelDate
        Me.lblReadingDate = New System.Windows.Forms.Label
        Me.tReadingTime = New FuelControls.FuelTime
        Me.lblTime = New System.Windows.Forms.Label
        Me.lblUnitID = New System.Windows.Forms.Label
        Me.lblModel = New System.Windows.Forms.Label
        Me.lblManufacturer = New System.Windows.Forms.Label
        Me.txtModel = New FuelControls.FuelTextBox
        Me.txtManufacturer = New FuelControls.FuelTextBox
        Me.lblTypeFluid = New System.Windows.Forms.Label
        Me.lblTankCode = New System.Windows.Forms.Label
        Me.numQuantity = New FuelControls.FuelNumber
        Me.lblQuantity = New System.Windows.Forms.Label
        Me.numTotalCost = New FuelControls.FuelNumber
        Me.lblTotalCost = New System.Windows.Forms.Label
        Me.lblUnitCost = New System.Windows.Forms.Label
        Me.numCostPerUnit = New FuelControls.FuelNumber
        Me.numNewReading = New FuelControls.FuelNumber
        Me.lblNewReading = New System.Windows.Forms.Label
        Me.lblTypeReading = New System.Windows.Forms.Label
        Me.lblTypeUse = New System.Windows.Forms.Label
        Me.cmbTypeUse = New FuelControls.FuelComboBox
        Me.numLastReading = New FuelControls.FuelNumber
        Me.lblLastReading = New System.Windows.Forms.Label
        Me.numMPG = New FuelControls.FuelNumber
        Me.lblMPG = New System.Windows.Forms.Label
        Me.numReadingChange = New FuelControls.FuelNumber
        Me.lblChange = New System.Windows.Forms.Label
        Me.listDepartmentCode = New FuelListBox.FuelListBox
        Me.lblEmployeeCode = New System.Windows.Forms.Label
        Me.listTaxCode = New FuelListBox.FuelListBox
        Me.lblTaxCode = New System.Windows.Forms.Label
        Me.listLocationCode = New FuelListBox.FuelListBox
        Me.lblLocationCode = New System.Windows.Forms.Label
        Me.listEmployeeCode = New FuelListBox.FuelListBox
        Me.lblDepartmentCode = New System.Windows.Forms.Label
        Me.txtUnitID = New FuelControls.FuelTextBox
        Me.txtTankVendor = New FuelControls.FuelTextBox
        Me.txtTypeFluid = New FuelControls.FuelTextBox
        Me.txtMeterType = New FuelControls.FuelTextBox
        Me.grpOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'numTicketID
        '
        Me.numTicketID.DecimalPlaces = 0
        Me.numTicketID.Location = New System.Drawing.Point(163, 123)
        Me.numTicketID.Name = "numTicketID"
        Me.numTicketID.Size = New System.Drawing.Size(83, 20)
        Me.numTicketID.TabIndex = 3
        Me.numTicketID.TabStop = False
        Me.numTicketID.Text = "0"
        Me.numTicketID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numTicketID.TypeNumber = 0
        '
        'lblTicketID
        '
        Me.lblTicketID.AutoSize = True
        Me.lblTicketID.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTicketID.Location = New System.Drawing.Point(56, 126)
        Me.lblTicketID.Name = "lblTicketID"
        Me.lblTicketID.Size = New System.Drawing.Size(58, 13)
        Me.lblTicketID.TabIndex = 2
        Me.lblTicketID.Text = "lblTicketID"
        '
        'lblTicketDate
        '
        Me.lblTicketDate.AutoSize = True
        Me.lblTicketDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTicketDate.Location = New System.Drawing.Point(494, 151)
        Me.lblTicketDate.Name = "lblTicketDate"
        Me.lblTicketDate.Size = New System.Drawing.Size(70, 13)
        Me.lblTicketDate.TabIndex = 32
        Me.lblTicketDate.Text = "lblTicketDate"
        '
        'txtTransactionNO
        '
        Me.txtTransactionNO.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTransactionNO.Location = New System.Drawing.Point(600, 123)
        Me.txtTransactionNO.Name = "txtTransactionNO"
        Me.txtTransactionNO.Size = New System.Drawing.Size(132, 20)
        Me.txtTransactionNO.TabIndex = 31
        Me.txtTransactionNO.TabStop = False
        Me.txtTransactionNO.ValidText = ""
        '
        'lblTransactionNo
        '
        Me.lblTransactionNo.AutoSize = True
        Me.lblTransactionNo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTransactionNo.Location = New System.Drawing.Point(494, 126)
        Me.lblTransactionNo.Name = "lblTransactionNo"
        Me.lblTransactionNo.Size = New System.Drawing.Size(87, 13)
        Me.lblTransactionNo.TabIndex = 30
        Me.lblTransactionNo.Text = "lblTransactionNo"
        '
        'grpOptions
        '
        Me.grpOptions.Controls.Add(Me.chkCostPerUnitEntered)
        Me.grpOptions.Controls.Add(Me.lblCostPerUnitEntered)
        Me.grpOptions.Controls.Add(Me.chkOutsidePurchase)
        Me.grpOptions.Controls.Add(Me.lblOutsidePurchase)
        Me.grpOptions.Controls.Add(Me.chkMeterReading)
        Me.grpOptions.Controls.Add(Me.lblMeterReading)
        Me.grpOptions.Controls.Add(Me.chkFuelTaxRpt)
        Me.grpOptions.Controls.Add(Me.lblFuelTaxReport)
        Me.grpOptions.Location = New System.Drawing.Point(63, 50)
        Me.grpOptions.Name = "grpOptions"
        Me.grpOptions.Size = New System.Drawing.Size(768, 51)
        Me.grpOptions.TabIndex = 1
        Me.grpOptions.TabStop = False
        Me.grpOptions.Text = "grpOptions"
        '
        'chkCostPerUnitEntered
        '
        Me.chkCostPerUnitEntered.AutoSize = True
        Me.chkCostPerUnitEntered.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkCostPerUnitEntered.Location = New System.Drawing.Point(674, 23)
        Me.chkCostPerUnitEntered.Name = "chkCostPerUnitEntered"
        Me.chkCostPerUnitEntered.Size = New System.Drawing.Size(44, 17)
        Me.chkCostPerUnitEntered.TabIndex = 7
        Me.chkCostPerUnitEntered.TabStop = False
        Me.chkCostPerUnitEntered.Text = "Yes"
        Me.chkCostPerUnitEntered.UseVisualStyleBackColor = True
        Me.chkCostPerUnitEntered.ValidValue = False
        '
        'lblCostPerUnitEntered
        '
        Me.lblCostPerUnitEntered.AutoSize = True
        Me.lblCostPerUnitEntered.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCostPerUnitEntered.Location = New System.Drawing.Point(559, 25)
        Me.lblCostPerUnitEntered.Name = "lblCostPerUnitEntered"
        Me.lblCostPerUnitEntered.Size = New System.Drawing.Size(110, 13)
        Me.lblCostPerUnitEntered.TabIndex = 6
        Me.lblCostPerUnitEntered.Text = "lblCostPerUnitEntered"
        '
        'chkOutsidePurchase
        '
        Me.chkOutsidePurchase.AutoSize = True
        Me.chkOutsidePurchase.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkOutsidePurchase.Location = New System.Drawing.Point(496, 23)
        Me.chkOutsidePurchase.Name = "chkOutsidePurchase"
        Me.chkOutsidePurchase.Size = New System.Drawing.Size(44, 17)
        Me.chkOutsidePurchase.TabIndex = 5
        Me.chkOutsidePurchase.TabStop = False
        Me.chkOutsidePurchase.Text = "Yes"
        Me.chkOutsidePurchase.UseVisualStyleBackColor = True
        Me.chkOutsidePurchase.ValidValue = False
        '
        'lblOutsidePurchase
        '
        Me.lblOutsidePurchase.AutoSize = True
        Me.lblOutsidePurchase.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblOutsidePurchase.Location = New System.Drawing.Point(391, 25)
        Me.lblOutsidePurchase.Name = "lblOutsidePurchase"
        Me.lblOutsidePurchase.Size = New System.Drawing.Size(98, 13)
        Me.lblOutsidePurchase.TabIndex = 4
        Me.lblOutsidePurchase.Text = "lblOutsidePurchase"
        '
        'chkMeterReading
        '
        Me.chkMeterReading.AutoSize = True
        Me.chkMeterReading.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkMeterReading.Location = New System.Drawing.Point(318, 23)
        Me.chkMeterReading.Name = "chkMeterReading"
        Me.chkMeterReading.Size = New System.Drawing.Size(44, 17)
        Me.chkMeterReading.TabIndex = 3
        Me.chkMeterReading.TabStop = False
        Me.chkMeterReading.Text = "Yes"
        Me.chkMeterReading.UseVisualStyleBackColor = True
        Me.chkMeterReading.ValidValue = False
        '
        'lblMeterReading
        '
        Me.lblMeterReading.AutoSize = True
        Me.lblMeterReading.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblMeterReading.Location = New System.Drawing.Point(228, 25)
        Me.lblMeterReading.Name = "lblMeterReading"
        Me.lblMeterReading.Size = New System.Drawing.Size(84, 13)
        Me.lblMeterReading.TabIndex = 2
        Me.lblMeterReading.Text = "lblMeterReading"
        '
        'chkFuelTaxRpt
        '
        Me.chkFuelTaxRpt.AutoSize = True
        Me.chkFuelTaxRpt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkFuelTaxRpt.Location = New System.Drawing.Point(140, 23)
        Me.chkFuelTaxRpt.Name = "chkFuelTaxRpt"
        Me.chkFuelTaxRpt.Size = New System.Drawing.Size(44, 17)
        Me.chkFuelTaxRpt.TabIndex = 1
        Me.chkFuelTaxRpt.TabStop = False
        Me.chkFuelTaxRpt.Text = "Yes"
        Me.chkFuelTaxRpt.UseVisualStyleBackColor = True
        Me.chkFuelTaxRpt.ValidValue = False
        '
        'lblFuelTaxReport
        '
        Me.lblFuelTaxReport.AutoSize = True
        Me.lblFuelTaxReport.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblFuelTaxReport.Location = New System.Drawing.Point(47, 25)
        Me.lblFuelTaxReport.Name = "lblFuelTaxReport"
        Me.lblFuelTaxReport.Size = New System.Drawing.Size(87, 13)
        Me.lblFuelTaxReport.TabIndex = 0
        Me.lblFuelTaxReport.Text = "lblFuelTaxReport"
        '
        'dTicketDate
        '
        Me.dTicketDate.Location = New System.Drawing.Point(600, 148)
        Me.dTicketDate.Name = "dTicketDate"
        Me.dTicketDate.Size = New System.Drawing.Size(75, 20)
        Me.dTicketDate.TabIndex = 33
        Me.dTicketDate.TabStop = False
        '
        'dReadingDate
        '
        Me.dReadingDate.Location = New System.Drawing.Point(163, 148)
        Me.dReadingDate.Name = "dReadingDate"
        Me.dReadingDate.Size = New System.Drawing.Size(75, 20)
        Me.dReadingDate.TabIndex = 5
        Me.dReadingDate.TabStop = False
        '
        'lblReadingDate
        '
        Me.lblReadingDate.AutoSize = True
        Me.lblReadingDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblReadingDate.Location = New System.Drawing.Point(56, 151)
        Me.lblReadingDate.Name = "lblReadingDate"
        Me.lblReadingDate.Size = New System.Drawing.Size(80, 13)
        Me.lblReadingDate.TabIndex = 4
        Me.lblReadingDate.Text = "lblReadingDate"
        '
        'tReadingTime
        '
        Me.tReadingTime.Location = New System.Drawing.Point(329, 148)
        Me.tReadingTime.Name = "tReadingTime"
        Me.tReadingTime.Size = New System.Drawing.Size(65, 20)
        Me.tReadingTime.TabIndex = 7
        Me.tReadingTime.TabStop = False
        Me.tReadingTime.Text = "12:00 AM"
        Me.tReadingTime.ValidText = "12:00 AM"
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTime.Location = New System.Drawing.Point(274, 151)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(40, 13)
        Me.lblTime.TabIndex = 6
        Me.lblTime.Text = "lblTime"
        '
        'lblUnitID
        '
        Me.lblUnitID.AutoSize = True
        Me.lblUnitID.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblUnitID.Location = New System.Drawing.Point(56, 178)
        Me.lblUnitID.Name = "lblUnitID"
        Me.lblUnitID.Size = New System.Drawing.Size(47, 13)
        Me.lblUnitID.TabIndex = 8
        Me.lblUnitID.Text = "lblUnitID"
        '
        'lblModel
        '
        Me.lblModel.AutoSize = True
        Me.lblModel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblModel.Location = New System.Drawing.Point(494, 230)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.Size = New System.Drawing.Size(46, 13)
        Me.lblModel.TabIndex = 38
        Me.lblModel.Text = "lblModel"
        '
        'lblManufacturer
        '
        Me.lblManufacturer.AutoSize = True
        Me.lblManufacturer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblManufacturer.Location = New System.Drawing.Point(494, 204)
        Me.lblManufacturer.Name = "lblManufacturer"
        Me.lblManufacturer.Size = New System.Drawing.Size(80, 13)
        Me.lblManufacturer.TabIndex = 36
        Me.lblManufacturer.Text = "lblManufacturer"
        '
        'txtModel
        '
        Me.txtModel.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtModel.Location = New System.Drawing.Point(600, 227)
        Me.txtModel.Name = "txtModel"
        Me.txtModel.Size = New System.Drawing.Size(231, 20)
        Me.txtModel.TabIndex = 39
        Me.txtModel.TabStop = False
        Me.txtModel.ValidText = ""
        '
        'txtManufacturer
        '
        Me.txtManufacturer.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtManufacturer.Location = New System.Drawing.Point(600, 201)
        Me.txtManufacturer.Name = "txtManufacturer"
        Me.txtManufacturer.Size = New System.Drawing.Size(231, 20)
        Me.txtManufacturer.TabIndex = 37
        Me.txtManufacturer.TabStop = False
        Me.txtManufacturer.ValidText = ""
        '
        'lblTypeFluid
        '
        Me.lblTypeFluid.AutoSize = True
        Me.lblTypeFluid.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTypeFluid.Location = New System.Drawing.Point(56, 230)
        Me.lblTypeFluid.Name = "lblTypeFluid"
        Me.lblTypeFluid.Size = New System.Drawing.Size(63, 13)
        Me.lblTypeFluid.TabIndex = 12
        Me.lblTypeFluid.Text = "lblTypeFluid"
        '
        'lblTankCode
        '
        Me.lblTankCode.AutoSize = True
        Me.lblTankCode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTankCode.Location = New System.Drawing.Point(56, 204)
        Me.lblTankCode.Name = "lblTankCode"
        Me.lblTankCode.Size = New System.Drawing.Size(67, 13)
        Me.lblTankCode.TabIndex = 10
        Me.lblTankCode.Text = "lblTankCode"
        '
        'numQuantity
        '
        Me.numQuantity.DecimalPlaces = 0
        Me.numQuantity.Location = New System.Drawing.Point(163, 253)
        Me.numQuantity.Name = "numQuantity"
        Me.numQuantity.Size = New System.Drawing.Size(83, 20)
        Me.numQuantity.TabIndex = 15
        Me.numQuantity.Text = "0"
        Me.numQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numQuantity.TypeNumber = 0
        '
        'lblQuantity
        '
        Me.lblQuantity.AutoSize = True
        Me.lblQuantity.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblQuantity.Location = New System.Drawing.Point(56, 256)
        Me.lblQuantity.Name = "lblQuantity"
        Me.lblQuantity.Size = New System.Drawing.Size(56, 13)
        Me.lblQuantity.TabIndex = 14
        Me.lblQuantity.Text = "lblQuantity"
        '
        'numTotalCost
        '
        Me.numTotalCost.DecimalPlaces = 0
        Me.numTotalCost.Location = New System.Drawing.Point(163, 305)
        Me.numTotalCost.Name = "numTotalCost"
        Me.numTotalCost.Size = New System.Drawing.Size(83, 20)
        Me.numTotalCost.TabIndex = 19
        Me.numTotalCost.Text = "0"
        Me.numTotalCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numTotalCost.TypeNumber = 0
        '
        'lblTotalCost
        '
        Me.lblTotalCost.AutoSize = True
        Me.lblTotalCost.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTotalCost.Location = New System.Drawing.Point(56, 308)
        Me.lblTotalCost.Name = "lblTotalCost"
        Me.lblTotalCost.Size = New System.Drawing.Size(62, 13)
        Me.lblTotalCost.TabIndex = 18
        Me.lblTotalCost.Text = "lblTotalCost"
        '
        'lblUnitCost
        '
        Me.lblUnitCost.AutoSize = True
        Me.lblUnitCost.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblUnitCost.Location = New System.Drawing.Point(56, 282)
        Me.lblUnitCost.Name = "lblUnitCost"
        Me.lblUnitCost.Size = New System.Drawing.Size(57, 13)
        Me.lblUnitCost.TabIndex = 16
        Me.lblUnitCost.Text = "lblUnitCost"
        '
        'numCostPerUnit
        '
        Me.numCostPerUnit.DecimalPlaces = 0
        Me.numCostPerUnit.Location = New System.Drawing.Point(163, 279)
        Me.numCostPerUnit.Name = "numCostPerUnit"
        Me.numCostPerUnit.Size = New System.Drawing.Size(83, 20)
        Me.numCostPerUnit.TabIndex = 17
        Me.numCostPerUnit.Text = "0"
        Me.numCostPerUnit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numCostPerUnit.TypeNumber = 0
        '
        'numNewReading
        '
        Me.numNewReading.DecimalPlaces = 0
        Me.numNewReading.Location = New System.Drawing.Point(163, 332)
        Me.numNewReading.Name = "numNewReading"
        Me.numNewReading.Size = New System.Drawing.Size(83, 20)
        Me.numNewReading.TabIndex = 21
        Me.numNewReading.Text = "0"
        Me.numNewReading.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numNewReading.TypeNumber = 0
        '
        'lblNewReading
        '
        Me.lblNewReading.AutoSize = True
        Me.lblNewReading.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNewReading.Location = New System.Drawing.Point(56, 335)
        Me.lblNewReading.Name = "lblNewReading"
        Me.lblNewReading.Size = New System.Drawing.Size(79, 13)
        Me.lblNewReading.TabIndex = 20
        Me.lblNewReading.Text = "lblNewReading"
        '
        'lblTypeReading
        '
        Me.lblTypeReading.AutoSize = True
        Me.lblTypeReading.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTypeReading.Location = New System.Drawing.Point(494, 282)
        Me.lblTypeReading.Name = "lblTypeReading"
        Me.lblTypeReading.Size = New System.Drawing.Size(81, 13)
        Me.lblTypeReading.TabIndex = 40
        Me.lblTypeReading.Text = "lblTypeReading"
        '
        'lblTypeUse
        '
        Me.lblTypeUse.AutoSize = True
        Me.lblTypeUse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTypeUse.Location = New System.Drawing.Point(494, 308)
        Me.lblTypeUse.Name = "lblTypeUse"
        Me.lblTypeUse.Size = New System.Drawing.Size(60, 13)
        Me.lblTypeUse.TabIndex = 42
        Me.lblTypeUse.Text = "lblTypeUse"
        '
        'cmbTypeUse
        '
        Me.cmbTypeUse.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTypeUse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTypeUse.FormattingEnabled = True
        Me.cmbTypeUse.Location = New System.Drawing.Point(600, 305)
        Me.cmbTypeUse.Name = "cmbTypeUse"
        Me.cmbTypeUse.Size = New System.Drawing.Size(132, 21)
        Me.cmbTypeUse.TabIndex = 43
        Me.cmbTypeUse.TabStop = False
        Me.cmbTypeUse.ValidText = ""
        '
        'numLastReading
        '
        Me.numLastReading.DecimalPlaces = 0
        Me.numLastReading.Location = New System.Drawing.Point(600, 332)
        Me.numLastReading.Name = "numLastReading"
        Me.numLastReading.Size = New System.Drawing.Size(83, 20)
        Me.numLastReading.TabIndex = 45
        Me.numLastReading.TabStop = False
        Me.numLastReading.Text = "0"
        Me.numLastReading.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numLastReading.TypeNumber = 0
        '
        'lblLastReading
        '
        Me.lblLastReading.AutoSize = True
        Me.lblLastReading.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLastReading.Location = New System.Drawing.Point(494, 335)
        Me.lblLastReading.Name = "lblLastReading"
        Me.lblLastReading.Size = New System.Drawing.Size(77, 13)
        Me.lblLastReading.TabIndex = 44
        Me.lblLastReading.Text = "lblLastReading"
        '
        'numMPG
        '
        Me.numMPG.DecimalPlaces = 0
        Me.numMPG.Location = New System.Drawing.Point(600, 358)
        Me.numMPG.Name = "numMPG"
        Me.numMPG.Size = New System.Drawing.Size(83, 20)
        Me.numMPG.TabIndex = 47
        Me.numMPG.TabStop = False
        Me.numMPG.Text = "0"
        Me.numMPG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numMPG.TypeNumber = 0
        '
        'lblMPG
        '
        Me.lblMPG.AutoSize = True
        Me.lblMPG.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblMPG.Location = New System.Drawing.Point(494, 361)
        Me.lblMPG.Name = "lblMPG"
        Me.lblMPG.Size = New System.Drawing.Size(41, 13)
        Me.lblMPG.TabIndex = 46
        Me.lblMPG.Text = "lblMPG"
        '
        'numReadingChange
        '
        Me.numReadingChange.DecimalPlaces = 0
        Me.numReadingChange.Location = New System.Drawing.Point(163, 358)
        Me.numReadingChange.Name = "numReadingChange"
        Me.numReadingChange.Size = New System.Drawing.Size(83, 20)
        Me.numReadingChange.TabIndex = 23
        Me.numReadingChange.TabStop = False
        Me.numReadingChange.Text = "0"
        Me.numReadingChange.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numReadingChange.TypeNumber = 0
        '
        'lblChange
        '
        Me.lblChange.AutoSize = True
        Me.lblChange.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblChange.Location = New System.Drawing.Point(56, 361)
        Me.lblChange.Name = "lblChange"
        Me.lblChange.Size = New System.Drawing.Size(54, 13)
        Me.lblChange.TabIndex = 22
        Me.lblChange.Text = "lblChange"
        '
        'listDepartmentCode
        '
        Me.listDepartmentCode.BackColor = System.Drawing.SystemColors.Control
        Me.listDepartmentCode.DepartmentID = 0
        Me.listDepartmentCode.Location = New System.Drawing.Point(163, 436)
        Me.listDepartmentCode.LocationID = 0
        Me.listDepartmentCode.Name = "listDepartmentCode"
        Me.listDepartmentCode.PrimaryKey = 0
        Me.listDepartmentCode.ShowShortCut = True
        Me.listDepartmentCode.Size = New System.Drawing.Size(260, 21)
        Me.listDepartmentCode.TabIndex = 29
        Me.listDepartmentCode.TabStop = False
        Me.listDepartmentCode.ValidText = "UNKNOWN"
        '
        'lblEmployeeCode
        '
        Me.lblEmployeeCode.AutoSize = True
        Me.lblEmployeeCode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblEmployeeCode.Location = New System.Drawing.Point(56, 413)
        Me.lblEmployeeCode.Name = "lblEmployeeCode"
        Me.lblEmployeeCode.Size = New System.Drawing.Size(88, 13)
        Me.lblEmployeeCode.TabIndex = 26
        Me.lblEmployeeCode.Text = "lblEmployeeCode"
        '
        'listTaxCode
        '
        Me.listTaxCode.BackColor = System.Drawing.SystemColors.Control
        Me.listTaxCode.DepartmentID = 0
        Me.listTaxCode.Location = New System.Drawing.Point(163, 384)
        Me.listTaxCode.LocationID = 0
        Me.listTaxCode.Name = "listTaxCode"
        Me.listTaxCode.PrimaryKey = 0
        Me.listTaxCode.ShowShortCut = True
        Me.listTaxCode.Size = New System.Drawing.Size(260, 21)
        Me.listTaxCode.TabIndex = 25
        Me.listTaxCode.ValidText = "UNKNOWN"
        '
        'lblTaxCode
        '
        Me.lblTaxCode.AutoSize = True
        Me.lblTaxCode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTaxCode.Location = New System.Drawing.Point(56, 387)
        Me.lblTaxCode.Name = "lblTaxCode"
        Me.lblTaxCode.Size = New System.Drawing.Size(60, 13)
        Me.lblTaxCode.TabIndex = 24
        Me.lblTaxCode.Text = "lblTaxCode"
        '
        'listLocationCode
        '
        Me.listLocationCode.BackColor = System.Drawing.SystemColors.Control
        Me.listLocationCode.DepartmentID = 0
        Me.listLocationCode.Location = New System.Drawing.Point(600, 384)
        Me.listLocationCode.LocationID = 0
        Me.listLocationCode.Name = "listLocationCode"
        Me.listLocationCode.PrimaryKey = 0
        Me.listLocationCode.ShowShortCut = True
        Me.listLocationCode.Size = New System.Drawing.Size(260, 21)
        Me.listLocationCode.TabIndex = 49
        Me.listLocationCode.TabStop = False
        Me.listLocationCode.ValidText = "UNKNOWN"
        '
        'lblLocationCode
        '
        Me.lblLocationCode.AutoSize = True
        Me.lblLocationCode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLocationCode.Location = New System.Drawing.Point(494, 387)
        Me.lblLocationCode.Name = "lblLocationCode"
        Me.lblLocationCode.Size = New System.Drawing.Size(83, 13)
        Me.lblLocationCode.TabIndex = 48
        Me.lblLocationCode.Text = "lblLocationCode"
        '
        'listEmployeeCode
        '
        Me.listEmployeeCode.BackColor = System.Drawing.SystemColors.Control
        Me.listEmployeeCode.DepartmentID = 0
        Me.listEmployeeCode.Location = New System.Drawing.Point(163, 410)
        Me.listEmployeeCode.LocationID = 0
        Me.listEmployeeCode.Name = "listEmployeeCode"
        Me.listEmployeeCode.PrimaryKey = 0
        Me.listEmployeeCode.ShowShortCut = True
        Me.listEmployeeCode.Size = New System.Drawing.Size(260, 21)
        Me.listEmployeeCode.TabIndex = 27
        Me.listEmployeeCode.TabStop = False
        Me.listEmployeeCode.ValidText = "UNKNOWN"
        '
        'lblDepartmentCode
        '
        Me.lblDepartmentCode.AutoSize = True
        Me.lblDepartmentCode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDepartmentCode.Location = New System.Drawing.Point(56, 439)
        Me.lblDepartmentCode.Name = "lblDepartmentCode"
        Me.lblDepartmentCode.Size = New System.Drawing.Size(97, 13)
        Me.lblDepartmentCode.TabIndex = 28
        Me.lblDepartmentCode.Text = "lblDepartmentCode"
        '
        'txtUnitID
        '
        Me.txtUnitID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUnitID.Location = New System.Drawing.Point(163, 175)
        Me.txtUnitID.Name = "txtUnitID"
        Me.txtUnitID.Size = New System.Drawing.Size(132, 20)
        Me.txtUnitID.TabIndex = 9
        Me.txtUnitID.TabStop = False
        Me.txtUnitID.ValidText = ""
        '
        'txtTankVendor
        '
        Me.txtTankVendor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTankVendor.Location = New System.Drawing.Point(163, 201)
        Me.txtTankVendor.Name = "txtTankVendor"
        Me.txtTankVendor.Size = New System.Drawing.Size(231, 20)
        Me.txtTankVendor.TabIndex = 11
        Me.txtTankVendor.TabStop = False
        Me.txtTankVendor.ValidText = ""
        '
        'txtTypeFluid
        '
        Me.txtTypeFluid.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTypeFluid.Location = New System.Drawing.Point(163, 227)
        Me.txtTypeFluid.Name = "txtTypeFluid"
        Me.txtTypeFluid.Size = New System.Drawing.Size(231, 20)
        Me.txtTypeFluid.TabIndex = 13
        Me.txtTypeFluid.TabStop = False
        Me.txtTypeFluid.ValidText = ""
        '
        'txtMeterType
        '
        Me.txtMeterType.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMeterType.Location = New System.Drawing.Point(600, 279)
        Me.txtMeterType.Name = "txtMeterType"
        Me.txtMeterType.Size = New System.Drawing.Size(132, 20)
        Me.txtMeterType.TabIndex = 41
        Me.txtMeterType.TabStop = False
        Me.txtMeterType.ValidText = ""
        '
        'PostedTicketEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.txtMeterType)
        Me.Controls.Add(Me.txtTankVendor)
        Me.Controls.Add(Me.txtTypeFluid)
        Me.Controls.Add(Me.txtUnitID)
        Me.Controls.Add(Me.listLocationCode)
        Me.Controls.Add(Me.lblLocationCode)
        Me.Controls.Add(Me.listEmployeeCode)
        Me.Controls.Add(Me.lblDepartmentCode)
        Me.Controls.Add(Me.listDepartmentCode)
        Me.Controls.Add(Me.lblEmployeeCode)
        Me.Controls.Add(Me.listTaxCode)
        Me.Controls.Add(Me.lblTaxCode)
        Me.Controls.Add(Me.numMPG)
        Me.Controls.Add(Me.lblMPG)
        Me.Controls.Add(Me.numReadingChange)
        Me.Controls.Add(Me.lblChange)
        Me.Controls.Add(Me.numLastReading)
        Me.Controls.Add(Me.lblLastReading)
        Me.Controls.Add(Me.lblTypeUse)
        Me.Controls.Add(Me.cmbTypeUse)
        Me.Controls.Add(Me.lblTypeReading)
        Me.Controls.Add(Me.numNewReading)
        Me.Controls.Add(Me.lblNewReading)
        Me.Controls.Add(Me.numCostPerUnit)
        Me.Controls.Add(Me.lblUnitCost)
        Me.Controls.Add(Me.numTotalCost)
        Me.Controls.Add(Me.lblTotalCost)
        Me.Controls.Add(Me.numQuantity)
        Me.Controls.Add(Me.lblQuantity)
        Me.Controls.Add(Me.lblTankCode)
        Me.Controls.Add(Me.lblTypeFluid)
        Me.Controls.Add(Me.txtManufacturer)
        Me.Controls.Add(Me.txtModel)
        Me.Controls.Add(Me.lblManufacturer)
        Me.Controls.Add(Me.lblModel)
        Me.Controls.Add(Me.lblUnitID)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.tReadingTime)
        Me.Controls.Add(Me.dReadingDate)
        Me.Controls.Add(Me.lblReadingDate)
        Me.Controls.Add(Me.dTicketDate)
        Me.Controls.Add(Me.grpOptions)
        Me.Controls.Add(Me.numTicketID)
        Me.Controls.Add(Me.lblTicketID)
        Me.Controls.Add(Me.lblTicketDate)
        Me.Controls.Add(Me.txtTransactionNO)
        Me.Controls.Add(Me.lblTransactionNo)
        Me.Name = "PostedTicketEdit"
        Me.Size = New System.Drawing.Size(895, 479)
        Me.Controls.SetChildIndex(Me.lblTransactionNo, 0)
        Me.Controls.SetChildIndex(Me.txtTransactionNO, 0)
        Me.Controls.SetChildIndex(Me.lblTicketDate, 0)
        Me.Controls.SetChildIndex(Me.lblTicketID, 0)
        Me.Controls.SetChildIndex(Me.numTicketID, 0)
        Me.Controls.SetChildIndex(Me.grpOptions, 0)
        Me.Controls.SetChildIndex(Me.dTicketDate, 0)
        Me.Controls.SetChildIndex(Me.lblReadingDate, 0)
        Me.Controls.SetChildIndex(Me.dReadingDate, 0)
        Me.Controls.SetChildIndex(Me.tReadingTime, 0)
        Me.Controls.SetChildIndex(Me.lblTime, 0)
        Me.Controls.SetChildIndex(Me.lblUnitID, 0)
        Me.Controls.SetChildIndex(Me.lblModel, 0)
        Me.Controls.SetChildIndex(Me.lblManufacturer, 0)
        Me.Controls.SetChildIndex(Me.txtModel, 0)
        Me.Controls.SetChildIndex(Me.txtManufacturer, 0)
        Me.Controls.SetChildIndex(Me.lblTypeFluid, 0)
        Me.Controls.SetChildIndex(Me.lblTankCode, 0)
        Me.Controls.SetChildIndex(Me.lblQuantity, 0)
        Me.Controls.SetChildIndex(Me.numQuantity, 0)
        Me.Controls.SetChildIndex(Me.lblTotalCost, 0)
        Me.Controls.SetChildIndex(Me.numTotalCost, 0)
        Me.Controls.SetChildIndex(Me.lblUnitCost, 0)
        Me.Controls.SetChildIndex(Me.numCostPerUnit, 0)
        Me.Controls.SetChildIndex(Me.lblNewReading, 0)
        Me.Controls.SetChildIndex(Me.numNewReading, 0)
        Me.Controls.SetChildIndex(Me.lblTypeReading, 0)
        Me.Controls.SetChildIndex(Me.cmbTypeUse, 0)
        Me.Controls.SetChildIndex(Me.lblTypeUse, 0)
        Me.Controls.SetChildIndex(Me.lblLastReading, 0)
        Me.Controls.SetChildIndex(Me.numLastReading, 0)
        Me.Controls.SetChildIndex(Me.lblChange, 0)
        Me.Controls.SetChildIndex(Me.numReadingChange, 0)
        Me.Controls.SetChildIndex(Me.lblMPG, 0)
        Me.Controls.SetChildIndex(Me.numMPG, 0)
        Me.Controls.SetChildIndex(Me.lblTaxCode, 0)
        Me.Controls.SetChildIndex(Me.listTaxCode, 0)
        Me.Controls.SetChildIndex(Me.lblEmployeeCode, 0)
        Me.Controls.SetChildIndex(Me.listDepartmentCode, 0)
        Me.Controls.SetChildIndex(Me.lblDepartmentCode, 0)
        Me.Controls.SetChildIndex(Me.listEmployeeCode, 0)
        Me.Controls.SetChildIndex(Me.lblLocationCode, 0)
        Me.Controls.SetChildIndex(Me.listLocationCode, 0)
        Me.Controls.SetChildIndex(Me.txtUnitID, 0)
        Me.Controls.SetChildIndex(Me.txtTypeFluid, 0)
        Me.Controls.SetChildIndex(Me.txtTankVendor, 0)
        Me.Controls.SetChildIndex(Me.txtMeterType, 0)
        Me.grpOptions.ResumeLayout(False)
        Me.grpOptions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents numTicketID As FuelControls.FuelNumber
    Friend WithEvents lblTicketID As System.Windows.Forms.Label
    Friend WithEvents lblTicketDate As System.Windows.Forms.Label
    Friend WithEvents txtTransactionNO As FuelControls.FuelTextBox
    Friend WithEvents lblTransactionNo As System.Windows.Forms.Label
    Friend WithEvents grpOptions As System.Windows.Forms.GroupBox
    Friend WithEvents chkCostPerUnitEntered As FuelControls.FuelCheckBox
    Friend WithEvents lblCostPerUnitEntered As System.Windows.Forms.Label
    Friend WithEvents chkOutsidePurchase As FuelControls.FuelCheckBox
    Friend WithEvents lblOutsidePurchase As System.Windows.Forms.Label
    Friend WithEvents chkMeterReading As FuelControls.FuelCheckBox
    Friend WithEvents lblMeterReading As System.Windows.Forms.Label
    Friend WithEvents chkFuelTaxRpt As FuelControls.FuelCheckBox
    Friend WithEvents lblFuelTaxReport As System.Windows.Forms.Label
    Friend WithEvents dTicketDate As FuelControls.FuelDate
    Friend WithEvents dReadingDate As FuelControls.FuelDate
    Friend WithEvents lblReadingDate As System.Windows.Forms.Label
    Friend WithEvents tReadingTime As FuelControls.FuelTime
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents lblUnitID As System.Windows.Forms.Label
    Friend WithEvents lblModel As System.Windows.Forms.Label
    Friend WithEvents lblManufacturer As System.Windows.Forms.Label
    Friend WithEvents txtModel As FuelControls.FuelTextBox
    Friend WithEvents txtManufacturer As FuelControls.FuelTextBox
    Friend WithEvents lblTypeFluid As System.Windows.Forms.Label
    Friend WithEvents lblTankCode As System.Windows.Forms.Label
    Friend WithEvents numQuantity As FuelControls.FuelNumber
    Friend WithEvents lblQuantity As System.Windows.Forms.Label
    Friend WithEvents numTotalCost As FuelControls.FuelNumber
    Friend WithEvents lblTotalCost As System.Windows.Forms.Label
    Friend WithEvents lblUnitCost As System.Windows.Forms.Label
    Friend WithEvents numCostPerUnit As FuelControls.FuelNumber
    Friend WithEvents numNewReading As FuelControls.FuelNumber
    Friend WithEvents lblNewReading As System.Windows.Forms.Label
    Friend WithEvents lblTypeReading As System.Windows.Forms.Label
    Friend WithEvents lblTypeUse As System.Windows.Forms.Label
    Friend WithEvents cmbTypeUse As FuelControls.FuelComboBox
    Friend WithEvents numLastReading As FuelControls.FuelNumber
    Friend WithEvents lblLastReading As System.Windows.Forms.Label
    Friend WithEvents numMPG As FuelControls.FuelNumber
    Friend WithEvents lblMPG As System.Windows.Forms.Label
    Friend WithEvents numReadingChange As FuelControls.FuelNumber
    Friend WithEvents lblChange As System.Windows.Forms.Label
    Friend WithEvents listDepartmentCode As FuelListBox.FuelListBox
    Friend WithEvents lblEmployeeCode As System.Windows.Forms.Label
    Friend WithEvents listTaxCode As FuelListBox.FuelListBox
    Friend WithEvents lblTaxCode As System.Windows.Forms.Label
    Friend WithEvents listLocationCode As FuelListBox.FuelListBox
    Friend WithEvents lblLocationCode As System.Windows.Forms.Label
    Friend WithEvents listEmployeeCode As FuelListBox.FuelListBox
    Friend WithEvents lblDepartmentCode As System.Windows.Forms.Label
    Friend WithEvents txtUnitID As FuelControls.FuelTextBox
    Friend WithEvents txtTankVendor As FuelControls.FuelTextBox
    Friend WithEvents txtTypeFluid As FuelControls.FuelTextBox
    Friend WithEvents txtMeterType As FuelControls.FuelTextBox

End Class
