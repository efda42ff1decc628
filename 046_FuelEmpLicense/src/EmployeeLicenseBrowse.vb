''' <summary>
''' Browse grid of the employees' licenses and certifications, with the employee license
''' expiration list as its report.
''' </summary>
Public Class EmployeeLicenseBrowse
    Inherits FuelStdMainBrowse.MainBrowseControl

    Private Sub EmployeeLicenseBrowse_CreateGrid() Handles Me.CreateGrid
        With dataView.Columns
            .Add(clsColumns.EmployeeCode(True, False))
            .Add(clsColumns.LicenseTypeCode(False))
            .Add(clsColumns.TaxCode(False, False))
            .Add(clsColumns.LicenseNumber(False))
            .Add(clsColumns.Issued(False))
            .Add(clsColumns.Expires(False))
            .Add(clsColumns.Exempt(False))
        End With
    End Sub

    Private Sub EmployeeLicenseBrowse_CreateReportClass() Handles Me.CreateReportClass
        ReportClass = New FuelEmpLicenseRpt.LicenseReportClass
    End Sub

End Class
