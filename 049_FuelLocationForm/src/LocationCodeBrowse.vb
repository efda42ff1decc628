''' <summary>
''' Browse grid of the location codes, with the location code list as its report.
''' </summary>
Public Class LocationCodeBrowse
    Inherits FuelStdMainBrowse.MainBrowseControl

    Private Sub LocationCodeBrowse_CreateGrid() Handles Me.CreateGrid
        With dataView.Columns
            .Add(clsColumns.LocationCode(True, False))
            .Add(clsColumns.Active(True))
            .Add(clsColumns.CompanyName(False))
            .Add(clsColumns.PhoneNumber(False))
            .Add(clsColumns.FaxNumber(False))
            .Add(clsColumns.Contact(False))
        End With
    End Sub

    Private Sub LocationCodeBrowse_CreateReportClass() Handles Me.CreateReportClass
        ReportClass = New FuelLocationRpts.LocationCodeClass
    End Sub

End Class
