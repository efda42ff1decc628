' Dialog that shows the stored software key, lets the user edit it, and saves and checks it when
' OK is pressed. Captions and messages come from FuelStrings objects that are created with the
' form and released when it closes.
Imports FuelStrings


Public Class ChangeSoftwareKey
    Private clsFormNames As New FormNames
    Private clsFormLabels As New FormLabels
    Private clsButtonLabels As New ButtonLabels
    Private clsMessageText As New MessageText

    Private Sub ChangeSoftwareKey_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) _
    Handles Me.FormClosed
        clsFormNames = Nothing
        clsFormLabels = Nothing
        clsButtonLabels = Nothing
        clsMessageText = Nothing


    End Sub

    Private Sub ChangeSoftwareKey_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        Me.Text = clsFormNames.SoftwareKeyForm
        Me.lblSoftwareKey.Text = clsFormLabels.SoftwareKeyLabel
        Me.btnOK.Text = clsButtonLabels.OkButton
        Me.btnCancel.Text = clsButtonLabels.CancelButton
        ' Forcing upper case lets typed letters match the upper-case key segments that ValidateKey
        ' compares against.
        Me.txtSoftwareKey.CharacterCasing = CharacterCasing.Upper
        txtSoftwareKey.Text = My.Settings.SoftwareKey
        Me.TopMost = True
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnOK.Click
        Dim myKey As New FuelSoftKey.ValidateKey
        ' The key must be saved first because ValidKey reads it back from My.Settings, not from
        ' the text box, and clears the stored key if it fails.
        myKey.ChangeKey(txtSoftwareKey.Text)
        If myKey.ValidKey Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            ' The form stays open after this message so the user can correct the key and try
            ' again.
            MessageBox.Show(clsMessageText.MustEnterSoftwareKey, _
             clsMessageText.ErrorTitle, _
            MessageBoxButtons.OK, MessageBoxIcon.Error, _
                MessageBoxDefaultButton.Button1)
        End If

    End Sub

End Class
