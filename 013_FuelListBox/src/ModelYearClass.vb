''' <summary>
''' Lists the model years found in UnitMasterTable for the connection's SystemID. The Select
''' builders return a constant 0 as ID and 1 as Active next to ModelYear as Code, so the results use
''' the same ID, Code and Active names as the other list classes. CreateFormName offers only NO
''' FILTER, turns off adding and puts Criteria in numeric mode, so the base getter replaces empty or
''' non-numeric criteria with "0". No builder here adds an Active condition.
''' </summary>
Public Class ModelYearClass
    Inherits ListStandardClass

    ''' <summary>
    ''' Each builder overwrites this, and InsertCommand returns it exactly as the last builder left
    ''' it.
    ''' </summary>
    Private strCommandText As String = Space(0)

    Public Overrides Sub CreateFormName(ByVal value As String)
        FormName = value
        BrowseFormTitle = clsFormNames.ModelYearTable


        Filters.Add("NO FILTER")
        CurrentFilter = "NO FILTER"

        SortOrders.Add(clsSortOrders.ModelYear)
        CurrentSortOrder = clsSortOrders.ModelYear

        TypeSearchs.Add("FIND FIRST")
        CurrentTypeSearch = "FIND FIRST"

        ' AllowAdd now reports False.
        bAllowAdd = False
        ' In numeric mode Criteria reads back as "0" when it is empty or non-numeric, so criteria
        ' "" or "abc" makes NextCommand compare ModelYear > '0'.
        bStringCriteria = False
    End Sub

    Public Overrides Function FirstCommand() As String
        ' ID is always 0 and Active always 1, so these results identify a year, not a particular
        ' row; Top 1 ascending gives the lowest year.
        strCommandText = "Select Top 1 0 AS ID, " & _
            "UnitMasterTable.ModelYear AS Code , 1 AS Active"
        strCommandText = strCommandText & " From UnitMasterTable "

        strCommandText = strCommandText & " WHERE (UnitMasterTable.SystemID = " _
            & ConnectionClass.SystemID & ") "

        strCommandText = strCommandText & "Order By UnitMasterTable.ModelYear;"
        FirstCommand = strCommandText
    End Function

    Public Overrides Function LastCommand() As String
        strCommandText = "Select Top 1 0 AS ID, " & _
            "UnitMasterTable.ModelYear AS Code , 1 AS Active"
        strCommandText = strCommandText & " From UnitMasterTable "

        strCommandText = strCommandText & " WHERE (UnitMasterTable.SystemID = " _
            & ConnectionClass.SystemID & ") "

        strCommandText = strCommandText & "Order By UnitMasterTable.ModelYear DESC;"
        LastCommand = strCommandText
    End Function

    Public Overrides Function NextCommand() As String
        strCommandText = "Select Top 1 0 AS ID, " & _
            "UnitMasterTable.ModelYear AS Code , 1 AS Active"
        strCommandText = strCommandText & " From UnitMasterTable "

        ' The criteria is placed in quotes. With Criteria "45" the query compares ModelYear >
        ' '45', and Top 1 ascending returns the next higher value.
        strCommandText = strCommandText & " Where (UnitMasterTable.ModelYear > '" _
            & SqlCriteria() & "') "

        strCommandText = strCommandText & " AND (UnitMasterTable.SystemID = " _
            & ConnectionClass.SystemID & ") "

        strCommandText = strCommandText & " Order By UnitMasterTable.ModelYear;"
        NextCommand = strCommandText
    End Function

    Public Overrides Function PreviousCommand() As String
        strCommandText = "Select Top 1 0 AS ID, " & _
            "UnitMasterTable.ModelYear AS Code , 1 AS Active"
        strCommandText = strCommandText & " From UnitMasterTable "

        ' Top 1 descending returns the nearest value below the criteria, or no row at the lowest
        ' one.
        strCommandText = strCommandText & " Where (UnitMasterTable.ModelYear < '" _
            & SqlCriteria() & "') "

        strCommandText = strCommandText & " AND (UnitMasterTable.SystemID = " _
            & ConnectionClass.SystemID & ") "

        strCommandText = strCommandText & " Order By UnitMasterTable.ModelYear DESC;"
        PreviousCommand = strCommandText
    End Function

    Public Overrides Function CodeCommand() As String
        strCommandText = "Select Top 1 0 AS ID, " & _
            "UnitMasterTable.ModelYear AS Code , 1 AS Active"
        strCommandText = strCommandText & " From UnitMasterTable "

        ' Many units can share a year, and Top 1 reduces the matches to a single row.
        strCommandText = strCommandText & " Where (UnitMasterTable.ModelYear = '" _
           & SqlCriteria() & "') "

        strCommandText = strCommandText & " AND (UnitMasterTable.SystemID = " _
            & ConnectionClass.SystemID & ") "

        strCommandText = strCommandText & " Order By UnitMasterTable.ModelYear;"
        CodeCommand = strCommandText
    End Function

    Public Overrides Function InsertCommand() As String
        ' Builds no statement of its own and returns whatever text the most recent builder left in
        ' strCommandText.
        InsertCommand = strCommandText
    End Function

    Public Overrides Function BrowseCommand() As String
        ' Distinct collapses repeated years into one row each. There is no Top clause, so
        ' MaxRecords does not limit this list.
        strCommandText = "Select Distinct 0 AS ID, " & _
            "UnitMasterTable.ModelYear AS Code , 1 AS Active"
        strCommandText = strCommandText & " From UnitMasterTable "

        strCommandText = strCommandText & "Where (UnitMasterTable.ModelYear >= '" & _
            SqlCriteria() & "') "

        strCommandText = strCommandText & " AND (UnitMasterTable.SystemID = " _
            & ConnectionClass.SystemID & ") "

        strCommandText = strCommandText & " Order By UnitMasterTable.ModelYear;"
        BrowseCommand = strCommandText
    End Function


    Public Overrides Function TypingCommand() As String
        strCommandText = "Select Top 1 0 AS ID, " & _
            "UnitMasterTable.ModelYear AS Code , 1 AS Active"
        strCommandText = strCommandText & " From UnitMasterTable "

        ' Top 1 at or above the typed value: typing "45" returns 45 if it exists, otherwise the
        ' next higher value.
        strCommandText = strCommandText & " Where (UnitMasterTable.ModelYear >= '" & _
            SqlCriteria() & "') "

        strCommandText = strCommandText & " AND (UnitMasterTable.SystemID = " _
            & ConnectionClass.SystemID & ") "

        strCommandText = strCommandText & " Order By UnitMasterTable.ModelYear;"
        TypingCommand = strCommandText
    End Function

    Public Overrides Sub CreateTable(ByVal dt As System.Data.DataTable)
        ' SystemID is added ahead of ID, Code and Active, but the Select builders return only the
        ' last three. TableName is left as the caller set it.
        dt.Columns.Add("SystemID", Type.GetType("System.Int32"))
        dt.Columns.Add("ID", Type.GetType("System.Int32"))
        dt.Columns.Add("Code", Type.GetType("System.String"))
        dt.Columns.Add("Active", Type.GetType("System.Boolean"))
    End Sub

    Public Overrides Sub CreateDataGridView(ByVal dg As System.Windows.Forms.DataGridView)
        ' Only the model-year column is shown; the constant ID and Active values are not
        ' displayed.
        dg.Columns.Add(clsColumns.ModelYear(True, True))
        dg.ScrollBars = ScrollBars.Both
    End Sub

End Class
