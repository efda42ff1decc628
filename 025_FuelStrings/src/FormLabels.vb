''' <summary>
''' Holds one function per caption in the FormLabels resource file. None of the members are Shared,
''' so callers need a FormLabels instance. The class keeps no state, so a single instance can be
''' reused.
''' </summary>
Public Class FormLabels
    ''' <summary>
    ''' Each function in this class reads one property of the strongly typed My.Resources.FormLabels
    ''' class. That class looks the key up through its ResourceManager on every call, and nothing is
    ''' cached here. A caption therefore reflects the resource culture in effect at the moment of
    ''' the call. Text already assigned to a control keeps the old language until the function is
    ''' called again.
    ''' </summary>
    Function Active() As String
        ' The lookup uses the resource class's Culture setting, or the current UI culture when
        ' that is unset. A key with no entry in a satellite assembly falls back to the
        ' neutral-language text rather than failing.
        Return My.Resources.FormLabels.lblActive
    End Function
    ''' <summary>
    ''' Active, ActiveUnit and ActiveEmployee read three separate keys. A translator can word the
    ''' unit and employee captions differently from the plain Active caption.
    ''' </summary>
    Function ActiveUnit() As String
        Return My.Resources.FormLabels.lblActiveUnit
    End Function
    Function ActiveEmployee() As String
        Return My.Resources.FormLabels.lblActiveEmployee
    End Function
    ''' <summary>
    ''' ActualMiles and Miles read different entries, so changing lblMiles leaves this caption as it
    ''' was.
    ''' </summary>
    Function ActualMiles() As String
        Return My.Resources.FormLabels.lblActualMiles
    End Function
    ''' <summary>
    ''' None of these functions has an access modifier, and a Function in a class defaults to
    ''' Public. Every caption is therefore callable from any code that holds an instance.
    ''' </summary>
    Function Address() As String
        Return My.Resources.FormLabels.lblAddress
    End Function
    Function Amount() As String
        Return My.Resources.FormLabels.lblAmount
    End Function
    ''' <summary>
    ''' AverageCost and ToAverageCost are separate keys, as are QtyOnHand and ToQtyOnHand. A source
    ''' value and a destination value can carry different caption text side by side.
    ''' </summary>
    Function AverageCost() As String
        Return My.Resources.FormLabels.lblAverageCost
    End Function
    ''' <summary>
    ''' BeginDate, StartDate, StatDate and FlatDate each read their own key. Four date captions with
    ''' related meanings can be worded independently per language.
    ''' </summary>
    Function BeginDate() As String
        Return My.Resources.FormLabels.lblBeginDate
    End Function
    Function BirthDate() As String
        Return My.Resources.FormLabels.lblBirthDate
    End Function
    Function CellNumber() As String
        Return My.Resources.FormLabels.lblCellNumber
    End Function
    Function Change() As String
        Return My.Resources.FormLabels.lblChange
    End Function
    ''' <summary>
    ''' Instruction captions such as this one, DeleteCodesInstructions and UnitInstructions are
    ''' ordinary string entries. Any line breaks in the text come from the resource value itself,
    ''' since nothing here formats or joins strings.
    ''' </summary>
    Function ChangeUnitIDInstructions() As String
        Return My.Resources.FormLabels.lblChangeUnitIDInstructions
    End Function
    Function CheckEmployeeLicenses() As String
        Return My.Resources.FormLabels.lblCheckEmployeeLicenses
    End Function
    Function CheckVehicleLicenses() As String
        Return My.Resources.FormLabels.lblCheckVehicleLicenses
    End Function
    ''' <summary>
    ''' CodeToDelete and CodeToKeep are separate keys. Swapping the two entries in the resource file
    ''' would swap the captions without any code change.
    ''' </summary>
    Function CodeToDelete() As String
        Return My.Resources.FormLabels.lblCodeToDelete
    End Function
    Function CodeToKeep() As String
        Return My.Resources.FormLabels.lblCodeToKeep
    End Function
    ''' <summary>
    ''' Key names are checked at compile time. Renaming lblCompanyName in the resource designer
    ''' regenerates the property under the new name, and this Return line then stops compiling until
    ''' it names the new property.
    ''' </summary>
    Function CompanyName() As String
        Return My.Resources.FormLabels.lblCompanyName
    End Function
    Function Comment() As String
        Return My.Resources.FormLabels.lblComment
    End Function
    Function Complete() As String
        Return My.Resources.FormLabels.lblComplete
    End Function
    ''' <summary>
    ''' ConfirmPassword and Password read distinct entries, so the two prompts can differ in
    ''' wording.
    ''' </summary>
    Function ConfirmPassword() As String
        Return My.Resources.FormLabels.lblConfirmPassword
    End Function
    Function ContactInfo() As String
        Return My.Resources.FormLabels.lblContactInfo
    End Function
    ''' <summary>
    ''' CostPerUnit, CostPerUnitEntered and FuelCostPerUnit read three keys. Editing one leaves the
    ''' other two captions unchanged.
    ''' </summary>
    Function CostPerUnit() As String
        Return My.Resources.FormLabels.lblCostPerUnit
    End Function
    Function CostPerUnitEntered() As String
        Return My.Resources.FormLabels.lblCostPerUnitEntered
    End Function
    ''' <summary>
    ''' Contact comes after CostPerUnitEntered rather than in alphabetical order, and DaysTillDue
    ''' and DateLabel sit out of order further down. Search for a member by name rather than
    ''' scanning for it. Contact, ContactInfo and EmergencyContact each read their own key.
    ''' </summary>
    Function Contact() As String
        Return My.Resources.FormLabels.lblContact
    End Function
    Function Country() As String
        Return My.Resources.FormLabels.lblCountry
    End Function
    Function Created() As String
        Return My.Resources.FormLabels.lblCreated
    End Function
    Function CurrentLocation() As String
        Return My.Resources.FormLabels.lblCurrentLocation
    End Function
    ''' <summary>
    ''' DaysBetweenBackups and DaysBetweenShrink supply only caption text. The numbers they label
    ''' are not read or checked by this class.
    ''' </summary>
    Function DaysBetweenBackups() As String
        Return My.Resources.FormLabels.lblDaysBetweenBackups
    End Function
    Function DaysBetweenShrink() As String
        Return My.Resources.FormLabels.lblDaysBetweenShrink
    End Function
    ''' <summary>
    ''' Visual Basic names are not case sensitive, so DBversion reading lblDBVersion binds
    ''' correctly. The same holds for PumpNO with lblPumpNo and VINNumber with lblVinNumber.
    ''' </summary>
    Function DBversion() As String
        Return My.Resources.FormLabels.lblDBVersion
    End Function
    ''' <summary>
    ''' Days, Weeks and Months each read their own key. No plural or singular form is chosen from a
    ''' count here.
    ''' </summary>
    Function DaysTillDue() As String
        Return My.Resources.FormLabels.lblDaysTillDue
    End Function
    ''' <summary>
    ''' Date is a reserved word in Visual Basic, so this function is DateLabel and reads the lblDate
    ''' entry.
    ''' </summary>
    Function DateLabel() As String
        Return My.Resources.FormLabels.lblDate
    End Function
    Function Days() As String
        Return My.Resources.FormLabels.lblDays
    End Function
    ''' <summary>
    ''' The differential, hydraulic, oil, transmission and other-fluid captions each split into a
    ''' Cost key and a Qty key, such as lblOilCost and lblOilQty. Every fluid type therefore has two
    ''' independent captions.
    ''' </summary>
    Function DifferentialCost() As String
        Return My.Resources.FormLabels.lblDifferentialCost
    End Function
    Function DifferentialQty() As String
        Return My.Resources.FormLabels.lblDifferentialQty
    End Function
    Function DiscountPercent() As String
        Return My.Resources.FormLabels.lblDiscountPercent
    End Function
    ''' <summary>
    ''' DateChanged, DateHired, DateTerminated, DateExpires and DateIssued put the word Date first,
    ''' while ExpirationDate and EnteredDate put it last. DateExpires and ExpirationDate are
    ''' separate entries that may be worded alike or differently.
    ''' </summary>
    Function DateChanged() As String
        Return My.Resources.FormLabels.lblDateChanged
    End Function
    Function DateHired() As String
        Return My.Resources.FormLabels.lblDateHired
    End Function
    Function DateTerminated() As String
        Return My.Resources.FormLabels.lblDateTerminated
    End Function
    Function DateExpires() As String
        Return My.Resources.FormLabels.lblDateExpires
    End Function
    Function DateIssued() As String
        Return My.Resources.FormLabels.lblDateIssued
    End Function
    ''' <summary>
    ''' DepartmentCode and Department are separate keys. The same Code split appears for
    ''' Manufacturer, Model, Status and LicenseType.
    ''' </summary>
    Function DepartmentCode() As String
        Return My.Resources.FormLabels.lblDepartmentCode
    End Function
    Function Department() As String
        Return My.Resources.FormLabels.lblDepartment
    End Function
    Function DeleteCodesInstructions() As String
        Return My.Resources.FormLabels.lblDeleteCodesInstructions
    End Function
    Function DeleteUnitInstructions() As String
        Return My.Resources.FormLabels.lblDeleteUnitInstructions
    End Function
    Function Description() As String
        Return My.Resources.FormLabels.lblDescription
    End Function
    Function Discount() As String
        Return My.Resources.FormLabels.lblDiscount
    End Function
    Function Down() As String
        Return My.Resources.FormLabels.lblDown
    End Function
    ''' <summary>
    ''' Email and Website return plain caption entries. This class does not treat the text as an
    ''' address or link.
    ''' </summary>
    Function Email() As String
        Return My.Resources.FormLabels.lblEmail
    End Function
    ''' <summary>
    ''' EmergencyContact and EmergencyNumber are two entries. Home, work, cell, night, pager, fax
    ''' and other numbers each have their own key as well, so every phone field has its own label
    ''' text.
    ''' </summary>
    Function EmergencyContact() As String
        Return My.Resources.FormLabels.lblEmergencyContact
    End Function
    Function EmergencyNumber() As String
        Return My.Resources.FormLabels.lblEmergencyNumber
    End Function
    Function Employee() As String
        Return My.Resources.FormLabels.lblEmployee
    End Function
    ''' <summary>
    ''' EmployeeCode, EmployeeNumber and Employee read three different keys.
    ''' </summary>
    Function EmployeeCode() As String
        Return My.Resources.FormLabels.lblEmployeeCode
    End Function
    Function EmployeeNumber() As String
        Return My.Resources.FormLabels.lblEmployeeNumber
    End Function
    Function EmployeeLicenseTitle() As String
        Return My.Resources.FormLabels.lblEmployeeLicenseTitle
    End Function
    ''' <summary>
    ''' EnterZipCode holds prompt-style text rather than a short field name. It is still a single
    ''' string with no placeholders filled in here.
    ''' </summary>
    Function EnterZipCode() As String
        Return My.Resources.FormLabels.lblEnterZipCode
    End Function
    Function EndDate() As String
        Return My.Resources.FormLabels.lblEndDate
    End Function
    Function EnteredDate() As String
        Return My.Resources.FormLabels.lblEnteredDate
    End Function
    ''' <summary>
    ''' Estimate and EstimatedComplete are separate keys from Complete, so the estimated and
    ''' completed captions can diverge.
    ''' </summary>
    Function Estimate() As String
        Return My.Resources.FormLabels.lblEstimate
    End Function
    Function EstimatedComplete() As String
        Return My.Resources.FormLabels.lblEstimatedComplete
    End Function
    Function ExpirationDate() As String
        Return My.Resources.FormLabels.lblExpirationDate
    End Function
    Function Extension() As String
        Return My.Resources.FormLabels.lblExtension
    End Function
    Function Exempt() As String
        Return My.Resources.FormLabels.lblExempt
    End Function
    Function FaxNumber() As String
        Return My.Resources.FormLabels.lblFaxNumber
    End Function
    ''' <summary>
    ''' FederalID and SocSecNumber only label fields. This class never receives the values typed
    ''' into them.
    ''' </summary>
    Function FederalID() As String
        Return My.Resources.FormLabels.lblFederalID
    End Function
    ''' <summary>
    ''' FileName returns a caption only, and no file is opened or checked here.
    ''' </summary>
    Function FileName() As String
        Return My.Resources.FormLabels.lblFileName
    End Function
    Function FlatDate() As String
        Return My.Resources.FormLabels.lblFlatDate
    End Function
    Function FluidCategory() As String
        Return My.Resources.FormLabels.lblFluidCategory
    End Function
    ''' <summary>
    ''' FuelConsumptionReport and FuelTaxReport come from this label file like every other member.
    ''' </summary>
    Function FuelConsumptionReport() As String
        Return My.Resources.FormLabels.lblFuelConsumptionReport
    End Function
    ''' <summary>
    ''' The function name and its key differ. The text comes from lblFuelManagementSimple, so edit
    ''' the caption under that key.
    ''' </summary>
    Function FleetMaintenanceMadeSimple() As String
        Return My.Resources.FormLabels.lblFuelManagementSimple
    End Function
    Function Freight() As String
        Return My.Resources.FormLabels.lblFreight
    End Function
    Function FuelCard() As String
        Return My.Resources.FormLabels.lblFuelCard
    End Function
    Function FuelCostPerUnit() As String
        Return My.Resources.FormLabels.lblFuelCostPerUnit
    End Function
    ''' <summary>
    ''' FuelMaxHours, FuelMaxMiles and FuelMaxOther give one caption per meter kind: hours, miles
    ''' and other. Each reads its own key.
    ''' </summary>
    Function FuelMaxHours() As String
        Return My.Resources.FormLabels.lblFuelMaxHours
    End Function
    Function FuelMaxMiles() As String
        Return My.Resources.FormLabels.lblFuelMaxMiles
    End Function
    Function FuelMaxOther() As String
        Return My.Resources.FormLabels.lblFuelMaxOther
    End Function
    ''' <summary>
    ''' FuelOutsidePurchase and OutsidePurchase are separate entries. The fuel caption and the
    ''' general one can be worded differently.
    ''' </summary>
    Function FuelOutsidePurchase() As String
        Return My.Resources.FormLabels.lblFuelOutsidePurchase
    End Function
    Function FuelCost() As String
        Return My.Resources.FormLabels.lblFuelCost
    End Function
    Function FuelQty() As String
        Return My.Resources.FormLabels.lblFuelQty
    End Function
    ''' <summary>
    ''' FuelMeter, HourMeter, OtherMeter, PrimaryMeter and their Last and Start variants each read a
    ''' whole key. For example, LastHourMeter reads lblLastHourMeter; it does not add a prefix in
    ''' code to lblHourMeter.
    ''' </summary>
    Function FuelMeter() As String
        Return My.Resources.FormLabels.lblFuelMeter
    End Function
    Function FuelNumber() As String
        Return My.Resources.FormLabels.lblFuelNumber
    End Function
    Function FuelTankSize() As String
        Return My.Resources.FormLabels.lblFuelTankSize
    End Function
    Function FuelTaxReport() As String
        Return My.Resources.FormLabels.lblFuelTaxReport
    End Function
    ''' <summary>
    ''' The key repeats the word Label (lblGeneralInstructionsLabel), and the function name matches
    ''' it as it stands.
    ''' </summary>
    Function GeneralInstructionsLabel() As String
        Return My.Resources.FormLabels.lblGeneralInstructionsLabel
    End Function
    ''' <summary>
    ''' GPH, MPG, MinMPG and MaxMPG are abbreviations stored as whole entries. A translation may
    ''' spell them out, and nothing here limits the length of the returned text.
    ''' </summary>
    Function GPH() As String
        Return My.Resources.FormLabels.lblGPH
    End Function
    ''' <summary>
    ''' HideDetailMessage and ShowDetailLabel read keys with unrelated suffixes. The hide and show
    ''' captions are edited as two separate entries.
    ''' </summary>
    Function HideDetailMessage() As String
        Return My.Resources.FormLabels.lblHideDetailMessage
    End Function
    Function HomeNumber() As String
        Return My.Resources.FormLabels.lblHomeNumber
    End Function
    Function HourMeter() As String
        Return My.Resources.FormLabels.lblHourMeter
    End Function
    ''' <summary>
    ''' HourNumber, OdometerNumber and MeterNumber are distinct from HourMeter, Odometer and
    ''' MeterReading. Each of the six has its own key.
    ''' </summary>
    Function HourNumber() As String
        Return My.Resources.FormLabels.lblHourNumber
    End Function
    Function HourlyCost() As String
        Return My.Resources.FormLabels.lblHourlyCost
    End Function
    Function Hours() As String
        Return My.Resources.FormLabels.lblHours
    End Function
    Function HydraulicCost() As String
        Return My.Resources.FormLabels.lblHydraulicCost
    End Function
    Function HydraulicQty() As String
        Return My.Resources.FormLabels.lblHydraulicQty
    End Function
    ''' <summary>
    ''' ImportProgress, Progress and Imported are three separate entries. None of them takes a count
    ''' or percentage, so any number shown beside them is added by the caller.
    ''' </summary>
    Function ImportProgress() As String
        Return My.Resources.FormLabels.lblImportProgress
    End Function
    Function Instructions() As String
        Return My.Resources.FormLabels.lblInstructions
    End Function
    Function Imported() As String
        Return My.Resources.FormLabels.lblImported
    End Function
    ''' <summary>
    ''' LastDate, LastReading and LastUpdate are separate from the meter-specific Last captions that
    ''' follow.
    ''' </summary>
    Function LastDate() As String
        Return My.Resources.FormLabels.lblLastDate
    End Function
    Function LastFuelMeter() As String
        Return My.Resources.FormLabels.lblLastFuelMeter
    End Function
    Function LastHourMeter() As String
        Return My.Resources.FormLabels.lblLastHourMeter
    End Function
    Function LastOtherMeter() As String
        Return My.Resources.FormLabels.lblLastOtherMeter
    End Function
    Function LastOdometer() As String
        Return My.Resources.FormLabels.lblLastOdometer
    End Function
    Function LastReading() As String
        Return My.Resources.FormLabels.lblLastReading
    End Function
    Function LastUpdate() As String
        Return My.Resources.FormLabels.lblLastUpdate
    End Function
    ''' <summary>
    ''' LicenseNumber, LicenseType and LicenseTypeCode are separate keys. The screen titles
    ''' EmployeeLicenseTitle and VehicleLicenseTitle also come from this file.
    ''' </summary>
    Function LicenseNumber() As String
        Return My.Resources.FormLabels.lblLicenseNumber
    End Function
    Function LicenseType() As String
        Return My.Resources.FormLabels.lblLicenseType
    End Function
    Function LicenseTypeCode() As String
        Return My.Resources.FormLabels.lblLicenseTypeCode
    End Function
    Function Location() As String
        Return My.Resources.FormLabels.lblLocation
    End Function
    Function MaxMPG() As String
        Return My.Resources.FormLabels.lblMaxMPG
    End Function
    Function MinMPG() As String
        Return My.Resources.FormLabels.lblMinMPG
    End Function
    ''' <summary>
    ''' The key lblMaintenanceTasksLabel repeats the word Label, like lblShowDetailLabel further
    ''' down. Both function names match their keys as they stand.
    ''' </summary>
    Function MaintenanceTasksLabel() As String
        Return My.Resources.FormLabels.lblMaintenanceTasksLabel
    End Function
    Function Manufacturer() As String
        Return My.Resources.FormLabels.lblManufacturer
    End Function
    Function ManufacturerCode() As String
        Return My.Resources.FormLabels.lblManufacturerCode
    End Function
    Function MeterNumber() As String
        Return My.Resources.FormLabels.lblMeterNumber
    End Function
    Function MeterReading() As String
        Return My.Resources.FormLabels.lblMeterReading
    End Function
    Function MeterType() As String
        Return My.Resources.FormLabels.lblMeterType
    End Function
    Function Miles() As String
        Return My.Resources.FormLabels.lblMiles
    End Function
    Function Model() As String
        Return My.Resources.FormLabels.lblModel
    End Function
    Function ModelCode() As String
        Return My.Resources.FormLabels.lblModelCode
    End Function
    Function ModelYear() As String
        Return My.Resources.FormLabels.lblModelYear
    End Function
    Function MonthlyCost() As String
        Return My.Resources.FormLabels.lblMonthlyCost
    End Function
    Function MonthlyRate() As String
        Return My.Resources.FormLabels.lblMonthlyRate
    End Function
    Function Months() As String
        Return My.Resources.FormLabels.lblMonths
    End Function
    Function MPG() As String
        Return My.Resources.FormLabels.lblMPG
    End Function
    ''' <summary>
    ''' Name is a plain instance function of this class, so callers write an instance followed by
    ''' .Name(). FormLabels does not inherit from a control, so the function has no link to any
    ''' control's Name property.
    ''' </summary>
    Function Name() As String
        Return My.Resources.FormLabels.lblName
    End Function
    ''' <summary>
    ''' NewMeterReading, NewMeter, NewReading and NewUnitID sit beside OldMeter, OriginalMeter and
    ''' OldUnitID. Each side of a before-and-after pair has its own key.
    ''' </summary>
    Function NewMeterReading() As String
        Return My.Resources.FormLabels.lblNewMeterReading
    End Function
    Function NewMeter() As String
        Return My.Resources.FormLabels.lblNewMeter
    End Function
    Function NewUnitID() As String
        Return My.Resources.FormLabels.lblNewUnitID
    End Function
    Function NewReading() As String
        Return My.Resources.FormLabels.lblNewReading
    End Function
    Function NightNumber() As String
        Return My.Resources.FormLabels.lblNightNumber
    End Function
    Function Notes() As String
        Return My.Resources.FormLabels.lblNotes
    End Function
    Function Odometer() As String
        Return My.Resources.FormLabels.lblOdometer
    End Function
    Function OdometerNumber() As String
        Return My.Resources.FormLabels.lblOdometerNumber
    End Function
    Function OldUnitID() As String
        Return My.Resources.FormLabels.lblOldUnitID
    End Function
    Function OriginalMeter() As String
        Return My.Resources.FormLabels.lblOriginalMeter
    End Function
    ''' <summary>
    ''' Other, OtherCode, OtherCost, OtherMeter and OtherNumber read five separate keys. The plain
    ''' Other caption is never used to build the longer ones.
    ''' </summary>
    Function Other() As String
        Return My.Resources.FormLabels.lblOther
    End Function
    Function OilCost() As String
        Return My.Resources.FormLabels.lblOilCost
    End Function
    Function OilQty() As String
        Return My.Resources.FormLabels.lblOilQty
    End Function
    Function OtherCost() As String
        Return My.Resources.FormLabels.lblOtherCost
    End Function
    Function OtherFluidCost() As String
        Return My.Resources.FormLabels.lblOtherFluidCost
    End Function
    Function OtherFluidQty() As String
        Return My.Resources.FormLabels.lblOtherFluidQty
    End Function
    Function OutsidePurchase() As String
        Return My.Resources.FormLabels.lblOutsidePurchase
    End Function
    Function OtherCode() As String
        Return My.Resources.FormLabels.lblOtherCode
    End Function
    Function OtherMeter() As String
        Return My.Resources.FormLabels.lblOtherMeter
    End Function
    Function OtherNumber() As String
        Return My.Resources.FormLabels.lblOtherNumber
    End Function
    Function OldMeter() As String
        Return My.Resources.FormLabels.lblOldMeter
    End Function
    Function PagerNumber() As String
        Return My.Resources.FormLabels.lblPagerNumber
    End Function
    Function Password() As String
        Return My.Resources.FormLabels.lblPassword
    End Function
    Function PhoneNumber() As String
        ' Reads lblPhone, not a key named after the function.
        Return My.Resources.FormLabels.lblPhone
    End Function
    Function PrimaryMeter() As String
        Return My.Resources.FormLabels.lblPrimaryMeter
    End Function
    Function Progress() As String
        Return My.Resources.FormLabels.lblProgress
    End Function
    ''' <summary>
    ''' PONumber, ShippingNumber and VendorInvoiceNo label purchase fields, and each reads its own
    ''' key.
    ''' </summary>
    Function PONumber() As String
        Return My.Resources.FormLabels.lblPONumber
    End Function
    Function PumpNO() As String
        Return My.Resources.FormLabels.lblPumpNo
    End Function
    Function PurgeDate() As String
        Return My.Resources.FormLabels.lblPurgeDate
    End Function
    ''' <summary>
    ''' Reads lblPurgeTableInstructions, so the resource key carries the word Table that the
    ''' function name lacks.
    ''' </summary>
    Function PurgeInstructions() As String
        Return My.Resources.FormLabels.lblPurgeTableInstructions
    End Function
    Function PumpTransactionNo() As String
        Return My.Resources.FormLabels.lblPumpTransactionNo
    End Function
    ''' <summary>
    ''' Quantity is spelled out in its key, while neighbouring keys such as lblQtyAdjustment use
    ''' Qty. A search of the resource file for one spelling misses the other.
    ''' </summary>
    Function Quantity() As String
        Return My.Resources.FormLabels.lblQuantity
    End Function
    ''' <summary>
    ''' The caption shown is whatever is stored under lblQtyOnOrder. Changing that entry changes
    ''' this function's text.
    ''' </summary>
    Function QtyBackOrdered() As String
        Return My.Resources.FormLabels.lblQtyOnOrder
    End Function
    Function QtyAdjustment() As String
        Return My.Resources.FormLabels.lblQtyAdjustment
    End Function
    Function QtyOnHand() As String
        Return My.Resources.FormLabels.lblQtyOnHand
    End Function
    Function Rate() As String
        Return My.Resources.FormLabels.lblRate
    End Function
    Function Reason() As String
        Return My.Resources.FormLabels.lblReason
    End Function
    Function ReadingDate() As String
        Return My.Resources.FormLabels.lblReadingDate
    End Function
    Function RelatedCode() As String
        Return My.Resources.FormLabels.lblRelatedCode
    End Function
    ''' <summary>
    ''' SelectedVendor, SelectedLocation, SelectUnit and SelectTable each read their own key. Only
    ''' the code pair that follows shares one.
    ''' </summary>
    Function SelectedVendor() As String
        Return My.Resources.FormLabels.lblSelectedVendor
    End Function
    Function SelectedLocation() As String
        Return My.Resources.FormLabels.lblSelectedLocation
    End Function
    Function SelectUnit() As String
        Return My.Resources.FormLabels.lblSelectUnit
    End Function
    ''' <summary>
    ''' SelectCode and SelectedCode both read lblSelectedCode. Editing that one entry changes both
    ''' captions, and giving either its own wording needs a separate key.
    ''' </summary>
    Function SelectCode() As String
        Return My.Resources.FormLabels.lblSelectedCode
    End Function
    Function SelectedCode() As String
        Return My.Resources.FormLabels.lblSelectedCode
    End Function
    ''' <summary>
    ''' SecurityID, ServerName, UserName and UseSQLServerSecurity supply caption text only. Nothing
    ''' in this class affects how a connection is made.
    ''' </summary>
    Function SecurityID() As String
        Return My.Resources.FormLabels.lblSecurityID
    End Function
    Function SerialNumber() As String
        Return My.Resources.FormLabels.lblSerialNumber
    End Function
    Function ShippingNumber() As String
        Return My.Resources.FormLabels.lblShippingNumber
    End Function
    Function ShowReminders() As String
        Return My.Resources.FormLabels.lblShowReminders
    End Function
    Function SocSecNumber() As String
        Return My.Resources.FormLabels.lblSocSecNumber
    End Function
    Function Source() As String
        Return My.Resources.FormLabels.lblSource
    End Function
    ''' <summary>
    ''' StandardTime, StartTime, StopTime and Time are four separate keys.
    ''' </summary>
    Function StandardTime() As String
        Return My.Resources.FormLabels.lblStandardTime
    End Function
    Function StartDate() As String
        Return My.Resources.FormLabels.lblStartDate
    End Function
    Function StartTime() As String
        Return My.Resources.FormLabels.lblStartTime
    End Function
    Function ServerName() As String
        Return My.Resources.FormLabels.lblServerName
    End Function
    Function SelectTable() As String
        Return My.Resources.FormLabels.lblSelectTable
    End Function
    Function SystemCode() As String
        Return My.Resources.FormLabels.lblSystemCode
    End Function
    Function StopTime() As String
        Return My.Resources.FormLabels.lblStopTime
    End Function
    ''' <summary>
    ''' Reads lblSoftwareKey. The window title for the same screen comes from
    ''' FormNames.SoftwareKeyForm, a separate entry in another resource file.
    ''' </summary>
    Function SoftwareKeyLabel() As String
        Return My.Resources.FormLabels.lblSoftwareKey
    End Function
    Function Status() As String
        Return My.Resources.FormLabels.lblStatus
    End Function
    Function ShowDetailLabel() As String
        Return My.Resources.FormLabels.lblShowDetailLabel
    End Function
    Function StatusCode() As String
        Return My.Resources.FormLabels.lblStatusCode
    End Function
    ''' <summary>
    ''' StartHourMeter, StartOtherMeter and StartOdometer each read their own Start key, separate
    ''' from the matching Last key.
    ''' </summary>
    Function StartHourMeter() As String
        Return My.Resources.FormLabels.lblStartHourMeter
    End Function
    Function StartOtherMeter() As String
        Return My.Resources.FormLabels.lblStartOtherMeter
    End Function
    Function StartOdometer() As String
        Return My.Resources.FormLabels.lblStartOdometer
    End Function
    ''' <summary>
    ''' Reads lblStatDate, a key distinct from lblStartDate, which StartDate reads.
    ''' </summary>
    Function StatDate() As String
        Return My.Resources.FormLabels.lblStatDate
    End Function
    ''' <summary>
    ''' StopDate sits beside StartDate, and EndDate beside BeginDate. All four keys are independent.
    ''' </summary>
    Function StopDate() As String
        Return My.Resources.FormLabels.lblStopDate
    End Function
    ''' <summary>
    ''' SubTotal, Tax, Freight, Discount and TotalCost read separate keys. No arithmetic happens
    ''' here, so none of these captions includes an amount.
    ''' </summary>
    Function SubTotal() As String
        Return My.Resources.FormLabels.lblSubTotal
    End Function
    Function TagNumber() As String
        Return My.Resources.FormLabels.lblTagNumber
    End Function
    Function Tagged() As String
        Return My.Resources.FormLabels.lblTagged
    End Function
    Function TankCode() As String
        Return My.Resources.FormLabels.lblTankCode
    End Function
    ''' <summary>
    ''' Tax, Taxable and TaxCode are three keys. Changing the wording of one does not affect the
    ''' others.
    ''' </summary>
    Function Tax() As String
        Return My.Resources.FormLabels.lblTax
    End Function
    Function Taxable() As String
        Return My.Resources.FormLabels.lblTaxable
    End Function
    Function TaxCode() As String
        Return My.Resources.FormLabels.lblTaxCode
    End Function
    ''' <summary>
    ''' TicketDate, TranDate and ReadingDate are separate entries, alongside EnteredDate and
    ''' LastDate.
    ''' </summary>
    Function TicketDate() As String
        Return My.Resources.FormLabels.lblTicketDate
    End Function
    Function TicketID() As String
        Return My.Resources.FormLabels.lblTicketID
    End Function
    Function Time() As String
        Return My.Resources.FormLabels.lblTime
    End Function
    ''' <summary>
    ''' Title reads lblTitle, which is unrelated to the lblEmployeeLicenseTitle and
    ''' lblVehicleLicenseTitle keys.
    ''' </summary>
    Function Title() As String
        Return My.Resources.FormLabels.lblTitle
    End Function
    Function TitleNumber() As String
        Return My.Resources.FormLabels.lblTitleNumber
    End Function
    Function TitleState() As String
        Return My.Resources.FormLabels.lblTitleState
    End Function
    Function ToAverageCost() As String
        Return My.Resources.FormLabels.lblToAverageCost
    End Function
    Function ToLocation() As String
        Return My.Resources.FormLabels.lblToLocation
    End Function
    Function ToQtyOnHand() As String
        Return My.Resources.FormLabels.lblToQtyOnHand
    End Function
    Function TotalQuantity() As String
        Return My.Resources.FormLabels.lblTotalQuantity
    End Function
    Function TotalCost() As String
        Return My.Resources.FormLabels.lblTotalCost
    End Function
    Function TranDate() As String
        Return My.Resources.FormLabels.lblTranDate
    End Function
    ''' <summary>
    ''' TransactionNo and PumpTransactionNo read different keys, so pump transactions can carry
    ''' their own caption.
    ''' </summary>
    Function TransactionNo() As String
        Return My.Resources.FormLabels.lblTransactionNo
    End Function
    Function TransactionHistory() As String
        Return My.Resources.FormLabels.lblTransactionHistory
    End Function
    ''' <summary>
    ''' TypeFluid, TypeReading and TypeUse put Type first. FluidCategory and MeterType are separate
    ''' entries with related meanings.
    ''' </summary>
    Function TypeFluid() As String
        Return My.Resources.FormLabels.lblTypeFluid
    End Function
    Function TypeReading() As String
        Return My.Resources.FormLabels.lblTypeReading
    End Function
    Function TypeUse() As String
        Return My.Resources.FormLabels.lblTypeUse
    End Function
    Function TransmissionCost() As String
        Return My.Resources.FormLabels.lblTransmissionCost
    End Function
    Function TransmissionQty() As String
        Return My.Resources.FormLabels.lblTransmissionQty
    End Function
    ''' <summary>
    ''' UnitID, UnitOfMeasure and UnitStatus share only the prefix in their keys. Each returns its
    ''' own text.
    ''' </summary>
    Function UnitID() As String
        Return My.Resources.FormLabels.lblUnitID
    End Function
    Function UnitOfMeasure() As String
        Return My.Resources.FormLabels.lblUnitOfMeasure
    End Function
    Function UnitStatus() As String
        Return My.Resources.FormLabels.lblUnitStatus
    End Function
    Function UseSQLServerSecurity() As String
        Return My.Resources.FormLabels.lblUseSQLServerSecurity
    End Function
    Function UserName() As String
        Return My.Resources.FormLabels.lblUserName
    End Function
    Function UnitInstructions() As String
        Return My.Resources.FormLabels.lblUnitInstructions
    End Function
    Function Variance() As String
        Return My.Resources.FormLabels.lblVariance
    End Function
    Function VehicleLicenseTitle() As String
        Return My.Resources.FormLabels.lblVehicleLicenseTitle
    End Function
    ''' <summary>
    ''' VendorCode, VendorNumber, VendorOnly and VendorInvoiceNo read four separate entries.
    ''' </summary>
    Function VendorCode() As String
        Return My.Resources.FormLabels.lblVendorCode
    End Function
    Function VendorNumber() As String
        Return My.Resources.FormLabels.lblVendorNumber
    End Function
    Function VendorOnly() As String
        Return My.Resources.FormLabels.lblVendorOnly
    End Function
    Function VendorInvoiceNo() As String
        Return My.Resources.FormLabels.lblVendorInvoiceNo
    End Function
    ''' <summary>
    ''' Version reads lblVersion, which is separate from lblDBVersion read by DBversion. The program
    ''' and database version captions can therefore differ.
    ''' </summary>
    Function Version() As String
        Return My.Resources.FormLabels.lblVersion
    End Function
    Function VINNumber() As String
        Return My.Resources.FormLabels.lblVinNumber
    End Function
    Function WorkNumber() As String
        Return My.Resources.FormLabels.lblWorkNumber
    End Function
    Function Website() As String
        Return My.Resources.FormLabels.lblWebsite
    End Function
    Function Weeks() As String
        Return My.Resources.FormLabels.lblWeeks
    End Function
    ''' <summary>
    ''' WeeklyCost, MonthlyCost and HourlyCost read their own keys, as do MonthlyRate and Rate.
    ''' </summary>
    Function WeeklyCost() As String
        Return My.Resources.FormLabels.lblWeeklyCost
    End Function
    ''' <summary>
    ''' Reads lblYesString. The function name ends in Label, and the key ends in String.
    ''' </summary>
    Function YesLabel() As String
        Return My.Resources.FormLabels.lblYesString
    End Function
End Class
