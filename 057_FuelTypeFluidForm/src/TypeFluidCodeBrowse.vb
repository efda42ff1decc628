''' <summary>
''' Browse grid of the type fluid codes, with the type fluid code list as its report.
''' </summary>
Public Class TypeFluidCodeBrowse
    Inherits FuelStdMainBrowse.MainBrowseControl

    Private Sub TypeFluidCodeBrowse_CreateGrid() Handles Me.CreateGrid
        With dataView.Columns
            .Add(clsColumns.TypeFluidCode(True, False))
            .Add(clsColumns.Active(True))
            .Add(clsColumns.FluidCategory(False))
            .Add(clsColumns.UnitOfMeasure(False))
            .Add(clsColumns.FuelTaxReport(False))
            .Add(clsColumns.FuelConsumptionReport(False))
        End With
    End Sub

    Private Sub TypeFluidCodeBrowse_CreateReportClass() Handles Me.CreateReportClass
        ReportClass = New FuelTypeFluidRpt.TypeFluidCodeReportClass
    End Sub

End Class
