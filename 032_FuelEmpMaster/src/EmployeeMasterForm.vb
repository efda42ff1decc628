' Employee code maintenance form built on StandardForm that answers the base form's events: it
' supplies an EmployeeTable data class, the employee browse and edit pair, and size limits, then
' restores and saves the browse's filter, sort order, type search and record cap through
' application settings.
Imports FuelStandardClass
Imports FuelStdBrowseCtrl
Imports FuelStdEditCtrl
Imports FuelEmpMastRpts
Imports FuelStandard
Imports FuelStrings
Imports FuelConnection
Imports FuelListBox
Imports FuelControls
Imports FuelStdReport
Imports FuelStdMainBrowse

Public Class EmployeeMasterForm
    Inherits StandardForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub EmployeeMasterForm_CreateDataClass() Handles Me.CreateDataClass
        DataClass = New EmployeeTable
    End Sub

    Private Sub EmployeeMasterForm_GetInitialSettings() Handles Me.GetInitialSettings
        SetLevelOneBrowse = New EmployeeMasterBrowse
        SetLevelOneEdit = New EmployeeMasterEdit
        MinimumWidth = 740
        MinimumHeight = 503
        Me.Text = clsFormNames.EmployeeCodeForm()
        TutorialText = My.Resources.Tutorial_EmployeeCode
    End Sub

    Private Sub EmployeeMasterForm_LoadFormSettings() Handles Me.LoadFormSettings
        ' Settings are looked up by string key, so each of these four names must be defined in the
        ' project settings.
        levelOne_Browse.CurrentFilter = CStr(My.Settings("Filter"))
        levelOne_Browse.CurrentSortOrder = CStr(My.Settings("SortOrder"))
        levelOne_Browse.CurrentTypeSearch = CStr(My.Settings("TypeSearch"))
        levelOne_Browse.CurrentMaxRecords = CInt(My.Settings("MaxRecords"))
    End Sub

    Private Sub EmployeeMasterForm_SaveFormSettings() Handles Me.SaveFormSettings
        My.Settings("MaxRecords") = levelOne_Browse.CurrentMaxRecords
        My.Settings("Filter") = levelOne_Browse.CurrentFilter
        My.Settings("TypeSearch") = levelOne_Browse.CurrentTypeSearch
        My.Settings("SortOrder") = levelOne_Browse.CurrentSortOrder
        ' Save writes the values to disk so the next LoadFormSettings restores them; without it
        ' the assignments last only for this run.
        My.Settings.Save()
    End Sub

End Class
