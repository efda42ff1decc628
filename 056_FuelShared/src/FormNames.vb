''' <summary>
''' Holds one public string constant per screen or action, each a readable title such as "Unit
''' Master Table", so that code can refer to that title by name instead of repeating the literal.
''' The member name and its text do not always match: LicenseTypeCodeTable holds "License Code
''' Table" and SecurityCodeTable holds "Security Master Table", so anything that compares titles
''' goes by the string value. Because these are Const, each value is copied into any assembly that
''' uses it when that assembly is compiled. After a title changes, those assemblies must be rebuilt
''' to see the new text.
''' </summary>
Public Class FormNames
    Public Const AboutFuelWise As String = "About FuelWise VB"
    Public Const CreateNewMeter As String = "Create New Meter"
    Public Const ChangeSoftwareKey As String = "Change Software Key"
    Public Const CanDeleteUnits As String = "Can Delete Units"
    Public Const DatabaseUtility As String = "Database Utility"
    Public Const DepartmentCodeTable As String = "Department Code Table"
    Public Const DueEmployeeLicenses As String = "Due Employee License & Certifications"
    Public Const DeleteMasterCodes As String = "Delete Master Codes"
    Public Const EmployeeMasterTable As String = "Employee Master Table"
    Public Const EmployeeLicenseTable As String = "Employee License & Certification Table"
    Public Const FluidTicketEntryTable As String = "Fluid Ticket Entry Table"
    Public Const HoseCodeTable As String = "Hose Code Table"
    Public Const ImportFluidTickets As String = "Import Fluid Tickets"
    Public Const LicenseTypeCodeTable As String = "License Code Table"
    Public Const LocationCodeTable As String = "Location Code Table"
    Public Const ManufacturerCodeTable As String = "Manufacturer Code Table"
    Public Const ModelCodeTable As String = "Model Code Table"
    Public Const ModelYearLookup As String = "Model Year Lookup"
    Public Const PostedTicketTable As String = "Posted Fluid Ticket Table"
    Public Const PostFluidTicketProcess As String = "Post Fluid Ticket Process"
    Public Const PurgeTables As String = "Purge Tables"
    Public Const RecoverFluidTickets As String = "Recover Fluid Tickets"
    Public Const ShowRemindersWindow As String = "Show Reminders Window"
    Public Const SystemControlTable As String = "System Control Table"
    Public Const SecurityCodeTable As String = "Security Master Table"
    Public Const TagNumberLookup As String = "Tag Number Lookup"
    Public Const TaxCodeTable As String = "Tax Code Table"
    Public Const TankCodeTable As String = "Tank Code Table"
    Public Const TypeFluidCodeTable As String = "Type Fluid Code Table"
    Public Const UnitMasterTable As String = "Unit Master Table"
    Public Const UnitLicenseTable As String = "Unit License & Permit Table"
    Public Const UnitStatusCodeTable As String = "Unit Status Code Table"
    Public Const UnitMeterTable As String = "Unit Meter Table"
    Public Const VendorCodeTable As String = "Vendor Code Table"
    Public Const VINNumberLookup As String = "VIN Number Lookup"

  Public Const cChangeUnitID As String = "Can Change Unit ID"
End Class
