''' <summary>
''' Configures a posted-ticket browse/edit form through base-class events: it supplies the data
''' table, views, size limits, title and tutorial, and round-trips the browse filter, sort, search
''' type, record limit and window size through My.Settings.
''' </summary>
Public Class PostedTicketForm

    Private Sub PostedTicketForm_CreateDataClass() Handles Me.CreateDataClass
        DataClass = New PostedTicketTable
    End Sub

    Private Sub PostedTicketForm_GetInitialSettings() Handles Me.GetInitialSettings
        SetLevelOneBrowse = New PostedTicketBrowse
        SetLevelOneEdit = New PostedTicketEdit
        MinimumWidth = 900
        MinimumHeight = 530
        Me.Text = clsFormNames.PostedFluidTicketTable()
        TutorialText = My.Resources.Tutorial_PostedTicketTable
    End Sub

    Private Sub PostedTicketForm_LoadFormSettings() Handles Me.LoadFormSettings
        ' The string-keyed settings indexer returns Object, hence the casts, and these keys must
        ' match the ones written in SaveFormSettings.
        levelOne_Browse.CurrentFilter = CType(My.Settings("Filter"), String)
        levelOne_Browse.CurrentSortOrder = CType(My.Settings("SortOrder"), String)
        levelOne_Browse.CurrentTypeSearch = CType(My.Settings("TypeSearch"), String)
        levelOne_Browse.CurrentMaxRecords = CType(My.Settings("MaxRecords"), Integer)

        Me.Width = My.Settings.Width
        Me.Height = My.Settings.Height

    End Sub

    Private Sub PostedTicketForm_SaveFormSettings() Handles Me.SaveFormSettings
        My.Settings.Width = Me.Width
        My.Settings.Height = Me.Height
        My.Settings("MaxRecords") = levelOne_Browse.CurrentMaxRecords
        My.Settings("Filter") = levelOne_Browse.CurrentFilter
        My.Settings("TypeSearch") = levelOne_Browse.CurrentTypeSearch
        My.Settings("SortOrder") = levelOne_Browse.CurrentSortOrder
        ' Save writes the user-scoped values to disk; the assignments alone last only for this
        ' run.
        My.Settings.Save()
    End Sub
End Class
