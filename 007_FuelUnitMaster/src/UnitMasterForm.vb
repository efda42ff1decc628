' Sets up the unit master table window by handling events raised by its base form. It attaches
' browse and edit panels, sets the window's size limits and restores its size, and shows the
' change-unit-ID button only when the security check grants access. The browse filter, sort order,
' search type and record limit are read from application settings on load and written back on
' save, along with the window size.
Option Strict On
Option Explicit On

Imports FuelStandard
Imports FuelStandardClass
Imports System.Data.SqlClient
Imports FuelConnection
Imports FuelUnitMastRpt
Imports FuelStdReport
Imports FuelStrings
Imports FuelControls

Public Class UnitMasterForm

  Private Sub UnitMasterForm_GetInitialSettings() Handles Me.GetInitialSettings
    Me.SetLevelOneBrowse = New UnitMasterBrowse
    Me.SetLevelOneEdit = New UnitMasterEdit

    Me.MinimumWidth = 850
    Me.MinimumHeight = 490
    Me.Width = My.Settings.Width
    Me.Height = My.Settings.Height

    ' change the text to be a descriptive name
    Me.Text = clsFormNames.UnitMasterTable
    Me.TutorialText = My.Resources.Tutorial_UnitMasterTable
    Me.levelOne_Browse.SpecialButtonToolTip = clsButtonLabels.ChangeUnitIDTip
    Me.levelOne_Browse.SpecialButtonText = clsButtonLabels.ChangeUnitIDButton
    ' CheckOtherSecurity sets ConnectionClass.Granted, which the next line reads, so this call
    ' must come first.
    ConnectionClass.CheckOtherSecurity("Can Change Unit ID")

    Me.levelOne_Browse.HasSpecialButton = ConnectionClass.Granted
  End Sub

  Private Sub UnitMasterForm_LoadFormSettings() Handles Me.LoadFormSettings
    Me.levelOne_Browse.CurrentFilter = CStr(My.Settings("Filter"))
    Me.levelOne_Browse.CurrentSortOrder = CStr(My.Settings("SortOrder"))
    Me.levelOne_Browse.CurrentTypeSearch = CStr(My.Settings("TypeSearch"))
    Me.levelOne_Browse.CurrentMaxRecords = CInt(My.Settings("MaxRecords"))
  End Sub

  Private Sub UnitMasterForm_SaveFormSettings() Handles Me.SaveFormSettings
    ' The size is saved only in the Normal state, so a maximized or minimized window never
    ' overwrites the restored dimensions.
    If Me.WindowState = FormWindowState.Normal Then
      My.Settings("Height") = Me.Height
      My.Settings("Width") = Me.Width
    End If

    My.Settings("MaxRecords") = Me.levelOne_Browse.CurrentMaxRecords
    My.Settings("Filter") = Me.levelOne_Browse.CurrentFilter
    My.Settings("TypeSearch") = Me.levelOne_Browse.CurrentTypeSearch
    My.Settings("SortOrder") = Me.levelOne_Browse.CurrentSortOrder
    My.Settings.Save()
  End Sub

  Private Sub UnitMasterForm_CreateDataClass() Handles Me.CreateDataClass
    Me.DataClass = New UnitMasterTable
  End Sub

End Class
