Public Class UnitLicenseForm

#Region "Overridable Form Functions"

    ''' <summary>
    ''' DataClass must hold a UnitLicenseTable before the browse and edit controls use it.
    ''' </summary>
    Private Sub UnitLicenseForm_CreateDataClass() Handles Me.CreateDataClass

        'Create the data class for the browse control
        DataClass = New UnitLicenseTable
    End Sub

    Private Sub UnitLicenseForm_GetInitialSettings() Handles Me.GetInitialSettings

        'Set LevelOne Controls
        SetLevelOneBrowse = New UnitLicenseBrowse
        ' The browse and edit panels for this form are set as a pair.
        SetLevelOneEdit = New UnitLicenseEdit

        'Set Form Text
        Me.Text = clsFormNames.UnitLicensePermitTable

        'Get tutorial text
        TutorialText = My.Resources.Tutorial_UnitLicense
    End Sub

#End Region

End Class
