' Sets up the meter form as read-only, with UnitMeterTable as its data source and the meter browse
' and edit views as its level-one screens.
Imports System.Data.SqlClient
Imports FuelStandard
Imports FuelStrings
Imports FuelStandardClass
Imports FuelConnection

Public Class UnitMeterForm

    Private Sub UnitMeterForm_CreateDataClass() Handles Me.CreateDataClass
        DataClass = New UnitMeterTable
        clsData.IsClosed = True
    End Sub

    Private Sub UnitMeterForm_GetInitialSettings() Handles Me.GetInitialSettings
        ' Read-only matches the edit view, which disables every field.
        IsReadOnly = True
        SetLevelOneBrowse = New UnitMeterBrowse
        SetLevelOneEdit = New UnitMeterEdit
        Me.Text = clsFormNames.UnitMeterTable
        TutorialText = My.Resources.Tutorial_UnitMeter
    End Sub
End Class
