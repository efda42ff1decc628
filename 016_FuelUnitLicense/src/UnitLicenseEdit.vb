''' <summary>
''' Moves one unit license record between the data class's current row and the form's edit controls.
''' BindRow copies the row into the controls, EnableFields unlocks them for editing, and SaveRow
''' writes them back to that same row. All three handlers read clsData.CurrentRow, so the row bound
''' is the one that gets saved. SetControlProperties prepares the controls: it sets label captions,
''' loads the three lookup lists through ConnectionClass, caps text lengths and fixes Amount to two
''' decimals. The Active checkbox is disabled and SaveRow never writes it, so it only shows the
''' stored value.
''' </summary>
Public Class UnitLicenseEdit

#Region "Edit Control Specific Code"

#Region "Bind Row"

    Private Sub UnitLicenseEdit_BindRow() Handles Me.BindRow

        'Variable to hold the currently active row
        Dim dr As DataRowView

        With Me

            'Get the current row
            dr = .clsData.CurrentRow

            ' Each lookup list gets both the stored key and its code text. SaveRow later reads the
            ' key back through Value rather than the text.
            .listUnitID.PrimaryKey = dr.Item("UnitID")
            .listUnitID.ValidText = dr.Item("UnitCode")

            .listTaxCode.PrimaryKey = dr.Item("TaxID")
            .listTaxCode.ValidText = dr.Item("TaxCode")

            .listLicenseTypeCode.PrimaryKey = dr.Item("LicenseTypeID")
            .listLicenseTypeCode.ValidText = dr.Item("LicenseTypeCode")

            .txtLicenseNumber.ValidText = dr.Item("LicenseNumber")
            .dExpirationDate.ValidText = dr.Item("ExpirationDate")
            .numAmount.ValidText = dr.Item("Amount")
            .txtNotes.ValidText = dr.Item("Notes")
            .chkActiveUnit.ValidValue = dr.Item("Active")
        End With
    End Sub

#End Region

#Region "Enable Fields"

    Private Sub UnitLicenseEdit_EnableFields(ByVal value As Boolean) Handles Me.EnableFields

        With Me

            'If Adding a record, enable the Primary key controls
            If .clsData.AddingRecord = True Then
                ' Unit and license type can change only while adding a record. For an existing row
                ' they stay locked even when value is True, so an edit cannot move the row to
                ' another unit or license type.
                .listUnitID.Enabled = value
                .listLicenseTypeCode.Enabled = value
            Else
                'Otherwise disable the primary key controls
                .listUnitID.Enabled = False
                .listLicenseTypeCode.Enabled = False
            End If

            ' These fields follow value whether or not a record is being added.
            .listTaxCode.Enabled = value
            .txtLicenseNumber.Enabled = value
            .dExpirationDate.Enabled = value
            .numAmount.Enabled = value
            .txtNotes.Enabled = value

            'Set the focus to the Unit Selection List
            .listUnitID.Focus()
        End With
    End Sub

#End Region

#Region "Save Row"

    Private Sub UnitLicenseEdit_SaveRow() Handles Me.SaveRow

        'Variable to hold the currently active row
        Dim dr As DataRowView

        'Get the current row
        dr = clsData.CurrentRow

        ' SystemID comes from the connection on every save, not from any control.
        dr.Item("SystemID") = ConnectionClass.SystemID
        dr.Item("UnitID") = listUnitID.Value
        dr.Item("TaxID") = listTaxCode.Value
        dr.Item("LicenseTypeID") = listLicenseTypeCode.Value
        dr.Item("LicenseNumber") = txtLicenseNumber.ValidText
        ' The date is saved from UniversalDate, while BindRow loads it through ValidText.
        dr.Item("ExpirationDate") = dExpirationDate.UniversalDate
        dr.Item("Amount") = numAmount.Value
        dr.Item("Notes") = txtNotes.ValidText
    End Sub

#End Region

#End Region

#Region "Standard Functions"

#Region "Set Control Properties"

    Private Sub UnitLicenseEdit_SetControlProperties() Handles Me.SetControlProperties

        'Label Captions
        lblUnitID.Text = clsFormLabels.UnitID
        lblTaxCode.Text = clsFormLabels.TaxCode
        lblLicenseType.Text = clsFormLabels.LicenseTypeCode
        lblLicenseNumber.Text = clsFormLabels.LicenseNumber
        lblExpirationDate.Text = clsFormLabels.ExpirationDate
        lblRenewalAmount.Text = clsFormLabels.Amount
        lblNotes.Text = clsFormLabels.Notes
        lblActiveUnit.Text = clsFormLabels.Active

        'Initialize the List Boxes
        listUnitID.InitializeListBox(ConnectionClass, "Unit Master Table", "")
        listTaxCode.InitializeListBox(ConnectionClass, "Tax Code Table", "")
        listLicenseTypeCode.InitializeListBox(ConnectionClass, "License Code Table", "")

        ' Date range validation is switched off, so any expiration date is accepted.
        dExpirationDate.ValidateDateRange = False

        txtLicenseNumber.MaxLength = 50
        txtNotes.MaxLength = 100

        'Set the maximum number of decimals for Amount to two
        numAmount.TypeNumber = 2
        numAmount.DecimalPlaces = 2

        'Set Active Unit to disabled
        chkActiveUnit.Enabled = False
    End Sub

#End Region

#End Region
End Class
