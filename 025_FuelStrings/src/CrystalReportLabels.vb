Option Strict On
Option Explicit On

''' <summary>
''' Each member is a stateless wrapper over one entry of the strongly typed
''' My.Resources.CrystalReportLabels class. Renaming or deleting a resource key breaks the build
''' here rather than at run time. Nothing is cached in this class. Each call reads through the
''' generated resource class, which uses the thread's current UI culture unless the resource class's
''' own Culture is set. A caller that changes the culture between calls can therefore mix languages
''' within one report. When a translation lacks an entry, ResourceManager falls back to the neutral
''' resources.
''' </summary>
Public Class CrystalReportLabels

    ''' <summary>
    ''' Every member is an instance Function with no parameters, so callers must create a
    ''' CrystalReportLabels object before reading any caption, even though no field is ever read.
    ''' One instance can be reused for a whole report because no member changes anything in it. This
    ''' one returns the heading text for the active-only filter, kept apart from its two answers.
    ''' </summary>
    Public Function ActiveOnly() As String
        Return My.Resources.CrystalReportLabels.rptActiveOnly
    End Function

    ''' <summary>
    ''' Reads its own rptActiveOnlyYes entry rather than lblYes, so this filter answer can be worded
    ''' differently from the general yes caption.
    ''' </summary>
    Public Function ActiveOnlyYes() As String
        ' The heading and its answers are three lookups of three keys. If a satellite assembly
        ' holds only some of them, the others come from the neutral resources, so the heading and
        ' its answer can appear in different languages.
        Return My.Resources.CrystalReportLabels.rptActiveOnlyYes
    End Function

    ''' <summary>
    ''' Reads rptActiveOnlyNo, independent of lblNO, in the same way as ActiveOnlyYes.
    ''' </summary>
    Public Function ActiveOnlyNo() As String
        Return My.Resources.CrystalReportLabels.rptActiveOnlyNo
    End Function

    ''' <summary>
    ''' rptActiveEmployee is a caption in its own right, not rptActive joined with another word, so
    ''' its word order can be changed per language without touching Active.
    ''' </summary>
    Public Function ActiveEmployee() As String
        Return My.Resources.CrystalReportLabels.rptActiveEmployee
    End Function

    ''' <summary>
    ''' Like ActiveEmployee, this reads one finished caption, rptActiveUnit, instead of composing
    ''' Active with a unit word.
    ''' </summary>
    Public Function ActiveUnit() As String
        Return My.Resources.CrystalReportLabels.rptActiveUnit
    End Function

    ''' <summary>
    ''' ActualMiles, AnticipatedMiles, Miles and EndMile read four separate keys. Retranslating
    ''' rptMiles leaves the other three captions as they were.
    ''' </summary>
    Public Function ActualMiles() As String
        Return My.Resources.CrystalReportLabels.rptActualMiles
    End Function

    Public Function Address() As String
        Return My.Resources.CrystalReportLabels.rptAddress
    End Function

    ''' <summary>
    ''' This is the counterpart of ActualMiles. Each reads its own entry, so both need a translation
    ''' before a side-by-side comparison shows one language.
    ''' </summary>
    Public Function AnticipatedMiles() As String
        Return My.Resources.CrystalReportLabels.rptAnticipatedMiles
    End Function

    ''' <summary>
    ''' rptAmount is not shared with TotalCost, FlatCost or OtherCost, so each money caption can be
    ''' worded on its own.
    ''' </summary>
    Public Function Amount() As String
        Return My.Resources.CrystalReportLabels.rptAmount
    End Function

    Public Function AsOfDate() As String
        Return My.Resources.CrystalReportLabels.rptAsOfDate
    End Function

    ''' <summary>
    ''' The value is only a caption. Nothing here computes an average. The report supplies the
    ''' figures that sit next to it.
    ''' </summary>
    Public Function Average() As String
        Return My.Resources.CrystalReportLabels.rptAverage
    End Function

    Public Function BirthDate() As String
        Return My.Resources.CrystalReportLabels.rptBirthDate
    End Function

    ''' <summary>
    ''' VB ignores identifier case, so existing callers written as By or by still bind to this
    ''' member. The string passed to ResourceManager is the key spelled as in the resource file, not
    ''' as typed here.
    ''' </summary>
    Public Function BY() As String
        Return My.Resources.CrystalReportLabels.rptBY
    End Function

    Public Function CellNumber() As String
        Return My.Resources.CrystalReportLabels.rptCellNumber
    End Function

    ''' <summary>
    ''' rptChange is separate from rptReadingChange, so the bare word and the meter-reading caption
    ''' are translated independently.
    ''' </summary>
    Public Function Change() As String
        Return My.Resources.CrystalReportLabels.rptChange
    End Function

    Public Function Company() As String
        Return My.Resources.CrystalReportLabels.rptCompany
    End Function

    Public Function Comment() As String
        Return My.Resources.CrystalReportLabels.rptComment
    End Function

    ''' <summary>
    ''' Complete, DateCompleted and EstComplete each read their own key. No caption here is
    ''' assembled from another one.
    ''' </summary>
    Public Function Complete() As String
        Return My.Resources.CrystalReportLabels.rptComplete
    End Function

    Public Function Contact() As String
        Return My.Resources.CrystalReportLabels.rptContact
    End Function

    ''' <summary>
    ''' Country and State are independent entries. A culture that needs only one of them still needs
    ''' both keys to avoid falling back to the neutral text.
    ''' </summary>
    Public Function Country() As String
        Return My.Resources.CrystalReportLabels.rptCountry
    End Function

    ''' <summary>
    ''' rptCount is unrelated to rptNumberOfUnits. A report that shows a count of units has to
    ''' choose which caption it wants.
    ''' </summary>
    Public Function Count() As String
        Return My.Resources.CrystalReportLabels.rptCount
    End Function

    ''' <summary>
    ''' CostPerUnit and CostPerUnitEntered are separate entries, so a report can show a derived
    ''' figure and a keyed-in figure under different headings.
    ''' </summary>
    Public Function CostPerUnit() As String
        Return My.Resources.CrystalReportLabels.rptCostPerUnit
    End Function

    Public Function CostPerUnitEntered() As String
        Return My.Resources.CrystalReportLabels.rptCostPerUnitEntered
    End Function

    ''' <summary>
    ''' Days, Hours and Minutes are three separate keys. Hour reads a fourth key as the singular
    ''' form.
    ''' </summary>
    Public Function Days() As String
        Return My.Resources.CrystalReportLabels.rptDays
    End Function

    ''' <summary>
    ''' DateHired and DateTerminated are separate keys, and neither is built from the shared rptDate
    ''' entry.
    ''' </summary>
    Public Function DateHired() As String
        Return My.Resources.CrystalReportLabels.rptDateHired
    End Function

    Public Function DateTerminated() As String
        Return My.Resources.CrystalReportLabels.rptDateTerminated
    End Function

    ''' <summary>
    ''' Shares the rptDate entry with ReportDate. Editing that resource string changes both
    ''' captions.
    ''' </summary>
    Public Function DateLabel() As String
        ' Date is a reserved type keyword in VB, so a member named Date would have to be written
        ' [Date]. The Label suffix avoids that.
        Return My.Resources.CrystalReportLabels.rptDate
    End Function

    ''' <summary>
    ''' DateCompleted, DateCreated and DateScheduled each read their own rpt key. None of them
    ''' reuses rptDate.
    ''' </summary>
    Public Function DateCompleted() As String
        Return My.Resources.CrystalReportLabels.rptDateCompleted
    End Function

    Public Function DateCreated() As String
        Return My.Resources.CrystalReportLabels.rptDateCreated
    End Function

    Public Function DateScheduled() As String
        Return My.Resources.CrystalReportLabels.rptDateScheduled
    End Function

    Public Function Department() As String
        Return My.Resources.CrystalReportLabels.rptDepartment
    End Function

    Public Function Description() As String
        Return My.Resources.CrystalReportLabels.rptDescription
    End Function

    ''' <summary>
    ''' This is the long form. Diff reads the short rptDiff entry. A layout can switch between the
    ''' two without translators changing either one.
    ''' </summary>
    Public Function Differential() As String
        Return My.Resources.CrystalReportLabels.rptDifferential
    End Function

    ''' <summary>
    ''' Reads rptDiff, a separate entry from rptDifferential, so the short and long captions are
    ''' translated independently.
    ''' </summary>
    Public Function Diff() As String
        Return My.Resources.CrystalReportLabels.rptDiff
    End Function

    Public Function Discount() As String
        Return My.Resources.CrystalReportLabels.rptDiscount
    End Function

    Public Function Email() As String
        Return My.Resources.CrystalReportLabels.rptEmail
    End Function

    ''' <summary>
    ''' EmergencyContact and EmergencyNumber are separate from Contact and Phone. Changing the
    ''' general captions does not change the emergency ones.
    ''' </summary>
    Public Function EmergencyContact() As String
        Return My.Resources.CrystalReportLabels.rptEmergencyContact
    End Function

    ''' <summary>
    ''' EmployeeCode and EmployeeNumber read different keys, so a report can show both identifiers
    ''' with distinct headings.
    ''' </summary>
    Public Function EmployeeCode() As String
        Return My.Resources.CrystalReportLabels.rptEmployeeCode
    End Function

    Public Function EmergencyNumber() As String
        Return My.Resources.CrystalReportLabels.rptEmergencyNumber
    End Function

    Public Function EmployeeNumber() As String
        Return My.Resources.CrystalReportLabels.rptEmployeeNumber
    End Function

    Public Function EmployeeTitle() As String
        Return My.Resources.CrystalReportLabels.rptEmployeeTitle
    End Function

    ''' <summary>
    ''' EndDepth, EndDate, EndHour and EndMile are each one key. None of them is made by joining an
    ''' end word to another caption.
    ''' </summary>
    Public Function EndDepth() As String
        Return My.Resources.CrystalReportLabels.rptEndDepth
    End Function

    ''' <summary>
    ''' EndDate pairs with StartDate, and DateRange reads a third key. All three need translating
    ''' for a period heading to match.
    ''' </summary>
    Public Function EndDate() As String
        Return My.Resources.CrystalReportLabels.rptEndDate
    End Function

    ''' <summary>
    ''' rptEndHour is distinct from rptHour and rptHourMeter.
    ''' </summary>
    Public Function EndHour() As String
        Return My.Resources.CrystalReportLabels.rptEndHour
    End Function

    Public Function EndMile() As String
        Return My.Resources.CrystalReportLabels.rptEndMile
    End Function

    ''' <summary>
    ''' EstComplete and Estimate read different keys. A short estimate heading does not inherit the
    ''' wording of the completion caption.
    ''' </summary>
    Public Function EstComplete() As String
        Return My.Resources.CrystalReportLabels.rptEstComplete
    End Function

    Public Function Estimate() As String
        Return My.Resources.CrystalReportLabels.rptEstimate
    End Function

    Public Function Extension() As String
        Return My.Resources.CrystalReportLabels.rptExtension
    End Function

    ''' <summary>
    ''' ExpirationBy is its own entry. It is not Expiration followed by the BY caption, so word
    ''' order can differ per language.
    ''' </summary>
    Public Function ExpirationBy() As String
        Return My.Resources.CrystalReportLabels.rptExpirationBy
    End Function

    ''' <summary>
    ''' Extended and Extension have similar names but read unrelated keys. Check which one a report
    ''' binds to before editing either resource string.
    ''' </summary>
    Public Function Extended() As String
        Return My.Resources.CrystalReportLabels.rptExtended
    End Function

    Public Function Expiration() As String
        Return My.Resources.CrystalReportLabels.rptExpiration
    End Function

    Public Function Fax() As String
        Return My.Resources.CrystalReportLabels.rptFax
    End Function

    Public Function FederalID() As String
        Return My.Resources.CrystalReportLabels.rptFederalID
    End Function

    ''' <summary>
    ''' FirstDayOfMonth and FirstDayOfYear are separate keys. This method returns the caption text
    ''' only and does not calculate any date.
    ''' </summary>
    Public Function FirstDayOfMonth() As String
        Return My.Resources.CrystalReportLabels.rptFirstDayOfMonth
    End Function

    Public Function FirstDayOfYear() As String
        Return My.Resources.CrystalReportLabels.rptFirstDayOfYear
    End Function

    Public Function Flagged() As String
        Return My.Resources.CrystalReportLabels.rptFlagged
    End Function

    Public Function FlatCost() As String
        Return My.Resources.CrystalReportLabels.rptFlatCost
    End Function

    ''' <summary>
    ''' FluidTickets, FluidQuantities, OtherFluid and TypeFluidCode read four independent entries.
    ''' </summary>
    Public Function FluidTickets() As String
        Return My.Resources.CrystalReportLabels.rptFluidTickets
    End Function

    Public Function Freight() As String
        Return My.Resources.CrystalReportLabels.rptFreight
    End Function

    ''' <summary>
    ''' Fuel, FuelCard, FuelMeter, FuelTankSize and FuelTaxReport each read a separate key. Changing
    ''' rptFuel does not alter the longer captions.
    ''' </summary>
    Public Function Fuel() As String
        Return My.Resources.CrystalReportLabels.rptFuel
    End Function

    ''' <summary>
    ''' FuelMeter reads the current-meter caption. LastFuelMeter reads a separate entry for the
    ''' previous reading.
    ''' </summary>
    Public Function FuelMeter() As String
        Return My.Resources.CrystalReportLabels.rptFuelMeter
    End Function

    Public Function FuelTaxReport() As String
        Return My.Resources.CrystalReportLabels.rptFuelTaxReport
    End Function

    Public Function FluidQuantities() As String
        Return My.Resources.CrystalReportLabels.rptFluidQuantities
    End Function

    ''' <summary>
    ''' The key read here is rptFromLocation, not a "...Code" key, even though the method name ends
    ''' in Code. Keep the method name and the key apart when renaming either one.
    ''' </summary>
    Public Function FromLocationCode() As String
        Return My.Resources.CrystalReportLabels.rptFromLocation
    End Function

    Public Function FuelCard() As String
        Return My.Resources.CrystalReportLabels.rptFuelCard
    End Function

    Public Function FuelTankSize() As String
        Return My.Resources.CrystalReportLabels.rptFuelTankSize
    End Function

    ''' <summary>
    ''' HourMeter and LastHourMeter are independent entries, as are FuelMeter and LastFuelMeter.
    ''' </summary>
    Public Function HourMeter() As String
        Return My.Resources.CrystalReportLabels.rptHourMeter
    End Function

    ''' <summary>
    ''' Reads rptHours, distinct from rptHour. Singular and plural are separate entries, and a
    ''' translation needs to supply both.
    ''' </summary>
    Public Function Hours() As String
        Return My.Resources.CrystalReportLabels.rptHours
    End Function

    ''' <summary>
    ''' Hour, like Year and Filter, shares its name with a Microsoft.VisualBasic function. Inside
    ''' this class an unqualified Hour binds to this member, so new code here that needs the date
    ''' function must write DateAndTime.Hour.
    ''' </summary>
    Public Function Hour() As String
        Return My.Resources.CrystalReportLabels.rptHour
    End Function

    Public Function HomeNumber() As String
        Return My.Resources.CrystalReportLabels.rptHomeNumber
    End Function

    Public Function Hyd() As String
        Return My.Resources.CrystalReportLabels.rptHyd
    End Function

    Public Function Instructions() As String
        Return My.Resources.CrystalReportLabels.rptInstructions
    End Function

    ''' <summary>
    ''' Item and ItemTotal read separate keys. ItemTotal is not Item joined with a totals word.
    ''' </summary>
    Public Function Item() As String
        Return My.Resources.CrystalReportLabels.rptItem
    End Function

    Public Function ItemTotal() As String
        Return My.Resources.CrystalReportLabels.rptItemTotal
    End Function

    ''' <summary>
    ''' rptLast is a standalone word, separate from each of the Last... meter captions below.
    ''' </summary>
    Public Function Last() As String
        Return My.Resources.CrystalReportLabels.rptLast
    End Function

    Public Function LastUpdate() As String
        Return My.Resources.CrystalReportLabels.rptLastUpdate
    End Function

    Public Function LastFuelMeter() As String
        Return My.Resources.CrystalReportLabels.rptLastFuelMeter
    End Function

    Public Function LastHourMeter() As String
        Return My.Resources.CrystalReportLabels.rptLastHourMeter
    End Function

    ''' <summary>
    ''' LastMeters is the group caption. LastFuelMeter, LastHourMeter, LastOdometer and
    ''' LastOtherMeter read their own keys for the individual meters.
    ''' </summary>
    Public Function LastMeters() As String
        Return My.Resources.CrystalReportLabels.rptLastMeters
    End Function

    Public Function LastOdometer() As String
        Return My.Resources.CrystalReportLabels.rptLastOdometer
    End Function

    Public Function LastOtherMeter() As String
        Return My.Resources.CrystalReportLabels.rptLastOtherMeter
    End Function

    ''' <summary>
    ''' LastReading and NewReading are paired captions that read different keys, so both need a
    ''' translation.
    ''' </summary>
    Public Function LastReading() As String
        Return My.Resources.CrystalReportLabels.rptLastReading
    End Function

    Public Function LicenseTypeCode() As String
        Return My.Resources.CrystalReportLabels.rptLicenseTypeCode
    End Function

    ''' <summary>
    ''' Location and LocationCode are separate entries, and FromLocationCode and ToLocation read two
    ''' more.
    ''' </summary>
    Public Function Location() As String
        Return My.Resources.CrystalReportLabels.rptLocation
    End Function

    Public Function LocationCode() As String
        Return My.Resources.CrystalReportLabels.rptLocationCode
    End Function

    Public Function MasterCodes() As String
        Return My.Resources.CrystalReportLabels.rptMasterCodes
    End Function

    Public Function Manufacturer() As String
        Return My.Resources.CrystalReportLabels.rptManufacturer
    End Function

    ''' <summary>
    ''' MeterType, Meters, MeterReading and MeterInformation each read their own key.
    ''' </summary>
    Public Function MeterType() As String
        Return My.Resources.CrystalReportLabels.rptMeterType
    End Function

    Public Function Meters() As String
        Return My.Resources.CrystalReportLabels.rptMeters
    End Function

    Public Function Miles() As String
        Return My.Resources.CrystalReportLabels.rptMiles
    End Function

    Public Function Minutes() As String
        Return My.Resources.CrystalReportLabels.rptMinutes
    End Function

    Public Function Model() As String
        Return My.Resources.CrystalReportLabels.rptModel
    End Function

    ''' <summary>
    ''' Model, ModelCode and ModelYear are three keys. ModelYear is not built from the Year caption.
    ''' </summary>
    Public Function ModelCode() As String
        Return My.Resources.CrystalReportLabels.rptModelCode
    End Function

    ''' <summary>
    ''' This entry uses the lbl prefix, unlike most captions here, which read rpt keys. Search for
    ''' both prefixes when adding or translating entries.
    ''' </summary>
    Public Function MonthEnding() As String
        Return My.Resources.CrystalReportLabels.lblMonthEnding
    End Function

    Public Function MeterInformation() As String
        Return My.Resources.CrystalReportLabels.rptMeterInformation
    End Function

    Public Function MeterReading() As String
        Return My.Resources.CrystalReportLabels.rptMeterReading
    End Function

    Public Function MPG() As String
        Return My.Resources.CrystalReportLabels.rptMPG
    End Function

    Public Function ModelYear() As String
        Return My.Resources.CrystalReportLabels.rptModelYear
    End Function

    ''' <summary>
    ''' NewReading is a full caption of its own, not NewLabel joined with another word.
    ''' </summary>
    Public Function NewReading() As String
        Return My.Resources.CrystalReportLabels.rptNewReading
    End Function

    ''' <summary>
    ''' A member named New would be the class constructor in VB, so this caption method needs the
    ''' Label suffix to exist at all. It reads rptNew.
    ''' </summary>
    Public Function NewLabel() As String
        Return My.Resources.CrystalReportLabels.rptNew
    End Function

    ''' <summary>
    ''' NightPhone, HomeNumber, WorkNumber, CellNumber and Phone read five independent keys.
    ''' </summary>
    Public Function NightPhone() As String
        Return My.Resources.CrystalReportLabels.rptNightPhone
    End Function

    Public Function Notes() As String
        Return My.Resources.CrystalReportLabels.rptNotes
    End Function

    Public Function NumberOfUnits() As String
        Return My.Resources.CrystalReportLabels.rptNumberOfUnits
    End Function

    Public Function NormalUse() As String
        Return My.Resources.CrystalReportLabels.rptNormalUse
    End Function

    ''' <summary>
    ''' Reads lblNO, which is a separate entry from rptActiveOnlyNo. Translating one leaves the
    ''' other unchanged.
    ''' </summary>
    Public Function NO_Label() As String
        Return My.Resources.CrystalReportLabels.lblNO
    End Function

    ''' <summary>
    ''' Odometer, LastOdometer and OriginalOdometer are separate entries, so each heading can be
    ''' worded on its own.
    ''' </summary>
    Public Function Odometer() As String
        Return My.Resources.CrystalReportLabels.rptOdometer
    End Function

    Public Function Oil() As String
        Return My.Resources.CrystalReportLabels.rptOil
    End Function

    Public Function OtherItems() As String
        Return My.Resources.CrystalReportLabels.rptOtherItems
    End Function

    Public Function OtherFluid() As String
        Return My.Resources.CrystalReportLabels.rptOtherFluid
    End Function

    Public Function OnOffRoadUse() As String
        Return My.Resources.CrystalReportLabels.rptOnOffRoadUse
    End Function

    Public Function OriginalOdometer() As String
        Return My.Resources.CrystalReportLabels.rptOriginalOdometer
    End Function

    Public Function OtherInformation() As String
        Return My.Resources.CrystalReportLabels.rptOtherInformation
    End Function

    ''' <summary>
    ''' OldLabel and NewLabel read rptOld and rptNew. The suffix keeps this pair named alike even
    ''' though only New is a reserved word.
    ''' </summary>
    Public Function OldLabel() As String
        Return My.Resources.CrystalReportLabels.rptOld
    End Function

    ''' <summary>
    ''' rptOther is the bare word. OtherCost, OtherFluid, OtherItems, OtherInformation and
    ''' OtherMeter each have their own key.
    ''' </summary>
    Public Function Other() As String
        Return My.Resources.CrystalReportLabels.rptOther
    End Function

    Public Function OtherCost() As String
        Return My.Resources.CrystalReportLabels.rptOtherCost
    End Function

    Public Function OtherMeter() As String
        Return My.Resources.CrystalReportLabels.rptOtherMeter
    End Function

    Public Function Phone() As String
        Return My.Resources.CrystalReportLabels.rptPhone
    End Function

    Public Function Percentage() As String
        Return My.Resources.CrystalReportLabels.rptPercentage
    End Function

    Public Function Permission() As String
        Return My.Resources.CrystalReportLabels.rptPermission
    End Function

    ''' <summary>
    ''' PrimaryMeter and OtherMeter read different keys, as do PrimaryVendor and VendorCode.
    ''' </summary>
    Public Function PrimaryMeter() As String
        Return My.Resources.CrystalReportLabels.rptPrimaryMeter
    End Function

    ''' <summary>
    ''' PumpTranNo, TranNo and Tran read three separate keys. A change to the short Tran caption
    ''' does not carry over to the others.
    ''' </summary>
    Public Function PumpTranNo() As String
        Return My.Resources.CrystalReportLabels.rptPumpTranNo
    End Function

    Public Function PrimaryVendor() As String
        Return My.Resources.CrystalReportLabels.rptPrimaryVendor
    End Function

    ''' <summary>
    ''' Reads the lbl-prefixed key lblQuarterEnding, which is translated alongside MonthEnding and
    ''' WeekBeginning.
    ''' </summary>
    Public Function QuarterEnding() As String
        Return My.Resources.CrystalReportLabels.lblQuarterEnding
    End Function

    Public Function QualityControl() As String
        Return My.Resources.CrystalReportLabels.rptQualityControl
    End Function

    ''' <summary>
    ''' Reads rptQty, which is separate from rptQuantity. A change to one caption does not carry
    ''' over to the other.
    ''' </summary>
    Public Function Qty() As String
        Return My.Resources.CrystalReportLabels.rptQty
    End Function

    Public Function Quantity() As String
        ' This is the long form. Qty reads the short entry.
        Return My.Resources.CrystalReportLabels.rptQuantity
    End Function

    ''' <summary>
    ''' ReadingChange and ReadingDate each read their own key, separate from Change and DateLabel.
    ''' </summary>
    Public Function ReadingChange() As String
        Return My.Resources.CrystalReportLabels.rptReadingChange
    End Function

    Public Function ReadingDate() As String
        Return My.Resources.CrystalReportLabels.rptReadingDate
    End Function

    Public Function SerialNumber() As String
        Return My.Resources.CrystalReportLabels.rptSerialNumber
    End Function

    Public Function SecurityID() As String
        Return My.Resources.CrystalReportLabels.rptSecurityID
    End Function

    Public Function StandardTime() As String
        Return My.Resources.CrystalReportLabels.rptStandardTime
    End Function

    Public Function SocSecNumber() As String
        Return My.Resources.CrystalReportLabels.rptSocSecNumber
    End Function

    Public Function Source() As String
        Return My.Resources.CrystalReportLabels.rptSource
    End Function

    ''' <summary>
    ''' Status, StatusCode and UnitStatus are three independent entries.
    ''' </summary>
    Public Function Status() As String
        Return My.Resources.CrystalReportLabels.rptStatus
    End Function

    Public Function StatusCode() As String
        Return My.Resources.CrystalReportLabels.rptStatusCode
    End Function

    ''' <summary>
    ''' StartDate has no shared key with EndDate or DateRange.
    ''' </summary>
    Public Function StartDate() As String
        Return My.Resources.CrystalReportLabels.rptStartDate
    End Function

    Public Function State() As String
        Return My.Resources.CrystalReportLabels.rptState
    End Function

    Public Function SelectedCode() As String
        Return My.Resources.CrystalReportLabels.rptSelectedCode
    End Function

    Public Function Tagged() As String
        Return My.Resources.CrystalReportLabels.rptTagged
    End Function

    Public Function TaxCode() As String
        Return My.Resources.CrystalReportLabels.rptTaxCode
    End Function

    Public Function TankCode() As String
        Return My.Resources.CrystalReportLabels.rptTankCode
    End Function

    Public Function Title() As String
        Return My.Resources.CrystalReportLabels.rptTitle
    End Function

    ''' <summary>
    ''' Reads rptTo, a different entry from rptToLocation, so the bare word and the location caption
    ''' are translated separately.
    ''' </summary>
    Public Function ToLabel() As String
        ' To is a reserved keyword in VB, so a method named To would need brackets. The suffix
        ' keeps the name plain.
        Return My.Resources.CrystalReportLabels.rptTo
    End Function

    ''' <summary>
    ''' TranDate, TicketDate and ReadingDate are separate keys. None of them reuses the shared
    ''' rptDate entry.
    ''' </summary>
    Public Function TranDate() As String
        Return My.Resources.CrystalReportLabels.rptTranDate
    End Function

    Public Function TicketDate() As String
        Return My.Resources.CrystalReportLabels.rptTicketDate
    End Function

    Public Function TicketID() As String
        Return My.Resources.CrystalReportLabels.rptTicketID
    End Function

    Public Function ToLocation() As String
        Return My.Resources.CrystalReportLabels.rptToLocation
    End Function

    Public Function TypeFluidCode() As String
        Return My.Resources.CrystalReportLabels.rptTypeFluidCode
    End Function

    ''' <summary>
    ''' TypeTransaction, TypeCost, TypeUse and TypeFluidCode each read one key. No caption here is
    ''' built from a common prefix.
    ''' </summary>
    Public Function TypeTransaction() As String
        Return My.Resources.CrystalReportLabels.rptTypeTransaction
    End Function

    Public Function TypeCost() As String
        Return My.Resources.CrystalReportLabels.rptTypeCost
    End Function

    Public Function TypeUse() As String
        Return My.Resources.CrystalReportLabels.rptTypeUse
    End Function

    Public Function TranNo() As String
        Return My.Resources.CrystalReportLabels.rptTranNo
    End Function

    Public Function Tran() As String
        Return My.Resources.CrystalReportLabels.rptTran
    End Function

    ''' <summary>
    ''' TotalCost, ItemTotal, UnitTotal and Totals read four separate entries.
    ''' </summary>
    Public Function TotalCost() As String
        Return My.Resources.CrystalReportLabels.rptTotalCost
    End Function

    Public Function UnitTotal() As String
        Return My.Resources.CrystalReportLabels.rptUnitTotal
    End Function

    Public Function UnitID() As String
        Return My.Resources.CrystalReportLabels.rptUnitID
    End Function

    Public Function UserName() As String
        Return My.Resources.CrystalReportLabels.rptUserName
    End Function

    Public Function UnitOfMeasure() As String
        Return My.Resources.CrystalReportLabels.rptUnitOfMeasure
    End Function

    Public Function UnitInformation() As String
        Return My.Resources.CrystalReportLabels.rptUnitInformation
    End Function

    Public Function UnitStatus() As String
        Return My.Resources.CrystalReportLabels.rptUnitStatus
    End Function

    ''' <summary>
    ''' VINNumber reads rptVINNumber as it stands. No separate short form is read anywhere in this
    ''' class.
    ''' </summary>
    Public Function VINNumber() As String
        Return My.Resources.CrystalReportLabels.rptVINNumber
    End Function

    ''' <summary>
    ''' VendorCode, VendorNumber and VendorPO are independent entries.
    ''' </summary>
    Public Function VendorCode() As String
        Return My.Resources.CrystalReportLabels.rptVendorCode
    End Function

    Public Function VendorNumber() As String
        Return My.Resources.CrystalReportLabels.rptVendorNumber
    End Function

    Public Function VendorPO() As String
        Return My.Resources.CrystalReportLabels.rptVendorPO
    End Function

    Public Function Totals() As String
        Return My.Resources.CrystalReportLabels.rptTotals
    End Function

    ''' <summary>
    ''' Year shares its name with the Microsoft.VisualBasic Year function. Inside this class an
    ''' unqualified Year means this caption method.
    ''' </summary>
    Public Function Year() As String
        Return My.Resources.CrystalReportLabels.rptYear
    End Function

    ''' <summary>
    ''' Reads lblYes, which is separate from rptActiveOnlyYes. Both entries must be translated for a
    ''' report to show a consistent word.
    ''' </summary>
    Public Function YES_Label() As String
        Return My.Resources.CrystalReportLabels.lblYes
    End Function

    ''' <summary>
    ''' Also reads an lbl key, so it is not found when filtering the resource table for rpt entries.
    ''' </summary>
    Public Function WeekBeginning() As String
        Return My.Resources.CrystalReportLabels.lblWeekBeginning
    End Function

    Public Function WorkNumber() As String
        Return My.Resources.CrystalReportLabels.rptWorkNumber
    End Function

    ''' <summary>
    ''' Reads rptActive, which is distinct from rptActiveEmployee, rptActiveUnit and rptActiveOnly.
    ''' Each of these captions carries its own translation.
    ''' </summary>
    Public Function Active() As String
        Return My.Resources.CrystalReportLabels.rptActive
    End Function

    ''' <summary>
    ''' Reads rptFrom, which is not the same entry as rptFromLocation used by FromLocationCode.
    ''' </summary>
    Public Function From() As String
        ' From is a query keyword only inside LINQ expressions, so it can be used as a method name
        ' here without brackets.
        Return My.Resources.CrystalReportLabels.rptFrom
    End Function

    ''' <summary>
    ''' Page returns only the word. Any page number shown next to it is supplied by the report.
    ''' </summary>
    Public Function Page() As String
        Return My.Resources.CrystalReportLabels.rptPage
    End Function

    ''' <summary>
    ''' Time is not reserved in VB, but this method keeps the Label suffix like DateLabel. It reads
    ''' rptTime.
    ''' </summary>
    Public Function TimeLabel() As String
        Return My.Resources.CrystalReportLabels.rptTime
    End Function

    Public Function DateRange() As String
        Return My.Resources.CrystalReportLabels.rptDateRange
    End Function

    ''' <summary>
    ''' Filter also names a Microsoft.VisualBasic string function. Inside this class an unqualified
    ''' Filter resolves to this caption method.
    ''' </summary>
    Public Function Filter() As String
        Return My.Resources.CrystalReportLabels.rptFilter
    End Function

    ''' <summary>
    ''' Reads the same rptDate entry as DateLabel, so the report-date caption and the plain date
    ''' caption cannot be translated differently. Point this at its own resource key if they ever
    ''' need to differ.
    ''' </summary>
    Public Function ReportDate() As String
        Return My.Resources.CrystalReportLabels.rptDate
    End Function

End Class
