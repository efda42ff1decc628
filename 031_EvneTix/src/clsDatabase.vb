Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.OleDb

''' <summary>
''' Builds the FuelWiseVB SQL Server database and optionally copies data from the Jet file into it.
''' The work goes through one clsTableStandard object per table, shares a single SQL connection and
''' a single OLE connection with each, relays their progress as events, and records the servers and
''' databases it used in the registry.
''' </summary>
Public Class clsDatabase
    Private cnOle As OleDbConnection 'OLE Connection object for old database (opened by OpenOLEConnection)
    Private cnSQL As New SqlConnection  'SQL Connection object for new database
    ''' <summary>
    ''' Events from a table object are handled only while this field holds it. Each step therefore
    ''' assigns the new object here, and setting the field back to Nothing detaches the handlers.
    ''' </summary>
    Private WithEvents clsTable As clsTableStandard

    'Variables to store data between screens
    Private intOverallProgress As Int32 = 0
    Private bCreateEmptyDatabase As Boolean = False
    Private strUserName As String = Space(0)
    Private strPassword As String = Space(0)
    Private strCompanyCode As String = Space(0)
    Private strServerName As String = Space(0)
    Private strDataPath As String = Space(0)
    Private strConvertFileName As String = Space(0)
    Private intCurrentServer As Int32
    Private intSystemID As Int32 = 1
    Private strDBPath As String = Space(0)

    'Variables to store events to raise
    Public Event MaxOverallProgressChanged(ByVal Value As Int32)
    Public Event UpdateOverall(ByVal strTableName As String)
    Public Event CreateComplete(ByVal bSuccess As Boolean)
    Public Event ConvertComplete(ByVal bSuccess As Boolean)
    Public Event ResetOverallProgress()
    Public Event MaxConversionChanges(ByVal value As Int32)
    Public Event UpdateConversion()
    Public Event CloseForm()

    'Variables to store the maximum records in each category
    Dim intMaxSecurityTables As Int32 = 0
    Dim intMaxBasicTables As Int32 = 0
    Dim intMaxMasterTables As Int32 = 0
    Dim intMaxUnitTables As Int32 = 0
    Dim intMaxInventoryTables As Int32 = 0
    Dim intMaxFuelTables As Int32 = 0
    Dim intMaxTireModuleNames As Int32 = 0
    Dim intMaxROTableNames As Int32 = 0
    Dim intMaxTimeTrackerTableNames As Int32 = 0
    Dim intMaxUnitTrackerTableNames As Int32 = 0
    Dim intMaxViewNames As Int32 = 0
    Dim intMaxStoredProcedureNames As Int32 = 0

