<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.mainMenu = New System.Windows.Forms.MenuStrip
        Me.mnuUnitTables = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUnitMasterTable = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUnitSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuUnitLicenseTable = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUnitMeterTable = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuUnitReports = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUnitMasterLists = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUnitReportsSeperator = New System.Windows.Forms.ToolStripSeparator
        Me.mnuUnitLicenseLists = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUnitMeterReports = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEmployeeTables = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEmployeeMasterTable = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEmployeeLicenseTable = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEmployeeReports = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEmployeeMasterReports = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLicenseReports = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFuelMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFluidTicketEntryTable = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPostedFluidTicketTable = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator49 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFuelPumpInterface = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuPumpCodeTable = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTankCodeTable = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFuelReports = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFluidTicketLists = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator58 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFluidConsumptionReports = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFuelExceptionReports = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFuelTaxReports = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFuelVendorReports = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuTankCodeList = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMasterTables = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDepartmentCodeTable = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuLicenseTypeCodeTable = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLocationCodeTable = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuManufacturerCodeTable = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuModelCodeTable = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuTaxCodeTable = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTypeFluidCodeTable = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuUnitStatusCodeTable = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuVendorCodeTable = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuMasterTableReports = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDepartmentCodeList = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuLicenseTypeCodeList = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLocationCodeList = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuManufacturerCodeList = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuModelCodeList = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuTaxCodeList = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTypeFluidCodeList = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuUnitStatusCodeList = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuVendorCodeList = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUtilities = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSecurityCodeTable = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSystemControlTable = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator38 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCreateNewMeter = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator51 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDatabaseMaintenance = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDeleteMasterCodes = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDeleteUnit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator52 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuPurgeTables = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRecoverFluidTickets = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator43 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuShowReminders = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator39 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuChangeSoftwareKey = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAboutFuelWiseVB = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShowTutorial = New System.Windows.Forms.ToolStripMenuItem
        Me.SepHelp1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelpOption = New System.Windows.Forms.ToolStripMenuItem
        Me.SepHelp2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuArrangeWindows = New System.Windows.Forms.ToolStripMenuItem
        Me.panelButtons = New System.Windows.Forms.Panel
        Me.toolMain = New System.Windows.Forms.ToolStrip
        Me.btnUnitMaster = New System.Windows.Forms.ToolStripButton
        Me.sepUnitButton = New System.Windows.Forms.ToolStripSeparator
        Me.btnTankCodeTable = New System.Windows.Forms.ToolStripButton
        Me.sepTankCodeTable = New System.Windows.Forms.ToolStripSeparator
        Me.btnFluidTickets = New System.Windows.Forms.ToolStripButton
        Me.sepPostedTickets = New System.Windows.Forms.ToolStripSeparator
        Me.btnPostedTickets = New System.Windows.Forms.ToolStripButton
        Me.sepFluidButton = New System.Windows.Forms.ToolStripSeparator
        Me.btnEmployeeMaster = New System.Windows.Forms.ToolStripButton
        Me.sepEmployeeMaster = New System.Windows.Forms.ToolStripSeparator
        Me.btnShowReminders = New System.Windows.Forms.ToolStripButton
        Me.panelTutorial = New System.Windows.Forms.Panel
        Me.btnHideTutorial = New System.Windows.Forms.Button
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.txtTutorial = New System.Windows.Forms.TextBox
        Me.sepImportTickets = New System.Windows.Forms.ToolStripSeparator
        Me.btnImportTickets = New System.Windows.Forms.ToolStripButton
        Me.mainMenu.SuspendLayout()
        Me.panelButtons.SuspendLayout()
        Me.toolMain.SuspendLayout()
        Me.panelTutorial.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu
        '
        Me.mainMenu.AllowMerge = False
        Me.mainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUnitTables, Me.mnuEmployeeTables, Me.mnuFuelMenu, Me.mnuMasterTables, Me.mnuUtilities, Me.mnuHelp})
        resources.ApplyResources(Me.mainMenu, "mainMenu")
        Me.mainMenu.Name = "mainMenu"
        '
        'mnuUnitTables
        '
        Me.mnuUnitTables.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUnitMasterTable, Me.mnuUnitSep1, Me.mnuUnitLicenseTable, Me.mnuUnitMeterTable, Me.ToolStripSeparator32, Me.mnuUnitReports})
        Me.mnuUnitTables.Name = "mnuUnitTables"
        resources.ApplyResources(Me.mnuUnitTables, "mnuUnitTables")
        '
        'mnuUnitMasterTable
        '
        Me.mnuUnitMasterTable.Name = "mnuUnitMasterTable"
        resources.ApplyResources(Me.mnuUnitMasterTable, "mnuUnitMasterTable")
        '
        'mnuUnitSep1
        '
        Me.mnuUnitSep1.Name = "mnuUnitSep1"
        resources.ApplyResources(Me.mnuUnitSep1, "mnuUnitSep1")
        '
        'mnuUnitLicenseTable
        '
        Me.mnuUnitLicenseTable.Name = "mnuUnitLicenseTable"
        resources.ApplyResources(Me.mnuUnitLicenseTable, "mnuUnitLicenseTable")
        '
        'mnuUnitMeterTable
        '
        Me.mnuUnitMeterTable.Name = "mnuUnitMeterTable"
        resources.ApplyResources(Me.mnuUnitMeterTable, "mnuUnitMeterTable")
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        resources.ApplyResources(Me.ToolStripSeparator32, "ToolStripSeparator32")
        '
        'mnuUnitReports
        '
        Me.mnuUnitReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUnitMasterLists, Me.mnuUnitReportsSeperator, Me.mnuUnitLicenseLists, Me.mnuUnitMeterReports})
        Me.mnuUnitReports.Name = "mnuUnitReports"
        resources.ApplyResources(Me.mnuUnitReports, "mnuUnitReports")
        '
        'mnuUnitMasterLists
        '
        Me.mnuUnitMasterLists.Name = "mnuUnitMasterLists"
        resources.ApplyResources(Me.mnuUnitMasterLists, "mnuUnitMasterLists")
        '
        'mnuUnitReportsSeperator
        '
        Me.mnuUnitReportsSeperator.Name = "mnuUnitReportsSeperator"
        resources.ApplyResources(Me.mnuUnitReportsSeperator, "mnuUnitReportsSeperator")
        '
        'mnuUnitLicenseLists
        '
        Me.mnuUnitLicenseLists.Name = "mnuUnitLicenseLists"
        resources.ApplyResources(Me.mnuUnitLicenseLists, "mnuUnitLicenseLists")
        '
        'mnuUnitMeterReports
        '
        Me.mnuUnitMeterReports.Name = "mnuUnitMeterReports"
        resources.ApplyResources(Me.mnuUnitMeterReports, "mnuUnitMeterReports")
        '
        'mnuEmployeeTables
        '
        Me.mnuEmployeeTables.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEmployeeMasterTable, Me.ToolStripSeparator33, Me.mnuEmployeeLicenseTable, Me.ToolStripSeparator34, Me.mnuEmployeeReports})
        Me.mnuEmployeeTables.Name = "mnuEmployeeTables"
        resources.ApplyResources(Me.mnuEmployeeTables, "mnuEmployeeTables")
        '
        'mnuEmployeeMasterTable
        '
        Me.mnuEmployeeMasterTable.Name = "mnuEmployeeMasterTable"
        resources.ApplyResources(Me.mnuEmployeeMasterTable, "mnuEmployeeMasterTable")
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        resources.ApplyResources(Me.ToolStripSeparator33, "ToolStripSeparator33")
        '
        'mnuEmployeeLicenseTable
        '
        Me.mnuEmployeeLicenseTable.Name = "mnuEmployeeLicenseTable"
        resources.ApplyResources(Me.mnuEmployeeLicenseTable, "mnuEmployeeLicenseTable")
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        resources.ApplyResources(Me.ToolStripSeparator34, "ToolStripSeparator34")
        '
        'mnuEmployeeReports
        '
        Me.mnuEmployeeReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEmployeeMasterReports, Me.mnuLicenseReports})
        Me.mnuEmployeeReports.Name = "mnuEmployeeReports"
        resources.ApplyResources(Me.mnuEmployeeReports, "mnuEmployeeReports")
        '
        'mnuEmployeeMasterReports
        '
        Me.mnuEmployeeMasterReports.Name = "mnuEmployeeMasterReports"
        resources.ApplyResources(Me.mnuEmployeeMasterReports, "mnuEmployeeMasterReports")
        '
        'mnuLicenseReports
        '
        Me.mnuLicenseReports.Name = "mnuLicenseReports"
        resources.ApplyResources(Me.mnuLicenseReports, "mnuLicenseReports")
        '
        'mnuFuelMenu
        '
        Me.mnuFuelMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFluidTicketEntryTable, Me.mnuPostedFluidTicketTable, Me.ToolStripSeparator49, Me.mnuFuelPumpInterface, Me.ToolStripSeparator4, Me.mnuPumpCodeTable, Me.mnuTankCodeTable, Me.mnuSep1, Me.mnuFuelReports})
        Me.mnuFuelMenu.Name = "mnuFuelMenu"
        resources.ApplyResources(Me.mnuFuelMenu, "mnuFuelMenu")
        '
        'mnuFluidTicketEntryTable
        '
        Me.mnuFluidTicketEntryTable.Name = "mnuFluidTicketEntryTable"
        resources.ApplyResources(Me.mnuFluidTicketEntryTable, "mnuFluidTicketEntryTable")
        '
        'mnuPostedFluidTicketTable
        '
        Me.mnuPostedFluidTicketTable.Name = "mnuPostedFluidTicketTable"
        resources.ApplyResources(Me.mnuPostedFluidTicketTable, "mnuPostedFluidTicketTable")
        '
        'ToolStripSeparator49
        '
        Me.ToolStripSeparator49.Name = "ToolStripSeparator49"
        resources.ApplyResources(Me.ToolStripSeparator49, "ToolStripSeparator49")
        '
        'mnuFuelPumpInterface
        '
        Me.mnuFuelPumpInterface.Name = "mnuFuelPumpInterface"
        resources.ApplyResources(Me.mnuFuelPumpInterface, "mnuFuelPumpInterface")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'mnuPumpCodeTable
        '
        Me.mnuPumpCodeTable.Name = "mnuPumpCodeTable"
        resources.ApplyResources(Me.mnuPumpCodeTable, "mnuPumpCodeTable")
        '
        'mnuTankCodeTable
        '
        Me.mnuTankCodeTable.Name = "mnuTankCodeTable"
        resources.ApplyResources(Me.mnuTankCodeTable, "mnuTankCodeTable")
        '
        'mnuSep1
        '
        Me.mnuSep1.Name = "mnuSep1"
        resources.ApplyResources(Me.mnuSep1, "mnuSep1")
        '
        'mnuFuelReports
        '
        Me.mnuFuelReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFluidTicketLists, Me.ToolStripSeparator58, Me.mnuFluidConsumptionReports, Me.mnuFuelExceptionReports, Me.mnuFuelTaxReports, Me.mnuFuelVendorReports, Me.ToolStripSeparator35, Me.mnuTankCodeList})
        Me.mnuFuelReports.Name = "mnuFuelReports"
        resources.ApplyResources(Me.mnuFuelReports, "mnuFuelReports")
        '
        'mnuFluidTicketLists
        '
        Me.mnuFluidTicketLists.Name = "mnuFluidTicketLists"
        resources.ApplyResources(Me.mnuFluidTicketLists, "mnuFluidTicketLists")
        '
        'ToolStripSeparator58
        '
        Me.ToolStripSeparator58.Name = "ToolStripSeparator58"
        resources.ApplyResources(Me.ToolStripSeparator58, "ToolStripSeparator58")
        '
        'mnuFluidConsumptionReports
        '
        Me.mnuFluidConsumptionReports.Name = "mnuFluidConsumptionReports"
        resources.ApplyResources(Me.mnuFluidConsumptionReports, "mnuFluidConsumptionReports")
        '
        'mnuFuelExceptionReports
        '
        Me.mnuFuelExceptionReports.Name = "mnuFuelExceptionReports"
        resources.ApplyResources(Me.mnuFuelExceptionReports, "mnuFuelExceptionReports")
        '
        'mnuFuelTaxReports
        '
        Me.mnuFuelTaxReports.Name = "mnuFuelTaxReports"
        resources.ApplyResources(Me.mnuFuelTaxReports, "mnuFuelTaxReports")
        '
        'mnuFuelVendorReports
        '
        Me.mnuFuelVendorReports.Name = "mnuFuelVendorReports"
        resources.ApplyResources(Me.mnuFuelVendorReports, "mnuFuelVendorReports")
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        resources.ApplyResources(Me.ToolStripSeparator35, "ToolStripSeparator35")
        '
        'mnuTankCodeList
        '
        Me.mnuTankCodeList.Name = "mnuTankCodeList"
        resources.ApplyResources(Me.mnuTankCodeList, "mnuTankCodeList")
        '
        'mnuMasterTables
        '
        Me.mnuMasterTables.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDepartmentCodeTable, Me.ToolStripSeparator9, Me.mnuLicenseTypeCodeTable, Me.mnuLocationCodeTable, Me.ToolStripSeparator10, Me.mnuManufacturerCodeTable, Me.mnuModelCodeTable, Me.ToolStripSeparator11, Me.mnuTaxCodeTable, Me.mnuTypeFluidCodeTable, Me.ToolStripSeparator14, Me.mnuUnitStatusCodeTable, Me.ToolStripMenuItem1, Me.mnuVendorCodeTable, Me.ToolStripSeparator16, Me.mnuMasterTableReports})
        Me.mnuMasterTables.Name = "mnuMasterTables"
        resources.ApplyResources(Me.mnuMasterTables, "mnuMasterTables")
        '
        'mnuDepartmentCodeTable
        '
        Me.mnuDepartmentCodeTable.Name = "mnuDepartmentCodeTable"
        resources.ApplyResources(Me.mnuDepartmentCodeTable, "mnuDepartmentCodeTable")
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        '
        'mnuLicenseTypeCodeTable
        '
        Me.mnuLicenseTypeCodeTable.Name = "mnuLicenseTypeCodeTable"
        resources.ApplyResources(Me.mnuLicenseTypeCodeTable, "mnuLicenseTypeCodeTable")
        '
        'mnuLocationCodeTable
        '
        Me.mnuLocationCodeTable.Name = "mnuLocationCodeTable"
        resources.ApplyResources(Me.mnuLocationCodeTable, "mnuLocationCodeTable")
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        '
        'mnuManufacturerCodeTable
        '
        Me.mnuManufacturerCodeTable.Name = "mnuManufacturerCodeTable"
        resources.ApplyResources(Me.mnuManufacturerCodeTable, "mnuManufacturerCodeTable")
        '
        'mnuModelCodeTable
        '
        Me.mnuModelCodeTable.Name = "mnuModelCodeTable"
        resources.ApplyResources(Me.mnuModelCodeTable, "mnuModelCodeTable")
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        resources.ApplyResources(Me.ToolStripSeparator11, "ToolStripSeparator11")
        '
        'mnuTaxCodeTable
        '
        Me.mnuTaxCodeTable.Name = "mnuTaxCodeTable"
        resources.ApplyResources(Me.mnuTaxCodeTable, "mnuTaxCodeTable")
        '
        'mnuTypeFluidCodeTable
        '
        Me.mnuTypeFluidCodeTable.Name = "mnuTypeFluidCodeTable"
        resources.ApplyResources(Me.mnuTypeFluidCodeTable, "mnuTypeFluidCodeTable")
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        resources.ApplyResources(Me.ToolStripSeparator14, "ToolStripSeparator14")
        '
        'mnuUnitStatusCodeTable
        '
        Me.mnuUnitStatusCodeTable.Name = "mnuUnitStatusCodeTable"
        resources.ApplyResources(Me.mnuUnitStatusCodeTable, "mnuUnitStatusCodeTable")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'mnuVendorCodeTable
        '
        Me.mnuVendorCodeTable.Name = "mnuVendorCodeTable"
        resources.ApplyResources(Me.mnuVendorCodeTable, "mnuVendorCodeTable")
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        resources.ApplyResources(Me.ToolStripSeparator16, "ToolStripSeparator16")
        '
        'mnuMasterTableReports
        '
        Me.mnuMasterTableReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDepartmentCodeList, Me.ToolStripSeparator20, Me.mnuLicenseTypeCodeList, Me.mnuLocationCodeList, Me.ToolStripSeparator21, Me.mnuManufacturerCodeList, Me.mnuModelCodeList, Me.ToolStripSeparator22, Me.mnuTaxCodeList, Me.mnuTypeFluidCodeList, Me.ToolStripSeparator26, Me.mnuUnitStatusCodeList, Me.ToolStripSeparator5, Me.mnuVendorCodeList})
        Me.mnuMasterTableReports.Name = "mnuMasterTableReports"
        resources.ApplyResources(Me.mnuMasterTableReports, "mnuMasterTableReports")
        '
        'mnuDepartmentCodeList
        '
        Me.mnuDepartmentCodeList.Name = "mnuDepartmentCodeList"
        resources.ApplyResources(Me.mnuDepartmentCodeList, "mnuDepartmentCodeList")
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        resources.ApplyResources(Me.ToolStripSeparator20, "ToolStripSeparator20")
        '
        'mnuLicenseTypeCodeList
        '
        Me.mnuLicenseTypeCodeList.Name = "mnuLicenseTypeCodeList"
        resources.ApplyResources(Me.mnuLicenseTypeCodeList, "mnuLicenseTypeCodeList")
        '
        'mnuLocationCodeList
        '
        Me.mnuLocationCodeList.Name = "mnuLocationCodeList"
        resources.ApplyResources(Me.mnuLocationCodeList, "mnuLocationCodeList")
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        resources.ApplyResources(Me.ToolStripSeparator21, "ToolStripSeparator21")
        '
        'mnuManufacturerCodeList
        '
        Me.mnuManufacturerCodeList.Name = "mnuManufacturerCodeList"
        resources.ApplyResources(Me.mnuManufacturerCodeList, "mnuManufacturerCodeList")
        '
        'mnuModelCodeList
        '
        Me.mnuModelCodeList.Name = "mnuModelCodeList"
        resources.ApplyResources(Me.mnuModelCodeList, "mnuModelCodeList")
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        resources.ApplyResources(Me.ToolStripSeparator22, "ToolStripSeparator22")
        '
        'mnuTaxCodeList
        '
        Me.mnuTaxCodeList.Name = "mnuTaxCodeList"
        resources.ApplyResources(Me.mnuTaxCodeList, "mnuTaxCodeList")
        '
        'mnuTypeFluidCodeList
        '
        Me.mnuTypeFluidCodeList.Name = "mnuTypeFluidCodeList"
        resources.ApplyResources(Me.mnuTypeFluidCodeList, "mnuTypeFluidCodeList")
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        resources.ApplyResources(Me.ToolStripSeparator26, "ToolStripSeparator26")
        '
        'mnuUnitStatusCodeList
        '
        Me.mnuUnitStatusCodeList.Name = "mnuUnitStatusCodeList"
        resources.ApplyResources(Me.mnuUnitStatusCodeList, "mnuUnitStatusCodeList")
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'mnuVendorCodeList
        '
        Me.mnuVendorCodeList.Name = "mnuVendorCodeList"
        resources.ApplyResources(Me.mnuVendorCodeList, "mnuVendorCodeList")
        '
        'mnuUtilities
        '
        Me.mnuUtilities.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSecurityCodeTable, Me.mnuSystemControlTable, Me.ToolStripSeparator38, Me.mnuCreateNewMeter, Me.ToolStripSeparator51, Me.mnuDatabaseMaintenance, Me.mnuDeleteMasterCodes, Me.mnuDeleteUnit, Me.ToolStripSeparator52, Me.mnuPurgeTables, Me.mnuRecoverFluidTickets, Me.ToolStripSeparator43, Me.mnuShowReminders, Me.ToolStripSeparator39, Me.mnuChangeSoftwareKey})
        Me.mnuUtilities.Name = "mnuUtilities"
        resources.ApplyResources(Me.mnuUtilities, "mnuUtilities")
        '
        'mnuSecurityCodeTable
        '
        Me.mnuSecurityCodeTable.Name = "mnuSecurityCodeTable"
        resources.ApplyResources(Me.mnuSecurityCodeTable, "mnuSecurityCodeTable")
        '
        'mnuSystemControlTable
        '
        Me.mnuSystemControlTable.Name = "mnuSystemControlTable"
        resources.ApplyResources(Me.mnuSystemControlTable, "mnuSystemControlTable")
        '
        'ToolStripSeparator38
        '
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        resources.ApplyResources(Me.ToolStripSeparator38, "ToolStripSeparator38")
        '
        'mnuCreateNewMeter
        '
        Me.mnuCreateNewMeter.Name = "mnuCreateNewMeter"
        resources.ApplyResources(Me.mnuCreateNewMeter, "mnuCreateNewMeter")
        '
        'ToolStripSeparator51
        '
        Me.ToolStripSeparator51.Name = "ToolStripSeparator51"
        resources.ApplyResources(Me.ToolStripSeparator51, "ToolStripSeparator51")
        '
        'mnuDatabaseMaintenance
        '
        Me.mnuDatabaseMaintenance.Name = "mnuDatabaseMaintenance"
        resources.ApplyResources(Me.mnuDatabaseMaintenance, "mnuDatabaseMaintenance")
        '
        'mnuDeleteMasterCodes
        '
        Me.mnuDeleteMasterCodes.Name = "mnuDeleteMasterCodes"
        resources.ApplyResources(Me.mnuDeleteMasterCodes, "mnuDeleteMasterCodes")
        '
        'mnuDeleteUnit
        '
        Me.mnuDeleteUnit.Name = "mnuDeleteUnit"
        resources.ApplyResources(Me.mnuDeleteUnit, "mnuDeleteUnit")
        '
        'ToolStripSeparator52
        '
        Me.ToolStripSeparator52.Name = "ToolStripSeparator52"
        resources.ApplyResources(Me.ToolStripSeparator52, "ToolStripSeparator52")
        '
        'mnuPurgeTables
        '
        Me.mnuPurgeTables.Name = "mnuPurgeTables"
        resources.ApplyResources(Me.mnuPurgeTables, "mnuPurgeTables")
        '
        'mnuRecoverFluidTickets
        '
        Me.mnuRecoverFluidTickets.Name = "mnuRecoverFluidTickets"
        resources.ApplyResources(Me.mnuRecoverFluidTickets, "mnuRecoverFluidTickets")
        '
        'ToolStripSeparator43
        '
        Me.ToolStripSeparator43.Name = "ToolStripSeparator43"
        resources.ApplyResources(Me.ToolStripSeparator43, "ToolStripSeparator43")
        '
        'mnuShowReminders
        '
        Me.mnuShowReminders.Name = "mnuShowReminders"
        resources.ApplyResources(Me.mnuShowReminders, "mnuShowReminders")
        '
        'ToolStripSeparator39
        '
        Me.ToolStripSeparator39.Name = "ToolStripSeparator39"
        resources.ApplyResources(Me.ToolStripSeparator39, "ToolStripSeparator39")
        '
        'mnuChangeSoftwareKey
        '
        Me.mnuChangeSoftwareKey.Name = "mnuChangeSoftwareKey"
        resources.ApplyResources(Me.mnuChangeSoftwareKey, "mnuChangeSoftwareKey")
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAboutFuelWiseVB, Me.mnuShowTutorial, Me.SepHelp1, Me.mnuHelpOption, Me.SepHelp2, Me.mnuArrangeWindows})
        Me.mnuHelp.Name = "mnuHelp"
        resources.ApplyResources(Me.mnuHelp, "mnuHelp")
        '
        'mnuAboutFuelWiseVB
        '
        Me.mnuAboutFuelWiseVB.Name = "mnuAboutFuelWiseVB"
        resources.ApplyResources(Me.mnuAboutFuelWiseVB, "mnuAboutFuelWiseVB")
        '
        'mnuShowTutorial
        '
        Me.mnuShowTutorial.Name = "mnuShowTutorial"
        resources.ApplyResources(Me.mnuShowTutorial, "mnuShowTutorial")
        '
        'SepHelp1
        '
        Me.SepHelp1.Name = "SepHelp1"
        resources.ApplyResources(Me.SepHelp1, "SepHelp1")
        '
        'mnuHelpOption
        '
        Me.mnuHelpOption.Name = "mnuHelpOption"
        resources.ApplyResources(Me.mnuHelpOption, "mnuHelpOption")
        '
        'SepHelp2
        '
        Me.SepHelp2.Name = "SepHelp2"
        resources.ApplyResources(Me.SepHelp2, "SepHelp2")
        '
        'mnuArrangeWindows
        '
        Me.mnuArrangeWindows.Name = "mnuArrangeWindows"
        resources.ApplyResources(Me.mnuArrangeWindows, "mnuArrangeWindows")
        '
        'panelButtons
        '
        Me.panelButtons.Controls.Add(Me.toolMain)
        resources.ApplyResources(Me.panelButtons, "panelButtons")
        Me.panelButtons.Name = "panelButtons"
        '
        'toolMain
        '
        Me.toolMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolMain.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.toolMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnUnitMaster, Me.sepUnitButton, Me.btnTankCodeTable, Me.sepTankCodeTable, Me.btnFluidTickets, Me.sepFluidButton, Me.btnPostedTickets, Me.sepPostedTickets, Me.btnImportTickets, Me.sepImportTickets, Me.btnEmployeeMaster, Me.sepEmployeeMaster, Me.btnShowReminders})
        resources.ApplyResources(Me.toolMain, "toolMain")
        Me.toolMain.Name = "toolMain"
        Me.toolMain.Stretch = True
        '
        'btnUnitMaster
        '
        resources.ApplyResources(Me.btnUnitMaster, "btnUnitMaster")
        Me.btnUnitMaster.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnUnitMaster.Name = "btnUnitMaster"
        Me.btnUnitMaster.Padding = New System.Windows.Forms.Padding(5)
        '
        'sepUnitButton
        '
        resources.ApplyResources(Me.sepUnitButton, "sepUnitButton")
        Me.sepUnitButton.Name = "sepUnitButton"
        Me.sepUnitButton.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        '
        'btnTankCodeTable
        '
        resources.ApplyResources(Me.btnTankCodeTable, "btnTankCodeTable")
        Me.btnTankCodeTable.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnTankCodeTable.Name = "btnTankCodeTable"
        Me.btnTankCodeTable.Padding = New System.Windows.Forms.Padding(5)
        '
        'sepTankCodeTable
        '
        resources.ApplyResources(Me.sepTankCodeTable, "sepTankCodeTable")
        Me.sepTankCodeTable.Name = "sepTankCodeTable"
        Me.sepTankCodeTable.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        '
        'btnFluidTickets
        '
        resources.ApplyResources(Me.btnFluidTickets, "btnFluidTickets")
        Me.btnFluidTickets.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnFluidTickets.Name = "btnFluidTickets"
        Me.btnFluidTickets.Padding = New System.Windows.Forms.Padding(5)
        '
        'sepPostedTickets
        '
        resources.ApplyResources(Me.sepPostedTickets, "sepPostedTickets")
        Me.sepPostedTickets.Name = "sepPostedTickets"
        Me.sepPostedTickets.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        '
        'btnPostedTickets
        '
        resources.ApplyResources(Me.btnPostedTickets, "btnPostedTickets")
        Me.btnPostedTickets.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnPostedTickets.Name = "btnPostedTickets"
        Me.btnPostedTickets.Padding = New System.Windows.Forms.Padding(5)
        '
        'sepFluidButton
        '
        resources.ApplyResources(Me.sepFluidButton, "sepFluidButton")
        Me.sepFluidButton.Name = "sepFluidButton"
        Me.sepFluidButton.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        '
        'btnEmployeeMaster
        '
        resources.ApplyResources(Me.btnEmployeeMaster, "btnEmployeeMaster")
        Me.btnEmployeeMaster.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnEmployeeMaster.Name = "btnEmployeeMaster"
        Me.btnEmployeeMaster.Padding = New System.Windows.Forms.Padding(5)
        '
        'sepEmployeeMaster
        '
        resources.ApplyResources(Me.sepEmployeeMaster, "sepEmployeeMaster")
        Me.sepEmployeeMaster.Name = "sepEmployeeMaster"
        Me.sepEmployeeMaster.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        '
        'btnShowReminders
        '
        resources.ApplyResources(Me.btnShowReminders, "btnShowReminders")
        Me.btnShowReminders.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnShowReminders.Name = "btnShowReminders"
        Me.btnShowReminders.Padding = New System.Windows.Forms.Padding(5)
        '
        'panelTutorial
        '
        Me.panelTutorial.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.panelTutorial.Controls.Add(Me.btnHideTutorial)
        Me.panelTutorial.Controls.Add(Me.lblInstructions)
        Me.panelTutorial.Controls.Add(Me.txtTutorial)
        resources.ApplyResources(Me.panelTutorial, "panelTutorial")
        Me.panelTutorial.Name = "panelTutorial"
        '
        'btnHideTutorial
        '
        Me.btnHideTutorial.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.btnHideTutorial, "btnHideTutorial")
        Me.btnHideTutorial.Name = "btnHideTutorial"
        Me.btnHideTutorial.TabStop = False
        Me.btnHideTutorial.UseVisualStyleBackColor = False
        '
        'lblInstructions
        '
        resources.ApplyResources(Me.lblInstructions, "lblInstructions")
        Me.lblInstructions.Name = "lblInstructions"
        '
        'txtTutorial
        '
        Me.txtTutorial.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.txtTutorial.Cursor = System.Windows.Forms.Cursors.WaitCursor
        resources.ApplyResources(Me.txtTutorial, "txtTutorial")
        Me.txtTutorial.Name = "txtTutorial"
        Me.txtTutorial.ReadOnly = True
        Me.txtTutorial.ShortcutsEnabled = False
        Me.txtTutorial.TabStop = False
        Me.txtTutorial.UseWaitCursor = True
        '
        'sepImportTickets
        '
        resources.ApplyResources(Me.sepImportTickets, "sepImportTickets")
        Me.sepImportTickets.Name = "sepImportTickets"
        Me.sepImportTickets.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        '
        'btnImportTickets
        '
        resources.ApplyResources(Me.btnImportTickets, "btnImportTickets")
        Me.btnImportTickets.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnImportTickets.Name = "btnImportTickets"
        Me.btnImportTickets.Padding = New System.Windows.Forms.Padding(5)
        '
        'MainForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panelTutorial)
        Me.Controls.Add(Me.panelButtons)
        Me.Controls.Add(Me.mainMenu)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mainMenu
        Me.Name = "MainForm"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.mainMenu.ResumeLayout(False)
        Me.mainMenu.PerformLayout()
        Me.panelButtons.ResumeLayout(False)
        Me.panelButtons.PerformLayout()
        Me.toolMain.ResumeLayout(False)
        Me.toolMain.PerformLayout()
        Me.panelTutorial.ResumeLayout(False)
        Me.panelTutorial.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuMasterTables As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUnitTables As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUnitMasterTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDepartmentCodeTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLicenseTypeCodeTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuManufacturerCodeTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModelCodeTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMasterTableReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDepartmentCodeList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLicenseTypeCodeList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManufacturerCodeList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModelCodeList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLocationCodeTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLocationCodeList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArrangeWindows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUnitStatusCodeTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUnitStatusCodeList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEmployeeTables As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEmployeeMasterTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowTutorial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panelButtons As System.Windows.Forms.Panel
    Friend WithEvents panelTutorial As System.Windows.Forms.Panel
    Friend WithEvents btnHideTutorial As System.Windows.Forms.Button
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents txtTutorial As System.Windows.Forms.TextBox
    Friend WithEvents toolMain As System.Windows.Forms.ToolStrip
    Friend WithEvents btnUnitMaster As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnEmployeeMaster As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuTaxCodeTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTaxCodeList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEmployeeReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEmployeeMasterReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVendorCodeTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVendorCodeList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEmployeeLicenseTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLicenseReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SepHelp1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SepHelp2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFuelMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFuelReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUnitSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUnitLicenseTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilities As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowReminders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSystemControlTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCreateNewMeter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepUnitButton As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sepFluidButton As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDatabaseMaintenance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnShowReminders As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuFluidTicketEntryTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnFluidTickets As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuTankCodeTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPostedFluidTicketTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepEmployeeMaster As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUnitReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUnitMasterLists As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUnitLicenseLists As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUnitReportsSeperator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFluidTicketLists As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator35 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFluidConsumptionReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTankCodeList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChangeSoftwareKey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSecurityCodeTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator38 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator39 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDeleteMasterCodes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPurgeTables As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator43 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFuelPumpInterface As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator49 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPumpCodeTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteUnit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAboutFuelWiseVB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator51 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator52 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRecoverFluidTickets As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator58 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFuelTaxReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFuelExceptionReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFuelVendorReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUnitMeterTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUnitMeterReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTypeFluidCodeTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTypeFluidCodeList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnTankCodeTable As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepTankCodeTable As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPostedTickets As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepPostedTickets As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnImportTickets As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepImportTickets As System.Windows.Forms.ToolStripSeparator

End Class
