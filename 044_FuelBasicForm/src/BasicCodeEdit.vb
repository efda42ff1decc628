''' <summary>
''' Edit panel for one code row: BindRow copies the current row's code and active flag into the
''' controls, SaveRow writes them back, and strFieldName must be set before either runs because it
''' names the code column.
''' </summary>
Public Class BasicCodeEdit
    Public strFieldName As String = Space(0)
    Public strLabelCode As String = Space(0)

    Private Sub BasicCodeEdit_BindRow() Handles Me.BindRow
        Dim clsDRV As DataRowView = clsData.CurrentRow

        txtCode.ValidText = clsDRV.Item(strFieldName)
        chkActive.ValidValue = clsDRV.Item("Active")

        txtCode.Focus()
    End Sub

    Private Sub BasicCodeEdit_EnableFields(ByVal value As Boolean) Handles Me.EnableFields
        ' A row whose primary code is UNKNOWN stays locked whatever value is passed.
        If clsData.PrimaryCode <> "UNKNOWN" Then
            txtCode.Enabled = value
            chkActive.Enabled = value
        Else
            txtCode.Enabled = False
            chkActive.Enabled = False
        End If

        txtCode.Focus()
    End Sub


    Private Sub BasicCodeEdit_SaveRow() Handles Me.SaveRow
        Dim clsDRV As DataRowView = clsData.CurrentRow

        clsDRV.Item(strFieldName) = txtCode.ValidText
        clsDRV.Item("Active") = chkActive.ValidValue
    End Sub

    Private Sub BasicCodeEdit_SetControlProperties() Handles Me.SetControlProperties
        lblCode.Text = strLabelCode
        lblActive.Text = clsFormLabels.Active

        txtCode.Left = lblCode.Left + lblCode.Width + 5
        chkActive.Left = txtCode.Left

        txtCode.MaxLength = 30
    End Sub
End Class
