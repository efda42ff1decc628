Imports FuelStandard
Imports FuelStandardClass
Imports FuelStrings
Public Class FluidTicketEntryForm

  'Standard Form events - one for defining which GUI controls to use,
  'next for defining which table to interact with, and lastly to read
  'initialization settings in from the database server.   These settings
  'are vitally important to the running of the application, and are
  'set according to the individual's job responsibilities (so that cabinet
  'and menu options may be limited according to their job functions).
  Private Sub FluidTicketEntryForm_GetInitialSettings() Handles Me.GetInitialSettings
    Me.SetLevelOneBrowse = New FluidTicketEntryBrowse
    Me.SetLevelOneEdit = New FluidTicketEntryEdit

    Me.MinimumWidth = 900
    Me.MinimumHeight = 590

    Me.Text = clsFormNames.FluidTicketEntryTable
    Me.TutorialText = My.Resources.Tutorial_FluidTicketEntryTable

  End Sub

  Private Sub FluidTicketEntryForm_CreateDataClass() Handles Me.CreateDataClass
    Me.DataClass = New FluidTicketEntryTable()
  End Sub

  Private Sub FluidTicketEntryForm_LoadFormSettings() Handles Me.LoadFormSettings
    'Initialization of the Browse filter settings done upon form load
    Me.levelOne_Browse.CurrentFilter = CType(My.Settings("Filter"), String)
    Me.levelOne_Browse.CurrentSortOrder = CType(My.Settings("SortOrder"), String)
    Me.levelOne_Browse.CurrentTypeSearch = CType(My.Settings("TypeSearch"), String)
    ' The stored value is converted to Integer here, so a non-numeric setting raises an exception
    ' during load.
    Me.levelOne_Browse.CurrentMaxRecords = CType(My.Settings("MaxRecords"), Integer)
    Me.Width = My.Settings.Width
    Me.Height = My.Settings.Height
  End Sub

  Private Sub FluidTicketEntryForm_SaveFormSettings() Handles Me.SaveFormSettings
    'Save the filter, sort, etc... and form dimensions
    My.Settings.Width = Me.Width
    My.Settings.Height = Me.Height

    ' These key names must match the ones read in LoadFormSettings, or the stored value will not
    ' be found when the form reopens.
    My.Settings.Item("MaxRecords") = Me.levelOne_Browse.CurrentMaxRecords
    My.Settings.Item("Filter") = Me.levelOne_Browse.CurrentFilter
    My.Settings.Item("TypeSearch") = Me.levelOne_Browse.CurrentTypeSearch
    My.Settings.Item("SortOrder") = Me.levelOne_Browse.CurrentSortOrder

    ' Save writes the values to the user's settings file at this point, so they are restored by
    ' LoadFormSettings in the next session.
    My.Settings.Save()
  End Sub

End Class
