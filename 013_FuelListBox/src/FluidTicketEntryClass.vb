' Supplies the SQL text and the table and grid layout for a fluid ticket list built on
' ListStandardClass, keyed by the numeric TicketID. CreateFormName registers a single NO FILTER
' filter and the ticket sort order, so no builder adds an active test and every query reports the
' constant 1 as Active. Each builder reads the inherited Criteria through NumericCriteria, adds
' the ConnectionClass.SystemID condition, overwrites the shared strCommandText field and returns
' it. The single-row builders return TicketID as both ID and Code, while BrowseCommand adds unit,
' fluid type, cost and reading details for up to MaxRecords tickets.
Imports System.Windows.Forms

Partial Public Class FluidTicketEntryClass
    Inherits ListStandardClass
    ''' <summary>
    ''' Holds the statement last built; every builder except InsertCommand reassigns it before
    ''' appending.
    ''' </summary>
    Dim strCommandText As String = Space(0)

    Public Sub New()

    End Sub

#Region "Property Overrides"
    ''' <summary>
    ''' Only one filter exists, and no builder tests CurrentFilter. Both inherited flags are set
    ''' False, and every builder here compares TicketID as an unquoted number rather than a quoted
    ''' string.
    ''' </summary>
    Public Overrides Sub CreateFormName(ByVal value As String)
        FormName = value
        BrowseFormTitle = clsFormNames.FluidTicketEntryTable

        Filters.Add("NO FILTER")
        CurrentFilter = "NO FILTER"

        SortOrders.Add(clsSortOrders.TicketID)
        CurrentSortOrder = clsSortOrders.TicketID

        TypeSearchs.Add("FIND FIRST")
        CurrentTypeSearch = "FIND FIRST"

        bStringCriteria = False
        bAllowAdd = False
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Val reads leading digits and stops at the first character it cannot use, so 12abc gives 12
    ''' and text with no leading digits gives 0. Formatting with the invariant culture keeps a
    ''' period as the decimal separator, so 12.5 stays a valid SQL number under any regional
    ''' setting. The result is spliced unquoted into each TicketID comparison.
    ''' </summary>
    Private Function NumericCriteria() As String
        Return Val(Criteria).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Lowest ticket number in this system, via ascending order and Top 1; Criteria is not used.
    ''' Square brackets quote the identifiers for SQL Server.
    ''' </summary>
    Public Overrides Function FirstCommand() As String

        strCommandText = "Select Top 1 [FluidTicketEntryTable].[TicketID] AS ID, " _
                        & "[FluidTicketEntryTable].[TicketID] AS Code, " _
                        & "1 AS Active " _
                        & "From [FluidTicketEntryTable] "

        strCommandText = strCommandText _
                         & " WHERE ([FluidTicketEntryTable].[SystemID] = " & ConnectionClass.SystemID & ") "

        strCommandText = strCommandText _
                         & "Order By [FluidTicketEntryTable].[TicketID];"
        Return strCommandText
    End Function
    ''' <summary>
    ''' Highest ticket number, via descending order and Top 1.
    ''' </summary>
    Public Overrides Function LastCommand() As String
        strCommandText = "Select Top 1 [FluidTicketEntryTable].[TicketID] AS ID, " _
                        & "[FluidTicketEntryTable].[TicketID] AS Code, " _
                        & "1 AS Active " _
                        & "From [FluidTicketEntryTable] "
        strCommandText = strCommandText _
                         & " WHERE ([FluidTicketEntryTable].[SystemID] = " & ConnectionClass.SystemID & ") "

        strCommandText = strCommandText _
                         & "Order By [FluidTicketEntryTable].[TicketID] DESC;"
        Return strCommandText
    End Function
    ''' <summary>
    ''' Nearest ticket above Criteria: with tickets 10, 12, 15 and Criteria 12, the strict &gt;
    ''' leaves 15 first in ascending order. From 15 nothing matches and no row comes back.
    ''' </summary>
    Public Overrides Function NextCommand() As String
        strCommandText = "Select Top 1 [FluidTicketEntryTable].[TicketID] AS ID, " _
                        & "[FluidTicketEntryTable].[TicketID] AS Code, " _
                        & "1 AS Active " _
                        & "From [FluidTicketEntryTable] "

        strCommandText = strCommandText _
                         & "Where ([FluidTicketEntryTable].[TicketID] > " & NumericCriteria() & ") "

        strCommandText = strCommandText _
                         & " AND ([FluidTicketEntryTable].[SystemID] = " & ConnectionClass.SystemID & ") "

        strCommandText = strCommandText _
                         & " Order By [FluidTicketEntryTable].[TicketID];"
        Return strCommandText
    End Function
    ''' <summary>
    ''' Nearest ticket below Criteria: from 12 in the same set, &lt; with descending order gives 10.
    ''' </summary>
    Public Overrides Function PreviousCommand() As String
        strCommandText = "Select Top 1 [FluidTicketEntryTable].[TicketID] AS ID, " _
                        & "[FluidTicketEntryTable].[TicketID] AS Code, " _
                        & "1 AS Active " _
                        & "From [FluidTicketEntryTable] "

        strCommandText = strCommandText _
                         & "Where ([FluidTicketEntryTable].[TicketID] < " & NumericCriteria() & ") "

        strCommandText = strCommandText _
                         & " AND ([FluidTicketEntryTable].[SystemID] = " & ConnectionClass.SystemID & ") "

        strCommandText = strCommandText _
                         & " Order By [FluidTicketEntryTable].[TicketID] DESC;"
        Return strCommandText
    End Function
    ''' <summary>
    ''' Exact ticket lookup. Because Val turns text without leading digits into 0, such input looks
    ''' for ticket 0.
    ''' </summary>
    Public Overrides Function CodeCommand() As String
        strCommandText = "Select Top 1 [FluidTicketEntryTable].[TicketID] AS ID, " _
                        & "[FluidTicketEntryTable].[TicketID] AS Code, " _
                        & "1 AS Active " _
                        & "From [FluidTicketEntryTable] "

        strCommandText = strCommandText _
                         & "Where ([FluidTicketEntryTable].[TicketID] = " & NumericCriteria() & ") "

        strCommandText = strCommandText _
                         & " AND ([FluidTicketEntryTable].[SystemID] = " & ConnectionClass.SystemID & ") "

        strCommandText = strCommandText _
                         & "Order By [FluidTicketEntryTable].[TicketID];"
        Return strCommandText
    End Function
    ''' <summary>
    ''' Builds no statement and returns strCommandText as the last builder left it.
    ''' </summary>
    Public Overrides Function InsertCommand() As String

        Return strCommandText
    End Function
    Public Overrides Function BrowseCommand() As String

        ' Returns up to MaxRecords tickets from the first TicketID >= Criteria, in ascending
        ' order. The inner joins keep only tickets whose UnitID and TypeFluidID match rows in the
        ' unit and fluid type tables.
        strCommandText = "Select Top " & MaxRecords.ToString & " [FluidTicketEntryTable].[TicketID] AS ID, " _
                        & "[FluidTicketEntryTable].[TicketID] AS Code, " _
                        & "[FluidTicketEntryTable].[SystemID], " _
                        & "[FluidTicketEntryTable].[PumpTransactionNo], " _
                        & "[FluidTicketEntryTable].[UnitID], " _
                        & "[UnitMasterTable].[UnitCode], " _
                        & "[FluidTicketEntryTable].[ReadingDate], " _
                        & "[FluidTicketEntryTable].[TicketDate], " _
                        & "[TypeFluidCodeTable].[TypeFluidCode], " _
                        & "[FluidTicketEntryTable].[OutSidePurchase], " _
                        & "[FluidTicketEntryTable].[CostPerUnit], " _
                        & "[FluidTicketEntryTable].[TotalCost], " _
                        & "[FluidTicketEntryTable].[Quantity], " _
                        & "[FluidTicketEntryTable].[NewReading], " _
                        & "[FluidTicketEntryTable].[LastReading], " _
                        & "[FluidTicketEntryTable].[ReadingChange], " _
                        & "[FluidTicketEntryTable].[Tagged], " _
                        & "1 AS Active " _
                        & "FROM [FluidTicketEntryTable] " _
                        & "INNER JOIN [UnitMasterTable] ON [FluidTicketEntryTable].[UnitID] = [UnitMasterTable].[UnitID] " _
                        & "INNER JOIN [TypeFluidCodeTable] ON [FluidTicketEntryTable].[TypeFluidID] = [TypeFluidCodeTable].[TypeFluidID] "

        strCommandText = strCommandText _
                         & " Where ([FluidTicketEntryTable].[TicketID] >= " & NumericCriteria() & ") "

        strCommandText = strCommandText _
                         & " AND ([FluidTicketEntryTable].[SystemID] = " & ConnectionClass.SystemID & ") "

        strCommandText = strCommandText _
                         & " Order By [FluidTicketEntryTable].[TicketID];"
        Return strCommandText
    End Function
    ''' <summary>
    ''' Jumps to the first ticket at or after the typed number: typing 13 with tickets 10, 12, 15
    ''' lands on 15.
    ''' </summary>
    Public Overrides Function TypingCommand() As String
        strCommandText = "Select Top 1 [FluidTicketEntryTable].[TicketID] AS ID, " _
                        & "[FluidTicketEntryTable].[TicketID] AS Code, " _
                        & "1 AS Active " _
                        & "From [FluidTicketEntryTable] "

        strCommandText = strCommandText _
                         & "Where ([FluidTicketEntryTable].[TicketID] >= " & NumericCriteria() & ") "

        strCommandText = strCommandText _
                         & " AND ([FluidTicketEntryTable].[SystemID] = " & ConnectionClass.SystemID & ") "

        strCommandText = strCommandText _
                         & " Order By [FluidTicketEntryTable].[TicketID];"
        Return strCommandText

    End Function
    ''' <summary>
    ''' Code is Int32 here because it carries the TicketID. Only the four key columns are declared,
    ''' so the detail fields come only from the BrowseCommand result.
    ''' </summary>
    Public Overrides Sub CreateTable(ByVal dt As DataTable)
        dt.Columns.Add("SystemID", Type.GetType("System.Int32"))
        dt.Columns.Add("ID", Type.GetType("System.Int32"))
        dt.Columns.Add("Code", Type.GetType("System.Int32"))
        dt.Columns.Add("Active", Type.GetType("System.Boolean"))

    End Sub

    ''' <summary>
    ''' Columns are added in display order, with the ticket number first.
    ''' </summary>
    Public Overrides Sub CreateDataGridView(ByVal dg As DataGridView)
        dg.Columns.Add(clsColumns.TicketID(True, True))
        dg.Columns.Add(clsColumns.Tagged(True))
        dg.Columns.Add(clsColumns.ReadingDate(True))
        dg.Columns.Add(clsColumns.UnitID(True, False))
        dg.Columns.Add(clsColumns.Quantity(False))
        dg.Columns.Add(clsColumns.CostPerUnit(False))
        dg.Columns.Add(clsColumns.TotalCost(False))
        dg.Columns.Add(clsColumns.NewReading(False))
        dg.Columns.Add(clsColumns.LastReading(False))
        dg.Columns.Add(clsColumns.ReadingChange(False))

    End Sub
#End Region

End Class
