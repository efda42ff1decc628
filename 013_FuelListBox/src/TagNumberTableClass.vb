' Builds SQL text for a list and browse control over the tag numbers stored in UnitMasterTable,
' ordered by TagNumber and always limited to the current SystemID. Navigation compares the text in
' Criteria against TagNumber, with single quotes doubled. Every one-row query reports ID as 0, so
' a row is identified by its tag text alone. BrowseCommand returns a wider, distinct page joined
' to the unit's status, model, manufacturer, department, location and employee codes. All builders
' share and overwrite strCommandText.
Imports System.Data.SqlClient
Imports FuelStrings
Imports FuelConnection.ConnectionClass

Public Class TagNumberTableClass
Inherits ListStandardClass


    ''' <summary>
    ''' Shared scratch buffer that each builder overwrites; InsertCommand returns whatever it last
    ''' held.
    ''' </summary>
    Dim strCommandText As String = Space(0)


    Public Overrides Sub CreateFormName(ByVal value As String)
        FormName = value
        BrowseFormTitle = clsFormNames.TagNumber()

        Filters.Add("NO FILTER")
        CurrentFilter = "NO FILTER"

        SortOrders.Add(clsSortOrders.TagNumber)
        CurrentSortOrder = clsSortOrders.TagNumber

        TypeSearchs.Add("FIND FIRST")
        CurrentTypeSearch = "FIND FIRST"

        ' Tag numbers come from unit records, so adding from this list is turned off.
        bAllowAdd = False
    End Sub


    Public Overrides Function FirstCommand() As String
        ' ID is the constant 0 and Active is the constant 1; the real Active column of the unit
        ' appears only in the browse query.
        strCommandText = _
        "Select Top 1 0 AS ID, " & _
        "UnitMasterTable.TagNumber AS Code, " & _
        "1 AS Active " & _
        "From UnitMasterTable "

        strCommandText += " WHERE (UnitMasterTable.SystemID = " & SystemID & ") "
        strCommandText += " Order By UnitMasterTable.TagNumber;"
        Return strCommandText
    End Function


    Public Overrides Function LastCommand() As String
        strCommandText = _
        "Select Top 1 0 AS ID, " & _
        "UnitMasterTable.TagNumber AS Code, " & _
        "1 AS Active " & _
        "From UnitMasterTable "

        strCommandText += " WHERE (UnitMasterTable.SystemID = " & SystemID & ") "
        strCommandText += " Order By UnitMasterTable.TagNumber DESC;"
        Return strCommandText
    End Function


    Public Overrides Function NextCommand() As String
        strCommandText = _
        "Select Top 1 0 AS ID, " & _
        "UnitMasterTable.TagNumber AS Code, " & _
        "1 AS Active " & _
        "From UnitMasterTable "

        ' Doubling each single quote keeps a quote inside Criteria from ending the SQL literal, so
        ' O'NEIL becomes 'O''NEIL'. Strict > with ascending order returns the tag that follows the
        ' current one.
        strCommandText += " Where (UnitMasterTable.TagNumber > '" & Replace(Criteria, "'", "''") & "') "
        strCommandText += " AND (UnitMasterTable.SystemID = " & SystemID & ") "
        strCommandText += " Order By UnitMasterTable.TagNumber;"
        Return strCommandText
    End Function


    Public Overrides Function PreviousCommand() As String
        strCommandText = _
        "Select Top 1 0 AS ID, " & _
        "UnitMasterTable.TagNumber AS Code, " & _
        "1 AS Active " & _
        "From UnitMasterTable "

        ' Strict < with descending order returns the tag just before Criteria.
        strCommandText += " Where (UnitMasterTable.TagNumber < '" & Replace(Criteria, "'", "''") & "') "
        strCommandText += " AND (UnitMasterTable.SystemID = " & SystemID & ") "
        strCommandText += " Order By UnitMasterTable.TagNumber DESC;"
        Return strCommandText
    End Function


    Public Overrides Function CodeCommand() As String
        strCommandText = _
        "Select Top 1 0 AS ID, " & _
        "UnitMasterTable.TagNumber AS Code, " & _
        "1 AS Active " & _
        "From UnitMasterTable "

        ' Matches the exact tag text; if several units share a tag, Top 1 returns only one of
        ' them.
        strCommandText += " Where (UnitMasterTable.TagNumber = '" & Replace(Criteria, "'", "''") & "') "
        strCommandText += " AND (UnitMasterTable.SystemID = " & SystemID & ") "
        strCommandText += " Order By UnitMasterTable.TagNumber;"
        Return strCommandText
    End Function


    ''' <summary>
    ''' Builds no insert statement and returns the text the last builder left in strCommandText.
    ''' </summary>
    Public Overrides Function InsertCommand() As String
        Return strCommandText
    End Function


    Public Overrides Function BrowseCommand() As String
        ' Distinct collapses identical rows. The inner joins drop any unit that lacks a status,
        ' model, manufacturer, department, location or employee match. MaxRecords is concatenated
        ' directly into the text and sets the page size.
        strCommandText = _
        "Select Distinct Top " & MaxRecords & " 0 AS ID, " & _
        "UnitMasterTable.TagNumber AS Code, " & _
        "UnitMasterTable.UnitCode, " & _
        "UnitMasterTable.Active, " & _
        "UnitMasterTable.TagNumber, " & _
        "UnitStatusCodeTable.UnitStatusCode, " & _
        "ModelCodeTable.ModelCode, " & _
        "UnitMasterTable.ModelYear, " & _
        "ManufacturerCodeTable.ManufacturerCode, " & _
        "DepartmentCodeTable.DepartmentCode, " & _
        "LocationCodeTable.LocationCode, " & _
        "EmployeeMasterTable.EmployeeCode " & _
        "FROM UnitMasterTable " & _
        "INNER JOIN UnitStatusCodeTable ON UnitMasterTable.UnitStatusID = UnitStatusCodeTable.UnitStatusID " & _
        "INNER JOIN ModelCodeTable ON UnitMasterTable.ModelID = ModelCodeTable.ModelID " & _
        "INNER JOIN ManufacturerCodeTable ON UnitMasterTable.ManufacturerID = ManufacturerCodeTable.ManufacturerID " & _
        "INNER JOIN DepartmentCodeTable ON UnitMasterTable.DepartmentID = DepartmentCodeTable.DepartmentID " & _
        "INNER JOIN LocationCodeTable ON UnitMasterTable.LocationID = LocationCodeTable.LocationID " & _
        "INNER JOIN EmployeeMasterTable ON UnitMasterTable.EmployeeID = EmployeeMasterTable.EmployeeID "

        strCommandText += " Where (UnitMasterTable.TagNumber >= '" & Replace(Criteria, "'", "''") & "') "
        strCommandText += " AND (UnitMasterTable.SystemID = " & SystemID & ") "
        strCommandText += " Order By UnitMasterTable.TagNumber;"
        Return strCommandText
    End Function


    Public Overrides Function TypingCommand() As String
        strCommandText = _
        "Select Top 1 0 AS ID, " & _
        "UnitMasterTable.TagNumber AS Code, " & _
        "1 AS Active " & _
        "From UnitMasterTable "

        ' >= includes an exact hit: with tags A100 and B200, typing "A" or "A100" both land on
        ' A100.
        strCommandText += " Where (UnitMasterTable.TagNumber >= '" & Replace(Criteria, "'", "''") & "') "
        strCommandText += " AND (UnitMasterTable.SystemID = " & SystemID & ") "
        strCommandText += " Order By UnitMasterTable.TagNumber;"
        Return strCommandText
    End Function


    ''' <summary>
    ''' Only SystemID, ID, Code and Active are defined, which matches the one-row commands rather
    ''' than the full browse projection.
    ''' </summary>
    Public Overrides Sub CreateTable(ByVal dt As DataTable)
        dt.Columns.Add("SystemID", Type.GetType("System.Int32"))
        dt.Columns.Add("ID", Type.GetType("System.Int32"))
        dt.Columns.Add("Code", System.Type.GetType("System.String"))
        dt.Columns.Add("Active", System.Type.GetType("System.Boolean"))

    End Sub

    ''' <summary>
    ''' The grid shows the tag first, then the unit, the active flag and the joined codes, nine
    ''' columns in all. Manufacturer code is queried by BrowseCommand but gets no grid column here.
    ''' </summary>
    Public Overrides Sub CreateDataGridView(ByVal dg As DataGridView)
        dg.Columns.Add(clsColumns.TagNumber(True, True))
        dg.Columns.Add(clsColumns.UnitID(True, False))
        dg.Columns.Add(clsColumns.Active(True))
        dg.Columns.Add(clsColumns.UnitStatusCode(False, False))
        dg.Columns.Add(clsColumns.ModelCode(False))
        dg.Columns.Add(clsColumns.ModelYear(False, False))
        dg.Columns.Add(clsColumns.DepartmentCode(False))
        dg.Columns.Add(clsColumns.LocationCode(False, False))
        dg.Columns.Add(clsColumns.EmployeeCode(False, False))

        dg.ScrollBars = ScrollBars.Both
    End Sub
End Class
