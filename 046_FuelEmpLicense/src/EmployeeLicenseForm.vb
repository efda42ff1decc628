''' <summary>
''' Host form that creates EmployeeLicenseTable as its data class and, during initial settings,
''' pairs EmployeeLicenseBrowse and EmployeeLicenseEdit as level-one views, with title and tutorial
''' text.
''' </summary>
Public Class EmployeeLicenseForm

    Private Sub EmployeeLicenseForm_CreateDataClass() Handles Me.CreateDataClass
        DataClass = New EmployeeLicenseTable
    End Sub

    Private Sub EmployeeLicenseForm_GetInitialSettings() Handles Me.GetInitialSettings
        SetLevelOneBrowse = New EmployeeLicenseBrowse
        SetLevelOneEdit = New EmployeeLicenseEdit
        Me.Text = clsFormNames.EmployeeLicenseTable
        TutorialText = My.Resources.Tutorial_EmployeeLicenseTable
    End Sub

End Class
