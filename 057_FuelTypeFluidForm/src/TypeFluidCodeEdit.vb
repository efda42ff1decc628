' Edit panel for one fluid-type record, driven entirely by events from its base control. On
' SetControlProperties it sets the label captions, fills the category and unit lists and caps the
' code length. On BindRow it copies the current row into the controls, and SaveRow writes the same
' six columns back. EnableFields decides which controls accept input. Every handler works on
' clsData.CurrentRow, so that row must be set before binding or saving.
Imports FuelStdEditCtrl.EditControl
Imports System.Data
Public Class TypeFluidCodeEdit

    Private Sub TypeFluidCodeEdit_SetControlProperties() Handles Me.SetControlProperties
        'Set TileLabels
        lblActive.Text = clsFormLabels.Active
        lblFluidCategory.Text = clsFormLabels.FluidCategory
        lblFuelConsumptionReport.Text = clsFormLabels.FuelConsumptionReport
        lblFuelTaxReport.Text = clsFormLabels.FuelTaxReport
        lblTypeFluid.Text = clsFormLabels.TypeFluid
        lblUnitOfMeasure.Text = clsFormLabels.UnitOfMeasure

        ' One ComboBox.ObjectCollection variable is reused to fill both lists in turn; the items
        ' are appended to whatever each list already holds.
        Dim lstItems As ComboBox.ObjectCollection
        lstItems = cmbFluidCategory.Items
        lstItems.Add("FUEL")
        lstItems.Add("MOTOR OIL")
        lstItems.Add("HYDRAULIC FLUID")
        lstItems.Add("DIFFERENTIAL FLUID")
        lstItems.Add("OTHER FLUID")
        lstItems.Add("TRANSMISSION FLUID")
        lstItems.Add("NONE")
        lstItems = Nothing

        lstItems = cmbUnitOfMeasure.Items
        lstItems.Add("GALLONS")
        lstItems.Add("QUARTS")
        lstItems.Add("LITERS")
        lstItems = Nothing


        ' Caps the typed code at 30 characters.
        txtTypeFluidCode.MaxLength = 30
    End Sub

    Private Sub TypeFluidCodeEdit_BindRow() Handles Me.BindRow

        Dim drvRow As DataRowView

        drvRow = clsData.CurrentRow

        ' These column names must match the ones SaveRow writes, so that a bind followed by a save
        ' round-trips every field.
        txtTypeFluidCode.ValidText = drvRow("TypeFluidCode")
        chkActive.ValidValue = drvRow("Active")
        cmbFluidCategory.ValidText = drvRow("FluidCategory")
        cmbUnitOfMeasure.ValidText = drvRow("UnitOfMeasure")
        chkFuelTaxReport.ValidValue = drvRow("FuelTaxReport")
        chkFuelConsumptionReport.ValidValue = drvRow("FuelConsumptionReport")

        txtTypeFluidCode.Focus()
    End Sub

    Private Sub TypeFluidCodeEdit_EnableFields(ByVal value As Boolean) Handles Me.EnableFields

        ' these fields are disabled on UNKNOWN code
        If (clsData.PrimaryCode <> "UNKNOWN") Then
            txtTypeFluidCode.Enabled = value
            chkActive.Enabled = value
        Else
            txtTypeFluidCode.Enabled = False
            chkActive.Enabled = False
        End If

        cmbFluidCategory.Enabled = value
        cmbUnitOfMeasure.Enabled = value
        chkFuelTaxReport.Enabled = value
        chkFuelConsumptionReport.Enabled = value
        txtTypeFluidCode.Focus()
    End Sub

    Private Sub TypeFluidCodeEdit_SaveRow() Handles Me.SaveRow
        Dim drv As DataRowView

        ' Writes into the same row view that BindRow read, one control to one column.
        drv = clsData.CurrentRow
        drv.Item("TypeFluidCode") = txtTypeFluidCode.ValidText
        drv.Item("Active") = chkActive.ValidValue
        drv.Item("FluidCategory") = cmbFluidCategory.ValidText
        drv.Item("UnitOfMeasure") = cmbUnitOfMeasure.ValidText
        drv.Item("FuelTaxReport") = chkFuelTaxReport.ValidValue
        drv.Item("FuelConsumptionReport") = chkFuelConsumptionReport.ValidValue

    End Sub

End Class
