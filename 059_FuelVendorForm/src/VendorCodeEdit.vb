' Fills a vendor edit form from the current data row and writes edits back, by handling the base
' form's BindRow, SaveRow, EnableFields and SetControlProperties events. BindRow and SaveRow use
' the same column-to-control mapping in opposite directions, so a column added to one must be
' added to the other. EnableFields locks the code and active flag for the record whose primary
' code is "UNKNOWN". SetControlProperties sets caption text from the label classes and caps how
' many characters each text box accepts.
Option Strict On
Option Explicit On
Public Class VendorCodeEdit
    ''' <summary>
    ''' Supplies the tab captions in SetControlProperties and is released in the Disposed handler.
    ''' </summary>
    Private clsTabLabels As New [FuelStrings].TabLabels
    ''' <summary>
    ''' Supplies the status group caption in SetControlProperties and is released in the Disposed
    ''' handler.
    ''' </summary>
    Private clsGroupLabels As New [FuelStrings].GroupLabels

#Region "Local Events"
    ''' <summary>
    ''' Copies each column of the current row into its control, for example the "VendorPO" column
    ''' into txtPONumber. It then resets the tab and focus so each bound record opens on the
    ''' information page.
    ''' </summary>
    Private Sub VendorCodeEdit_BindRow() Handles MyBase.BindRow

        Dim objrow As DataRowView = clsData.CurrentRow

        txtVendorCode.ValidText = objrow("VendorCode")
        chkActive.ValidValue = objrow("Active")
        txtVendorNumber.ValidText = objrow("VendorNumber")
        txtPONumber.ValidText = objrow("VendorPO")
        txtVendorName.ValidText = objrow("VendorName")
        txtAddress1.ValidText = objrow("Address1")
        txtAddress2.ValidText = objrow("Address2")
        txtCity.ValidText = objrow("City")
        txtState.ValidText = objrow("State")
        txtPostalCode.ValidText = objrow("PostalCode")
        txtCountry.ValidText = objrow("Country")
        txtContact.ValidText = objrow("Contact")
        txtEmail.ValidText = objrow("Email")
        txtFedID.ValidText = objrow("FederalID")
        phnPhone.ValidText = objrow("Phone")
        phnFax.ValidText = objrow("Fax")
        phnNight.ValidText = objrow("NightPhone")
        txtNotes.ValidText = objrow("Notes")

        'Sets the first tab to be the selected tab
        Me.tabVendor.SelectedTab = Me.tabInforation

        'Moves the cursor to the first control after the bind
        txtVendorCode.Focus()
    End Sub
    ''' <summary>
    ''' Drops the references to the two label classes when the form is disposed.
    ''' </summary>
    Private Sub VendorCodeEdit_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        clsTabLabels = Nothing
        clsGroupLabels = Nothing
    End Sub
    ''' <summary>
    ''' The base form passes value, with True to unlock editing and False to lock it; the code and
    ''' active flag depend on the record as well.
    ''' </summary>
    Private Sub VendorCodeEdit_EnableFields(ByVal value As Boolean) Handles MyBase.EnableFields

        'Enables/Disables the primary code based on if a record exists
        If clsData.PrimaryCode <> "UNKNOWN" Then
            txtVendorCode.Enabled = value
            chkActive.Enabled = value
        Else
            ' The UNKNOWN default record keeps its code and active flag
            ' locked even when value is True.
            txtVendorCode.Enabled = False
            chkActive.Enabled = False
        End If

        'Enables/Disables all of the controls based on the passed value
        txtVendorName.Enabled = value
        txtAddress1.Enabled = value
        txtAddress2.Enabled = value
        txtCity.Enabled = value
        txtState.Enabled = value
        txtPostalCode.Enabled = value
        txtCountry.Enabled = value
        txtContact.Enabled = value
        txtEmail.Enabled = value
        txtPONumber.Enabled = value
        txtVendorNumber.Enabled = value
        phnPhone.Enabled = value
        phnFax.Enabled = value
        phnNight.Enabled = value
        txtFedID.Enabled = value
        txtNotes.Enabled = value

        'Puts the cursor on the vendor code
        txtVendorCode.Focus()
    End Sub
    ''' <summary>
    ''' Writes each control back into the same column that BindRow read it from. Only the row view
    ''' is changed here; nothing in this handler ends the edit or saves it to a store.
    ''' </summary>
    Private Sub VendorCodeEdit_SaveRow() Handles MyBase.SaveRow

        Dim objrow As DataRowView = clsData.CurrentRow

        objrow("VendorCode") = txtVendorCode.ValidText
        objrow("Active") = chkActive.ValidValue
        objrow("VendorNumber") = txtVendorNumber.ValidText
        objrow("VendorPO") = txtPONumber.ValidText
        objrow("VendorName") = txtVendorName.ValidText
        objrow("Address1") = txtAddress1.ValidText
        objrow("Address2") = txtAddress2.ValidText
        objrow("City") = txtCity.ValidText
        objrow("State") = txtState.ValidText
        objrow("PostalCode") = txtPostalCode.ValidText
        objrow("Country") = txtCountry.ValidText
        objrow("Contact") = txtContact.ValidText
        objrow("Email") = txtEmail.ValidText
        objrow("FederalID") = txtFedID.ValidText
        objrow("Phone") = phnPhone.ValidText
        objrow("Fax") = phnFax.ValidText
        objrow("NightPhone") = phnNight.ValidText
        objrow("Notes") = txtNotes.ValidText
    End Sub
    ''' <summary>
    ''' Caption text comes from clsFormLabels, clsGroupLabels and clsTabLabels instead of being
    ''' fixed in the designer.
    ''' </summary>
    Private Sub VendorCodeEdit_SetControlProperties() Handles MyBase.SetControlProperties

        'Set the label of the control
        lblActive.Text = clsFormLabels.Active()
        lblAddress.Text = clsFormLabels.Address()
        lblContact.Text = clsFormLabels.Contact()
        lblCountry.Text = clsFormLabels.Country()
        lblEmail.Text = clsFormLabels.Email()
        lblFax.Text = clsFormLabels.FaxNumber()
        lblFedID.Text = clsFormLabels.FederalID()
        lblName.Text = clsFormLabels.CompanyName()
        lblNight.Text = clsFormLabels.NightNumber()
        lblPhone.Text = clsFormLabels.PhoneNumber()
        lblPONumber.Text = clsFormLabels.PONumber()
        lblVendorCode.Text = clsFormLabels.VendorCode()
        lblVendorNumber.Text = clsFormLabels.VendorNumber()

        'Set the group name of the control
        grpStatus.Text = clsGroupLabels.Status()

        'Set the Tab text
        tabInforation.Text = clsTabLabels.Information()
        tabNotes.Text = clsTabLabels.Notes()

        'Set the tabstops to false
        tabVendor.TabStop = False

        'Sets the form's properties
        txtVendorCode.MaxLength = 30

        txtVendorName.MaxLength = 30
        txtAddress1.MaxLength = 30
        txtAddress2.MaxLength = 30
        txtCity.MaxLength = 20
        txtState.MaxLength = 4
        txtPostalCode.MaxLength = 10
        txtCountry.MaxLength = 30
        txtContact.MaxLength = 40
        txtEmail.MaxLength = 30
        txtPONumber.MaxLength = 12
        txtVendorNumber.MaxLength = 12
        txtFedID.MaxLength = 15

    End Sub
#End Region

End Class
