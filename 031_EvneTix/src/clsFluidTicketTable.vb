' Creates two SQL Server tables for fluid tickets, an entry table and a posted table, then fills
' them from same-named tables read through an OLE DB command. MakeTables builds both tables and
' their clustered indexes, and MakeTableConstraints then adds primary and foreign keys, so it must
' run after MakeTables and after every referenced table exists. ConvertTable reads each source
' table into one reused DataTable, turns source codes into IDs, and writes each row through the
' shared cmdSQL, whose text and parameters CreateInsertCommand sets for the target table. After
' each table is loaded, two set-based updates fill its MPG column.
Imports System.Data.SqlClient
Imports System.Data.OleDb
''' <summary>
''' cmdSQL, cmdOLE, cnSQL, SystemID, RecordCount, ExecuteInsert, RelatedRecordID and the Format
''' helpers are not declared in this class; they are inherited or otherwise in scope. cmdSQL is
''' shared, so its CommandText and parameters change between the DDL steps and the inserts.
''' </summary>
Public Class clsFluidTicketTable
    Inherits clsTableStandard

    ''' <summary>
    ''' Builds the entry and posted tables on the SQL Server connection. In both tables TicketID is
    ''' an identity starting at 1. Every ID column defaults to 1, text columns default to an empty
    ''' string through Space(0), and bit and numeric columns also have defaults. ReadingDate and
    ''' TicketDate are the only nullable columns.
    ''' </summary>
    Protected Overrides Sub MakeTables()
        ' Flagged and Tagged exist only in the entry table. MPG is not in the insert list, so it
        ' stays at its default of 0 until ConvertTable's updates set it.
        cmdSQL.CommandText = "CREATE TABLE [FluidTicketEntryTable] ([TicketID] " _
        & " [int] IDENTITY (1, 1) NOT NULL , [SystemID] " _
        & " [int] NOT NULL DEFAULT 1 , [Flagged] [bit] " _
        & " NOT NULL DEFAULT 0, [Tagged] [bit] " _
        & " NOT NULL DEFAULT 1 , [PumpTransactionNo] " _
        & " [NVarChar] (15) NOT NULL DEFAULT Space(0), " _
        & "[UnitID] " _
        & " [int] NOT NULL DEFAULT 1, [ReadingDate] " _
        & " [DateTime] NULL, [TicketDate] " _
        & " [DateTime] NULL, [VendorID] [int] NOT NULL DEFAULT 1, " _
        & "[TankID] [int] NOT NULL DEFAULT 1, [TypeFluidID] [int] NOT NULL DEFAULT 1, [TaxID] [int] NOT NULL DEFAULT 1, " _
        & "[DepartmentID] [int] NOT NULL DEFAULT 1, [LocationID] [int] NOT NULL DEFAULT 1, [EmployeeID] [int] NOT NULL DEFAULT 1, [OnOffRoadUse] " _
        & " [NVarChar] (8) NOT NULL DEFAULT Space(0), [FuelTaxReport] [bit] " _
        & " NOT NULL DEFAULT 1 , [OutSidePurchase] [bit] " _
        & " NOT NULL DEFAULT 1 , [CostPerUnit] " _
        & " [decimal](18, 5) NOT NULL DEFAULT 0, [TotalCost] " _
        & " [decimal](18, 5) NOT NULL DEFAULT 0, [Quantity] " _
        & " [decimal](18, 3) NOT NULL DEFAULT 0, [FluidUnitOfMeasure] " _
        & " [NVarChar] (10) NOT NULL DEFAULT Space(0), [CostPerUnitEntered] [bit] " _
        & " NOT NULL DEFAULT 1 , [MeterReading] [bit] " _
        & " NOT NULL DEFAULT 1 , [MeterType] " _
        & " [NVarChar] (12) NOT NULL DEFAULT Space(0), [MeterNumber] [Int] NOT NULL DEFAULT 1, [NewReading] " _
        & " [decimal](18, 1) NOT NULL DEFAULT 0, [LastReading] " _
        & " [decimal](18, 1) NOT NULL DEFAULT 0, [ReadingChange]  " _
        & " [decimal](18, 1) NOT NULL DEFAULT 0, [MPG]  " _
        & " [decimal](18, 4) NOT NULL DEFAULT 0 )"
        cmdSQL.ExecuteNonQuery()

        ' The clustered index is created here, before the primary key is added in
        ' MakeTableConstraints. Because SQL Server allows one clustered index per table,
        ' PK_TicketID is then built as a nonclustered key. Rows are stored ordered by system,
        ' unit, reading date, meter, reading and quantity.
        cmdSQL.CommandText = "CREATE CLUSTERED INDEX [IX_FluidTicketEntryTable_1] ON [FluidTicketEntryTable] ([SystemID], [UnitID], " _
        & "[ReadingDate], [MeterNumber], [NewReading], [Quantity]) ON [PRIMARY]; "
        cmdSQL.ExecuteNonQuery()

        ' Has the same columns as the entry table except that it drops Flagged and Tagged and adds
        ' TransactionNO. TransactionNO holds the source ticket's ID, while TicketID is a new
        ' identity.
        cmdSQL.CommandText = "CREATE TABLE [PostedFluidTicketTable] ([TicketID] " _
        & " [int] IDENTITY (1, 1) NOT NULL , [SystemID] " _
        & " [int] NOT NULL DEFAULT 1 , " _
        & "[TransactionNO] " _
        & " [int] NOT NULL DEFAULT 1, [PumpTransactionNo] " _
        & " [NVarChar] (15) NOT NULL DEFAULT Space(0), " _
        & "[UnitID] " _
        & " [int] NOT NULL DEFAULT 1, [ReadingDate] " _
        & " [DateTime] NULL, [TicketDate] " _
        & " [DateTime] NULL, [VendorID] [int] NOT NULL DEFAULT 1, " _
        & "[TankID] [int] NOT NULL DEFAULT 1, [TypeFluidID] [int] NOT NULL DEFAULT 1, [TaxID] [int] NOT NULL DEFAULT 1, " _
        & "[DepartmentID] [int] NOT NULL DEFAULT 1, [LocationID] [int] NOT NULL DEFAULT 1, [EmployeeID] [int] NOT NULL DEFAULT 1, [OnOffRoadUse] " _
        & " [NVarChar] (8) NOT NULL DEFAULT Space(0), [FuelTaxReport] [bit] " _
        & " NOT NULL DEFAULT 1 , [OutSidePurchase] [bit] " _
        & " NOT NULL DEFAULT 1 , [CostPerUnit] " _
        & " [decimal](18, 5) NOT NULL DEFAULT 0, [TotalCost] " _
        & " [decimal](18, 5) NOT NULL DEFAULT 0, [Quantity] " _
        & " [decimal](18, 3) NOT NULL DEFAULT 0, [FluidUnitOfMeasure] " _
        & " [NVarChar] (10) NOT NULL DEFAULT Space(0), [CostPerUnitEntered] [bit] " _
        & " NOT NULL DEFAULT 1 , [MeterReading] [bit] " _
        & " NOT NULL DEFAULT 1 , [MeterType] " _
        & " [NVarChar] (12) NOT NULL DEFAULT Space(0), [MeterNumber] [Int] NOT NULL DEFAULT 1, [NewReading] " _
        & " [decimal](18, 1) NOT NULL DEFAULT 0, [LastReading] " _
        & " [decimal](18, 1) NOT NULL DEFAULT 0, [ReadingChange]  " _
        & " [decimal](18, 1) NOT NULL DEFAULT 0, [MPG]  " _
        & " [decimal](18, 4) NOT NULL DEFAULT 0)"

        cmdSQL.ExecuteNonQuery()

        ' Gives the posted table the same clustered key order as the entry table, so its primary
        ' key is also nonclustered.
        cmdSQL.CommandText = "CREATE CLUSTERED INDEX [IX_PostedFluidTicketTable_1] ON [PostedFluidTicketTable] ([SystemID], [UnitID], " _
        & "[ReadingDate], [MeterNumber], [NewReading], [Quantity]) ON [PRIMARY]; "
        cmdSQL.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Adds a primary key and foreign keys to both tables. WITH NOCHECK means rows already in the
    ''' tables are not validated against the new foreign keys. Each referenced table must already
    ''' exist when this runs.
    ''' </summary>
    Protected Overrides Sub MakeTableConstraints()
        ' Every ID column, from SystemID to EmployeeID, references its code or master table. A row
        ' that keeps a default ID of 1 therefore needs a row with ID 1 in the referenced table for
        ' new inserts to pass. MeterNumber has no foreign key.
        cmdSQL.CommandText = "ALTER TABLE [FluidTicketEntryTable] WITH NOCHECK ADD CONSTRAINT [PK_TicketID] PRIMARY KEY " _
        & "([TicketID]) ON [PRIMARY], CONSTRAINT [FK_FluidTicketEntryTable_SystemControlTable] FOREIGN KEY " _
        & "([SystemID]) REFERENCES [SystemControlTable] ([SystemID]), CONSTRAINT [FK_FluidTicketEntryTable_UnitMasterTable] FOREIGN KEY " _
        & "([UnitID]) REFERENCES [UnitMasterTable] ([UnitID]), " _
        & "CONSTRAINT [FK_FluidTicketEntryTable_VendorCodeTable] FOREIGN KEY " _
        & "([VendorID]) REFERENCES [VendorCodeTable] ([VendorID]), CONSTRAINT [FK_FluidTicketEntryTable_TankCodeTable] FOREIGN KEY " _
        & "([TankID]) REFERENCES [TankCodeTable] ([TankID]), " _
        & "CONSTRAINT [FK_FluidTicketEntryTable_TypeFluidCodeTable] FOREIGN KEY " _
        & "([TypeFluidID]) REFERENCES [TypeFluidCodeTable] ([TypeFluidID]), " _
        & "CONSTRAINT [FK_FluidTicketEntryTable_TaxCodeTable] FOREIGN KEY " _
        & "([TaxID]) REFERENCES [TaxCodeTable] ([TaxID]), " _
        & "CONSTRAINT [FK_FluidTicketEntryTable_DepartmentCodeTable] FOREIGN KEY " _
        & "([DepartmentID]) REFERENCES [DepartmentCodeTable] ([DepartmentID]), " _
        & "CONSTRAINT [FK_FluidTicketEntryTable_LocationCodeTable] FOREIGN KEY " _
        & "([LocationID]) REFERENCES [LocationCodeTable] ([LocationID]), " _
        & "CONSTRAINT [FK_FluidTicketEntryTable_EmployeeMasterTable] FOREIGN KEY " _
        & "([EmployeeID]) REFERENCES [EmployeeMasterTable] ([EmployeeID]) "
        cmdSQL.ExecuteNonQuery()

        ' The key names differ from the entry table's names, such as PK_PostedTicketID, because
        ' constraint names must be unique across the database schema.
        cmdSQL.CommandText = "ALTER TABLE [PostedFluidTicketTable] WITH NOCHECK ADD CONSTRAINT [PK_PostedTicketID] PRIMARY KEY " _
        & "([TicketID]) ON [PRIMARY], CONSTRAINT [FK_PostedFluidTicketTable_SystemControlTable] FOREIGN KEY " _
        & "([SystemID]) REFERENCES [SystemControlTable] ([SystemID]), CONSTRAINT [FK_PostedFluidTicketTable_UnitMasterTable] FOREIGN KEY " _
        & "([UnitID]) REFERENCES [UnitMasterTable] ([UnitID]), " _
        & "CONSTRAINT [FK_PostedFluidTicketTable_VendorCodeTable] FOREIGN KEY " _
        & "([VendorID]) REFERENCES [VendorCodeTable] ([VendorID]), CONSTRAINT [FK_PostedFluidTicketTable_TankCodeTable] FOREIGN KEY " _
        & "([TankID]) REFERENCES [TankCodeTable] ([TankID]), " _
        & "CONSTRAINT [FK_PostedFluidTicketTable_TypeFluidCodeTable] FOREIGN KEY " _
        & "([TypeFluidID]) REFERENCES [TypeFluidCodeTable] ([TypeFluidID]), " _
        & "CONSTRAINT [FK_PostedFluidTicketTable_TaxCodeTable] FOREIGN KEY " _
        & "([TaxID]) REFERENCES [TaxCodeTable] ([TaxID]), " _
        & "CONSTRAINT [FK_PostedFluidTicketTable_DepartmentCodeTable] FOREIGN KEY " _
        & "([DepartmentID]) REFERENCES [DepartmentCodeTable] ([DepartmentID]), " _
        & "CONSTRAINT [FK_PostedFluidTicketTable_LocationCodeTable] FOREIGN KEY " _
        & "([LocationID]) REFERENCES [LocationCodeTable] ([LocationID]), " _
        & "CONSTRAINT [FK_PostedFluidTicketTable_EmployeeMasterTable] FOREIGN KEY " _
        & "([EmployeeID]) REFERENCES [EmployeeMasterTable] ([EmployeeID]) "
        cmdSQL.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Copies the entry table and then the posted table. For each table it fills a DataTable from
    ''' cmdOLE, sets one parameter per column on cmdSQL and calls ExecuteInsert once per row. It
    ''' then runs the MPG updates for that table through a separate command, cmdUpdate, so the
    ''' insert command's parameters are left as they are.
    ''' </summary>
    Protected Overrides Sub ConvertTable()
        Dim cmdUpdate As SqlCommand
        Dim adpOLE As New OleDbDataAdapter
        Dim dtrData As DataRow
        Dim dtbData As New DataTable
        Dim intUnitID As Integer = 0
        'FluidTicketEntryTable
        cmdUpdate = New SqlCommand
        ' Each MPG update touches the whole table in one statement, so this timeout raises the
        ' SqlCommand default of 30 seconds to 180.
        cmdUpdate.CommandTimeout = 180
        cmdUpdate.Connection = cnSQL
        ' Ordering by the source TicketID inserts rows in ticket order, so the new identity
        ' TicketIDs rise in the same order even if their values differ from the source.
        cmdOLE.CommandText = "Select * From FluidTicketEntryTable Order By TicketID"
        adpOLE.SelectCommand = cmdOLE
        adpOLE.Fill(dtbData)
        ' RecordCount is set from the number of rows just read, before the loop starts.
        RecordCount = dtbData.Rows.Count + 2
        For Each dtrData In dtbData.Rows
            ' No CreateInsertCommand call comes before this first loop, so the entry-table
            ' parameters must already be on cmdSQL. Looking up a parameter name that is not
            ' present would fail.
            With cmdSQL.Parameters
                .Item("@SystemID").Value = SystemID
                .Item("@PumpTransactionNo").Value = FormatText(dtrData.Item("TransactionNumber"))
                ' The unit ID is kept in a variable because GetMeterID needs it below to choose
                ' this unit's meter.
                intUnitID = RelatedRecordID("Unit", dtrData.Item("UnitCode"))
                .Item("@UnitID").Value = intUnitID
                .Item("@ReadingDate").Value = FormatDate(dtrData.Item("ReadingDate"))
                .Item("@TicketDate").Value = FormatDate(dtrData.Item("TicketDate"))
                .Item("@VendorID").Value = RelatedRecordID("Vendor", dtrData.Item("VendorCode"))
                .Item("@TankID").Value = RelatedRecordID("Tank", dtrData.Item("TankCode"))
                .Item("@TypeFluidID").Value = RelatedRecordID("TypeFluid", dtrData.Item("TypeFluid"))
                .Item("@TaxID").Value = RelatedRecordID("Tax", dtrData.Item("TaxCode"))
                .Item("@DepartmentID").Value = RelatedRecordID("Department", dtrData.Item("DepartmentCode"))
                ' Every converted row gets LocationID 1, matching the column default; no value is
                ' taken from the source row.
                .Item("@LocationID").Value = 1
                .Item("@EmployeeID").Value = RelatedRecordID("Employee", dtrData.Item("EmployeeCode"))
                .Item("@OnOffRoadUse").Value = FormatText(dtrData.Item("OnOffRoadUse"))
                .Item("@FuelTaxReport").Value = FormatBoolean(dtrData.Item("FuelTaxReport"))
                .Item("@OutSidePurchase").Value = FormatBoolean(dtrData.Item("OutSidePurchase"))

                .Item("@CostPerUnit").Value = FormatNumber(dtrData.Item("CostPerUnit"))
                .Item("@TotalCost").Value = FormatNumber(dtrData.Item("TotalCost"))
                .Item("@Quantity").Value = FormatNumber(dtrData.Item("Quantity"))
                .Item("@FluidUnitOfMeasure").Value = FormatText(dtrData.Item("FluidUnitOfMeasure"))
                .Item("@CostPerUnitEntered").Value = FormatBoolean(dtrData.Item("CostPerUnitEntered"))
                .Item("@MeterReading").Value = FormatBoolean(dtrData.Item("MeterReading"))
                .Item("@MeterType").Value = FormatText(dtrData.Item("MeterType"))
                ' MeterNumber is not copied from the source row. It is looked up from
                ' UnitMasterTable using the unit and the source meter type.
                .Item("@MeterNumber").Value = GetMeterID(intUnitID, dtrData.Item("MeterType"))
                .Item("@NewReading").Value = FormatNumber(dtrData.Item("NewReading"))
                .Item("@LastReading").Value = FormatNumber(dtrData.Item("LastReading"))
                .Item("@ReadingChange").Value = FormatNumber(dtrData.Item("ReadingChange"))
            End With
            ' ExecuteInsert is called only after all parameters hold this row's values, so each
            ' source row produces one insert.
            ExecuteInsert()
        Next
        'Now Calc MPG
        cmdUpdate.CommandText = "Update FluidTicketEntryTable Set MPG = " _
        & "(FluidTicketEntryTable.NewReading - FluidTicketEntryTable.LastReading)/FluidTicketEntryTable.Quantity " _
        & "Where (FluidTicketEntryTable.Quantity <> 0)  " _
        & "AND (FluidTicketEntryTable.MeterType = 'ODOMETER' OR FluidTicketEntryTable.MeterType = 'OTHER METER');"
        cmdUpdate.ExecuteNonQuery()
        ' For hour-meter rows the ratio is inverted to fluid per hour. For example, a quantity of
        ' 30 over readings of 1206.0 and 1200.0 gives 30 / 6 = 5. A zero reading change is
        ' excluded, and rows with any other meter type keep MPG at 0. Results are stored in the
        ' decimal(18, 4) column.
        cmdUpdate.CommandText = "Update FluidTicketEntryTable Set MPG = " _
        & "FluidTicketEntryTable.Quantity/" _
        & "(FluidTicketEntryTable.NewReading - FluidTicketEntryTable.LastReading) " _
        & "Where ((FluidTicketEntryTable.NewReading - FluidTicketEntryTable.LastReading) <> 0)  " _
        & "AND (FluidTicketEntryTable.MeterType = 'HOUR METER');"
        cmdUpdate.ExecuteNonQuery()


        'PostedFluidTicketTable
        With dtbData
            ' Reset clears both the rows and the columns, so the next Fill rebuilds the schema
            ' from the posted source table. Otherwise the posted rows would be merged into the
            ' entry table's column set.
            .Reset()
            cmdOLE.CommandText = "Select * From PostedFluidTicketTable Order By TicketID"
            adpOLE.SelectCommand = cmdOLE
            adpOLE.Fill(dtbData)

            ' Must run before the loop, because the posted insert adds @TransactionNO and points
            ' cmdSQL at PostedFluidTicketTable.
            CreateInsertCommand("POSTED")
            RecordCount = dtbData.Rows.Count + 2
            For Each dtrData In dtbData.Rows
                With cmdSQL.Parameters
                    .Item("@SystemID").Value = SystemID
                    ' The source ticket's own ID is kept in TransactionNO, because the new table
                    ' assigns its own identity TicketID.
                    .Item("@TransactionNO").Value = FormatText(dtrData.Item("TicketID"))
                    .Item("@PumpTransactionNo").Value = FormatText(dtrData.Item("TransactionNumber"))
                    intUnitID = RelatedRecordID("Unit", dtrData.Item("UnitCode"))
                    .Item("@UnitID").Value = intUnitID
                    .Item("@ReadingDate").Value = FormatDate(dtrData.Item("ReadingDate"))
                    .Item("@TicketDate").Value = FormatDate(dtrData.Item("TicketDate"))
                    .Item("@VendorID").Value = RelatedRecordID("Vendor", dtrData.Item("VendorCode"))
                    .Item("@TankID").Value = RelatedRecordID("Tank", dtrData.Item("TankCode"))
                    .Item("@TypeFluidID").Value = RelatedRecordID("TypeFluid", dtrData.Item("TypeFluid"))
                    .Item("@TaxID").Value = RelatedRecordID("Tax", dtrData.Item("TaxCode"))
                    .Item("@DepartmentID").Value = RelatedRecordID("Department", dtrData.Item("DepartmentCode"))
                    .Item("@LocationID").Value = 1
                    .Item("@EmployeeID").Value = RelatedRecordID("Employee", dtrData.Item("EmployeeCode"))
                    .Item("@OnOffRoadUse").Value = FormatText(dtrData.Item("OnOffRoadUse"))
                    .Item("@FuelTaxReport").Value = FormatBoolean(dtrData.Item("FuelTaxReport"))
                    .Item("@OutSidePurchase").Value = FormatBoolean(dtrData.Item("OutSidePurchase"))

                    .Item("@CostPerUnit").Value = FormatNumber(dtrData.Item("CostPerUnit"))
                    .Item("@TotalCost").Value = FormatNumber(dtrData.Item("TotalCost"))
                    .Item("@Quantity").Value = FormatNumber(dtrData.Item("Quantity"))
                    .Item("@FluidUnitOfMeasure").Value = FormatText(dtrData.Item("FluidUnitOfMeasure"))
                    .Item("@CostPerUnitEntered").Value = FormatBoolean(dtrData.Item("CostPerUnitEntered"))
                    .Item("@MeterReading").Value = FormatBoolean(dtrData.Item("MeterReading"))
                    .Item("@MeterType").Value = FormatText(dtrData.Item("MeterType"))
                    .Item("@MeterNumber").Value = GetMeterID(intUnitID, dtrData.Item("MeterType"))
                    .Item("@NewReading").Value = FormatNumber(dtrData.Item("NewReading"))
                    .Item("@LastReading").Value = FormatNumber(dtrData.Item("LastReading"))
                    .Item("@ReadingChange").Value = FormatNumber(dtrData.Item("ReadingChange"))
                End With
                ExecuteInsert()
            Next
        End With
        'Now Calc MPG

        cmdUpdate.CommandText = "Update PostedFluidTicketTable Set MPG = " _
        & "(PostedFluidTicketTable.NewReading - PostedFluidTicketTable.LastReading)/PostedFluidTicketTable.Quantity " _
        & "Where (PostedFluidTicketTable.Quantity <> 0)  " _
        & "AND (PostedFluidTicketTable.MeterType = 'ODOMETER' OR PostedFluidTicketTable.MeterType = 'OTHER METER');"
        ' These are the same two MPG formulas as for the entry table, this time applied to the
        ' whole posted table after all of its rows are inserted.
        cmdUpdate.ExecuteNonQuery()
        cmdUpdate.CommandText = "Update PostedFluidTicketTable Set MPG = " _
        & "PostedFluidTicketTable.Quantity/" _
        & "(PostedFluidTicketTable.NewReading - PostedFluidTicketTable.LastReading) " _
        & "Where ((PostedFluidTicketTable.NewReading - PostedFluidTicketTable.LastReading) <> 0)  " _
        & "AND (PostedFluidTicketTable.MeterType = 'HOUR METER');"

        cmdUpdate.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Returns the meter ID that UnitMasterTable stores for the given unit and meter type. It falls
    ''' back to 1 when no numeric value comes back.
    ''' </summary>
    Private Function GetMeterID(ByVal intUnitID As Integer, ByVal strMeterType As String) As Integer
        ' This local cmdSQL hides the class field of the same name, so the lookup does not
        ' overwrite the shared insert command's text while its parameters are being filled.
        Dim cmdSQL As New SqlCommand
        Dim intMeterID As Integer = 0
        cmdSQL.Connection = cnSQL
        Dim varTest As Object
        ' Only the exact texts "HOUR METER" and "OTHER METER" pick those meters. "ODOMETER", an
        ' empty string or any other text reads OdometerID.
        Select Case strMeterType
            Case "HOUR METER"
                cmdSQL.CommandText = "Select HourMeterID From UnitMasterTable Where UnitID = " & intUnitID.ToString
            Case "OTHER METER"
                cmdSQL.CommandText = "Select OtherMeterID From UnitMasterTable Where UnitID = " & intUnitID.ToString
            Case Else
                cmdSQL.CommandText = "Select OdometerID From UnitMasterTable Where UnitID = " & intUnitID.ToString
        End Select
        varTest = cmdSQL.ExecuteScalar
        ' ExecuteScalar returns Nothing when no unit row matches and DBNull when the column is
        ' null. IsNumeric is False for both, so the result becomes 1, the same value as the
        ' MeterNumber column default.
        If IsNumeric(varTest) Then
            intMeterID = varTest
        Else
            intMeterID = 1
        End If
        Return intMeterID
    End Function
    ''' <summary>
    ''' No views are created for either fluid ticket table.
    ''' </summary>
    Protected Overrides Sub CreateViews()
        'Do Nothing
    End Sub
    ''' <summary>
    ''' No starting rows are written to these tables before conversion.
    ''' </summary>
    Protected Overrides Sub InitializeTable()
        'Do nothing
    End Sub
    ''' <summary>
    ''' Points cmdSQL at one of the two tables and rebuilds its parameter list. The parameter names
    ''' must match the ones ConvertTable sets for that table. The default "NONE" selects the entry
    ''' table, and any other string, such as "POSTED", selects the posted table.
    ''' </summary>
    Protected Overrides Sub CreateInsertCommand(Optional ByVal strTableName As String = "NONE")
        Dim tblParms As SqlParameterCollection
        If strTableName = "NONE" Then
            ' TicketID, Flagged, Tagged and MPG are left out of the insert. TicketID comes from
            ' the identity, Flagged and Tagged take their defaults, and MPG is filled later by
            ' ConvertTable's updates.
            cmdSQL.CommandText = "INSERT INTO FluidTicketEntryTable" _
& "(SystemID, PumpTransactionNo, UnitID, ReadingDate, " _
& "TicketDate, VendorID, TankID, TypeFluidID, TaxID, DepartmentID, LocationID, EmployeeID, " _
& "OnOffRoadUse, FuelTaxReport, OutSidePurchase, CostPerUnit, TotalCost, Quantity, " _
& "FluidUnitOfMeasure, CostPerUnitEntered, MeterReading, MeterType, MeterNumber, NewReading, " _
& "LastReading, ReadingChange ) " _
& "VALUES (@SystemID, @PumpTransactionNo, " _
& "@UnitID, @ReadingDate, @TicketDate, @VendorID, " _
& "@TankID, @TypeFluidID, @TaxID, @DepartmentID, @LocationID, @EmployeeID, @OnOffRoadUse, @FuelTaxReport, @OutSidePurchase, " _
& "@CostPerUnit, @TotalCost, @Quantity, @FluidUnitOfMeasure, @CostPerUnitEntered, @MeterReading, @MeterType, " _
& "@MeterNumber, @NewReading, @LastReading, @ReadingChange);"

            tblParms = cmdSQL.Parameters
            ' The parameters are cleared first so that switching tables does not leave the earlier
            ' set behind, which would otherwise cause duplicate names.
            tblParms.Clear()
            tblParms.Add(New SqlParameter("@SystemID", SqlDbType.Int, 4, "SystemID"))
            tblParms.Add(New SqlParameter("@PumpTransactionNo", SqlDbType.NVarChar, 15, "PumpTransactionNo"))
            tblParms.Add(New SqlParameter("@UnitID", SqlDbType.Int, 4, "UnitID"))
            tblParms.Add(New SqlParameter("@ReadingDate", SqlDbType.DateTime, 8, "ReadingDate"))
            tblParms.Add(New SqlParameter("@TicketDate", SqlDbType.DateTime, 8, "TicketDate"))
            tblParms.Add(New SqlParameter("@VendorID", SqlDbType.Int, 4, "VendorID"))
            tblParms.Add(New SqlParameter("@TankID", SqlDbType.Int, 4, "TankID"))
            tblParms.Add(New SqlParameter("@TypeFluidID", SqlDbType.Int, 4, "TypeFluidID"))
            tblParms.Add(New SqlParameter("@TaxID", SqlDbType.Int, 4, "TaxID"))
            tblParms.Add(New SqlParameter("@DepartmentID", SqlDbType.Int, 4, "DepartmentID"))
            tblParms.Add(New SqlParameter("@LocationID", SqlDbType.Int, 4, "LocationID"))
            tblParms.Add(New SqlParameter("@EmployeeID", SqlDbType.Int, 4, "EmployeeID"))
            tblParms.Add(New SqlParameter("@OnOffRoadUse", SqlDbType.NVarChar, 8, "OnOffRoadUse"))
            tblParms.Add(New SqlParameter("@FuelTaxReport", SqlDbType.Bit, 1, "FuelTaxReport"))
            tblParms.Add(New SqlParameter("@OutSidePurchase", SqlDbType.Bit, 1, "OutSidePurchase"))
            tblParms.Add(New SqlParameter("@CostPerUnit", SqlDbType.Decimal, 9, "CostPerUnit"))
            tblParms.Add(New SqlParameter("@TotalCost", SqlDbType.Decimal, 9, "TotalCost"))
            tblParms.Add(New SqlParameter("@Quantity", SqlDbType.Decimal, 9, "Quantity"))
            tblParms.Add(New SqlParameter("@FluidUnitOfMeasure", SqlDbType.NVarChar, 10, "FluidUnitOfMeasure"))
            tblParms.Add(New SqlParameter("@CostPerUnitEntered", SqlDbType.Bit, 1, "CostPerUnitEntered"))
            tblParms.Add(New SqlParameter("@MeterReading", SqlDbType.Bit, 1, "MeterReading"))
            tblParms.Add(New SqlParameter("@MeterType", SqlDbType.NVarChar, 12, "MeterType"))
            tblParms.Add(New SqlParameter("@MeterNumber", SqlDbType.Int, 4, "MeterNumber"))
            tblParms.Add(New SqlParameter("@NewReading", SqlDbType.Decimal, 9, "NewReading"))
            tblParms.Add(New SqlParameter("@LastReading", SqlDbType.Decimal, 9, "LastReading"))
            tblParms.Add(New SqlParameter("@ReadingChange", SqlDbType.Decimal, 9, "ReadingChange"))
        Else
            ' The posted insert is the same as the entry insert except for the added TransactionNO
            ' column and parameter.
            cmdSQL.CommandText = "INSERT INTO PostedFluidTicketTable" _
& "(SystemID, TransactionNO, PumpTransactionNo, UnitID, ReadingDate, " _
& "TicketDate, VendorID, TankID, TypeFluidID, TaxID, DepartmentID, LocationID, EmployeeID, " _
& "OnOffRoadUse, FuelTaxReport, OutSidePurchase, CostPerUnit, TotalCost, Quantity, " _
& "FluidUnitOfMeasure, CostPerUnitEntered, MeterReading, MeterType, MeterNumber, NewReading, " _
& "LastReading, ReadingChange) " _
& "VALUES (@SystemID, @TransactionNO, @PumpTransactionNo, " _
& "@UnitID, @ReadingDate, @TicketDate, @VendorID, " _
& "@TankID, @TypeFluidID, @TaxID, @DepartmentID, @LocationID, @EmployeeID, @OnOffRoadUse, @FuelTaxReport, @OutSidePurchase, " _
& "@CostPerUnit, @TotalCost, @Quantity, @FluidUnitOfMeasure, @CostPerUnitEntered, @MeterReading, @MeterType, " _
& "@MeterNumber, @NewReading, @LastReading, @ReadingChange);"

            tblParms = cmdSQL.Parameters
            tblParms.Clear()
            tblParms.Add(New SqlParameter("@SystemID", SqlDbType.Int, 4, "SystemID"))
            tblParms.Add(New SqlParameter("@TransactionNO", SqlDbType.Int, 4, "TransactionNO"))
            tblParms.Add(New SqlParameter("@PumpTransactionNo", SqlDbType.NVarChar, 15, "PumpTransactionNo"))
            tblParms.Add(New SqlParameter("@UnitID", SqlDbType.Int, 4, "UnitID"))
            tblParms.Add(New SqlParameter("@ReadingDate", SqlDbType.DateTime, 8, "ReadingDate"))
            tblParms.Add(New SqlParameter("@TicketDate", SqlDbType.DateTime, 8, "TicketDate"))
            tblParms.Add(New SqlParameter("@VendorID", SqlDbType.Int, 4, "VendorID"))
            tblParms.Add(New SqlParameter("@TankID", SqlDbType.Int, 4, "TankID"))
            tblParms.Add(New SqlParameter("@TypeFluidID", SqlDbType.Int, 4, "TypeFluidID"))
            tblParms.Add(New SqlParameter("@TaxID", SqlDbType.Int, 4, "TaxID"))
            tblParms.Add(New SqlParameter("@DepartmentID", SqlDbType.Int, 4, "DepartmentID"))
            tblParms.Add(New SqlParameter("@LocationID", SqlDbType.Int, 4, "LocationID"))
            tblParms.Add(New SqlParameter("@EmployeeID", SqlDbType.Int, 4, "EmployeeID"))
            tblParms.Add(New SqlParameter("@OnOffRoadUse", SqlDbType.NVarChar, 8, "OnOffRoadUse"))
            tblParms.Add(New SqlParameter("@FuelTaxReport", SqlDbType.Bit, 1, "FuelTaxReport"))
            tblParms.Add(New SqlParameter("@OutSidePurchase", SqlDbType.Bit, 1, "OutSidePurchase"))
            tblParms.Add(New SqlParameter("@CostPerUnit", SqlDbType.Decimal, 9, "CostPerUnit"))
            tblParms.Add(New SqlParameter("@TotalCost", SqlDbType.Decimal, 9, "TotalCost"))
            tblParms.Add(New SqlParameter("@Quantity", SqlDbType.Decimal, 9, "Quantity"))
            tblParms.Add(New SqlParameter("@FluidUnitOfMeasure", SqlDbType.NVarChar, 10, "FluidUnitOfMeasure"))
            tblParms.Add(New SqlParameter("@CostPerUnitEntered", SqlDbType.Bit, 1, "CostPerUnitEntered"))
            tblParms.Add(New SqlParameter("@MeterReading", SqlDbType.Bit, 1, "MeterReading"))
            tblParms.Add(New SqlParameter("@MeterType", SqlDbType.NVarChar, 12, "MeterType"))
            tblParms.Add(New SqlParameter("@MeterNumber", SqlDbType.Int, 4, "MeterNumber"))
            tblParms.Add(New SqlParameter("@NewReading", SqlDbType.Decimal, 9, "NewReading"))
            tblParms.Add(New SqlParameter("@LastReading", SqlDbType.Decimal, 9, "LastReading"))
            tblParms.Add(New SqlParameter("@ReadingChange", SqlDbType.Decimal, 9, "ReadingChange"))
        End If
    End Sub
End Class
