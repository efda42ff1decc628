' Edits an already posted fuel ticket held in the base control's current data row. BindRow copies
' the row into the form's fields and four hidden IDs, and SaveRow writes them back. Two checkboxes
' decide which field of each pair the user types: new reading or reading change, and unit cost or
' total cost. The enable routines and the calculation routines must agree on those choices,
' because the disabled field is always the one that gets computed. Any change to quantity or
' readings ends in the MPG/GPH figure being recomputed.
Imports FuelConnection
Imports FuelControls
Imports FuelStrings
Imports FuelStandardClass
Public Class PostedTicketEdit
    Inherits FuelStdEditCtrl.EditControl
    Dim clsGroup As New GroupLabels
    ''' <summary>
    ''' The tank, vendor, fluid, unit and meter IDs have no visible control. BindRow loads them and
    ''' SaveRow writes them back unchanged, since their display textboxes stay disabled in
    ''' EnableFields.
    ''' </summary>
    Private intTankID As Integer = 0
    Private intVendorID As Integer = 0
    Private intTypeFluidID As Integer = 0
    Private intUnitID As Integer = 0
    Private intMeterNumber As Integer = 0

    ''' <summary>
    ''' Validated fires only after the control has accepted its input, so CalculateReading works
    ''' with the committed numbers.
    ''' </summary>
    Private Sub numNewReading_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles numNewReading.Validated
        CalculateReading()
    End Sub

    Private Sub numReadingChange_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles numReadingChange.Validated
        CalculateReading()
    End Sub

    Private Sub numLastReading_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles numLastReading.Validated
        CalculateReading()
    End Sub

    ''' <summary>
    ''' Switching the meter-reading mode first swaps which of new reading and reading change is
    ''' editable, then recomputes in the new direction.
    ''' </summary>
    Private Sub chkMeterReading_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMeterReading.CheckedChanged

        EnableReadingFields()
        CalculateReading()

    End Sub

    Private Sub chkCostPerUnitEntered_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCostPerUnitEntered.CheckedChanged

        EnableCostFields()

    End Sub

    ''' <summary>
    ''' Quantity is the only cost input that MPG depends on, so it is the only one that triggers
    ''' both recalculations.
    ''' </summary>
    Private Sub numQuantity_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles numQuantity.Validated
        CalculateCost()
        CalculateMPG()
    End Sub

    Private Sub numCostPerUnit_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles numCostPerUnit.Validated
        CalculateCost()
    End Sub

    Private Sub numTotalCost_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles numTotalCost.Validated
        CalculateCost()
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' notify FormLoad that we do not need a NewButton
        HasNewButton = False
    End Sub

    ''' <summary>
    ''' The order matters here: OutsidePurchase must be loaded before the tank/vendor textbox is
    ''' filled, because its checked state picks which code is shown. Both TankID and VendorID are
    ''' kept whatever that state is.
    ''' </summary>
    Private Sub PostedTicketEdit_BindRow() Handles Me.BindRow

        Dim drv As DataRowView = clsData.CurrentRow

        chkFuelTaxRpt.ValidValue = drv.Item("FuelTaxReport")
        chkMeterReading.ValidValue = drv.Item("MeterReading")
        chkOutsidePurchase.ValidValue = drv.Item("OutsidePurchase")
        chkCostPerUnitEntered.ValidValue = drv.Item("CostPerUnitEntered")

        numTicketID.ValidText = drv.Item("TicketID")
        txtTransactionNO.ValidText = drv.Item("PumpTransactionNo")
        dTicketDate.ValidText = drv.Item("TicketDate")
        ' The ReadingDate column feeds two fields, a short date and a short time. SaveRow joins
        ' them back into one value.
        dReadingDate.ValidText = CType(drv.Item("ReadingDate"), Date).ToShortDateString
        tReadingTime.ValidText = CType(drv.Item("ReadingDate"), Date).ToShortTimeString

        intUnitID = drv.Item("UnitID")
        txtUnitID.ValidText = drv.Item("UnitCode")
        If chkOutsidePurchase.Checked = False Then
            txtTankVendor.ValidText = drv.Item("TankCode")
        Else
            txtTankVendor.ValidText = drv.Item("VendorCode")
        End If

        intTankID = drv.Item("TankID")
        intVendorID = drv.Item("VendorID")

        intTypeFluidID = drv.Item("TypeFluidID")
        txtTypeFluid.ValidText = drv.Item("TypeFluidCode")

        numQuantity.ValidText = drv.Item("Quantity")
        numCostPerUnit.ValidText = drv.Item("CostPerUnit")
        numTotalCost.ValidText = drv.Item("TotalCost")

        intMeterNumber = drv.Item("MeterNumber")
        txtMeterType.ValidText = drv.Item("MeterType")
        cmbTypeUse.ValidText = drv.Item("OnOffRoadUse")

        numNewReading.ValidText = drv.Item("NewReading")
        numLastReading.ValidText = drv.Item("LastReading")
        numReadingChange.ValidText = drv.Item("ReadingChange")
        numMPG.ValidText = drv.Item("MPG")

        listTaxCode.PrimaryKey = drv.Item("TaxID")
        listTaxCode.ValidText = drv.Item("TaxCode")
        listDepartmentCode.PrimaryKey = drv.Item("DepartmentID")
        listDepartmentCode.ValidText = drv.Item("DepartmentCode")
        listEmployeeCode.PrimaryKey = drv.Item("EmployeeID")
        listEmployeeCode.ValidText = drv.Item("EmployeeCode")
        listLocationCode.PrimaryKey = drv.Item("LocationID")
        listLocationCode.ValidText = drv.Item("LocationCode")

        txtManufacturer.ValidText = drv.Item("ManufacturerCode")
        txtModel.ValidText = drv.Item("ModelCode")

        ' CalculateReading overwrites either NewReading or ReadingChange, and also MPG, with
        ' derived values. The figures shown can therefore differ from the stored ones if those
        ' were inconsistent.
        CalculateReading()
        EnableCostFields()

    End Sub

    ' disallow saving or deleting if the system is set to prevent change
    Private Sub PostedTicketEdit_CanSaveRecordEvent() Handles MyBase.CanSaveRecordEvent

        ' No is the default button, so pressing Enter declines. CanSaveRecord is set in both
        ' branches, so an earlier answer never carries over.
        If (MessageBox.Show(clsMessageText.EditPostedTicketMessage(), _
            clsMessageText.MessageBoxTitle(), MessageBoxButtons.YesNo, _
            MessageBoxIcon.Exclamation, _
            MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No) _
            Then
            CanSaveRecord = False
        Else
            CanSaveRecord = True
        End If

    End Sub

    Private Sub PostedTicketEdit_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed

        clsGroup = Nothing

    End Sub

    ''' <summary>
    ''' The value flag only governs fields the user may type. OutsidePurchase, TicketID, the lookup
    ''' code textboxes and the computed MPG stay disabled either way. The paired cost and reading
    ''' fields are left to the two helpers, which look at IsReadOnly and the checkboxes rather than
    ''' value.
    ''' </summary>
    Private Sub PostedTicketEdit_EnableFields(ByVal value As Boolean) Handles MyBase.EnableFields

        chkFuelTaxRpt.Enabled = value
        chkMeterReading.Enabled = value
        chkOutsidePurchase.Enabled = False
        chkCostPerUnitEntered.Enabled = value

        numTicketID.Enabled = False
        txtTransactionNO.Enabled = value

        dTicketDate.Enabled = value
        dReadingDate.Enabled = value
        tReadingTime.Enabled = value

        txtUnitID.Enabled = False
        txtModel.Enabled = False
        txtManufacturer.Enabled = False
        txtTankVendor.Enabled = False
        txtTypeFluid.Enabled = False
        numQuantity.Enabled = value
        txtMeterType.Enabled = False
        cmbTypeUse.Enabled = value
        numLastReading.Enabled = value
        numMPG.Enabled = False
        listTaxCode.Enabled = value
        listDepartmentCode.Enabled = value
        listEmployeeCode.Enabled = value
        listLocationCode.Enabled = value

        EnableCostFields()
        EnableReadingFields()

    End Sub

    Private Sub PostedTicketEdit_SaveRow() Handles Me.SaveRow

        Dim drv As DataRowView = clsData.CurrentRow

        ' The row is stamped with the SystemID of the current connection on every save, not just
        ' on the first one.
        drv.Item("SystemID") = ConnectionClass.SystemID
        drv.Item("FuelTaxReport") = chkFuelTaxRpt.ValidValue
        drv.Item("MeterReading") = chkMeterReading.ValidValue
        drv.Item("OutsidePurchase") = chkOutsidePurchase.ValidValue
        drv.Item("CostPerUnitEntered") = chkCostPerUnitEntered.ValidValue

        drv.Item("PumpTransactionNo") = txtTransactionNO.ValidText
        drv.Item("TicketDate") = dTicketDate.UniversalDate
        ' ReadingDate is rebuilt as text, made of the date string, a space and the time control's
        ' value. It depends on the column accepting that combined string.
        drv.Item("ReadingDate") = (dReadingDate.UniversalDate).ToString & " " & tReadingTime.Value

        ' These come from the hidden fields loaded in BindRow. Nothing on this form changes them.
        drv.Item("MeterNumber") = intMeterNumber
        drv.Item("UnitID") = intUnitID
        drv.Item("TypeFluidID") = intTypeFluidID
        drv.Item("TankID") = intTankID
        drv.Item("VendorID") = intVendorID

        ' Numeric fields are saved through Value. BindRow loaded them through ValidText.
        drv.Item("Quantity") = numQuantity.Value
        drv.Item("CostPerUnit") = numCostPerUnit.Value
        drv.Item("TotalCost") = numTotalCost.Value

        drv.Item("MeterType") = txtMeterType.ValidText
        drv.Item("OnOffRoadUse") = cmbTypeUse.ValidText

        drv.Item("NewReading") = numNewReading.Value
        drv.Item("LastReading") = numLastReading.Value
        drv.Item("ReadingChange") = numReadingChange.Value
        drv.Item("MPG") = numMPG.Value

        ' Each list box returns its key through Value. BindRow set that key through PrimaryKey and
        ' the visible code through ValidText.
        drv.Item("TaxID") = listTaxCode.Value
        drv.Item("DepartmentID") = listDepartmentCode.Value
        drv.Item("EmployeeID") = listEmployeeCode.Value
        drv.Item("LocationID") = listLocationCode.Value

    End Sub

    ''' <summary>
    ''' Quantities, costs and MPG get three decimal places, while meter readings get one. The four
    ''' lookup lists are bound to their tables through the shared connection.
    ''' </summary>
    Private Sub PostedTicketEdit_SetControlProperties() Handles Me.SetControlProperties

        grpOptions.Text = clsGroup.Options
        lblFuelTaxReport.Text = clsFormLabels.FuelTaxReport
        lblMeterReading.Text = clsFormLabels.MeterReading
        lblOutsidePurchase.Text = clsFormLabels.OutsidePurchase
        lblCostPerUnitEntered.Text = clsFormLabels.CostPerUnitEntered
        lblTicketID.Text = clsFormLabels.TicketID
        lblTime.Text = clsFormLabels.Time
        lblTransactionNo.Text = clsFormLabels.TransactionNo
        lblModel.Text = clsFormLabels.Model
        lblManufacturer.Text = clsFormLabels.Manufacturer
        lblTicketDate.Text = clsFormLabels.TicketDate
        lblReadingDate.Text = clsFormLabels.ReadingDate
        lblUnitID.Text = clsFormLabels.UnitID
        lblTypeFluid.Text = clsFormLabels.TypeFluid
        lblTypeReading.Text = clsFormLabels.TypeReading
        lblTankCode.Text = clsFormLabels.TankCode
        lblQuantity.Text = clsFormLabels.Quantity
        lblUnitCost.Text = clsFormLabels.CostPerUnit
        lblTotalCost.Text = clsFormLabels.TotalCost
        lblMeterReading.Text = clsFormLabels.MeterReading
        lblTypeUse.Text = clsFormLabels.TypeUse
        lblNewReading.Text = clsFormLabels.NewReading
        lblLastReading.Text = clsFormLabels.LastReading
        lblChange.Text = clsFormLabels.Change
        lblMPG.Text = clsFormLabels.MPG
        lblTaxCode.Text = clsFormLabels.TaxCode
        lblDepartmentCode.Text = clsFormLabels.DepartmentCode
        lblEmployeeCode.Text = clsFormLabels.EmployeeCode
        lblLocationCode.Text = clsFormLabels.Location

        lblTicketID.Text = clsFormLabels.TicketID
        numTicketID.TypeNumber = NumberFormat.Integer
        numTicketID.DecimalPlaces = 0

        dReadingDate.ValidateDateRange = False
        dTicketDate.ValidateDateRange = False

        txtTransactionNO.MaxLength = 15

        numQuantity.TypeNumber = NumberFormat.Double
        numQuantity.DecimalPlaces = DecimalPlaces.Three
        numCostPerUnit.TypeNumber = NumberFormat.Double
        numCostPerUnit.DecimalPlaces = DecimalPlaces.Three
        numTotalCost.TypeNumber = NumberFormat.Double
        numTotalCost.DecimalPlaces = DecimalPlaces.Three

        cmbTypeUse.Items.Add("ROAD")
        cmbTypeUse.Items.Add("OFF ROAD")

        numNewReading.TypeNumber = NumberFormat.Double
        numNewReading.DecimalPlaces = DecimalPlaces.One
        numLastReading.TypeNumber = NumberFormat.Double
        numLastReading.DecimalPlaces = DecimalPlaces.One
        numReadingChange.TypeNumber = NumberFormat.Double
        numReadingChange.DecimalPlaces = DecimalPlaces.One
        numMPG.TypeNumber = NumberFormat.Double
        numMPG.DecimalPlaces = DecimalPlaces.Three

        listTaxCode.InitializeListBox(ConnectionClass, "Tax Code Table", "")
        listDepartmentCode.InitializeListBox(ConnectionClass, "Department Code Table", "")
        listEmployeeCode.InitializeListBox(ConnectionClass, "Employee Master Table", "")
        listLocationCode.InitializeListBox(ConnectionClass, "Location Code Table", "")

    End Sub

    ''' <summary>
    ''' With CostPerUnitEntered checked, total = quantity × unit cost, for example 10 × 2.5 = 25.
    ''' Unchecked, unit cost = total ÷ quantity, for example 25 ÷ 10 = 2.5. When the quantity is
    ''' zero in that mode, the total is forced to 0 and the unit cost is left as it was, which
    ''' avoids dividing by zero.
    ''' </summary>
    Private Sub CalculateCost()

        If chkCostPerUnitEntered.Checked() = True Then

            numTotalCost.ValidText = numQuantity.Value * numCostPerUnit.Value

        Else

            If numQuantity.Value <> 0 Then

                numCostPerUnit.ValidText = numTotalCost.Value / numQuantity.Value

            Else
                numTotalCost.ValidText = 0

            End If

        End If

    End Sub

    ''' <summary>
    ''' The meter type text must match these literals exactly. For an odometer, 300 ÷ 12 gives 25
    ''' MPG. For an hour meter the ratio is inverted and the label switches to GPH, so 12 ÷ 4 gives
    ''' 3. A zero divisor or an unknown meter type yields 0.
    ''' </summary>
    Private Sub CalculateMPG()

        Select Case txtMeterType.Text

            Case "ODOMETER", "OTHER METER"

                lblMPG.Text = clsFormLabels.MPG

                If numQuantity.Value <> 0 Then

                    numMPG.ValidText = numReadingChange.Value / numQuantity.Value

                Else

                    numMPG.ValidText = 0

                End If

            Case "HOUR METER"

                lblMPG.Text = clsFormLabels.GPH

                If numReadingChange.Value <> 0 Then

                    numMPG.ValidText = numQuantity.Value / numReadingChange.Value

                Else

                    numMPG.ValidText = 0

                End If

            Case Else

                lblMPG.Text = clsFormLabels.MPG
                numMPG.ValidText = 0

        End Select

    End Sub

    ''' <summary>
    ''' Checked means the new reading is typed, so change = new − last, for example 1500 − 1200 =
    ''' 300. Unchecked means the change is typed, so new = last + change. Either way MPG is
    ''' refreshed afterwards.
    ''' </summary>
    Private Sub CalculateReading()

        If chkMeterReading.Checked = True Then

            numReadingChange.ValidText = numNewReading.Value - numLastReading.Value

        Else

            numNewReading.ValidText = numLastReading.Value + numReadingChange.Value

        End If

        CalculateMPG()

    End Sub

    ''' <summary>
    ''' In read-only mode all three controls are locked and the method stops there. For a tank
    ''' purchase only the unit cost can be typed and the checkbox is locked. For an outside purchase
    ''' the checkbox picks unit cost or total, and the other field is disabled because CalculateCost
    ''' derives it.
    ''' </summary>
    Private Sub EnableCostFields()

        If IsReadOnly Then

            chkCostPerUnitEntered.Enabled = False
            numCostPerUnit.Enabled = False
            numTotalCost.Enabled = False
            Exit Sub

        End If

        If chkOutsidePurchase.Checked = False Then

            chkCostPerUnitEntered.Enabled = False
            numCostPerUnit.Enabled = True
            numTotalCost.Enabled = False

        Else

            If chkCostPerUnitEntered.Checked = True Then

                chkCostPerUnitEntered.Enabled = True
                numCostPerUnit.Enabled = True
                numTotalCost.Enabled = False

            Else

                chkCostPerUnitEntered.Enabled = True
                numCostPerUnit.Enabled = False
                numTotalCost.Enabled = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' Last reading is left to EnableFields. Here the checkbox makes exactly one of new reading and
    ''' reading change editable, and that one is the input CalculateReading uses.
    ''' </summary>
    Private Sub EnableReadingFields()

        If IsReadOnly Then

            numReadingChange.Enabled = False
            numNewReading.Enabled = False
            Exit Sub

        End If

        If chkMeterReading.Checked = True Then

            numReadingChange.Enabled = False
            numNewReading.Enabled = True

        Else

            numReadingChange.Enabled = True
            numNewReading.Enabled = False

        End If

    End Sub

End Class
