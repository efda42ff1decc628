''' <summary>
''' Returns localized report titles from the ReportNames resource table, each parameterless function
''' reading one string through the generated My.Resources.ReportNames accessor. The class holds no
''' state and formats nothing, and every call repeats the lookup for the accessor's Culture or the
''' current UI culture. LocationCodeList, ModelCodeList, TaxCodeList, UnitStatusCodeList and
''' VendorCodeList also exist in ReportFormNames, where they return form titles from that table;
''' here they return report titles from this one. Because the accessors are generated from the keys,
''' a removed or renamed key breaks the build on its line.
''' </summary>
Public Class ReportNames

    Public Function CurrentHourMeterList() As String
        ' The current-list, by-date and report functions for hour, odometer and other meters each
        ' read their own entry, so changing the title for one meter kind does not affect the
        ' others.
        Return My.Resources.ReportNames.rptCurrentHourMeterList
    End Function

    Public Function CurrentOdometerList() As String
        Return My.Resources.ReportNames.rptCurrentOdometerList
    End Function

    Public Function CurrentOtherMeterList() As String
        Return My.Resources.ReportNames.rptCurrentOtherMeterList
    End Function

    Public Function DetailEmployeeList() As String
        Return My.Resources.ReportNames.rptDetailEmployeeList
    End Function

    Public Function EmployeeLicenseList() As String
        Return My.Resources.ReportNames.rptEmployeeLicenseList
    End Function

    Public Function EmployeeExpirationList() As String
        Return My.Resources.ReportNames.rptEmployeeExpirationList
    End Function

    Public Function ExemptEmployeeLicenseReport() As String
        ' The key rptExemptEmployeeReport has no "License" in it, unlike the function name.
        Return My.Resources.ReportNames.rptExemptEmployeeReport
    End Function

    Public Function FluidConsumptionList() As String
        Return My.Resources.ReportNames.rptFluidConsumptionList
    End Function

    Public Function FluidTicketEntryList() As String
        Return My.Resources.ReportNames.rptFluidTicketEntryList
    End Function

    Public Function FuelExceptionList() As String
        Return My.Resources.ReportNames.rptFuelExceptionList
    End Function

    Public Function FuelTaxReport() As String
        Return My.Resources.ReportNames.rptFuelTaxReport
    End Function

    Public Function FluidTicketTransactionList() As String
        Return My.Resources.ReportNames.rptFluidTicketTransactionList
    End Function

    Public Function FuelVendorReport() As String
        Return My.Resources.ReportNames.rptFuelVendorReport
    End Function

    Public Function HourMeterReport() As String
        Return My.Resources.ReportNames.rptHourMeterReport
    End Function

    Public Function HourMeterListByDate() As String
        Return My.Resources.ReportNames.rptHourMeterListByDate
    End Function

    Public Function LicenseExpirationList() As String
        Return My.Resources.ReportNames.rptLicenseExpirationList
    End Function

    Public Function LicenseList() As String
        Return My.Resources.ReportNames.rptLicenseList
    End Function

    Public Function LocationCodeList() As String
        ' The key is rptLocationList, which is shorter than the function name. The matching entry
        ' in ReportFormNames is frmLocationCodeList.
        Return My.Resources.ReportNames.rptLocationList
    End Function

    Public Function MissingEmployeeLicenseReport() As String
        ' The key rptMissingEmployeeLicense leaves off the "Report" that ends the function name.
        Return My.Resources.ReportNames.rptMissingEmployeeLicense
    End Function

    Public Function ModelCodeList() As String
        Return My.Resources.ReportNames.rptModelCodeList
    End Function

    Public Function OdometerListByDate() As String
        Return My.Resources.ReportNames.rptOdometerListByDate
    End Function

    Public Function OdometerMeterReport() As String
        ' The key is rptOdometerReport and does not contain the word "Meter" found in the function
        ' name.
        Return My.Resources.ReportNames.rptOdometerReport
    End Function

    Public Function OtherMeterReport() As String
        Return My.Resources.ReportNames.rptOtherMeterReport
    End Function

    Public Function OtherMeterListByDate() As String
        Return My.Resources.ReportNames.rptOtherMeterListByDate
    End Function

    Public Function PostedFluidTicketList() As String
        Return My.Resources.ReportNames.rptPostedFluidTicketList
    End Function

    Public Function PumpList() As String
        Return My.Resources.ReportNames.rptPumpList
    End Function

    Public Function ReplacedMeterList() As String
        Return My.Resources.ReportNames.rptReplacedMeterList
    End Function

    Public Function SecurityList() As String
        Return My.Resources.ReportNames.rptSecurityList
    End Function

    Public Function SummaryEmployeeList() As String
        Return My.Resources.ReportNames.rptSummaryEmployeeList
    End Function

    Public Function SystemControlList() As String
        Return My.Resources.ReportNames.rptSystemControlList
    End Function

    Public Function TankExceptionList() As String
        Return My.Resources.ReportNames.rptTankExceptionList
    End Function

    Public Function TankList() As String
        Return My.Resources.ReportNames.rptTankList
    End Function

    Public Function TankUseList() As String
        Return My.Resources.ReportNames.rptTankUseList
    End Function

    Public Function TaxCodeList() As String
        Return My.Resources.ReportNames.rptTaxCodeList
    End Function

    Public Function TicketMeterList() As String
        Return My.Resources.ReportNames.rptTicketMeterList
    End Function

    Public Function TypeFluidCodeList() As String
        Return My.Resources.ReportNames.rptTypeFluidCodeList
    End Function

    Public Function DetailUnitList() As String
        ' DetailUnitList and UnitList read separate entries, just as DetailEmployeeList and
        ' SummaryEmployeeList do above.
        Return My.Resources.ReportNames.rptDetailUnitList
    End Function

    Public Function UnitList() As String
        Return My.Resources.ReportNames.rptUnitList
    End Function

    Public Function CostPerHour() As String
        ' CostPerHour, CostPerMile and CostPerOther are three separate entries, so each title is
        ' edited on its own.
        Return My.Resources.ReportNames.rptCostPerHour
    End Function

    Public Function CostPerMile() As String
        Return My.Resources.ReportNames.rptCostPerMile
    End Function

    Public Function CostPerOther() As String
        Return My.Resources.ReportNames.rptCostPerOther
    End Function

    Public Function Tutorial_Text() As String
        ' This function reads Tutorial_Reports, the one key in this class without the rpt prefix,
        ' so searches that filter on that prefix will skip it.
        Return My.Resources.ReportNames.Tutorial_Reports
    End Function

    Public Function UnitInformationSheet() As String
        Return My.Resources.ReportNames.rptUnitInformationSheet
    End Function

    Public Function UnitMeterReportByDate() As String
        Return My.Resources.ReportNames.rptUnitMeterReportByDate
    End Function

    Public Function UnitStatusCodeList() As String
        Return My.Resources.ReportNames.rptUnitStatusCodeList
    End Function

    Public Function VendorCodeList() As String
        Return My.Resources.ReportNames.rptVendorCodeList
    End Function

End Class
