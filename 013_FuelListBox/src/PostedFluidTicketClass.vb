' Builds SQL text for a list and browse control over posted fluid tickets, keyed and ordered by
' the numeric TicketID and always limited to the current SystemID. CreateFormName sets up the
' single filter, sort order and search type, and turns adding off. The First, Last, Next,
' Previous, Code and Typing builders each return a one-row query in a fixed ID/Code/Active shape.
' BrowseCommand returns a wider joined page of up to MaxRecords rows. Every builder writes into
' the shared strCommandText field before returning it, and the navigation builders read the
' inherited Criteria as a number through Val.
Imports System.Data.SqlClient
Imports FuelStrings
Imports FuelConnection.ConnectionClass

Public Class PostedFluidTicketClass
Inherits ListStandardClass


    ''' <summary>
    ''' Shared scratch buffer that each builder overwrites, so it only ever holds the text of the
    ''' most recent call.
    ''' </summary>
    Dim strCommandText As String = Space(0)


    Public Overrides Sub CreateFormName(ByVal value As String)
        FormName = value
        BrowseFormTitle = clsFormNames.PostedFluidTicketTable()

        Filters.Add("NO FILTER")
        CurrentFilter = "NO FILTER"

        SortOrders.Add(clsSortOrders.TicketID)
        CurrentSortOrder = clsSortOrders.TicketID

        TypeSearchs.Add("FIND FIRST")
        CurrentTypeSearch = "FIND FIRST"

        ' Tickets cannot be added from this list, and bStringCriteria is cleared because the
        ' builders below compare Criteria as a number.
        bAllowAdd = False
        bStringCriteria = False
    End Sub


    Public Overrides Function FirstCommand() As String
        ' TicketID fills both ID and Code, and Active is the constant 1, so every returned row
        ' reads as active.
        strCommandText = _
        "Select Top 1 [PostedFluidTicketTable].[TicketID] AS ID, " & _
        "[PostedFluidTicketTable].[TicketID] AS Code, " & _
        "1 AS Active " & _
        "From [PostedFluidTicketTable] "

        strCommandText += " WHERE ([PostedFluidTicketTable].[SystemID] = " & SystemID & ") "
        strCommandText += " Order By [PostedFluidTicketTable].[TicketID];"
        Return strCommandText
    End Function


    Public Overrides Function LastCommand() As String
        strCommandText = _
        "Select Top 1 [PostedFluidTicketTable].[TicketID] AS ID, " & _
        "[PostedFluidTicketTable].[TicketID] AS Code, " & _
        "1 AS Active " & _
        "From [PostedFluidTicketTable] "

        strCommandText += " WHERE ([PostedFluidTicketTable].[SystemID] = " & SystemID & ") "
        strCommandText += " Order By [PostedFluidTicketTable].[TicketID] DESC;"
        Return strCommandText
    End Function


    Public Overrides Function NextCommand() As String
        strCommandText = _
        "Select Top 1 [PostedFluidTicketTable].[TicketID] AS ID, " & _
        "[PostedFluidTicketTable].[TicketID] AS Code, " & _
        "1 AS Active " & _
        "From [PostedFluidTicketTable] "

        ' Val takes the leading number of Criteria, so "12" and "12abc" both give 12 and
        ' non-numeric text gives 0. With tickets 5, 8 and 12 and Criteria "8", this query picks
        ' 12.
        strCommandText += " Where ([PostedFluidTicketTable].[TicketID] > " & Val(Criteria) & ") "
        strCommandText += " AND ([PostedFluidTicketTable].[SystemID] = " & SystemID & ") "
        strCommandText += " Order By [PostedFluidTicketTable].[TicketID];"
        Return strCommandText
    End Function


    Public Overrides Function PreviousCommand() As String
        strCommandText = _
        "Select Top 1 [PostedFluidTicketTable].[TicketID] AS ID, " & _
        "[PostedFluidTicketTable].[TicketID] AS Code, " & _
        "1 AS Active " & _
        "From [PostedFluidTicketTable] "

        ' Strict < with descending order and Top 1 gives the nearest lower ticket rather than the
        ' lowest one; with tickets 5, 8 and 12 and Criteria "8", it picks 5.
        strCommandText += " Where ([PostedFluidTicketTable].[TicketID] < " & Val(Criteria) & ") "
        strCommandText += " AND ([PostedFluidTicketTable].[SystemID] = " & SystemID & ") "
        strCommandText += " Order By [PostedFluidTicketTable].[TicketID] DESC;"
        Return strCommandText
    End Function


    Public Overrides Function CodeCommand() As String
        strCommandText = _
        "Select Top 1 [PostedFluidTicketTable].[TicketID] AS ID, " & _
        "[PostedFluidTicketTable].[TicketID] AS Code, " & _
        "1 AS Active " & _
        "From [PostedFluidTicketTable] "

        ' This is an exact match, so it returns no row when no ticket with that number exists for
        ' this SystemID.
        strCommandText += " Where ([PostedFluidTicketTable].[TicketID] = " & Val(Criteria) & ") "
        strCommandText += " AND ([PostedFluidTicketTable].[SystemID] = " & SystemID & ") "
        strCommandText += " Order By [PostedFluidTicketTable].[TicketID];"
        Return strCommandText
    End Function


    ''' <summary>
    ''' No insert statement is built here; the method returns whatever text the last builder left in
    ''' strCommandText, or the initial Space(0) value if no builder has run.
    ''' </summary>
    Public Overrides Function InsertCommand() As String
        Return strCommandText
    End Function


    Public Overrides Function BrowseCommand() As String
        ' The inner joins drop any ticket whose UnitID or TypeFluidID has no matching row in the
        ' unit or fluid-type table. The page starts at the first TicketID >= Criteria and holds at
        ' most MaxRecords rows.
        strCommandText = _
        "Select Top " & MaxRecords.ToString & " " & _
        "[PostedFluidTicketTable].[TicketID] AS ID, " & _
        "[PostedFluidTicketTable].[TicketID] AS Code, " & _
        "[PostedFluidTicketTable].[SystemID], " & _
        "[PostedFluidTicketTable].[PumpTransactionNo], " & _
        "[PostedFluidTicketTable].[UnitID], " & _
        "[UnitMasterTable].[UnitCode], " & _
        "[PostedFluidTicketTable].[ReadingDate], " & _
        "[PostedFluidTicketTable].[TicketDate], " & _
        "[TypeFluidCodeTable].[TypeFluidCode], " & _
        "[PostedFluidTicketTable].[OutSidePurchase], " & _
        "[PostedFluidTicketTable].[CostPerUnit], " & _
        "[PostedFluidTicketTable].[TotalCost], " & _
        "[PostedFluidTicketTable].[Quantity], " & _
        "[PostedFluidTicketTable].[NewReading], " & _
        "[PostedFluidTicketTable].[LastReading], " & _
        "[PostedFluidTicketTable].[ReadingChange] " & _
        "FROM [PostedFluidTicketTable] " & _
        "INNER JOIN [UnitMasterTable] ON [PostedFluidTicketTable].[UnitID] = [UnitMasterTable].[UnitID] " & _
        "INNER JOIN [TypeFluidCodeTable] ON [PostedFluidTicketTable].[TypeFluidID] = [TypeFluidCodeTable].[TypeFluidID] "

        strCommandText += " Where ([PostedFluidTicketTable].[TicketID] >= " & Val(Criteria) & ") "
        strCommandText += " AND ([PostedFluidTicketTable].[SystemID] = " & SystemID & ") "
        strCommandText += " Order By [PostedFluidTicketTable].[TicketID];"
        Return strCommandText
    End Function


    Public Overrides Function TypingCommand() As String
        strCommandText = _
        "Select Top 1 [PostedFluidTicketTable].[TicketID] AS ID, " & _
        "[PostedFluidTicketTable].[TicketID] AS Code, " & _
        "1 AS Active " & _
        "From [PostedFluidTicketTable] "

        ' Unlike NextCommand, >= includes the typed number itself: with tickets 5, 8 and 12,
        ' typing "8" lands on 8 and typing "9" lands on 12.
        strCommandText += " Where ([PostedFluidTicketTable].[TicketID] >= " & Val(Criteria) & ") "
        strCommandText += " AND ([PostedFluidTicketTable].[SystemID] = " & SystemID & ") "
        strCommandText += " Order By [PostedFluidTicketTable].[TicketID];"
        Return strCommandText
    End Function


    ''' <summary>
    ''' Defines SystemID plus the ID, Code and Active columns that the one-row commands return; Code
    ''' is typed as String even though it holds the TicketID value.
    ''' </summary>
    Public Overrides Sub CreateTable(ByVal dt As DataTable)
        dt.Columns.Add("SystemID", Type.GetType("System.Int32"))
        dt.Columns.Add("ID", Type.GetType("System.Int32"))
        dt.Columns.Add("Code", System.Type.GetType("System.String"))
        dt.Columns.Add("Active", System.Type.GetType("System.Boolean"))

    End Sub

    ''' <summary>
    ''' Puts the ticket number, reading date and unit first, followed by the quantity, cost and
    ''' meter-reading columns that the browse query returns.
    ''' </summary>
    Public Overrides Sub CreateDataGridView(ByVal dg As DataGridView)
        dg.Columns.Add(clsColumns.TicketID(True, True))
        dg.Columns.Add(clsColumns.ReadingDate(True))
        dg.Columns.Add(clsColumns.UnitID(True, False))
        dg.Columns.Add(clsColumns.Quantity(False))
        dg.Columns.Add(clsColumns.CostPerUnit(False))
        dg.Columns.Add(clsColumns.TotalCost(False))
        dg.Columns.Add(clsColumns.NewReading(False))
        dg.Columns.Add(clsColumns.LastReading(False))
        dg.Columns.Add(clsColumns.ReadingChange(False))
    End Sub
End Class
