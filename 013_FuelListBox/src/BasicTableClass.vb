' Builds the SQL text and the browse-grid layout for a family of simple lookup tables, each
' holding an identity ID, a code string and an Active flag. CreateFormName maps a form name to a
' table stem and derives the table, code-column and ID-column names from it. Each command method
' then joins those names with the inherited Criteria and CurrentFilter into a single query,
' doubling single quotes in Criteria first. CreateFormName must run before any command or grid
' method, because the names are blank until it does. CreateTable and CreateDataGridView shape the
' DataTable and grid that the ID, Code and Active aliases fill.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports FuelConnection.clsFuelADO
Imports FuelStrings
Public Class BasicTableClass
    Inherits ListStandardClass

    ''' <summary>
    ''' Each command method overwrites this field and returns it, so it only ever holds the most
    ''' recently built statement.
    ''' </summary>
    Dim strCommandText As String
    Dim strFieldName As String
    Dim strIDName As String
    Dim strTableName As String
    ''' <summary>
    ''' The stem set by CreateFormName, from which the table, code and ID names are built.
    ''' </summary>
    Dim strRoot As String
    Dim strColumn As String
    Dim strSortOrder As String
    ''' <summary>
    ''' Starting every field as a zero-length string keeps the concatenations from meeting Nothing.
    ''' </summary>
    Public Sub New()
        strCommandText = Space(0)
        strFieldName = Space(0)
        strIDName = Space(0)
        strTableName = Space(0)
        strRoot = Space(0)
        strColumn = Space(0)
        strSortOrder = Space(0)
    End Sub
    ''' <summary>
    ''' Create Form Name
    ''' </summary>
    ''' <param name="value"></param>
    ''' <remarks></remarks>
    Public Overrides Sub CreateFormName(ByVal value As String)
        FormName = value
        ' A form name that matches no case leaves strRoot and strColumn unchanged, so the derived
        ' names keep whatever stem they had before.
        Select Case value
            Case "Department Code Table"
                strRoot = "Department"
                strColumn = clsSortOrders.DepartmentCode
                BrowseFormTitle = clsFormNames.DepartmentCodeTable
            Case "License Code Table"
                strRoot = "LicenseType"
                strColumn = clsSortOrders.LicenseTypeCode
                BrowseFormTitle = clsFormNames.LicenseTypeCodeTable
            Case "Manufacturer Code Table"
                strRoot = "Manufacturer"
                strColumn = clsSortOrders.ManufacturerCode
                BrowseFormTitle = clsFormNames.ManufacturerCodeTable
            Case "Model Code Table"
                strRoot = "Model"
                strColumn = clsSortOrders.ModelCode
                BrowseFormTitle = clsFormNames.ModelCodeTable
            Case "Tax Code Table"
                strRoot = "Tax"
                strColumn = clsSortOrders.TaxCode
                BrowseFormTitle = clsFormNames.TaxCodeTable
            Case "Unit Status Code Table"
                strRoot = "UnitStatus"
                strColumn = clsSortOrders.UnitStatusCode
                BrowseFormTitle = clsFormNames.UnitStatusCodeTable
        End Select
        ' For example, "Tax Code Table" gives the stem Tax, so the queries use TaxCode, TaxID and
        ' TaxCodeTable.
        strFieldName = strRoot & "Code"
        strIDName = strRoot & "ID"
        strTableName = strRoot & "CodeTable"
        strSortOrder = strColumn
        ' These calls append to the inherited lists on every call. The filter starts as ACTIVE,
        ' and the code column is the only sort order offered.
        Filters.Add("ACTIVE")
        Filters.Add("NO FILTER")
        CurrentFilter = "ACTIVE"
        SortOrders.Add(strSortOrder)
        CurrentSortOrder = strSortOrder
        TypeSearchs.Add("FIND FIRST")
        CurrentTypeSearch = "FIND FIRST"
    End Sub
    ''' <summary>
    ''' Returns first record in table
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Overrides Function FirstCommand() As String
        ' The code column must be greater than an empty literal, and the results are ordered
        ' ascending, so Top 1 yields the lowest non-blank code.
        strCommandText = "Select Top 1 " & strIDName & " AS ID, " & _
                         strFieldName & " AS Code, Active From " & strTableName & " Where (" & _
                         strFieldName & " > '') "
        If CurrentFilter = "ACTIVE" Then
            strCommandText = strCommandText & " AND (Active = 1) "
        End If
        strCommandText = strCommandText & "Order By " & strFieldName & ";"
        Return strCommandText
    End Function
    ''' <summary>
    ''' Returns last record in table
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Overrides Function LastCommand() As String
        ' This has no code test, so WHERE appears only when the ACTIVE filter applies. Descending
        ' order makes Top 1 the highest code.
        strCommandText = "Select Top 1 " & strIDName & " AS ID, " & _
                         strFieldName & " AS Code, Active From " & strTableName & " "
        If CurrentFilter = "ACTIVE" Then
            strCommandText = strCommandText & " WHERE (Active = 1) "
        End If
        strCommandText = strCommandText & "Order By " & strFieldName & " DESC;"
        Return strCommandText
    End Function
    ''' <summary>
    ''' Finds the next record in the table
    ''' based on the currentSortOrder
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Overrides Function NextCommand() As String
        ' A strict greater-than test with ascending order gives the immediate successor. With
        ' codes A, B and C and Criteria "B", it returns C.
        strCommandText = "Select Top 1 " & strIDName & " AS ID, " & _
                        strFieldName & " AS Code, Active From " & strTableName & " Where (" & _
                        strFieldName & " > '" & Replace(Criteria, "'", "''") & "') "
        If CurrentFilter = "ACTIVE" Then
            strCommandText = strCommandText & " AND (Active = 1) "
        End If
        strCommandText = strCommandText & "Order By " & strFieldName & ";"
        Return strCommandText
    End Function
    ''' <summary>
    ''' Finds the previous record in the table
    ''' based on the currentSortOrder
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Overrides Function PreviousCommand() As String
        ' This mirrors NextCommand: a strict less-than test with descending order returns the
        ' immediate predecessor. With codes A, B and C and Criteria "B", it returns A.
        strCommandText = "Select Top 1 " & strIDName & " AS ID, " & _
                         strFieldName & " AS Code, Active From " & strTableName & " Where (" & _
                         strFieldName & " < '" & Replace(Criteria, "'", "''") & "') "
        If CurrentFilter = "ACTIVE" Then
            strCommandText = strCommandText & " AND (Active = 1) "
        End If
        strCommandText = strCommandText & "Order By " & strFieldName & " DESC;"
        Return strCommandText
    End Function
    ''' <summary>
    ''' tries to locate an exact record
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Overrides Function CodeCommand() As String
        ' CurrentFilter is not consulted here, so an exact match also finds inactive codes.
        strCommandText = "Select Top 1 " & strIDName & " AS ID, " & _
                         strFieldName & " AS Code, Active From " & strTableName & " Where (" & _
                         strFieldName & " = '" & Replace(Criteria, "'", "''") & "')  "
        strCommandText = strCommandText & "Order By " & strFieldName & ";"
        Return strCommandText
    End Function
    ''' <summary>
    ''' Inserts a new record in table
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Overrides Function InsertCommand() As String
        ' Two statements run as one batch. The insert stores the code as active, and the select
        ' returns the new row's ID via SCOPE_IDENTITY, which is limited to the current scope. A
        ' code such as O'Neil is embedded as O''Neil.
        strCommandText = "Insert Into " & strTableName & "(" & strFieldName & ", Active) " & _
                         "Values ('" & Replace(Criteria, "'", "''") & "', 1);" & _
                         "Select " & strIDName & " From " & strTableName & " " & _
                         "WHERE (" & strIDName & " = SCOPE_IDENTITY())"
        Return strCommandText
    End Function
    ''' <summary>
    ''' Returns the records in the table based on the MaxRecords value
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Overrides Function BrowseCommand() As String
        ' This returns up to MaxRecords rows, starting at the first code equal to or after
        ' Criteria.
        strCommandText = "Select Top " & MaxRecords & " " & strIDName & " AS ID, " & _
                         strFieldName & " AS CODE, Active From " & strTableName & " "
        strCommandText = strCommandText & "Where (" & strFieldName & " >= '" & Replace(Criteria, "'", "''") & "') "
        If CurrentFilter = "ACTIVE" Then
            strCommandText = strCommandText & " AND (Active = 1) "
        End If
        strCommandText = strCommandText & " Order By " & strFieldName & ";"
        Return strCommandText
    End Function
    ''' <summary>
    ''' The inclusive &gt;= test returns the first code that sorts at or after the partial text.
    ''' With codes MAKE and MAZDA and Criteria "MA", it returns MAKE.
    ''' </summary>
    Public Overrides Function TypingCommand() As String
        strCommandText = "Select Top 1 " & strIDName & " AS ID, " & _
                         strFieldName & " AS Code, Active From " & strTableName & " Where (" & _
                         strFieldName & " >= '" & Replace(Criteria, "'", "''") & "') "
        If CurrentFilter = "ACTIVE" Then
            strCommandText = strCommandText & " AND (Active = 1) "
        End If
        strCommandText = strCommandText & "Order By " & strFieldName & ";"
        Return strCommandText
    End Function
    ''' <summary>
    ''' creates a basic table for Browse form
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <remarks></remarks>
    Public Overrides Sub CreateTable(ByVal dt As DataTable)
        ' The column names match the ID, Code and Active aliases produced by the command methods.
        dt.Columns.Add("ID", Type.GetType("System.Int32"))
        dt.Columns.Add("Code", Type.GetType("System.String"))
        dt.Columns.Add("Active", Type.GetType("System.Boolean"))
    End Sub
    ''' <summary>
    ''' Creates a basic DataGridView for Browse form
    ''' </summary>
    ''' <param name="dg"></param>
    ''' <remarks></remarks>
    Public Overrides Sub CreateDataGridView(ByVal dg As DataGridView)
        Dim clmCode As New DataGridViewTextBoxColumn
        With clmCode
            .DataPropertyName = "Code"
            ' The header shows the sort-order column name chosen in CreateFormName.
            .HeaderText = strSortOrder
            .ReadOnly = True
            .MinimumWidth = 90
            .Width = 180
        End With
        dg.Columns.Add(clmCode)
        ' The Code column is added first, and the Active column supplied by clsColumns is appended
        ' after it.
        dg.Columns.Add(clsColumns.Active(False))
        dg.ScrollBars = ScrollBars.Both
    End Sub
End Class
