' Sets up the tank code browse grid with five columns and supplies its report class. It also turns
' on a special button: a click opens a modal update dialog that shares the browse's connection and
' data table, then reloads the table after the dialog closes.
Imports FuelStdBrowseCtrl
Imports FuelStdMainBrowse
Public Class TankCodeBrowse

    Private Sub TankCodeBrowse_CreateGrid() Handles MyBase.CreateGrid
        With dataView.Columns
            .Add(clsColumns.TankCode(True, False))
            .Add(clsColumns.Active(True))
            .Add(clsColumns.TypeFluidCode(False, False))
            .Add(clsColumns.QtyOnHand(False))
            .Add(clsColumns.FuelCost(False))
        End With
    End Sub

    Private Sub TankCodeBrowse_CreateReportClass() Handles MyBase.CreateReportClass
        ReportClass = New FuelTankRpts.FuelTankClass
    End Sub

    Private Sub TankCodeBrowse_SpecialButtonClicked() Handles MyBase.SpecialButtonClicked
        Dim frmUpdateTank As New UpdateFuelTank
        frmUpdateTank.ConnectionClass = ConnectionClass
        frmUpdateTank.TankCodeTable = clsData
        frmUpdateTank.StartPosition = FormStartPosition.CenterScreen
        frmUpdateTank.ShowInTaskbar = False
        frmUpdateTank.ShowDialog()
        ' Refills the table after the modal dialog returns, so the grid shows any changes made
        ' through the shared table object.
        clsData.FillTable()
    End Sub

    Private Sub TankCodeBrowse_StandardInitialization() Handles MyBase.StandardInitialization
        HasSpecialButton = True
        SpecialButtonText = clsButtonLabels.TankCodeSpecialButton
        SpecialButtonToolTip = clsButtonLabels.TankCodeSpecialTip
    End Sub

End Class
