' Sets up the location code screen by supplying LocationCodeTable as its data class, and
' LocationCodeBrowse and LocationCodeEdit as its level-one panels, along with its title and
' tutorial text.
Imports FuelStandardClass

Public Class LocationCodeForm

    Private Sub LocationCodeForm_CreateDataClass() Handles Me.CreateDataClass

        Me.DataClass = New LocationCodeTable()

    End Sub

    Private Sub LocationCodeForm_GetInitialSettings() Handles Me.GetInitialSettings

        Me.SetLevelOneBrowse = New LocationCodeBrowse()
        Me.SetLevelOneEdit = New LocationCodeEdit()
        Me.Text = clsFormNames.LocationCodeTable()

        Me.TutorialText = My.Resources.Tutorial_LocationCode

    End Sub

End Class
