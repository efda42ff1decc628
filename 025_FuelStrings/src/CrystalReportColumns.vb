''' <summary>
''' Supplies the report column header text from the ColumnHeaders resource set. Like ButtonLabels,
''' it holds no state and resolves each string against the culture in effect at call time. Member
''' names usually match the col entry they read, but not always. Several members read the same
''' entry, so editing one header can change more than one report column.
''' </summary>
Public Class CrystalReportColumns

    ''' <summary>
    ''' Declared without Shared, like every member here, so callers need a CrystalReportColumns
    ''' instance. No member reads instance data, so any instance returns the same text for the same
    ''' culture.
    ''' </summary>
    Public Function Active() As String
        ' Assigning to the function name sets the return value. With no Return statement, the
        ' function runs to End Function and hands back colActive. Writing Return colActive would
        ' behave the same. Every member in this class follows this one-assignment pattern and
        ' reads exactly one entry.
        Active = My.Resources.ColumnHeaders.colActive

    End Function

    Public Function ActualQty() As String
        ' ActualQty and Actual read separate entries, so the bare Actual header can be reworded
        ' without changing the quantity column.
        ActualQty = My.Resources.ColumnHeaders.colActualQty

    End Function

    Public Function Actual() As String
        Actual = My.Resources.ColumnHeaders.colActual

    End Function

    Public Function ActualMiles() As String
        ' colActualMiles is distinct from colMiles and colMile, so each of the three headers is
        ' edited in its own entry.
        ActualMiles = My.Resources.ColumnHeaders.colActualMiles

    End Function

    Public Function Amount() As String
        Amount = My.Resources.ColumnHeaders.colAmount

    End Function

    Public Function Anticipated() As String
        Anticipated = My.Resources.ColumnHeaders.colAnticipated

    End Function

    Public Function Average() As String
        Average = My.Resources.ColumnHeaders.colAverage

    End Function

    Public Function AverageCost() As String
        ' Average and AverageCost read different entries, so the cost column does not follow
        ' wording changes made to the plain average header.
        AverageCost = My.Resources.ColumnHeaders.colAverageCost

    End Function

    Public Function BeginDate() As String
        ' colBeginDate is not shared with colStartDate or colStartDateTime, so these date headers
        ' can carry different wording.
        BeginDate = My.Resources.ColumnHeaders.colBeginDate

    End Function

    ''' <summary>
    ''' Reads colCellPhone. There is no colCellNumber entry behind this member, so look for
    ''' colCellPhone when changing the text.
    ''' </summary>
    Public Function CellNumber() As String
        ' Phone reads colPhone, a different entry, so the cell and main phone headers can show
        ' different text.
        CellNumber = My.Resources.ColumnHeaders.colCellPhone

    End Function

    Public Function Change() As String
        Change = My.Resources.ColumnHeaders.colChange

    End Function

    Public Function CompanyName() As String
        CompanyName = My.Resources.ColumnHeaders.colCompanyName

    End Function

    Public Function Completed() As String
        Completed = My.Resources.ColumnHeaders.colCompleted

    End Function

    Public Function Consumption() As String
        Consumption = My.Resources.ColumnHeaders.colConsumption

    End Function

    Public Function Count() As String
        ' Count is an ordinary member that returns header text. The class declares no Implements
        ' clause, so it has nothing to do with counting items.
        Count = My.Resources.ColumnHeaders.colCount

    End Function

    Public Function CostPerUnit() As String
        CostPerUnit = My.Resources.ColumnHeaders.colCostPerUnit

    End Function

    Public Function CostPerGallon() As String
        CostPerGallon = My.Resources.ColumnHeaders.colCostPerGallon

    End Function

    Public Function CostPer() As String
        ' colCostPer is separate from colCostPerUnit, colCostPerGallon, colCostPerHour and
        ' colCostPerMile. Rewording one of the longer forms leaves this short form unchanged.
        CostPer = My.Resources.ColumnHeaders.colCostPer

    End Function

    Public Function CostPerHour() As String
        CostPerHour = My.Resources.ColumnHeaders.colCostPerHour

    End Function

    Public Function CostPerMile() As String
        ' CostPerMile reads colCostPerMile while PerMile reads colPerMile. A change to the mile
        ' wording has to be made in both entries to appear in both headers.
        CostPerMile = My.Resources.ColumnHeaders.colCostPerMile

    End Function

    Public Function Comments() As String
        Comments = My.Resources.ColumnHeaders.colComments

    End Function

    Public Function Contact() As String
        Contact = My.Resources.ColumnHeaders.colContact

    End Function

    Public Function Cost() As String
        ' Cost and TotalCost read separate entries, so a total column keeps its own header
        ' wording.
        Cost = My.Resources.ColumnHeaders.colCost

    End Function

    Public Function CurrentMeter() As String
        ' CurrentMeter, LastMeter and NewReading each read their own entry, so no two of these
        ' meter headers are tied together.
        CurrentMeter = My.Resources.ColumnHeaders.colCurrentMeter

    End Function

    ''' <summary>
    ''' Named DateColumn rather than Date because Date is a Visual Basic keyword. A member with that
    ''' name would need brackets at every use.
    ''' </summary>
    Public Function DateColumn() As String
        ' Removing or renaming colDate in the resource file drops its generated property, so both
        ' this member and ReadingDate stop compiling.
        DateColumn = My.Resources.ColumnHeaders.colDate

    End Function

    Public Function DateRange() As String
        DateRange = My.Resources.ColumnHeaders.colDateRange

    End Function

    Public Function Days() As String
        Days = My.Resources.ColumnHeaders.colDays

    End Function

    Public Function Department() As String
        Department = My.Resources.ColumnHeaders.colDepartment

    End Function

    Public Function DepartmentLocation() As String
        ' colDepartmentLocation is its own entry. It is not built from colDepartment and
        ' colLocation, so editing either of those leaves this header as it was.
        DepartmentLocation = My.Resources.ColumnHeaders.colDepartmentLocation

    End Function

    Public Function DepartmentEmployee() As String
        ' DepartmentEmployee reads colDepartmentEmployee, separate from both colDepartment and
        ' colEmployee.
        DepartmentEmployee = My.Resources.ColumnHeaders.colDepartmentEmployee

    End Function

    Public Function Employee() As String
        ' colEmployee is also read by EmployeeCode. Renaming it in the resource file breaks both
        ' members at compile time.
        Employee = My.Resources.ColumnHeaders.colEmployee

    End Function

    Public Function EmployeeVIN() As String
        ' EmployeeVIN, ModelVin and VINNumber read three different entries, so each VIN header is
        ' changed separately.
        EmployeeVIN = My.Resources.ColumnHeaders.colEmployeeVIN

    End Function

    Public Function EmployeeLocation() As String
        ' EmployeeLocation reads its own entry rather than colLocation or colDepartmentLocation.
        EmployeeLocation = My.Resources.ColumnHeaders.colEmployeeLocation

    End Function

    ''' <summary>
    ''' Reads colEmployee, the same entry as Employee. Both headers always show identical text, and
    ''' a separate entry is needed if they must differ.
    ''' </summary>
    Public Function EmployeeCode() As String
        ' EmployeeName and EmployeeNumber read their own entries, so only the code column is tied
        ' to the plain Employee header.
        EmployeeCode = My.Resources.ColumnHeaders.colEmployee

    End Function

    Public Function EmployeeName() As String
        EmployeeName = My.Resources.ColumnHeaders.colEmployeeName

    End Function

    Public Function EmployeeNumber() As String
        EmployeeNumber = My.Resources.ColumnHeaders.colEmployeeNumber

    End Function

    Public Function Exempt() As String
        Exempt = My.Resources.ColumnHeaders.colExempt

    End Function

    Public Function Expires() As String
        Expires = My.Resources.ColumnHeaders.colExpires

    End Function

    Public Function Expiration() As String
        ' Expires and Expiration read separate entries, so the two headers can be worded
        ' differently.
        Expiration = My.Resources.ColumnHeaders.colExpiration

    End Function

    Public Function EndDate() As String
        EndDate = My.Resources.ColumnHeaders.colEndDate

    End Function

    Public Function EndMile() As String
        ' EndDate, EndMile and EndHour each read their own entry.
        EndMile = My.Resources.ColumnHeaders.colEndMile

    End Function

    Public Function EndHour() As String
        EndHour = My.Resources.ColumnHeaders.colEndHour

    End Function

    Public Function EnteredDate() As String
        EnteredDate = My.Resources.ColumnHeaders.colEnteredDate

    End Function

    Public Function Fax() As String
        Fax = My.Resources.ColumnHeaders.colFax

    End Function

    Public Function Freight() As String
        Freight = My.Resources.ColumnHeaders.colFreight

    End Function

    Public Function FluidCategory() As String
        FluidCategory = My.Resources.ColumnHeaders.colFluidCategory

    End Function

    Public Function FuelTax() As String
        FuelTax = My.Resources.ColumnHeaders.colFuelTax

    End Function

    Public Function Fuel() As String
        Fuel = My.Resources.ColumnHeaders.colFuel

    End Function

    Public Function FuelPerMeter() As String
        ' FuelPerMeter and GallonsMeter read different entries, so a change to one ratio header
        ' does not carry over to the other.
        FuelPerMeter = My.Resources.ColumnHeaders.colFuelPerMeter

    End Function

    Public Function FuelTankSize() As String
        FuelTankSize = My.Resources.ColumnHeaders.colFuelTankSize

    End Function

    Public Function Granted() As String
        Granted = My.Resources.ColumnHeaders.colGranted

    End Function

    Public Function GPH() As String
        ' GPH reads colGPH, which is separate from colMPG_GPH. The combined header does not pick
        ' up edits made here.
        GPH = My.Resources.ColumnHeaders.colGPH

    End Function

    Public Function Gallon() As String
        Gallon = My.Resources.ColumnHeaders.colGallon

    End Function

    Public Function Gallons() As String
        ' Gallon and Gallons read separate entries, unlike Hour and Hours, which share colHours.
        Gallons = My.Resources.ColumnHeaders.colGallons

    End Function

    Public Function GallonsMeter() As String
        GallonsMeter = My.Resources.ColumnHeaders.colGallonsMeter

    End Function

    Public Function Hand() As String
        Hand = My.Resources.ColumnHeaders.colHand

    End Function

    ''' <summary>
    ''' Reads colHours, the same entry that Hours uses. Changing that entry changes both headers.
    ''' Singular wording here would need its own entry.
    ''' </summary>
    Public Function Hour() As String
        Hour = My.Resources.ColumnHeaders.colHours

    End Function

    Public Function HourMeter() As String
        ' HourMeter and LastHourMeter read separate entries.
        HourMeter = My.Resources.ColumnHeaders.colHourMeter

    End Function

    Public Function Hours() As String
        ' Whatever text a culture's resources place in colHours appears both here and in Hour. One
        ' key serves both, so no culture can give them different wording.
        Hours = My.Resources.ColumnHeaders.colHours

    End Function

    Public Function Inside() As String
        Inside = My.Resources.ColumnHeaders.colInside

    End Function

    Public Function Issued() As String
        Issued = My.Resources.ColumnHeaders.colIssued

    End Function

    ''' <summary>
    ''' Visual Basic matches the property name colHoseNO regardless of letter case. The resource
    ''' lookup itself uses the entry name that the generated property was built from.
    ''' </summary>
    Public Function HoseNo() As String
        HoseNo = My.Resources.ColumnHeaders.colHoseNO

    End Function

    Public Function Last() As String
        ' Last, LastDate, LastReading and LastMeter each read their own entry. Check which member
        ' a report column calls before editing one of them.
        Last = My.Resources.ColumnHeaders.colLast

    End Function

    Public Function LastDate() As String
        LastDate = My.Resources.ColumnHeaders.colLastDate

    End Function

    Public Function LastFuelMeter() As String
        ' LastFuelMeter, LastHourMeter, LastOdometer and LastOtherMeter are four distinct entries,
        ' one for each meter kind.
        LastFuelMeter = My.Resources.ColumnHeaders.colLastFuelMeter

    End Function

    Public Function LastHourMeter() As String
        LastHourMeter = My.Resources.ColumnHeaders.colLastHourMeter

    End Function

    Public Function LastOdometer() As String
        LastOdometer = My.Resources.ColumnHeaders.colLastOdometer

    End Function

    Public Function LastOtherMeter() As String
        LastOtherMeter = My.Resources.ColumnHeaders.colLastOtherMeter

    End Function

    Public Function LastReading() As String
        LastReading = My.Resources.ColumnHeaders.colLastReading

    End Function

    Public Function LastMeter() As String
        LastMeter = My.Resources.ColumnHeaders.colLastMeter

    End Function

    ''' <summary>
    ''' Reads colLicense, not a colLicenseCode entry. LicenseTypeCode and LicenseNumber each read
    ''' their own entries.
    ''' </summary>
    Public Function LicenseCode() As String
        LicenseCode = My.Resources.ColumnHeaders.colLicense

    End Function

    Public Function LicenseTypeCode() As String
        LicenseTypeCode = My.Resources.ColumnHeaders.colLicenseTypeCode

    End Function

    Public Function LicenseNumber() As String
        LicenseNumber = My.Resources.ColumnHeaders.colLicenseNumber

    End Function

    Public Function LocationCode() As String
        LocationCode = My.Resources.ColumnHeaders.colLocationCode

    End Function

    Public Function Location() As String
        ' Location and LocationCode read separate entries, so the code column keeps its own
        ' header.
        Location = My.Resources.ColumnHeaders.colLocation

    End Function

    Public Function MaxReading() As String
        MaxReading = My.Resources.ColumnHeaders.colMaxReading

    End Function

    Public Function MeterNumber() As String
        MeterNumber = My.Resources.ColumnHeaders.colMeterNumber

    End Function

    Public Function MinReading() As String
        ' MinReading and MaxReading read separate entries. Changing the wording of one does not
        ' change the other.
        MinReading = My.Resources.ColumnHeaders.colMinReading

    End Function

    Public Function Manufacturer() As String
        Manufacturer = My.Resources.ColumnHeaders.colManufacturer

    End Function

    Public Function MaxMPG() As String
        MaxMPG = My.Resources.ColumnHeaders.colMaxMPG

    End Function

    Public Function MeterType() As String
        MeterType = My.Resources.ColumnHeaders.colMeterType

    End Function

    Public Function MinMPG() As String
        ' MinMPG and MaxMPG are separate from colMPG, so each of the three MPG headers is edited
        ' on its own.
        MinMPG = My.Resources.ColumnHeaders.colMinMPG

    End Function

    ''' <summary>
    ''' The underscore in MPG_GPH and Model_Year mirrors the entry names colMPG_GPH and
    ''' colModel_Year. Report code that refers to these members by name depends on that exact
    ''' spelling.
    ''' </summary>
    Public Function MPG_GPH() As String
        ' colMPG_GPH is a separate entry from colMPG and colGPH. The combined header is not
        ' assembled from the two single headers, so changing either one leaves it as it was.
        MPG_GPH = My.Resources.ColumnHeaders.colMPG_GPH

    End Function

    Public Function Miles() As String
        Miles = My.Resources.ColumnHeaders.colMiles

    End Function

    Public Function Mile() As String
        ' Mile and Miles read separate entries.
        Mile = My.Resources.ColumnHeaders.colMile

    End Function

    Public Function MilesHours() As String
        ' colMilesHours is its own entry and does not follow changes to colMiles or colHours.
        MilesHours = My.Resources.ColumnHeaders.colMilesHours

    End Function

    Public Function MPG() As String
        MPG = My.Resources.ColumnHeaders.colMPG

    End Function

    Public Function Month() As String
        Month = My.Resources.ColumnHeaders.colMonth

    End Function

    Public Function Model() As String
        Model = My.Resources.ColumnHeaders.colModel

    End Function

    Public Function ModelCode() As String
        ModelCode = My.Resources.ColumnHeaders.colModelCode

    End Function

    Public Function ModelVin() As String
        ModelVin = My.Resources.ColumnHeaders.colModelVin

    End Function

    Public Function Model_Year() As String
        ' In this class colModel_Year is read only here. Year reads colYear, so the model year
        ' header does not follow changes to the plain year header.
        Model_Year = My.Resources.ColumnHeaders.colModel_Year

    End Function

    Public Function Months() As String
        ' Month and Months read separate entries.
        Months = My.Resources.ColumnHeaders.colMonths

    End Function

    Public Function NewReading() As String
        ' NewReading and LastReading read separate entries.
        NewReading = My.Resources.ColumnHeaders.colNewReading

    End Function

    Public Function NextDate() As String
        NextDate = My.Resources.ColumnHeaders.colNextDate

    End Function

    ''' <summary>
    ''' Named NextLabel because Next is a Visual Basic keyword. The entry behind it is colNext.
    ''' </summary>
    Public Function NextLabel() As String
        NextLabel = My.Resources.ColumnHeaders.colNext

    End Function

    Public Function Notes() As String
        Notes = My.Resources.ColumnHeaders.colNotes

    End Function

    Public Function Other() As String
        ' Other, OtherUnits, OtherMeter, PerOther and TotalOther each read a different entry.
        Other = My.Resources.ColumnHeaders.colOther

    End Function

    Public Function OtherUnits() As String
        OtherUnits = My.Resources.ColumnHeaders.colOtherUnits

    End Function

    Public Function Odometer() As String
        Odometer = My.Resources.ColumnHeaders.colOdometer

    End Function

    Public Function OtherMeter() As String
        OtherMeter = My.Resources.ColumnHeaders.colOtherMeter

    End Function

    Public Function Percent() As String
        ' Percent and VariancePercent read separate entries.
        Percent = My.Resources.ColumnHeaders.colPercent

    End Function

    Public Function Phone() As String
        Phone = My.Resources.ColumnHeaders.colPhone

    End Function

    Public Function PerMile() As String
        PerMile = My.Resources.ColumnHeaders.colPerMile

    End Function

    Public Function PerUnit() As String
        ' PerUnit reads colPerUnit, which is separate from colCostPerUnit.
        PerUnit = My.Resources.ColumnHeaders.colPerUnit

    End Function

    Public Function PerOther() As String
        PerOther = My.Resources.ColumnHeaders.colPerOther

    End Function

    Public Function PerHour() As String
        PerHour = My.Resources.ColumnHeaders.colPerHour

    End Function

    Public Function Procedure() As String
        Procedure = My.Resources.ColumnHeaders.colProcedure

    End Function

    Public Function Prior() As String
        Prior = My.Resources.ColumnHeaders.colPrior

    End Function

    Public Function Quarters() As String
        Quarters = My.Resources.ColumnHeaders.colQuarters

    End Function

    Public Function Qty() As String
        Qty = My.Resources.ColumnHeaders.colQty

    End Function

    Public Function QtyOn() As String
        QtyOn = My.Resources.ColumnHeaders.colQtyOn

    End Function

    Public Function QtyOnHand() As String
        ' QtyOnHand reads colQtyOnHand. It is not joined from colQtyOn and colHand, so editing
        ' those two leaves this header unchanged.
        QtyOnHand = My.Resources.ColumnHeaders.colQtyOnHand

    End Function

    Public Function Ratio() As String
        Ratio = My.Resources.ColumnHeaders.colRatio

    End Function

    Public Function Rate() As String
        Rate = My.Resources.ColumnHeaders.colRate

    End Function

    Public Function ReadingChange() As String
        ' ReadingChange and Change read separate entries.
        ReadingChange = My.Resources.ColumnHeaders.colReadingChange

    End Function

    ''' <summary>
    ''' Named ReadOnlyLabel because ReadOnly is a Visual Basic keyword and cannot be used
    ''' unbracketed as a member name.
    ''' </summary>
    Public Function ReadOnlyLabel() As String
        ReadOnlyLabel = My.Resources.ColumnHeaders.colReadOnly

    End Function

    ''' <summary>
    ''' Reads colDate, the same entry as DateColumn. Changing the date header wording affects both
    ''' the reading-date column and every plain date column.
    ''' </summary>
    Public Function ReadingDate() As String
        ' StatDate, LastDate and NextDate each read their own entry, unlike this member.
        ReadingDate = My.Resources.ColumnHeaders.colDate

    End Function

    Public Function Report() As String
        Report = My.Resources.ColumnHeaders.colReport

    End Function

    Public Function Status() As String
        Status = My.Resources.ColumnHeaders.colStatus

    End Function

    Public Function SelectedCode() As String
        SelectedCode = My.Resources.ColumnHeaders.colSelectedCode

    End Function

    Public Function Source() As String
        Source = My.Resources.ColumnHeaders.colSource

    End Function

    Public Function StandardTime() As String
        ' Standard and StandardTime read separate entries.
        StandardTime = My.Resources.ColumnHeaders.colStandardTime

    End Function

    Public Function StartDateTime() As String
        StartDateTime = My.Resources.ColumnHeaders.colStartDateTime

    End Function

    Public Function Standard() As String
        Standard = My.Resources.ColumnHeaders.colStandard

    End Function

    Public Function StatDate() As String
        ' colStatDate and colStartDate are separate entries whose names differ by one letter.
        ' Check which one a column uses before editing.
        StatDate = My.Resources.ColumnHeaders.colStatDate

    End Function

    Public Function SecurityItem() As String
        SecurityItem = My.Resources.ColumnHeaders.colSecurityItem

    End Function

    Public Function SerialNumber() As String
        SerialNumber = My.Resources.ColumnHeaders.colSerialNumber

    End Function

    Public Function StopDate() As String
        ' StopDate reads colStopDate, which is separate from colEndDate.
        StopDate = My.Resources.ColumnHeaders.colStopDate

    End Function

    Public Function StartDate() As String
        StartDate = My.Resources.ColumnHeaders.colStartDate

    End Function

    Public Function Taxable() As String
        Taxable = My.Resources.ColumnHeaders.colTaxable

    End Function

    Public Function TagNumber() As String
        TagNumber = My.Resources.ColumnHeaders.colTagNumber

    End Function

    Public Function TaxCode() As String
        TaxCode = My.Resources.ColumnHeaders.colTaxCode

    End Function

    Public Function TankCode() As String
        TankCode = My.Resources.ColumnHeaders.colTankCode

    End Function

    Public Function TaxLicense() As String
        ' TaxLicense reads colTaxLicense, so it is not affected by changes to colLicense, which
        ' LicenseCode reads.
        TaxLicense = My.Resources.ColumnHeaders.colTaxLicense

    End Function

    Public Function TicketID() As String
        TicketID = My.Resources.ColumnHeaders.colTicketID

    End Function

    Public Function ToDate() As String
        ToDate = My.Resources.ColumnHeaders.colToDate

    End Function

    Public Function Total() As String
        Total = My.Resources.ColumnHeaders.colTotal

    End Function

    Public Function TotalLabor() As String
        ' TotalLabor, TotalParts, TotalOther and TotalCost each read their own entry, separate
        ' from the plain Total header.
        TotalLabor = My.Resources.ColumnHeaders.colTotalLabor

    End Function

    Public Function TotalOther() As String
        TotalOther = My.Resources.ColumnHeaders.colTotalOther

    End Function

    Public Function TotalParts() As String
        TotalParts = My.Resources.ColumnHeaders.colTotalParts

    End Function

    Public Function TotalCost() As String
        TotalCost = My.Resources.ColumnHeaders.colTotalCost

    End Function

    Public Function TranTax() As String
        ' TranTax, TaxCode and FuelTax read three different entries.
        TranTax = My.Resources.ColumnHeaders.colTranTax

    End Function

    Public Function TypeFluidCode() As String
        ' TypeFluidCode and FluidCategory read separate entries.
        TypeFluidCode = My.Resources.ColumnHeaders.colTypeFluidCode

    End Function

    Public Function Use() As String
        Use = My.Resources.ColumnHeaders.colUse

    End Function

    Public Function UnitID() As String
        UnitID = My.Resources.ColumnHeaders.colUnitID

    End Function

    Public Function UnitOfMeasure() As String
        UnitOfMeasure = My.Resources.ColumnHeaders.colUnitOfMeasure

    End Function

    Public Function UnitStatusCode() As String
        ' UnitStatusCode reads its own entry, separate from colStatus.
        UnitStatusCode = My.Resources.ColumnHeaders.colUnitStatusCode

    End Function

    ''' <summary>
    ''' Year, Month and Hour also share their names with the Microsoft.VisualBasic date functions.
    ''' Inside this class the members take precedence over those functions.
    ''' </summary>
    Public Function Year() As String
        Year = My.Resources.ColumnHeaders.colYear

    End Function

    Public Function YearToDate() As String
        ' Year, YearToDate and Model_Year read three separate entries. YearToDate also does not
        ' share colToDate with ToDate.
        YearToDate = My.Resources.ColumnHeaders.colYearToDate

    End Function

    Public Function Variance() As String
        Variance = My.Resources.ColumnHeaders.colVariance

    End Function

    Public Function WorkTime() As String
        ' WorkTime and StandardTime read separate entries.
        WorkTime = My.Resources.ColumnHeaders.colWorkTime

    End Function

    Public Function VariancePercent() As String
        ' Variance and VariancePercent read separate entries.
        VariancePercent = My.Resources.ColumnHeaders.colVariancePercent

    End Function

    Public Function VendorCode() As String
        VendorCode = My.Resources.ColumnHeaders.colVendorCode

    End Function

    Public Function VINNumber() As String
        ' Visual Basic ignores the letter case of member names, but ModelVin and VINNumber read
        ' different entries, colModelVin and colVINNumber, so their headers change independently.
        VINNumber = My.Resources.ColumnHeaders.colVINNumber

    End Function

End Class
