Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Missing employee license report: the employees in the code range that have no license or
''' certification row, by employee code (EMPLIC03).
''' </summary>
Public Class MissingLicenseClass
    Inherits FuelStdReport.ReportClass

    ''' <summary>
    ''' Filled by GetReport and read by FormatReport for its header sections, so GetReport must run
    ''' first.
    ''' </summary>
    Private rptMissingLicense As EMPLIC03

    ''' <summary>
    ''' Only one sort order and one layout exist here, so both are fixed at start.
    ''' </summary>
    Private Sub MissingLicenseClass_InitializeClass() Handles Me.InitializeClass
        CurrentSortOrder = clsSortOrders.EmployeeCode
        CurrentTypeReport = clsReportNames.MissingEmployeeLicenseReport
    End Sub

    Private Sub MissingLicenseClass_GetReport() Handles Me.GetReport
        rptMissingLicense = New EMPLIC03
        crReport = rptMissingLicense
    End Sub

    Private Sub MissingLicenseClass_GetSQLCommand() Handles Me.GetSQLCommand
        ' The left outer join with EmployeeLicenseID IS NULL keeps only employees with no license
        ' row at all. The inner joins also drop any employee whose department or location has no
        ' matching row.
        SQLCommand = "Select EmployeeMasterTable.EmployeeID, EmployeeMasterTable.EmployeeCode, " & _
             "EmployeeMasterTable.ActiveEmployee, EmployeeMasterTable.FirstName, EmployeeMasterTable.LastName, " & _
             "DepartmentCodeTable.DepartmentCode, LocationCodeTable.LocationCode " & _
             "From EmployeeMasterTable " & _
             "Inner Join DepartmentCodeTable ON EmployeeMasterTable.DepartmentID = DepartmentCodeTable.DepartmentID " & _
             "Inner Join LocationCodeTable ON EmployeeMasterTable.LocationID = LocationCodeTable.LocationID " & _
             "Left Outer Join EmployeeLicenseTable ON EmployeeMasterTable.EmployeeID = EmployeeLicenseTable.EmployeeID " & _
             "Where (EmployeeMasterTable.SystemID = @SystemID) AND (EmployeeLicenseTable.EmployeeLicenseID IS NULL) " & _
             "AND (EmployeeMasterTable.EmployeeCode Between @FirstCode AND @LastCode) "
        ' The Order By is appended last, so the optional ActiveOnly condition lands before it.
        If ActiveOnly Then SQLCommand &= "AND (EmployeeMasterTable.ActiveEmployee = 1) "
        SQLCommand &= "Order By EmployeeMasterTable.EmployeeCode;"

        ' Cleared and rebuilt on each call, so the three values always match the placeholders in
        ' the text above.
        SQLParameters.Clear()
        SQLParameters.AddWithValue("@SystemID", SystemID)
        SQLParameters.AddWithValue("@FirstCode", FirstCode)
        SQLParameters.AddWithValue("@LastCode", LastCode)
    End Sub

    Private Sub MissingLicenseClass_FormatReport() Handles Me.FormatReport
        Dim txtObject As TextObject

        ' The title is the report name alone, since there is no sort order choice to append.
        ReportTitleText = clsReportNames.MissingEmployeeLicenseReport
        ReportHeader = rptMissingLicense.Section1
        PageHeader = rptMissingLicense.Section2

        Format_ReportHeader()
        Format_PageHeader()

        ' Every named object must exist in EMPLIC03, because lookup is by name.
        txtObject = PageHeader.ReportObjects("lblEmployeeCode")
        txtObject.Text = clsCrystalReportColumns.EmployeeCode
        txtObject = PageHeader.ReportObjects("lblActive")
        txtObject.Text = clsCrystalReportColumns.Active
        txtObject = PageHeader.ReportObjects("lblEmployeeName")
        txtObject.Text = clsCrystalReportColumns.EmployeeName
        txtObject = PageHeader.ReportObjects("lblDepartmentCode")
        txtObject.Text = clsCrystalReportColumns.Department
        txtObject = PageHeader.ReportObjects("lblLocationCode")
        txtObject.Text = clsCrystalReportColumns.LocationCode
        txtObject = PageHeader.ReportObjects("rptCount")
        txtObject.Text = clsCrystalReportLabels.Count
    End Sub

End Class
