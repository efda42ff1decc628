''' <summary>
''' Looks up the display name for each form and menu of the application by reading a string from the
''' generated My.Resources.FormNames resource class, so the user-visible text lives in the resource
''' file rather than in code. The class holds no state, and every function is an instance member, so
''' callers create a FormNames object and call the function for the window or menu they need.
''' Generated resource properties read through a ResourceManager with the current UI culture, so the
''' text returned follows the culture active at the moment of the call. Keys prefixed frm and mnu
''' share one resource set.
''' </summary>
Public Class FormNames
    Function AboutFuelWiseVB() As String
        ' Each resource key is a compile-time property of the generated class, so renaming or
        ' deleting the entry in the resource file breaks the build here rather than failing at run
        ' time.
        Return My.Resources.FormNames.frmAboutFuelWiseVB
    End Function
    Function ArrangeWindows() As String
        ' Menu captions come from mnu-prefixed keys in the same resource set as the form titles,
        ' so one FormNames instance serves both.
        Return My.Resources.FormNames.mnuArrangeWindows
    End Function
    Function BackupForm() As String
        Return My.Resources.FormNames.frmBackupForm
    End Function
    Function ChangeUnitID() As String
        Return My.Resources.FormNames.frmChangeUnitID
    End Function
    Function DeleteUnit() As String
        Return My.Resources.FormNames.frmDeleteUnit
    End Function
    Function DeleteMasterCodes() As String
        Return My.Resources.FormNames.frmDeleteMasterCodes
    End Function
    Function DepartmentCodeTable() As String
        Return My.Resources.FormNames.frmDepartmentCodeTable
    End Function
    Function EmployeeTablesMenu() As String
        ' The function name says Menu, but the key it reads is mnuEmployeeTables; search by key,
        ' not by function name, when editing the resource file.
        Return My.Resources.FormNames.mnuEmployeeTables
    End Function
    Function EmployeeCodeForm() As String
        Return My.Resources.FormNames.frmEmployeeCodeForm
    End Function
    Function EmployeeLicenseTable() As String
        Return My.Resources.FormNames.frmEmployeeLicenseTable
    End Function
    Function FuelMenu() As String
        Return My.Resources.FormNames.mnuFuelMenu
    End Function
    Function FluidTicketEntryTable() As String
        Return My.Resources.FormNames.frmFluidTicketEntryTable
    End Function
    Function FuelPumpInterface() As String
        Return My.Resources.FormNames.frmFuelPumpInterface
    End Function
    Function HelpMenu() As String
        Return My.Resources.FormNames.mnuHelp
    End Function
    Function ImportFuelTickets() As String
        Return My.Resources.FormNames.frmImportFuelTickets
    End Function
    Function LicenseTypeCodeTable() As String
        Return My.Resources.FormNames.frmLicenseTypeCodeTable
    End Function
    Function LocationCodeTable() As String
        Return My.Resources.FormNames.frmLocationCodeTable
    End Function
    Function LogInForm() As String
        ' Reads frmLogIn, not a key ending in Form as the function name suggests.
        Return My.Resources.FormNames.frmLogIn
    End Function
    Function MasterTablesMenu() As String
        Return My.Resources.FormNames.mnuMasterTables
    End Function
    Function ManagementReportsMenu() As String
        Return My.Resources.FormNames.mnuManagementReports
    End Function
    Function ManufacturerCodeTable() As String
        Return My.Resources.FormNames.frmManufacturerCodeTable
    End Function
    Function ModelCodeTable() As String
        Return My.Resources.FormNames.frmModelCodeTable
    End Function
    Function ModelYearTable() As String
        ' ModelYearTable reads frmModelYear; the Table suffix exists only in the function name.
        Return My.Resources.FormNames.frmModelYear
    End Function
    Function NewMeter() As String
        Return My.Resources.FormNames.frmNewMeter
    End Function
    Function PostedFluidTicketTable() As String
        Return My.Resources.FormNames.frmPostedFluidTicketTable
    End Function
    Function PostFluidTickets() As String
        Return My.Resources.FormNames.frmPostFluidTickets
    End Function
    Function PumpCodeTable() As String
        Return My.Resources.FormNames.frmPumpCodeTable
    End Function
    Function PurgeTables() As String
        Return My.Resources.FormNames.frmPurgeTables
    End Function
    Function RemindersForm() As String
        ' This key carries a Title suffix that the other form keys lack, so the resource entry to
        ' edit is frmRemindersFormTitle.
        Return My.Resources.FormNames.frmRemindersFormTitle
    End Function
    Function RecoverFluidTickets() As String
        Return My.Resources.FormNames.frmRecoverFluidTickets
    End Function
    Function SelectFile() As String
        Return My.Resources.FormNames.frmSelectFile
    End Function
    Function SecurityForm() As String
        Return My.Resources.FormNames.frmSecurity
    End Function
    Function ShowTutorial() As String
        Return My.Resources.FormNames.mnuShowTutorial
    End Function
    Function SoftwareKeyForm() As String
        Return My.Resources.FormNames.frmSoftwareKey
    End Function
    Function SystemControlTable() As String
        Return My.Resources.FormNames.frmSystemControlTable
    End Function
    Function TagNumber() As String
        Return My.Resources.FormNames.frmTagNumber
    End Function
    Function TankCodeTable() As String
        Return My.Resources.FormNames.frmTankCodeTable
    End Function
    Function TaxCodeTable() As String
        Return My.Resources.FormNames.frmTaxCodeTable
    End Function
    Function TypeFluidTable() As String
        Return My.Resources.FormNames.frmTypeFluidTable
    End Function
    Function UpdateFuelTank() As String
        Return My.Resources.FormNames.frmUpdateFuelTank
    End Function
    Function UnitLicensePermitMenu() As String
        ' This menu caption reads mnuUnitLicensePermitTable, while UnitLicensePermitTable below
        ' reads frmUnitLicenseTable; the two keys are easy to swap by mistake.
        Return My.Resources.FormNames.mnuUnitLicensePermitTable
    End Function
    Function UnitLicensePermitReportMenu() As String
        ' The report menu has its own key, so its caption can differ from the table menu above.
        Return My.Resources.FormNames.mnuUnitLicensePermitReports
    End Function
    Function UnitMasterTable() As String
        Return My.Resources.FormNames.frmUnitMasterTable
    End Function
    Function UnitStatusCodeTable() As String
        Return My.Resources.FormNames.frmUnitStatusCodeTable
    End Function
    Function UnitMeterTable() As String
        Return My.Resources.FormNames.frmUnitMeterTable
    End Function
    Function UnitLicensePermitTable() As String
        ' Reads frmUnitLicenseTable, whose key has no Permit in it, unlike the function name.
        Return My.Resources.FormNames.frmUnitLicenseTable
    End Function
    Function UnitMenu() As String
        ' UnitMenu reads mnuUnitTables; as with the other menus, the key and the function name
        ' differ.
        Return My.Resources.FormNames.mnuUnitTables
    End Function
    Function UtilitiesMenu() As String
        Return My.Resources.FormNames.mnuUtilities
    End Function
    Function VendorTable() As String
        Return My.Resources.FormNames.frmVendorTable
    End Function
    Function VINNumberTable() As String
        Return My.Resources.FormNames.frmVINNumberTable
    End Function

End Class
