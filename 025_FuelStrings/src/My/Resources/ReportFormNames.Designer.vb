Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")>  _
    Friend Class ReportFormNames
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FuelStrings.ReportFormNames", GetType(ReportFormNames).Assembly)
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
        
        Friend Shared ReadOnly Property frmAdjustmentReports() As String
            Get
                Return ResourceManager.GetString("frmAdjustmentReports", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmAssemblyCodeList() As String
            Get
                Return ResourceManager.GetString("frmAssemblyCodeList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBinShelfCodeList() As String
            Get
                Return ResourceManager.GetString("frmBinShelfCodeList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmCategoryCodeList() As String
            Get
                Return ResourceManager.GetString("frmCategoryCodeList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmClosedRepairOrderReports() As String
            Get
                Return ResourceManager.GetString("frmClosedRepairOrderReports", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmComponentCodeList() As String
            Get
                Return ResourceManager.GetString("frmComponentCodeList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmCostCodeList() As String
            Get
                Return ResourceManager.GetString("frmCostCodeList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDepartmentCodeList() As String
            Get
                Return ResourceManager.GetString("frmDepartmentCodeList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDownTimeAnalysisReport() As String
            Get
                Return ResourceManager.GetString("frmDownTimeAnalysisReport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEmployeeCodeList() As String
            Get
                Return ResourceManager.GetString("frmEmployeeCodeList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEmployeeLicenseCertificationList() As String
            Get
                Return ResourceManager.GetString("frmEmployeeLicenseCertificationList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFluidConsumptionReports() As String
            Get
                Return ResourceManager.GetString("frmFluidConsumptionReports", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFluidTicketLists() As String
            Get
                Return ResourceManager.GetString("frmFluidTicketLists", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFuelExceptionReports() As String
            Get
                Return ResourceManager.GetString("frmFuelExceptionReports", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFuelRateList() As String
            Get
                Return ResourceManager.GetString("frmFuelRateList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFuelTaxReports() As String
            Get
                Return ResourceManager.GetString("frmFuelTaxReports", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFuelVendorReport() As String
            Get
                Return ResourceManager.GetString("frmFuelVendorReport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmLicenseTypeCodeList() As String
            Get
                Return ResourceManager.GetString("frmLicenseTypeCodeList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmLocationCodeList() As String
            Get
                Return ResourceManager.GetString("frmLocationCodeList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmManufacturerCodeList() As String
            Get
                Return ResourceManager.GetString("frmManufacturerCodeList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMeterAnalysisReports() As String
            Get
                Return ResourceManager.GetString("frmMeterAnalysisReports", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmModelCodeList() As String
            Get
                Return ResourceManager.GetString("frmModelCodeList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmTankCodeLists() As String
            Get
                Return ResourceManager.GetString("frmTankCodeLists", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmTaxCodeList() As String
            Get
                Return ResourceManager.GetString("frmTaxCodeList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmTypeFluidCodeList() As String
            Get
                Return ResourceManager.GetString("frmTypeFluidCodeList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmUnitLicenseList() As String
            Get
                Return ResourceManager.GetString("frmUnitLicenseList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmUnitMasterLists() As String
            Get
                Return ResourceManager.GetString("frmUnitMasterLists", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmUnitMeterReports() As String
            Get
                Return ResourceManager.GetString("frmUnitMeterReports", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmUnitStatusCodeList() As String
            Get
                Return ResourceManager.GetString("frmUnitStatusCodeList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmVendorCodeList() As String
            Get
                Return ResourceManager.GetString("frmVendorCodeList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mnuReports() As String
            Get
                Return ResourceManager.GetString("mnuReports", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