#Region "Create Tables"
    Private Sub CreateFuelWiseDatabase()
        Dim cmdSQL As New SqlCommand
        ' The name FuelWiseVB is also written as a literal in the ALTER DATABASE, ChangeDatabase
        ' and sp_dboption commands, so renaming the database means changing every one of them.
        Dim strDatabaseName As String = "FuelWiseVB"
        ' Doubling single quotes lets the path sit inside the T-SQL string literals below, e.g.
        ' C:\O'Neil\Data becomes C:\O''Neil\Data. Unlike DataPath, NewDbPath is used as set and is
        ' not stripped of a trailing backslash before "\FuelWiseVB.MDF" is appended.
        Dim strSafeDbPath As String = Replace(NewDbPath, "'", "''")

        'Create the SQL Command object and set the properties
        With cmdSQL
            ' This fails if a FuelWiseVB database or its files already exist. Nothing here catches
            ' the exception, so it propagates to the caller of CreateDataBase or ConvertDataBase.
            .CommandText = "Create Database " & strDatabaseName & _
                " ON " & _
                "(Name = 'FuelWiseVB', FileName = '" & strSafeDbPath & "\FuelWiseVB.MDF') " & _
                "LOG ON " & _
                "(Name = 'FuelWiseVB_Log', FileName = '" & strSafeDbPath & "\FuelWiseVB_Log.LDF');"
            .CommandType = CommandType.Text
            .Connection = cnSQL
            .ExecuteNonQuery()
        End With

        'Create the sql command to change the recover mode to simple and execute it
        With cmdSQL
            ' Simple recovery lets SQL Server truncate the log at checkpoints, so large
            ' conversions do not need log backups to keep the LDF from growing.
            .CommandText = "Alter Database FuelWiseVB Set Recovery Simple"
            .Connection = cnSQL
            .ExecuteNonQuery()
        End With

        'Register the Database to the VB.Net Registry
        RegisterDatabase(CurrentServerNumber, strDatabaseName)

        'Change the open database to the FuelWiseVB Database
        cnSQL.ChangeDatabase("FuelWiseVB")
    End Sub
    ''' <summary>
    ''' The loop bound comes from CalculateOverallProgress. If that has not run, intMaxBasicTables
    ''' is 0 and only the Department table is created.
    ''' </summary>
    Private Sub CreateBasicTables()
        Dim i As Int32

        'Loop through the number of tables and create them
        For i = 0 To intMaxBasicTables
            clsTable = New clsBasicMasterTables

            'Determine what table to open
            Select Case i
                Case 0
                    RaiseEvent UpdateOverall("Creating Department Code Table...")
                    clsTable.FieldName = "Department"
                Case 1
                    RaiseEvent UpdateOverall("Creating License Code Table...")
                    clsTable.FieldName = "LicenseType"
                Case 2
                    RaiseEvent UpdateOverall("Creating Manufacturer Code Table...")
                    clsTable.FieldName = "Manufacturer"
                Case 3
                    RaiseEvent UpdateOverall("Creating Tax Code Table...")
                    clsTable.FieldName = "Tax"
                Case 4
                    RaiseEvent UpdateOverall("Creating Unit Status Code Table...")
                    clsTable.FieldName = "UnitStatus"
            End Select

            'Process the create
            ProcessTable(clsTable)

            'Release the object variable
            clsTable = Nothing
        Next i
    End Sub
    ''' <summary>
    ''' intMaxMasterTables is 5, so this creates six tables, one per case.
    ''' </summary>
    Private Sub CreateMasterTables()
        Dim i As Int32

        'Loop through the number of tables and create them
        For i = 0 To intMaxMasterTables

            'Determine what table to open
            Select Case i
                ' Cases are listed out of order, but the loop runs by value of i. The creation
                ' order is Location, Model, Type Fluid, Vendor, Employee, then Employee License,
                ' with employees created after the code tables.
                Case 4
                    RaiseEvent UpdateOverall("Creating Employee Master Table...")
                    clsTable = New clsEmployeeTables
                Case 5
                    RaiseEvent UpdateOverall("Creating Employee License Table...")
                    clsTable = New clsEmployeeLicenseTable
                Case 0
                    RaiseEvent UpdateOverall("Creating Location Code Table...")
                    clsTable = New clsLocationTable
                Case 1
                    RaiseEvent UpdateOverall("Creating Model Code Table...")
                    clsTable = New clsModelTable
                Case 2
                    RaiseEvent UpdateOverall("Creating Type Fluid Code Table...")
                    clsTable = New clsTypeFluidCodeTable
                Case 3
                    RaiseEvent UpdateOverall("Creating Vendor Code Table...")
                    clsTable = New clsVendorCodeTable
            End Select

            'Process the create
            ProcessTable(clsTable)

            'Release the object variable
            clsTable = Nothing

        Next i
    End Sub
    Private Sub CreateSecurityTables()
        RaiseEvent UpdateOverall("Creating Security Code Tables...")
        clsTable = New clsSecurityCodeTable
        Me.ProcessTable(clsTable)
        clsTable = Nothing
    End Sub
    Private Sub CreateSystemControlTables()
        'Create the system control table
        RaiseEvent UpdateOverall("Creating System Control Table...")
        clsTable = New clsSystemControlTable
        Me.ProcessTable(clsTable)
        clsTable = Nothing
    End Sub
    Private Sub CreateUnitTables()
        Dim i As Int32

        'Loop through the number of tables and create them
        For i = 0 To intMaxUnitTables
            'Determine what table to open
            Select Case i
                Case 0
                    RaiseEvent UpdateOverall("Creating Unit Master Table...")
                    clsTable = New clsUnitMasterTable
                Case 1
                    RaiseEvent UpdateOverall("Creating Unit License Table...")
                    clsTable = New clsUnitLicenseTable
                Case 2
                    RaiseEvent UpdateOverall("Creating Unit Meter Table...")
                    clsTable = New clsUnitMeterTable
                Case 3
                    RaiseEvent UpdateOverall("Creating Tracker Master Table...")
                    clsTable = New clsTrackerMasterTable
            End Select

            'Process the create
            ProcessTable(clsTable)

            'Release the object variable
            clsTable = Nothing

        Next i
    End Sub
    Private Sub CreateFuelTicketTables()
        Dim i As Int32

        'Loop through the number of tables and create them
        For i = 0 To intMaxFuelTables

            'Determine what table to open
            Select Case i
                Case 0
                    RaiseEvent UpdateOverall("Creating Tank Code Table")
                    clsTable = New clsTankCodeTable
                Case 1
                    RaiseEvent UpdateOverall("Creating Hose Code Table...")
                    clsTable = New clsHoseCodeTable
                Case 2
                    RaiseEvent UpdateOverall("Creating Fluid Ticket Tables")
                    clsTable = New clsFluidTicketTable
            End Select

            'Process the create
            ProcessTable(clsTable)

            'Release the object variable
            clsTable = Nothing

        Next i
    End Sub

#End Region
#Region "Convert Tables"
    Private Sub ConvertBasicTables()
        Dim i As Int32

        'Loop through the number of tables and convert them
        For i = 0 To intMaxBasicTables
            clsTable = New clsBasicMasterTables

            'Determine what table to open
            Select Case i
                Case 0
                    RaiseEvent UpdateOverall("Converting Department Code Table...")
                    clsTable.FieldName = "Department"
                Case 1
                    RaiseEvent UpdateOverall("Converting License Code Table...")
                    clsTable.FieldName = "LicenseType"
                Case 2
                    RaiseEvent UpdateOverall("Converting Manufacturer Code Table...")
                    clsTable.FieldName = "Manufacturer"
                Case 3
                    RaiseEvent UpdateOverall("Converting Tax Code Table...")
                    clsTable.FieldName = "Tax"
                Case 4
                    RaiseEvent UpdateOverall("Converting Unit Status Code Table...")
                    clsTable.FieldName = "UnitStatus"
            End Select

            'Process the convert
            ProcessConvert(clsTable)

            'Release the object variable
            clsTable = Nothing
        Next i
    End Sub
    Private Sub ConvertMasterTables()
        Dim i As Int32

        'Loop through the number of tables and convert them
        For i = 0 To intMaxMasterTables

            'Determine what table to open
            Select Case i
                Case 4
                    RaiseEvent UpdateOverall("Converting Employee Master Table...")
                    clsTable = New clsEmployeeTables
                Case 5
                    RaiseEvent UpdateOverall("Converting Employee License Table...")
                    clsTable = New clsEmployeeLicenseTable
                Case 0
                    RaiseEvent UpdateOverall("Converting Location Code Table...")
                    clsTable = New clsLocationTable
                Case 1
                    RaiseEvent UpdateOverall("Converting Model Code Table...")
                    clsTable = New clsModelTable
                Case 2
                    RaiseEvent UpdateOverall("Converting Type Fluid Code Table...")
                    clsTable = New clsTypeFluidCodeTable
                Case 3
                    RaiseEvent UpdateOverall("Converting Vendor Code Table...")
                    clsTable = New clsVendorCodeTable
            End Select

            'Process the convert
            ProcessConvert(clsTable)

            'Release the object variable
            clsTable = Nothing

        Next i
    End Sub
    ''' <summary>
    ''' Despite its name this converts only the System Control table. It must run before every other
    ''' convert so that intSystemID holds the converted system ID.
    ''' </summary>
    Private Sub ConvertSecurityTables()
        'System Control table must be converted first so that the password
        'table can be created using the correct system ID
        RaiseEvent UpdateOverall("Converting System Control Table...")
        clsTable = New clsSystemControlTable

        'Store the systemID for use when converting other tables
        intSystemID = clsTable.SystemID
        ' ProcessConvert overwrites clsTable.SystemID with intSystemID before converting, so the
        ' value read back afterwards is whatever ExecuteConvert leaves there, and every later
        ' table receives it.
        ProcessConvert(clsTable)

        'Store the systemID for use when converting other tables
        intSystemID = clsTable.SystemID
        ' Releasing the object also detaches its event handlers before the next convert step.
        clsTable = Nothing
    End Sub
    Private Sub ConvertUnitTables()
        Dim i As Int32

        'Loop through the number of tables and convert them
        For i = 0 To intMaxUnitTables
            'Determine what table to open
            Select Case i
                Case 0
                    RaiseEvent UpdateOverall("Converting Unit Master Table...")
                    clsTable = New clsUnitMasterTable
                Case 1
                    RaiseEvent UpdateOverall("Converting Unit License Table...")
                    clsTable = New clsUnitLicenseTable
                Case 2
                    RaiseEvent UpdateOverall("Converting Unit Meter Table...")
                    clsTable = New clsUnitMeterTable
                Case 3
                    RaiseEvent UpdateOverall("Converting Tracker Master Table...")
                    clsTable = New clsTrackerMasterTable
            End Select

            'Process the convert
            ProcessConvert(clsTable)

            'Release the object variable
            clsTable = Nothing

        Next i
    End Sub
    Private Sub ConvertFuelTicketTables()
        Dim i As Int32

        'Loop through the number of tables and convert them
        For i = 0 To intMaxFuelTables

            'Determine what table to open
            Select Case i
                Case 0
                    RaiseEvent UpdateOverall("Converting Tank Code Table")
                    clsTable = New clsTankCodeTable
                Case 1
                    RaiseEvent UpdateOverall("Converting Hose Code Table")
                    clsTable = New clsHoseCodeTable
                Case 2
                    RaiseEvent UpdateOverall("Converting Fluid Ticket Tables")
                    clsTable = New clsFluidTicketTable
            End Select

            'Process the convert
            ProcessConvert(clsTable)

            'Release the object variable
            clsTable = Nothing

        Next i
    End Sub

#End Region
#Region "Open Database"
    Private Sub OpenOLEConnection()
        'Method to open connection with OLE connection

        cnOle = New OleDbConnection
        cnOle.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
            "Password="""";User ID=Admin; Data Source=" & ConvertFileName & ";" & _
            "Mode=Share Deny None;" & _
            "Extended Properties="""";" & _
            "Jet OLEDB:System database="""";" & _
            "Jet OLEDB:Registry Path="""";" & _
            "Jet OLEDB:Database Password="""";" & _
            "Jet OLEDB:Engine Type=5;" & _
            "Jet OLEDB:Database Locking Mode=1;" & _
            "Jet OLEDB:Global Partial Bulk Ops=2;" & _
            "Jet OLEDB:Global Bulk Transactions=1;" & _
            "Jet OLEDB:New Database Password="""";" & _
            "Jet OLEDB:Create System Database=False;" & _
            "Jet OLEDB:Encrypt Database=False;" & _
            "Jet OLEDB:Don't Copy Locale on Compact=False;" & _
            "Jet OLEDB:Compact Without Replica Repair=False;" & _
            "Jet OLEDB:SFP=False"

        'Open the connection
        cnOle.Open()

    End Sub
    ''' <summary>
    ''' Opening the connection also calls RegisterServer, which sets intCurrentServer.
    ''' CreateFuelWiseDatabase later uses that number to record the database under this server.
    ''' </summary>
    Private Sub OpenSQLConnection(ByVal strDatabaseName As String)
        'Procedure used to create the SQL connection

        Dim o As OperatingSystem = System.Environment.OSVersion

        cnSQL.Close()
        cnSQL = New SqlConnection

        'Check to see if the Operating system is NT based
        If o.Platform = PlatformID.Win32NT Then
            ' On NT-based systems, Windows authentication is used and UserName and Password are
            ' ignored. Otherwise a SQL Server login is built from them.
            cnSQL.ConnectionString = _
                "initial catalog=; " & _
                "integrated security=sspi;" & _
                "persist security info=True;" & _
                "Data Source=" & strServerName & _
                "; Connection Timeout =20;"
        Else
            cnSQL.ConnectionString = _
                "initial catalog=; " & _
                "user id=" & UserName & ";" & _
                "password=" & Password & ";" & _
                "integrated security=false;" & _
                "persist security info=True;" & _
                "Data Source=" & strServerName & _
                "; Connection Timeout =20;"
        End If

        'Open the connection
        cnSQL.Open()

        'Write the connection information to the registry
        RegisterServer(strServerName)

    End Sub

#End Region
#Region "Create Database"
    Public Sub CreateDataBase()
        'Subroutine to create the databases and tables
        Dim cmdSQL As New SqlCommand
        Try

        'Calculate the max progress the progress bar will show
        Call CalculateOverallProgress()

        'Open the SQL connection
        RaiseEvent UpdateOverall("Opening SQL Connection...")
        ' The connection opens with an empty initial catalog, so CREATE DATABASE runs against the
        ' login's default database.
        OpenSQLConnection(Space(0))

        'create and initialize the database for data entry
        RaiseEvent UpdateOverall("Creating Database...")
        RaiseEvent UpdateOverall("Creating Database...")
        CreateFuelWiseDatabase()

        'create all necessary tables
        RaiseEvent UpdateOverall("Creating Tables...")
        ' The System Control table is created first, matching the convert order, where it supplies
        ' the system ID.
        CreateSystemControlTables()

        RaiseEvent UpdateOverall("Creating Tables...")
        CreateBasicTables()

        RaiseEvent UpdateOverall("Creating Tables...")
        CreateMasterTables()

        RaiseEvent UpdateOverall("Creating Tables...")
        CreateSecurityTables()

        RaiseEvent UpdateOverall("Creating Tables...")
        CreateUnitTables()

        RaiseEvent UpdateOverall("Creating Tables...")
        CreateFuelTicketTables()

        'Allow users other than dbo to use the database
        With cmdSQL
            ' This runs only after every table exists.
            .CommandText = "sp_dboption FuelWiseVB, 'dbo use only', 'false'"
            .Connection = cnSQL
            .ExecuteNonQuery()
        End With

        'Check to see if only the empty database is being created.
        'Display a message and close the create screen
        If CreateEmptyDatabase = True Then
            ' Only the empty-database path raises CreateComplete, and it always passes True.
            ' During a conversion the caller instead gets ConvertComplete. Failures surface as
            ' exceptions rather than as a False result.
            RaiseEvent CreateComplete(True)
        End If

        'Release the object variable
        cmdSQL = Nothing
        Finally
            If CreateEmptyDatabase Then cnSQL.Close()
        End Try
    End Sub

#End Region
#Region "Convert Database"
    Public Sub ConvertDataBase()
        'procedure to convert data from the old database to the new structure
        Dim cmdSQL As New SqlCommand
        Try

        'Reset the progress bar to zero
        RaiseEvent ResetOverallProgress()

        'Calculate the max progress the progress bar will show
        CalculateOverallProgress()

        'Open the SQL connection to the SQL server
        RaiseEvent UpdateOverall("Opening SQL Connection...")
        ' CreateDataBase below opens a new connection into cnSQL and registers the server again,
        ' so the convert steps run on that newer connection.
        OpenSQLConnection(Space(0))

        'Open the Connection to the VB6 database file
        RaiseEvent UpdateOverall("Opening OLE Connection...")
        ' The Jet connection must be open before CreateDataBase, because ProcessTable hands cnOle
        ' to every table object. The Jet 4.0 provider loads only in a 32-bit process.
        OpenOLEConnection()

        'Setup the database to handle the new information
        CreateDataBase()

        'Change the open database to the FuelWiseVB Database
        cnSQL.ChangeDatabase("FuelWiseVB")

        'start the conversion of the database
        RaiseEvent UpdateOverall("Converting Database...")

        'The System Control table must be converted before everything else
        'so that the system ID is available to the other tables
        RaiseEvent UpdateOverall("Converting Tables...")
        ' This must come before the other converts; see ConvertSecurityTables.
        ConvertSecurityTables()

        'Convert the basic code tables
        RaiseEvent UpdateOverall("Converting Tables...")
        ConvertBasicTables()

        'Convert the master tables
        RaiseEvent UpdateOverall("Converting Tables...")
        ConvertMasterTables()

        'Convert the unit files
        RaiseEvent UpdateOverall("Converting Tables...")
        ConvertUnitTables()

        'Convert the fuel files
        RaiseEvent UpdateOverall("Converting Tables...")
        ConvertFuelTicketTables()

        'Allow users other than dbo to use the database
        With cmdSQL
            .CommandText = "sp_dboption FuelWiseVB, 'dbo use only', 'false'"
            .Connection = cnSQL
            .ExecuteNonQuery()
        End With

        'Signal that the conversion process is done
        RaiseEvent ConvertComplete(True)

        'Release the object variable
        cmdSQL = Nothing
        Finally
            cnSQL.Close()
            If cnOle IsNot Nothing Then cnOle.Close()
        End Try
    End Sub

#End Region
#Region "Calculate Overall Progress"
    Private Sub CalculateOverallProgress()
        'Get the total records of each category
        intMaxSecurityTables = 1
        ' Each intMax value is the inclusive upper bound of a 0-based loop, so a category creates
        ' one table more than it adds to the bar. For example, the basic tables add 4 but create
        ' 5. The total is 1+4+5+3+2+25 = 40. intOverallProgress is never reset, so each call adds
        ' another 40, and ConvertDataBase (which calls this and then CreateDataBase) raises a
        ' maximum of 80.
        intOverallProgress = intOverallProgress + intMaxSecurityTables

        intMaxBasicTables = 4
        intOverallProgress = intOverallProgress + intMaxBasicTables

        intMaxMasterTables = 5
        intOverallProgress = intOverallProgress + intMaxMasterTables

        intMaxUnitTables = 3
        intOverallProgress = intOverallProgress + intMaxUnitTables

        intMaxFuelTables = 2
        intOverallProgress = intOverallProgress + intMaxFuelTables

        intOverallProgress = intOverallProgress + 25

        'Raise the event to change the overall progress bar
        RaiseEvent MaxOverallProgressChanged(intOverallProgress)

    End Sub

#End Region
#Region "Process Abstract  Table"
    ''' <summary>
    ''' The parameter has the same name as the WithEvents field. Events still reach this class only
    ''' because callers pass the field itself. SystemID is 1 unless a convert has changed
    ''' intSystemID.
    ''' </summary>
    Private Sub ProcessTable(ByVal clsTable As clsTableStandard)
        'Process Table subroutine

        clsTable.SQLConnection = cnSQL
        clsTable.OLEConnection = cnOle
        clsTable.CompanyCode = Me.CompanyCode
        clsTable.SystemID = intSystemID
        clsTable.CreateEmpty = Me.CreateEmptyDatabase
        clsTable.ExecuteCreate()

    End Sub
    Private Sub ProcessConvert(ByVal clsTable As clsTableStandard)
        'Process Convert subroutine

        clsTable.SQLConnection = cnSQL
        clsTable.OLEConnection = cnOle
        clsTable.CompanyCode = Me.CompanyCode
        clsTable.SystemID = intSystemID
        clsTable.CreateEmpty = Me.CreateEmptyDatabase
        clsTable.ExecuteConvert()

    End Sub

