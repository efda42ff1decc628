''' <summary>
''' Browses LocationCodeTable rows for the connection's SystemID, ordered by LocationCode.
''' CreateFormName offers the ACTIVE and NO FILTER filters, starting on ACTIVE, plus one sort order
''' and one search type. Every query builder writes into the shared strCommandText and returns it.
''' All builders except CodeCommand and InsertCommand add an Active = 1 condition while
''' CurrentFilter is ACTIVE. The Select builders alias LocationID and LocationCode as ID and Code,
''' which are the names CreateTable gives its columns.
''' </summary>
Public Class LocationTableClass
    Inherits ListStandardClass

    ''' <summary>
    ''' Scratch text that each builder overwrites, so only the return value of the latest call holds
    ''' its command.
    ''' </summary>
    Private strCommandText As String = Space(0)

    Public Overrides Sub CreateFormName(ByVal value As String)
        FormName = value
        BrowseFormTitle = clsFormNames.LocationCodeTable


        ' The builders compare CurrentFilter literally with "ACTIVE"; any other value, NO FILTER
        ' included, adds no Active condition.
        Filters.Add("ACTIVE")
        Filters.Add("NO FILTER")
        CurrentFilter = "ACTIVE"

        SortOrders.Add(clsSortOrders.LocationCode)
        ' This assignment raises SortOrderChanged.
        CurrentSortOrder = clsSortOrders.LocationCode

        TypeSearchs.Add("FIND FIRST")
        CurrentTypeSearch = "FIND FIRST"

    End Sub

    Public Overrides Function FirstCommand() As String
        strCommandText = "Select Top 1 LocationCodeTable.LocationID AS ID, " & _
            "LocationCodeTable.LocationCode AS Code, LocationCodeTable.Active"


        strCommandText = strCommandText & " From LocationCodeTable "
        ' Requiring LocationCode > '' skips rows with an empty code, so First returns the lowest
        ' non-empty code for this system.
        strCommandText = strCommandText & " Where " & _
            "(LocationCodeTable.LocationCode > '') "

        strCommandText = strCommandText & " AND (LocationCodeTable.SystemID = " & ConnectionClass.SystemID & ") "

        If CurrentFilter = "ACTIVE" Then
            strCommandText = strCommandText & " AND (LocationCodeTable.Active = 1) "
        End If

        strCommandText = strCommandText & "Order By LocationCodeTable.LocationCode;"
        FirstCommand = strCommandText
    End Function

    Public Overrides Function LastCommand() As String
        strCommandText = "Select Top 1 LocationCodeTable.LocationID AS ID, " & _
        "LocationCodeTable.LocationCode AS Code, LocationCodeTable.Active"
        strCommandText = strCommandText & " From LocationCodeTable "

        ' Descending order with Top 1 returns the highest code for this system.
        strCommandText = strCommandText & " WHERE (LocationCodeTable.SystemID = " _
            & ConnectionClass.SystemID & ") "

        If CurrentFilter = "ACTIVE" Then
            strCommandText = strCommandText & " AND (LocationCodeTable.Active = 1) "
        End If


        strCommandText = strCommandText & "Order By LocationCodeTable.LocationCode DESC;"
        LastCommand = strCommandText
    End Function

    Public Overrides Function NextCommand() As String
        strCommandText = "Select Top 1 LocationCodeTable.LocationID AS ID, " & _
        "LocationCodeTable.LocationCode AS Code, LocationCodeTable.Active"
        strCommandText = strCommandText & " From LocationCodeTable "
        ' The code must be strictly greater than the current one, sorted ascending with Top 1:
        ' from code B among A, B and C this returns C, and at the last code it returns no row.
        strCommandText = strCommandText & " Where (LocationCodeTable.LocationCode > '" & SqlCriteria() & "') "

        strCommandText = strCommandText & " AND (LocationCodeTable.SystemID = " & ConnectionClass.SystemID & ") "

        If CurrentFilter = "ACTIVE" Then
            strCommandText = strCommandText & " AND (LocationCodeTable.Active = 1) "
        End If

        strCommandText = strCommandText & " Order By LocationCodeTable.LocationCode;"
        NextCommand = strCommandText
    End Function
    Public Overrides Function PreviousCommand() As String
        strCommandText = "Select Top 1 LocationCodeTable.LocationID AS ID, " & _
        "LocationCodeTable.LocationCode AS Code, LocationCodeTable.Active"
        strCommandText = strCommandText & " From LocationCodeTable "

        ' This mirrors NextCommand: strictly less than the current code, sorted descending with
        ' Top 1. From B among A, B and C it returns A, and at the first code it returns no row.
        strCommandText = strCommandText & " Where (LocationCodeTable.LocationCode < '" & SqlCriteria() & "') "


        strCommandText = strCommandText & "AND (LocationCodeTable.SystemID = " & ConnectionClass.SystemID & ") "

        If CurrentFilter = "ACTIVE" Then
            strCommandText = strCommandText & " AND (LocationCodeTable.Active = 1) "
        End If

        strCommandText = strCommandText & " Order By LocationCodeTable.LocationCode DESC;"
        PreviousCommand = strCommandText
    End Function

    Public Overrides Function CodeCommand() As String
        strCommandText = "Select Top 1 LocationCodeTable.LocationID AS ID, " & _
        "LocationCodeTable.LocationCode AS Code, LocationCodeTable.Active"
        strCommandText = strCommandText & " From LocationCodeTable "

        ' Exact match with no Active condition, so an inactive code is still found whatever
        ' CurrentFilter holds.
        strCommandText = strCommandText & " Where " & _
            "(LocationCodeTable.LocationCode = '" & SqlCriteria() & "') "

        strCommandText = strCommandText & " AND (LocationCodeTable.SystemID = " & ConnectionClass.SystemID & ") "

        strCommandText = strCommandText & "Order By LocationCodeTable.LocationCode;"
        CodeCommand = strCommandText
    End Function

    Public Overrides Function InsertCommand() As String
        ' Two statements run in one batch. The first inserts the code as active for the current
        ' SystemID, and the second reads the new row back by SCOPE_IDENTITY(), the identity
        ' generated in the same scope. The returned columns are LocationID, SystemID and
        ' LocationCode, without the ID and Code aliases the other builders use.
        strCommandText = "Insert Into LocationCodeTable(SystemID, LocationCode, Active) " & _
        "Values (" & ConnectionClass.SystemID & " , '" & SqlCriteria() & "', 1);" & _
        "Select LocationID, SystemID, LocationCode From LocationCodeTable WHERE (LocationID = " & _
        "SCOPE_IDENTITY())"

        InsertCommand = strCommandText
    End Function

    Public Overrides Function BrowseCommand() As String
        ' Returns up to MaxRecords rows starting at the criteria, including the contact columns
        ' for the grid. With MaxRecords 100 and criteria "M" it lists the first 100 codes from M
        ' onward.
        strCommandText = "Select Top " & MaxRecords & " LocationCodeTable.LocationID AS ID, " & _
            "LocationCodeTable.LocationCode AS Code, LocationCodeTable.Active, " & _
            "LocationCodeTable.CompanyName, LocationCodeTable.Contact, " & _
             "LocationCodeTable.PhoneNumber, LocationCodeTable.FaxNumber"
        strCommandText = strCommandText & " From LocationCodeTable "
        strCommandText = strCommandText & " Where (LocationCodeTable.LocationCode >= '" & SqlCriteria() & "') "

        strCommandText = strCommandText & " AND (LocationCodeTable.SystemID = " & ConnectionClass.SystemID & ") "

        If CurrentFilter = "ACTIVE" Then
            strCommandText = strCommandText & " AND (LocationCodeTable.Active = 1) "
        End If

        strCommandText = strCommandText & " Order By LocationCodeTable.LocationCode;"
        BrowseCommand = strCommandText
    End Function


    Public Overrides Function TypingCommand() As String
        strCommandText = "Select Top 1 LocationCodeTable.LocationID AS ID, " & _
        "LocationCodeTable.LocationCode AS Code, LocationCodeTable.Active"
        strCommandText = strCommandText & " From LocationCodeTable "
        ' Same condition as BrowseCommand but with Top 1, giving the first code at or after the
        ' typed text. Typing "AB" finds AB itself, or else the next code after it, such as ABC.
        strCommandText = strCommandText & " Where (LocationCodeTable.LocationCode >= '" & SqlCriteria() & "') "

        strCommandText = strCommandText & " AND (LocationCodeTable.SystemID = " & ConnectionClass.SystemID & ") "

        If CurrentFilter = "ACTIVE" Then
            strCommandText = strCommandText & " AND (LocationCodeTable.Active = 1) "
        End If

        strCommandText = strCommandText & " Order By LocationCodeTable.LocationCode;"
        TypingCommand = strCommandText
    End Function


    Public Overrides Sub CreateTable(ByVal dt As System.Data.DataTable)
        ' These column names match the aliases in BrowseCommand.
        dt.TableName = "LocationCodeTable"
        dt.Columns.Add("ID", Type.GetType("System.Int32"))
        dt.Columns.Add("Code", Type.GetType("System.String"))
        dt.Columns.Add("Active", Type.GetType("System.Boolean"))
        dt.Columns.Add("CompanyName", Type.GetType("System.String"))
        dt.Columns.Add("Contact", Type.GetType("System.String"))
        dt.Columns.Add("PhoneNumber", Type.GetType("System.String"))
        dt.Columns.Add("FaxNumber", Type.GetType("System.String"))
    End Sub

    Public Overrides Sub CreateDataGridView(ByVal dg As System.Windows.Forms.DataGridView)
        ' Columns are added in this order from the shared column definitions, and both scrollbars
        ' let the six columns scroll when they are wider than the grid.
        dg.Columns.Add(clsColumns.LocationCode(True, True))
        dg.Columns.Add(clsColumns.Active(True))
        dg.Columns.Add(clsColumns.CompanyName(False, False))
        dg.Columns.Add(clsColumns.Contact(False, False))
        dg.Columns.Add(clsColumns.PhoneNumber(False))
        dg.Columns.Add(clsColumns.FaxNumber(False))
        dg.ScrollBars = ScrollBars.Both
    End Sub

End Class
