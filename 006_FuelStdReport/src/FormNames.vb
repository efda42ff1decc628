''' <summary>
''' Holds the display titles for the fuel, unit, employee and code-list reports as string constants.
''' Callers refer to a title by its constant name instead of repeating the text, so one edit here
''' changes every use.
''' </summary>
Public Class FormNames
    Public Const DepartmentCodeList As String = "Department Code List"
    Public Const EmployeeMasterReports As String = "Employee Reports"
    Public Const EmployeeLicenseReports As String = "Employee License & Certification Lists"
    Public Const FluidTicketLists As String = "Fluid Ticket Reports"
    Public Const FluidConsumptionReports As String = "Fluid Consumption Reports"
    Public Const FuelTaxReports As String = "Fuel Tax Reports"
    ''' <summary>
    ''' The name ends in Class but the text ends in Reports; callers receive the text, so either
    ''' side can be renamed without affecting the other.
    ''' </summary>
    Public Const FuelExceptionClass As String = "Fuel Exception Reports"
    Public Const FuelVendorReports As String = "Fuel Vendor Reports"
    Public Const LicenseTypeCodeList As String = "License Code List"
    Public Const LocationCodeList As String = "Location Code List"
    Public Const ManufacturerCodeList As String = "Manufacturer Code List"
    Public Const ModelCodeList As String = "Model Code List"
    Public Const TankCodeLists As String = "Tank Code List"
    Public Const TaxCodeList As String = "Tax Code List"
    Public Const TypeFluidCodeList As String = "Type Fluid Code List"
    Public Const UnitMasterLists As String = "Unit Master List"
    Public Const UnitStatusCodeList As String = "Unit Status Code List"
    Public Const UnitLicenseList As String = "Unit License & Permit Reports"
    ''' <summary>
    ''' Unlike its name, this title is singular.
    ''' </summary>
    Public Const UnitMeterReports As String = "Unit Meter Report"
    Public Const VendorCodeList As String = "Vendor Code List"

End Class
