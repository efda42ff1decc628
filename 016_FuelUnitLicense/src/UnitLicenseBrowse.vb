' Fills the browse grid with unit license columns and creates the expiration report object,
' responding to the CreateGrid and CreateReportClass events raised on this form.
Imports FuelStdBrowseCtrl.StandardBrowseControl
Imports FuelStdReport.ReportClass
Imports FuelUnitLicenseRpt

Public Class UnitLicenseBrowse
    Private Sub UnitLicenseBrowse_CreateGrid() Handles Me.CreateGrid
        With Me.dataView
            ' Columns are added in this order, so UnitID and Active come before the license
            ' details.
            Dim cols As FuelStrings.SetBrowseColumns = clsColumns
            '''<======================> UnitID COlum
            .Columns.Add(cols.UnitID(True))

            .Columns.Add(cols.Active(True))

            '''<======================> Vehicle License Type Colum
            .Columns.Add(cols.LicenseTypeCode(False))

            '''<======================> Vehicle Tax Code Colum
            .Columns.Add(cols.TaxCode(False))

            '''<======================> VLicenseNumber Colum
            .Columns.Add(cols.LicenseNumber(False))

            '''<======================> Expiration Date Colum
            .Columns.Add(cols.ExpirationDate(False))

            '''<======================> Amount Colum
            .Columns.Add(cols.Amount(False))

        End With
    End Sub
    Private Sub UnitLicenseBrowse_CreateReportClass() Handles Me.CreateReportClass
        ' Each time the event fires, a new report object replaces whatever ReportClass held
        ' before.
        Me.ReportClass = New UnitLicenseClass
        Me.ReportClass.CurrentTypeReport = "VEHICLE LICENSE EXPIRATION REPORT"
        ' DateAdd keeps the current time of day, so LastDate is exactly thirty days from now; run
        ' at noon on the 1st of a 31-day month, it becomes noon on the 31st.
        Me.ReportClass.LastDate = DateAdd(DateInterval.Day, 30, Now())
    End Sub

End Class
