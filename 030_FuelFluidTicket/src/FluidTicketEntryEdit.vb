' Drives an entry form for fuel and fluid tickets, where a unit is filled from a tank or from an
' outside vendor, and keeps the meter, cost and mileage fields consistent with each other. BindRow
' copies the current data row into the controls and loads the unit's defaults, and SaveRow writes
' the controls back. Validation and selection handlers between those two steps recompute the
' dependent values through CalculateCost, CalculateReading, CalculateMPG and DisplayErrorMessage.
' The Enable* helpers decide which of each pair of linked fields the user may type into. The
' defaults set in SetControlProperties and the values kept from the last save are reused when the
' next record is added.
Option Explicit On


Imports FuelSharedCmds
Imports FuelStrings
Imports FuelStandardClass
Imports FuelStdEditCtrl
Imports FuelListBox
Imports FuelControls


''' <summary>
''' Edit control for a single ticket row. The lookup objects below hold the records last fetched for
''' the selected unit, tank, type of fluid and meter, and several methods read their properties
''' after those records are loaded.
''' </summary>
Public Class FluidTicketEntryEdit
    Inherits EditControl
    ''' <summary>
    ''' Holds the currently selected unit's record. Its meter IDs, last meter values, MPG limits and
    ''' tank size are read by GetMeterNumber, CalculateReading and DisplayErrorMessage, so it must
    ''' be loaded before they run.
    ''' </summary>
    Private clsUnit As New UnitMasterTable
    ''' <summary>
    ''' Supplies the default option flags and the maximum reading-change limits that
    ''' DisplayErrorMessage checks.
    ''' </summary>
    Private clsSystem As New SystemControlTable
    Private clsTank As New TankCodeTable
    Private clsMeter As New GetMeterClass
    Private clsTypeFluid As New TypeFluidCodeTable
    Private clsGroupLabels As New GroupLabels

    ''' <summary>
    ''' Default reading and ticket dates for new records. They start at the current time and are
    ''' overwritten on each save, so the next added ticket starts with the dates just entered.
    ''' </summary>
    Private d_ReadingDate As Date = Now()
    Private d_TicketDate As Date = Now()
    ''' <summary>
    ''' Default checkbox states for added records. SetControlProperties loads them from system
    ''' settings, and SaveRow updates them so that a new ticket repeats the previous ticket's
    ''' choices.
    ''' </summary>
    Private b_MeterReading As Boolean = True
    Private b_OutsidePurchase As Boolean = True
    Private b_CostPerUnitEntered As Boolean = True
    ''' <summary>
    ''' ID of the unit's meter that matches the selected meter type. GetMeterNumber sets it,
    ''' CalculateReading passes it to the last-reading lookup, and SaveRow stores it.
    ''' </summary>
    Private intMeterNumber As Integer = 0
    ''' <summary>
    ''' Unit of measure saved with the ticket. It comes from the type of fluid for outside
    ''' purchases, or from the tank record when a tank is chosen.
    ''' </summary>
    Private strFluidUnitOfMeasure As String = Space(0)

    ''' <Summary>
    ''' Initializes a new instance of the <see cref="FluidTicketEntryEdit" /> class.
    ''' </Summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Editing either the new reading or the change recomputes the other value, then the MPG and
    ''' the warnings.
    ''' </summary>
    Private Sub numNewReading_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles numNewReading.Validated
        CalculateReading()
    End Sub

    Private Sub numReadingChange_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles numReadingChange.Validated
        CalculateReading()
    End Sub

    ''' <summary>
    ''' The type-of-fluid list is only enabled for outside purchases. For tank tickets the unit of
    ''' measure comes from the tank instead, so a code change while the list is disabled is ignored.
    ''' </summary>
    Private Sub listTypeFluid_SelectedCodeChanged() Handles listTypeFluid.SelectedCodeChanged
        If listTypeFluid.Enabled Then
            clsTypeFluid.GetTypeFluidRecord(listTypeFluid.Value)
            strFluidUnitOfMeasure = clsTypeFluid.UnitOfMeasure
        End If
    End Sub


    ''' <summary>
    ''' Loads the chosen unit and copies its default codes, meter type and fuel-tax flag into the
    ''' form. GetMeterNumber must run after cmbMeterType.Text is assigned, because it reads that
    ''' text together with the newly loaded unit.
    ''' </summary>
    Private Sub listUnitID_SelectedCodeChanged() Handles listUnitID.SelectedCodeChanged
        clsUnit.GetUnitRecord(listUnitID.Value)

        ' Assign the defaults to the screen
        listTaxCode.Text = clsUnit.TaxCode
        listTaxCode.PrimaryKey = clsUnit.TaxID
        listDepartmentCode.Text = clsUnit.DepartmentCode
        listDepartmentCode.PrimaryKey = clsUnit.DepartmentID
        listEmployeeCode.Text = clsUnit.EmployeeCode
        listEmployeeCode.PrimaryKey = clsUnit.EmployeeID
        listLocationCode.Text = clsUnit.LocationCode
        listLocationCode.PrimaryKey = clsUnit.LocationID

        listTypeFluid.Text = clsUnit.TypeFluidCode
        listTypeFluid.PrimaryKey = clsUnit.TypeFluidID
        txtManufacturer.Text = clsUnit.ManufacturerCode
        txtModel.Text = clsUnit.ModelCode
        cmbMeterType.Text = clsUnit.PrimaryMeter
        cmbTypeUse.Text = clsUnit.OnOffRoadUse
        chkFuelTaxRpt.Checked = clsUnit.FuelTaxReport
        GetMeterNumber()

    End Sub

    ''' <summary>
    ''' In tank mode, choosing a tank copies its fluid type, cost and unit of measure, and forces
    ''' cost-per-unit entry on. For vendors nothing is copied. In both cases the field enabling is
    ''' refreshed.
    ''' </summary>
    Private Sub listTankVendor_SelectedCodeChanged() Handles listTankVendor.SelectedCodeChanged
        If Not IsReadOnly Then
            ' If it is a tank then assign the defaults
            If Not chkOutsidePurchase.Checked Then

                clsTank.GetTankRecord(listTankVendor.Value)
                chkCostPerUnitEntered.Checked = True
                listTypeFluid.PrimaryKey = clsTank.TypeFluidID
                listTypeFluid.ValidText = clsTank.TypeFluidCode
                numCostPerUnit.ValidText = clsTank.FuelCost
                strFluidUnitOfMeasure = clsTank.UnitOfMeasure

            End If
            EnableCostFields()
        End If
    End Sub

    ''' <summary>
    ''' Switching between entering a new reading and entering a change flips which field is
    ''' editable, then recalculates from the field that stays as input.
    ''' </summary>
    Private Sub chkMeterReading_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkMeterReading.CheckedChanged
        EnableReadingFields()
        CalculateReading()
    End Sub

    Private Sub chkCostPerUnitEntered_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkCostPerUnitEntered.CheckedChanged
        EnableCostFields()
    End Sub

    ''' <summary>
    ''' Repoints the tank/vendor list at the other source table and clears its selection so that a
    ''' key from the old table is not kept. Vendor mode restores the remembered cost-entry
    ''' preference, while tank mode always uses the tank's cost per unit.
    ''' </summary>
    Private Sub chkOutsidePurchase_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkOutsidePurchase.CheckedChanged
        If Not IsReadOnly Then
            If chkOutsidePurchase.Checked Then
                lblTankCode.Text = clsFormLabels.VendorCode
                listTankVendor.InitializeListBox(ConnectionClass, "Vendor Code Table", "")
                listTankVendor.PrimaryKey = 0
                listTankVendor.ValidText = Space(0)
                listTypeFluid.Enabled = True
                chkCostPerUnitEntered.Checked = b_CostPerUnitEntered
            Else
                lblTankCode.Text = clsFormLabels.TankCode
                listTankVendor.InitializeListBox(ConnectionClass, "Tank Code Table", "")
                listTankVendor.PrimaryKey = 0
                listTankVendor.ValidText = Space(0)
                listTypeFluid.Enabled = False
                chkCostPerUnitEntered.Checked = True
            End If
            EnableCostFields()
        End If
    End Sub

    ''' <summary>
    ''' Quantity feeds the cost, the MPG and the tank-size warning, so all three are refreshed.
    ''' Cost-field validation only affects cost.
    ''' </summary>
    Private Sub numQuantity_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles numQuantity.Validated
        CalculateCost()
        CalculateMPG()
        DisplayErrorMessage()
    End Sub

    Private Sub numCostPerUnit_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles numCostPerUnit.Validated
        CalculateCost()
    End Sub

    Private Sub numTotalCost_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles numTotalCost.Validated
        CalculateCost()
    End Sub

    ''' <summary>
    ''' A different meter type selects a different meter ID and a different stored last value, so
    ''' the meter number must be refreshed before the reading is recalculated.
    ''' </summary>
    Private Sub cmbMeterType_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbMeterType.SelectedValueChanged
        GetMeterNumber()
        CalculateReading()
        CalculateMPG()
    End Sub


    ''' <summary>
    ''' Copies the current row into the controls. Added records take the option flags and dates from
    ''' the remembered defaults, and existing records take them from the row.
    ''' </summary>
    Private Sub FluidTicketEntryEdit_BindRow() Handles Me.BindRow
        Dim rowView As DataRowView = clsData.CurrentRow

        chkTagged.ValidValue = rowView("Tagged")
        chkFuelTaxRpt.ValidValue = rowView("FuelTaxReport")

        If clsData.AddingRecord Then
            chkMeterReading.ValidValue = b_MeterReading
            chkOutsidePurchase.ValidValue = b_OutsidePurchase
            chkCostPerUnitEntered.ValidValue = b_CostPerUnitEntered
        Else
            chkMeterReading.ValidValue = rowView("MeterReading")
            chkOutsidePurchase.ValidValue = rowView("OutsidePurchase")
            chkCostPerUnitEntered.ValidValue = rowView("CostPerUnitEntered")
        End If

        ' The list source and its label must match the outside-purchase flag before the tank or
        ' vendor key is assigned below.
        If chkOutsidePurchase.Checked Then
            listTankVendor.InitializeListBox(ConnectionClass, "Vendor Code Table", "")
            lblTankCode.Text = clsFormLabels.VendorCode
        Else
            listTankVendor.InitializeListBox(ConnectionClass, "Tank Code Table", "")
            lblTankCode.Text = clsFormLabels.TankCode
        End If

        numTicketID.ValidText = rowView("TicketID")
        txtTransactionNO.ValidText = rowView("PumpTransactionNo")

        ' Assign the dates
        If (Not clsData.AddingRecord) And (IsDate(rowView("ReadingDate"))) Then
            dReadingDate.ValidText = CDate(rowView("ReadingDate")).ToShortDateString
            tReadingTime.ValidText = CDate(rowView("ReadingDate")).ToShortTimeString
            dTicketDate.ValidText = rowView("TicketDate")
        Else
            dReadingDate.ValidText = d_ReadingDate.ToShortDateString
            tReadingTime.ValidText = d_ReadingDate.ToShortTimeString
            dTicketDate.ValidText = d_TicketDate.ToShortDateString
        End If
        listUnitID.PrimaryKey = rowView("UnitID")
        listUnitID.ValidText = rowView("UnitCode")
        listTypeFluid.PrimaryKey = rowView("TypeFluidID")
        listTypeFluid.ValidText = rowView("TypeFluidCode")


        ' Tank tickets keep their key in TankID/TankCode and vendor tickets in
        ' VendorID/VendorCode, so the column pair is chosen by the flag set above.
        If Not chkOutsidePurchase.Checked Then
            listTankVendor.PrimaryKey = rowView("TankID")
            listTankVendor.ValidText = rowView("TankCode")
        Else
            listTankVendor.PrimaryKey = rowView("VendorID")
            listTankVendor.ValidText = rowView("VendorCode")
        End If

        numQuantity.ValidText = rowView("Quantity")
        numCostPerUnit.ValidText = rowView("CostPerUnit")
        numTotalCost.ValidText = rowView("TotalCost")
        cmbMeterType.ValidText = rowView("MeterType")
        cmbTypeUse.ValidText = rowView("OnOffRoadUse")
        numNewReading.ValidText = rowView("NewReading")
        numLastReading.ValidText = rowView("LastReading")
        numReadingChange.ValidText = rowView("ReadingChange")
        numMPG.ValidText = rowView("MPG")

        listTaxCode.PrimaryKey = rowView("TaxID")
        listTaxCode.ValidText = rowView("TaxCode")
        listDepartmentCode.PrimaryKey = rowView("DepartmentID")
        listDepartmentCode.ValidText = rowView("DepartmentCode")
        listEmployeeCode.PrimaryKey = rowView("EmployeeID")
        listEmployeeCode.ValidText = rowView("EmployeeCode")
        listLocationCode.PrimaryKey = rowView("LocationID")
        listLocationCode.ValidText = rowView("LocationCode")

        ' Retrieve the defaults
        clsUnit.GetUnitRecord(listUnitID.Value)

        ' Assign the defaults
        txtManufacturer.Text = clsUnit.ManufacturerCode
        txtModel.Text = clsUnit.ModelCode

        ' Get the meter number
        GetMeterNumber()

        ' Enabling is set before recalculating. CalculateReading in turn runs CalculateMPG and
        ' DisplayErrorMessage, so the warning panel reflects the loaded row.
        EnableCostFields()
        EnableReadingFields()

        CalculateCost()
        CalculateReading()

        listUnitID.Focus()

    End Sub

    Private Sub FluidTicketEntryEdit_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        clsUnit = Nothing
        clsSystem = Nothing
        clsTank = Nothing
        clsMeter = Nothing
        clsTypeFluid = Nothing
        clsGroupLabels = Nothing

    End Sub

    ''' <summary>
    ''' A read-only form forces every field off whatever value is requested. Ticket ID, model,
    ''' manufacturer, current location, last reading and MPG are always display-only, and the
    ''' reading and cost fields are delegated to their own helpers.
    ''' </summary>
    Private Sub FluidTicketEntryEdit_EnableFields(ByVal value As Boolean) Handles Me.EnableFields
        If IsReadOnly Then value = False
        chkTagged.Enabled = value
        chkFuelTaxRpt.Enabled = value
        chkMeterReading.Enabled = value
        chkOutsidePurchase.Enabled = value
        chkCostPerUnitEntered.Enabled = value

        numTicketID.Enabled = False
        txtTransactionNO.Enabled = value
        txtCurrentLocation.Enabled = False
        dTicketDate.Enabled = value
        dReadingDate.Enabled = value
        tReadingTime.Enabled = value
        listUnitID.Enabled = value

        txtModel.Enabled = False
        txtManufacturer.Enabled = False

        numQuantity.Enabled = value
        cmbMeterType.Enabled = value
        cmbTypeUse.Enabled = value

        numLastReading.Enabled = False
        numMPG.Enabled = False

        listTaxCode.Enabled = value
        listDepartmentCode.Enabled = value
        listEmployeeCode.Enabled = value
        listLocationCode.Enabled = value

        EnableReadingFields()
        EnableCostFields()
        CalculateCost()

    End Sub

    ''' <summary>
    ''' When the form is shown, a new record gets the default dates and focus on the reading date,
    ''' while an existing record gets focus on the unit.
    ''' </summary>
    Private Sub FluidTicketEntryEdit_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            If clsData.AddingRecord Then
                dReadingDate.ValidText = d_ReadingDate
                dTicketDate.ValidText = d_TicketDate
                dReadingDate.Focus()
            Else
                listUnitID.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the controls back to the current row and remembers the option flags and dates as
    ''' defaults for the next added record.
    ''' </summary>
    Private Sub FluidTicketEntryEdit_SaveRow() Handles Me.SaveRow
        Dim rowView As DataRowView = clsData.CurrentRow

        rowView("SystemID") = ConnectionClass.SystemID

        ' The flag follows the warning shown by the last DisplayErrorMessage run. Because the
        ' label sits in panelWarningMessage, it reports not visible whenever that panel is hidden.
        If lblWarningMessage.Visible Then
            rowView("Flagged") = 1
        Else
            rowView("Flagged") = 0
        End If

        rowView("Tagged") = chkTagged.ValidValue
        rowView("FuelTaxReport") = chkFuelTaxRpt.ValidValue

        rowView("MeterReading") = chkMeterReading.ValidValue
        b_MeterReading = chkMeterReading.Checked

        rowView("OutsidePurchase") = chkOutsidePurchase.ValidValue
        b_OutsidePurchase = chkOutsidePurchase.Checked

        rowView("CostPerUnitEntered") = chkCostPerUnitEntered.ValidValue
        b_CostPerUnitEntered = chkCostPerUnitEntered.Checked

        rowView("PumpTransactionNo") = txtTransactionNO.ValidText
        ' The ticket date keeps the chosen day but takes the current time of day, while the
        ' reading date below is built from the separate date and time controls.
        d_TicketDate = CDate(dTicketDate.UniversalDate.ToString & " " & Now.ToShortTimeString)

        rowView("TicketDate") = d_TicketDate

        d_ReadingDate = CDate(dReadingDate.UniversalDate.ToString & " " & tReadingTime.Value)


        rowView("ReadingDate") = d_ReadingDate

        rowView("FluidUnitOfMeasure") = strFluidUnitOfMeasure
        rowView("MeterNumber") = intMeterNumber

        rowView("UnitID") = listUnitID.Value
        rowView("TypeFluidID") = listTypeFluid.Value


        ' Only the active source's column gets the list value, and the other column is set to 1.
        If Not chkOutsidePurchase.Checked Then
            rowView("TankID") = listTankVendor.Value
            rowView("VendorID") = 1
        Else
            rowView("VendorID") = listTankVendor.Value
            rowView("TankID") = 1
        End If

        rowView("Quantity") = numQuantity.Value
        rowView("CostPerUnit") = numCostPerUnit.Value
        rowView("TotalCost") = numTotalCost.Value

        rowView("MeterType") = cmbMeterType.ValidText
        rowView("OnOffRoadUse") = cmbTypeUse.ValidText
        rowView("NewReading") = numNewReading.Value
        rowView("LastReading") = numLastReading.Value
        rowView("ReadingChange") = numReadingChange.Value

        ' Rounded to three decimals, the same precision numMPG displays.
        rowView("MPG") = Math.Round(numMPG.Value, 3)

        ' Other Tables
        rowView("TaxID") = listTaxCode.Value
        rowView("DepartmentID") = listDepartmentCode.Value
        rowView("EmployeeID") = listEmployeeCode.Value
        rowView("LocationID") = listLocationCode.Value
    End Sub

    ''' <summary>
    ''' Runs setup before any row is bound. Each lookup object gets the form's connection before the
    ''' system control record is read, and the meter-type strings added here must match the literals
    ''' tested in GetMeterNumber, CalculateReading, CalculateMPG and DisplayErrorMessage.
    ''' </summary>
    Private Sub FluidTicketEntryEdit_SetControlProperties() Handles Me.SetControlProperties

        ' Make sure that we have the rights connection for the class objects
        clsUnit.ConnectionClass = ConnectionClass
        clsSystem.ConnectionClass = ConnectionClass
        clsTank.ConnectionClass = ConnectionClass
        clsMeter.ConnectionClass = ConnectionClass
        clsTypeFluid.ConnectionClass = ConnectionClass

        ' Get the settings for the defaults
        clsSystem.GetSystemControlRecord()
        ' New tickets always default to entering a new reading, while the purchase and cost-entry
        ' defaults come from system control.
        b_MeterReading = True
        b_OutsidePurchase = clsSystem.FuelOutsidePurchase
        b_CostPerUnitEntered = clsSystem.FuelCostPerUnit

        ' GroupBox
        grpOptions.Text = clsGroupLabels.Options

        'Labels
        lblTagged.Text = clsFormLabels.Tagged
        lblFuelTaxReport.Text = clsFormLabels.FuelTaxReport
        lblMeterReading.Text = clsFormLabels.MeterReading
        lblOutsidePurchase.Text = clsFormLabels.OutsidePurchase
        lblCostPerUnitEntered.Text = clsFormLabels.CostPerUnitEntered

        lblTicketID.Text = clsFormLabels.TicketID
        lblTransactionNo.Text = clsFormLabels.TransactionNo
        lblModel.Text = clsFormLabels.Model
        lblManufacturer.Text = clsFormLabels.Manufacturer
        lblCurrentLocation.Text = clsFormLabels.CurrentLocation
        lblReadingDate.Text = clsFormLabels.ReadingDate
        lblTime.Text = clsFormLabels.Time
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

        ' Textboxes
        numTicketID.TypeNumber = 0
        numTicketID.DecimalPlaces = 0
        txtTransactionNO.MaxLength = 15
        dReadingDate.ValidateDateRange = True

        ' Comboboxes
        listUnitID.InitializeListBox(ConnectionClass, "Unit Master Table", "")

        listTypeFluid.InitializeListBox(ConnectionClass, "Type Fluid Code Table", "")
        listTankVendor.InitializeListBox(ConnectionClass, "Tank Code Table", "")

        numQuantity.TypeNumber = 1
        numQuantity.DecimalPlaces = 3
        numCostPerUnit.TypeNumber = 1
        numCostPerUnit.DecimalPlaces = 3
        numTotalCost.TypeNumber = 1
        numTotalCost.DecimalPlaces = 3
        cmbMeterType.Items.Add("ODOMETER")
        cmbMeterType.Items.Add("HOUR METER")
        cmbMeterType.Items.Add("OTHER METER")
        cmbMeterType.Items.Add("FUEL METER")
        cmbTypeUse.Items.Add("ROAD")
        cmbTypeUse.Items.Add("OFF ROAD")
        numNewReading.TypeNumber = 1
        numNewReading.DecimalPlaces = 1
        numLastReading.TypeNumber = 1
        numLastReading.DecimalPlaces = 1
        numReadingChange.TypeNumber = 1
        numReadingChange.DecimalPlaces = 1
        numMPG.TypeNumber = 1
        numMPG.DecimalPlaces = 3

        ' Other Tables
        listTaxCode.InitializeListBox(ConnectionClass, "Tax Code Table", "")
        listDepartmentCode.InitializeListBox(ConnectionClass, "Department Code Table", "")
        listEmployeeCode.InitializeListBox(ConnectionClass, "Employee Master Table", "")
        listLocationCode.InitializeListBox(ConnectionClass, "Location Code Table", "")

    End Sub

    ''' <summary>
    ''' Builds one warning text from four independent checks and shows or hides the warning panel.
    ''' SaveRow reads the result to set Flagged.
    ''' </summary>
    Private Sub DisplayErrorMessage()
        ' Error Messages
        ' ErrorMeterLessThanMax
        ' ErrorMPG1()
        ' ErrorMPG2()
        ' ErrorExceedsMax()
        ' ErrorFuelTankSize()
        Dim strPrimaryMsg As String = Space(0)
        Dim strMpgMsg As String = Space(0)
        Dim strMaxMsg As String = Space(0)
        Dim strTankMsg As String = Space(0)
        Dim strErrorMsg As String = Space(0)

        ' Perform the edit check on the meter reading
        If Not chkMeterReading.Checked And numReadingChange.Value = 0 Then
            panelWarningMessage.Visible = False
            Exit Sub
        End If

        ' A new reading below the unit's stored last value for that meter type produces the
        ' primary message, with the stored value formatted to one decimal place.
        Select Case cmbMeterType.Text
            Case "ODOMETER"
                If numNewReading.Value < clsUnit.LastOdometer Then
                    strPrimaryMsg = clsMessageText.ErrorMeterLessThanMax & "  -  " & FormatNumber(clsUnit.LastOdometer, 1, TriState.False, TriState.True, TriState.True)
                End If

            Case "HOUR METER"
                If numNewReading.Value < clsUnit.LastHourMeter Then
                    strPrimaryMsg = clsMessageText.ErrorMeterLessThanMax & "  -  " & FormatNumber(clsUnit.LastHourMeter, 1, TriState.False, TriState.True, TriState.True)
                End If

            Case "OTHER METER"
                If numNewReading.Value < clsUnit.LastOtherMeter Then
                    strPrimaryMsg = clsMessageText.ErrorMeterLessThanMax & "  -  " & FormatNumber(clsUnit.LastOtherMeter, 1, TriState.False, TriState.True, TriState.True)
                End If

            Case "FUEL METER"
                ' No edit check for fuel meters

        End Select

        ' Perform the MPG check
        If (numMPG.Value < clsUnit.MinMPG And clsUnit.MinMPG > 0) Or (numMPG.Value > clsUnit.MaxMPG And clsUnit.MaxMPG > 0) Then
            strMpgMsg &= clsMessageText.ErrorMPG1 & clsUnit.MinMPG & clsMessageText.ErrorMPG2 & clsUnit.MaxMPG & "!"
        End If

        ' Perform the check for the maximum miles or hours
        If cmbMeterType.Text = "ODOMETER" And clsSystem.FuelMaxMiles > 0 And numReadingChange.Value > clsSystem.FuelMaxMiles Then
            strMaxMsg += clsMessageText.ErrorExceedsMax & CStr(clsSystem.FuelMaxMiles) & "!"
        ElseIf cmbMeterType.Text = "OTHER METER" And clsSystem.FuelMaxOther > 0 And numReadingChange.Value > clsSystem.FuelMaxOther Then
            strMaxMsg += clsMessageText.ErrorExceedsMax & CStr(clsSystem.FuelMaxOther) & "!"
        ElseIf cmbMeterType.Text = "HOUR METER" And clsSystem.FuelMaxHours > 0 And numReadingChange.Value > clsSystem.FuelMaxHours Then
            strMaxMsg += clsMessageText.ErrorExceedsMax & CStr(clsSystem.FuelMaxHours) & "!"
        End If

        ' Perform the tank size edit check
        If numQuantity.Value > clsUnit.FuelTankSize And clsUnit.FuelTankSize > 0 Then
            strTankMsg = clsMessageText.ErrorFuelTankSize
        End If

        ' Build the error message
        ' Put the important information first
        If strPrimaryMsg <> Space(0) Then
            strErrorMsg = strPrimaryMsg
        End If
        If strMpgMsg <> Space(0) Then
            If strErrorMsg <> Space(0) Then
                strErrorMsg &= vbCrLf
            End If
            strErrorMsg &= strMpgMsg
        End If
        If strMaxMsg <> Space(0) Then
            If strErrorMsg <> Space(0) Then
                strErrorMsg &= vbCrLf
            End If
            strErrorMsg &= strMaxMsg
        End If
        If strTankMsg <> Space(0) Then
            If strErrorMsg <> Space(0) Then
                strErrorMsg &= vbCrLf
            End If
            strErrorMsg &= strTankMsg
        End If

        If strErrorMsg <> Space(0) Then
            lblWarningMessage.Text = Trim(strErrorMsg)
            panelWarningMessage.Visible = True
        Else
            panelWarningMessage.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Derives one cost field from the other, depending on which one the user enters. With cost per
    ''' unit entered, a quantity of 12.5 at 3.2 gives a total of 40. With the total entered, 40 over
    ''' 12.5 gives 3.2 per unit. With the total entered and a quantity of zero, the total is set to
    ''' 0 instead of dividing.
    ''' </summary>
    Private Sub CalculateCost()

        If chkCostPerUnitEntered.Checked Then
            numTotalCost.ValidText = numQuantity.Value * numCostPerUnit.Value
        Else
            If numQuantity.Value <> 0 Then
                numCostPerUnit.ValidText = numTotalCost.Value / numQuantity.Value
            Else
                If chkCostPerUnitEntered.Checked Then
                    numCostPerUnit.ValidText = 0
                Else
                    numTotalCost.ValidText = 0
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' For odometer and other meters the value is distance per unit of fuel: a change of 300 over
    ''' 12 gives 25. For hour meters the label switches to GPH and the value is fuel per hour: 30
    ''' over a change of 10 gives 3. A zero divisor or any other meter type gives 0.
    ''' </summary>
    Private Sub CalculateMPG()

        ' Perform the MPG calculation
        Select Case cmbMeterType.Text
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
    ''' Fills in the last reading and then derives either the change or the new reading, whichever
    ''' the user did not enter. It then refreshes the MPG and the warnings.
    ''' </summary>
    Private Sub CalculateReading()
        Dim d_Reading As Date

        ' Without a valid reading date and time the lookup cannot be made, so the method returns
        ' and leaves the reading fields, MPG and warnings as they were.
        If Not IsDate(dReadingDate.UniversalDate) Or Not IsDate(tReadingTime.Value) Then Exit Sub

        ' Get the reading date
        d_Reading = CDate(dReadingDate.UniversalDate.ToString & " " & tReadingTime.Value)

        ' Calculate the meter reading
        If chkMeterReading.Checked Then

            ' If the meter lookup finds a prior reading for this unit, fluid, meter and time, that
            ' value is used. Otherwise the unit's stored last value for the selected meter type is
            ' used.
            If clsMeter.GetLastReading(listUnitID.Value, listTypeFluid.Value, intMeterNumber, d_Reading, cmbMeterType.Text, numNewReading.Value, numTicketID.Value) Then
                numLastReading.ValidText = clsMeter.LastReading
            Else
                Select Case cmbMeterType.Text
                    Case "ODOMETER"
                        numLastReading.ValidText = clsUnit.LastOdometer

                    Case "HOUR METER"
                        numLastReading.ValidText = clsUnit.LastHourMeter

                    Case "OTHER METER"
                        numLastReading.ValidText = clsUnit.LastOtherMeter

                    Case "FUEL METER"
                        numLastReading.ValidText = clsUnit.LastFuelMeter

                End Select
            End If
            ' With a new reading entered, the change is derived from it: new 15300 and last 15000
            ' give 300.
            numReadingChange.ValidText = numNewReading.Value - numLastReading.Value
        Else

            ' The new reading is not known yet in this branch, so a fixed constant is passed in
            ' its place.
            If clsMeter.GetLastReading(listUnitID.Value, listTypeFluid.Value, intMeterNumber, d_Reading, cmbMeterType.Text, 100000000, numTicketID.Value) Then
                numLastReading.ValidText = clsMeter.LastReading
            Else
                Select Case cmbMeterType.Text
                    Case "ODOMETER"
                        numLastReading.ValidText = clsUnit.LastOdometer

                    Case "HOUR METER"
                        numLastReading.ValidText = clsUnit.LastHourMeter

                    Case "OTHER METER"
                        numLastReading.ValidText = clsUnit.LastOtherMeter

                    Case "FUEL METER"
                        numLastReading.ValidText = clsUnit.LastFuelMeter

                End Select
            End If
            ' With the change entered, the new reading is derived from it: last 15000 and change
            ' 300 give 15300.
            numNewReading.ValidText = numLastReading.Value + numReadingChange.Value

        End If

        ' Calculate the MPG
        CalculateMPG()

        ' Calculate the validation message
        DisplayErrorMessage()

    End Sub

    ''' <summary>
    ''' Three editable states. Read-only locks everything. A tank purchase leaves only the tank
    ''' choice open, because fluid and cost come from the tank. An outside purchase opens either the
    ''' cost per unit or the total cost, depending on the checkbox, and CalculateCost derives the
    ''' other.
    ''' </summary>
    Private Sub EnableCostFields()
        If IsReadOnly Then
            listTankVendor.Enabled = False
            listTypeFluid.Enabled = False
            chkCostPerUnitEntered.Enabled = False
            numCostPerUnit.Enabled = False
            numTotalCost.Enabled = False
        Else
            If Not chkOutsidePurchase.Checked Then
                ' The cost fields are disabled
                listTankVendor.Enabled = True
                listTypeFluid.Enabled = False
                chkCostPerUnitEntered.Enabled = False
                numCostPerUnit.Enabled = False
                numTotalCost.Enabled = False
            Else
                If chkCostPerUnitEntered.Checked Then
                    ' The cost per unit has been entered by the user
                    listTankVendor.Enabled = True
                    listTypeFluid.Enabled = True
                    chkCostPerUnitEntered.Enabled = True
                    numCostPerUnit.Enabled = True
                    numTotalCost.Enabled = False
                Else
                    ' The total cost has been entered by the user
                    listTankVendor.Enabled = True
                    listTypeFluid.Enabled = True
                    chkCostPerUnitEntered.Enabled = True
                    numCostPerUnit.Enabled = False
                    numTotalCost.Enabled = True
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Exactly one of the new reading and the change is editable, matching the direction that
    ''' CalculateReading computes.
    ''' </summary>
    Private Sub EnableReadingFields()
        If IsReadOnly Then
            numReadingChange.Enabled = False
            numNewReading.Enabled = False
        Else
            ' If the meter reading is selected then enable the new reading otherwise enable the change in the meter
            If chkMeterReading.Checked Then
                numReadingChange.Enabled = False
                numNewReading.Enabled = True
            Else
                numReadingChange.Enabled = True
                numNewReading.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps the selected meter type to the matching meter ID on the loaded unit. Any other text
    ''' leaves the previous meter number unchanged.
    ''' </summary>
    Private Sub GetMeterNumber()
        Select Case cmbMeterType.Text
            Case "ODOMETER"
                intMeterNumber = clsUnit.OdometerID
            Case "HOUR METER"
                intMeterNumber = clsUnit.HourMeterID
            Case "OTHER METER"
                intMeterNumber = clsUnit.OtherMeterID
            Case "FUEL METER"
                intMeterNumber = clsUnit.FuelMeterID
        End Select
    End Sub

End Class
