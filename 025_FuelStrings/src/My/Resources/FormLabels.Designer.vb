Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class FormLabels

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FuelStrings.FormLabels", GetType(FormLabels).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property lblActive() As String
            Get
                Return ResourceManager.GetString("lblActive", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblActiveEmployee() As String
            Get
                Return ResourceManager.GetString("lblActiveEmployee", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblActiveUnit() As String
            Get
                Return ResourceManager.GetString("lblActiveUnit", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblActualMiles() As String
            Get
                Return ResourceManager.GetString("lblActualMiles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblAddress() As String
            Get
                Return ResourceManager.GetString("lblAddress", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblAmount() As String
            Get
                Return ResourceManager.GetString("lblAmount", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblAverageCost() As String
            Get
                Return ResourceManager.GetString("lblAverageCost", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblBeginDate() As String
            Get
                Return ResourceManager.GetString("lblBeginDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblBirthDate() As String
            Get
                Return ResourceManager.GetString("lblBirthDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblCellNumber() As String
            Get
                Return ResourceManager.GetString("lblCellNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblChange() As String
            Get
                Return ResourceManager.GetString("lblChange", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblChangeUnitIDInstructions() As String
            Get
                Return ResourceManager.GetString("lblChangeUnitIDInstructions", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblCheckEmployeeLicenses() As String
            Get
                Return ResourceManager.GetString("lblCheckEmployeeLicenses", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblCheckVehicleLicenses() As String
            Get
                Return ResourceManager.GetString("lblCheckVehicleLicenses", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblCodeToDelete() As String
            Get
                Return ResourceManager.GetString("lblCodeToDelete", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblCodeToKeep() As String
            Get
                Return ResourceManager.GetString("lblCodeToKeep", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblComment() As String
            Get
                Return ResourceManager.GetString("lblComment", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblCompanyName() As String
            Get
                Return ResourceManager.GetString("lblCompanyName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblComplete() As String
            Get
                Return ResourceManager.GetString("lblComplete", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblConfirmPassword() As String
            Get
                Return ResourceManager.GetString("lblConfirmPassword", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblContact() As String
            Get
                Return ResourceManager.GetString("lblContact", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblContactInfo() As String
            Get
                Return ResourceManager.GetString("lblContactInfo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblCostPerUnit() As String
            Get
                Return ResourceManager.GetString("lblCostPerUnit", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblCostPerUnitEntered() As String
            Get
                Return ResourceManager.GetString("lblCostPerUnitEntered", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblCountry() As String
            Get
                Return ResourceManager.GetString("lblCountry", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblCreated() As String
            Get
                Return ResourceManager.GetString("lblCreated", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblCurrentLocation() As String
            Get
                Return ResourceManager.GetString("lblCurrentLocation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblDate() As String
            Get
                Return ResourceManager.GetString("lblDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblDateChanged() As String
            Get
                Return ResourceManager.GetString("lblDateChanged", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblDateExpires() As String
            Get
                Return ResourceManager.GetString("lblDateExpires", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblDateHired() As String
            Get
                Return ResourceManager.GetString("lblDateHired", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblDateIssued() As String
            Get
                Return ResourceManager.GetString("lblDateIssued", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblDateTerminated() As String
            Get
                Return ResourceManager.GetString("lblDateTerminated", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblDays() As String
            Get
                Return ResourceManager.GetString("lblDays", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblDaysBetweenBackups() As String
            Get
                Return ResourceManager.GetString("lblDaysBetweenBackups", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblDaysBetweenShrink() As String
            Get
                Return ResourceManager.GetString("lblDaysBetweenShrink", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblDaysTillDue() As String
            Get
                Return ResourceManager.GetString("lblDaysTillDue", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblDBVersion() As String
            Get
                Return ResourceManager.GetString("lblDBVersion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblDefinitionCode() As String
            Get
                Return ResourceManager.GetString("lblDefinitionCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblDeleteCodesInstructions() As String
            Get
                Return ResourceManager.GetString("lblDeleteCodesInstructions", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblDeleteUnitInstructions() As String
            Get
                Return ResourceManager.GetString("lblDeleteUnitInstructions", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblDepartment() As String
            Get
                Return ResourceManager.GetString("lblDepartment", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblDepartmentCode() As String
            Get
                Return ResourceManager.GetString("lblDepartmentCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblDescription() As String
            Get
                Return ResourceManager.GetString("lblDescription", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblDifferentialCost() As String
            Get
                Return ResourceManager.GetString("lblDifferentialCost", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblDifferentialQty() As String
            Get
                Return ResourceManager.GetString("lblDifferentialQty", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblDiscount() As String
            Get
                Return ResourceManager.GetString("lblDiscount", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblDiscountPercent() As String
            Get
                Return ResourceManager.GetString("lblDiscountPercent", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblDown() As String
            Get
                Return ResourceManager.GetString("lblDown", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblEmail() As String
            Get
                Return ResourceManager.GetString("lblEmail", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblEmergencyContact() As String
            Get
                Return ResourceManager.GetString("lblEmergencyContact", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblEmergencyNumber() As String
            Get
                Return ResourceManager.GetString("lblEmergencyNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblEmployee() As String
            Get
                Return ResourceManager.GetString("lblEmployee", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblEmployeeCode() As String
            Get
                Return ResourceManager.GetString("lblEmployeeCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblEmployeeLicenseTitle() As String
            Get
                Return ResourceManager.GetString("lblEmployeeLicenseTitle", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblEmployeeNumber() As String
            Get
                Return ResourceManager.GetString("lblEmployeeNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblEndDate() As String
            Get
                Return ResourceManager.GetString("lblEndDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblEnteredDate() As String
            Get
                Return ResourceManager.GetString("lblEnteredDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblEnterZipCode() As String
            Get
                Return ResourceManager.GetString("lblEnterZipCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblEstimate() As String
            Get
                Return ResourceManager.GetString("lblEstimate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblEstimatedComplete() As String
            Get
                Return ResourceManager.GetString("lblEstimatedComplete", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblExempt() As String
            Get
                Return ResourceManager.GetString("lblExempt", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblExpirationDate() As String
            Get
                Return ResourceManager.GetString("lblExpirationDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblExtension() As String
            Get
                Return ResourceManager.GetString("lblExtension", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblFaxNumber() As String
            Get
                Return ResourceManager.GetString("lblFaxNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblFederalID() As String
            Get
                Return ResourceManager.GetString("lblFederalID", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblFileName() As String
            Get
                Return ResourceManager.GetString("lblFileName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblFlatDate() As String
            Get
                Return ResourceManager.GetString("lblFlatDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblFluidCategory() As String
            Get
                Return ResourceManager.GetString("lblFluidCategory", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblFreight() As String
            Get
                Return ResourceManager.GetString("lblFreight", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblFuelCard() As String
            Get
                Return ResourceManager.GetString("lblFuelCard", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblFuelConsumptionReport() As String
            Get
                Return ResourceManager.GetString("lblFuelConsumptionReport", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblFuelCost() As String
            Get
                Return ResourceManager.GetString("lblFuelCost", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblFuelCostPerUnit() As String
            Get
                Return ResourceManager.GetString("lblFuelCostPerUnit", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblFuelManagementSimple() As String
            Get
                Return ResourceManager.GetString("lblFuelManagementSimple", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblFuelMaxHours() As String
            Get
                Return ResourceManager.GetString("lblFuelMaxHours", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblFuelMaxMiles() As String
            Get
                Return ResourceManager.GetString("lblFuelMaxMiles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblFuelMaxOther() As String
            Get
                Return ResourceManager.GetString("lblFuelMaxOther", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblFuelMeter() As String
            Get
                Return ResourceManager.GetString("lblFuelMeter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblFuelNumber() As String
            Get
                Return ResourceManager.GetString("lblFuelNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblFuelOutsidePurchase() As String
            Get
                Return ResourceManager.GetString("lblFuelOutsidePurchase", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblFuelQty() As String
            Get
                Return ResourceManager.GetString("lblFuelQty", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblFuelTankSize() As String
            Get
                Return ResourceManager.GetString("lblFuelTankSize", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblFuelTaxReport() As String
            Get
                Return ResourceManager.GetString("lblFuelTaxReport", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblGeneralInstructionsLabel() As String
            Get
                Return ResourceManager.GetString("lblGeneralInstructionsLabel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblGPH() As String
            Get
                Return ResourceManager.GetString("lblGPH", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblHideDetailMessage() As String
            Get
                Return ResourceManager.GetString("lblHideDetailMessage", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblHomeNumber() As String
            Get
                Return ResourceManager.GetString("lblHomeNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblHourlyCost() As String
            Get
                Return ResourceManager.GetString("lblHourlyCost", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblHourMeter() As String
            Get
                Return ResourceManager.GetString("lblHourMeter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblHourNumber() As String
            Get
                Return ResourceManager.GetString("lblHourNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblHours() As String
            Get
                Return ResourceManager.GetString("lblHours", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblHydraulicCost() As String
            Get
                Return ResourceManager.GetString("lblHydraulicCost", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblHydraulicQty() As String
            Get
                Return ResourceManager.GetString("lblHydraulicQty", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblImported() As String
            Get
                Return ResourceManager.GetString("lblImported", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblImportProgress() As String
            Get
                Return ResourceManager.GetString("lblImportProgress", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblInstructions() As String
            Get
                Return ResourceManager.GetString("lblInstructions", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblLastDate() As String
            Get
                Return ResourceManager.GetString("lblLastDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblLastFuelMeter() As String
            Get
                Return ResourceManager.GetString("lblLastFuelMeter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblLastHourMeter() As String
            Get
                Return ResourceManager.GetString("lblLastHourMeter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblLastOdometer() As String
            Get
                Return ResourceManager.GetString("lblLastOdometer", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblLastOtherMeter() As String
            Get
                Return ResourceManager.GetString("lblLastOtherMeter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblLastReading() As String
            Get
                Return ResourceManager.GetString("lblLastReading", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblLastUpdate() As String
            Get
                Return ResourceManager.GetString("lblLastUpdate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblLicenseNumber() As String
            Get
                Return ResourceManager.GetString("lblLicenseNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblLicenseType() As String
            Get
                Return ResourceManager.GetString("lblLicenseType", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblLicenseTypeCode() As String
            Get
                Return ResourceManager.GetString("lblLicenseTypeCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblLocation() As String
            Get
                Return ResourceManager.GetString("lblLocation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblLocationCode() As String
            Get
                Return ResourceManager.GetString("lblLocationCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblMaintenanceTasksLabel() As String
            Get
                Return ResourceManager.GetString("lblMaintenanceTasksLabel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblManufacturer() As String
            Get
                Return ResourceManager.GetString("lblManufacturer", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblManufacturerCode() As String
            Get
                Return ResourceManager.GetString("lblManufacturerCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblMaxMPG() As String
            Get
                Return ResourceManager.GetString("lblMaxMPG", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblMeterNumber() As String
            Get
                Return ResourceManager.GetString("lblMeterNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblMeterReading() As String
            Get
                Return ResourceManager.GetString("lblMeterReading", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblMeterType() As String
            Get
                Return ResourceManager.GetString("lblMeterType", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblMiles() As String
            Get
                Return ResourceManager.GetString("lblMiles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblMinMPG() As String
            Get
                Return ResourceManager.GetString("lblMinMPG", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblModel() As String
            Get
                Return ResourceManager.GetString("lblModel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblModelCode() As String
            Get
                Return ResourceManager.GetString("lblModelCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblModelYear() As String
            Get
                Return ResourceManager.GetString("lblModelYear", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblMonthlyCost() As String
            Get
                Return ResourceManager.GetString("lblMonthlyCost", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblMonthlyRate() As String
            Get
                Return ResourceManager.GetString("lblMonthlyRate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblMonths() As String
            Get
                Return ResourceManager.GetString("lblMonths", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblMPG() As String
            Get
                Return ResourceManager.GetString("lblMPG", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblName() As String
            Get
                Return ResourceManager.GetString("lblName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblNewMeter() As String
            Get
                Return ResourceManager.GetString("lblNewMeter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblNewMeterReading() As String
            Get
                Return ResourceManager.GetString("lblNewMeterReading", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblNewReading() As String
            Get
                Return ResourceManager.GetString("lblNewReading", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblNewUnitID() As String
            Get
                Return ResourceManager.GetString("lblNewUnitID", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblNightNumber() As String
            Get
                Return ResourceManager.GetString("lblNightNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblNote() As String
            Get
                Return ResourceManager.GetString("lblNote", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblNotes() As String
            Get
                Return ResourceManager.GetString("lblNotes", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblOdometer() As String
            Get
                Return ResourceManager.GetString("lblOdometer", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblOdometerNumber() As String
            Get
                Return ResourceManager.GetString("lblOdometerNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblOilCost() As String
            Get
                Return ResourceManager.GetString("lblOilCost", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblOilQty() As String
            Get
                Return ResourceManager.GetString("lblOilQty", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblOldMeter() As String
            Get
                Return ResourceManager.GetString("lblOldMeter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblOldUnitID() As String
            Get
                Return ResourceManager.GetString("lblOldUnitID", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblOriginalMeter() As String
            Get
                Return ResourceManager.GetString("lblOriginalMeter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblOther() As String
            Get
                Return ResourceManager.GetString("lblOther", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblOtherCode() As String
            Get
                Return ResourceManager.GetString("lblOtherCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblOtherCost() As String
            Get
                Return ResourceManager.GetString("lblOtherCost", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblOtherFluidCost() As String
            Get
                Return ResourceManager.GetString("lblOtherFluidCost", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblOtherFluidQty() As String
            Get
                Return ResourceManager.GetString("lblOtherFluidQty", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblOtherMeter() As String
            Get
                Return ResourceManager.GetString("lblOtherMeter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblOtherNumber() As String
            Get
                Return ResourceManager.GetString("lblOtherNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblOutsidePurchase() As String
            Get
                Return ResourceManager.GetString("lblOutsidePurchase", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblPagerNumber() As String
            Get
                Return ResourceManager.GetString("lblPagerNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblPassword() As String
            Get
                Return ResourceManager.GetString("lblPassword", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblPhone() As String
            Get
                Return ResourceManager.GetString("lblPhone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblPhoneNumber() As String
            Get
                Return ResourceManager.GetString("lblPhoneNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblPONumber() As String
            Get
                Return ResourceManager.GetString("lblPONumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblPrimaryMeter() As String
            Get
                Return ResourceManager.GetString("lblPrimaryMeter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblProgress() As String
            Get
                Return ResourceManager.GetString("lblProgress", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblPumpNo() As String
            Get
                Return ResourceManager.GetString("lblPumpNo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblPumpTransactionNo() As String
            Get
                Return ResourceManager.GetString("lblPumpTransactionNo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblPurgeDate() As String
            Get
                Return ResourceManager.GetString("lblPurgeDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblPurgeTableInstructions() As String
            Get
                Return ResourceManager.GetString("lblPurgeTableInstructions", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblQtyAdjustment() As String
            Get
                Return ResourceManager.GetString("lblQtyAdjustment", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblQtyOnHand() As String
            Get
                Return ResourceManager.GetString("lblQtyOnHand", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblQtyOnOrder() As String
            Get
                Return ResourceManager.GetString("lblQtyOnOrder", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblQuantity() As String
            Get
                Return ResourceManager.GetString("lblQuantity", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblRate() As String
            Get
                Return ResourceManager.GetString("lblRate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblReadingDate() As String
            Get
                Return ResourceManager.GetString("lblReadingDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblReason() As String
            Get
                Return ResourceManager.GetString("lblReason", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblRelatedCode() As String
            Get
                Return ResourceManager.GetString("lblRelatedCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSecurityID() As String
            Get
                Return ResourceManager.GetString("lblSecurityID", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSelectedCode() As String
            Get
                Return ResourceManager.GetString("lblSelectedCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSelectedLocation() As String
            Get
                Return ResourceManager.GetString("lblSelectedLocation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSelectedVendor() As String
            Get
                Return ResourceManager.GetString("lblSelectedVendor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSelectTable() As String
            Get
                Return ResourceManager.GetString("lblSelectTable", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSelectUnit() As String
            Get
                Return ResourceManager.GetString("lblSelectUnit", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSerialNumber() As String
            Get
                Return ResourceManager.GetString("lblSerialNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblServerName() As String
            Get
                Return ResourceManager.GetString("lblServerName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblShippingNumber() As String
            Get
                Return ResourceManager.GetString("lblShippingNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblShowDetailLabel() As String
            Get
                Return ResourceManager.GetString("lblShowDetailLabel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblShowReminders() As String
            Get
                Return ResourceManager.GetString("lblShowReminders", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSocSecNumber() As String
            Get
                Return ResourceManager.GetString("lblSocSecNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSoftwareKey() As String
            Get
                Return ResourceManager.GetString("lblSoftwareKey", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSource() As String
            Get
                Return ResourceManager.GetString("lblSource", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblStandardTime() As String
            Get
                Return ResourceManager.GetString("lblStandardTime", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblStartDate() As String
            Get
                Return ResourceManager.GetString("lblStartDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblStartHourMeter() As String
            Get
                Return ResourceManager.GetString("lblStartHourMeter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblStartOdometer() As String
            Get
                Return ResourceManager.GetString("lblStartOdometer", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblStartOtherMeter() As String
            Get
                Return ResourceManager.GetString("lblStartOtherMeter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblStartTime() As String
            Get
                Return ResourceManager.GetString("lblStartTime", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblStatDate() As String
            Get
                Return ResourceManager.GetString("lblStatDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblStatus() As String
            Get
                Return ResourceManager.GetString("lblStatus", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblStatusCode() As String
            Get
                Return ResourceManager.GetString("lblStatusCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblStopDate() As String
            Get
                Return ResourceManager.GetString("lblStopDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblStopTime() As String
            Get
                Return ResourceManager.GetString("lblStopTime", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSubTotal() As String
            Get
                Return ResourceManager.GetString("lblSubTotal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblSystemCode() As String
            Get
                Return ResourceManager.GetString("lblSystemCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTagged() As String
            Get
                Return ResourceManager.GetString("lblTagged", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTagNumber() As String
            Get
                Return ResourceManager.GetString("lblTagNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTankCode() As String
            Get
                Return ResourceManager.GetString("lblTankCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTax() As String
            Get
                Return ResourceManager.GetString("lblTax", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTaxable() As String
            Get
                Return ResourceManager.GetString("lblTaxable", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTaxCode() As String
            Get
                Return ResourceManager.GetString("lblTaxCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTicketDate() As String
            Get
                Return ResourceManager.GetString("lblTicketDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTicketID() As String
            Get
                Return ResourceManager.GetString("lblTicketID", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTime() As String
            Get
                Return ResourceManager.GetString("lblTime", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTitle() As String
            Get
                Return ResourceManager.GetString("lblTitle", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTitleNumber() As String
            Get
                Return ResourceManager.GetString("lblTitleNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTitleState() As String
            Get
                Return ResourceManager.GetString("lblTitleState", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblToAverageCost() As String
            Get
                Return ResourceManager.GetString("lblToAverageCost", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblToLocation() As String
            Get
                Return ResourceManager.GetString("lblToLocation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblToQtyOnHand() As String
            Get
                Return ResourceManager.GetString("lblToQtyOnHand", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTotal() As String
            Get
                Return ResourceManager.GetString("lblTotal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTotalCost() As String
            Get
                Return ResourceManager.GetString("lblTotalCost", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTotalQuantity() As String
            Get
                Return ResourceManager.GetString("lblTotalQuantity", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTranDate() As String
            Get
                Return ResourceManager.GetString("lblTranDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTranNo() As String
            Get
                Return ResourceManager.GetString("lblTranNo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTransactionHistory() As String
            Get
                Return ResourceManager.GetString("lblTransactionHistory", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTransactionNo() As String
            Get
                Return ResourceManager.GetString("lblTransactionNo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTransmissionCost() As String
            Get
                Return ResourceManager.GetString("lblTransmissionCost", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTransmissionQty() As String
            Get
                Return ResourceManager.GetString("lblTransmissionQty", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTranTime() As String
            Get
                Return ResourceManager.GetString("lblTranTime", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTypeFluid() As String
            Get
                Return ResourceManager.GetString("lblTypeFluid", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTypeReading() As String
            Get
                Return ResourceManager.GetString("lblTypeReading", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTypeUse() As String
            Get
                Return ResourceManager.GetString("lblTypeUse", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblUnitID() As String
            Get
                Return ResourceManager.GetString("lblUnitID", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblUnitInstructions() As String
            Get
                Return ResourceManager.GetString("lblUnitInstructions", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblUnitOfMeasure() As String
            Get
                Return ResourceManager.GetString("lblUnitOfMeasure", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblUnitStatus() As String
            Get
                Return ResourceManager.GetString("lblUnitStatus", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblUserName() As String
            Get
                Return ResourceManager.GetString("lblUserName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblUseSQLServerSecurity() As String
            Get
                Return ResourceManager.GetString("lblUseSQLServerSecurity", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVariance() As String
            Get
                Return ResourceManager.GetString("lblVariance", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVehicleLicenseTitle() As String
            Get
                Return ResourceManager.GetString("lblVehicleLicenseTitle", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVendorCode() As String
            Get
                Return ResourceManager.GetString("lblVendorCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVendorInvoiceNo() As String
            Get
                Return ResourceManager.GetString("lblVendorInvoiceNo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVendorNumber() As String
            Get
                Return ResourceManager.GetString("lblVendorNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVendorOnly() As String
            Get
                Return ResourceManager.GetString("lblVendorOnly", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVersion() As String
            Get
                Return ResourceManager.GetString("lblVersion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblVinNumber() As String
            Get
                Return ResourceManager.GetString("lblVinNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblWebsite() As String
            Get
                Return ResourceManager.GetString("lblWebsite", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblWeeklyCost() As String
            Get
                Return ResourceManager.GetString("lblWeeklyCost", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblWeeks() As String
            Get
                Return ResourceManager.GetString("lblWeeks", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblWorkNumber() As String
            Get
                Return ResourceManager.GetString("lblWorkNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblYesString() As String
            Get
                Return ResourceManager.GetString("lblYesString", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblZipCode() As String
            Get
                Return ResourceManager.GetString("lblZipCode", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
