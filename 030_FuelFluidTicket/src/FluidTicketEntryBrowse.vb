''' <summary>
''' Browse grid of the entered fluid tickets. Its special button posts the tagged tickets.
''' </summary>
Public Class FluidTicketEntryBrowse
    Inherits FuelStdMainBrowse.MainBrowseControl

    Private Sub FluidTicketEntryBrowse_CreateGrid() Handles Me.CreateGrid
        With dataView.Columns
            .Add(clsColumns.TicketID(True, False))
            .Add(clsColumns.Tagged(True))
            .Add(clsColumns.Flagged(False))
            .Add(clsColumns.UnitID(False, False))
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

    ''' <summary>
    ''' Posts every tagged ticket in the dialog, inside the transaction the base control opens,
    ''' then refills the grid.
    ''' </summary>
    Private Sub FluidTicketEntryBrowse_SpecialButtonClicked() Handles Me.SpecialButtonClicked
        Dim frmPost As New FuelPostFluidTickets.PostFluidTickets
        frmPost.ConnectionClass = ConnectionClass
        frmPost.StartPosition = FormStartPosition.CenterScreen
        frmPost.ShowInTaskbar = False
        frmPost.ShowDialog()
        clsData.FillTable()
    End Sub

    Private Sub FluidTicketEntryBrowse_StandardInitialization() Handles Me.StandardInitialization
        HasSpecialButton = True
        SpecialButtonText = clsButtonLabels.PostTicketsButton
        SpecialButtonToolTip = clsButtonLabels.PostTicketsTip
    End Sub

End Class
