Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")>  _
    Friend Class ReportFormLabels
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FuelStrings.ReportFormLabels", GetType(ReportFormLabels).Assembly)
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
        
        Friend Shared ReadOnly Property lblActiveOnly() As String
            Get
                Return ResourceManager.GetString("lblActiveOnly", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDaysTillDue() As String
            Get
                Return ResourceManager.GetString("lblDaysTillDue", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDaysTillExpire() As String
            Get
                Return ResourceManager.GetString("lblDaysTillExpire", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblExpirationDate() As String
            Get
                Return ResourceManager.GetString("lblExpirationDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFilter() As String
            Get
                Return ResourceManager.GetString("lblFilter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFirstCode() As String
            Get
                Return ResourceManager.GetString("lblFirstCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFirstCostCode() As String
            Get
                Return ResourceManager.GetString("lblFirstCostCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFirstDate() As String
            Get
                Return ResourceManager.GetString("lblFirstDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFirstDayOfMonth() As String
            Get
                Return ResourceManager.GetString("lblFirstDayOfMonth", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFirstDayOfYear() As String
            Get
                Return ResourceManager.GetString("lblFirstDayOfYear", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFirstDepartment() As String
            Get
                Return ResourceManager.GetString("lblFirstDepartment", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFirstLocation() As String
            Get
                Return ResourceManager.GetString("lblFirstLocation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFirstYear() As String
            Get
                Return ResourceManager.GetString("lblFirstYear", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblIncludeComment() As String
            Get
                Return ResourceManager.GetString("lblIncludeComment", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblIncludeExempt() As String
            Get
                Return ResourceManager.GetString("lblIncludeExempt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblLastCode() As String
            Get
                Return ResourceManager.GetString("lblLastCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblLastDate() As String
            Get
                Return ResourceManager.GetString("lblLastDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblLastDepartment() As String
            Get
                Return ResourceManager.GetString("lblLastDepartment", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblLastLocation() As String
            Get
                Return ResourceManager.GetString("lblLastLocation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblLastYear() As String
            Get
                Return ResourceManager.GetString("lblLastYear", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblLocationCode() As String
            Get
                Return ResourceManager.GetString("lblLocationCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblMedium() As String
            Get
                Return ResourceManager.GetString("lblMedium", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblPageNo() As String
            Get
                Return ResourceManager.GetString("lblPageNo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblPercent() As String
            Get
                Return ResourceManager.GetString("lblPercent", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblReportDate() As String
            Get
                Return ResourceManager.GetString("lblReportDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblReportLevel() As String
            Get
                Return ResourceManager.GetString("lblReportLevel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblReportTime() As String
            Get
                Return ResourceManager.GetString("lblReportTime", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblSortOrder() As String
            Get
                Return ResourceManager.GetString("lblSortOrder", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblTaggedOnly() As String
            Get
                Return ResourceManager.GetString("lblTaggedOnly", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblTypeReport() As String
            Get
                Return ResourceManager.GetString("lblTypeReport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property levelDetail() As String
            Get
                Return ResourceManager.GetString("levelDetail", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property levelSummary() As String
            Get
                Return ResourceManager.GetString("levelSummary", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property levelTotals() As String
            Get
                Return ResourceManager.GetString("levelTotals", resourceCulture)
            End Get
        End Property
    End Class
    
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
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")>  _
    Friend Class ReportNames
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FuelStrings.ReportNames", GetType(ReportNames).Assembly)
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
        
        Friend Shared ReadOnly Property rptCostPerHour() As String
            Get
                Return ResourceManager.GetString("rptCostPerHour", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptCostPerMile() As String
            Get
                Return ResourceManager.GetString("rptCostPerMile", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptCostPerOther() As String
            Get
                Return ResourceManager.GetString("rptCostPerOther", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptCurrentHourMeterList() As String
            Get
                Return ResourceManager.GetString("rptCurrentHourMeterList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptCurrentOdometerList() As String
            Get
                Return ResourceManager.GetString("rptCurrentOdometerList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptCurrentOtherMeterList() As String
            Get
                Return ResourceManager.GetString("rptCurrentOtherMeterList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptDetail() As String
            Get
                Return ResourceManager.GetString("rptDetail", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptDetailEmployeeList() As String
            Get
                Return ResourceManager.GetString("rptDetailEmployeeList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptDetailUnitList() As String
            Get
                Return ResourceManager.GetString("rptDetailUnitList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptEmployeeCode() As String
            Get
                Return ResourceManager.GetString("rptEmployeeCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptEmployeeExpirationList() As String
            Get
                Return ResourceManager.GetString("rptEmployeeExpirationList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptEmployeeLicenseList() As String
            Get
                Return ResourceManager.GetString("rptEmployeeLicenseList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptExemptEmployeeReport() As String
            Get
                Return ResourceManager.GetString("rptExemptEmployeeReport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFluidConsumptionList() As String
            Get
                Return ResourceManager.GetString("rptFluidConsumptionList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFluidTicketEntryList() As String
            Get
                Return ResourceManager.GetString("rptFluidTicketEntryList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFluidTicketTransactionList() As String
            Get
                Return ResourceManager.GetString("rptFluidTicketTransactionList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFuelExceptionList() As String
            Get
                Return ResourceManager.GetString("rptFuelExceptionList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFuelTaxReport() As String
            Get
                Return ResourceManager.GetString("rptFuelTaxReport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFuelVendorReport() As String
            Get
                Return ResourceManager.GetString("rptFuelVendorReport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptHourMeterListByDate() As String
            Get
                Return ResourceManager.GetString("rptHourMeterListByDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptHourMeterReport() As String
            Get
                Return ResourceManager.GetString("rptHourMeterReport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptLicenseExpirationList() As String
            Get
                Return ResourceManager.GetString("rptLicenseExpirationList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptLicenseList() As String
            Get
                Return ResourceManager.GetString("rptLicenseList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptLocationList() As String
            Get
                Return ResourceManager.GetString("rptLocationList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptMissingEmployeeLicense() As String
            Get
                Return ResourceManager.GetString("rptMissingEmployeeLicense", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptModelCodeList() As String
            Get
                Return ResourceManager.GetString("rptModelCodeList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptOdometerListByDate() As String
            Get
                Return ResourceManager.GetString("rptOdometerListByDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptOdometerReport() As String
            Get
                Return ResourceManager.GetString("rptOdometerReport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptOtherMeterListByDate() As String
            Get
                Return ResourceManager.GetString("rptOtherMeterListByDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptOtherMeterReport() As String
            Get
                Return ResourceManager.GetString("rptOtherMeterReport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptPostedFluidTicketList() As String
            Get
                Return ResourceManager.GetString("rptPostedFluidTicketList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptPumpList() As String
            Get
                Return ResourceManager.GetString("rptPumpList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptReplacedMeterList() As String
            Get
                Return ResourceManager.GetString("rptReplacedMeterList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptSecurityList() As String
            Get
                Return ResourceManager.GetString("rptSecurityList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptStantdardWarranty() As String
            Get
                Return ResourceManager.GetString("rptStantdardWarranty", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptSummary() As String
            Get
                Return ResourceManager.GetString("rptSummary", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptSummaryEmployeeList() As String
            Get
                Return ResourceManager.GetString("rptSummaryEmployeeList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptSystemControlList() As String
            Get
                Return ResourceManager.GetString("rptSystemControlList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTankExceptionList() As String
            Get
                Return ResourceManager.GetString("rptTankExceptionList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTankList() As String
            Get
                Return ResourceManager.GetString("rptTankList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTankUseList() As String
            Get
                Return ResourceManager.GetString("rptTankUseList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTaxCodeList() As String
            Get
                Return ResourceManager.GetString("rptTaxCodeList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTicketMeterList() As String
            Get
                Return ResourceManager.GetString("rptTicketMeterList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTypeFluidCodeList() As String
            Get
                Return ResourceManager.GetString("rptTypeFluidCodeList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptUnitInformationSheet() As String
            Get
                Return ResourceManager.GetString("rptUnitInformationSheet", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptUnitList() As String
            Get
                Return ResourceManager.GetString("rptUnitList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptUnitMeterReportByDate() As String
            Get
                Return ResourceManager.GetString("rptUnitMeterReportByDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptUnitStatusCodeList() As String
            Get
                Return ResourceManager.GetString("rptUnitStatusCodeList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptVendorCodeList() As String
            Get
                Return ResourceManager.GetString("rptVendorCodeList", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Tutorial_Reports() As String
            Get
                Return ResourceManager.GetString("Tutorial_Reports", resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class SortOrders
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FuelStrings.SortOrders", GetType(SortOrders).Assembly)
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
        
        Friend Shared ReadOnly Property sortBirthDate() As String
            Get
                Return ResourceManager.GetString("sortBirthDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortDateTime() As String
            Get
                Return ResourceManager.GetString("sortDateTime", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortDepartmentCode() As String
            Get
                Return ResourceManager.GetString("sortDepartmentCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortDepartmentLocation() As String
            Get
                Return ResourceManager.GetString("sortDepartmentLocation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortDepartmentUnit() As String
            Get
                Return ResourceManager.GetString("sortDepartmentUnit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortEmployeeCode() As String
            Get
                Return ResourceManager.GetString("sortEmployeeCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortLicenseNumber() As String
            Get
                Return ResourceManager.GetString("sortLicenseNumber", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortLicenseTypeCode() As String
            Get
                Return ResourceManager.GetString("sortLicenseTypeCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortLocationCode() As String
            Get
                Return ResourceManager.GetString("sortLocationCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortLocationDepartment() As String
            Get
                Return ResourceManager.GetString("sortLocationDepartment", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortLocationType() As String
            Get
                Return ResourceManager.GetString("sortLocationType", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortLocationUnit() As String
            Get
                Return ResourceManager.GetString("sortLocationUnit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortManufacturerCode() As String
            Get
                Return ResourceManager.GetString("sortManufacturerCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortModelCode() As String
            Get
                Return ResourceManager.GetString("sortModelCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortModelYear() As String
            Get
                Return ResourceManager.GetString("sortModelYear", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortPumpNumber() As String
            Get
                Return ResourceManager.GetString("sortPumpNumber", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortPumpTranNo() As String
            Get
                Return ResourceManager.GetString("sortPumpTranNo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortTagNumber() As String
            Get
                Return ResourceManager.GetString("sortTagNumber", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortTankCode() As String
            Get
                Return ResourceManager.GetString("sortTankCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortTaxCode() As String
            Get
                Return ResourceManager.GetString("sortTaxCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortTicketID() As String
            Get
                Return ResourceManager.GetString("sortTicketID", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortTransactionDate() As String
            Get
                Return ResourceManager.GetString("sortTransactionDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortTypeFluidCode() As String
            Get
                Return ResourceManager.GetString("sortTypeFluidCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortUnitID() As String
            Get
                Return ResourceManager.GetString("sortUnitID", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortUnitStatusCode() As String
            Get
                Return ResourceManager.GetString("sortUnitStatusCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortUserName() As String
            Get
                Return ResourceManager.GetString("sortUserName", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortVendorCode() As String
            Get
                Return ResourceManager.GetString("sortVendorCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortVINNumber() As String
            Get
                Return ResourceManager.GetString("sortVINNumber", resourceCulture)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")>  _
    Friend Class TabLabels
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FuelStrings.TabLabels", GetType(TabLabels).Assembly)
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
        
        Friend Shared ReadOnly Property tabCompanyInfo() As String
            Get
                Return ResourceManager.GetString("tabCompanyInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabDataEntryConstants() As String
            Get
                Return ResourceManager.GetString("tabDataEntryConstants", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabFuelMeters() As String
            Get
                Return ResourceManager.GetString("tabFuelMeters", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabFuelQtyAndCosts() As String
            Get
                Return ResourceManager.GetString("tabFuelQtyAndCosts", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabGeneralInfo() As String
            Get
                Return ResourceManager.GetString("tabGeneralInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabInformation() As String
            Get
                Return ResourceManager.GetString("tabInformation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabLicense() As String
            Get
                Return ResourceManager.GetString("tabLicense", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabMeterFuelMeter() As String
            Get
                Return ResourceManager.GetString("tabMeterFuelMeter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabMeterHourMeter() As String
            Get
                Return ResourceManager.GetString("tabMeterHourMeter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabMeterOdometer() As String
            Get
                Return ResourceManager.GetString("tabMeterOdometer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabMeterOtherMeter() As String
            Get
                Return ResourceManager.GetString("tabMeterOtherMeter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabMetersAndCosts() As String
            Get
                Return ResourceManager.GetString("tabMetersAndCosts", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabNotes() As String
            Get
                Return ResourceManager.GetString("tabNotes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabReminders() As String
            Get
                Return ResourceManager.GetString("tabReminders", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabStatus() As String
            Get
                Return ResourceManager.GetString("tabStatus", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
