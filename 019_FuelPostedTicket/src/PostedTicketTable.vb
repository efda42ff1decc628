' Builds the SQL Server commands that read, update and delete rows of PostedFluidTicketTable
' through the adapter SqlDA, and defines the in-memory table that holds those rows.
' GetBasicSelectCommand supplies a joined SELECT with no WHERE or ORDER BY. GetSqlSelectCommand
' extends it with a filter and sort chosen by SortOrder, TypeSearch and Criteria, and
' SqlUpdateCommand appends it to re-read the row it has just written. Update and delete match on
' the values each row had when it was loaded, so the DataTable must keep those original versions
' until the adapter writes the change. No insert command is built here.
Imports FuelStandardClass
Imports FuelConnection
Imports System.Data.SqlClient


Public Class PostedTicketTable
    Inherits StandardClass


    ''' <summary>
    ''' Registers the three sort orders, the single filter and the three search types that callers
    ''' can choose from. The search-type strings must match, character for character, the Case
    ''' labels tested in GetSqlSelectCommand.
    ''' </summary>
    Public Sub New()
        aSortOrders.Add(clsSortOrders.TicketID)
        aSortOrders.Add(clsSortOrders.UnitID)
        aSortOrders.Add(clsSortOrders.TransactionDate)

        ' There is only one filter entry, and GetSqlSelectCommand never reads a filter, so
        ' choosing it has no effect on the query text.
        aFilters.Add("NO FILTER")

        aTypeSearches.Add("FIND FIRST")
        aTypeSearches.Add("EXACT")
        aTypeSearches.Add("CONTAINS")

        ' TicketID is the key that the update's trailing SELECT uses to find the written row
        ' again, and it is the default search column in GetSqlSelectCommand.
        PrimaryKeyFieldName = "TicketID"

    End Sub

    ''' <summary>
    ''' Builds the adapter's delete command. A row is removed only when TicketID, SystemID and
    ''' UnitID in the database still equal the values the DataRow had when it was loaded.
    ''' </summary>
    Protected Overrides Sub SqlDeleteCommand()
        Dim dCmd As SqlCommand = New SqlCommand

        dCmd.Connection = ConnectionClass.SQLConnection

        ' If another user has changed SystemID or UnitID since the row was loaded, the WHERE
        ' matches nothing, zero rows are affected, and the adapter raises a concurrency error
        ' instead of deleting. Under SQL Server's default NULL handling, a NULL in any of these
        ' columns also never matches.
        dCmd.CommandText = "DELETE FROM [PostedFluidTicketTable] WHERE (([TicketID] = @Original_TicketID) " _
                           & "AND ([SystemID] = @Original_SystemID) AND ([UnitID] = @Original_UnitID))"

        With dCmd.Parameters

            ' Each parameter reads DataRowVersion.Original, so edits made to a row before it is
            ' deleted do not change which database row the command targets.
            .Add(New SqlParameter("@Original_TicketID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TicketID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_SystemID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_UnitID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "UnitID", DataRowVersion.Original, False, Nothing, "", "", ""))

        End With

        ' The command is only attached to the adapter here; it runs when the adapter's Update
        ' processes rows marked Deleted.
        SqlDA.DeleteCommand = dCmd

    End Sub

    ''' <summary>
    ''' No insert command is built, so nothing here lets the adapter write rows that were added to
    ''' the table.
    ''' </summary>
    Protected Overrides Sub SqlInsertCommand()
       'Note:  There is No Insert into the Posted Table
    End Sub

    ''' <summary>
    ''' Builds an optimistic-concurrency update. SET takes each row's current values, and WHERE
    ''' requires the database row to still hold the values originally loaded.
    ''' </summary>
    Protected Overrides Sub SqlUpdateCommand()
        Dim uCmd As SqlCommand = New SqlCommand
        uCmd.Connection = ConnectionClass.SQLConnection

  ' The WHERE compares most writable columns, but not ReadingDate, TicketDate or MPG, so changes
  ' to those three made by another user since loading do not block this update. After the
  ' semicolon, the basic SELECT is re-run for @TicketID so the adapter can copy the stored values
  ' and the joined codes, such as UnitCode and VendorCode, back into the DataRow.
  uCmd.CommandText = "UPDATE [PostedFluidTicketTable] SET " _
      & "[SystemID] = @SystemID, " _
      & "[TransactionNO] = @TransactionNO, " _
      & "[PumpTransactionNo] = @PumpTransactionNo, " _
      & "[UnitID] = @UnitID, " _
      & "[ReadingDate] = @ReadingDate, " _
      & "[TicketDate] = @TicketDate, " _
      & "[VendorID] = @VendorID, " _
      & "[TankID] = @TankID, " _
      & "[TypeFluidID] = @TypeFluidID, " _
      & "[TaxID] = @TaxID, " _
      & "[DepartmentID] = @DepartmentID, " _
      & "[EmployeeID] = @EmployeeID, " _
      & "[OnOffRoadUse] = @OnOffRoadUse, " _
      & "[FuelTaxReport] = @FuelTaxReport, " _
      & "[OutSidePurchase] = @OutSidePurchase, " _
      & "[CostPerUnit] = @CostPerUnit, " _
      & "[TotalCost] = @TotalCost, " _
      & "[Quantity] = @Quantity, " _
      & "[FluidUnitOfMeasure] = @FluidUnitOfMeasure, " _
      & "[CostPerUnitEntered] = @CostPerUnitEntered, " _
      & "[MeterReading] = @MeterReading, " _
      & "[MeterType] = @MeterType, " _
      & "[MeterNumber] = @MeterNumber, " _
      & "[NewReading] = @NewReading, " _
      & "[LastReading] = @LastReading, " _
      & "[ReadingChange] = @ReadingChange, " _
      & "[MPG] = @MPG, " _
      & "[LocationID] = @LocationID " _
      & "WHERE (([TicketID] = @Original_TicketID) " _
      & "AND ([SystemID] = @Original_SystemID) " _
      & "AND ([TransactionNO] = @Original_TransactionNO) " _
      & "AND ([PumpTransactionNo] = @Original_PumpTransactionNo) " _
      & "AND ([UnitID] = @Original_UnitID) " _
      & "AND ([VendorID] = @Original_VendorID) " _
      & "AND ([TankID] = @Original_TankID) " _
      & "AND ([TypeFluidID] = @Original_TypeFluidID) " _
      & "AND ([TaxID] = @Original_TaxID) " _
      & "AND ([DepartmentID] = @Original_DepartmentID) " _
      & "AND ([EmployeeID] = @Original_EmployeeID) " _
      & "AND ([OnOffRoadUse] = @Original_OnOffRoadUse) " _
      & "AND ([FuelTaxReport] = @Original_FuelTaxReport) " _
      & "AND ([OutSidePurchase] = @Original_OutSidePurchase) " _
      & "AND ([CostPerUnit] = @Original_CostPerUnit) " _
      & "AND ([TotalCost] = @Original_TotalCost) " _
      & "AND ([Quantity] = @Original_Quantity) " _
      & "AND ([FluidUnitOfMeasure] = @Original_FluidUnitOfMeasure) " _
      & "AND ([CostPerUnitEntered] = @Original_CostPerUnitEntered) " _
      & "AND ([MeterReading] = @Original_MeterReading) " _
      & "AND ([MeterType] = @Original_MeterType) " _
      & "AND ([MeterNumber] = @Original_MeterNumber) " _
      & "AND ([NewReading] = @Original_NewReading) " _
      & "AND ([LastReading] = @Original_LastReading) " _
      & "AND ([ReadingChange] = @Original_ReadingChange) " _
      & "AND ([LocationID] = @Original_LocationID));" _
      & GetBasicSelectCommand() _
      & " WHERE (TicketID = @TicketID)"


        ' The adapter fills every parameter from its SourceColumn in the DataRow being saved. The
        ' decimal precision and scale given here mirror the column definitions, for example 18,3
        ' for Quantity and 18,1 for the readings.
        With uCmd.Parameters

            .Add(New SqlParameter("@SystemID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@TransactionNO", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TransactionNO", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@PumpTransactionNo", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "PumpTransactionNo", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@UnitID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "UnitID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@ReadingDate", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "ReadingDate", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@TicketDate", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "TicketDate", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@VendorID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "VendorID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@TankID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TankID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@TypeFluidID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TypeFluidID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@TaxID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TaxID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@DepartmentID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "DepartmentID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@EmployeeID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "EmployeeID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@OnOffRoadUse", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "OnOffRoadUse", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@FuelTaxReport", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "FuelTaxReport", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@OutSidePurchase", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "OutSidePurchase", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@CostPerUnit", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 5, "CostPerUnit", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@TotalCost", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 5, "TotalCost", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Quantity", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 3, "Quantity", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@FluidUnitOfMeasure", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "FluidUnitOfMeasure", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@CostPerUnitEntered", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "CostPerUnitEntered", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@MeterReading", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "MeterReading", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@MeterType", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "MeterType", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@MeterNumber", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "MeterNumber", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@NewReading", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 1, "NewReading", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@LastReading", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 1, "LastReading", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@ReadingChange", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 1, "ReadingChange", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@MPG", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 4, "MPG", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@LocationID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "LocationID", DataRowVersion.Current, False, Nothing, "", "", ""))

            ' These Original_ parameters feed the WHERE clause. Each must name the same
            ' SourceColumn as its SET counterpart but read DataRowVersion.Original, or the
            ' concurrency check would compare against the edited value and always fail.
            .Add(New SqlParameter("@Original_TicketID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TicketID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_SystemID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_TransactionNO", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TransactionNO", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_PumpTransactionNo", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "PumpTransactionNo", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_UnitID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "UnitID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_VendorID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "VendorID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_TankID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TankID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_TypeFluidID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TypeFluidID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_TaxID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TaxID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_DepartmentID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "DepartmentID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_EmployeeID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "EmployeeID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_OnOffRoadUse", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "OnOffRoadUse", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_FuelTaxReport", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "FuelTaxReport", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_OutSidePurchase", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "OutSidePurchase", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_CostPerUnit", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 5, "CostPerUnit", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_TotalCost", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 5, "TotalCost", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Quantity", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 3, "Quantity", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_FluidUnitOfMeasure", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "FluidUnitOfMeasure", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_CostPerUnitEntered", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "CostPerUnitEntered", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_MeterReading", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "MeterReading", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_MeterType", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "MeterType", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_MeterNumber", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "MeterNumber", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_NewReading", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 1, "NewReading", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_LastReading", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 1, "LastReading", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_ReadingChange", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 1, "ReadingChange", DataRowVersion.Original, False, Nothing, "", "", ""))

            .Add(New SqlParameter("@Original_LocationID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "LocationID", DataRowVersion.Original, False, Nothing, "", "", ""))

            ' This parameter uses the current TicketID for the refresh SELECT, and TicketID is not
            ' in the SET list. Current and original therefore hold the same value unless the key
            ' was edited, in which case the WHERE would find the old row and the SELECT would look
            ' for the new one.
            .Add(New SqlParameter("@TicketID", SqlDbType.Int, 4, ParameterDirection.Input, 0, 0, "TicketID", DataRowVersion.Current, False, Nothing, "", "", ""))


        End With

        ' The command runs for each Modified row when the adapter's Update is called. A zero-row
        ' result, from a changed or deleted database row, surfaces as a concurrency error.
        SqlDA.UpdateCommand = uCmd

    End Sub

    ''' <summary>
    ''' Defines the columns of the in-memory table, in the same order and with the same names as the
    ''' basic SELECT, except for ManufacturerCode and ModelCode. The SELECT returns those two, but
    ''' they have no column defined here.
    ''' </summary>
    Protected Overrides Sub CreateDataTable()

        ' A new DataTable replaces any previous one, so rows and pending changes held in the old
        ' localDT are not carried over.
        localDT = New DataTable

        localDT.TableName = "PostedFluidTicketTable"

        ' The ID columns hold the keys written back by the update. The paired Code columns, such
        ' as UnitCode, hold display values from joined tables that are only read, never written.
        localDT.Columns.Add("TicketID", System.Type.GetType("System.Int32"))
        localDT.Columns.Add("SystemID", System.Type.GetType("System.Int32"))
        ' TransactionNo is a String here, while the update sends it as SqlDbType.Int. DataTable
        ' column lookup ignores case when no exact match exists, so the parameter's SourceColumn
        ' name TransactionNO still finds this column. The same applies to OutSidePurchase and
        ' OutsidePurchase.
        localDT.Columns.Add("TransactionNo", System.Type.GetType("System.String"))
        localDT.Columns.Add("PumpTransactionNo", System.Type.GetType("System.String"))
        localDT.Columns.Add("UnitID", System.Type.GetType("System.Int32"))
        localDT.Columns.Add("UnitCode", System.Type.GetType("System.String"))
        localDT.Columns.Add("ReadingDate", System.Type.GetType("System.DateTime"))
        localDT.Columns.Add("TicketDate", System.Type.GetType("System.DateTime"))
        localDT.Columns.Add("VendorID", System.Type.GetType("System.Int32"))
        localDT.Columns.Add("VendorCode", System.Type.GetType("System.String"))
        localDT.Columns.Add("TankID", System.Type.GetType("System.Int32"))
        localDT.Columns.Add("TankCode", System.Type.GetType("System.String"))
        localDT.Columns.Add("TypeFluidID", System.Type.GetType("System.Int32"))
        localDT.Columns.Add("TypeFluidCode", System.Type.GetType("System.String"))
        localDT.Columns.Add("TaxID", System.Type.GetType("System.Int32"))
        localDT.Columns.Add("TaxCode", System.Type.GetType("System.String"))
        localDT.Columns.Add("DepartmentID", System.Type.GetType("System.Int32"))
        localDT.Columns.Add("DepartmentCode", System.Type.GetType("System.String"))
        localDT.Columns.Add("EmployeeID", System.Type.GetType("System.Int32"))
        localDT.Columns.Add("EmployeeCode", System.Type.GetType("System.String"))
        localDT.Columns.Add("OnOffRoadUse", System.Type.GetType("System.String"))
        localDT.Columns.Add("FuelTaxReport", System.Type.GetType("System.Boolean"))
        localDT.Columns.Add("OutsidePurchase", System.Type.GetType("System.Boolean"))
        ' The database holds CostPerUnit and TotalCost as decimal(18,5), and here they are Decimal,
        ' so the value read back is exactly what the next update sends and compares.
        localDT.Columns.Add("CostPerUnit", System.Type.GetType("System.Decimal"))
        localDT.Columns.Add("TotalCost", System.Type.GetType("System.Decimal"))
        localDT.Columns.Add("Quantity", System.Type.GetType("System.Decimal"))
        localDT.Columns.Add("FluidUnitOfMeasure", System.Type.GetType("System.String"))
        localDT.Columns.Add("CostPerUnitEntered", System.Type.GetType("System.Boolean"))
        localDT.Columns.Add("MeterReading", System.Type.GetType("System.Boolean"))
        localDT.Columns.Add("MeterType", System.Type.GetType("System.String"))
        localDT.Columns.Add("MeterNumber", System.Type.GetType("System.Int32"))
        ' Readings are decimal(18,1) in the database and are held here as Decimal, so they stay
        ' exact at every size.
        localDT.Columns.Add("NewReading", System.Type.GetType("System.Decimal"))
        localDT.Columns.Add("LastReading", System.Type.GetType("System.Decimal"))
        localDT.Columns.Add("ReadingChange", System.Type.GetType("System.Decimal"))
        ' MPG is held as Single, and the update writes it through a decimal(18,4) parameter.
        localDT.Columns.Add("MPG", System.Type.GetType("System.Single"))
        localDT.Columns.Add("LocationID", System.Type.GetType("System.Int32"))
        localDT.Columns.Add("LocationCode", System.Type.GetType("System.String"))

    End Sub

    ''' <summary>
    ''' Returns only the SELECT and FROM/JOIN part of the query, with a trailing space, so callers
    ''' can append " WHERE ..." and an ORDER BY directly. Both GetSqlSelectCommand and the update's
    ''' refresh rely on this shape.
    ''' </summary>
    Protected Overrides Function GetBasicSelectCommand() As String

        Dim sCmd As String = Space(0)

        ' MaxRecords is written straight into the text. With MaxRecords = 500, the query starts
        ' "Select Top 500 ...", and the cap applies after whatever WHERE and ORDER BY the caller
        ' adds. Every join is INNER, so a ticket whose unit, vendor, tank, fluid type, tax,
        ' department, employee, location, or the unit's manufacturer or model has no matching row
        ' is left out of every result, including the update's refresh.
        sCmd = "Select Top " & MaxRecords.ToString & " [PostedFluidTicketTable].[TicketID], " _
        & "[PostedFluidTicketTable].[SystemID], " _
        & "[PostedFluidTicketTable].[TransactionNo], " _
        & "[PostedFluidTicketTable].[PumpTransactionNo], " _
        & "[PostedFluidTicketTable].[UnitID], " _
        & "[UnitMasterTable].[UnitCode], " _
        & "[ManufacturerCodeTable].[ManufacturerCode], " _
        & "[ModelCodeTable].[ModelCode], " _
        & "[PostedFluidTicketTable].[ReadingDate], " _
        & "[PostedFluidTicketTable].[TicketDate], " _
        & "[PostedFluidTicketTable].[VendorID], " _
        & "[VendorCodeTable].[VendorCode], " _
        & "[PostedFluidTicketTable].[TankID], " _
        & "[TankCodeTable].[TankCode], " _
        & "[PostedFluidTicketTable].[TypeFluidID], " _
        & "[TypeFluidCodeTable].[TypeFluidCode], " _
        & "[PostedFluidTicketTable].[TaxID], " _
        & "[TaxCodeTable].[TaxCode], " _
        & "[PostedFluidTicketTable].[DepartmentID], " _
        & "[DepartmentCodeTable].[DepartmentCode], " _
        & "[PostedFluidTicketTable].[EmployeeID], " _
        & "[EmployeeMasterTable].[EmployeeCode], " _
        & "[PostedFluidTicketTable].[OnOffRoadUse], " _
        & "[PostedFluidTicketTable].[FuelTaxReport], " _
        & "[PostedFluidTicketTable].[OutSidePurchase], " _
        & "[PostedFluidTicketTable].[CostPerUnit], " _
        & "[PostedFluidTicketTable].[TotalCost], " _
        & "[PostedFluidTicketTable].[Quantity], " _
        & "[PostedFluidTicketTable].[FluidUnitOfMeasure], " _
        & "[PostedFluidTicketTable].[CostPerUnitEntered], " _
        & "[PostedFluidTicketTable].[MeterReading], " _
        & "[PostedFluidTicketTable].[MeterType], " _
        & "[PostedFluidTicketTable].[MeterNumber], " _
        & "[PostedFluidTicketTable].[NewReading], " _
        & "[PostedFluidTicketTable].[LastReading], " _
        & "[PostedFluidTicketTable].[ReadingChange], " _
        & "[PostedFluidTicketTable].[MPG], " _
        & "[PostedFluidTicketTable].[LocationID], " _
        & "[LocationCodeTable].[LocationCode] " _
        & "FROM [PostedFluidTicketTable] " _
        & "INNER JOIN [UnitMasterTable] ON [PostedFluidTicketTable].[UnitID] = [UnitMasterTable].[UnitID] " _
        & "INNER JOIN [VendorCodeTable] ON [PostedFluidTicketTable].[VendorID] = [VendorCodeTable].[VendorID] " _
        & "INNER JOIN [TankCodeTable] ON [PostedFluidTicketTable].[TankID] = [TankCodeTable].[TankID] " _
        & "INNER JOIN [TypeFluidCodeTable] ON [PostedFluidTicketTable].[TypeFluidID] = [TypeFluidCodeTable].[TypeFluidID] " _
        & "INNER JOIN [TaxCodeTable] ON [PostedFluidTicketTable].[TaxID] = [TaxCodeTable].[TaxID] " _
        & "INNER JOIN [DepartmentCodeTable] ON [PostedFluidTicketTable].[DepartmentID] = [DepartmentCodeTable].[DepartmentID] " _
        & "INNER JOIN [EmployeeMasterTable] ON [PostedFluidTicketTable].[EmployeeID] = [EmployeeMasterTable].[EmployeeID] " _
        & "INNER JOIN [LocationCodeTable] ON [PostedFluidTicketTable].[LocationID] = [LocationCodeTable].[LocationID] " _
        & "INNER JOIN [ManufacturerCodeTable] ON [UnitMasterTable].[ManufacturerID] = [ManufacturerCodeTable].[ManufacturerID] " _
        & "INNER JOIN [ModelCodeTable] ON [UnitMasterTable].[ModelID] = [ModelCodeTable].[ModelID] "

        Return sCmd

    End Function

    Protected Overrides Function GetSqlSelectCommand() As SqlCommand

        Dim sCmd As SqlCommand = New SqlCommand

        sCmd.Connection = ConnectionClass.SQLConnection

        Dim sCommandText As String = GetBasicSelectCommand()

        'We have to now add the filters that we will need

        Select Case SortOrder
          ' UnitID sorting searches on the joined UnitCode text, not on the numeric UnitID.
          Case clsSortOrders.UnitID
            sCommandText += " Where ([UnitMasterTable].[UnitCode] "
            Select Case TypeSearch
              Case "CONTAINS"
                ' CONTAINS wraps the criteria in wildcards on the server. For example, Criteria
                ' "TR" matches the unit codes "TR1" and "ATR9". An empty criteria becomes '%%',
                ' which matches every non-null code.
                sCommandText += " Like '%' + @Criteria + '%') "
              Case "EXACT"
                sCommandText += " = @Criteria) "
              Case "FIND FIRST"
                ' FIND FIRST returns codes at or after the criteria in sort order. Combined with
                ' the UnitCode ordering and Top, this starts the list at the first unit code that
                ' is greater than or equal to the criteria.
                sCommandText += " >= @Criteria) "
            End Select
          ' The TransactionDate sort filters and orders on ReadingDate, not TicketDate. SQL Server
          ' converts the text of @Criteria to a date for the comparison.
          Case clsSortOrders.TransactionDate
            sCommandText += " Where ([PostedFluidTicketTable].[ReadingDate] "
            Select Case TypeSearch
              Case "EXACT"
                sCommandText += " = @Criteria) "
              ' CONTAINS and FIND FIRST both become ">= @Criteria" for dates. EXACT matches only
              ' rows whose ReadingDate equals the converted value, including its time part.
              Case Else
                sCommandText += " >= @Criteria) "
            End Select
          Case Else
            ' Every sort order other than UnitID and TransactionDate falls here and searches by
            ' TicketID.
            sCommandText += " Where ([PostedFluidTicketTable].[TicketID] "
            ' In VB, Nothing compares equal to an empty string, so a null, empty or "0" criteria
            ' becomes 999999999. With "<=" and the descending TicketID order, this returns the
            ' highest ticket numbers first. The change is written back to Criteria and remains
            ' there for later calls. With EXACT, the same replacement makes the query look for
            ' ticket 999999999.
            If Criteria = "0" Or Criteria = Space(0) Then Criteria = "999999999"
            Select Case TypeSearch
              Case "EXACT"
                sCommandText += " = @Criteria) "
              ' Any search type other than EXACT, including CONTAINS, is FIND FIRST for tickets.
              Case Else
                ' For example, Criteria "1200" with FIND FIRST returns tickets 1200, 1199 and
                ' downward, up to MaxRecords rows.
                sCommandText += " <= @Criteria) "
            End Select
        End Select

        'this add the order by
        Select Case SortOrder
          ' Groups rows by unit code, showing each unit's latest reading date first, with the
          ' highest meter reading first within a date.
          Case clsSortOrders.UnitID
            sCommandText += "Order By [UnitMasterTable].[UnitCode], [PostedFluidTicketTable].[ReadingDate] DESC, [PostedFluidTicketTable].[NewReading] DESC;"
          Case clsSortOrders.TransactionDate
            ' Dates run oldest first here, unlike the unit and ticket orders, which put the newest
            ' entries first.
            sCommandText += "Order By [PostedFluidTicketTable].[ReadingDate], [UnitMasterTable].[UnitCode], [PostedFluidTicketTable].[NewReading] DESC;"
          Case Else
            ' Descending TicketID order pairs with the "<=" filter above, so Top keeps the tickets
            ' just at or below the criteria rather than the lowest numbers in the table.
            sCommandText += "Order By [PostedFluidTicketTable].[TicketID] DESC;"
        End Select

        sCmd.CommandText = sCommandText
        ' AddWithValue sends @Criteria as text. SQL Server converts it for the comparisons against
        ' TicketID and ReadingDate, so criteria that cannot be converted make the query fail when
        ' it runs. The If() turns a null Criteria into an empty string on the UnitID and date
        ' paths, which do not replace it.
        sCmd.Parameters.AddWithValue("@Criteria", If(Criteria, String.Empty))

        Return sCmd

    End Function

End Class
