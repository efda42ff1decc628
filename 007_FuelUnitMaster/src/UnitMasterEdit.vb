' Provides the edit panel for a unit master record: it copies the current data row into the form's
' controls, writes them back on save, and locks or unlocks fields as the editor's state changes.
' Each piece of work runs as a handler for an event raised by the inherited EditControl, so the
' base class decides when binding, enabling, saving and setup happen. SetControlProperties fills
' the lookup lists and combo items, sets input limits and gives the unit-count helper its
' connection, which BindRow and the new-record check then rely on. BindRow and SaveRow are mirror
' images over the same columns, except for the four meter blocks, whose update stamps SaveRow
' recomputes rather than copying back.
Imports FuelSharedCmds
Imports FuelStrings
Imports FuelStandard
Imports FuelStandardClass
Imports FuelStdEditCtrl

Public Class UnitMasterEdit
    Inherits EditControl

    ''' <summary>
    ''' Counts the existing units for the new-record check; it receives its connection in
    ''' SetControlProperties.
    ''' </summary>
    Private cmdUnitCount As New UnitCountClass

    ''' <summary>
    ''' Holds the caption text for the group box and tab pages set in SetControlProperties; both are
    ''' released in the Disposed handler.
    ''' </summary>
    Private clsGroupLabels As New GroupLabels
    Private clsTabLabels As New TabLabels

    ''' <summary>
    ''' Loads every control from clsData.CurrentRow. Lookup lists get both the display code and the
    ''' key ID, because SaveRow later reads only the ID back through each list's Value.
    ''' </summary>
    Private Sub UnitMasterEdit_BindRow() Handles Me.BindRow
        Dim drvData As DataRowView = clsData.CurrentRow

        ' On a new record, both tab strips return to their first page so that editing starts on
        ' the general and first meter tabs.
        If clsData.AddingRecord Then
            tabMeterInfo.SelectedIndex = 0
            tabUnitMaster.SelectedIndex = 0
        End If

        'General Info
        Me.txtUnitID.ValidText = drvData.Item("UnitCode")
        chkActive.ValidValue = drvData("Active")
        listStatusCode.ValidText = drvData("UnitStatusCode")
        listStatusCode.PrimaryKey = drvData("UnitStatusID")

        txtVinNumber.ValidText = drvData("VINNumber")
        txtTagNumber.ValidText = drvData("TagNumber")
        txtTitleNumber.ValidText = drvData("TitleNumber")
        txtTitleState.ValidText = drvData("TitleState")

        listManufacturer.ValidText = drvData("ManufacturerCode")
        listManufacturer.PrimaryKey = drvData("ManufacturerID")

        listModel.ValidText = drvData("ModelCode")
        listModel.PrimaryKey = drvData("ModelID")

        numModelYear.ValidText = drvData("ModelYear")

        listDepartment.ValidText = drvData("DepartmentCode")
        listDepartment.PrimaryKey = drvData("DepartmentID")
        listLocation.ValidText = drvData("LocationCode")
        listLocation.PrimaryKey = drvData("LocationID")
        listEmployee.ValidText = drvData("EmployeeCode")
        listEmployee.PrimaryKey = drvData("EmployeeID")
        listTax.ValidText = drvData("TaxCode")
        listTax.PrimaryKey = drvData("TaxID")

        'Fuel Tab and Fuel Meters
        cmbPrimaryMeter.ValidText = drvData("PrimaryMeter")
        cmbTypeUse.ValidText = drvData("OnOffRoadUse")
        listTypeFuel.ValidText = drvData("TypeFluidCode")
        listTypeFuel.PrimaryKey = drvData("TypeFluidId")

        txtFuelCard.ValidText = drvData("FuelCard")
        numFuelTankSize.ValidText = drvData("FuelTankSize")
        chkFuelTaxReport.ValidValue = drvData("FuelTaxReport")

        ' Existing records show the stored meter readings. New records have no meter history, so
        ' the Else branch supplies starting values instead.
        If Not clsData.AddingRecord Then
            numOdometerNumber.ValidText = drvData("OdometerID")
            dOdometerStartDate.ValidText = drvData("OdometerDate")
            txtOdometerUpdate.ValidText = drvData("OdometerUpdate")
            numLastOdometer.ValidText = drvData("LastOdometer")

            numHourNumber.ValidText = drvData("HourMeterID")
            dHourStartDate.ValidText = drvData("HourMeterDate")
            txtHourMeterUpdate.ValidText = drvData("HourMeterUpdate")
            numLastHourMeter.ValidText = drvData("LastHourMeter")

            numFuelNumber.ValidText = drvData.Item("FuelMeterID")
            dFuelStartDate.ValidText = drvData("FuelMeterDate")
            txtFuelMeterUpdate.ValidText = drvData("FuelMeterUpdate")
            numLastFuelMeter.ValidText = drvData("LastFuelMeter")

            numOtherNumber.ValidText = drvData.Item("OtherMeterID")
            dOtherStartDate.ValidText = drvData("OtherMeterDate")
            txtOtherMeterUdpate.ValidText = drvData("OtherMeterUpdate")
            numLastOtherMeter.ValidText = drvData("LastOtherMeter")
        Else
            ' Each meter on a new unit starts as meter number 1 with a reading of 0. The start
            ' date is today's short date and the update stamp is the current time. For example,
            ' adding a unit at 9:15 shows today's date in all four start-date fields and 0 in all
            ' four reading fields.
            numOdometerNumber.ValidText = 1
            dOdometerStartDate.ValidText = Now.ToShortDateString
            txtOdometerUpdate.ValidText = Now
            numLastOdometer.ValidText = 0

            numHourNumber.ValidText = 1
            dHourStartDate.ValidText = Now.ToShortDateString
            txtHourMeterUpdate.ValidText = Now
            numLastHourMeter.ValidText = 0

            numFuelNumber.ValidText = 1
            dFuelStartDate.ValidText = Now.ToShortDateString
            txtFuelMeterUpdate.ValidText = Now
            numLastFuelMeter.ValidText = 0

            numOtherNumber.ValidText = 1
            dOtherStartDate.ValidText = Now.ToShortDateString
            txtOtherMeterUdpate.ValidText = Now
            numLastOtherMeter.ValidText = 0
        End If

        'Note
        txtNotes.ValidText = drvData("Notes")

    End Sub


    Private Sub UnitMasterEdit_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        cmdUnitCount = Nothing
        clsGroupLabels = Nothing
        clsTabLabels = Nothing
    End Sub

    ''' <summary>
    ''' Applies the editor's enabled state to the fields. value turns on most inputs, but the unit
    ''' ID and the meter identity fields follow their own rules.
    ''' </summary>
    Private Sub UnitMasterEdit_EnableFields(ByVal value As Boolean) Handles Me.EnableFields

        'General Info
        If clsData.PrimaryCode <> "UNKNOWN" Then
            Me.txtUnitID.Enabled = clsData.AddingRecord
            Me.chkActive.Enabled = value
        Else
            Me.chkActive.Enabled = False
            Me.txtUnitID.Enabled = False
        End If
        listStatusCode.Enabled = value
        listStatusCode.Enabled = value

        txtVinNumber.Enabled = value
        txtTagNumber.Enabled = value
        txtTitleNumber.Enabled = value
        txtTitleState.Enabled = value

        listManufacturer.Enabled = value
        listModel.Enabled = value

        numModelYear.Enabled = value

        listDepartment.Enabled = value
        listLocation.Enabled = value
        listEmployee.Enabled = value
        listTax.Enabled = value

        'Fuel Tab and Fuel Meters
        cmbPrimaryMeter.Enabled = value
        cmbTypeUse.Enabled = value
        listTypeFuel.Enabled = value

        txtFuelCard.Enabled = value
        numFuelTankSize.Enabled = value
        chkFuelTaxReport.Enabled = value


        ' Meter number, start date and last-update stamp are never editable here; only the last
        ' reading of each meter follows value. SetControlProperties also disables these same
        ' fields at setup.
        numOdometerNumber.Enabled = False
        dOdometerStartDate.Enabled = False
        txtOdometerUpdate.Enabled = False
        numLastOdometer.Enabled = value

        numHourNumber.Enabled = False
        dHourStartDate.Enabled = False
        txtHourMeterUpdate.Enabled = False
        numLastHourMeter.Enabled = value

        numFuelNumber.Enabled = False
        dFuelStartDate.Enabled = False
        txtFuelMeterUpdate.Enabled = False
        numLastFuelMeter.Enabled = value

        numOtherNumber.Enabled = False
        dOtherStartDate.Enabled = False
        txtOtherMeterUdpate.Enabled = False
        numLastOtherMeter.Enabled = value
        'Note
        txtNotes.Enabled = value

        ' Returns the cursor to the unit ID box after every enable pass, even when that box is
        ' disabled.
        Me.txtUnitID.Focus()

    End Sub

    ''' <summary>
    ''' Decides whether a new record may be added. The count check runs only when
    ''' ConnectionClass.BasicSystem is False. When it is True, this handler never assigns
    ''' NewRecordsAllowed.
    ''' </summary>
    Private Sub UnitMasterEdit_NewRecordsAllowedEvent() Handles Me.NewRecordsAllowedEvent
        If ConnectionClass.BasicSystem = False Then
            Dim intCount As Integer = cmdUnitCount.GetUnitCount()
            ' A count of 40 still allows adding a unit; 41 or more refuses it and shows the
            ' information message.
            If intCount < 41 Then
                NewRecordsAllowed = True
            Else
                NewRecordsAllowed = False

                MessageBox.Show(clsMessageText.LiteSystemMessage(), clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the tab control and the notes box sized to the panel with fixed margins. For example,
    ''' an 800x600 panel gives a 760x470 tab control and a 715x410 notes box.
    ''' </summary>
    Private Sub UnitMasterEdit_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Me.tabUnitMaster.Width = Me.Width - 40
        Me.tabUnitMaster.Height = Me.Height - 130
        Me.txtNotes.Width = tabUnitMaster.Width - 45
        Me.txtNotes.Height = Me.tabUnitMaster.Height - 60
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Writes the controls back into the same DataRowView that BindRow read from. The SystemID is
    ''' stamped from the connection on every save, whether the record is new or existing.
    ''' </summary>
    Private Sub UnitMasterEdit_SaveRow() Handles Me.SaveRow
        Dim drFind As DataRowView = clsData.CurrentRow

        'General Info
        drFind.Item("SystemID") = ConnectionClass.SystemID
        drFind.Item("UnitCode") = txtUnitID.ValidText
        drFind.Item("Active") = chkActive.ValidValue
        ' Lookup columns store the selected key through Value. The code columns that BindRow
        ' displays are not written here.
        drFind.Item("UnitStatusID") = listStatusCode.Value

        drFind.Item("VINNumber") = txtVinNumber.ValidText
        drFind.Item("TagNumber") = txtTagNumber.ValidText
        drFind.Item("TitleNumber") = txtTitleNumber.ValidText
        drFind.Item("TitleState") = txtTitleState.ValidText

        drFind.Item("ManufacturerID") = listManufacturer.Value
        drFind.Item("ModelID") = listModel.Value
        drFind.Item("ModelYear") = numModelYear.Value

        drFind.Item("DepartmentID") = listDepartment.Value
        drFind.Item("LocationID") = listLocation.Value
        drFind.Item("EmployeeID") = listEmployee.Value
        drFind.Item("TaxID") = listTax.Value

        'Fuel Tab and Fuel Meters
        drFind.Item("PrimaryMeter") = cmbPrimaryMeter.ValidText
        drFind.Item("OnOffRoadUse") = cmbTypeUse.ValidText
        drFind.Item("TypeFluidId") = listTypeFuel.Value

        drFind.Item("FuelCard") = txtFuelCard.ValidText
        drFind.Item("FuelTankSize") = numFuelTankSize.Value
        drFind.Item("FuelTaxReport") = chkFuelTaxReport.ValidValue

        ' Each meter block compares the reading already in the row with the value entered before
        ' overwriting it. That is why LastOdometer is assigned only after the comparison, since
        ' assigning it first would always make them equal. If the reading is unchanged, the
        ' displayed update stamp is kept; if it changed, or the row held DBNull as on a new
        ' record, the stamp becomes the current time. For example, a stored 1520.5 with an entered
        ' 1520.5 keeps the old stamp, while an entered 1600.0 stamps it now.
        drFind.Item("OdometerID") = numOdometerNumber.Value
        ' The start date is stored through UniversalDate rather than the control's text.
        drFind.Item("OdometerDate") = dOdometerStartDate.UniversalDate
        If Not IsDBNull(drFind.Item("LastOdometer")) Then
            If CDbl(drFind.Item("LastOdometer")) = numLastOdometer.Value Then
                drFind.Item("OdometerUpdate") = txtOdometerUpdate.ValidText
            Else
                drFind.Item("OdometerUpdate") = Date.Now
            End If
        Else
            drFind.Item("OdometerUpdate") = Date.Now
        End If
        drFind.Item("LastOdometer") = numLastOdometer.Value

        ' Uses the same compare-then-stamp rule as the odometer, applied to the hour meter
        ' reading.
        drFind.Item("HourMeterID") = numHourNumber.Value
        drFind.Item("HourMeterDate") = dHourStartDate.UniversalDate
        If Not IsDBNull(drFind.Item("LastHourMeter")) Then
            If CDbl(drFind.Item("LastHourMeter")) = numLastHourMeter.Value Then
                drFind.Item("HourMeterUpdate") = txtHourMeterUpdate.ValidText
            Else
                drFind.Item("HourMeterUpdate") = Date.Now
            End If
        Else
            drFind.Item("HourMeterUpdate") = Date.Now
        End If
        drFind.Item("LastHourMeter") = numLastHourMeter.Value

        ' Uses the same compare-then-stamp rule, applied to the fuel meter reading.
        drFind.Item("FuelMeterID") = numFuelNumber.Value
        drFind.Item("FuelMeterDate") = dFuelStartDate.UniversalDate
        If Not IsDBNull(drFind.Item("LastFuelMeter")) Then
            If CDbl(drFind.Item("LastFuelMeter")) = numLastFuelMeter.Value Then
                drFind.Item("FuelMeterUpdate") = txtFuelMeterUpdate.ValidText
            Else
                drFind.Item("FuelMeterUpdate") = Date.Now
            End If
        Else
            drFind.Item("FuelMeterUpdate") = Date.Now
        End If
        drFind.Item("LastFuelMeter") = numLastFuelMeter.Value

        ' Uses the same compare-then-stamp rule, applied to the other meter reading.
        drFind.Item("OtherMeterID") = numOtherNumber.Value
        drFind.Item("OtherMeterDate") = dOtherStartDate.UniversalDate
        If Not IsDBNull(drFind.Item("LastOtherMeter")) Then
            If CDbl(drFind.Item("LastOtherMeter")) = numLastOtherMeter.Value Then
                drFind.Item("OtherMeterUpdate") = txtOtherMeterUdpate.ValidText
            Else
                drFind.Item("OtherMeterUpdate") = Date.Now
            End If
        Else
            drFind.Item("OtherMeterUpdate") = Date.Now
        End If
        drFind.Item("LastOtherMeter") = numLastOtherMeter.Value

        'Note
        drFind.Item("Notes") = txtNotes.ValidText

    End Sub

    ''' <summary>
    ''' One-time setup of captions, lookup sources, input limits and combo contents. The combo items
    ''' and list initialisations must exist before BindRow assigns stored values to those controls.
    ''' </summary>
    Private Sub UnitMasterEdit_SetControlProperties() Handles Me.SetControlProperties
        ' Gives the unit-count helper the editor's connection before the new-record check calls
        ' GetUnitCount.
        cmdUnitCount.ConnectionClass = ConnectionClass
        'Tab Labels
        tabGeneralInfo.Text = clsTabLabels.GeneralInfo
        tabFuelMeters.Text = clsTabLabels.FuelMeters
        tabNotes.Text = clsTabLabels.Notes


        'Unit ID Info
        Me.txtUnitID.MaxLength = 12
        ' Each lookup list is bound to its named code table through the shared connection, with an
        ' empty string as the third argument.
        listStatusCode.InitializeListBox(ConnectionClass, "Unit Status Code Table", "")
        lblUnitStatus.Text = clsFormLabels.StatusCode
        lblUnitID.Text = clsFormLabels.UnitID
        lblActive.Text = clsFormLabels.Active

        'General Info Tab
        lblUnitID.Text = clsFormLabels.UnitID
        txtTitleNumber.MaxLength = 30
        txtTitleState.MaxLength = 10
        listManufacturer.InitializeListBox(ConnectionClass, "Manufacturer Code Table", "")
        listModel.InitializeListBox(ConnectionClass, "Model Code Table", "")
        numModelYear.MaxLength = 4
        numModelYear.TypeNumber = 5

        listDepartment.InitializeListBox(ConnectionClass, "Department Code Table", "")
        listLocation.InitializeListBox(ConnectionClass, "Location Code Table", "")
        listEmployee.InitializeListBox(ConnectionClass, "Employee Master Table", "")
        listTax.InitializeListBox(ConnectionClass, "Tax Code Table", "")

        lblVinNumber.Text = clsFormLabels.VINNumber
        txtVinNumber.MaxLength = 45

        lblTagNumber.Text = clsFormLabels.TagNumber
        txtTagNumber.MaxLength = 15

        lblTitle.Text = clsFormLabels.TitleNumber
        lblTitleState.Text = clsFormLabels.TitleState

        lblManufacturer.Text = clsFormLabels.Manufacturer
        lblModel.Text = clsFormLabels.Model
        lblModelYear.Text = clsFormLabels.ModelYear

        lblDepartment.Text = clsFormLabels.Department
        lblLocation.Text = clsFormLabels.Location
        lblEmployee.Text = clsFormLabels.Employee
        lblTax.Text = clsFormLabels.Tax


        'Fuel Tab and Fuel Meters
        listTypeFuel.InitializeListBox(ConnectionClass, "Type Fluid Code Table", "")
        ' These four entries are the only choices offered for the primary meter. BindRow and
        ' SaveRow move the chosen text to and from the PrimaryMeter column unchanged.
        With cmbPrimaryMeter.Items
            .Add("ODOMETER")
            .Add("HOUR METER")
            .Add("FUEL METER")
            .Add("OTHER METER")
        End With
        ' These two entries are the on/off road choices stored in the OnOffRoadUse column.
        With cmbTypeUse.Items
            .Add("ROAD")
            .Add("OFF ROAD")
        End With
        txtFuelCard.MaxLength = 15
        numFuelTankSize.DecimalPlaces = 0
        numFuelTankSize.TypeNumber = 0

        ' Meter numbers are whole numbers, while last readings allow one decimal place. For
        ' example, an odometer reading of 1520.5 fits, but a meter number of 1.5 does not.
        numOdometerNumber.TypeNumber = 0
        numOdometerNumber.DecimalPlaces = 0
        numLastOdometer.TypeNumber = 1
        numLastOdometer.DecimalPlaces = 1

        numHourNumber.TypeNumber = 0
        numHourNumber.DecimalPlaces = 0
        numLastHourMeter.TypeNumber = 1
        numLastHourMeter.DecimalPlaces = 1

        numFuelNumber.TypeNumber = 0
        numFuelNumber.DecimalPlaces = 0
        numLastFuelMeter.TypeNumber = 1
        numLastFuelMeter.DecimalPlaces = 1

        numOtherNumber.TypeNumber = 0
        numOtherNumber.DecimalPlaces = 0
        numLastOtherMeter.TypeNumber = 1
        numLastOtherMeter.DecimalPlaces = 1

        ' The meter identity fields start disabled here, and EnableFields keeps them disabled. The
        ' start-date fields also skip date-range validation, so stored dates load without a range
        ' check.
        numOdometerNumber.Enabled = False
        dOdometerStartDate.Enabled = False
        txtOdometerUpdate.Enabled = False
        dOdometerStartDate.ValidateDateRange = False

        numHourNumber.Enabled = False
        dHourStartDate.Enabled = False
        txtHourMeterUpdate.Enabled = False
        dHourStartDate.ValidateDateRange = False

        numFuelNumber.Enabled = False
        dFuelStartDate.Enabled = False
        txtFuelMeterUpdate.Enabled = False
        dFuelStartDate.ValidateDateRange = False

        numOtherNumber.Enabled = False
        dOtherStartDate.Enabled = False
        txtOtherMeterUdpate.Enabled = False
        dOtherStartDate.ValidateDateRange = False

        tabMeterOdometer.Text = clsTabLabels.MeterOdometer
        tabMeterHourMeter.Text = clsTabLabels.MeterHourMeter
        tabMeterFuelMeter.Text = clsTabLabels.MeterFuelMeter
        tabMeterOtherMeter.Text = clsTabLabels.MeterOtherMeter

        grpFuel.Text = clsGroupLabels.Fuel

        lblTypeFuel.Text = clsFormLabels.TypeFluid
        lblPrimaryMeter.Text = clsFormLabels.PrimaryMeter
        lblTypeUse.Text = clsFormLabels.TypeUse
        lblFuelCard.Text = clsFormLabels.FuelCard
        lblFuelTankSize.Text = clsFormLabels.FuelTankSize
        lblFuelTaxReport.Text = clsFormLabels.FuelTaxReport

        'Forms for tab for meters
        lblLastOdometer.Text = clsFormLabels.LastOdometer
        lblOdometerNumber.Text = clsFormLabels.OdometerNumber
        lblOdometerStart.Text = clsFormLabels.StartDate
        lblOdometerLastUpdate.Text = clsFormLabels.LastUpdate

        lblLastHourMeter.Text = clsFormLabels.LastHourMeter
        lblHourNumber.Text = clsFormLabels.HourNumber
        lblHourStartDate.Text = clsFormLabels.StartDate
        lblHourLastUpdate.Text = clsFormLabels.LastUpdate

        lblLastFuelMeter.Text = clsFormLabels.LastFuelMeter
        lblFuelNumber.Text = clsFormLabels.FuelNumber
        lblFuelStartDate.Text = clsFormLabels.StartDate
        lblFuelLastUpdate.Text = clsFormLabels.LastUpdate

        lblLastOtherMeter.Text = clsFormLabels.LastOtherMeter
        lblOtherNumber.Text = clsFormLabels.OtherNumber
        lblOtherStartDate.Text = clsFormLabels.StartDate
        lblOtherLastUpdate.Text = clsFormLabels.LastUpdate

        ' Setup ends with the General Info tab showing.
        Me.tabUnitMaster.SelectedTab = tabGeneralInfo

    End Sub
End Class
