' Supplies the SQL text and the table and grid layout for an employee lookup list built on
' ListStandardClass. CreateFormName sets the form name, the title, the ACTIVE and NO FILTER
' filters, the code sort order and the find-first search mode. Each command builder then reads the
' inherited Criteria and CurrentFilter, plus ConnectionClass.SystemID, to produce one statement.
' Each builder overwrites the shared strCommandText field and returns it. The single-row builders
' return columns aliased ID, Code and Active, while BrowseCommand returns up to MaxRecords
' detailed rows whose columns CreateTable and CreateDataGridView lay out.
Imports System.Windows.Forms

Partial Public Class EmployeeTableClass
    Inherits ListStandardClass
    ''' <summary>
    ''' Assembly buffer for the statement being built; every builder reassigns it before appending,
    ''' so no text carries over between calls.
    ''' </summary>
    Dim strCommandText As String = Space(0)

    Public Sub New()

    End Sub

#Region "Property Overrides"
    ''' <summary>
    ''' ACTIVE is the default filter, so the builders that test CurrentFilter show only active
    ''' employees until NO FILTER is chosen. EmployeeCode is the only sort order, matching the fixed
    ''' Order By in every builder.
    ''' </summary>
    Public Overrides Sub CreateFormName(ByVal value As String)
        FormName = value
        BrowseFormTitle = clsFormNames.EmployeeCodeForm

        Filters.Add("ACTIVE")
        Filters.Add("NO FILTER")
        CurrentFilter = "ACTIVE"

        SortOrders.Add(clsSortOrders.EmployeeCode)
        CurrentSortOrder = clsSortOrders.EmployeeCode

        TypeSearchs.Add("FIND FIRST")
        CurrentTypeSearch = "FIND FIRST"
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Doubles each apostrophe so the value stays inside the single-quoted SQL literal it is
    ''' spliced into; AB'C becomes AB''C, which the server reads back as AB'C.
    ''' </summary>
    Private Function EscapedCriteria() As String
        Return Replace(Criteria, "'", "''")
    End Function

    ''' <summary>
    ''' Ascending order with Top 1 gives the lowest code in this system, and the &gt; '' test skips
    ''' rows whose code is empty. Criteria is not used.
    ''' </summary>
    Public Overrides Function FirstCommand() As String
        strCommandText = "Select Top 1 EmployeeMasterTable.EmployeeID AS ID, " _
            & "EmployeeMasterTable.EmployeeCode AS Code, " _
            & "EmployeeMasterTable.ActiveEmployee as Active " _
            & "From EmployeeMasterTable "

        strCommandText = strCommandText _
                         & " Where (EmployeeMasterTable.EmployeeCode > '') "

        strCommandText = strCommandText _
            & " AND (EmployeeMasterTable.SystemID = " & ConnectionClass.SystemID & ") "

        ' Only the exact text ACTIVE adds the active test; any other filter value leaves inactive
        ' employees in.
        If CurrentFilter = "ACTIVE" Then
            strCommandText = strCommandText _
            & " AND (EmployeeMasterTable.ActiveEmployee = 1) "
        End If

        strCommandText = strCommandText _
                         & "Order By EmployeeMasterTable.EmployeeCode;"
        Return strCommandText
    End Function
    ''' <summary>
    ''' Descending order with Top 1 gives the highest code. There is no &gt; '' test here; an empty
    ''' code sorts lowest, so it can only come back when it is the only match.
    ''' </summary>
    Public Overrides Function LastCommand() As String
        strCommandText = "Select Top 1 EmployeeMasterTable.EmployeeID AS ID, " _
            & "EmployeeMasterTable.EmployeeCode AS Code, " _
            & "EmployeeMasterTable.ActiveEmployee as Active " _
            & "From EmployeeMasterTable "

        strCommandText = strCommandText _
            & " WHERE (EmployeeMasterTable.SystemID = " & ConnectionClass.SystemID & ") "

        If CurrentFilter = "ACTIVE" Then
            strCommandText = strCommandText _
            & " AND (EmployeeMasterTable.ActiveEmployee = 1) "
        End If

        strCommandText = strCommandText _
                         & "Order By EmployeeMasterTable.EmployeeCode DESC;"
        Return strCommandText
    End Function
    ''' <summary>
    ''' Steps forward from the code in Criteria: the strict &gt; drops the current row and ascending
    ''' Top 1 picks its successor. With codes A100, A200, A300 and Criteria A200, the result is
    ''' A300; from A300 no row matches.
    ''' </summary>
    Public Overrides Function NextCommand() As String
        strCommandText = "Select Top 1 EmployeeMasterTable.EmployeeID AS ID, " _
            & "EmployeeMasterTable.EmployeeCode AS Code, " _
            & "EmployeeMasterTable.ActiveEmployee as Active " _
            & "From EmployeeMasterTable "

        strCommandText = strCommandText _
            & " Where (EmployeeMasterTable.EmployeeCode > '" & EscapedCriteria() & "') "

        strCommandText = strCommandText _
            & " AND (EmployeeMasterTable.SystemID = " & ConnectionClass.SystemID & ") "

        If CurrentFilter = "ACTIVE" Then
            strCommandText = strCommandText _
                             & " AND (EmployeeMasterTable.ActiveEmployee = 1) "
        End If

        strCommandText = strCommandText _
                         & " Order By EmployeeMasterTable.EmployeeCode;"
        Return strCommandText
    End Function
    ''' <summary>
    ''' Mirror of NextCommand: &lt; with descending order gives the nearest lower code, so A200
    ''' leads to A100.
    ''' </summary>
    Public Overrides Function PreviousCommand() As String
        strCommandText = "Select Top 1 EmployeeMasterTable.EmployeeID AS ID, " _
            & "EmployeeMasterTable.EmployeeCode AS Code, " _
            & "EmployeeMasterTable.ActiveEmployee as Active " _
            & "From EmployeeMasterTable "

        strCommandText = strCommandText _
            & " Where (EmployeeMasterTable.EmployeeCode < '" & EscapedCriteria() & "') "

        strCommandText = strCommandText _
            & " AND (EmployeeMasterTable.SystemID = " & ConnectionClass.SystemID & ") "

        If CurrentFilter = "ACTIVE" Then
            strCommandText = strCommandText _
            & " AND (EmployeeMasterTable.ActiveEmployee = 1) "
        End If

        strCommandText = strCommandText _
            & " Order By EmployeeMasterTable.EmployeeCode DESC;"
        Return strCommandText
    End Function
    ''' <summary>
    ''' Exact match within this system. CurrentFilter is not consulted, so an inactive employee is
    ''' still found by its exact code while ACTIVE is selected.
    ''' </summary>
    Public Overrides Function CodeCommand() As String
        strCommandText = "Select Top 1 EmployeeMasterTable.EmployeeID AS ID, " _
            & "EmployeeMasterTable.EmployeeCode AS Code, " _
            & "EmployeeMasterTable.ActiveEmployee as Active " _
            & "From EmployeeMasterTable "

        strCommandText = strCommandText _
            & " Where (EmployeeMasterTable.EmployeeCode = '" & EscapedCriteria() & "') "

        strCommandText = strCommandText _
            & " AND (EmployeeMasterTable.SystemID = " & ConnectionClass.SystemID & ") "

        strCommandText = strCommandText _
            & " Order By EmployeeMasterTable.EmployeeCode;"
        Return strCommandText
    End Function

    ''' <summary>
    ''' Inserts an active employee whose code is Criteria, then in the same batch reads the row back
    ''' by SCOPE_IDENTITY(), the identity generated by this insert. That result has columns named
    ''' EmployeeID and EmployeeCode, not the ID and Code aliases.
    ''' </summary>
    Public Overrides Function InsertCommand() As String
        strCommandText = "Insert Into EmployeeMasterTable(SystemID, EmployeeCode, ActiveEmployee) Values (" _
                & ConnectionClass.SystemID & ", '" _
                & EscapedCriteria() & "', 1);" _
                & "Select EmployeeID, EmployeeCode From EmployeeMasterTable WHERE (EmployeeID = SCOPE_IDENTITY())"
        Return strCommandText
    End Function
    Public Overrides Function BrowseCommand() As String

        ' Returns up to MaxRecords rows from the first code >= Criteria. The inner joins drop
        ' employees whose DepartmentID or LocationID has no matching row, although the single-row
        ' builders still reach them. ActiveEmployee is selected twice, once aliased Active.
        strCommandText = "Select Top " & MaxRecords.ToString & "  EmployeeMasterTable.EmployeeID AS ID, " _
            & "EmployeeMasterTable.SystemID, " _
            & "EmployeeMasterTable.EmployeeCode AS Code, " _
            & "EmployeeMasterTable.ActiveEmployee AS Active, " _
            & "EmployeeMasterTable.ActiveEmployee, " _
            & "EmployeeMasterTable.FirstName, " _
            & "EmployeeMasterTable.LastName, " _
            & "DepartmentCodeTable.DepartmentCode, " _
            & "LocationCodeTable.LocationCode " _
            & "FROM EmployeeMasterTable " _
            & "Inner Join DepartmentCodeTable ON EmployeeMasterTable.DepartmentID = DepartmentCodeTable.DepartmentID " _
            & "Inner Join LocationCodeTable ON EmployeeMasterTable.LocationID = LocationCodeTable.LocationID "

        strCommandText = strCommandText _
            & " Where (EmployeeCode >= '" & EscapedCriteria() & "') "

        strCommandText = strCommandText _
            & " AND (EmployeeMasterTable.SystemID = " & ConnectionClass.SystemID & ") "

        If CurrentFilter = "ACTIVE" Then
            strCommandText = strCommandText _
                & " AND (ActiveEmployee = 1) "
        End If

        strCommandText = strCommandText _
            & " Order By EmployeeCode;"
        Return strCommandText
    End Function
    ''' <summary>
    ''' Incremental search: &gt;= with ascending Top 1 gives the first code at or after the typed
    ''' text. With codes A100, B200, B300, typing B lands on B200, following the database's string
    ''' ordering.
    ''' </summary>
    Public Overrides Function TypingCommand() As String
        strCommandText = "Select Top 1 EmployeeMasterTable.EmployeeID AS ID, " _
            & "EmployeeMasterTable.EmployeeCode AS Code, " _
            & "EmployeeMasterTable.ActiveEmployee as Active " _
            & "From EmployeeMasterTable "

        strCommandText = strCommandText _
            & " Where (EmployeeMasterTable.EmployeeCode >= '" & EscapedCriteria() & "') "

        strCommandText = strCommandText _
            & " AND (EmployeeMasterTable.SystemID = " & ConnectionClass.SystemID & ") "

        If CurrentFilter = "ACTIVE" Then
            strCommandText = strCommandText _
                & " AND (EmployeeMasterTable.ActiveEmployee = 1) "
        End If

        strCommandText = strCommandText _
            & " Order By EmployeeMasterTable.EmployeeCode;"

        Return strCommandText

    End Function
    ''' <summary>
    ''' SystemID, ID, Code and Active take the names that the queries alias to, and the last four
    ''' columns match fields that BrowseCommand selects.
    ''' </summary>
    Public Overrides Sub CreateTable(ByVal dt As DataTable)
        dt.Columns.Add("SystemID", Type.GetType("System.Int32"))
        dt.Columns.Add("ID", Type.GetType("System.Int32"))
        dt.Columns.Add("Code", Type.GetType("System.String"))
        dt.Columns.Add("Active", Type.GetType("System.Boolean"))

        dt.Columns.Add("FirstName", Type.GetType("System.String"))
        dt.Columns.Add("LastName", Type.GetType("System.String"))
        dt.Columns.Add("DepartmentCode", Type.GetType("System.String"))
        dt.Columns.Add("LocationCode", Type.GetType("System.String"))

    End Sub
    ''' <summary>
    ''' Columns are added in display order, code first; both scroll bars let the wider detail
    ''' columns be reached.
    ''' </summary>
    Public Overrides Sub CreateDataGridView(ByVal dg As DataGridView)
        dg.Columns.Add(clsColumns.EmployeeCode(True, True))
        dg.Columns.Add(clsColumns.ActiveEmployee(True))

        dg.Columns.Add(clsColumns.FirstName(False))
        dg.Columns.Add(clsColumns.LastName(False))
        dg.Columns.Add(clsColumns.LocationCode(False, False))
        dg.Columns.Add(clsColumns.DepartmentCode(False))
        dg.ScrollBars = ScrollBars.Both
    End Sub
#End Region

End Class
