<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SystemControlForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SystemControlForm))
        Me.toolBar = New System.Windows.Forms.ToolStrip
        Me.btnEdit = New System.Windows.Forms.ToolStripButton
        Me.btnHelp = New System.Windows.Forms.ToolStripButton
        Me.btnSave = New System.Windows.Forms.ToolStripButton
        Me.btnUndo = New System.Windows.Forms.ToolStripButton
        Me.btnPreview = New System.Windows.Forms.ToolStripButton
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUndo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPreview = New System.Windows.Forms.ToolStripMenuItem
        Me.tabDataEntryConstants = New System.Windows.Forms.TabPage
        Me.grpMaintenance = New System.Windows.Forms.GroupBox
        Me.txtLastShrinkDate = New FuelControls.FuelTextBox
        Me.txtLastBackupDate = New FuelControls.FuelTextBox
        Me.lblLastShrink = New System.Windows.Forms.Label
        Me.numShrinkDays = New FuelControls.FuelNumber
        Me.lblShrinkDays = New System.Windows.Forms.Label
        Me.lblLastBackupDate = New System.Windows.Forms.Label
        Me.numBackupDays = New FuelControls.FuelNumber
        Me.lblBackupDays = New System.Windows.Forms.Label
        Me.grpFuelConstants = New System.Windows.Forms.GroupBox
        Me.numFuelMaxOther = New FuelControls.FuelNumber
        Me.lblFuelMaxOther = New System.Windows.Forms.Label
        Me.numFuelMaxHours = New FuelControls.FuelNumber
        Me.lblFuelMaxHours = New System.Windows.Forms.Label
        Me.numFuelMaxMiles = New FuelControls.FuelNumber
        Me.lblFuelMaxMiles = New System.Windows.Forms.Label
        Me.chkFuelCostPerUnit = New FuelControls.FuelCheckBox
        Me.lblFuelCostPerUnit = New System.Windows.Forms.Label
        Me.chkFuelOutSidePurchase = New FuelControls.FuelCheckBox
        Me.lblFuelOutsidePurchase = New System.Windows.Forms.Label
        Me.chkShowRemindersForm = New FuelControls.FuelCheckBox
        Me.lblShowRemindersForm = New System.Windows.Forms.Label
        Me.grpLicenses = New System.Windows.Forms.GroupBox
        Me.numEmployeeLicenseExpires = New FuelControls.FuelNumber
        Me.lblEmployeeExpires = New System.Windows.Forms.Label
        Me.chkEmployeeLicenses = New FuelControls.FuelCheckBox
        Me.numVehicleLicenseExpires = New FuelControls.FuelNumber
        Me.lblCheckEmployeeLicenses = New System.Windows.Forms.Label
        Me.lblVehicleExpires = New System.Windows.Forms.Label
        Me.chkVehicleLicenses = New FuelControls.FuelCheckBox
        Me.lblCheckVehicleLicenses = New System.Windows.Forms.Label
        Me.tabCompanyInfo = New System.Windows.Forms.TabPage
        Me.lblDBVersion = New System.Windows.Forms.Label
        Me.txtDBVersion = New FuelControls.FuelTextBox
        Me.phnFaxNumber = New FuelControls.FuelPhoneNumber
        Me.phnPhoneNumber = New FuelControls.FuelPhoneNumber
        Me.txtAddress3 = New FuelControls.FuelTextBox
        Me.txtAddress2 = New FuelControls.FuelTextBox
        Me.txtAddress1 = New FuelControls.FuelTextBox
        Me.txtCompanyName = New FuelControls.FuelTextBox
        Me.txtSystemCode = New FuelControls.FuelTextBox
        Me.lblFaxNumber = New System.Windows.Forms.Label
        Me.lblPhoneNumber = New System.Windows.Forms.Label
        Me.lblAddress = New System.Windows.Forms.Label
        Me.lblCompanyName = New System.Windows.Forms.Label
        Me.lblSystemCode = New System.Windows.Forms.Label
        Me.tabControlSystemControl = New System.Windows.Forms.TabControl
        Me.toolBar.SuspendLayout()
        Me.tabDataEntryConstants.SuspendLayout()
        Me.grpMaintenance.SuspendLayout()
        Me.grpFuelConstants.SuspendLayout()
        Me.grpLicenses.SuspendLayout()
        Me.tabCompanyInfo.SuspendLayout()
        Me.tabControlSystemControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'toolBar
        '
        Me.toolBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnEdit, Me.btnHelp, Me.btnSave, Me.btnUndo, Me.btnPreview, Me.mnuFile})
        resources.ApplyResources(Me.toolBar, "toolBar")
        Me.toolBar.Name = "toolBar"
        '
        'btnEdit
        '
        resources.ApplyResources(Me.btnEdit, "btnEdit")
        Me.btnEdit.Name = "btnEdit"
        '
        'btnHelp
        '
        Me.btnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.btnHelp, "btnHelp")
        Me.btnHelp.Name = "btnHelp"
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        '
        'btnUndo
        '
        resources.ApplyResources(Me.btnUndo, "btnUndo")
        Me.btnUndo.Name = "btnUndo"
        '
        'btnPreview
        '
        resources.ApplyResources(Me.btnPreview, "btnPreview")
        Me.btnPreview.Name = "btnPreview"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEdit, Me.mnuSave, Me.mnuUndo, Me.mnuPreview})
        Me.mnuFile.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.mnuFile.Name = "mnuFile"
        resources.ApplyResources(Me.mnuFile, "mnuFile")
        '
        'mnuEdit
        '
        Me.mnuEdit.Name = "mnuEdit"
        resources.ApplyResources(Me.mnuEdit, "mnuEdit")
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        resources.ApplyResources(Me.mnuSave, "mnuSave")
        '
        'mnuUndo
        '
        Me.mnuUndo.Name = "mnuUndo"
        resources.ApplyResources(Me.mnuUndo, "mnuUndo")
        '
        'mnuPreview
        '
        Me.mnuPreview.Name = "mnuPreview"
        resources.ApplyResources(Me.mnuPreview, "mnuPreview")
        '
        'tabDataEntryConstants
        '
        Me.tabDataEntryConstants.Controls.Add(Me.grpMaintenance)
        Me.tabDataEntryConstants.Controls.Add(Me.grpFuelConstants)
        Me.tabDataEntryConstants.Controls.Add(Me.grpLicenses)
        resources.ApplyResources(Me.tabDataEntryConstants, "tabDataEntryConstants")
        Me.tabDataEntryConstants.Name = "tabDataEntryConstants"
        Me.tabDataEntryConstants.UseVisualStyleBackColor = True
        '
        'grpMaintenance
        '
        Me.grpMaintenance.Controls.Add(Me.txtLastShrinkDate)
        Me.grpMaintenance.Controls.Add(Me.txtLastBackupDate)
        Me.grpMaintenance.Controls.Add(Me.lblLastShrink)
        Me.grpMaintenance.Controls.Add(Me.numShrinkDays)
        Me.grpMaintenance.Controls.Add(Me.lblShrinkDays)
        Me.grpMaintenance.Controls.Add(Me.lblLastBackupDate)
        Me.grpMaintenance.Controls.Add(Me.numBackupDays)
        Me.grpMaintenance.Controls.Add(Me.lblBackupDays)
        resources.ApplyResources(Me.grpMaintenance, "grpMaintenance")
        Me.grpMaintenance.Name = "grpMaintenance"
        Me.grpMaintenance.TabStop = False
        '
        'txtLastShrinkDate
        '
        Me.txtLastShrinkDate.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtLastShrinkDate, "txtLastShrinkDate")
        Me.txtLastShrinkDate.Name = "txtLastShrinkDate"
        Me.txtLastShrinkDate.ValidText = ""
        '
        'txtLastBackupDate
        '
        Me.txtLastBackupDate.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtLastBackupDate, "txtLastBackupDate")
        Me.txtLastBackupDate.Name = "txtLastBackupDate"
        Me.txtLastBackupDate.ValidText = ""
        '
        'lblLastShrink
        '
        resources.ApplyResources(Me.lblLastShrink, "lblLastShrink")
        Me.lblLastShrink.Name = "lblLastShrink"
        '
        'numShrinkDays
        '
        Me.numShrinkDays.DecimalPlaces = 0
        resources.ApplyResources(Me.numShrinkDays, "numShrinkDays")
        Me.numShrinkDays.Name = "numShrinkDays"
        Me.numShrinkDays.TypeNumber = 0
        '
        'lblShrinkDays
        '
        resources.ApplyResources(Me.lblShrinkDays, "lblShrinkDays")
        Me.lblShrinkDays.Name = "lblShrinkDays"
        '
        'lblLastBackupDate
        '
        resources.ApplyResources(Me.lblLastBackupDate, "lblLastBackupDate")
        Me.lblLastBackupDate.Name = "lblLastBackupDate"
        '
        'numBackupDays
        '
        Me.numBackupDays.DecimalPlaces = 0
        resources.ApplyResources(Me.numBackupDays, "numBackupDays")
        Me.numBackupDays.Name = "numBackupDays"
        Me.numBackupDays.TypeNumber = 0
        '
        'lblBackupDays
        '
        resources.ApplyResources(Me.lblBackupDays, "lblBackupDays")
        Me.lblBackupDays.Name = "lblBackupDays"
        '
        'grpFuelConstants
        '
        Me.grpFuelConstants.Controls.Add(Me.numFuelMaxOther)
        Me.grpFuelConstants.Controls.Add(Me.lblFuelMaxOther)
        Me.grpFuelConstants.Controls.Add(Me.numFuelMaxHours)
        Me.grpFuelConstants.Controls.Add(Me.lblFuelMaxHours)
        Me.grpFuelConstants.Controls.Add(Me.numFuelMaxMiles)
        Me.grpFuelConstants.Controls.Add(Me.lblFuelMaxMiles)
        Me.grpFuelConstants.Controls.Add(Me.chkFuelCostPerUnit)
        Me.grpFuelConstants.Controls.Add(Me.lblFuelCostPerUnit)
        Me.grpFuelConstants.Controls.Add(Me.chkFuelOutSidePurchase)
        Me.grpFuelConstants.Controls.Add(Me.lblFuelOutsidePurchase)
        resources.ApplyResources(Me.grpFuelConstants, "grpFuelConstants")
        Me.grpFuelConstants.Name = "grpFuelConstants"
        Me.grpFuelConstants.TabStop = False
        '
        'numFuelMaxOther
        '
        Me.numFuelMaxOther.DecimalPlaces = 0
        resources.ApplyResources(Me.numFuelMaxOther, "numFuelMaxOther")
        Me.numFuelMaxOther.Name = "numFuelMaxOther"
        Me.numFuelMaxOther.TypeNumber = 0
        '
        'lblFuelMaxOther
        '
        resources.ApplyResources(Me.lblFuelMaxOther, "lblFuelMaxOther")
        Me.lblFuelMaxOther.Name = "lblFuelMaxOther"
        '
        'numFuelMaxHours
        '
        Me.numFuelMaxHours.DecimalPlaces = 0
        resources.ApplyResources(Me.numFuelMaxHours, "numFuelMaxHours")
        Me.numFuelMaxHours.Name = "numFuelMaxHours"
        Me.numFuelMaxHours.TypeNumber = 0
        '
        'lblFuelMaxHours
        '
        resources.ApplyResources(Me.lblFuelMaxHours, "lblFuelMaxHours")
        Me.lblFuelMaxHours.Name = "lblFuelMaxHours"
        '
        'numFuelMaxMiles
        '
        Me.numFuelMaxMiles.DecimalPlaces = 0
        resources.ApplyResources(Me.numFuelMaxMiles, "numFuelMaxMiles")
        Me.numFuelMaxMiles.Name = "numFuelMaxMiles"
        Me.numFuelMaxMiles.TypeNumber = 0
        '
        'lblFuelMaxMiles
        '
        resources.ApplyResources(Me.lblFuelMaxMiles, "lblFuelMaxMiles")
        Me.lblFuelMaxMiles.Name = "lblFuelMaxMiles"
        '
        'chkFuelCostPerUnit
        '
        resources.ApplyResources(Me.chkFuelCostPerUnit, "chkFuelCostPerUnit")
        Me.chkFuelCostPerUnit.Checked = True
        Me.chkFuelCostPerUnit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFuelCostPerUnit.Name = "chkFuelCostPerUnit"
        Me.chkFuelCostPerUnit.UseVisualStyleBackColor = True
        Me.chkFuelCostPerUnit.ValidValue = 1
        '
        'lblFuelCostPerUnit
        '
        resources.ApplyResources(Me.lblFuelCostPerUnit, "lblFuelCostPerUnit")
        Me.lblFuelCostPerUnit.Name = "lblFuelCostPerUnit"
        '
        'chkFuelOutSidePurchase
        '
        resources.ApplyResources(Me.chkFuelOutSidePurchase, "chkFuelOutSidePurchase")
        Me.chkFuelOutSidePurchase.Checked = True
        Me.chkFuelOutSidePurchase.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFuelOutSidePurchase.Name = "chkFuelOutSidePurchase"
        Me.chkFuelOutSidePurchase.UseVisualStyleBackColor = True
        Me.chkFuelOutSidePurchase.ValidValue = 1
        '
        'lblFuelOutsidePurchase
        '
        resources.ApplyResources(Me.lblFuelOutsidePurchase, "lblFuelOutsidePurchase")
        Me.lblFuelOutsidePurchase.Name = "lblFuelOutsidePurchase"
        '
        'chkShowRemindersForm
        '
        resources.ApplyResources(Me.chkShowRemindersForm, "chkShowRemindersForm")
        Me.chkShowRemindersForm.Checked = True
        Me.chkShowRemindersForm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowRemindersForm.Name = "chkShowRemindersForm"
        Me.chkShowRemindersForm.UseVisualStyleBackColor = True
        Me.chkShowRemindersForm.ValidValue = 1
        '
        'lblShowRemindersForm
        '
        resources.ApplyResources(Me.lblShowRemindersForm, "lblShowRemindersForm")
        Me.lblShowRemindersForm.Name = "lblShowRemindersForm"
        '
        'grpLicenses
        '
        Me.grpLicenses.Controls.Add(Me.numEmployeeLicenseExpires)
        Me.grpLicenses.Controls.Add(Me.lblEmployeeExpires)
        Me.grpLicenses.Controls.Add(Me.chkShowRemindersForm)
        Me.grpLicenses.Controls.Add(Me.chkEmployeeLicenses)
        Me.grpLicenses.Controls.Add(Me.lblShowRemindersForm)
        Me.grpLicenses.Controls.Add(Me.numVehicleLicenseExpires)
        Me.grpLicenses.Controls.Add(Me.lblCheckEmployeeLicenses)
        Me.grpLicenses.Controls.Add(Me.lblVehicleExpires)
        Me.grpLicenses.Controls.Add(Me.chkVehicleLicenses)
        Me.grpLicenses.Controls.Add(Me.lblCheckVehicleLicenses)
        resources.ApplyResources(Me.grpLicenses, "grpLicenses")
        Me.grpLicenses.Name = "grpLicenses"
        Me.grpLicenses.TabStop = False
        '
        'numEmployeeLicenseExpires
        '
        Me.numEmployeeLicenseExpires.DecimalPlaces = 0
        resources.ApplyResources(Me.numEmployeeLicenseExpires, "numEmployeeLicenseExpires")
        Me.numEmployeeLicenseExpires.Name = "numEmployeeLicenseExpires"
        Me.numEmployeeLicenseExpires.TypeNumber = 0
        '
        'lblEmployeeExpires
        '
        resources.ApplyResources(Me.lblEmployeeExpires, "lblEmployeeExpires")
        Me.lblEmployeeExpires.Name = "lblEmployeeExpires"
        '
        'chkEmployeeLicenses
        '
        resources.ApplyResources(Me.chkEmployeeLicenses, "chkEmployeeLicenses")
        Me.chkEmployeeLicenses.Checked = True
        Me.chkEmployeeLicenses.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEmployeeLicenses.Name = "chkEmployeeLicenses"
        Me.chkEmployeeLicenses.UseVisualStyleBackColor = True
        Me.chkEmployeeLicenses.ValidValue = 1
        '
        'numVehicleLicenseExpires
        '
        Me.numVehicleLicenseExpires.DecimalPlaces = 0
        resources.ApplyResources(Me.numVehicleLicenseExpires, "numVehicleLicenseExpires")
        Me.numVehicleLicenseExpires.Name = "numVehicleLicenseExpires"
        Me.numVehicleLicenseExpires.TypeNumber = 0
        '
        'lblCheckEmployeeLicenses
        '
        resources.ApplyResources(Me.lblCheckEmployeeLicenses, "lblCheckEmployeeLicenses")
        Me.lblCheckEmployeeLicenses.Name = "lblCheckEmployeeLicenses"
        '
        'lblVehicleExpires
        '
        resources.ApplyResources(Me.lblVehicleExpires, "lblVehicleExpires")
        Me.lblVehicleExpires.Name = "lblVehicleExpires"
        '
        'chkVehicleLicenses
        '
        resources.ApplyResources(Me.chkVehicleLicenses, "chkVehicleLicenses")
        Me.chkVehicleLicenses.Checked = True
        Me.chkVehicleLicenses.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVehicleLicenses.Name = "chkVehicleLicenses"
        Me.chkVehicleLicenses.UseVisualStyleBackColor = True
        Me.chkVehicleLicenses.ValidValue = 1
        '
        'lblCheckVehicleLicenses
        '
        resources.ApplyResources(Me.lblCheckVehicleLicenses, "lblCheckVehicleLicenses")
        Me.lblCheckVehicleLicenses.Name = "lblCheckVehicleLicenses"
        '
        'tabCompanyInfo
        '
        Me.tabCompanyInfo.Controls.Add(Me.lblDBVersion)
        Me.tabCompanyInfo.Controls.Add(Me.txtDBVersion)
        Me.tabCompanyInfo.Controls.Add(Me.phnFaxNumber)
        Me.tabCompanyInfo.Controls.Add(Me.phnPhoneNumber)
        Me.tabCompanyInfo.Controls.Add(Me.txtAddress3)
        Me.tabCompanyInfo.Controls.Add(Me.txtAddress2)
        Me.tabCompanyInfo.Controls.Add(Me.txtAddress1)
        Me.tabCompanyInfo.Controls.Add(Me.txtCompanyName)
        Me.tabCompanyInfo.Controls.Add(Me.txtSystemCode)
        Me.tabCompanyInfo.Controls.Add(Me.lblFaxNumber)
        Me.tabCompanyInfo.Controls.Add(Me.lblPhoneNumber)
        Me.tabCompanyInfo.Controls.Add(Me.lblAddress)
        Me.tabCompanyInfo.Controls.Add(Me.lblCompanyName)
        Me.tabCompanyInfo.Controls.Add(Me.lblSystemCode)
        resources.ApplyResources(Me.tabCompanyInfo, "tabCompanyInfo")
        Me.tabCompanyInfo.Name = "tabCompanyInfo"
        Me.tabCompanyInfo.UseVisualStyleBackColor = True
        '
        'lblDBVersion
        '
        resources.ApplyResources(Me.lblDBVersion, "lblDBVersion")
        Me.lblDBVersion.Name = "lblDBVersion"
        '
        'txtDBVersion
        '
        Me.txtDBVersion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtDBVersion, "txtDBVersion")
        Me.txtDBVersion.Name = "txtDBVersion"
        Me.txtDBVersion.ValidText = ""
        '
        'phnFaxNumber
        '
        Me.phnFaxNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.phnFaxNumber, "phnFaxNumber")
        Me.phnFaxNumber.Name = "phnFaxNumber"
        Me.phnFaxNumber.ValidText = ""
        '
        'phnPhoneNumber
        '
        Me.phnPhoneNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.phnPhoneNumber, "phnPhoneNumber")
        Me.phnPhoneNumber.Name = "phnPhoneNumber"
        Me.phnPhoneNumber.ValidText = ""
        '
        'txtAddress3
        '
        Me.txtAddress3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtAddress3, "txtAddress3")
        Me.txtAddress3.Name = "txtAddress3"
        Me.txtAddress3.ValidText = ""
        '
        'txtAddress2
        '
        Me.txtAddress2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtAddress2, "txtAddress2")
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.ValidText = ""
        '
        'txtAddress1
        '
        Me.txtAddress1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtAddress1, "txtAddress1")
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.ValidText = ""
        '
        'txtCompanyName
        '
        Me.txtCompanyName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtCompanyName, "txtCompanyName")
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.ValidText = ""
        '
        'txtSystemCode
        '
        Me.txtSystemCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtSystemCode, "txtSystemCode")
        Me.txtSystemCode.Name = "txtSystemCode"
        Me.txtSystemCode.ValidText = ""
        '
        'lblFaxNumber
        '
        resources.ApplyResources(Me.lblFaxNumber, "lblFaxNumber")
        Me.lblFaxNumber.Name = "lblFaxNumber"
        '
        'lblPhoneNumber
        '
        resources.ApplyResources(Me.lblPhoneNumber, "lblPhoneNumber")
        Me.lblPhoneNumber.Name = "lblPhoneNumber"
        '
        'lblAddress
        '
        resources.ApplyResources(Me.lblAddress, "lblAddress")
        Me.lblAddress.Name = "lblAddress"
        '
        'lblCompanyName
        '
        resources.ApplyResources(Me.lblCompanyName, "lblCompanyName")
        Me.lblCompanyName.Name = "lblCompanyName"
        '
        'lblSystemCode
        '
        resources.ApplyResources(Me.lblSystemCode, "lblSystemCode")
        Me.lblSystemCode.Name = "lblSystemCode"
        '
        'tabControlSystemControl
        '
        Me.tabControlSystemControl.Controls.Add(Me.tabCompanyInfo)
        Me.tabControlSystemControl.Controls.Add(Me.tabDataEntryConstants)
        resources.ApplyResources(Me.tabControlSystemControl, "tabControlSystemControl")
        Me.tabControlSystemControl.Name = "tabControlSystemControl"
        Me.tabControlSystemControl.SelectedIndex = 0
        '
        'SystemControlForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tabControlSystemControl)
        Me.Controls.Add(Me.toolBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "SystemControlForm"
        Me.ShowInTaskbar = False
        Me.toolBar.ResumeLayout(False)
        Me.toolBar.PerformLayout()
        Me.tabDataEntryConstants.ResumeLayout(False)
        Me.grpMaintenance.ResumeLayout(False)
        Me.grpMaintenance.PerformLayout()
        Me.grpFuelConstants.ResumeLayout(False)
        Me.grpFuelConstants.PerformLayout()
        Me.grpLicenses.ResumeLayout(False)
        Me.grpLicenses.PerformLayout()
        Me.tabCompanyInfo.ResumeLayout(False)
        Me.tabCompanyInfo.PerformLayout()
        Me.tabControlSystemControl.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents toolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents btnEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUndo As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabDataEntryConstants As System.Windows.Forms.TabPage
    Friend WithEvents grpMaintenance As System.Windows.Forms.GroupBox
    Friend WithEvents txtLastShrinkDate As FuelControls.FuelTextBox
    Friend WithEvents txtLastBackupDate As FuelControls.FuelTextBox
    Friend WithEvents lblLastShrink As System.Windows.Forms.Label
    Friend WithEvents numShrinkDays As FuelControls.FuelNumber
    Friend WithEvents lblShrinkDays As System.Windows.Forms.Label
    Friend WithEvents lblLastBackupDate As System.Windows.Forms.Label
    Friend WithEvents numBackupDays As FuelControls.FuelNumber
    Friend WithEvents lblBackupDays As System.Windows.Forms.Label
    Friend WithEvents grpFuelConstants As System.Windows.Forms.GroupBox
    Friend WithEvents numFuelMaxOther As FuelControls.FuelNumber
    Friend WithEvents lblFuelMaxOther As System.Windows.Forms.Label
    Friend WithEvents numFuelMaxHours As FuelControls.FuelNumber
    Friend WithEvents lblFuelMaxHours As System.Windows.Forms.Label
    Friend WithEvents numFuelMaxMiles As FuelControls.FuelNumber
    Friend WithEvents lblFuelMaxMiles As System.Windows.Forms.Label
    Friend WithEvents chkFuelCostPerUnit As FuelControls.FuelCheckBox
    Friend WithEvents lblFuelCostPerUnit As System.Windows.Forms.Label
    Friend WithEvents chkFuelOutSidePurchase As FuelControls.FuelCheckBox
    Friend WithEvents lblFuelOutsidePurchase As System.Windows.Forms.Label
    Friend WithEvents chkShowRemindersForm As FuelControls.FuelCheckBox
    Friend WithEvents lblShowRemindersForm As System.Windows.Forms.Label
    Friend WithEvents grpLicenses As System.Windows.Forms.GroupBox
    Friend WithEvents numEmployeeLicenseExpires As FuelControls.FuelNumber
    Friend WithEvents lblEmployeeExpires As System.Windows.Forms.Label
    Friend WithEvents chkEmployeeLicenses As FuelControls.FuelCheckBox
    Friend WithEvents numVehicleLicenseExpires As FuelControls.FuelNumber
    Friend WithEvents lblCheckEmployeeLicenses As System.Windows.Forms.Label
    Friend WithEvents lblVehicleExpires As System.Windows.Forms.Label
    Friend WithEvents chkVehicleLicenses As FuelControls.FuelCheckBox
    Friend WithEvents lblCheckVehicleLicenses As System.Windows.Forms.Label
    Friend WithEvents tabCompanyInfo As System.Windows.Forms.TabPage
    Friend WithEvents lblDBVersion As System.Windows.Forms.Label
    Friend WithEvents txtDBVersion As FuelControls.FuelTextBox
    Friend WithEvents phnFaxNumber As FuelControls.FuelPhoneNumber
    Friend WithEvents phnPhoneNumber As FuelControls.FuelPhoneNumber
    Friend WithEvents txtAddress3 As FuelControls.FuelTextBox
    Friend WithEvents txtAddress2 As FuelControls.FuelTextBox
    Friend WithEvents txtAddress1 As FuelControls.FuelTextBox
    Friend WithEvents txtCompanyName As FuelControls.FuelTextBox
    Friend WithEvents txtSystemCode As FuelControls.FuelTextBox
    Friend WithEvents lblFaxNumber As System.Windows.Forms.Label
    Friend WithEvents lblPhoneNumber As System.Windows.Forms.Label
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents lblSystemCode As System.Windows.Forms.Label
    Friend WithEvents tabControlSystemControl As System.Windows.Forms.TabControl
End Class
