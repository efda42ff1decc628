Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Windows.Forms

''' <summary>
''' Base for one table's migration. Subclasses supply the DDL and insert SQL. Set SQLConnection,
''' OLEConnection and SystemID before calling ExecuteCreate or ExecuteConvert.
''' </summary>
Public MustInherit Class clsTableStandard

''' <summary>
''' One command is shared by every step. Each DDL step overwrites its CommandText, then
''' CreateInsertCommand sets the insert text and parameters that ExecuteInsert reuses for every row.
''' </summary>
Protected cmdSQL         As SqlCommand = New SqlCommand()
Protected cmdOLE         As OleDbCommand
Protected cnSQL          As SqlConnection = New SqlConnection
Protected cnOLE          As OleDbConnection
Public strFieldName     As String
Public bCreateEmpty     As Boolean = False

Protected intRecordCount As Integer = 0

'Table Maxrecords has changed event declaration
Public Event MaxRecordsChanged(ByVal Value As Integer)
Public Event CurrentRecordChanged()

Dim strCompanyCode As String = Space(0)
Dim intSystemID As Integer = 0

Protected MustOverride Sub ConvertTable()
Protected MustOverride Sub CreateInsertCommand(Optional ByVal strTableName As String = "NONE")
Protected MustOverride Sub InitializeTable()
Protected MustOverride Sub MakeTables()
Protected MustOverride Sub MakeTableConstraints()
Protected MustOverride Sub CreateViews()

''' <summary>
''' Order matters: the table must exist before its constraints, and constraints that reference other
''' tables need those tables created first.
''' </summary>
Public Sub ExecuteCreate()
    cmdSQL.CommandType = CommandType.Text
    cmdSQL.CommandTimeout = 120
    cmdSQL.Connection = SQLConnection

    MakeTables()
    MakeTableConstraints()
    CreateViews()

    If CreateEmpty = True Then
        ' Must run after the DDL steps, because they overwrite CommandText with CREATE and ALTER
        ' statements.
        CreateInsertCommand()
        InitializeTable()
    Else
        'WE DON'T CREATE EMPTY COMPANY TABLES DUMBSHIT!!
    End If
End Sub

Public Sub ExecuteConvert()
    cmdSQL.CommandType = CommandType.Text
    cmdSQL.CommandTimeout = 120
    cmdSQL.Connection = SQLConnection
    ' The unknown row goes in before any copied record, so on a new table it takes identity 1, the
    ' ID RelatedRecordID falls back to. If that row already exists, ExecuteInsert skips the
    ' duplicate error.
    CreateInsertCommand()
    InitializeTable()

    cmdOLE = New OleDbCommand()
    cmdOLE.CommandType = CommandType.Text
    cmdOLE.Connection = OLEConnection

    ConvertTable()
End Sub


Public Property CompanyCode() As String
    Get
        Return strCompanyCode
    End Get
    Set(ByVal Value As String)
        strCompanyCode = Value
    End Set
End Property

Public Property SystemID() As Integer
    Get
        Return intSystemID
    End Get
    Set(ByVal Value As Integer)
        intSystemID = Value
    End Set
End Property

'/// <summary>
'    ///  The number of records (right now) in the Table. Used
'    ///  to force the Main program's Progress Bar to be equal to
'    ///  the # of records in the table.
'    ///  </summary>
Public Property RecordCount() As Integer
    Get
        Return intRecordCount
    End Get
    Set(ByVal Value As Integer)
        ' Setting this raises MaxRecordsChanged, so set it once the source row count is known and
        ' before rows are copied.
        intRecordCount = Value
        RaiseEvent MaxRecordsChanged(Value)
    End Set

End Property

Public Property CreateEmpty() As Boolean
    Get
        Return bCreateEmpty
    End Get
    Set(ByVal Value As Boolean)
        bCreateEmpty = Value
    End Set
End Property


'///<summary>
'///  When do we alert the user to something, is
'///  what the FieldName property is for. When the Text = this property,
'///  we take some sort action.
'///</summary>
Public Property FieldName() As String
    Get
        Return strFieldName
    End Get
    Set(ByVal Value As String)
        strFieldName = Value
    End Set
End Property

'///  <summary>
'///  Connection to use when connecting to any ACCESS database here.
'///  </summary>
Public Property OLEConnection() As OleDb.OleDbConnection
    Get
        Return cnOLE
    End Get
    Set(ByVal Value As OleDb.OleDbConnection)
        cnOLE = Value
    End Set
End Property

