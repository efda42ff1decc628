Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class CrystalReportLabels
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FuelStrings.CrystalReportLabels", GetType(CrystalReportLabels).Assembly)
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
        
        Friend Shared ReadOnly Property lblMonthEnding() As String
            Get
                Return ResourceManager.GetString("lblMonthEnding", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblNO() As String
            Get
                Return ResourceManager.GetString("lblNO", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblQuarterEnding() As String
            Get
                Return ResourceManager.GetString("lblQuarterEnding", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblWeekBeginning() As String
            Get
                Return ResourceManager.GetString("lblWeekBeginning", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblYes() As String
            Get
                Return ResourceManager.GetString("lblYes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rprQuanitity() As String
            Get
                Return ResourceManager.GetString("rprQuanitity", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptActive() As String
            Get
                Return ResourceManager.GetString("rptActive", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptActiveEmployee() As String
            Get
                Return ResourceManager.GetString("rptActiveEmployee", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptActiveOnly() As String
            Get
                Return ResourceManager.GetString("rptActiveOnly", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptActiveOnlyNo() As String
            Get
                Return ResourceManager.GetString("rptActiveOnlyNo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptActiveOnlyYes() As String
            Get
                Return ResourceManager.GetString("rptActiveOnlyYes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptActiveUnit() As String
            Get
                Return ResourceManager.GetString("rptActiveUnit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptActualMiles() As String
            Get
                Return ResourceManager.GetString("rptActualMiles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptAddress() As String
            Get
                Return ResourceManager.GetString("rptAddress", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptAmount() As String
            Get
                Return ResourceManager.GetString("rptAmount", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptAnticipatedMiles() As String
            Get
                Return ResourceManager.GetString("rptAnticipatedMiles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptAsOfDate() As String
            Get
                Return ResourceManager.GetString("rptAsOfDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptAverage() As String
            Get
                Return ResourceManager.GetString("rptAverage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptBirthDate() As String
            Get
                Return ResourceManager.GetString("rptBirthDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptBY() As String
            Get
                Return ResourceManager.GetString("rptBY", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptCellNumber() As String
            Get
                Return ResourceManager.GetString("rptCellNumber", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptChange() As String
            Get
                Return ResourceManager.GetString("rptChange", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptComment() As String
            Get
                Return ResourceManager.GetString("rptComment", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptCompany() As String
            Get
                Return ResourceManager.GetString("rptCompany", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptComplete() As String
            Get
                Return ResourceManager.GetString("rptComplete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptContact() As String
            Get
                Return ResourceManager.GetString("rptContact", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptCostPerUnit() As String
            Get
                Return ResourceManager.GetString("rptCostPerUnit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptCostPerUnitEntered() As String
            Get
                Return ResourceManager.GetString("rptCostPerUnitEntered", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptCount() As String
            Get
                Return ResourceManager.GetString("rptCount", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptCountry() As String
            Get
                Return ResourceManager.GetString("rptCountry", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptDate() As String
            Get
                Return ResourceManager.GetString("rptDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptDateComplete() As String
            Get
                Return ResourceManager.GetString("rptDateComplete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptDateCompleted() As String
            Get
                Return ResourceManager.GetString("rptDateCompleted", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptDateCreated() As String
            Get
                Return ResourceManager.GetString("rptDateCreated", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptDateHired() As String
            Get
                Return ResourceManager.GetString("rptDateHired", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptDateRange() As String
            Get
                Return ResourceManager.GetString("rptDateRange", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptDateScheduled() As String
            Get
                Return ResourceManager.GetString("rptDateScheduled", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptDateTerminated() As String
            Get
                Return ResourceManager.GetString("rptDateTerminated", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptDays() As String
            Get
                Return ResourceManager.GetString("rptDays", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptDepartment() As String
            Get
                Return ResourceManager.GetString("rptDepartment", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptDepartmentCode() As String
            Get
                Return ResourceManager.GetString("rptDepartmentCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptDescription() As String
            Get
                Return ResourceManager.GetString("rptDescription", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptDiff() As String
            Get
                Return ResourceManager.GetString("rptDiff", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptDifferential() As String
            Get
                Return ResourceManager.GetString("rptDifferential", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptDiscount() As String
            Get
                Return ResourceManager.GetString("rptDiscount", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptEmail() As String
            Get
                Return ResourceManager.GetString("rptEmail", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptEmergencyContact() As String
            Get
                Return ResourceManager.GetString("rptEmergencyContact", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptEmergencyNumber() As String
            Get
                Return ResourceManager.GetString("rptEmergencyNumber", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptEmployee() As String
            Get
                Return ResourceManager.GetString("rptEmployee", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptEmployeeCode() As String
            Get
                Return ResourceManager.GetString("rptEmployeeCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptEmployeeNumber() As String
            Get
                Return ResourceManager.GetString("rptEmployeeNumber", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptEmployeeTitle() As String
            Get
                Return ResourceManager.GetString("rptEmployeeTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptEndDate() As String
            Get
                Return ResourceManager.GetString("rptEndDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptEndDepth() As String
            Get
                Return ResourceManager.GetString("rptEndDepth", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptEndHour() As String
            Get
                Return ResourceManager.GetString("rptEndHour", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptEndMile() As String
            Get
                Return ResourceManager.GetString("rptEndMile", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptEstComplete() As String
            Get
                Return ResourceManager.GetString("rptEstComplete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptEstimate() As String
            Get
                Return ResourceManager.GetString("rptEstimate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptExpiration() As String
            Get
                Return ResourceManager.GetString("rptExpiration", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptExpirationBy() As String
            Get
                Return ResourceManager.GetString("rptExpirationBy", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptExtended() As String
            Get
                Return ResourceManager.GetString("rptExtended", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptExtension() As String
            Get
                Return ResourceManager.GetString("rptExtension", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFax() As String
            Get
                Return ResourceManager.GetString("rptFax", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFederalID() As String
            Get
                Return ResourceManager.GetString("rptFederalID", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFilter() As String
            Get
                Return ResourceManager.GetString("rptFilter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFirstDayOfMonth() As String
            Get
                Return ResourceManager.GetString("rptFirstDayOfMonth", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFirstDayOfYear() As String
            Get
                Return ResourceManager.GetString("rptFirstDayOfYear", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFlagged() As String
            Get
                Return ResourceManager.GetString("rptFlagged", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFlatCost() As String
            Get
                Return ResourceManager.GetString("rptFlatCost", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFluidQuantities() As String
            Get
                Return ResourceManager.GetString("rptFluidQuantities", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFluidTickets() As String
            Get
                Return ResourceManager.GetString("rptFluidTickets", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFreight() As String
            Get
                Return ResourceManager.GetString("rptFreight", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFrom() As String
            Get
                Return ResourceManager.GetString("rptFrom", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFromLocation() As String
            Get
                Return ResourceManager.GetString("rptFromLocation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFuel() As String
            Get
                Return ResourceManager.GetString("rptFuel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFuelCard() As String
            Get
                Return ResourceManager.GetString("rptFuelCard", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFuelMeter() As String
            Get
                Return ResourceManager.GetString("rptFuelMeter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFuelTankSize() As String
            Get
                Return ResourceManager.GetString("rptFuelTankSize", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFuelTaxReport() As String
            Get
                Return ResourceManager.GetString("rptFuelTaxReport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptFuelType() As String
            Get
                Return ResourceManager.GetString("rptFuelType", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptHomeNumber() As String
            Get
                Return ResourceManager.GetString("rptHomeNumber", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptHour() As String
            Get
                Return ResourceManager.GetString("rptHour", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptHourMeter() As String
            Get
                Return ResourceManager.GetString("rptHourMeter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptHours() As String
            Get
                Return ResourceManager.GetString("rptHours", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptHyd() As String
            Get
                Return ResourceManager.GetString("rptHyd", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptHydraulic() As String
            Get
                Return ResourceManager.GetString("rptHydraulic", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptInstructions() As String
            Get
                Return ResourceManager.GetString("rptInstructions", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptItem() As String
            Get
                Return ResourceManager.GetString("rptItem", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptItemTotal() As String
            Get
                Return ResourceManager.GetString("rptItemTotal", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptLast() As String
            Get
                Return ResourceManager.GetString("rptLast", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptLastFuelMeter() As String
            Get
                Return ResourceManager.GetString("rptLastFuelMeter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptLastHourMeter() As String
            Get
                Return ResourceManager.GetString("rptLastHourMeter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptLastMeters() As String
            Get
                Return ResourceManager.GetString("rptLastMeters", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptLastOdometer() As String
            Get
                Return ResourceManager.GetString("rptLastOdometer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptLastOtherMeter() As String
            Get
                Return ResourceManager.GetString("rptLastOtherMeter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptLastReading() As String
            Get
                Return ResourceManager.GetString("rptLastReading", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptLastUpdate() As String
            Get
                Return ResourceManager.GetString("rptLastUpdate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptLicenseTypeCode() As String
            Get
                Return ResourceManager.GetString("rptLicenseTypeCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptLocation() As String
            Get
                Return ResourceManager.GetString("rptLocation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptLocationCode() As String
            Get
                Return ResourceManager.GetString("rptLocationCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptManufacturer() As String
            Get
                Return ResourceManager.GetString("rptManufacturer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptMasterCodes() As String
            Get
                Return ResourceManager.GetString("rptMasterCodes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptMeterInformation() As String
            Get
                Return ResourceManager.GetString("rptMeterInformation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptMeterReading() As String
            Get
                Return ResourceManager.GetString("rptMeterReading", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptMeters() As String
            Get
                Return ResourceManager.GetString("rptMeters", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptMeterType() As String
            Get
                Return ResourceManager.GetString("rptMeterType", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptMiles() As String
            Get
                Return ResourceManager.GetString("rptMiles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptMinutes() As String
            Get
                Return ResourceManager.GetString("rptMinutes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptModel() As String
            Get
                Return ResourceManager.GetString("rptModel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptModelCode() As String
            Get
                Return ResourceManager.GetString("rptModelCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptModelYear() As String
            Get
                Return ResourceManager.GetString("rptModelYear", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptMPG() As String
            Get
                Return ResourceManager.GetString("rptMPG", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptNew() As String
            Get
                Return ResourceManager.GetString("rptNew", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptNewReading() As String
            Get
                Return ResourceManager.GetString("rptNewReading", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptNightPhone() As String
            Get
                Return ResourceManager.GetString("rptNightPhone", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptNormalUse() As String
            Get
                Return ResourceManager.GetString("rptNormalUse", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptNotes() As String
            Get
                Return ResourceManager.GetString("rptNotes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptNumberOfUnits() As String
            Get
                Return ResourceManager.GetString("rptNumberOfUnits", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptOdometer() As String
            Get
                Return ResourceManager.GetString("rptOdometer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptOil() As String
            Get
                Return ResourceManager.GetString("rptOil", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptOld() As String
            Get
                Return ResourceManager.GetString("rptOld", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptOnOffRoadUse() As String
            Get
                Return ResourceManager.GetString("rptOnOffRoadUse", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptOriginalOdometer() As String
            Get
                Return ResourceManager.GetString("rptOriginalOdometer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptOther() As String
            Get
                Return ResourceManager.GetString("rptOther", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptOtherCost() As String
            Get
                Return ResourceManager.GetString("rptOtherCost", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptOtherFluid() As String
            Get
                Return ResourceManager.GetString("rptOtherFluid", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptOtherInformation() As String
            Get
                Return ResourceManager.GetString("rptOtherInformation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptOtherItems() As String
            Get
                Return ResourceManager.GetString("rptOtherItems", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptOtherMeter() As String
            Get
                Return ResourceManager.GetString("rptOtherMeter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptPage() As String
            Get
                Return ResourceManager.GetString("rptPage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptPercentage() As String
            Get
                Return ResourceManager.GetString("rptPercentage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptPermission() As String
            Get
                Return ResourceManager.GetString("rptPermission", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptPhone() As String
            Get
                Return ResourceManager.GetString("rptPhone", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptPrimaryMeter() As String
            Get
                Return ResourceManager.GetString("rptPrimaryMeter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptPrimaryVendor() As String
            Get
                Return ResourceManager.GetString("rptPrimaryVendor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptPumpTranNo() As String
            Get
                Return ResourceManager.GetString("rptPumpTranNo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptQty() As String
            Get
                Return ResourceManager.GetString("rptQty", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptQualityControl() As String
            Get
                Return ResourceManager.GetString("rptQualityControl", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptQuantity() As String
            Get
                Return ResourceManager.GetString("rptQuantity", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptReadingChange() As String
            Get
                Return ResourceManager.GetString("rptReadingChange", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptReadingDate() As String
            Get
                Return ResourceManager.GetString("rptReadingDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptSecurityID() As String
            Get
                Return ResourceManager.GetString("rptSecurityID", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptSelectedCode() As String
            Get
                Return ResourceManager.GetString("rptSelectedCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptSerialNumber() As String
            Get
                Return ResourceManager.GetString("rptSerialNumber", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptSocSecNumber() As String
            Get
                Return ResourceManager.GetString("rptSocSecNumber", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptSource() As String
            Get
                Return ResourceManager.GetString("rptSource", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptStandardTime() As String
            Get
                Return ResourceManager.GetString("rptStandardTime", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptStartDate() As String
            Get
                Return ResourceManager.GetString("rptStartDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptState() As String
            Get
                Return ResourceManager.GetString("rptState", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptStatus() As String
            Get
                Return ResourceManager.GetString("rptStatus", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptStatusCode() As String
            Get
                Return ResourceManager.GetString("rptStatusCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTagged() As String
            Get
                Return ResourceManager.GetString("rptTagged", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTankCode() As String
            Get
                Return ResourceManager.GetString("rptTankCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTaxCode() As String
            Get
                Return ResourceManager.GetString("rptTaxCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTicketDate() As String
            Get
                Return ResourceManager.GetString("rptTicketDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTicketID() As String
            Get
                Return ResourceManager.GetString("rptTicketID", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTime() As String
            Get
                Return ResourceManager.GetString("rptTime", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTitle() As String
            Get
                Return ResourceManager.GetString("rptTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTo() As String
            Get
                Return ResourceManager.GetString("rptTo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptToLocation() As String
            Get
                Return ResourceManager.GetString("rptToLocation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTotal() As String
            Get
                Return ResourceManager.GetString("rptTotal", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTotalCost() As String
            Get
                Return ResourceManager.GetString("rptTotalCost", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTotals() As String
            Get
                Return ResourceManager.GetString("rptTotals", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTran() As String
            Get
                Return ResourceManager.GetString("rptTran", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTranDate() As String
            Get
                Return ResourceManager.GetString("rptTranDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTranNo() As String
            Get
                Return ResourceManager.GetString("rptTranNo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTypeCost() As String
            Get
                Return ResourceManager.GetString("rptTypeCost", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTypeFluidCode() As String
            Get
                Return ResourceManager.GetString("rptTypeFluidCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTypeTransaction() As String
            Get
                Return ResourceManager.GetString("rptTypeTransaction", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptTypeUse() As String
            Get
                Return ResourceManager.GetString("rptTypeUse", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptUnitID() As String
            Get
                Return ResourceManager.GetString("rptUnitID", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptUnitInformation() As String
            Get
                Return ResourceManager.GetString("rptUnitInformation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptUnitOfMeasure() As String
            Get
                Return ResourceManager.GetString("rptUnitOfMeasure", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptUnitStatus() As String
            Get
                Return ResourceManager.GetString("rptUnitStatus", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptUnitTotal() As String
            Get
                Return ResourceManager.GetString("rptUnitTotal", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptUserName() As String
            Get
                Return ResourceManager.GetString("rptUserName", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptVendorCode() As String
            Get
                Return ResourceManager.GetString("rptVendorCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptVendorNumber() As String
            Get
                Return ResourceManager.GetString("rptVendorNumber", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptVendorPO() As String
            Get
                Return ResourceManager.GetString("rptVendorPO", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptVinNumb() As String
            Get
                Return ResourceManager.GetString("rptVinNumb", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptVINNumber() As String
            Get
                Return ResourceManager.GetString("rptVINNumber", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptWorkNumber() As String
            Get
                Return ResourceManager.GetString("rptWorkNumber", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property rptYear() As String
            Get
                Return ResourceManager.GetString("rptYear", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