#End Region
#Region "Population Properties"
    Public Property NewDbPath() As String
        Get
            Return strDBPath
        End Get
        Set(ByVal Value As String)
            strDBPath = Value
        End Set
    End Property
    Public Property ConvertFileName() As String
        Get
            Return strConvertFileName
        End Get
        Set(ByVal Value As String)
            ' Trim is an instance call, so assigning Nothing to this or the other trimmed
            ' properties throws NullReferenceException.
            strConvertFileName = Value.Trim
        End Set
    End Property
    Public Property CreateEmptyDatabase() As Boolean
        Get
            Return bCreateEmptyDatabase
        End Get
        Set(ByVal Value As Boolean)
            bCreateEmptyDatabase = Value
        End Set
    End Property
    Public Property CompanyCode() As String
        Get
            Return strCompanyCode
        End Get
        Set(ByVal Value As String)
            strCompanyCode = Value
        End Set
    End Property
    Public Property UserName() As String
        Get
            Return strUserName
        End Get
        Set(ByVal Value As String)
            strUserName = Value.Trim
        End Set
    End Property
    Public Property Password() As String
        Get
            Return strPassword
        End Get
        Set(ByVal Value As String)
            strPassword = Value.Trim
        End Set
    End Property
    Public Property DataPath() As String
        Get
            Return strDataPath
        End Get
        Set(ByVal Value As String)
            Dim intLength As Integer = 0

            'Trim the DataPath to discard any blanks after the data path
            'Also remove any "\" characters from the end of the name
            Value = Value.Trim
            intLength = Value.Length
            ' Only one trailing backslash is removed. For example, "C:\Data\ " becomes "C:\Data"
            ' and "C:\Data\\" becomes "C:\Data\".
            If intLength > 0 AndAlso Value.Chars(intLength - 1) = "\" Then
                Value = Value.Substring(0, intLength - 1)
            End If
            strDataPath = Value
        End Set
    End Property
    Public Property ServerName() As String
        Get
            Return strServerName
        End Get
        Set(ByVal Value As String)
            strServerName = Value.Trim
        End Set
    End Property

