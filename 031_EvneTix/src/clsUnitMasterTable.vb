' Copies vehicle and equipment units from an OLE DB source table into a new SQL Server
' UnitMasterTable, and creates that table's schema, unique index and constraints. MakeTables
' creates the table. CreateInsertCommand puts a named-parameter INSERT on the shared cmdSQL.
' InitializeTable fills those parameters once for a placeholder unit, and ConvertTable fills them
' once per source row, so both need CreateInsertCommand to have added the parameters first, since
' looking up a missing name in a SqlParameterCollection throws. For each unit, ConvertTable also
' reads its supplement notes and counts its posted new-meter tickets.
Imports System.Data.OleDb
Public Class clsUnitMasterTable
Inherits clsTableStandard

    ''' <summary>
    ''' Reads every source unit, runs three count queries and one supplement query for it, and then
    ''' inserts one target row through cmdSQL. All these commands use the inherited OLEConnection.
    ''' </summary>
    Protected Overrides Sub ConvertTable()
        Dim cmdOLEUnitSupplementTable As OleDb.OleDbCommand
        Dim cmdOLECount As OleDb.OleDbCommand
        Dim cmdOLECountHourMeter As OleDb.OleDbCommand
        Dim cmdOLECountOtherMeter As OleDb.OleDbCommand
        Dim daOLE As New OleDb.OleDbDataAdapter
        Dim daAuxillary As OleDb.OleDbDataAdapter
        Dim drData As DataRow
        Dim drAuxillary As DataRow
        Dim dtData As New DataTable
        Dim dtAuxillary As New DataTable
        ' These counts hold the current unit's next meter numbers and are recomputed for each
        ' unit.
        Dim intOdometerCount As Integer
        Dim intHourCount As Integer
        Dim intOtherMeterCount As Integer

        'Initialize Commands
        daAuxillary = New OleDbDataAdapter
        ' Each command is created once and reused for every unit. Its parameters are cleared on
        ' each pass, because otherwise every pass would add another parameter.
        cmdOLEUnitSupplementTable = New OleDbCommand
        cmdOLECount = New OleDbCommand
        intOdometerCount = 0
        cmdOLECountHourMeter = New OleDbCommand
        intHourCount = 0
        cmdOLECountOtherMeter = New OleDbCommand
        intOtherMeterCount = 0

        'Set Data Command
        cmdOLE.CommandText = "SELECT * FROM UnitMasterTable Order By UnitCode;"

        'Fill DataTable.
        daOLE.SelectCommand = cmdOLE
        daOLE.Fill(dtData)
        ' RecordCount is two above the number of source rows, so 50 source units give 52.
        RecordCount = dtData.Rows.Count + 2

        ' Rows are handled in UnitCode order because of the ORDER BY, so target UnitIDs follow
        ' that order.
        For Each drData In dtData.Rows
            ' Fill appends rows to the table, so without this Clear, Rows(0) would keep the first
            ' unit's notes for every later unit.
            dtAuxillary.Clear()

            'Initialize Commands
            With cmdOLEUnitSupplementTable
                'Set Data Command
                .CommandText = "Select UnitSupplementTable.* From UnitSupplementTable Where UnitCode = ?;"
                .Connection = OLEConnection
                .CommandType = CommandType.Text
                .Parameters.Clear()
                ' OLE DB binds the ? placeholder by position, not by name, so the "@UnitCode"
                ' label only needs to be the single parameter, added in place.
                .Parameters.AddWithValue("@UnitCode", CStr(drData("UnitCode")))
            End With

            'Odometer: Find start of life count.
            With cmdOLECount
                'Set Data Command
                .CommandText = "SELECT Count([NewMeter]) AS NewMeters  FROM (PostedFluidTicketTable) WHERE PostedFluidTicketTable.UnitCode = ? AND PostedFluidTicketTable.NewMeter = True AND PostedFluidTicketTable.MeterType = 'ODOMETER';"
                .Connection = OLEConnection
                .CommandType = CommandType.Text
                .Parameters.Clear()
                .Parameters.AddWithValue("@UnitCode", CStr(drData("UnitCode")))
            End With
            ' Count(...) always returns one row, so ExecuteScalar does not return Nothing here. A
            ' unit with two posted new-odometer tickets gets OdometerID 3, and a unit with none
            ' gets 1.
            intOdometerCount = CInt(cmdOLECount.ExecuteScalar) + 1

            'Hour Meter: Find start of life count.
            With cmdOLECountHourMeter
                'Set Data Command
                .CommandText = "SELECT Count([NewMeter]) AS NewMeters  FROM (PostedFluidTicketTable) WHERE PostedFluidTicketTable.UnitCode = ? AND PostedFluidTicketTable.NewMeter = True AND PostedFluidTicketTable.MeterType = 'HOUR METER';"
                .Connection = OLEConnection
                .CommandType = CommandType.Text
                .Parameters.Clear()
                .Parameters.AddWithValue("@UnitCode", CStr(drData("UnitCode")))
            End With
            ' The plus-one rule is the same as for the odometer.
            intHourCount = CInt(cmdOLECountHourMeter.ExecuteScalar) + 1

            'Other Meter: Find start of life count.
            With cmdOLECountOtherMeter
                'Set Data Command
                .CommandText = "SELECT Count([NewMeter]) AS NewMeters  FROM(PostedFluidTicketTable) WHERE PostedFluidTicketTable.UnitCode = ? AND PostedFluidTicketTable.NewMeter = True AND PostedFluidTicketTable.MeterType = 'OTHER METER';"
                .Connection = OLEConnection
                .CommandType = CommandType.Text
                .Parameters.Clear()
                .Parameters.AddWithValue("@UnitCode", CStr(drData("UnitCode")))
            End With
            ' Same rule for OTHER METER tickets. The fuel meter has no such count and is fixed at
            ' 1 below.
            intOtherMeterCount = CInt(cmdOLECountOtherMeter.ExecuteScalar) + 1

            'Fill auxillary data table.
            daAuxillary.SelectCommand = cmdOLEUnitSupplementTable
            ' Runs the supplement query for the current UnitCode set above.
            daAuxillary.Fill(dtAuxillary)
            ' Only the first supplement row is used. A unit with no UnitSupplementTable row gets
            ' empty notes.
            If dtAuxillary.Rows.Count > 0 Then drAuxillary = dtAuxillary.Rows(0) Else drAuxillary = Nothing

            ' Overwrites the values on the shared cmdSQL parameters, so every parameter must be
            ' set on each pass or it would keep the previous unit's value.
            With cmdSQL.Parameters
                .Item("@SystemID").Value = SystemID
                .Item("@UnitCode").Value = FormatText(drData("UnitCode"))
                ' Active, CompanyOwned and ManufacturerID are set to 1 for every converted unit,
                ' whatever the source holds.
                .Item("@Active").Value = 1
                .Item("@CompanyOwned").Value = 1
                .Item("@VINNumber").Value = FormatText(drData("VINNumber"))
                ' Each source code column is passed with a lookup name to RelatedRecordID. The
                ' result goes into an ID column that MakeTableConstraints ties by foreign key to
                ' the matching code table.
                .Item("@UnitStatusID").Value = RelatedRecordID("UnitStatus", drData("UnitStatusCode"))
                .Item("@ModelID").Value = RelatedRecordID("Model", drData("ModelCode"))
                .Item("@ModelYear").Value = FormatText(drData("ModelYear"))
                .Item("@ManufacturerID").Value = 1
                .Item("@DepartmentID").Value = RelatedRecordID("Department", drData("DepartmentCode"))
                .Item("@LocationID").Value = RelatedRecordID("Location", drData("LocationCode"))
                .Item("@EmployeeID").Value = RelatedRecordID("Employee", drData("EmployeeCode"))
                .Item("@TaxID").Value = RelatedRecordID("Tax", drData("TaxCode"))
                .Item("@OnOffRoadUse").Value = FormatText(drData("OnOffRoadUse"))
                .Item("@FuelCard").Value = FormatText(drData("FuelCard"))
                ' The source has no tank size here, so it is always 0.
                .Item("@FuelTankSize").Value = 0
                .Item("@TypeFluidID").Value = RelatedRecordID("TypeFluid", drData("FuelType"))
                .Item("@FuelTaxReport").Value = FormatBoolean(drData("FuelTaxReport"))
                .Item("@PrimaryMeter").Value = FormatText(drData("PrimaryMeter"))
                .Item("@OdometerID").Value = intOdometerCount
                ' The reading dates are today's date as a short date string, converted to the
                ' DateTime parameter type when the command runs.
                .Item("@OdometerDate").Value = Today.ToShortDateString
                .Item("@LastOdometer").Value = FormatNumber(drData("LastOdometer"))
                .Item("@HourMeterID").Value = intHourCount
                .Item("@HourMeterDate").Value = Today.ToShortDateString
                .Item("@LastHourMeter").Value = FormatNumber(drData("LastHourMeter"))
                .Item("@FuelMeterID").Value = 1
                .Item("@FuelMeterDate").Value = Today.ToShortDateString
                ' The fuel meter reading comes from the source column LastGallons.
                .Item("@LastFuelMeter").Value = FormatNumber(drData("LastGallons"))
                .Item("@OtherMeterID").Value = intOtherMeterCount
                .Item("@OtherMeterDate").Value = Today.ToShortDateString
                .Item("@LastOtherMeter").Value = FormatNumber(drData("LastOtherMeter"))
                .Item("@TitleState").Value = FormatText(drData("TitleState"))
                .Item("@TitleNumber").Value = FormatText(drData("TitleNumber"))
                ' Space(0) is an empty string, so the NOT NULL Notes column is still satisfied for
                ' units without a supplement row.
                If drAuxillary Is Nothing Then
                    .Item("@Notes").Value = Space(0)
                Else
                    .Item("@Notes").Value = FormatText(drAuxillary("Notes"))
                End If
            End With
            ' One insert per source unit. A duplicate SystemID and UnitCode pair is rejected by
            ' the unique index that MakeTables creates.
            ExecuteInsert()
        Next drData
    End Sub
