''' <summary>
''' Builds and fills a SQL Server settings table holding company details, backup and compact
''' schedules, fuel limits and license reminder options, by overriding the table steps of
''' clsTableStandard. MakeTables creates the columns with their defaults, and MakeTableConstraints
''' adds a primary key on SystemID and a unique key on SystemCode. CreateInsertCommand prepares a
''' parameterised insert that returns the new identity, and InitializeTable runs it with default
''' values and keeps that identity in SystemID. ConvertTable then reads the older key/value
''' SystemControlTable through OLE DB and maps selected rows onto the update command from
''' CreateUpdateCommand. That update writes into the row named by SystemID, so SystemID must be set
''' before the update command is built.
''' </summary>
Public Class clsSystemControlTable
    Inherits clsTableStandard

    ''' <summary>
    ''' ConvertTable matches each member's integer value against the SystemID of a row in the old
    ''' key/value table, so members must not be reordered or inserted between. Values count up from
    ''' 0, so eAddr1 is 0, eCompanyName is 6 and eDBVersion is 38.
    ''' </summary>
    Enum eSystemConstants
        eAddr1
        eAddr2
        eAddr3
        eBillSat
        eBillSun
        eCheckPMs
        eCompanyName
        eDaysBackup
        eDaysCompact
        eDaysPMCheck
        eBufferDays
        eBufferMiles
        eBufferHours
        eBufferOther
        eBufferGallons
        eWeeksMonthlyRate
        eDaysWeeklyRate
        eHoursDailyRate
        eFaxNumber
        ePhoneNumber
        eBackupDate
        eCompactDate
        ePMCheckDate
        eMonthEndDate
        eSiteCode
        eSiteID
        eTaxInventory
        eTrackerStartTime
        eTrackerStopTime
        eUserField1
        eUserField2
        eUserField3
        eUserField4
        eUserField5
        eUserField6
        eUserField7
        eUserField8
        eUserField9
        eDBVersion
        ''' <summary>
        ''' The explicit value leaves 39 unassigned and fixes every member below it: eTaxNonStock is
        ''' 41, eFuelOutsidePurchase is 43 and eMaxMiles is 46, so eCountryCode (45) reads the old
        ''' row with SystemID 45.
        ''' </summary>
        eROSort = 40
        eTaxNonStock
        eUseUnitTaxRate
        eFuelOutsidePurchase
        eFuelCostPerUnit
        eCountryCode
        eMaxMiles
        eDBDate
    End Enum

    Public Sub New()
        MyBase.New()

    End Sub


    Public typeAvery4011 As String = "AVERY - DOT MATRIX - 4011"

    '----------------------------------
    '   Convert Table
    '----------------------------------
    Protected Overrides Sub ConvertTable()
        '----------------------------------------------------
        '   This routine is used to convert the table
        '   from the VB to SQL format
        '---------------------------------------------------

        '  fill a local table
        Dim adoTable As New OleDb.OleDbDataAdapter()
        Dim row As DataRow
        Dim tableLocal As DataTable = New DataTable()

        'Convert the table to proper format
        cmdOLE.CommandText = "Select * From SystemControlTable Order By SystemID"
        ' cmdOLE is reused as the adapter's select command, and Fill opens its connection if it is
        ' closed and closes it again afterward.
        adoTable.SelectCommand = cmdOLE
        adoTable.Fill(tableLocal)

        ' This must run before the loop because it clears cmdSQL's parameters and re-adds them,
        ' which would drop any values set earlier. It also writes the current SystemID into the
        ' WHERE text, so SystemID must already hold the identity that InitializeTable captured.
        CreateUpdateCommand()
        For Each row In tableLocal.Rows
            ' Each old row is one setting keyed by SystemID, with its value in SystemData, and
            ' rows whose IDs are not listed, such as eBillSat (3) or eDBVersion (38), are skipped.
            ' For example, the row with ID 7 matches eDaysBackup and goes through FormatNumber
            ' into the Int parameter @BackupDays.
            Select Case CInt(row("SystemID"))
                Case CInt(eSystemConstants.eAddr1)
                    cmdSQL.Parameters("@Address1").Value = FormatText(row("SystemData"))
                Case CInt(eSystemConstants.eAddr2)
                    cmdSQL.Parameters("@Address2").Value = FormatText(row("SystemData"))
                Case CInt(eSystemConstants.eAddr3)
                    cmdSQL.Parameters("@Address3").Value = FormatText(row("SystemData"))
                Case CInt(eSystemConstants.eCompanyName)
                    cmdSQL.Parameters("@CompanyName").Value = FormatText(row("SystemData"))
                Case CInt(eSystemConstants.eDaysBackup)
                    cmdSQL.Parameters("@BackupDays").Value = FormatNumber(row("SystemData"))
                Case CInt(eSystemConstants.eDaysCompact)
                    cmdSQL.Parameters("@CompactDays").Value = FormatNumber(row("SystemData"))
                Case CInt(eSystemConstants.eFaxNumber)
                    cmdSQL.Parameters("@FaxNumber").Value = FormatText(row("SystemData"))
                Case CInt(eSystemConstants.ePhoneNumber)
                    cmdSQL.Parameters("@PhoneNumber").Value = FormatText(row("SystemData"))
                Case CInt(eSystemConstants.eBackupDate)
                    cmdSQL.Parameters("@LastBackupDate").Value = FormatDate(row("SystemData"))
                Case CInt(eSystemConstants.eCompactDate)
                    cmdSQL.Parameters("@LastCompactDate").Value = FormatDate(row("SystemData"))
                Case CInt(eSystemConstants.eSiteCode)
                    ' This value does not survive, because @SystemCode is assigned CompanyCode
                    ' again after the loop.
                    cmdSQL.Parameters("@SystemCode").Value = FormatText(row("SystemData"))
                Case CInt(eSystemConstants.eFuelOutsidePurchase)
                    cmdSQL.Parameters("@FuelOutsidePurchase").Value = FormatBoolean(row("SystemData"))
                Case CInt(eSystemConstants.eFuelCostPerUnit)
                    cmdSQL.Parameters("@FuelCostPerUnit").Value = FormatBoolean(row("SystemData"))
                Case CInt(eSystemConstants.eCountryCode)
                    cmdSQL.Parameters("@CountryCode").Value = FormatText(row("SystemData"))
                Case CInt(eSystemConstants.eMaxMiles)
                    cmdSQL.Parameters("@FuelMaxMiles").Value = FormatNumber(row("SystemData"))
            End Select
        Next row

        ' The values below are assigned after the loop, so they apply whatever the old rows held.
        ' FuelMaxHours and FuelMaxOther have no old row, and the license options and expiry days
        ' get the same values InitializeTable uses.
        cmdSQL.Parameters("@DBVersion").Value = "6.0.0.0"
        cmdSQL.Parameters("@FuelMaxHours").Value = 40
        cmdSQL.Parameters("@FuelMaxOther").Value = 40
        ' This replaces any code taken from the eSiteCode row, so the converted row keeps
        ' CompanyCode. That matches the value InitializeTable inserted and keeps the unique
        ' SystemCode constraint satisfied.
        cmdSQL.Parameters("@SystemCode").Value = CompanyCode
        cmdSQL.Parameters("@ShowEmployeeLicenses").Value = 1
        cmdSQL.Parameters("@ShowReminders").Value = 1
        cmdSQL.Parameters("@ShowVehicleLicenses").Value = 1
        cmdSQL.Parameters("@VehicleLicenseExpires").Value = 30
        cmdSQL.Parameters("@EmployeeLicenseExpires").Value = 30
        ' DBDate is stamped with the time of conversion, not the date stored in the old table.
        cmdSQL.Parameters("@DBDate").Value = Now
        ' The command updates just the row whose SystemID was written into the command text. If no
        ' row has that ID, nothing changes and no error is raised.
        cmdSQL.ExecuteNonQuery()

    End Sub

    '----------------------------------
    '   Create Views
    '----------------------------------
    Protected Overrides Sub CreateViews()


    End Sub

    '-----------------------------------
    '   Create Insert Command
    '-----------------------------------
    Protected Overrides Sub CreateInsertCommand(Optional ByVal strTableName As String = "NONE")
        'set up the command
        cmdSQL = New SqlClient.SqlCommand

        ' A new SqlCommand replaces any earlier cmdSQL, so its parameter collection starts empty
        ' before the adds below.
        cmdSQL.Connection = SQLConnection

        'define the insert command
        cmdSQL.CommandText = "INSERT INTO SystemControlTable" _
        & "(SystemCode, CompanyName, Address1, Address2, Address3, PhoneNumber, " _
        & "FaxNumber, BackupDays, LastBackupDate, CompactDays, LastCompactDate, " _
        & "FuelOutsidePurchase, FuelCostPerUnit, FuelMaxMiles, FuelMaxHours, " _
        & "FuelMaxOther, CountryCode, ShowEmployeeLicenses, ShowReminders, ShowVehicleLicenses, " _
        & "VehicleLicenseExpires, EmployeeLicenseExpires, DBDate ) " _
        & "VALUES (@SystemCode, @CompanyName, @Address1, @Address2, @Address3, " _
        & "@PhoneNumber, @FaxNumber, @BackupDays, @LastBackupDate, @CompactDays, @LastCompactDate, " _
        & "@FuelOutsidePurchase, @FuelCostPerUnit, @FuelMaxMiles, @FuelMaxHours, " _
        & "@FuelMaxOther, @CountryCode, @ShowEmployeeLicenses, @ShowReminders, @ShowVehicleLicenses, " _
         & "@VehicleLicenseExpires, @EmployeeLicenseExpires, @DBDate); Select SystemID From SystemControlTable Where SystemID = @@Identity;"

        'add the parameters
        With cmdSQL.Parameters
            ' Sizes follow the column widths in MakeTables, for example 30 for SystemCode and 14
            ' for PhoneNumber and CountryCode. The command text ends with a SELECT on @@Identity,
            ' so ExecuteScalar in InitializeTable gets the new SystemID back.
            .Add(New SqlClient.SqlParameter("@SystemCode", SqlDbType.VarChar, 30, "SystemCode"))
            .Add(New SqlClient.SqlParameter("@CompanyName", SqlDbType.VarChar, 40, "CompanyName"))
            .Add(New SqlClient.SqlParameter("@Address1", SqlDbType.VarChar, 40, "Address1"))
            .Add(New SqlClient.SqlParameter("@Address2", SqlDbType.VarChar, 40, "Address2"))
            .Add(New SqlClient.SqlParameter("@Address3", SqlDbType.VarChar, 40, "Address3"))
            .Add(New SqlClient.SqlParameter("@PhoneNumber", SqlDbType.VarChar, 14, "PhoneNumber"))
            .Add(New SqlClient.SqlParameter("@FaxNumber", SqlDbType.VarChar, 14, "FaxNumber"))
            .Add(New SqlClient.SqlParameter("@BackupDays", SqlDbType.Int, 4, "BackupDays"))
            .Add(New SqlClient.SqlParameter("@LastBackupDate", SqlDbType.DateTime, 8, "LastBackupDate"))
            .Add(New SqlClient.SqlParameter("@CompactDays", SqlDbType.Int, 4, "CompactDays"))
            .Add(New SqlClient.SqlParameter("@LastCompactDate", SqlDbType.DateTime, 8, "LastCompactDate"))
            .Add(New SqlClient.SqlParameter("@FuelOutsidePurchase", SqlDbType.Bit, 1, "FuelOutsidePurchase"))
            .Add(New SqlClient.SqlParameter("@FuelCostPerUnit", SqlDbType.Bit, 1, "FuelCostPerUnit"))
            .Add(New SqlClient.SqlParameter("@FuelMaxMiles", SqlDbType.Int, 4, "FuelMaxMiles"))
            .Add(New SqlClient.SqlParameter("@FuelMaxHours", SqlDbType.Int, 4, "FuelMaxHours"))
            .Add(New SqlClient.SqlParameter("@FuelMaxOther", SqlDbType.Int, 4, "FuelMaxOther"))
            .Add(New SqlClient.SqlParameter("@CountryCode", SqlDbType.VarChar, 14, "CountryCode"))
            .Add(New SqlClient.SqlParameter("@ShowEmployeeLicenses", SqlDbType.Bit, 1, "ShowEmployeeLicenses"))
            .Add(New SqlClient.SqlParameter("@ShowReminders", SqlDbType.Bit, 1, "ShowReminders"))
            .Add(New SqlClient.SqlParameter("@ShowVehicleLicenses", SqlDbType.Bit, 1, "ShowVehicleLicenses"))
            .Add(New SqlClient.SqlParameter("@VehicleLicenseExpires", SqlDbType.Int, 4, "VehicleLicenseExpires"))
            .Add(New SqlClient.SqlParameter("@EmployeeLicenseExpires", SqlDbType.Int, 4, "EmployeeLicenseExpires"))
            .Add(New SqlClient.SqlParameter("@DBDate", SqlDbType.DateTime, 8, "DBDate"))

        End With




    End Sub

    '-----------------------------------
    '   Create Update Command
    '-----------------------------------
    Protected Sub CreateUpdateCommand()
        'define the update command
        cmdSQL.CommandText = "UPDATE SystemControlTable SET " & _
                      "SystemCode = @SystemCode, " & _
                      "CompanyName = @CompanyName, " & _
                      "Address1 = @Address1, " & _
                      "Address2 = @Address2, " & _
                      "Address3 = @Address3, " & _
                      "PhoneNumber = @PhoneNumber, " & _
                      "FaxNumber = @FaxNumber, " & _
                      "BackupDays = @BackupDays, " & _
                      "LastBackupDate = @LastBackupDate, " & _
                      "CompactDays = @CompactDays, " & _
                      "LastCompactDate = @LastCompactDate, " & _
                      "FuelOutsidePurchase = @FuelOutsidePurchase, " & _
                      "FuelCostPerUnit = @FuelCostPerUnit, " & _
                      "FuelMaxMiles = @FuelMaxMiles, " & _
                      "FuelMaxHours = @FuelMaxHours, " & _
                      "FuelMaxOther = @FuelMaxOther, " & _
                      "CountryCode = @CountryCode, " & _
                      "ShowEmployeeLicenses = @ShowEmployeeLicenses, " & _
                    "ShowReminders = @ShowReminders, " & _
                    "ShowVehicleLicenses = @ShowVehicleLicenses, " & _
                    "VehicleLicenseExpires = @VehicleLicenseExpires, " & _
                    "EmployeeLicenseExpires = @EmployeeLicenseExpires, " & _
                      "DBDate = @DBDate " & _
                      "WHERE SystemID = " & SystemID & ";"

        'add the parameters
        With cmdSQL.Parameters
            ' Clearing first lets the same cmdSQL switch from the insert's parameter list to the
            ' update's without carrying the earlier entries along.
            .Clear()
            .Add(New SqlClient.SqlParameter("@SystemCode", SqlDbType.VarChar, 30, "SystemCode"))
            .Add(New SqlClient.SqlParameter("@CompanyName", SqlDbType.VarChar, 40, "CompanyName"))
            .Add(New SqlClient.SqlParameter("@DBVersion", SqlDbType.VarChar, 14, "DBVersion"))
            .Add(New SqlClient.SqlParameter("@Address1", SqlDbType.VarChar, 40, "Address1"))
            .Add(New SqlClient.SqlParameter("@Address2", SqlDbType.VarChar, 40, "Address2"))
            .Add(New SqlClient.SqlParameter("@Address3", SqlDbType.VarChar, 40, "Address3"))
            .Add(New SqlClient.SqlParameter("@PhoneNumber", SqlDbType.VarChar, 14, "PhoneNumber"))
            .Add(New SqlClient.SqlParameter("@FaxNumber", SqlDbType.VarChar, 14, "FaxNumber"))
            .Add(New SqlClient.SqlParameter("@BackupDays", SqlDbType.Int, 4, "BackupDays"))
            .Add(New SqlClient.SqlParameter("@LastBackupDate", SqlDbType.DateTime, 8, "LastBackupDate"))
            .Add(New SqlClient.SqlParameter("@CompactDays", SqlDbType.Int, 4, "CompactDays"))
            .Add(New SqlClient.SqlParameter("@LastCompactDate", SqlDbType.DateTime, 8, "LastCompactDate"))
            .Add(New SqlClient.SqlParameter("@FuelOutsidePurchase", SqlDbType.Bit, 1, "FuelOutsidePurchase"))
            .Add(New SqlClient.SqlParameter("@FuelCostPerUnit", SqlDbType.Bit, 1, "FuelCostPerUnit"))
            .Add(New SqlClient.SqlParameter("@FuelMaxMiles", SqlDbType.Int, 4, "FuelMaxMiles"))
            .Add(New SqlClient.SqlParameter("@FuelMaxHours", SqlDbType.Int, 4, "FuelMaxHours"))
            .Add(New SqlClient.SqlParameter("@FuelMaxOther", SqlDbType.Int, 4, "FuelMaxOther"))
            .Add(New SqlClient.SqlParameter("@CountryCode", SqlDbType.VarChar, 14, "CountryCode"))
            .Add(New SqlClient.SqlParameter("@ShowEmployeeLicenses", SqlDbType.Bit, 1, "ShowEmployeeLicenses"))
            .Add(New SqlClient.SqlParameter("@ShowReminders", SqlDbType.Bit, 1, "ShowReminders"))
            .Add(New SqlClient.SqlParameter("@ShowVehicleLicenses", SqlDbType.Bit, 1, "ShowVehicleLicenses"))
            .Add(New SqlClient.SqlParameter("@VehicleLicenseExpires", SqlDbType.Int, 4, "VehicleLicenseExpires"))
            .Add(New SqlClient.SqlParameter("@EmployeeLicenseExpires", SqlDbType.Int, 4, "EmployeeLicenseExpires"))
            .Add(New SqlClient.SqlParameter("@DBDate", SqlDbType.DateTime, 8, "DBDate"))
        End With

        ' The command is only prepared here; ConvertTable sets the values and executes it.
        cmdSQL.Connection = cnSQL


    End Sub

    '----------------------------------------
    '   Initialize Table
    '----------------------------------------
    Protected Overrides Sub InitializeTable()
        ' Object is used because ExecuteScalar can return Nothing or DBNull as well as a number.
        Dim varTemp As Object

        'add the one record to the table
        '  Give the parameters a value
        cmdSQL.Parameters("@SystemCode").Value = CompanyCode
        ' Empty strings satisfy the NOT NULL text columns. The numeric defaults here match
        ' MakeTables, for example 3 backup days and 7 compact days.
        cmdSQL.Parameters("@Address1").Value = Space(0)
        cmdSQL.Parameters("@Address2").Value = Space(0)
        cmdSQL.Parameters("@Address3").Value = Space(0)
        cmdSQL.Parameters("@CompanyName").Value = CompanyCode
        cmdSQL.Parameters("@BackupDays").Value = 3
        cmdSQL.Parameters("@CompactDays").Value = 7
        cmdSQL.Parameters("@FaxNumber").Value = Space(0)
        cmdSQL.Parameters("@PhoneNumber").Value = Space(0)
        ' In MakeTables these two date columns are the ones declared NULL, so DBNull is accepted
        ' here, where it would fail on any other column.
        cmdSQL.Parameters("@LastBackupDate").Value = System.DBNull.Value
        cmdSQL.Parameters("@LastCompactDate").Value = System.DBNull.Value
        ' The bit columns take 1 as true.
        cmdSQL.Parameters("@FuelOutsidePurchase").Value = 1
        cmdSQL.Parameters("@FuelCostPerUnit").Value = 1
        cmdSQL.Parameters("@CountryCode").Value = "USA"
        cmdSQL.Parameters("@FuelMaxMiles").Value = 300
        cmdSQL.Parameters("@FuelMaxHours").Value = 40
        cmdSQL.Parameters("@FuelMaxOther").Value = 40
        cmdSQL.Parameters("@ShowEmployeeLicenses").Value = 1
        cmdSQL.Parameters("@ShowReminders").Value = 1
        cmdSQL.Parameters("@ShowVehicleLicenses").Value = 1
        cmdSQL.Parameters("@VehicleLicenseExpires").Value = 30
        cmdSQL.Parameters("@EmployeeLicenseExpires").Value = 30
        cmdSQL.Parameters("@DBDate").Value = Now

        ' This relies on cmdSQL still holding the insert from CreateInsertCommand. ExecuteScalar
        ' runs the INSERT and the trailing SELECT and returns the first column of the first row it
        ' produces, the new identity. With the IDENTITY (1, 1) seed, the first row in a new table
        ' gets 1.
        varTemp = cmdSQL.ExecuteScalar()
        ' If no numeric value comes back, SystemID keeps its previous value, and
        ' CreateUpdateCommand later builds its WHERE clause from that value.
        If IsNumeric(varTemp) Then
            SystemID = CInt(varTemp)
        End If

    End Sub

    '----------------------------------
    '   Make Tables
    '----------------------------------
    Protected Overrides Sub MakeTables()

        ' IDENTITY (1, 1) numbers rows from 1 upward. Every column except the two last-date fields
        ' is NOT NULL with a default, so a row that supplies only some columns still fits the
        ' schema, and DBDate falls back to GetDate().
        cmdSQL.CommandText = "CREATE TABLE [SystemControlTable] (" & _
                             "[SystemID]  [int] IDENTITY (1, 1) NOT NULL , " & _
                             "[SystemCode] [varchar] (30) NOT NULL DEFAULT SPACE(0), " & _
                             "[CompanyName] [varchar] (40) NOT NULL DEFAULT SPACE(0), " & _
                             "[Address1] [varchar] (40) NOT NULL DEFAULT SPACE(0), " & _
                             "[Address2] [varchar] (40) NOT NULL DEFAULT SPACE(0), " & _
                             "[Address3] [varchar] (40) NOT NULL DEFAULT SPACE(0), " & _
                             "[PhoneNumber] [varchar] (14) NOT NULL DEFAULT SPACE(0), " & _
                             "[FaxNumber] [varchar] (14) NOT NULL DEFAULT SPACE(0), " & _
                             "[DBVersion] [varchar] (14) NOT NULL DEFAULT '5.0.0.1', " & _
                             "[BackupDays] [Int] NOT NULL DEFAULT 3, " & _
                             "[LastBackupDate] [DateTime] NULL, " & _
                             "[CompactDays] [Int] NOT NULL DEFAULT 7, " & _
                             "[LastCompactDate] [DateTime] NULL, " & _
                             "[FuelOutsidePurchase] [bit]  NOT NULL DEFAULT 1, " & _
                             "[FuelCostPerUnit] [bit]  NOT NULL DEFAULT 1, " & _
                             "[FuelMaxMiles] [Int] NOT NULL DEFAULT 300, " & _
                             "[FuelMaxHours] [Int] NOT NULL DEFAULT 40, " & _
                             "[FuelMaxOther] [Int] NOT NULL DEFAULT 20, " & _
                             "[CountryCode] [varchar] (14) NOT NULL DEFAULT 'USA', " & _
                             "[ShowEmployeeLicenses] [bit] NOT NULL DEFAULT 1, " & _
                             "[ShowReminders] [bit] NOT NULL DEFAULT 1, " & _
                             "[ShowVehicleLicenses] [bit] NOT NULL DEFAULT 1, " & _
                             "[VehicleLicenseExpires] [int] NOT NULL DEFAULT 30, " & _
                             "[EmployeeLicenseExpires] [Int] NOT NULL DEFAULT 30, " & _
                             "[DBDate] [DateTime] NOT NULL DEFAULT GetDate() )"
        ' CREATE TABLE raises an error if SystemControlTable already exists in the database.
        cmdSQL.ExecuteNonQuery()

    End Sub


    '----------------------------------
    '       Make Table Constraints
    '----------------------------------
    Protected Overrides Sub MakeTableConstraints()

        ' This must run after MakeTables, because ALTER TABLE needs the table to exist. The
        ' primary key makes SystemID pick out one row for the update's WHERE clause, and the
        ' unique constraint allows one row per SystemCode, so a second insert with the same
        ' CompanyCode fails.
        cmdSQL.CommandText = "ALTER TABLE [SystemControlTable] WITH NOCHECK ADD " _
                           & "CONSTRAINT [PK_SystemID] PRIMARY KEY ([SystemID]) ON [PRIMARY], " _
                           & "CONSTRAINT [IX_SystemControlTable] UNIQUE  NONCLUSTERED ([SystemCode])  ON [PRIMARY] "
        cmdSQL.ExecuteNonQuery()

    End Sub

End Class
