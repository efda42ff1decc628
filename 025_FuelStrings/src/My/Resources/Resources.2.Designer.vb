Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class FormNames
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FuelStrings.FormNames", GetType(FormNames).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property frmAboutFuelWiseVB() As String
            Get
                Return ResourceManager.GetString("frmAboutFuelWiseVB", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBackupForm() As String
            Get
                Return ResourceManager.GetString("frmBackupForm", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmChangeUnitID() As String
            Get
                Return ResourceManager.GetString("frmChangeUnitID", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDeleteMasterCodes() As String
            Get
                Return ResourceManager.GetString("frmDeleteMasterCodes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDeleteUnit() As String
            Get
                Return ResourceManager.GetString("frmDeleteUnit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDepartmentCodeTable() As String
            Get
                Return ResourceManager.GetString("frmDepartmentCodeTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEmployeeCodeForm() As String
            Get
                Return ResourceManager.GetString("frmEmployeeCodeForm", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEmployeeLicenseTable() As String
            Get
                Return ResourceManager.GetString("frmEmployeeLicenseTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFluidTicketEntryTable() As String
            Get
                Return ResourceManager.GetString("frmFluidTicketEntryTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFuelPumpInterface() As String
            Get
                Return ResourceManager.GetString("frmFuelPumpInterface", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmImportFuelTickets() As String
            Get
                Return ResourceManager.GetString("frmImportFuelTickets", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmLicenseTypeCodeTable() As String
            Get
                Return ResourceManager.GetString("frmLicenseTypeCodeTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmLocationCodeTable() As String
            Get
                Return ResourceManager.GetString("frmLocationCodeTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmLogIn() As String
            Get
                Return ResourceManager.GetString("frmLogIn", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmManufacturerCodeTable() As String
            Get
                Return ResourceManager.GetString("frmManufacturerCodeTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmModelCodeTable() As String
            Get
                Return ResourceManager.GetString("frmModelCodeTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmModelYear() As String
            Get
                Return ResourceManager.GetString("frmModelYear", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmNewMeter() As String
            Get
                Return ResourceManager.GetString("frmNewMeter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPostedFluidTicketTable() As String
            Get
                Return ResourceManager.GetString("frmPostedFluidTicketTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPostFluidTickets() As String
            Get
                Return ResourceManager.GetString("frmPostFluidTickets", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPumpCodeTable() As String
            Get
                Return ResourceManager.GetString("frmPumpCodeTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPurgeTables() As String
            Get
                Return ResourceManager.GetString("frmPurgeTables", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmRecoverFluidTickets() As String
            Get
                Return ResourceManager.GetString("frmRecoverFluidTickets", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmRemindersFormTitle() As String
            Get
                Return ResourceManager.GetString("frmRemindersFormTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmSecurity() As String
            Get
                Return ResourceManager.GetString("frmSecurity", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmSelectFile() As String
            Get
                Return ResourceManager.GetString("frmSelectFile", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmSoftwareKey() As String
            Get
                Return ResourceManager.GetString("frmSoftwareKey", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmSystemControlTable() As String
            Get
                Return ResourceManager.GetString("frmSystemControlTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmTagNumber() As String
            Get
                Return ResourceManager.GetString("frmTagNumber", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmTankCodeTable() As String
            Get
                Return ResourceManager.GetString("frmTankCodeTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmTaxCodeTable() As String
            Get
                Return ResourceManager.GetString("frmTaxCodeTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmTypeFluidTable() As String
            Get
                Return ResourceManager.GetString("frmTypeFluidTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmUnitLicenseTable() As String
            Get
                Return ResourceManager.GetString("frmUnitLicenseTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmUnitMasterTable() As String
            Get
                Return ResourceManager.GetString("frmUnitMasterTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmUnitMeterTable() As String
            Get
                Return ResourceManager.GetString("frmUnitMeterTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmUnitStatusCodeTable() As String
            Get
                Return ResourceManager.GetString("frmUnitStatusCodeTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmUpdateFuelTank() As String
            Get
                Return ResourceManager.GetString("frmUpdateFuelTank", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmVendorTable() As String
            Get
                Return ResourceManager.GetString("frmVendorTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmVINNumberTable() As String
            Get
                Return ResourceManager.GetString("frmVINNumberTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuArrangeWindows() As String
            Get
                Return ResourceManager.GetString("mnuArrangeWindows", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuEmployeeTables() As String
            Get
                Return ResourceManager.GetString("mnuEmployeeTables", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuFuelMenu() As String
            Get
                Return ResourceManager.GetString("mnuFuelMenu", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuHelp() As String
            Get
                Return ResourceManager.GetString("mnuHelp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuManagementReports() As String
            Get
                Return ResourceManager.GetString("mnuManagementReports", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuMasterTables() As String
            Get
                Return ResourceManager.GetString("mnuMasterTables", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuReports() As String
            Get
                Return ResourceManager.GetString("mnuReports", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuShowTutorial() As String
            Get
                Return ResourceManager.GetString("mnuShowTutorial", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuUnitLicensePermitReports() As String
            Get
                Return ResourceManager.GetString("mnuUnitLicensePermitReports", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuUnitLicensePermitTable() As String
            Get
                Return ResourceManager.GetString("mnuUnitLicensePermitTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuUnitTables() As String
            Get
                Return ResourceManager.GetString("mnuUnitTables", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuUtilities() As String
            Get
                Return ResourceManager.GetString("mnuUtilities", resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")>  _
    Friend Class GroupLabels
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FuelStrings.GroupLabels", GetType(GroupLabels).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property grpCostInfo() As String
            Get
                Return ResourceManager.GetString("grpCostInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpCurrentValues() As String
            Get
                Return ResourceManager.GetString("grpCurrentValues", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpDataEntryConstants() As String
            Get
                Return ResourceManager.GetString("grpDataEntryConstants", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpFuel() As String
            Get
                Return ResourceManager.GetString("grpFuel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpFuelConstants() As String
            Get
                Return ResourceManager.GetString("grpFuelConstants", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpFuelInformation() As String
            Get
                Return ResourceManager.GetString("grpFuelInformation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpGeneralInfo() As String
            Get
                Return ResourceManager.GetString("grpGeneralInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpMaintenance() As String
            Get
                Return ResourceManager.GetString("grpMaintenance", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpMeterInformation() As String
            Get
                Return ResourceManager.GetString("grpMeterInformation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpMeters() As String
            Get
                Return ResourceManager.GetString("grpMeters", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpMiscellaneous() As String
            Get
                Return ResourceManager.GetString("grpMiscellaneous", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpNewValues() As String
            Get
                Return ResourceManager.GetString("grpNewValues", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpOldValues() As String
            Get
                Return ResourceManager.GetString("grpOldValues", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpOptions() As String
            Get
                Return ResourceManager.GetString("grpOptions", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpOtherConstants() As String
            Get
                Return ResourceManager.GetString("grpOtherConstants", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpReadOnlyInfo() As String
            Get
                Return ResourceManager.GetString("grpReadOnlyInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpRemindersSection() As String
            Get
                Return ResourceManager.GetString("grpRemindersSection", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpServiceInterval() As String
            Get
                Return ResourceManager.GetString("grpServiceInterval", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpSize() As String
            Get
                Return ResourceManager.GetString("grpSize", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpStandardWarranty() As String
            Get
                Return ResourceManager.GetString("grpStandardWarranty", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpStatMeters() As String
            Get
                Return ResourceManager.GetString("grpStatMeters", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpStatOther() As String
            Get
                Return ResourceManager.GetString("grpStatOther", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpStatRepairCosts() As String
            Get
                Return ResourceManager.GetString("grpStatRepairCosts", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpStatus() As String
            Get
                Return ResourceManager.GetString("grpStatus", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpTaxConstants() As String
            Get
                Return ResourceManager.GetString("grpTaxConstants", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpTransaction() As String
            Get
                Return ResourceManager.GetString("grpTransaction", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpTreadInfo() As String
            Get
                Return ResourceManager.GetString("grpTreadInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpUnitInformation() As String
            Get
                Return ResourceManager.GetString("grpUnitInformation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpUnitTrackerConstants() As String
            Get
                Return ResourceManager.GetString("grpUnitTrackerConstants", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpUserDefinedFields() As String
            Get
                Return ResourceManager.GetString("grpUserDefinedFields", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpValidateMetersOnROs() As String
            Get
                Return ResourceManager.GetString("grpValidateMetersOnROs", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpWarrantyInfo() As String
            Get
                Return ResourceManager.GetString("grpWarrantyInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpWeight() As String
            Get
                Return ResourceManager.GetString("grpWeight", resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")>  _
    Friend Class MessageStrings
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FuelStrings.MessageStrings", GetType(MessageStrings).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property msgAddCodeQueston() As String
            Get
                Return ResourceManager.GetString("msgAddCodeQueston", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgAndString() As String
            Get
                Return ResourceManager.GetString("msgAndString", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgBackupAndShrinkNow() As String
            Get
                Return ResourceManager.GetString("msgBackupAndShrinkNow", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgBackupAndShrinkNowLong() As String
            Get
                Return ResourceManager.GetString("msgBackupAndShrinkNowLong", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgBackupComplete() As String
            Get
                Return ResourceManager.GetString("msgBackupComplete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgBackupNotPerformed() As String
            Get
                Return ResourceManager.GetString("msgBackupNotPerformed", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgBackupNow() As String
            Get
                Return ResourceManager.GetString("msgBackupNow", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgBackupNowLong() As String
            Get
                Return ResourceManager.GetString("msgBackupNowLong", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgConnectionError() As String
            Get
                Return ResourceManager.GetString("msgConnectionError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgConstraintException() As String
            Get
                Return ResourceManager.GetString("msgConstraintException", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgCriteriaDateError() As String
            Get
                Return ResourceManager.GetString("msgCriteriaDateError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgCriteriaDateErrorMessage() As String
            Get
                Return ResourceManager.GetString("msgCriteriaDateErrorMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgCriteriaNumberError() As String
            Get
                Return ResourceManager.GetString("msgCriteriaNumberError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgCriteriaTextError() As String
            Get
                Return ResourceManager.GetString("msgCriteriaTextError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDateCompleted() As String
            Get
                Return ResourceManager.GetString("msgDateCompleted", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDateRangeErrorMessage() As String
            Get
                Return ResourceManager.GetString("msgDateRangeErrorMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDateValidErrorMessage() As String
            Get
                Return ResourceManager.GetString("msgDateValidErrorMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDelete() As String
            Get
                Return ResourceManager.GetString("msgDelete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDeleteCodeError() As String
            Get
                Return ResourceManager.GetString("msgDeleteCodeError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDeleteCodeSuccess() As String
            Get
                Return ResourceManager.GetString("msgDeleteCodeSuccess", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDeletePostedTicketMessage() As String
            Get
                Return ResourceManager.GetString("msgDeletePostedTicketMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDeleteRelatedRecords() As String
            Get
                Return ResourceManager.GetString("msgDeleteRelatedRecords", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDeleteRelationError() As String
            Get
                Return ResourceManager.GetString("msgDeleteRelationError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDeleteUnitMessage() As String
            Get
                Return ResourceManager.GetString("msgDeleteUnitMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDeleteUnknownConstantError() As String
            Get
                Return ResourceManager.GetString("msgDeleteUnknownConstantError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDeleteUnknownError() As String
            Get
                Return ResourceManager.GetString("msgDeleteUnknownError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDeleteUnknownUnit() As String
            Get
                Return ResourceManager.GetString("msgDeleteUnknownUnit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDuplicateRecordError() As String
            Get
                Return ResourceManager.GetString("msgDuplicateRecordError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgEditError1() As String
            Get
                Return ResourceManager.GetString("msgEditError1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgEditError2() As String
            Get
                Return ResourceManager.GetString("msgEditError2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgEditPostedTicketMessage() As String
            Get
                Return ResourceManager.GetString("msgEditPostedTicketMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgEmployeeLicensesDue() As String
            Get
                Return ResourceManager.GetString("msgEmployeeLicensesDue", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorBackorderdPos() As String
            Get
                Return ResourceManager.GetString("msgErrorBackorderdPos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorCantReceiveMore() As String
            Get
                Return ResourceManager.GetString("msgErrorCantReceiveMore", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorExceedsMax() As String
            Get
                Return ResourceManager.GetString("msgErrorExceedsMax", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorFuelTankSize() As String
            Get
                Return ResourceManager.GetString("msgErrorFuelTankSize", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorMessage() As String
            Get
                Return ResourceManager.GetString("msgErrorMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorMeterLessThanMax() As String
            Get
                Return ResourceManager.GetString("msgErrorMeterLessThanMax", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorMPG1() As String
            Get
                Return ResourceManager.GetString("msgErrorMPG1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorMPG2() As String
            Get
                Return ResourceManager.GetString("msgErrorMPG2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorTitle() As String
            Get
                Return ResourceManager.GetString("msgErrorTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgImportSuccessMessage() As String
            Get
                Return ResourceManager.GetString("msgImportSuccessMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgImportTicketsInstructions() As String
            Get
                Return ResourceManager.GetString("msgImportTicketsInstructions", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgInactiveCode() As String
            Get
                Return ResourceManager.GetString("msgInactiveCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgKeyPressError() As String
            Get
                Return ResourceManager.GetString("msgKeyPressError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgLastBackup() As String
            Get
                Return ResourceManager.GetString("msgLastBackup", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgLastShrink() As String
            Get
                Return ResourceManager.GetString("msgLastShrink", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgLiteSystemMessage() As String
            Get
                Return ResourceManager.GetString("msgLiteSystemMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgLoginMessage() As String
            Get
                Return ResourceManager.GetString("msgLoginMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgMaintenanceTitle() As String
            Get
                Return ResourceManager.GetString("msgMaintenanceTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgMessageBoxTitle() As String
            Get
                Return ResourceManager.GetString("msgMessageBoxTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgMustEnterSoftwareKey() As String
            Get
                Return ResourceManager.GetString("msgMustEnterSoftwareKey", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgMustEnterValidCode() As String
            Get
                Return ResourceManager.GetString("msgMustEnterValidCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgNewDateErrorMessage() As String
            Get
                Return ResourceManager.GetString("msgNewDateErrorMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgNewMeterSuccess() As String
            Get
                Return ResourceManager.GetString("msgNewMeterSuccess", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgNewMeterWarning() As String
            Get
                Return ResourceManager.GetString("msgNewMeterWarning", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgNoActionRequired() As String
            Get
                Return ResourceManager.GetString("msgNoActionRequired", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgNoDetailRecords() As String
            Get
                Return ResourceManager.GetString("msgNoDetailRecords", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgNoMaintenanceRequired() As String
            Get
                Return ResourceManager.GetString("msgNoMaintenanceRequired", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgNoReportMessage() As String
            Get
                Return ResourceManager.GetString("msgNoReportMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgNumberKeyPressError() As String
            Get
                Return ResourceManager.GetString("msgNumberKeyPressError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgNumberValidError() As String
            Get
                Return ResourceManager.GetString("msgNumberValidError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgNumberValidRange() As String
            Get
                Return ResourceManager.GetString("msgNumberValidRange", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgOldDateErrorMessage() As String
            Get
                Return ResourceManager.GetString("msgOldDateErrorMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgPostQuestionMessage() As String
            Get
                Return ResourceManager.GetString("msgPostQuestionMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgPostSuccessMessage() As String
            Get
                Return ResourceManager.GetString("msgPostSuccessMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgPostTicketsComplete() As String
            Get
                Return ResourceManager.GetString("msgPostTicketsComplete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgPostTicketsInstructions() As String
            Get
                Return ResourceManager.GetString("msgPostTicketsInstructions", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgPostTicketsQuestion() As String
            Get
                Return ResourceManager.GetString("msgPostTicketsQuestion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgPurgeQuestion() As String
            Get
                Return ResourceManager.GetString("msgPurgeQuestion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgPurgeSuccess() As String
            Get
                Return ResourceManager.GetString("msgPurgeSuccess", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgRecordCount() As String
            Get
                Return ResourceManager.GetString("msgRecordCount", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgRecoverFluidInstructions() As String
            Get
                Return ResourceManager.GetString("msgRecoverFluidInstructions", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgRecoverFluidSuccessMessage() As String
            Get
                Return ResourceManager.GetString("msgRecoverFluidSuccessMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgShrinkBackupComplete() As String
            Get
                Return ResourceManager.GetString("msgShrinkBackupComplete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgShrinkComplete() As String
            Get
                Return ResourceManager.GetString("msgShrinkComplete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgShrinkNow() As String
            Get
                Return ResourceManager.GetString("msgShrinkNow", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgShrinkNowLong() As String
            Get
                Return ResourceManager.GetString("msgShrinkNowLong", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgSingleUserError() As String
            Get
                Return ResourceManager.GetString("msgSingleUserError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgUpdateFuelTankInstructions() As String
            Get
                Return ResourceManager.GetString("msgUpdateFuelTankInstructions", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgUpdateOtherError() As String
            Get
                Return ResourceManager.GetString("msgUpdateOtherError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgValidTimeError() As String
            Get
                Return ResourceManager.GetString("msgValidTimeError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgVehicleLicensesDue() As String
            Get
                Return ResourceManager.GetString("msgVehicleLicensesDue", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
