' Sets up the tank code form by creating its TankCodeTable data class, its browse and edit panels,
' and its window title.
Option Strict On
Imports FuelStandardClass
Imports FuelStdMainBrowse
Public Class TankCodeForm

    Private Sub TankCodeForm_CreateDataClass() Handles MyBase.CreateDataClass
        DataClass = New TankCodeTable
    End Sub

    Private Sub TankCodeForm_GetInitialSettings() Handles MyBase.GetInitialSettings
        SetLevelOneBrowse = New TankCodeBrowse
        SetLevelOneEdit = New TankCodeEdit
        Text = clsFormNames.TankCodeTable
    End Sub

End Class
