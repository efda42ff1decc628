' Shows one unit meter record in a read-only edit panel. When the base control raises BindRow,
' eight columns of the current data row are copied into their controls. EnableFields disables
' those same eight controls. SetControlProperties sets each caption from the shared label strings
' and configures the date and number inputs.
Imports FuelStandard
Imports FuelStrings
Imports FuelStandardClass

Public Class UnitMeterEdit : Inherits FuelStdEditCtrl.EditControl

    Private Sub UnitMeterEdit_BindRow() Handles MyClass.BindRow
        ' The column names read here must match those that UnitMeterTable.CreateDataTable creates.
        Dim row As DataRowView = clsData.CurrentRow
        txtUnitID.ValidText = row("UnitCode")
        numMeterNumber.ValidText = row("MeterNumber")
        txtMeterType.ValidText = row("MeterType")
        dStartDate.ValidText = row("StartDate")
        dStopDate.ValidText = row("StopDate")
        txtDescription.ValidText = row("Description")
        numLastReading.ValidText = row("Reading")
        chkActiveUnit.ValidValue = row("Active")

    End Sub

    Private Sub UnitMeterEdit_EnableFields(ByVal value As Boolean) Handles MyClass.EnableFields
        ' The value argument is not used, so every field stays disabled whether or not enabling is
        ' requested.
        txtUnitID.Enabled = False
        chkActiveUnit.Enabled = False
        txtMeterType.Enabled = False
        txtDescription.Enabled = False
        dStartDate.Enabled = False
        dStopDate.Enabled = False
        numLastReading.Enabled = False
        numMeterNumber.Enabled = False
    End Sub

    Private Sub UnitMeterEdit_SetControlProperties() Handles MyClass.SetControlProperties
        lblUnitID.Text = clsFormLabels.UnitID
        lblActiveUnit.Text = clsFormLabels.Active
        lblMeterNumber.Text = clsFormLabels.MeterNumber
        lblMeterType.Text = clsFormLabels.MeterType
        lblStartDate.Text = clsFormLabels.StartDate
        lblStopDate.Text = clsFormLabels.StopDate
        lblDescription.Text = clsFormLabels.Description
        lblLastReading.Text = clsFormLabels.LastReading

        ' Both date inputs skip range validation.
        dStartDate.ValidateDateRange = False
        dStopDate.ValidateDateRange = False

        ' The reading has one decimal place to match the Single Reading column. The meter number
        ' has none, to match its Int32 column.
        numLastReading.TypeNumber = 1
        numLastReading.DecimalPlaces = 1

        numMeterNumber.TypeNumber = 0
        numMeterNumber.DecimalPlaces = 0
    End Sub
End Class
