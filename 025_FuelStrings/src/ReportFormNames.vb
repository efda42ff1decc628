''' <summary>
''' Returns localized form titles for report selection screens from the ReportFormNames resource
''' table, each parameterless function reading one string through the generated
''' My.Resources.ReportFormNames accessor. It keeps no state and repeats the resource lookup on
''' every call, so the result follows the accessor's Culture or the current UI culture. Several
''' functions share names with functions in ReportNames, but they read a different resource table,
''' so the class used determines which text comes back.
''' </summary>
Public Class ReportFormNames

    Public Function DepartmentCodeList() As String
        Return My.Resources.ReportFormNames.frmDepartmentCodeList
    End Function

    Public Function EmployeeLicenseCertificationList() As String
        Return My.Resources.ReportFormNames.frmEmployeeLicenseCertificationList
    End Function

    Public Function EmployeeCodeLists() As String
        ' The function name is plural, but the key frmEmployeeCodeList is singular.
        Return My.Resources.ReportFormNames.frmEmployeeCodeList
    End Function

    Public Function FluidConsumptionReports() As String
        Return My.Resources.ReportFormNames.frmFluidConsumptionReports
    End Function

    Public Function FuelExceptionReports() As String
        Return My.Resources.ReportFormNames.frmFuelExceptionReports
    End Function

    Public Function FuelTaxReports() As String
        Return My.Resources.ReportFormNames.frmFuelTaxReports
    End Function

    Public Function FluidTicketLists() As String
        Return My.Resources.ReportFormNames.frmFluidTicketLists
    End Function

    Public Function FuelVendorReports() As String
        ' The function name is plural, while the key frmFuelVendorReport is singular.
        Return My.Resources.ReportFormNames.frmFuelVendorReport
    End Function

    Public Function LocationCodeList() As String
        Return My.Resources.ReportFormNames.frmLocationCodeList
    End Function

    Public Function LicenseTypeCodeList() As String
        Return My.Resources.ReportFormNames.frmLicenseTypeCodeList
    End Function

    Public Function ManufacturerCodeList() As String
        Return My.Resources.ReportFormNames.frmManufacturerCodeList
    End Function

    Public Function MeterAnalysisReports() As String
        Return My.Resources.ReportFormNames.frmMeterAnalysisReports
    End Function

    Public Function ModelCodeList() As String
        Return My.Resources.ReportFormNames.frmModelCodeList
    End Function

    Public Function Reports() As String
        ' This entry uses the mnu prefix rather than frm, although it is stored in the same table
        ' as the form titles.
        Return My.Resources.ReportFormNames.mnuReports
    End Function

    Public Function TankCodeList() As String
        ' The function name is singular, but the key frmTankCodeLists is plural.
        Return My.Resources.ReportFormNames.frmTankCodeLists
    End Function

    Public Function TaxCodeList() As String
        Return My.Resources.ReportFormNames.frmTaxCodeList
    End Function

    Public Function TypeFluidList() As String
        ' The key frmTypeFluidCodeList contains "Code", which the function name leaves out.
        Return My.Resources.ReportFormNames.frmTypeFluidCodeList
    End Function

    Public Function UnitLicenseList() As String
        Return My.Resources.ReportFormNames.frmUnitLicenseList
    End Function

    Public Function UnitMasterLists() As String
        Return My.Resources.ReportFormNames.frmUnitMasterLists
    End Function

    Public Function UnitMeterReports() As String
        Return My.Resources.ReportFormNames.frmUnitMeterReports
    End Function

    Public Function UnitStatusCodeList() As String
        Return My.Resources.ReportFormNames.frmUnitStatusCodeList
    End Function

    Public Function VendorCodeList() As String
        Return My.Resources.ReportFormNames.frmVendorCodeList
    End Function


End Class
