Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class ColumnHeaders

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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FuelStrings.ColumnHeaders", GetType(ColumnHeaders).Assembly)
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
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property colActive() As String
            Get
                Return ResourceManager.GetString("colActive", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colActual() As String
            Get
                Return ResourceManager.GetString("colActual", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colActualMiles() As String
            Get
                Return ResourceManager.GetString("colActualMiles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colActualQty() As String
            Get
                Return ResourceManager.GetString("colActualQty", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colAmount() As String
            Get
                Return ResourceManager.GetString("colAmount", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colAnticipated() As String
            Get
                Return ResourceManager.GetString("colAnticipated", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colAverage() As String
            Get
                Return ResourceManager.GetString("colAverage", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colAverageCost() As String
            Get
                Return ResourceManager.GetString("colAverageCost", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colBeginDate() As String
            Get
                Return ResourceManager.GetString("colBeginDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colBeginningDate() As String
            Get
                Return ResourceManager.GetString("colBeginningDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colCellPhone() As String
            Get
                Return ResourceManager.GetString("colCellPhone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colChange() As String
            Get
                Return ResourceManager.GetString("colChange", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colCity() As String
            Get
                Return ResourceManager.GetString("colCity", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colCode() As String
            Get
                Return ResourceManager.GetString("colCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colComments() As String
            Get
                Return ResourceManager.GetString("colComments", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colCompanyName() As String
            Get
                Return ResourceManager.GetString("colCompanyName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colComplete() As String
            Get
                Return ResourceManager.GetString("colComplete", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colCompleted() As String
            Get
                Return ResourceManager.GetString("colCompleted", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colConsumption() As String
            Get
                Return ResourceManager.GetString("colConsumption", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colContact() As String
            Get
                Return ResourceManager.GetString("colContact", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colCost() As String
            Get
                Return ResourceManager.GetString("colCost", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colCostPer() As String
            Get
                Return ResourceManager.GetString("colCostPer", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colCostPerGallon() As String
            Get
                Return ResourceManager.GetString("colCostPerGallon", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colCostPerHour() As String
            Get
                Return ResourceManager.GetString("colCostPerHour", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colCostPerMile() As String
            Get
                Return ResourceManager.GetString("colCostPerMile", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colCostPerUnit() As String
            Get
                Return ResourceManager.GetString("colCostPerUnit", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colCount() As String
            Get
                Return ResourceManager.GetString("colCount", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colCurrentMeter() As String
            Get
                Return ResourceManager.GetString("colCurrentMeter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colDate() As String
            Get
                Return ResourceManager.GetString("colDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colDateCompleted() As String
            Get
                Return ResourceManager.GetString("colDateCompleted", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colDateRange() As String
            Get
                Return ResourceManager.GetString("colDateRange", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colDateScheduled() As String
            Get
                Return ResourceManager.GetString("colDateScheduled", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colDays() As String
            Get
                Return ResourceManager.GetString("colDays", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colDepartment() As String
            Get
                Return ResourceManager.GetString("colDepartment", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colDepartmentCode() As String
            Get
                Return ResourceManager.GetString("colDepartmentCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colDepartmentEmployee() As String
            Get
                Return ResourceManager.GetString("colDepartmentEmployee", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colDepartmentLocation() As String
            Get
                Return ResourceManager.GetString("colDepartmentLocation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colEMail() As String
            Get
                Return ResourceManager.GetString("colEMail", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colEmployee() As String
            Get
                Return ResourceManager.GetString("colEmployee", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colEmployeeCode() As String
            Get
                Return ResourceManager.GetString("colEmployeeCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colEmployeeLocation() As String
            Get
                Return ResourceManager.GetString("colEmployeeLocation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colEmployeeName() As String
            Get
                Return ResourceManager.GetString("colEmployeeName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colEmployeeNumber() As String
            Get
                Return ResourceManager.GetString("colEmployeeNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colEmployeeVendor() As String
            Get
                Return ResourceManager.GetString("colEmployeeVendor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colEmployeeVIN() As String
            Get
                Return ResourceManager.GetString("colEmployeeVIN", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colEndDate() As String
            Get
                Return ResourceManager.GetString("colEndDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colEndHour() As String
            Get
                Return ResourceManager.GetString("colEndHour", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colEndingDate() As String
            Get
                Return ResourceManager.GetString("colEndingDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colEndMile() As String
            Get
                Return ResourceManager.GetString("colEndMile", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colEnteredDate() As String
            Get
                Return ResourceManager.GetString("colEnteredDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colExempt() As String
            Get
                Return ResourceManager.GetString("colExempt", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colExpiration() As String
            Get
                Return ResourceManager.GetString("colExpiration", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colExpirationDate() As String
            Get
                Return ResourceManager.GetString("colExpirationDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colExpires() As String
            Get
                Return ResourceManager.GetString("colExpires", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colFax() As String
            Get
                Return ResourceManager.GetString("colFax", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colFirstName() As String
            Get
                Return ResourceManager.GetString("colFirstName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colFlagged() As String
            Get
                Return ResourceManager.GetString("colFlagged", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colFluidCategory() As String
            Get
                Return ResourceManager.GetString("colFluidCategory", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colFreight() As String
            Get
                Return ResourceManager.GetString("colFreight", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colFrequency() As String
            Get
                Return ResourceManager.GetString("colFrequency", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colFuel() As String
            Get
                Return ResourceManager.GetString("colFuel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colFuelConsumptionReport() As String
            Get
                Return ResourceManager.GetString("colFuelConsumptionReport", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colFuelCost() As String
            Get
                Return ResourceManager.GetString("colFuelCost", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colFuelMeter() As String
            Get
                Return ResourceManager.GetString("colFuelMeter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colFuelPerMeter() As String
            Get
                Return ResourceManager.GetString("colFuelPerMeter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colFuelQty() As String
            Get
                Return ResourceManager.GetString("colFuelQty", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colFuelTankSize() As String
            Get
                Return ResourceManager.GetString("colFuelTankSize", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colFuelTax() As String
            Get
                Return ResourceManager.GetString("colFuelTax", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colFuelTaxReport() As String
            Get
                Return ResourceManager.GetString("colFuelTaxReport", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colGallon() As String
            Get
                Return ResourceManager.GetString("colGallon", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colGallons() As String
            Get
                Return ResourceManager.GetString("colGallons", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colGallonsMeter() As String
            Get
                Return ResourceManager.GetString("colGallonsMeter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colGPH() As String
            Get
                Return ResourceManager.GetString("colGPH", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colGranted() As String
            Get
                Return ResourceManager.GetString("colGranted", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colHand() As String
            Get
                Return ResourceManager.GetString("colHand", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colHomePhone() As String
            Get
                Return ResourceManager.GetString("colHomePhone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colHoseNO() As String
            Get
                Return ResourceManager.GetString("colHoseNO", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colHour() As String
            Get
                Return ResourceManager.GetString("colHour", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colHourMeter() As String
            Get
                Return ResourceManager.GetString("colHourMeter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colHours() As String
            Get
                Return ResourceManager.GetString("colHours", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colImported() As String
            Get
                Return ResourceManager.GetString("colImported", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colInside() As String
            Get
                Return ResourceManager.GetString("colInside", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colIssued() As String
            Get
                Return ResourceManager.GetString("colIssued", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colLast() As String
            Get
                Return ResourceManager.GetString("colLast", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colLastDate() As String
            Get
                Return ResourceManager.GetString("colLastDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colLastFuelMeter() As String
            Get
                Return ResourceManager.GetString("colLastFuelMeter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colLastHourMeter() As String
            Get
                Return ResourceManager.GetString("colLastHourMeter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colLastMeter() As String
            Get
                Return ResourceManager.GetString("colLastMeter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colLastName() As String
            Get
                Return ResourceManager.GetString("colLastName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colLastOdometer() As String
            Get
                Return ResourceManager.GetString("colLastOdometer", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colLastOtherMeter() As String
            Get
                Return ResourceManager.GetString("colLastOtherMeter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colLastReading() As String
            Get
                Return ResourceManager.GetString("colLastReading", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colLicense() As String
            Get
                Return ResourceManager.GetString("colLicense", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colLicenseNumber() As String
            Get
                Return ResourceManager.GetString("colLicenseNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colLicenseTypeCode() As String
            Get
                Return ResourceManager.GetString("colLicenseTypeCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colLocation() As String
            Get
                Return ResourceManager.GetString("colLocation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colLocationCode() As String
            Get
                Return ResourceManager.GetString("colLocationCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colManufacturer() As String
            Get
                Return ResourceManager.GetString("colManufacturer", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colManufacturerCode() As String
            Get
                Return ResourceManager.GetString("colManufacturerCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colMaxMPG() As String
            Get
                Return ResourceManager.GetString("colMaxMPG", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colMaxReading() As String
            Get
                Return ResourceManager.GetString("colMaxReading", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colMeterNumber() As String
            Get
                Return ResourceManager.GetString("colMeterNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colMeterType() As String
            Get
                Return ResourceManager.GetString("colMeterType", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colMile() As String
            Get
                Return ResourceManager.GetString("colMile", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colMiles() As String
            Get
                Return ResourceManager.GetString("colMiles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colMilesHours() As String
            Get
                Return ResourceManager.GetString("colMilesHours", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colMilesTillDue() As String
            Get
                Return ResourceManager.GetString("colMilesTillDue", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colMinMPG() As String
            Get
                Return ResourceManager.GetString("colMinMPG", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colMinReading() As String
            Get
                Return ResourceManager.GetString("colMinReading", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colModel() As String
            Get
                Return ResourceManager.GetString("colModel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colModel_Year() As String
            Get
                Return ResourceManager.GetString("colModel_Year", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colModelCode() As String
            Get
                Return ResourceManager.GetString("colModelCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colModelVin() As String
            Get
                Return ResourceManager.GetString("colModelVin", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colModelYear() As String
            Get
                Return ResourceManager.GetString("colModelYear", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colMonth() As String
            Get
                Return ResourceManager.GetString("colMonth", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colMonths() As String
            Get
                Return ResourceManager.GetString("colMonths", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colMPG() As String
            Get
                Return ResourceManager.GetString("colMPG", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colMPG_GPH() As String
            Get
                Return ResourceManager.GetString("colMPG_GPH", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colName() As String
            Get
                Return ResourceManager.GetString("colName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colNewReading() As String
            Get
                Return ResourceManager.GetString("colNewReading", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colNext() As String
            Get
                Return ResourceManager.GetString("colNext", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colNextDate() As String
            Get
                Return ResourceManager.GetString("colNextDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colNextGallons() As String
            Get
                Return ResourceManager.GetString("colNextGallons", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colNextHours() As String
            Get
                Return ResourceManager.GetString("colNextHours", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colNextMiles() As String
            Get
                Return ResourceManager.GetString("colNextMiles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colNextOther() As String
            Get
                Return ResourceManager.GetString("colNextOther", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colNightPhone() As String
            Get
                Return ResourceManager.GetString("colNightPhone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colNoteDate() As String
            Get
                Return ResourceManager.GetString("colNoteDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colNotes() As String
            Get
                Return ResourceManager.GetString("colNotes", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colOdometer() As String
            Get
                Return ResourceManager.GetString("colOdometer", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colOdometer_GVW() As String
            Get
                Return ResourceManager.GetString("colOdometer_GVW", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colOilCost() As String
            Get
                Return ResourceManager.GetString("colOilCost", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colOilQty() As String
            Get
                Return ResourceManager.GetString("colOilQty", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colOldPartCost() As String
            Get
                Return ResourceManager.GetString("colOldPartCost", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colOldQuantity() As String
            Get
                Return ResourceManager.GetString("colOldQuantity", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colOnOffRoadUse() As String
            Get
                Return ResourceManager.GetString("colOnOffRoadUse", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colOther() As String
            Get
                Return ResourceManager.GetString("colOther", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colOtherCode() As String
            Get
                Return ResourceManager.GetString("colOtherCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colOtherCost() As String
            Get
                Return ResourceManager.GetString("colOtherCost", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colOtherFluidCost() As String
            Get
                Return ResourceManager.GetString("colOtherFluidCost", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colOtherFluidQty() As String
            Get
                Return ResourceManager.GetString("colOtherFluidQty", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colOtherMeter() As String
            Get
                Return ResourceManager.GetString("colOtherMeter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colOtherUnits() As String
            Get
                Return ResourceManager.GetString("colOtherUnits", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colPercent() As String
            Get
                Return ResourceManager.GetString("colPercent", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colPerHour() As String
            Get
                Return ResourceManager.GetString("colPerHour", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colPerMile() As String
            Get
                Return ResourceManager.GetString("colPerMile", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colPerOther() As String
            Get
                Return ResourceManager.GetString("colPerOther", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colPerUnit() As String
            Get
                Return ResourceManager.GetString("colPerUnit", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colPhone() As String
            Get
                Return ResourceManager.GetString("colPhone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colPhoneExtension() As String
            Get
                Return ResourceManager.GetString("colPhoneExtension", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colPostalCode() As String
            Get
                Return ResourceManager.GetString("colPostalCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colPrior() As String
            Get
                Return ResourceManager.GetString("colPrior", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colProcedure() As String
            Get
                Return ResourceManager.GetString("colProcedure", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colPumpTransactionNo() As String
            Get
                Return ResourceManager.GetString("colPumpTransactionNo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colQty() As String
            Get
                Return ResourceManager.GetString("colQty", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colQtyBackOrdered() As String
            Get
                Return ResourceManager.GetString("colQtyBackOrdered", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colQtyOn() As String
            Get
                Return ResourceManager.GetString("colQtyOn", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colQtyOnHand() As String
            Get
                Return ResourceManager.GetString("colQtyOnHand", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colQuanitity() As String
            Get
                Return ResourceManager.GetString("colQuanitity", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colQuantity() As String
            Get
                Return ResourceManager.GetString("colQuantity", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colQuantityAdjustment() As String
            Get
                Return ResourceManager.GetString("colQuantityAdjustment", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colQuarters() As String
            Get
                Return ResourceManager.GetString("colQuarters", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colRate() As String
            Get
                Return ResourceManager.GetString("colRate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colRate_Amount() As String
            Get
                Return ResourceManager.GetString("colRate_Amount", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colRatio() As String
            Get
                Return ResourceManager.GetString("colRatio", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colReading() As String
            Get
                Return ResourceManager.GetString("colReading", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colReadingChange() As String
            Get
                Return ResourceManager.GetString("colReadingChange", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colReadingDate() As String
            Get
                Return ResourceManager.GetString("colReadingDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colReadOnly() As String
            Get
                Return ResourceManager.GetString("colReadOnly", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colReport() As String
            Get
                Return ResourceManager.GetString("colReport", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colSecurityID() As String
            Get
                Return ResourceManager.GetString("colSecurityID", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colSecurityItem() As String
            Get
                Return ResourceManager.GetString("colSecurityItem", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colSelectedCode() As String
            Get
                Return ResourceManager.GetString("colSelectedCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colSerialNumber() As String
            Get
                Return ResourceManager.GetString("colSerialNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colSource() As String
            Get
                Return ResourceManager.GetString("colSource", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colStandard() As String
            Get
                Return ResourceManager.GetString("colStandard", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colStandardTime() As String
            Get
                Return ResourceManager.GetString("colStandardTime", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colStartDate() As String
            Get
                Return ResourceManager.GetString("colStartDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colStartDateTime() As String
            Get
                Return ResourceManager.GetString("colStartDateTime", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colStatDate() As String
            Get
                Return ResourceManager.GetString("colStatDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colState() As String
            Get
                Return ResourceManager.GetString("colState", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colStatus() As String
            Get
                Return ResourceManager.GetString("colStatus", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colStdTime() As String
            Get
                Return ResourceManager.GetString("colStdTime", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colStopDate() As String
            Get
                Return ResourceManager.GetString("colStopDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colStopDateTime() As String
            Get
                Return ResourceManager.GetString("colStopDateTime", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colTagged() As String
            Get
                Return ResourceManager.GetString("colTagged", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colTagNumber() As String
            Get
                Return ResourceManager.GetString("colTagNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colTankCode() As String
            Get
                Return ResourceManager.GetString("colTankCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colTaxable() As String
            Get
                Return ResourceManager.GetString("colTaxable", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colTaxCode() As String
            Get
                Return ResourceManager.GetString("colTaxCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colTaxLicense() As String
            Get
                Return ResourceManager.GetString("colTaxLicense", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colTicketID() As String
            Get
                Return ResourceManager.GetString("colTicketID", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colToDate() As String
            Get
                Return ResourceManager.GetString("colToDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colToLocationCode() As String
            Get
                Return ResourceManager.GetString("colToLocationCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colTotal() As String
            Get
                Return ResourceManager.GetString("colTotal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colTotalCost() As String
            Get
                Return ResourceManager.GetString("colTotalCost", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colTotalLabor() As String
            Get
                Return ResourceManager.GetString("colTotalLabor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colTotalOther() As String
            Get
                Return ResourceManager.GetString("colTotalOther", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colTotalParts() As String
            Get
                Return ResourceManager.GetString("colTotalParts", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colTranTax() As String
            Get
                Return ResourceManager.GetString("colTranTax", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colTypeFluidCode() As String
            Get
                Return ResourceManager.GetString("colTypeFluidCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colUnitCode() As String
            Get
                Return ResourceManager.GetString("colUnitCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colUnitID() As String
            Get
                Return ResourceManager.GetString("colUnitID", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colUnitOfMeasure() As String
            Get
                Return ResourceManager.GetString("colUnitOfMeasure", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colUnitStatusCode() As String
            Get
                Return ResourceManager.GetString("colUnitStatusCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colUse() As String
            Get
                Return ResourceManager.GetString("colUse", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colUserName() As String
            Get
                Return ResourceManager.GetString("colUserName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colVariance() As String
            Get
                Return ResourceManager.GetString("colVariance", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colVariancePercent() As String
            Get
                Return ResourceManager.GetString("colVariancePercent", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colVendorCode() As String
            Get
                Return ResourceManager.GetString("colVendorCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colVendorDate() As String
            Get
                Return ResourceManager.GetString("colVendorDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colVendorName() As String
            Get
                Return ResourceManager.GetString("colVendorName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colVINNumber() As String
            Get
                Return ResourceManager.GetString("colVINNumber", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colWorkPhone() As String
            Get
                Return ResourceManager.GetString("colWorkPhone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colWorkTime() As String
            Get
                Return ResourceManager.GetString("colWorkTime", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colYear() As String
            Get
                Return ResourceManager.GetString("colYear", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property colYearToDate() As String
            Get
                Return ResourceManager.GetString("colYearToDate", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
