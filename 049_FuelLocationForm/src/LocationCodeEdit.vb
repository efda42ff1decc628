' Edit panel for one location record. When a row is bound, it copies the columns of the current
' data row into the input controls, and on save it writes them back. It also switches the controls
' between editable and read-only, and sets their captions and length limits.
Imports FuelStdEditCtrl
Imports FuelControls

Public Class LocationCodeEdit

#Region "Private Member Variables"

    Private clsGroup As New FuelStrings.GroupLabels

#End Region

#Region "Form Procedures"

    ' Any handler with a "Handles" clause can be changed or deleted unless commented out.
    ' Any handler without a "Handles" clause IS NECESSARY for the form code to function.


    Private Sub LocationCodeEdit_BindRow() Handles Me.BindRow

        Dim row As DataRowView

        ' BindRow and SaveRow read and write the same columns of clsData.CurrentRow, so a new
        ' field must be added to both.
        row = clsData.CurrentRow

        txtLocationCode.ValidText = row("LocationCode")
        txtCompanyName.ValidText = row("CompanyName")
        txtAddress.ValidText = row("Address")
        txtEmail.ValidText = row("Email")
        txtContact.ValidText = row("Contact")

        chkActive.ValidValue = row("Active")
        phnPhone.ValidText = row("PhoneNumber")
        phnFax.ValidText = row("FaxNumber")

        txtLocationCode.Focus()

    End Sub

    Private Sub LocationCodeEdit_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        clsGroup = Nothing

    End Sub

    Private Sub LocationCodeEdit_EnableFields(ByVal value As Boolean) Handles Me.EnableFields

        ' When PrimaryCode is "UNKNOWN", the location code and Active controls stay disabled even
        ' if value is True; the other fields always follow value.
        If clsData.PrimaryCode <> "UNKNOWN" Then

            txtLocationCode.Enabled = value
            chkActive.Enabled = value

        Else

            txtLocationCode.Enabled = False
            chkActive.Enabled = False

        End If

        txtCompanyName.Enabled = value
        txtAddress.Enabled = value
        txtEmail.Enabled = value
        txtContact.Enabled = value
        phnPhone.Enabled = value
        phnFax.Enabled = value

        txtLocationCode.Focus()

    End Sub

    Private Sub LocationCodeEdit_SaveRow() Handles Me.SaveRow

        Dim row As DataRowView

        row = clsData.CurrentRow

        ' SystemID is taken from ConnectionClass, not from a control, so each saved row is stamped
        ' with the current connection's system.
        row("SystemID") = ConnectionClass.SystemID
        row("LocationCode") = txtLocationCode.ValidText
        row("CompanyName") = txtCompanyName.ValidText
        row("Address") = txtAddress.ValidText
        row("Email") = txtEmail.ValidText
        row("Contact") = txtContact.ValidText

        row("Active") = chkActive.ValidValue
        row("PhoneNumber") = phnPhone.ValidText
        row("FaxNumber") = phnFax.ValidText

    End Sub

    Private Sub LocationCodeEdit_SetControlProperties() Handles Me.SetControlProperties

        lblActive.Text = clsFormLabels.Active()
        lblAddress.Text = clsFormLabels.Address()
        lblCompanyName.Text = clsFormLabels.CompanyName()
        lblEmail.Text = clsFormLabels.Email()
        lblContact.Text = clsFormLabels.Contact()
        lblFax.Text = clsFormLabels.FaxNumber()
        lblLocationCode.Text = clsFormLabels.Location()
        lblPhone.Text = clsFormLabels.PhoneNumber()

        ' The group caption comes from the clsGroup instance, which this form creates and releases
        ' in Disposed.
        grpStatus.Text = clsGroup.Status()

        ' These limits cap typed input, so a location code holds at most 30 characters and an
        ' address at most 120.
        txtLocationCode.MaxLength = 30
        txtCompanyName.MaxLength = 40
        txtAddress.MaxLength = 120
        txtEmail.MaxLength = 40
        txtContact.MaxLength = 40

    End Sub

#End Region

End Class
