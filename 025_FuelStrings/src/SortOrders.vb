' Hands out sort-order strings stored in the SortOrders resource file, with one instance function
' per resource key so callers reach them through an object instead of touching My.Resources
' directly. Each function keeps no state and does one resource lookup per call. The generated
' resource property reads its text through the ResourceManager for the current UI culture, so
' localized resource files can change the returned text without any change here. The class has no
' shared members, so a caller must create an instance before asking for any string.
Option Strict On
Option Explicit On

Public Class SortOrders
  Public Function BirthDate() As String
    Return My.Resources.SortOrders.sortBirthDate
  End Function
  ''' <summary>
  ''' The underscore in the function name is not carried into the resource key, which is
  ''' sortDateTime.
  ''' </summary>
  Public Function Date_Time() As String
    Return My.Resources.SortOrders.sortDateTime
  End Function
  Public Function DepartmentCode() As String
    Return My.Resources.SortOrders.sortDepartmentCode
  End Function
  Public Function DepartmentLocation() As String
    Return My.Resources.SortOrders.sortDepartmentLocation
  End Function
  Public Function DepartmentUnit() As String
    Return My.Resources.SortOrders.sortDepartmentUnit
  End Function


  ''' <summary>
  ''' Every function below returns exactly what its resource entry holds, so a missing or empty
  ''' entry shows up only at run time when that property is read.
  ''' </summary>
  Public Function EmployeeCode() As String
    Return My.Resources.SortOrders.sortEmployeeCode
  End Function

  Public Function LicenseTypeCode() As String
    Return My.Resources.SortOrders.sortLicenseTypeCode
  End Function
  Public Function LicenseNumber() As String
    Return My.Resources.SortOrders.sortLicenseNumber
  End Function


  Public Function LocationCode() As String
    Return My.Resources.SortOrders.sortLocationCode
  End Function
  Public Function LocationDepartment() As String
    Return My.Resources.SortOrders.sortLocationDepartment
  End Function
  ''' <summary>
  ''' The function name ends in Code but the key it reads is sortLocationType, so a rename of either
  ''' side must keep this pairing.
  ''' </summary>
  Public Function LocationTypeCode() As String
    Return My.Resources.SortOrders.sortLocationType
  End Function
  Public Function LocationUnit() As String
    Return My.Resources.SortOrders.sortLocationUnit
  End Function

  Public Function ManufacturerCode() As String
    Return My.Resources.SortOrders.sortManufacturerCode
  End Function

  Public Function ModelCode() As String
    Return My.Resources.SortOrders.sortModelCode
  End Function
  Public Function ModelYear() As String
    Return My.Resources.SortOrders.sortModelYear
  End Function

  Public Function PumpNumber() As String
    Return My.Resources.SortOrders.sortPumpNumber
  End Function
  Public Function PumpTransactionNumber() As String
    ' The resource key uses the shortened form sortPumpTranNo rather than the full function name.
    Return My.Resources.SortOrders.sortPumpTranNo
  End Function

  Public Function TagNumber() As String
    Return My.Resources.SortOrders.sortTagNumber
  End Function
  Public Function TankCode() As String
    Return My.Resources.SortOrders.sortTankCode
  End Function
  Public Function TaxCode() As String
    Return My.Resources.SortOrders.sortTaxCode
  End Function
  Public Function TicketID() As String
    Return My.Resources.SortOrders.sortTicketID
  End Function
  Public Function TypeFluidCode() As String
    Return My.Resources.SortOrders.sortTypeFluidCode
  End Function
  Public Function TransactionDate() As String
    Return My.Resources.SortOrders.sortTransactionDate
  End Function

  Public Function UnitID() As String
    Return My.Resources.SortOrders.sortUnitID
  End Function

  Public Function UnitStatusCode() As String
    Return My.Resources.SortOrders.sortUnitStatusCode
  End Function


  Public Function UserName() As String
    Return My.Resources.SortOrders.sortUserName
  End Function
  Public Function VendorCode() As String
    Return My.Resources.SortOrders.sortVendorCode
  End Function
  Public Function VinNumber() As String
    ' The key is spelled sortVINNumber in capitals, so a search by the function name alone will
    ' not find it in the resource file.
    Return My.Resources.SortOrders.sortVINNumber
  End Function

End Class
