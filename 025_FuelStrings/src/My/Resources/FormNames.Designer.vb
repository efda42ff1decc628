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
End Namespace
