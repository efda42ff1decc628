''' <summary>
''' Browse grid of the posted fluid tickets, with the posted fluid ticket list as its report.
''' Posted tickets come from posting the entered tickets, so the browse adds none.
''' </summary>
Public Class PostedTicketBrowse
    Inherits FuelStdMainBrowse.MainBrowseControl

    Private Sub PostedTicketBrowse_CreateGrid() Handles Me.CreateGrid
        With dataView.Columns
            .Add(clsColumns.TicketID(True, False))
            .Add(clsColumns.UnitID(True, False))
            .Add(clsColumns.ReadingDate(False))
            .Add(clsColumns.TankCode(False, False))
            .Add(clsColumns.TypeFluidCode(False, False))
            .Add(clsColumns.Quantity(False))
            .Add(clsColumns.CostPerUnit(False))
            .Add(clsColumns.TotalCost(False))
            .Add(clsColumns.NewReading(False))
            .Add(clsColumns.PumpTransactionNo(False, False))
        End With
    End Sub

    Private Sub PostedTicketBrowse_CreateReportClass() Handles Me.CreateReportClass
        ReportClass = New FuelTicketRpts.PostedFluidTicketClass
    End Sub

    Private Sub PostedTicketBrowse_StandardInitialization() Handles Me.StandardInitialization
        HasNewButton = False
    End Sub

End Class
