Namespace My.Resources
    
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
End Namespace
