''' <summary>
''' Edit panel for one employee row. BindRow, SaveRow, EnableFields and SetControlProperties are
''' raised through the handlers below, and each works on clsData.CurrentRow.
''' </summary>
Public Class EmployeeMasterEdit

    ' Tab (Section) and group panel labels
    Private clsTabs As New FuelStrings.TabLabels()
    Private clsGroups As New FuelStrings.GroupLabels()

    ''' <summary>
    ''' Copies each column of the current row into its control. The column names here must match
    ''' those written in SaveRow, or edits to a field will not round-trip.
    ''' </summary>
    Private Sub EmployeeMasterEdit_BindRow() Handles Me.BindRow

        ' DataRowView to hold the current data row
        Dim drvData As DataRowView = clsData.CurrentRow

        ' Set edit control values based upon the data fields

        ' Employee Information
        txtEmployeeCode.ValidText = drvData.Item("EmployeeCode")
        chkActiveEmployee.ValidValue = drvData.Item("ActiveEmployee")
        txtFirstName.ValidText = drvData.Item("FirstName")
        txtMiddleInitial.ValidText = drvData.Item("MiddleInitial")
        txtLastName.ValidText = drvData.Item("LastName")
        txtTitle.ValidText = drvData.Item("Title")
        txtAddress.ValidText = drvData.Item("Address")
        txtCity.ValidText = drvData.Item("City")
        txtState.ValidText = drvData.Item("State")
        txtPostalCode.ValidText = drvData.Item("PostalCode")
        txtCountry.ValidText = drvData.Item("Country")
        listDepartment.ValidText = drvData.Item("DepartmentCode")
        ' Department is loaded as both code text and primary key, but SaveRow writes back only
        ' DepartmentID, taken from Value.
        listDepartment.PrimaryKey = drvData.Item("DepartmentID")
        listLocation.ValidText = drvData.Item("LocationCode")
        ' As with department, only LocationID is written back on save, not LocationCode.
        listLocation.PrimaryKey = drvData.Item("LocationID")
        txtEmail.ValidText = drvData.Item("Email")

        ' Emergency Contact and phone numbers
        txtEmergencyContact.ValidText = drvData.Item("EmergencyContact")
        phnEmergencyNumber.ValidText = drvData.Item("EmergencyPhone")
        txtEmployeeNumber.ValidText = drvData.Item("EmployeeNumber")
        phnHomeNumber.ValidText = drvData.Item("HomePhone")
        phnWorkNumber.ValidText = drvData.Item("WorkPhone")
        txtExtension.ValidText = drvData.Item("PhoneExtension")
        phnCell.ValidText = drvData.Item("CellPhone")
        phnPager.ValidText = drvData.Item("PagerPhone")
        txtSocSecNumber.ValidText = drvData.Item("SocialSecurityNumber")
        ' Dates are loaded through ValidText but saved through UniversalDate, so a change to
        ' either side must keep the two in step.
        dBirthDate.ValidText = drvData.Item("BirthDate")

        ' Status
        dDateHired.ValidText = drvData.Item("DateHired")
        dDateTerminated.ValidText = drvData.Item("DateTerminated")

        ' Notes
        txtNotes.ValidText = drvData.Item("Notes")

        ' Set first tab area as active
        tabEmployee.SelectedTab = Me.tabInformation

        ' Put cursor in first field
        txtEmployeeCode.Focus()


    End Sub

    Private Sub EmployeeMasterEdit_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        ' Drops the label helper references when the control is disposed.
        clsTabs = Nothing
        clsGroups = Nothing

    End Sub

    ''' <summary>
    ''' Turns editing on or off for every data field in one pass.
    ''' </summary>
    Private Sub EmployeeMasterEdit_EnableFields(ByVal value As Boolean) Handles Me.EnableFields

        ' Employee Code and ActiveEmployee
        If clsData.PrimaryCode <> "UNKNOWN" Then
            txtEmployeeCode.Enabled = value
            chkActiveEmployee.Enabled = value
        Else
            txtEmployeeCode.Enabled = False
            chkActiveEmployee.Enabled = False
        End If

        ' Set all data fields to true or false
        txtFirstName.Enabled = value
        txtMiddleInitial.Enabled = value
        txtLastName.Enabled = value
        txtTitle.Enabled = value
        txtAddress.Enabled = value
        txtCity.Enabled = value
        txtState.Enabled = value
        txtPostalCode.Enabled = value
        txtCountry.Enabled = value
        listDepartment.Enabled = value
        listLocation.Enabled = value
        txtEmail.Enabled = value
        txtEmergencyContact.Enabled = value
        phnEmergencyNumber.Enabled = value
        txtEmployeeNumber.Enabled = value
        phnHomeNumber.Enabled = value
        phnWorkNumber.Enabled = value
        txtExtension.Enabled = value
        phnCell.Enabled = value
        phnPager.Enabled = value
        txtSocSecNumber.Enabled = value
        dBirthDate.Enabled = value
        dDateHired.Enabled = value
        dDateTerminated.Enabled = value
        txtNotes.Enabled = value

    End Sub

    ''' <summary>
    ''' Writes control values back into the current row view, one column per control.
    ''' </summary>
    Private Sub EmployeeMasterEdit_SaveRow() Handles Me.SaveRow

        ' DataRowView to hold the current data view row
        Dim drvData As DataRowView = clsData.CurrentRow

        ' SystemID is set from the connection on every save, replacing whatever the row held
        ' before.
        drvData.Item("SystemID") = ConnectionClass.SystemID      ' SystemID
        drvData.Item("EmployeeCode") = txtEmployeeCode.ValidText      ' EmployeeCode
        drvData.Item("ActiveEmployee") = chkActiveEmployee.ValidValue      ' ActiveEmployee

        ' Employee Name
        drvData.Item("FirstName") = txtFirstName.ValidText      ' FirstName
        drvData.Item("MiddleInitial") = txtMiddleInitial.ValidText      ' MiddleInitial
        drvData.Item("LastName") = txtLastName.ValidText      ' LastName
        drvData.Item("Title") = txtTitle.ValidText      ' Title

        ' Mailing Address
        drvData.Item("Address") = txtAddress.ValidText      ' Address
        drvData.Item("City") = txtCity.ValidText      ' City
        drvData.Item("State") = txtState.ValidText      ' State
        drvData.Item("PostalCode") = txtPostalCode.ValidText      ' PostalCode
        drvData.Item("Country") = txtCountry.ValidText      ' Country

        ' Association
        drvData.Item("DepartmentID") = listDepartment.Value      ' DepartmentID
        drvData.Item("LocationID") = listLocation.Value      ' LocationID
        drvData.Item("Email") = txtEmail.ValidText      ' Email

        ' Emergency Contact
        drvData.Item("EmergencyContact") = txtEmergencyContact.ValidText      ' EmergencyContact
        drvData.Item("EmergencyPhone") = phnEmergencyNumber.ValidText      ' EmergencyPhone

        ' TimePhone
        drvData.Item("EmployeeNumber") = txtEmployeeNumber.ValidText      ' EmployeeNumber
        drvData.Item("HomePhone") = phnHomeNumber.ValidText      ' HomePhone
        drvData.Item("WorkPhone") = phnWorkNumber.ValidText      ' WorkPhone
        drvData.Item("PhoneExtension") = txtExtension.ValidText      ' PhoneExtension
        drvData.Item("CellPhone") = phnCell.ValidText      ' CellPhone
        drvData.Item("PagerPhone") = phnPager.ValidText      ' PagerPhone
        drvData.Item("SocialSecurityNumber") = txtSocSecNumber.ValidText      ' SocialSecurityNumber
        ' UniversalDate is written for all three dates, not the ValidText used when loading.
        drvData.Item("DateTerminated") = dDateTerminated.UniversalDate      ' DateTerminated
        drvData.Item("BirthDate") = dBirthDate.UniversalDate      ' BirthDate
        drvData.Item("DateHired") = dDateHired.UniversalDate      ' DateHired

        ' Notes
        drvData.Item("Notes") = txtNotes.ValidText      ' Notes

    End Sub

    ''' <summary>
    ''' Sets caption text, field lengths and list sources for the panel.
    ''' </summary>
    Private Sub EmployeeMasterEdit_SetControlProperties() Handles Me.SetControlProperties

        ' Set form labels
        grpStatus.Text = clsGroups.Status()
        tabInformation.Text = clsTabs.Information()
        tabNotes.Text = clsTabs.Notes()
        tabStatus.Text = clsTabs.Status()

        ' Set text of form control labels (aka column heading)
        lblEmployeeCode.Text = clsFormLabels.EmployeeCode()
        lblActiveEmployee.Text = clsFormLabels.ActiveEmployee()

        lblName.Text = clsFormLabels.Name()
        lblTitle.Text = clsFormLabels.Title()
        lblAddress.Text = clsFormLabels.Address()
        lblCountry.Text = clsFormLabels.Country()

        lblDepartment.Text = clsFormLabels.Department()
        lblLocation.Text = clsFormLabels.Location()

        lblEmergencyContact.Text = clsFormLabels.EmergencyContact()
        lblEmergencyNumber.Text = clsFormLabels.EmergencyNumber()
        lblEmail.Text = clsFormLabels.Email()
        lblEmployeeNumber.Text = clsFormLabels.EmployeeNumber()
        lblWorkNumber.Text = clsFormLabels.WorkNumber()
        lblExtension.Text = clsFormLabels.Extension()
        lblHomeNumber.Text = clsFormLabels.HomeNumber()
        lblCellNumber.Text = clsFormLabels.CellNumber()
        lblPagerNumber.Text = clsFormLabels.PagerNumber()
        lblSocSecNumber.Text = clsFormLabels.SocSecNumber()
        lblBirthDate.Text = clsFormLabels.BirthDate()
        lblDateHired.Text = clsFormLabels.DateHired()
        lblDateTerminated.Text = clsFormLabels.DateTerminated()

        ' Keeps the keyboard Tab key from stopping on the tab strip itself.
        tabEmployee.TabStop = False

        ' Set character limits for correct form field max length.
        ' The value should match the database table field size.
        '
        ' Only need to set character limitations on character type columns (varchar, char, etc.) not on
        ' integer, numeric, date/time, etc. columns.
        '
        ' These fields are used in conjunction with RegExpr patterns to 1) restrict data input to the
        ' correct character types (i.e., only numeric in numeric fields, etc.), 2) restrict the field
        ' to the correct number of characters, and 3) test for completeness if the field is mandatory.

        ' Maximum length for key code field (replicated from database table)
        txtEmployeeCode.MaxLength = 30
        txtFirstName.MaxLength = 15
        txtMiddleInitial.MaxLength = 1
        txtLastName.MaxLength = 20
        txtTitle.MaxLength = 30
        txtAddress.MaxLength = 50
        txtCity.MaxLength = 20
        txtState.MaxLength = 10
        txtPostalCode.MaxLength = 10
        txtCountry.MaxLength = 20

        ' Each list is filled from its code table through the shared connection. A list that is
        ' not initialised here has no entries to pick from.
        listDepartment.InitializeListBox(ConnectionClass, "Department Code Table", "")
        listLocation.InitializeListBox(ConnectionClass, "Location Code Table", "")

        ' Emergency Contact
        txtEmergencyContact.MaxLength = 30
        txtEmail.MaxLength = 40

        ' Date fields should not be validated for date range unless a range is set explicitly for the field
        dBirthDate.ValidateDateRange = False
        dDateHired.ValidateDateRange = False
        dDateTerminated.ValidateDateRange = False

        ' Phone Extension
        txtExtension.MaxLength = 5
        txtEmployeeNumber.MaxLength = 10
        txtSocSecNumber.MaxLength = 15

    End Sub


End Class
