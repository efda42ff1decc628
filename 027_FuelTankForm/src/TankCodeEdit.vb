' Edit panel for one tank code row. BindRow copies the current row into the controls, and SaveRow
' writes the control values back along with the connection's system ID. EnableFields decides which
' controls the user may change, and SetControlProperties sets labels, length limits, the fluid
' list source and numeric formats.
Imports FuelStdEditCtrl
Public Class TankCodeEdit

    Private Sub TankCodeEdit_BindRow() Handles MyBase.BindRow
        Dim CurrentRow As DataRowView = clsData.CurrentRow
        txtTankCode.ValidText = CurrentRow("TankCode")
        chkActive.ValidValue = CurrentRow("Active")
        ' The list takes both the ID key and the display code, and SaveRow reads the ID back from
        ' Value.
        listTypeFluidCode.PrimaryKey = CurrentRow("TypeFluidID")
        listTypeFluidCode.ValidText = CurrentRow("TypeFluidCode")
        numQtyOnHand.ValidText = CurrentRow("QtyOnHand")
        numFuelCost.ValidText = CurrentRow("FuelCost")
        txtTankCode.Focus()

    End Sub

    Private Sub TankCodeEdit_EnableFields(ByVal value As Boolean) Handles MyBase.EnableFields
        ' For the row whose code is UNKNOWN, the code and active flag stay locked whatever value
        ' is passed, while the fluid type list still follows value.
        If clsData.PrimaryCode <> "UNKNOWN" Then
            txtTankCode.Enabled = value
            chkActive.Enabled = value
        Else
            txtTankCode.Enabled = False
            chkActive.Enabled = False
        End If
        listTypeFluidCode.Enabled = value
        ' Quantity and cost are never editable here, yet SaveRow still writes their current values
        ' back to the row.
        numQtyOnHand.Enabled = False
        numFuelCost.Enabled = False

    End Sub

    Private Sub TankCodeEdit_SaveRow() Handles MyBase.SaveRow
        Dim CurrentRow As DataRowView = clsData.CurrentRow
        CurrentRow("SystemID") = ConnectionClass.SystemID
        CurrentRow("TankCode") = txtTankCode.ValidText
        CurrentRow("Active") = chkActive.ValidValue
        CurrentRow("TypeFluidID") = listTypeFluidCode.Value
        CurrentRow("QtyOnHand") = numQtyOnHand.Value
        CurrentRow("FuelCost") = numFuelCost.Value

    End Sub

    Private Sub TankCodeEdit_SetControlProperties() Handles MyBase.SetControlProperties
        lblTankCode.Text = clsFormLabels.TankCode()
        lblActive.Text = clsFormLabels.Active()
        lblTypeFluidCode.Text = clsFormLabels.TypeFluid()
        lblQtyOnHand.Text = clsFormLabels.QtyOnHand()
        lblFuelCost.Text = clsFormLabels.FuelCost()
        txtTankCode.MaxLength = 30
        listTypeFluidCode.InitializeListBox(ConnectionClass, "Type Fluid Code Table", "")
        numQtyOnHand.TypeNumber = 1
        numQtyOnHand.DecimalPlaces = 3
        numFuelCost.TypeNumber = 1
        numFuelCost.DecimalPlaces = 3
    End Sub

End Class