'///  <summary>
'///   Connection to use when connecting to any SQL Server database here.
'///  </summary>
Public Property SQLConnection() As SqlConnection
    Get
        Return cnSQL
    End Get
    Set(ByVal Value As SqlConnection)
        cnSQL = Value
    End Set
End Property

'///  <summary>
'///  Event called when l individual record of the current table
'///  is created/updated/migrated.
'///  </summary>
Public Sub UpdateIndividualProgress()
    RaiseEvent CurrentRecordChanged()
End Sub

''' <summary>
''' Numeric values give 1 when non-zero and 0 when zero. Null and any non-numeric text give 1.
''' </summary>
Protected Function FormatBoolean(ByVal strText As Object) As Byte
    If IsNumeric(strText) Then
        If strText Then
            Return 1
        Else
            Return 0
        End If
    Else
        Return 1
    End If
End Function
Protected Function FormatDate(ByVal strText As Object) As Object

    Dim dtTemp As Date = New Date
    '/* Check for DBnull */
    If IsDBNull(strText) Then
        Return System.DBNull.Value
    End If

    If IsDate(strText) = True Then
        dtTemp = strText
        ' Values outside this range become null; the two bounds themselves are kept.
        If dtTemp < CDate("1900-01-01") Or dtTemp > CDate("2200-01-01") Then
            Return System.DBNull.Value
        Else
            '/* Could Still be ANY date between 1900 and 2200 */
            Return dtTemp.Year & "-" & dtTemp.Month & "-" & dtTemp.Day
        End If
    Else
        Return System.DBNull.Value
    End If
End Function

''' <summary>
''' Returns a Date when the value parses to a time in range. Otherwise, including for null, it
''' returns the text "12:00:00 PM", so callers must accept either type.
''' </summary>
Protected Function FormatTime(ByVal objText As Object) As Object
    Dim dtMin As Date = CDate("00:00:00")
    Dim dtMax As Date = CDate("11:59:01 PM")
    Dim dtTemp As Date = New Date
    Dim strText As String

    If IsDBNull(objText) Then
        Return "12:00:00 PM"
    End If
    strText = objText

    If IsDate(strText) = True Then
        'replace the date portion with # symbols, and then replace 
        'the # symbols with the default MS Access Date
        If Len(strText) <= 13 Then
            dtTemp = CDate(strText)
        Else
            'Problem may be that the text is 2/11/21 00:01:12 AM, should be 00:01:12 AM
            dtTemp = CDate(strText)
            dtTemp = New Date(dtTemp.TimeOfDay.Ticks)
        End If

        If dtMin <= dtTemp And dtMax >= dtTemp Then
            Return dtTemp
        Else
            Return "12:00:00 PM"
        End If
    Else
        Return "12:00:00 PM"
    End If
End Function

''' <summary>
''' Null and non-numeric input give 0. Single keeps about seven significant digits, so larger
''' amounts lose precision.
''' </summary>
Protected Function FormatNumber(ByVal strText As Object) As Single
    Dim singTemp As Single = 0

    If IsDBNull(strText) = False And IsNumeric(strText) Then
        singTemp = strText
        Return singTemp
    Else
        Return 0
    End If
End Function

Protected Function FormatText(ByVal strText As Object) As String
    Dim strTemp As String = Space(0)
    If IsDBNull(strText) = False Then
        strTemp = strText
        ' Quotes and semicolons become spaces and the result is upper case, e.g. o'neil; x gives O
        ' NEIL  X. Null gives an empty string.
        strTemp = strTemp.Replace("'", " ")
        strTemp = strTemp.Replace(";", " ")
        strTemp = strTemp.Replace(Chr(34), " ")
        Return UCase(strTemp)
    Else
        Return Space(0)
    End If
End Function

'    '/// <summary>
'    '/// Given a strName (Unit) and an object (A1 Int), attempts to locate the record with that code.
'    '/// If it's found, the records ID is returned. If not, it's created, and then the record ID is returned.
'    '/// ex. RecordID("Unit", A1) will try to locate Unitcode = A1. If not found, it'll create the record with
'    ''/// UnitCode = A1 and then it'll get and return the ID of the record with UnitCode = A1.
'    ''/// </summary>
Protected Function RelatedRecordID(ByVal strName As String, ByVal strCriteria As Object) As Integer
    Dim cmdSQL As New SqlCommand()
    Dim intFoundID As Integer = 0

    Dim strActive As String = "ACTIVE"
    Dim strTable As String = Space(0)
    Dim strCode As String = Space(0)
    Dim strID As String = Space(0)
    Dim strCritCode As String = Space(0)

    ' 1 is the unknown row's ID. Null or empty codes never query or create anything.
    If IsDBNull(strCriteria) Then
        'RETURNS ID OF DBNULL
        Return 1
    Else
        strCritCode = strCriteria.ToString
        'Returns the 'Unknown' ID, whenever a match is impossible
        If strCritCode = Space(0) Then
            Return 1
        End If
    End If


    '/* This is where we locate the table, ID, and Code fields and get the record ID */
    Select Case strName
        Case "Contract"
            strTable = "ContractCodeTable"
            strCode = "ContractCode"
            strID = "ContractID"
        Case "Employee"
            strTable = "EmployeeMasterTable"
            strCode = "EmployeeCode"
            strID = "EmployeeID"
            strActive = "ActiveEmployee"
        Case "TireLocation"
            strTable = "TireLocationTable"
            strCode = "TireLocationCode"
            strID = "TireLocationID"
        Case "TireInventory"
            strTable = "TireInventoryTable"
            strCode = "TireCode"
            strID = "TireID"
        Case "Unit"
            strTable = "UnitMasterTable"
            strCode = "UnitCode"
            strID = "UnitID"
        Case Else
            ' Any other name follows this pattern, e.g. "Tax" gives TaxCodeTable, TaxCode and
            ' TaxID.
            strTable = strName & "CodeTable"
            strCode = strName & "Code"
            strID = strName & "ID"
    End Select

    ' Codes are compared in the same upper-case form FormatText produces.
    strCritCode = FormatText(strCritCode)
    cmdSQL.Parameters.AddWithValue("@Code", strCritCode)

    ' strName is placed into the SQL as table and column names; only the code value is a
    ' parameter.
    cmdSQL.CommandText = "Select " & strID & " From " & strTable & " Where " & strCode & " = @Code;"
    cmdSQL.Connection = SQLConnection
    ' No match returns Nothing, which converts to 0.
    intFoundID = cmdSQL.ExecuteScalar

    If intFoundID = 0 Then
        '/* Add new record, with code, active = 0, and get its ID */
        cmdSQL.CommandText = "Insert Into " & strTable & " (" & strCode & ", " & strActive & ") Values (@Code, 0);"
        cmdSQL.ExecuteScalar()
        cmdSQL.CommandText = "Select " & strID & " From " & strTable & " Where " & strCode & " = @Code;"
        intFoundID = cmdSQL.ExecuteScalar
        If intFoundID = 0 Then
            intFoundID = 1
        End If
    End If

    Return intFoundID

End Function


Protected Sub ExecuteInsert()
    Try
        cmdSQL.ExecuteNonQuery()
    Catch ex As SqlException
        Select Case ex.Number
            ' Duplicate-key rows are skipped, so reruns and repeated source codes don't stop the
            ' migration. Any other SQL error is rethrown.
            Case 2627, 2601   'Primary key, unique contraint errors
                'Duplicate record, skip it
            Case Else
                Throw ex
        End Select
    Finally
        ' Progress ticks for every attempt, whether inserted, skipped or failed.
        UpdateIndividualProgress()
    End Try
End Sub

Protected Function RelatedInventoryID(ByVal strLocation As String, ByVal strPart As String) As Integer
    Dim cmdSQL As New SqlCommand
    Dim intFoundID As Integer = 0
    Dim strActive As String = Space(0)
    Dim strCode As String = Space(0)
    Dim strCodeID As String = Space(0)
    Dim intLocationID As Integer
    Dim intPartID As Integer

    ' Empty or null codes resolve to ID 1, so the pair falls back to the unknown location and
    ' part.
    intLocationID = RelatedRecordID("Location", strLocation)
    intPartID = RelatedRecordID("Part", strPart)

    Try
        cmdSQL.CommandText = "Select InventoryID From InventoryMasterTable Where LocationID = " & intLocationID & " AND PartID = " & intPartID
        cmdSQL.Connection = SQLConnection
        intFoundID = cmdSQL.ExecuteScalar

        If intFoundID = 0 Then
            'No Part in this Location? Create one!
            cmdSQL.CommandText = "Insert Into InventoryMasterTable(LocationID, PartID) Values(" & intLocationID & ", " & intPartID & "); Select @@Identity as 'Identity';"
            intFoundID = cmdSQL.ExecuteScalar
            If intFoundID = 0 Then
                intFoundID = 1
            End If
        End If

        Return intFoundID
    Catch ex As Exception
        MessageBox.Show(ex.ToString)
        Throw
    End Try

End Function

End Class