#End Region
#Region "Registry Functions"
    ''' <summary>
    ''' GetSetting and SaveSetting use the per-user VB and VBA Program Settings registry area.
    ''' Servers are numbered from 1, and the count key holds the highest number. Slot 0 is never
    ''' written, so it reads back as an empty string, and an empty server name matches it and
    ''' returns 0.
    ''' </summary>
    Private Function RegisterServer(ByVal strServerName As String) As Integer
        'Method to register a new server
        Dim i As Int32 = 0
        Dim strServerCount As String = Space(0)
        Dim intServerCount As Int32 = 0
        Dim bFormRegistered As Boolean = False
        Dim strServerStored As String = Space(0)


        'Determine how many servers are registered
        strServerCount = GetSetting("FuelWiseVB", "ServerCount", "ServerCount", "")
        ' A missing or non-numeric count is treated as zero servers.
        If strServerCount = Space(0) Then
            intServerCount = 0
        ElseIf IsNumeric(strServerCount) = True Then
            intServerCount = CType(strServerCount, Int32)
        Else
            intServerCount = 0
        End If

        'Loop through the servers to see if the server is already registered
        For i = 0 To intServerCount
            'Get the key from the registry
            strServerStored = GetSetting("FuelWiseVB", "ServerSettings" & CType(i, String), _
                "ServerName", "")

            'compare the present server name with stored name
            If strServerName = strServerStored Then
                ' If a name is stored more than once, the last matching index wins.
                intCurrentServer = i
                bFormRegistered = True
            End If
        Next i

        'Check to see if the server has been registered
        If bFormRegistered = False Then
            'Save the Server Name
            SaveSetting("FuelWiseVB", "ServerSettings" & CType(intServerCount + 1, String), _
                "ServerName", strServerName)

            'Increment the server count and save
            SaveSetting("FuelWiseVB", "ServerCount", "ServerCount", _
                CType(intServerCount + 1, String))

            'Increase the current server number and the active server name
            intCurrentServer = intServerCount + 1
            ' ActiveServer is written only when the server is new. Reconnecting to an already
            ' registered server leaves the stored active server unchanged.
            Me.ActiveServer = strServerName
        End If

        Return intCurrentServer

    End Function
    ''' <summary>
    ''' Databases are stored under the nested key ServerSettings&lt;n&gt;\DatabaseSettings&lt;m&gt;,
    ''' numbered from 1 like servers. If the name is already registered, the sub exits before
    ''' ActiveDatabase is updated.
    ''' </summary>
    Private Sub RegisterDatabase(ByVal intServerNumber As Int32, ByVal strDatabaseName As String)
        'Subroutine to register databases to a server
        Dim i As Int32
        Dim strDatabaseCount As String = Space(0)
        Dim intDatabaseCount As Int32 = 0
        Dim strDatabaseStored As String = Space(0)

        'Determine how many databases are registered on this server
        strDatabaseCount = GetSetting("FuelWiseVB", "ServerSettings" & _
            CType(intServerNumber, String), "DatabaseCount", "")
        If strDatabaseCount = Space(0) Then
            intDatabaseCount = 0
        ElseIf IsNumeric(strDatabaseCount) = True Then
            intDatabaseCount = CType(strDatabaseCount, Int32)
        Else
            intDatabaseCount = 0
        End If

        'Loop through the number of databases to see if the database is already
        'registered
        For i = 0 To intDatabaseCount
            'Get the stored database name from the registry
            strDatabaseStored = GetSetting("FuelWiseVB", "ServerSettings" & _
                CType(intServerNumber, String) & "\DatabaseSettings" & _
                 CType(i, String), "DatabaseName", "")

            'Check to see if the database has already been registered
            If strDatabaseName = strDatabaseStored Then
                'Database has already been saved abort the save
                Exit Sub
            End If
        Next i

        'Database has not been registered on this server.
        'Increment the database count key for the server and save
        SaveSetting("FuelWiseVB", "ServerSettings" & _
            CType(intServerNumber, String), "DatabaseCount", _
            CType(intDatabaseCount + 1, String))

        'Save the database information
        SaveSetting("FuelWiseVB", "ServerSettings" & _
            CType(intServerNumber, String) & "\DatabaseSettings" & _
             CType(intDatabaseCount + 1, String), "DatabaseName", strDatabaseName)

        'Set the active database
        Me.ActiveDatabase = strDatabaseName
    End Sub
    ''' <summary>
    ''' The list keys are index strings, so SortedList orders them as text. For example, "10" sorts
    ''' before "2". Entries whose name reads back empty are skipped.
    ''' </summary>
    Private Function GetServerNames() As SortedList
        'Procedure to return all the servers registered in the registry
        Dim i As Int32 = 0
        Dim strServerCount As String = Space(0)
        Dim intServerCount As Int32 = 0
        Dim bFormRegistered As Boolean = False
        Dim strServerStored As String = Space(0)
        Dim slServerList As New SortedList

        ' Get the server count and analyze the name stored in the registry
        strServerCount = GetSetting("FuelWiseVB", "ServerCount", "ServerCount", "")
        If strServerCount = Space(0) Then
            intServerCount = 0
        ElseIf IsNumeric(strServerCount) = True Then
            intServerCount = CType(strServerCount, Int32)
        Else
            intServerCount = 0
        End If

        'Load all servers stored in the registry into the SortedList
        '
        'Index should start a 1 because there is no Servername stored for index 0
        For i = 1 To intServerCount
            'Get existing servers to populate the list
            strServerStored = GetSetting("FuelWiseVB", _
                    "ServerSettings" & CType(i, String), _
                    "ServerName", "")
            If strServerStored <> Space(0) Then
                'Add the server number and name to the list
                slServerList.Add(CType(i, String), strServerStored)

            End If
        Next i

        'Return the SortedList object
        Return slServerList

    End Function
    ''' <summary>
    ''' The same text ordering of keys applies here. An unregistered server number yields an empty
    ''' list.
    ''' </summary>
    Private Function GetDatabaseNames(ByVal intServerNumber As Int32) As SortedList
        Dim i As Int32 = 0
        Dim strDatabaseCount As String = Space(0)
        Dim intDatabaseCount As Int32 = 0
        Dim slDatabaseList As New SortedList
        Dim strDatabaseName As String

        'Determine how many databases are registered on this server
        strDatabaseCount = GetSetting("FuelWiseVB", "ServerSettings" & _
            CType(intServerNumber, String), "DatabaseCount", "")
        If strDatabaseCount = Space(0) Then
            intDatabaseCount = 0
        ElseIf IsNumeric(strDatabaseCount) = True Then
            intDatabaseCount = CType(strDatabaseCount, Int32)
        Else
            intDatabaseCount = 0
        End If

        'Loop through the number of databases to get the names from the registry
        '
        'Starts with 1 because no Database name is stored for index 0
        For i = 1 To intDatabaseCount

            strDatabaseName = GetSetting("FuelWiseVB", "ServerSettings" & _
                CType(intServerNumber, String) & "\DatabaseSettings" & _
                CType(i, String), "DatabaseName", "")

            'Load all stored databases into the list
            If strDatabaseName <> Space(0) Then
                'Add the database name
                slDatabaseList.Add(CType(i, String), strDatabaseName)
            End If
        Next i

        'Return the sorted list with list of database names
        Return slDatabaseList

    End Function
    Private Property ActiveServer() As String
        Get
            Return GetSetting("FuelWiseVB", "ActiveSettings", "ActiveServer", "")
        End Get
        Set(ByVal Value As String)
            SaveSetting("FuelWiseVB", "ActiveSettings", _
                "ActiveServer", Value)
        End Set
    End Property
    Private Property ActiveDatabase() As String
        Get
            Return GetSetting("FuelWiseVB", "ActiveSettings", _
                "ActiveDatabase", "")
        End Get
        Set(ByVal Value As String)
            SaveSetting("FuelWiseVB", "ActiveSettings", _
                "ActiveDatabase", Value)
        End Set
    End Property
    Private ReadOnly Property CurrentServerNumber() As Int32
        Get
            Return intCurrentServer
        End Get
    End Property

#End Region
#Region "clsTable Events"
    Private Sub clsTable_CurrentRecordChanged() Handles clsTable.CurrentRecordChanged
        'Update the progress bar when running the conversion
        RaiseEvent UpdateConversion()
    End Sub
    ''' <summary>
    ''' The per-table conversion bar is separate from the overall bar, and each table object reports
    ''' its own record count here.
    ''' </summary>
    Private Sub clsTable_MaxRecordsChanged(ByVal Value As Integer) Handles clsTable.MaxRecordsChanged
        'Raise the event to change the max value for the overall progress
        'when converting
        RaiseEvent MaxConversionChanges(Value)
    End Sub

#End Region

End Class