#Region "Construction"
    ''' <summary>
    ''' Sets the INSERT text and declares typed parameters whose sizes match the column widths in
    ''' MakeTables, such as 12 for UnitCode. UnitID is an identity, and TagNumber and the *Update
    ''' columns are left out, so they take their table defaults.
    ''' </summary>
    Protected Overrides Sub CreateInsertCommand(Optional ByVal strTableName As String = "NONE")
        cmdSQL.CommandText = "INSERT INTO UnitMasterTable(SystemID, UnitCode, CompanyOwned, Active, VINNumber, UnitStatusID, ModelID, ModelYear, ManufacturerID, DepartmentID, LocationID, EmployeeID, " & _
            "TaxID, OnOffRoadUse, FuelCard, FuelTankSize, TypeFluidID, FuelTaxReport, PrimaryMeter, OdometerID, OdometerDate, LastOdometer, HourMeterID, HourMeterDate, LastHourMeter, FuelMeterID, FuelMeterDate, " & _
            "LastFuelMeter, OtherMeterID, OtherMeterDate, LastOtherMeter, TitleState, TitleNumber, Notes) " & _
            "VALUES (@SystemID, @UnitCode, @CompanyOwned, @Active, @VINNumber, @UnitStatusID, @ModelID, @ModelYear, @ManufacturerID, @DepartmentID, @LocationID, @EmployeeID, " & _
            "@TaxID, @OnOffRoadUse, @FuelCard, @FuelTankSize, @TypeFluidID, @FuelTaxReport, @PrimaryMeter, @OdometerID, @OdometerDate, @LastOdometer, @HourMeterID, @HourMeterDate, @LastHourMeter, @FuelMeterID, @FuelMeterDate, " & _
            "@LastFuelMeter, @OtherMeterID, @OtherMeterDate, @LastOtherMeter, @TitleState, @TitleNumber, @Notes); "
        ' SqlClient matches parameters to @names in the text, so the order of Add calls does not
        ' have to follow the column list; Active and CompanyOwned are added in swapped order.
        With cmdSQL.Parameters
            .Add(New SqlClient.SqlParameter("@SystemID", SqlDbType.Int, 4, "SystemID"))
            .Add(New SqlClient.SqlParameter("@UnitCode", SqlDbType.VarChar, 12, "UnitCode"))
            .Add(New SqlClient.SqlParameter("@Active", SqlDbType.Bit, 1, "Active"))
            .Add(New SqlClient.SqlParameter("@CompanyOwned", SqlDbType.Bit, 1, "CompanyOwned"))
            .Add(New SqlClient.SqlParameter("@VINNumber", SqlDbType.VarChar, 45, "VINNumber"))
            .Add(New SqlClient.SqlParameter("@UnitStatusID", SqlDbType.Int, 4, "UnitStatusID"))
            .Add(New SqlClient.SqlParameter("@ModelID", SqlDbType.Int, 4, "ModelID"))
            .Add(New SqlClient.SqlParameter("@ModelYear", SqlDbType.VarChar, 4, "ModelYear"))
            .Add(New SqlClient.SqlParameter("@ManufacturerID", SqlDbType.Int, 4, "ManufacturerID"))
            .Add(New SqlClient.SqlParameter("@DepartmentID", SqlDbType.Int, 4, "DepartmentID"))
            .Add(New SqlClient.SqlParameter("@LocationID", SqlDbType.Int, 4, "LocationID"))
            .Add(New SqlClient.SqlParameter("@EmployeeID", SqlDbType.Int, 4, "EmployeeID"))
            .Add(New SqlClient.SqlParameter("@TaxID", SqlDbType.Int, 4, "TaxID"))
            .Add(New SqlClient.SqlParameter("@OnOffRoadUse", SqlDbType.VarChar, 8, "OnOffRoadUse"))
            .Add(New SqlClient.SqlParameter("@FuelCard", SqlDbType.VarChar, 15, "FuelCard"))
            .Add(New SqlClient.SqlParameter("@FuelTankSize", SqlDbType.Int, 4, "FuelTankSize"))
            .Add(New SqlClient.SqlParameter("@TypeFluidID", SqlDbType.Int, 4, "TypeFluidID"))
            .Add(New SqlClient.SqlParameter("@FuelTaxReport", SqlDbType.Bit, 1, "FuelTaxReport"))
            .Add(New SqlClient.SqlParameter("@PrimaryMeter", SqlDbType.VarChar, 11, "PrimaryMeter"))
            .Add(New SqlClient.SqlParameter("@OdometerID", SqlDbType.Int, 4, "OdometerID"))
            .Add(New SqlClient.SqlParameter("@OdometerDate", SqlDbType.DateTime, 8, "OdometerDate"))
            .Add(New SqlClient.SqlParameter("@LastOdometer", SqlDbType.Decimal, 9, "LastOdometer"))
            .Add(New SqlClient.SqlParameter("@HourMeterID", SqlDbType.Int, 4, "HourMeterID"))
            .Add(New SqlClient.SqlParameter("@HourMeterDate", SqlDbType.DateTime, 8, "HourMeterDate"))
            .Add(New SqlClient.SqlParameter("@LastHourMeter", SqlDbType.Decimal, 9, "LastHourMeter"))
            .Add(New SqlClient.SqlParameter("@FuelMeterID", SqlDbType.Int, 4, "FuelMeterID"))
            .Add(New SqlClient.SqlParameter("@FuelMeterDate", SqlDbType.DateTime, 8, "FuelMeterDate"))
            .Add(New SqlClient.SqlParameter("@LastFuelMeter", SqlDbType.Decimal, 9, "LastFuelMeter"))
            .Add(New SqlClient.SqlParameter("@OtherMeterID", SqlDbType.Int, 4, "OtherMeterID"))
            .Add(New SqlClient.SqlParameter("@OtherMeterDate", SqlDbType.DateTime, 8, "OtherMeterDate"))
            .Add(New SqlClient.SqlParameter("@LastOtherMeter", SqlDbType.Decimal, 9, "LastOtherMeter"))
            .Add(New SqlClient.SqlParameter("@TitleState", SqlDbType.VarChar, 10, "TitleState"))
            .Add(New SqlClient.SqlParameter("@TitleNumber", SqlDbType.VarChar, 30, "TitleNumber"))
            ' Integer.MaxValue as the size lets Notes carry long values for the Text column.
            .Add(New SqlClient.SqlParameter("@Notes", SqlDbType.VarChar, Integer.MaxValue, "Notes"))
        End With
    End Sub
    ''' <summary>
    ''' No views are created for this table.
    ''' </summary>
    Protected Overrides Sub CreateViews()
    End Sub
    ''' <summary>
    ''' Inserts one placeholder unit coded UNKNOWN with every related ID set to 1, which passes the
    ''' foreign keys only if each referenced table has a row with ID 1. A source unit with the same
    ''' code and SystemID would then be rejected by the unique index.
    ''' </summary>
    Protected Overrides Sub InitializeTable()
        With cmdSQL.Parameters
            .Item("@SystemID").Value = SystemID
            .Item("@UnitCode").Value = "UNKNOWN"
            .Item("@Active").Value = 1
            .Item("@CompanyOwned").Value = 1
            .Item("@VINNumber").Value = Space(0)
            .Item("@UnitStatusID").Value = 1
            .Item("@ModelID").Value = 1
            .Item("@ModelYear").Value = Space(0)
            .Item("@ManufacturerID").Value = 1
            .Item("@DepartmentID").Value = 1
            .Item("@LocationID").Value = 1
            .Item("@EmployeeID").Value = 1
            .Item("@TaxID").Value = 1
            ' These values repeat the column defaults in MakeTables, because the INSERT names
            ' every column and so the defaults never apply to them.
            .Item("@OnOffRoadUse").Value = "ROAD"
            .Item("@FuelCard").Value = Space(0)
            .Item("@FuelTankSize").Value = 0
            .Item("@TypeFluidID").Value = 1
            .Item("@FuelTaxReport").Value = 1
            .Item("@PrimaryMeter").Value = "ODOMETER"
            .Item("@OdometerID").Value = 1
            .Item("@OdometerDate").Value = Today.ToShortDateString
            .Item("@LastOdometer").Value = 0
            .Item("@HourMeterID").Value = 1
            .Item("@HourMeterDate").Value = Today.ToShortDateString
            .Item("@LastHourMeter").Value = 0
            .Item("@FuelMeterID").Value = 1
            .Item("@FuelMeterDate").Value = Today.ToShortDateString
            .Item("@LastFuelMeter").Value = 0
            .Item("@OtherMeterID").Value = 1
            .Item("@OtherMeterDate").Value = Today.ToShortDateString
            .Item("@LastOtherMeter").Value = 0
            .Item("@TitleState").Value = Space(0)
            .Item("@TitleNumber").Value = Space(0)
            .Item("@Notes").Value = Space(0)
        End With
        ExecuteInsert()
    End Sub
    ''' <summary>
    ''' Creates the table with an identity UnitID starting at 1, then a unique clustered index on
    ''' SystemID plus UnitCode. The same code may exist under different SystemIDs, but only once
    ''' within each.
    ''' </summary>
    Protected Overrides Sub MakeTables()
        cmdSQL.CommandText = "CREATE TABLE [UnitMasterTable] " & _
            "([UnitID]  [int] IDENTITY (1, 1) NOT NULL , " & _
            "[SystemID]  [int] NOT NULL DEFAULT 1 , " & _
            "[UnitCode] [varchar] (12) NOT NULL , " & _
            "[Active] [bit]  NOT NULL DEFAULT 1 , " & _
            "[CompanyOwned] [bit]  NOT NULL DEFAULT 1 , " & _
            "[VINNumber] [varchar] (45) NOT NULL DEFAULT SPACE(0) , " & _
            "[TagNumber] [varchar] (15) NOT NULL DEFAULT SPACE(0) , " & _
            "[UnitStatusID] [int] NOT NULL DEFAULT 1 , " & _
            "[ModelID] [int] NOT NULL DEFAULT 1 , " & _
            "[ModelYear] [varchar] (4) NOT NULL DEFAULT SPACE(0) , " & _
            "[ManufacturerID] [int] NOT NULL DEFAULT 1 , " & _
            "[DepartmentID] [int] NOT NULL DEFAULT 1 , " & _
            "[LocationID] [int] NOT NULL DEFAULT 1 , " & _
            "[EmployeeID] [int] NOT NULL DEFAULT 1 , " & _
            "[TaxID] [int] NOT NULL DEFAULT 1 , " & _
            "[OnOffRoadUse] [varchar] (8) NOT NULL DEFAULT 'ROAD'  , " & _
            "[FuelCard] [varchar] (15) NOT NULL DEFAULT SPACE(0), " & _
            "[FuelTankSize] [int] NOT NULL DEFAULT 0, " & _
            "[TypeFluidID] [int] NOT NULL DEFAULT 1  , " & _
            "[FuelTaxReport] [bit]  NOT NULL DEFAULT 1 , " & _
            "[PrimaryMeter] [varchar] (11) NOT NULL DEFAULT SPACE(0)  , " & _
            "[OdometerID] [int] NOT NULL DEFAULT 1  , " & _
            "[OdometerDate] [DateTime] NULL DEFAULT Getdate(), " & _
            "[OdometerUpdate] [DateTime] NOT NULL DEFAULT Getdate(), " & _
            "[LastOdometer] [decimal](18, 1) NOT NULL DEFAULT 0,  " & _
            "[HourMeterID] [int] NOT NULL DEFAULT 1  , " & _
            "[HourMeterDate] [DateTime] NULL DEFAULT Getdate() , " & _
            "[HourMeterUpdate] [DateTime] NOT NULL DEFAULT Getdate() , " & _
            "[LastHourMeter] [decimal](18, 1) NOT NULL DEFAULT 0,  " & _
            "[FuelMeterID] [int] NOT NULL DEFAULT 1  , " & _
            "[FuelMeterDate] [DateTime] NULL DEFAULT Getdate(), " & _
            "[FuelMeterUpdate] [DateTime] NOT NULL DEFAULT Getdate(), " & _
            "[LastFuelMeter] [decimal](18, 1) NOT NULL DEFAULT 0,  " & _
            "[OtherMeterID] [int] NOT NULL DEFAULT 1  , " & _
            "[OtherMeterDate] [DateTime] NULL DEFAULT Getdate(), " & _
            "[OtherMeterUpdate] [DateTime] NOT NULL DEFAULT Getdate(), " & _
            "[LastOtherMeter] [decimal](18, 1) NOT NULL DEFAULT 0,  " & _
            "[TitleState] [varchar] (10)  NOT NULL DEFAULT SPACE(0) , " & _
            "[TitleNumber] [varchar] (30) NOT NULL DEFAULT SPACE(0)  , " & _
            "[Notes]  [Text] NOT NULL DEFAULT SPACE(0) )"
        cmdSQL.ExecuteNonQuery()
        ' This index must exist before MakeTableConstraints runs. Because a clustered index is
        ' already present, SQL Server makes the later primary key on UnitID nonclustered.
        cmdSQL.CommandText = "CREATE UNIQUE CLUSTERED INDEX [IX_UnitMasterTable_1] ON [UnitMasterTable] ([SystemID], [UnitCode]) ON [PRIMARY]; "
        cmdSQL.ExecuteNonQuery()
        ' Progress is reported after both the table and its index exist.
        UpdateIndividualProgress()
    End Sub
    Protected Overrides Sub MakeTableConstraints()
        ' WITH NOCHECK leaves rows already in the table unchecked against the CHECK and FOREIGN
        ' KEY rules, which bind only later writes. Each referenced code table must already exist
        ' for this statement to succeed.
        cmdSQL.CommandText = "ALTER TABLE [UnitMasterTable] WITH NOCHECK ADD CONSTRAINT [PK_UnitMasterID] PRIMARY KEY ([UnitID]) ON [PRIMARY], " & _
            "CONSTRAINT [CK_UnitCode] CHECK ([UnitCode] <> space(0)), " & _
            "CONSTRAINT [FK_UnitMasterTable_SystemControlTable] FOREIGN KEY ([SystemID]) REFERENCES [SystemControlTable] ([SystemID]), " & _
            "CONSTRAINT [FK_UnitMasterTable_UnitStatusCodeTable] FOREIGN KEY ([UnitStatusID]) REFERENCES [UnitStatusCodeTable] ([UnitStatusID]), " & _
            "CONSTRAINT [FK_UnitMasterTable_ManufacturerCodeTable] FOREIGN KEY ([ManufacturerID]) REFERENCES [ManufacturerCodeTable] ([ManufacturerID]), " & _
            "CONSTRAINT [FK_UnitMasterTable_ModelCodeTable] FOREIGN KEY ([ModelID]) REFERENCES [ModelCodeTable] ([ModelID]), " & _
            "CONSTRAINT [FK_UnitMasterTable_LocationCodeTable] FOREIGN KEY ([LocationID]) REFERENCES [LocationCodeTable] ([LocationID]), " & _
            "CONSTRAINT [FK_UnitMasterTable_DepartmentCodeTable] FOREIGN KEY ([DepartmentID]) REFERENCES [DepartmentCodeTable] ([DepartmentID]), " & _
            "CONSTRAINT [FK_UnitMasterTable_EmployeeMasterTable] FOREIGN KEY ([EmployeeID]) REFERENCES [EmployeeMasterTable] ([EmployeeID]), " & _
            "CONSTRAINT [FK_UnitMasterTable_TaxCodeTable] FOREIGN KEY ([TaxID]) REFERENCES [TaxCodeTable] ([TaxID]), " & _
            "CONSTRAINT [FK_UnitMasterTable_TypeFluidCodeTable] FOREIGN KEY ([TypeFluidID]) REFERENCES [TypeFluidCodeTable] ([TypeFluidID])"
        cmdSQL.ExecuteNonQuery()
        UpdateIndividualProgress()
    End Sub
#End Region
End Class
