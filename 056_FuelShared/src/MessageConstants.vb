''' <summary>
''' Holds integer constants whose names match titles in FormNames, such as DepartmentCodeTable and
''' UnitMasterTable. Each value is a distinct literal, and the values are neither consecutive nor
''' derived from one another, so a new entry needs its own literal number.
''' </summary>
Public Class MessageConstants
    Public Const UpdateSecurityMsg As Integer = 999666321
    Public Const DepartmentCodeTable As Integer = 999124571
    Public Const EmployeeMasterTable As Integer = 999124572
    Public Const LocationCodeTable As Integer = 999124574
    Public Const ManufacurerCodeTable As Integer = 999124575
    Public Const ModelCodeTable As Integer = 999124576
    Public Const TaxCodeTable As Integer = 999124582
    Public Const TankCodeTable As Integer = 999124583
    Public Const TypeFluidCodeTable As Integer = 999124589
    Public Const UnitMasterTable As Integer = 999124590
    Public Const VendorCodeTable As Integer = 999124591
    Public Const FluidTicketEntryTable As Integer = 999124595
    Public Const PostedFluidTicketTable As Integer = 999124596
    Public Const UnitStatusCodeTable As Integer = 999124604
    Public Const LicenseTypeCodeTable As Integer = 999124606
End Class
