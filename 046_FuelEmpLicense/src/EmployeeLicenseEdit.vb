' Edits one employee license record by handling events raised by the form. BindRow copies the
' current data row into the controls, EnableFields switches editing on or off, SaveRow writes the
' controls back into the same row, and SetControlProperties sets labels, list sources and input
' limits. The employee, license type and tax code can be chosen only while a record is being
' added.
Imports FuelStrings
Public Class EmployeeLicenseEdit

    Private Sub EmployeeLicenseEdit_BindRow() Handles Me.BindRow
        With clsData.CurrentRow
            listEmployee.ValidText = .Item("EmployeeCode")
            listEmployee.PrimaryKey = .Item("EmployeeID")
            listLicenseType.ValidText = .Item("LicenseTypeCode")
            listLicenseType.PrimaryKey = .Item("LicenseTypeID")
            listTaxCode.ValidText = .Item("TaxCode")
            listTaxCode.PrimaryKey = .Item("TaxID")
            txtLicenseNumber.ValidText = .Item("LicenseNumber")
            txtComments.ValidText = .Item("Comments")
            ' An existing record shows its stored dates. A new record ignores the row's date
            ' columns and defaults to issued today, expiring on the same day one year later.
            If clsData.AddingRecord = False Then
                dDateIssued.ValidText = .Item("Issued")
                dDateExpires.ValidText = .Item("Expires")
            Else
                dDateIssued.ValidText = Now.ToShortDateString
                dDateExpires.ValidText = DateAdd(DateInterval.Year, 1, Now).ToShortDateString
            End If
            ' New records start as not exempt rather than reading the row's Exempt column.
            If clsData.AddingRecord = False Then
                chkExempt.ValidValue = .Item("Exempt")
            Else
                chkExempt.ValidValue = False
            End If
            ' Focus goes to the employee list, the first field, whether adding or editing.
            listEmployee.Focus()
        End With
    End Sub

    Private Sub EmployeeLicenseEdit_EnableFields(ByVal value As Boolean) Handles Me.EnableFields
        ' The three lists follow the requested state only while adding. For an existing record
        ' they stay disabled even when value is True, so its key fields cannot change.
        If clsData.AddingRecord = True Then
            listEmployee.Enabled = value
            listLicenseType.Enabled = value
            listTaxCode.Enabled = value
        Else
            listEmployee.Enabled = False
            listLicenseType.Enabled = False
            listTaxCode.Enabled = False
        End If
        txtLicenseNumber.Enabled = value
        txtComments.Enabled = value
        dDateIssued.Enabled = value
        dDateExpires.Enabled = value
        chkExempt.Enabled = value
    End Sub

    Private Sub EmployeeLicenseEdit_SaveRow() Handles Me.SaveRow
        With clsData.CurrentRow
            ' SystemID is taken from the connection on every save, not from the form.
            .Item("SystemID") = ConnectionClass.SystemID
            ' The lists store their selected key Value, matching the PrimaryKey values set in
            ' BindRow.
            .Item("EmployeeID") = listEmployee.Value
            .Item("LicenseTypeID") = listLicenseType.Value
            .Item("TaxID") = listTaxCode.Value
            .Item("LicenseNumber") = txtLicenseNumber.ValidText
            .Item("Comments") = txtComments.ValidText
            ' Dates are saved through UniversalDate rather than the displayed short-date text.
            .Item("Issued") = dDateIssued.UniversalDate
            .Item("Expires") = dDateExpires.UniversalDate
            .Item("Exempt") = chkExempt.ValidValue
        End With
    End Sub

    Private Sub EmployeeLicenseEdit_SetControlProperties() Handles Me.SetControlProperties
        lblEmployee.Text = clsFormLabels.EmployeeCode
        lblLicenseType.Text = clsFormLabels.LicenseType
        lblTaxCode.Text = clsFormLabels.TaxCode
        lblLicenseNumber.Text = clsFormLabels.LicenseNumber
        lblComments.Text = clsFormLabels.Comment
        lblDateIssued.Text = clsFormLabels.DateIssued
        lblDateExpires.Text = clsFormLabels.DateExpires
        lblExempt.Text = clsFormLabels.Exempt
        dDateIssued.ValidateDateRange = False
        dDateExpires.ValidateDateRange = False
        ' Each list is filled from its named table through the shared connection, with an empty
        ' third argument.
        listEmployee.InitializeListBox(ConnectionClass, "Employee Master Table", "")
        listLicenseType.InitializeListBox(ConnectionClass, "License Code Table", "")
        listTaxCode.InitializeListBox(ConnectionClass, "Tax Code Table", "")
        txtLicenseNumber.MaxLength = 30
        txtComments.MaxLength = 60
    End Sub

End Class
