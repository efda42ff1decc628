' Maps fluid ticket rows between a SQL Server table and an in-memory DataTable by overriding the
' table-specific members of the inherited StandardClass. Those members are the column layout, a
' joined SELECT, and the insert, update and delete commands assigned to the inherited data adapter
' sqlDA. GetBasicSelectCommand holds the one joined column list; GetSqlSelectCommand adds a WHERE,
' a filter and an ORDER BY chosen from the SortOrder, TypeSearch, Filter and Criteria values. The
' insert and update commands append that same SELECT so the saved row is read back with its lookup
' codes. The option strings registered in the constructor must match, letter for letter, the
' literals tested in GetSqlSelectCommand, and update and delete only touch a row whose stored
' values still equal the values originally loaded.
Imports FuelStandardClass


''' <summary>
''' Gets its connection, adapter, option lists and query state from StandardClass. None of the
''' Sql*Command or CreateDataTable overrides is called from inside this class, so when they run is
''' decided by the base class.
''' </summary>
Public Class FluidTicketEntryTable
    Inherits FuelStandardClass.StandardClass

#Region "SQL Methods"
    ''' <summary>
    ''' Fills the base class option lists. Each string added here is later compared by exact text in
    ''' GetSqlSelectCommand, so renaming one here without changing the matching Case there makes
    ''' that option fall through to Case Else or to no case at all.
    ''' </summary>
    Sub New()

        ' TicketID is added first. GetSqlSelectCommand treats every sort order other than
        ' clsSortOrders.UnitID as the TicketID search and ordering, so this entry also acts as the
        ' default path.
        aSortOrders.Add(clsSortOrders.TicketID)
        ' Choosing this sort order moves the search onto the joined UnitCode text, enables the
        ' three search types below, and orders the results by UnitCode and then TicketID.
        aSortOrders.Add(clsSortOrders.UnitID)


        'Define the Filters
        aFilters.Add("NO FILTER")
        ' FLAGGED appends a Flagged = 1 condition. The NO FILTER entry above matches no Case in
        ' GetSqlSelectCommand, so it adds nothing to the WHERE clause and every row passing the
        ' search criteria is returned.
        aFilters.Add("FLAGGED")
        ' TAGGED keeps rows whose Tagged bit is 1. A row whose Tagged value is NULL meets neither
        ' this condition nor the NOT TAGGED one, because a comparison with NULL is never true.
        aFilters.Add("TAGGED")
        ' NOT TAGGED tests for Tagged = 0 explicitly rather than negating the TAGGED test, so NULL
        ' Tagged values are excluded here too.
        aFilters.Add("NOT TAGGED")

        'Define the Type of Searches
        aTypeSearches.Add("FIND FIRST")
        ' Search types are only consulted under the UnitID sort order; the TicketID path always
        ' uses >= whatever TypeSearch holds. FIND FIRST gives a >= match and EXACT gives an =
        ' match on UnitCode.
        aTypeSearches.Add("EXACT")
        ' CONTAINS surrounds the criteria with % wildcards on the server. Any % or _ characters
        ' typed into the criteria therefore also act as LIKE wildcards rather than as literal
        ' characters.
        aTypeSearches.Add("CONTAINS")

        'Set the Primary Key
        Me.PrimaryKeyFieldName = "TicketID"

    End Sub

    ''' <summary>
    ''' Builds the adapter's DELETE. The WHERE clause requires every listed column to still equal
    ''' its originally loaded value, so if another session changed any of them first, no row is
    ''' deleted. With zero rows affected, DataAdapter.Update reports a DBConcurrencyException for
    ''' that row unless ContinueUpdateOnError is set.
    ''' </summary>
    Protected Overrides Sub SqlDeleteCommand()
        Dim DeleteCMD As New System.Data.SqlClient.SqlCommand

        ' Uses the shared connection from ConnectionClass. If that connection is closed when the
        ' adapter runs the command, DataAdapter.Update opens it and closes it again afterwards.
        DeleteCMD.Connection = ConnectionClass.SQLConnection
        ' A plain = is never true against NULL, so the two nullable date columns use a pair of
        ' tests: the IsNull flag branch matches a stored NULL, and the equality branch matches a
        ' stored value. Every other column is compared with = only, which matches non-NULL stored
        ' values only.
        DeleteCMD.CommandText = "DELETE FROM [FluidTicketEntryTable] WHERE (([TicketID] = @Original_TicketID) AND ([SystemID] = @Original_SystemID) AND ([PumpTransactionNo] = @Original_PumpTransactionNo) AND ([UnitID] = @Original_UnitID) AND ((@IsNull_ReadingDate = 1 AND [ReadingDate] IS NULL) OR ([ReadingDate] = @Original_ReadingDate)) AND ((@IsNull_TicketDate = 1 AND [TicketDate] IS NULL) OR ([TicketDate] = @Original_TicketDate)) AND ([VendorID] = @Original_VendorID) AND ([TankID] = @Original_TankID) AND ([TypeFluidID] = @Original_TypeFluidID) AND ([TaxID] = @Original_TaxID) AND ([DepartmentID] = @Original_DepartmentID) AND ([EmployeeID] = @Original_EmployeeID) AND ([OnOffRoadUse] = @Original_OnOffRoadUse) AND ([FuelTaxReport] = @Original_FuelTaxReport) AND ([OutSidePurchase] = @Original_OutSidePurchase) AND ([CostPerUnit] = @Original_CostPerUnit) AND ([TotalCost] = @Original_TotalCost) AND ([Quantity] = @Original_Quantity) AND ([FluidUnitOfMeasure] = @Original_FluidUnitOfMeasure) AND ([CostPerUnitEntered] = @Original_CostPerUnitEntered) AND ([MeterReading] = @Original_MeterReading) AND ([MeterType] = @Original_MeterType) AND ([MeterNumber] = @Original_MeterNumber) AND ([NewReading] = @Original_NewReading) AND ([LastReading] = @Original_LastReading) AND ([ReadingChange] = @Original_ReadingChange) AND ([Tagged] = @Original_Tagged) AND ([LocationID] = @Original_LocationID) AND ([Flagged] = @Original_Flagged))"
        ' Constructor arguments, in order: size 0, input direction, precision and scale 0, source
        ' column TicketID, DataRowVersion.Original, no null mapping, and no fixed value. For each
        ' deleted row the adapter copies the row's original TicketID into Value before executing.
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_TicketID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "TicketID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        ' SystemID is matched against the value loaded from the database, not the current value in
        ' the row, because the version is Original.
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_SystemID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "SystemID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        ' An NVarChar size of 0 leaves the size to be inferred from each value at execution, so
        ' text of any length is sent whole.
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_PumpTransactionNo", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "PumpTransactionNo", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_UnitID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "UnitID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        ' The True argument is sourceColumnNullMapping. The adapter sets this parameter to 1 when
        ' the original ReadingDate is DBNull and to 0 otherwise. Example: a ticket loaded with no
        ' reading date sends 1, so the IsNull branch matches its NULL column.
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IsNull_ReadingDate", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "ReadingDate", System.Data.DataRowVersion.Original, True, Nothing, "", "", ""))
        ' When the original ReadingDate is DBNull this parameter carries NULL, its equality test
        ' is unknown, and only the IsNull branch can make the row match.
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_ReadingDate", System.Data.SqlDbType.DateTime, 0, System.Data.ParameterDirection.Input, 0, 0, "ReadingDate", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        ' Same null flag as for ReadingDate, set from the original TicketDate: 1 when it was
        ' DBNull and 0 when it held a date.
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IsNull_TicketDate", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "TicketDate", System.Data.DataRowVersion.Original, True, Nothing, "", "", ""))
        ' Original TicketDate value used by the equality branch. It only matters when the IsNull
        ' flag above is 0.
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_TicketDate", System.Data.SqlDbType.DateTime, 0, System.Data.ParameterDirection.Input, 0, 0, "TicketDate", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        ' The ID columns from here on are compared with plain =, each against the original value
        ' the adapter reads from the row.
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_VendorID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "VendorID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_TankID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "TankID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_TypeFluidID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "TypeFluidID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_TaxID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "TaxID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_DepartmentID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "DepartmentID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_EmployeeID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "EmployeeID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        ' OnOffRoadUse is text, so the match follows the database column's collation rules for
        ' case and accents.
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_OnOffRoadUse", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "OnOffRoadUse", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        ' Bit parameters carry the original Boolean column values, where True is sent as 1 and
        ' False as 0.
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_FuelTaxReport", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "FuelTaxReport", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_OutSidePurchase", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "OutSidePurchase", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        ' Precision 18 and scale 5 allow up to 13 digits before the point and 5 after, for example
        ' 1234.56789. The original value must equal the stored value exactly at that scale for the
        ' row to match.
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_CostPerUnit", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 5, "CostPerUnit", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        ' TotalCost uses the same precision 18 and scale 5 as CostPerUnit.
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_TotalCost", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 5, "TotalCost", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        ' Scale 3 keeps three decimals, for example a quantity of 25.125.
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Quantity", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 3, "Quantity", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_FluidUnitOfMeasure", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "FluidUnitOfMeasure", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        ' CostPerUnitEntered and the bit columns that follow are matched against their original
        ' True or False values.
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_CostPerUnitEntered", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "CostPerUnitEntered", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_MeterReading", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "MeterReading", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_MeterType", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "MeterType", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        ' MeterNumber is an integer and is compared with plain =.
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_MeterNumber", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "MeterNumber", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        ' The three reading columns use scale 1, one decimal place, for example 10234.5.
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_NewReading", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 1, "NewReading", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_LastReading", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 1, "LastReading", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_ReadingChange", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 1, "ReadingChange", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Tagged", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "Tagged", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_MPG", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 4, "MPG", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        ' LocationID is the last foreign key in the match; its code column is only read through
        ' the join in GetBasicSelectCommand.
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_LocationID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "LocationID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        ' Flagged closes the WHERE list; its placeholder is the last one in the DELETE text.
        DeleteCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Flagged", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "Flagged", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        ' Once assigned here, rows marked Deleted in localDT are removed from the database when
        ' the inherited adapter's Update runs.
        sqlDA.DeleteCommand = DeleteCMD
    End Sub

    ''' <summary>
    ''' Builds the adapter's INSERT. TicketID is not in the column list because the database
    ''' generates it. A SELECT in the same batch returns the new row, and with the adapter's default
    ''' UpdatedRowSource of Both, that first returned row is copied back into the DataRow. This
    ''' fills in the new TicketID and the lookup code columns.
    ''' </summary>
    Protected Overrides Sub SqlInsertCommand()
        Dim InsertCMD As New System.Data.SqlClient.SqlCommand

        ' Same shared connection as the other commands, so all adapter commands run on one
        ' connection object.
        InsertCMD.Connection = ConnectionClass.SQLConnection

        ' SCOPE_IDENTITY returns the identity value generated in this batch's scope, not one
        ' created by a trigger. The appended SELECT keeps its TOP of MaxRecords and its INNER
        ' JOINs, so the row is read back only if every lookup ID has a matching row in its code
        ' table. If MaxRecords is 0, nothing comes back to refresh the DataRow.
        InsertCMD.CommandText = "INSERT INTO [FluidTicketEntryTable] ([SystemID], [PumpTransactionNo], [UnitID], [ReadingDate], [TicketDate], [VendorID], [TankID], [TypeFluidID], [TaxID], [DepartmentID], [EmployeeID], [OnOffRoadUse], [FuelTaxReport], [OutSidePurchase], [CostPerUnit], [TotalCost], [Quantity], [FluidUnitOfMeasure], [CostPerUnitEntered], [MeterReading], [MeterType], [MeterNumber], [NewReading], [LastReading], [ReadingChange], [Tagged], [MPG], [LocationID], [Flagged]) VALUES (@SystemID, @PumpTransactionNo, @UnitID, @ReadingDate, @TicketDate, @VendorID, @TankID, @TypeFluidID, @TaxID, @DepartmentID, @EmployeeID, @OnOffRoadUse, @FuelTaxReport, @OutSidePurchase, @CostPerUnit, @TotalCost, @Quantity, @FluidUnitOfMeasure, @CostPerUnitEntered, @MeterReading, @MeterType, @MeterNumber, @NewReading, @LastReading, @ReadingChange, @Tagged, @MPG, @LocationID, @Flagged);" & GetBasicSelectCommand() & " WHERE (TicketID = SCOPE_IDENTITY())"
        ' Insert parameters use DataRowVersion.Current, so the values typed into the new row are
        ' sent.
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@SystemID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "SystemID", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@PumpTransactionNo", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "PumpTransactionNo", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@UnitID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "UnitID", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        ' A DBNull ReadingDate in the row is sent as SQL NULL, which the INSERT stores as is.
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ReadingDate", System.Data.SqlDbType.DateTime, 0, System.Data.ParameterDirection.Input, 0, 0, "ReadingDate", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        ' TicketDate behaves the same way as ReadingDate: a DBNull in the row becomes NULL in the
        ' table.
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TicketDate", System.Data.SqlDbType.DateTime, 0, System.Data.ParameterDirection.Input, 0, 0, "TicketDate", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@VendorID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "VendorID", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TankID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "TankID", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TypeFluidID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "TypeFluidID", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TaxID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "TaxID", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DepartmentID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "DepartmentID", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@EmployeeID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "EmployeeID", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        ' Text columns keep size 0 here too, so the size is inferred from the value.
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@OnOffRoadUse", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "OnOffRoadUse", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@FuelTaxReport", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "FuelTaxReport", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@OutSidePurchase", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "OutSidePurchase", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        ' Precision and scale match the delete and update parameters for the same column: 18 and
        ' 5.
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CostPerUnit", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 5, "CostPerUnit", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TotalCost", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 5, "TotalCost", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        ' Quantity is sent with scale 3, matching its parameters in the other commands.
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Quantity", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 3, "Quantity", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@FluidUnitOfMeasure", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "FluidUnitOfMeasure", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CostPerUnitEntered", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "CostPerUnitEntered", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@MeterReading", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "MeterReading", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@MeterType", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "MeterType", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@MeterNumber", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "MeterNumber", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        ' Reading values use scale 1, for example 10234.5.
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NewReading", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 1, "NewReading", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@LastReading", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 1, "LastReading", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ReadingChange", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 1, "ReadingChange", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Tagged", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "Tagged", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        ' MPG is written with scale 4, for example 18.2745.
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@MPG", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 4, "MPG", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        ' LocationID must exist in LocationCodeTable for the INNER JOIN in the trailing SELECT to
        ' return the new row.
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@LocationID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "LocationID", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        ' Flagged is the last value in both the column list and the VALUES list; the two lists
        ' must stay in the same order.
        InsertCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Flagged", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "Flagged", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        ' Rows marked Added in localDT are sent through this command when the adapter updates.
        sqlDA.InsertCommand = InsertCMD
    End Sub

    ''' <summary>
    ''' Builds the adapter's UPDATE. It writes every column from the row's current values, but only
    ''' where every column still holds its originally loaded value, then reads the row back with its
    ''' joined codes. If the WHERE finds no row because someone else changed it, the adapter reports
    ''' a concurrency violation for that DataRow.
    ''' </summary>
    Protected Overrides Sub SqlUpdateCommand()
        Dim UpdateCMD As New System.Data.SqlClient.SqlCommand

        ' Shares the connection with the select, insert and delete commands.
        UpdateCMD.Connection = ConnectionClass.SQLConnection

        ' TicketID is not in the SET list, so the row keeps its key. That lets the trailing SELECT
        ' find it with the current @TicketID, which equals the original value. Example: editing
        ' the Quantity of ticket 42 updates that row and then reselects ticket 42 with its
        ' UnitCode and the other codes.
        UpdateCMD.CommandText = "UPDATE [FluidTicketEntryTable] SET [SystemID] = @SystemID, [PumpTransactionNo] = @PumpTransactionNo, [UnitID] = @UnitID, [ReadingDate] = @ReadingDate, [TicketDate] = @TicketDate, [VendorID] = @VendorID, [TankID] = @TankID, [TypeFluidID] = @TypeFluidID, [TaxID] = @TaxID, [DepartmentID] = @DepartmentID, [EmployeeID] = @EmployeeID, [OnOffRoadUse] = @OnOffRoadUse, [FuelTaxReport] = @FuelTaxReport, [OutSidePurchase] = @OutSidePurchase, [CostPerUnit] = @CostPerUnit, [TotalCost] = @TotalCost, [Quantity] = @Quantity, [FluidUnitOfMeasure] = @FluidUnitOfMeasure, [CostPerUnitEntered] = @CostPerUnitEntered, [MeterReading] = @MeterReading, [MeterType] = @MeterType, [MeterNumber] = @MeterNumber, [NewReading] = @NewReading, [LastReading] = @LastReading, [ReadingChange] = @ReadingChange, [Tagged] = @Tagged, [MPG] = @MPG, [LocationID] = @LocationID, [Flagged] = @Flagged WHERE (([TicketID] = @Original_TicketID) AND ([SystemID] = @Original_SystemID) AND ([PumpTransactionNo] = @Original_PumpTransactionNo) AND ([UnitID] = @Original_UnitID) AND ((@IsNull_ReadingDate = 1 AND [ReadingDate] IS NULL) OR ([ReadingDate] = @Original_ReadingDate)) AND ((@IsNull_TicketDate = 1 AND [TicketDate] IS NULL) OR ([TicketDate] = @Original_TicketDate)) AND ([VendorID] = @Original_VendorID) AND ([TankID] = @Original_TankID) AND ([TypeFluidID] = @Original_TypeFluidID) AND ([TaxID] = @Original_TaxID) AND ([DepartmentID] = @Original_DepartmentID) AND ([EmployeeID] = @Original_EmployeeID) AND ([OnOffRoadUse] = @Original_OnOffRoadUse) AND ([FuelTaxReport] = @Original_FuelTaxReport) AND ([OutSidePurchase] = @Original_OutSidePurchase) AND ([CostPerUnit] = @Original_CostPerUnit) AND ([TotalCost] = @Original_TotalCost) AND ([Quantity] = @Original_Quantity) AND ([FluidUnitOfMeasure] = @Original_FluidUnitOfMeasure) AND ([CostPerUnitEntered] = @Original_CostPerUnitEntered) AND ([MeterReading] = @Original_MeterReading) AND ([MeterType] = @Original_MeterType) AND ([MeterNumber] = @Original_MeterNumber) AND ([NewReading] = @Original_NewReading) AND ([LastReading] = @Original_LastReading) AND ([ReadingChange] = @Original_ReadingChange) AND ([Tagged] = @Original_Tagged) AND ([LocationID] = @Original_LocationID) AND ([Flagged] = @Original_Flagged));" & GetBasicSelectCommand() & " WHERE (TicketID = @TicketID)"
        ' This first block supplies the SET values from DataRowVersion.Current. SqlClient binds
        ' parameters by name, so their order in the collection does not have to follow the SQL
        ' text.
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@SystemID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "SystemID", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@PumpTransactionNo", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "PumpTransactionNo", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@UnitID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "UnitID", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        ' A cleared reading date is sent as NULL and stored as NULL.
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ReadingDate", System.Data.SqlDbType.DateTime, 0, System.Data.ParameterDirection.Input, 0, 0, "ReadingDate", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TicketDate", System.Data.SqlDbType.DateTime, 0, System.Data.ParameterDirection.Input, 0, 0, "TicketDate", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@VendorID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "VendorID", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TankID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "TankID", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TypeFluidID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "TypeFluidID", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TaxID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "TaxID", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DepartmentID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "DepartmentID", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@EmployeeID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "EmployeeID", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@OnOffRoadUse", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "OnOffRoadUse", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@FuelTaxReport", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "FuelTaxReport", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@OutSidePurchase", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "OutSidePurchase", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        ' Decimal precision and scale are the same here as in the insert and delete commands for
        ' each column.
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CostPerUnit", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 5, "CostPerUnit", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TotalCost", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 5, "TotalCost", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Quantity", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 3, "Quantity", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@FluidUnitOfMeasure", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "FluidUnitOfMeasure", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CostPerUnitEntered", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "CostPerUnitEntered", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@MeterReading", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "MeterReading", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@MeterType", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "MeterType", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@MeterNumber", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "MeterNumber", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NewReading", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 1, "NewReading", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@LastReading", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 1, "LastReading", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ReadingChange", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 1, "ReadingChange", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        ' Tagged and Flagged can be changed through this command like any other column.
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Tagged", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "Tagged", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@MPG", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 4, "MPG", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@LocationID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "LocationID", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Flagged", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "Flagged", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        ' The Original block starts here. Its values come from DataRowVersion.Original and feed
        ' the WHERE clause that detects a concurrent change.
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_TicketID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "TicketID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_SystemID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "SystemID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_PumpTransactionNo", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "PumpTransactionNo", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_UnitID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "UnitID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        ' Null mapping as in the delete command: 1 when the loaded ReadingDate was DBNull, 0
        ' otherwise.
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IsNull_ReadingDate", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "ReadingDate", System.Data.DataRowVersion.Original, True, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_ReadingDate", System.Data.SqlDbType.DateTime, 0, System.Data.ParameterDirection.Input, 0, 0, "ReadingDate", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        ' Null flag for the loaded TicketDate, which pairs with @Original_TicketDate in the WHERE
        ' clause.
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IsNull_TicketDate", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "TicketDate", System.Data.DataRowVersion.Original, True, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_TicketDate", System.Data.SqlDbType.DateTime, 0, System.Data.ParameterDirection.Input, 0, 0, "TicketDate", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_VendorID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "VendorID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_TankID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "TankID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_TypeFluidID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "TypeFluidID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_TaxID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "TaxID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_DepartmentID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "DepartmentID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_EmployeeID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "EmployeeID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_OnOffRoadUse", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "OnOffRoadUse", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_FuelTaxReport", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "FuelTaxReport", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_OutSidePurchase", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "OutSidePurchase", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        ' Original costs are compared at scale 5, so any change to the stored cost since loading
        ' prevents the update.
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_CostPerUnit", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 5, "CostPerUnit", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_TotalCost", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 5, "TotalCost", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Quantity", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 3, "Quantity", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_FluidUnitOfMeasure", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "FluidUnitOfMeasure", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_CostPerUnitEntered", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "CostPerUnitEntered", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_MeterReading", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "MeterReading", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_MeterType", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "MeterType", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_MeterNumber", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "MeterNumber", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        ' Original readings are compared at scale 1.
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_NewReading", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 1, "NewReading", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_LastReading", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 1, "LastReading", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_ReadingChange", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 1, "ReadingChange", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Tagged", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "Tagged", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_MPG", System.Data.SqlDbType.Decimal, 0, System.Data.ParameterDirection.Input, 18, 4, "MPG", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        ' LocationID and Flagged finish the original-value comparisons.
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_LocationID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "LocationID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Flagged", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "Flagged", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        ' Size 4 is the byte width of an Int. This current-version TicketID is used only by the
        ' trailing SELECT and not by the WHERE clause.
        UpdateCMD.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TicketID", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, 0, 0, "TicketID", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        ' Rows marked Modified in localDT go through this command when the adapter updates.
        sqlDA.UpdateCommand = UpdateCMD
    End Sub

    ''' <summary>
    ''' Replaces localDT with a new, empty table on every call, so any rows held in the previous
    ''' table object are no longer referenced by this class. The column names match the SELECT
    ''' output so that a Fill can map them by name. The Code columns come only from the joins; the
    ''' insert and update commands never write them.
    ''' </summary>
    Protected Overrides Sub CreateDataTable()

        localDT = New System.Data.DataTable

        ' The table is given the database table's name.
        Me.localDT.TableName = "FluidTicketEntryTable"

        ' Columns are added in the same order as the SELECT list, starting with Flagged.
        Me.localDT.Columns.Add("Flagged", System.Type.GetType("System.Boolean"))
        ' TicketID is added as a plain Int32 column. No DataTable primary key is set here; the
        ' constructor only records the name in PrimaryKeyFieldName.
        Me.localDT.Columns.Add("TicketID", System.Type.GetType("System.Int32"))
        Me.localDT.Columns.Add("SystemID", System.Type.GetType("System.Int32"))
        Me.localDT.Columns.Add("PumpTransactionNo", System.Type.GetType("System.String"))
        Me.localDT.Columns.Add("UnitID", System.Type.GetType("System.Int32"))
        ' UnitCode is filled from UnitMasterTable through the join. The other *Code columns below
        ' are filled the same way from their own code tables.
        Me.localDT.Columns.Add("UnitCode", System.Type.GetType("System.String"))
        ' DateTime columns hold DBNull when the database value is NULL, which drives the IsNull
        ' parameters in update and delete.
        Me.localDT.Columns.Add("ReadingDate", System.Type.GetType("System.DateTime"))
        Me.localDT.Columns.Add("TicketDate", System.Type.GetType("System.DateTime"))
        Me.localDT.Columns.Add("VendorID", System.Type.GetType("System.Int32"))
        Me.localDT.Columns.Add("VendorCode", System.Type.GetType("System.String"))
        Me.localDT.Columns.Add("TankID", System.Type.GetType("System.Int32"))
        Me.localDT.Columns.Add("TankCode", System.Type.GetType("System.String"))
        Me.localDT.Columns.Add("TypeFluidID", System.Type.GetType("System.Int32"))
        Me.localDT.Columns.Add("TypeFluidCode", System.Type.GetType("System.String"))
        Me.localDT.Columns.Add("TaxID", System.Type.GetType("System.Int32"))
        Me.localDT.Columns.Add("TaxCode", System.Type.GetType("System.String"))
        Me.localDT.Columns.Add("DepartmentID", System.Type.GetType("System.Int32"))
        Me.localDT.Columns.Add("DepartmentCode", System.Type.GetType("System.String"))
        Me.localDT.Columns.Add("EmployeeID", System.Type.GetType("System.Int32"))
        Me.localDT.Columns.Add("EmployeeCode", System.Type.GetType("System.String"))
        Me.localDT.Columns.Add("OnOffRoadUse", System.Type.GetType("System.String"))
        Me.localDT.Columns.Add("FuelTaxReport", System.Type.GetType("System.Boolean"))
        Me.localDT.Columns.Add("OutsidePurchase", System.Type.GetType("System.Boolean"))
        ' Money and quantity columns are System.Decimal, so values keep their exact decimal digits
        ' rather than binary floating point.
        Me.localDT.Columns.Add("CostPerUnit", System.Type.GetType("System.Decimal"))
        Me.localDT.Columns.Add("TotalCost", System.Type.GetType("System.Decimal"))
        Me.localDT.Columns.Add("Quantity", System.Type.GetType("System.Decimal"))
        Me.localDT.Columns.Add("FluidUnitOfMeasure", System.Type.GetType("System.String"))
        ' Boolean columns receive the bit values from the database.
        Me.localDT.Columns.Add("CostPerUnitEntered", System.Type.GetType("System.Boolean"))
        Me.localDT.Columns.Add("MeterReading", System.Type.GetType("System.Boolean"))
        Me.localDT.Columns.Add("MeterType", System.Type.GetType("System.String"))
        Me.localDT.Columns.Add("MeterNumber", System.Type.GetType("System.Int32"))
        ' NewReading, LastReading and ReadingChange are all Decimal, matching the scale 1
        ' parameters.
        Me.localDT.Columns.Add("NewReading", System.Type.GetType("System.Decimal"))
        Me.localDT.Columns.Add("LastReading", System.Type.GetType("System.Decimal"))
        Me.localDT.Columns.Add("ReadingChange", System.Type.GetType("System.Decimal"))
        Me.localDT.Columns.Add("Tagged", System.Type.GetType("System.Boolean"))
        ' MPG is also Decimal, matching its scale 4 parameters.
        Me.localDT.Columns.Add("MPG", System.Type.GetType("System.Decimal"))
        Me.localDT.Columns.Add("LocationID", System.Type.GetType("System.Int32"))
        ' LocationCode comes last, as it does in the SELECT list.
        Me.localDT.Columns.Add("LocationCode", System.Type.GetType("System.String"))

    End Sub

    ''' <summary>
    ''' Returns the shared SELECT text with no WHERE or ORDER BY, so it can serve the search command
    ''' and the insert and update read-backs alike. Callers append their own WHERE directly after
    ''' it.
    ''' </summary>
    Protected Overrides Function GetBasicSelectCommand() As String

        Dim sCmd As String = Space(0)

        ' TOP takes MaxRecords, so a MaxRecords of 500 gives "Select Top 500" and returns at most
        ' 500 rows. The eight INNER JOINs exclude any ticket whose UnitID, VendorID, TankID,
        ' TypeFluidID, TaxID, DepartmentID, EmployeeID or LocationID has no matching row in its
        ' lookup table.
        sCmd = "Select Top " & Me.MaxRecords.ToString & " " & _
                        "[FluidTicketEntryTable].[Flagged], " & _
                        "[FluidTicketEntryTable].[TicketID], " & _
                        "[FluidTicketEntryTable].[SystemID], " & _
                        "[FluidTicketEntryTable].[PumpTransactionNo], " & _
                        "[FluidTicketEntryTable].[UnitID], " & _
                        "[UnitMasterTable].[UnitCode], " & _
                        "[FluidTicketEntryTable].[ReadingDate], " & _
                        "[FluidTicketEntryTable].[TicketDate], " & _
                        "[FluidTicketEntryTable].[VendorID], " & _
                        "[VendorCodeTable].[VendorCode], " & _
                        "[FluidTicketEntryTable].[TankID], " & _
                        "[TankCodeTable].[TankCode], " & _
                        "[FluidTicketEntryTable].[TypeFluidID], " & _
                        "[TypeFluidCodeTable].[TypeFluidCode], " & _
                        "[FluidTicketEntryTable].[TaxID], " & _
                        "[TaxCodeTable].[TaxCode], " & _
                        "[FluidTicketEntryTable].[DepartmentID], " & _
                        "[DepartmentCodeTable].[DepartmentCode], " & _
                        "[FluidTicketEntryTable].[EmployeeID], " & _
                        "[EmployeeMasterTable].[EmployeeCode], " & _
                        "[FluidTicketEntryTable].[OnOffRoadUse], " & _
                        "[FluidTicketEntryTable].[FuelTaxReport], " & _
                        "[FluidTicketEntryTable].[OutSidePurchase], " & _
                        "[FluidTicketEntryTable].[CostPerUnit], " & _
                        "[FluidTicketEntryTable].[TotalCost], " & _
                        "[FluidTicketEntryTable].[Quantity], " & _
                        "[FluidTicketEntryTable].[FluidUnitOfMeasure], " & _
                        "[FluidTicketEntryTable].[CostPerUnitEntered], " & _
                        "[FluidTicketEntryTable].[MeterReading], " & _
                        "[FluidTicketEntryTable].[MeterType], " & _
                        "[FluidTicketEntryTable].[MeterNumber], " & _
                        "[FluidTicketEntryTable].[NewReading], " & _
                        "[FluidTicketEntryTable].[LastReading], " & _
                        "[FluidTicketEntryTable].[ReadingChange], " & _
                        "[FluidTicketEntryTable].[Tagged], " & _
                        "[FluidTicketEntryTable].[MPG], " & _
                        "[FluidTicketEntryTable].[LocationID], " & _
                        "[LocationCodeTable].[LocationCode] " & _
                        "FROM [FluidTicketEntryTable] " & _
                        "INNER JOIN [UnitMasterTable] ON [FluidTicketEntryTable].[UnitID] = [UnitMasterTable].[UnitID] " & _
                        "INNER JOIN [VendorCodeTable] ON [FluidTicketEntryTable].[VendorID] = [VendorCodeTable].[VendorID] " & _
                        "INNER JOIN [TankCodeTable] ON [FluidTicketEntryTable].[TankID] = [TankCodeTable].[TankID] " & _
                        "INNER JOIN [TypeFluidCodeTable] ON [FluidTicketEntryTable].[TypeFluidID] = [TypeFluidCodeTable].[TypeFluidID] " & _
                        "INNER JOIN [TaxCodeTable] ON [FluidTicketEntryTable].[TaxID] = [TaxCodeTable].[TaxID] " & _
                        "INNER JOIN [DepartmentCodeTable] ON [FluidTicketEntryTable].[DepartmentID] = [DepartmentCodeTable].[DepartmentID] " & _
                        "INNER JOIN [EmployeeMasterTable] ON [FluidTicketEntryTable].[EmployeeID] = [EmployeeMasterTable].[EmployeeID] " & _
                        "INNER JOIN [LocationCodeTable] ON [FluidTicketEntryTable].[LocationID] = [LocationCodeTable].[LocationID] "


        ' The text ends with a space after the last JOIN, which is what lets " WHERE" and " Where"
        ' be concatenated onto it without breaking the SQL.
        Return sCmd
    End Function

    Protected Overrides Function GetSqlSelectCommand() As SqlClient.SqlCommand
        ' A new command object is created for each call. It uses the shared connection but owns
        ' its own parameters.
        Dim cmd As New System.Data.SqlClient.SqlCommand
        cmd.Connection = ConnectionClass.SQLConnection

        'Set the Select Command
        Dim strSql As String

        'Get the basic command
        strSql = Me.GetBasicSelectCommand

        'Add the Search Criteria and Filter
        Select Case SortOrder

            ' UnitID sort: the search compares the joined UnitCode text, not the numeric UnitID.
            Case clsSortOrders.UnitID 'Unit Code first
                ' The condition opens a parenthesis that the matching TypeSearch case closes.
                strSql += " Where " & _
                    "([UnitMasterTable].[UnitCode] "
                ' Only the three TypeSearch strings registered in the constructor have a case
                ' here.
                Select Case TypeSearch
                    Case "CONTAINS"
                        ' Example: a Criteria of "TR" becomes UnitCode Like '%TR%' and matches
                        ' "TR01" as well as "XTR". The wildcards are added on the server, around
                        ' the bound parameter.
                        strSql &= " Like '%' + @Criteria + '%') "
                    Case "EXACT"
                        ' EXACT returns only units whose code equals the criteria under the
                        ' column's collation.
                        strSql &= " = @Criteria) "
                    Case "FIND FIRST"
                        ' FIND FIRST returns the matching code and every code that sorts after it.
                        ' With the ORDER BY below, the first row is the nearest match: a Criteria
                        ' of "B" returns "B", then "B12", then "C01", up to the TOP limit.
                        strSql &= " >= @Criteria) "
                End Select

            ' Every sort order other than UnitID searches by TicketID and ignores TypeSearch.
            Case Else
                strSql += " Where " & _
                     "([FluidTicketEntryTable].[TicketID] "
                ' @Criteria is text, and int has higher data type precedence, so SQL Server
                ' converts the parameter to int for this comparison; the criteria must be numeric
                ' text. Example: "100" returns ticket 100 and every higher ticket number.
                strSql &= " >= @Criteria) "
        End Select

        ' Every WHERE built above already holds one condition, so each filter is joined with AND.
        ' Any other Filter value, including NO FILTER, adds nothing.
        Select Case Filter
            Case "FLAGGED"
                ' Keeps only rows whose Flagged bit is 1.
                strSql &= "AND ([FluidTicketEntryTable].[Flagged] = 1)"
            Case "TAGGED"
                ' Keeps only rows whose Tagged bit is 1.
                strSql &= "AND ([FluidTicketEntryTable].[Tagged] = 1)"
            Case "NOT TAGGED"
                ' Keeps only rows whose Tagged bit is 0; NULL values are excluded here as well.
                strSql &= "AND ([FluidTicketEntryTable].[Tagged] = 0)"
        End Select


        'Add the sort Order
        Select Case SortOrder

            ' The ordering uses the same SortOrder test as the WHERE clause, so the order always
            ' matches the searched column.
            Case clsSortOrders.UnitID       'Unit Code 
                ' TicketID breaks ties, so tickets sharing a UnitCode come back in a fixed order.
                strSql &= "Order By [UnitMasterTable].[UnitCode], [FluidTicketEntryTable].[TicketID];"

            Case Else
                ' TicketID ascending, which puts the ticket equal to the criteria, or the next
                ' higher one, first.
                strSql &= "Order By [FluidTicketEntryTable].[TicketID];"
        End Select

        ' The finished text is assigned only after every clause has been appended.
        cmd.CommandText = strSql
        ' AddWithValue infers the parameter type from the value, NVarChar for a String. The If
        ' operator replaces a Nothing Criteria, because a parameter whose value is Nothing is
        ' treated as not supplied and the command would then fail.
        cmd.Parameters.AddWithValue("@Criteria", If(Criteria, String.Empty))

        ' The command is returned unexecuted on the shared connection; running it is left to the
        ' caller.
        Return cmd

    End Function
#End Region

End Class 'FluidTicketEntryTable
