' Maps unit master records for one system between SQL Server and an in-memory DataTable, building
' on the shared StandardClass plumbing. The constructor registers the sort orders, filters and
' search types, and GetSqlSelectCommand compares its SortOrder, Filter and TypeSearch values
' against those same values. CreateDataTable defines the columns that the select fills, and the
' insert and update overrides attach parameterised commands to the shared sqlDA adapter.
' GetBasicSelectCommand holds the one column list and join set; the search query reuses it, and
' the insert and update batches append it so the adapter reads each saved row back with its
' identity and lookup codes. Parameter source columns, DataTable column names and selected column
' names must stay spelled alike for this mapping to hold.
Imports System.Data.SqlClient
Imports FuelConnection.ConnectionClass
Imports FuelStandardClass


''' <summary>
''' Declares no fields of its own. All state it fills or reads, such as the option lists,
''' SQLConnection, sqlDA, localDT, SystemID and the search settings, is inherited from
''' StandardClass.
''' </summary>
Public Class UnitMasterTable
    Inherits StandardClass

    ''' <summary>
    ''' Fills the inherited option lists and key names. GetSqlSelectCommand interprets these values
    ''' when it builds a query.
    ''' </summary>
    Public Sub New()
        ' GetSqlSelectCommand matches SortOrder against these clsSortOrders members. UnitID has no
        ' case of its own there, so choosing it searches and orders by UnitCode.
        aSortOrders.Add(clsSortOrders.UnitID)
        aSortOrders.Add(clsSortOrders.DepartmentCode)
        aSortOrders.Add(clsSortOrders.EmployeeCode)
        aSortOrders.Add(clsSortOrders.LocationCode)
        aSortOrders.Add(clsSortOrders.ManufacturerCode)
        aSortOrders.Add(clsSortOrders.ModelCode)
        aSortOrders.Add(clsSortOrders.TagNumber)
        aSortOrders.Add(clsSortOrders.VinNumber)

        ' ACTIVE is the only filter GetSqlSelectCommand acts on; it adds an Active = 1 condition.
        ' NO FILTER, like any other value, adds nothing, so inactive units are returned too.
        aFilters.Add("ACTIVE")
        aFilters.Add("NO FILTER")

        ' These spellings must match the Select Case in GetSqlSelectCommand. CONTAINS becomes a
        ' LIKE match and EXACT an equality. FIND FIRST has no case of its own and falls to the >=
        ' comparison, which starts the result at the first value not less than the criteria.
        aTypeSearches.Add("FIND FIRST")
        aTypeSearches.Add("EXACT")
        aTypeSearches.Add("CONTAINS")

        ' UnitID is the identity column that the insert reads back through SCOPE_IDENTITY().
        ' UnitCode is the column the default search and sort use.
        PrimaryKeyFieldName = "UnitID"
        PrimaryKeyCodeName = "UnitCode"
    End Sub

    Protected Overrides Sub SqlDeleteCommand()
    End Sub

    ''' <summary>
    ''' Builds the adapter's insert command as a three-statement batch. It inserts the unit,
    ''' reselects it with its joined lookup codes, then adds a companion TrackerMasterTable row
    ''' keyed by the same new identity.
    ''' </summary>
    Protected Overrides Sub SqlInsertCommand()
        Dim SQLInsert1 As New SqlCommand

        ' Uses the inherited connection. This method only builds and attaches the command; the
        ' adapter runs it for Added rows when its Update is called.
        SQLInsert1.Connection = SQLConnection
        ' UnitID is left out of the column list because the database assigns it. The select uses
        ' WHERE UnitID = SCOPE_IDENTITY(), so it returns the new row with UnitStatusCode,
        ' ModelCode and the other joined codes, and the adapter can copy that row into the
        ' DataRow. The select inserts nothing, so SCOPE_IDENTITY() still holds the unit's identity
        ' for the TrackerMasterTable insert, and both rows share one UnitID. Because the basic
        ' select uses inner joins, a unit whose lookup IDs have no match is saved but comes back
        ' as no row.
        SQLInsert1.CommandText = "INSERT INTO " & _
                    "[UnitMasterTable] ([SystemID], [UnitCode], [Active], " & _
                    "[VINNumber], [TagNumber], [UnitStatusID], [ModelID], " & _
                    "[ModelYear], [ManufacturerID], [DepartmentID], [LocationID], " & _
                    "[EmployeeID], [TaxID], [OnOffRoadUse], [FuelCard], [FuelTankSize], " & _
                    "[TypeFluidID], [FuelTaxReport], [PrimaryMeter], [OdometerID], " & _
                    "[OdometerDate], [LastOdometer], [HourMeterID], [HourMeterDate], " & _
                    "[LastHourMeter], [FuelMeterID], [FuelMeterDate], [LastFuelMeter], " & _
                    "[OtherMeterID], [OtherMeterDate], [LastOtherMeter], [TitleState], " & _
                    "[TitleNumber], [Notes], " & _
                    "[OdometerUpdate], [HourMeterUpdate], [FuelMeterUpdate], " & _
                    "[OtherMeterUpdate]) " & _
                    "VALUES (@SystemID, @UnitCode, @Active, @VINNumber, @TagNumber, " & _
                    "@UnitStatusID, @ModelID, @ModelYear, @ManufacturerID, @DepartmentID, " & _
                    "@LocationID, @EmployeeID, @TaxID, @OnOffRoadUse, @FuelCard, " & _
                    "@FuelTankSize, @TypeFluidID, @FuelTaxReport, @PrimaryMeter, " & _
                    "@OdometerID, @OdometerDate, @LastOdometer, @HourMeterID, " & _
                    "@HourMeterDate, @LastHourMeter, @FuelMeterID, @FuelMeterDate, " & _
                    "@LastFuelMeter, @OtherMeterID, @OtherMeterDate, @LastOtherMeter, " & _
                    "@TitleState, @TitleNumber, @Notes, " & _
                    "@OdometerUpdate, @HourMeterUpdate, @FuelMeterUpdate, " & _
                    "@OtherMeterUpdate); " & _
                    GetBasicSelectCommand() & _
                    " WHERE (UnitID = SCOPE_IDENTITY())" & _
                    "INSERT INTO [TrackerMasterTable] ([UnitID], [SystemID]) " & _
                    "VALUES (SCOPE_IDENTITY(), @SystemID);"
        ' Each parameter name here must appear exactly once in the INSERT text above. SqlClient
        ' binds by name, so the order of the Add calls does not matter.
        With SQLInsert1.Parameters
            ' Every parameter uses the full SqlParameter constructor. Size 0 lets the size follow
            ' the value, SourceColumn names the DataTable column the adapter reads,
            ' DataRowVersion.Current takes the row's edited value, and the False null-mapping flag
            ' sends the value itself. If a DataTable column is renamed, this SourceColumn must
            ' change with it, or the adapter cannot find the value.
            .Add(New SqlParameter("@SystemID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "SystemID", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            ' UnitCode is the code the default search and sort run on, so what is stored here
            ' decides where the unit appears in an unsorted lookup.
            .Add(New SqlParameter("@UnitCode", SqlDbType.VarChar, 0, _
                ParameterDirection.Input, 0, 0, "UnitCode", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            ' Active maps the Boolean DataTable column to a Bit. The ACTIVE filter later selects
            ' rows where this is 1.
            .Add(New SqlParameter("@Active", SqlDbType.Bit, 0, _
                ParameterDirection.Input, 0, 0, "Active", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            ' VINNumber and TagNumber are plain VarChar text; both are also sort and search
            ' columns in GetSqlSelectCommand.
            .Add(New SqlParameter("@VINNumber", SqlDbType.VarChar, 0, _
                ParameterDirection.Input, 0, 0, "VINNumber", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@TagNumber", SqlDbType.VarChar, 0, _
                ParameterDirection.Input, 0, 0, "TagNumber", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            ' The lookup IDs from here on are Int keys. The basic select inner-joins each of them
            ' to its code table to fetch the matching code column.
            .Add(New SqlParameter("@UnitStatusID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "UnitStatusID", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@ModelID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "ModelID", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            ' ModelYear is sent as text, matching its String column in CreateDataTable, not as a
            ' number.
            .Add(New SqlParameter("@ModelYear", SqlDbType.VarChar, 0, _
                ParameterDirection.Input, 0, 0, "ModelYear", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@ManufacturerID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "ManufacturerID", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@DepartmentID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "DepartmentID", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@LocationID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "LocationID", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@EmployeeID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "EmployeeID", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@TaxID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "TaxID", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            ' OnOffRoadUse, FuelCard and PrimaryMeter are stored as VarChar text; nothing in this
            ' class checks their values.
            .Add(New SqlParameter("@OnOffRoadUse", SqlDbType.VarChar, 0, _
                ParameterDirection.Input, 0, 0, "OnOffRoadUse", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@FuelCard", SqlDbType.VarChar, 0, _
                ParameterDirection.Input, 0, 0, "FuelCard", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            ' FuelTankSize is an Int, matching the Int32 column in CreateDataTable.
            .Add(New SqlParameter("@FuelTankSize", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "FuelTankSize", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@TypeFluidID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "TypeFluidID", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            ' FuelTaxReport follows the same Boolean-to-Bit mapping as Active.
            .Add(New SqlParameter("@FuelTaxReport", SqlDbType.Bit, 0, _
                        ParameterDirection.Input, 0, 0, "FuelTaxReport", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@PrimaryMeter", SqlDbType.VarChar, 0, _
                        ParameterDirection.Input, 0, 0, "PrimaryMeter", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@OdometerID", SqlDbType.Int, 0, _
                        ParameterDirection.Input, 0, 0, "OdometerID", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            ' The four meter dates are DateTime, and the adapter sends a DBNull in the DataRow as
            ' SQL NULL. The update command's IsNull_ handling depends on these dates being
            ' nullable.
            .Add(New SqlParameter("@OdometerDate", SqlDbType.DateTime, 0, _
                        ParameterDirection.Input, 0, 0, "OdometerDate", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            ' The meter readings are held as Double in the DataTable but sent as Decimal with
            ' precision 18 and scale 1. The parameter therefore carries one digit after the
            ' decimal point, so a reading of 1234.5 round-trips exactly. The other three readings
            ' below use the same pair.
            .Add(New SqlParameter("@LastOdometer", SqlDbType.Decimal, 0, _
                        ParameterDirection.Input, 18, 1, "LastOdometer", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@HourMeterID", SqlDbType.Int, 0, _
                        ParameterDirection.Input, 0, 0, "HourMeterID", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@HourMeterDate", SqlDbType.DateTime, 0, _
                        ParameterDirection.Input, 0, 0, "HourMeterDate", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@LastHourMeter", SqlDbType.Decimal, 0, _
                        ParameterDirection.Input, 18, 1, "LastHourMeter", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@FuelMeterID", SqlDbType.Int, 0, _
                        ParameterDirection.Input, 0, 0, "FuelMeterID", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@FuelMeterDate", SqlDbType.DateTime, 0, _
                        ParameterDirection.Input, 0, 0, "FuelMeterDate", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@LastFuelMeter", SqlDbType.Decimal, 0, _
                        ParameterDirection.Input, 18, 1, "LastFuelMeter", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@OtherMeterID", SqlDbType.Int, 0, _
                        ParameterDirection.Input, 0, 0, "OtherMeterID", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@OtherMeterDate", SqlDbType.DateTime, 0, _
                        ParameterDirection.Input, 0, 0, "OtherMeterDate", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@LastOtherMeter", SqlDbType.Decimal, 0, _
                        ParameterDirection.Input, 18, 1, "LastOtherMeter", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@TitleState", SqlDbType.VarChar, 0, _
                        ParameterDirection.Input, 0, 0, "TitleState", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@TitleNumber", SqlDbType.VarChar, 0, _
                        ParameterDirection.Input, 0, 0, "TitleNumber", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            ' Notes is sent as Text, the large-text type, instead of VarChar. The update command
            ' leaves this column out of its concurrency check for that reason.
            .Add(New SqlParameter("@Notes", SqlDbType.Text, 0, _
                        ParameterDirection.Input, 0, 0, "Notes", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            ' The four *Update DateTime values are written exactly as the row holds them. Nothing
            ' in this class sets them, so the code that edits the row decides their value.
            .Add(New SqlParameter("@OdometerUpdate", SqlDbType.DateTime, 0, _
                        ParameterDirection.Input, 0, 0, "OdometerUpdate", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@HourMeterUpdate", SqlDbType.DateTime, 0, _
                        ParameterDirection.Input, 0, 0, "HourMeterUpdate", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@FuelMeterUpdate", SqlDbType.DateTime, 0, _
                        ParameterDirection.Input, 0, 0, "FuelMeterUpdate", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@OtherMeterUpdate", SqlDbType.DateTime, 0, _
                        ParameterDirection.Input, 0, 0, "OtherMeterUpdate", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))

        End With
        ' Only attaches the command. Without it, the adapter could not save new rows.
        sqlDA.InsertCommand = SQLInsert1
    End Sub

    ''' <summary>
    ''' Builds the update command with optimistic concurrency. SET writes every column's current
    ''' value, and WHERE requires each compared column to still hold the value originally read. A
    ''' row changed elsewhere since the fill therefore matches nothing and is left untouched.
    ''' </summary>
    Protected Overrides Sub SqlUpdateCommand()
        Dim SQLUpdate1 As New SqlCommand

        SQLUpdate1.Connection = SQLConnection
        ' If the WHERE matches no row, the UPDATE affects zero rows, and the DataAdapter reports
        ' this as a DBConcurrencyException instead of overwriting the other change. The four meter
        ' dates use the @IsNull_ pattern so that a NULL original still matches. Notes is left out
        ' because SQL Server cannot compare Text values with =. Afterwards, the basic select
        ' re-reads the row by the current @UnitID, which refreshes joined codes such as ModelCode
        ' when ModelID was changed.
        SQLUpdate1.CommandText = "UPDATE [UnitMasterTable] SET [SystemID] = @SystemID, " & _
            "[UnitCode] = @UnitCode, [Active] = @Active, [VINNumber] = @VINNumber, " & _
            "[TagNumber] = @TagNumber, [UnitStatusID] = @UnitStatusID, [ModelID] = @ModelID, " & _
            "[ModelYear] = @ModelYear, [ManufacturerID] = @ManufacturerID, " & _
            "[DepartmentID] = @DepartmentID, [LocationID] = @LocationID, " & _
            "[EmployeeID] = @EmployeeID, [TaxID] = @TaxID, " & _
            "[OnOffRoadUse] = @OnOffRoadUse, [FuelCard] = @FuelCard, " & _
            "[FuelTankSize] = @FuelTankSize, [TypeFluidID] = @TypeFluidID, " & _
            "[FuelTaxReport] = @FuelTaxReport, [PrimaryMeter] = @PrimaryMeter, " & _
            "[OdometerID] = @OdometerID, [OdometerDate] = @OdometerDate, " & _
            "[LastOdometer] = @LastOdometer, [HourMeterID] = @HourMeterID, " & _
            "[HourMeterDate] = @HourMeterDate, [LastHourMeter] = @LastHourMeter, " & _
            "[FuelMeterID] = @FuelMeterID, [FuelMeterDate] = @FuelMeterDate, " & _
            "[LastFuelMeter] = @LastFuelMeter, [OtherMeterID] = @OtherMeterID, " & _
            "[OtherMeterDate] = @OtherMeterDate, [LastOtherMeter] = @LastOtherMeter, " & _
            "[TitleState] = @TitleState, [TitleNumber] = @TitleNumber, " & _
            "[Notes] = @Notes, " & _
            "[OdometerUpdate] = @OdometerUpdate, [HourMeterUpdate] = @HourMeterUpdate, " & _
            "[FuelMeterUpdate] = @FuelMeterUpdate, " & _
            "[OtherMeterUpdate] = @OtherMeterUpdate" & _
            " WHERE (([UnitID] = @Original_UnitID) AND ([SystemID] = @Original_SystemID) " & _
            "AND ([UnitCode] = @Original_UnitCode) AND ([Active] = @Original_Active) " & _
            "AND ([VINNumber] = @Original_VINNumber) AND ([TagNumber] = @Original_TagNumber) " & _
            "AND ([UnitStatusID] = @Original_UnitStatusID) AND ([ModelID] = @Original_ModelID) " & _
            "AND ([ModelYear] = @Original_ModelYear) " & _
            "AND ([ManufacturerID] = @Original_ManufacturerID) " & _
            "AND ([DepartmentID] = @Original_DepartmentID) " & _
            "AND ([LocationID] = @Original_LocationID) " & _
            "AND ([EmployeeID] = @Original_EmployeeID) AND ([TaxID] = @Original_TaxID) " & _
            "AND ([OnOffRoadUse] = @Original_OnOffRoadUse) AND ([FuelCard] = @Original_FuelCard) " & _
            "AND ([FuelTankSize] = @Original_FuelTankSize) " & _
            "AND ([TypeFluidID] = @Original_TypeFluidID) " & _
            "AND ([FuelTaxReport] = @Original_FuelTaxReport) " & _
            "AND ([PrimaryMeter] = @Original_PrimaryMeter) " & _
            "AND ([OdometerID] = @Original_OdometerID) " & _
            "AND ((@IsNull_OdometerDate = 1 AND [OdometerDate] IS NULL) " & _
            "OR ([OdometerDate] = @Original_OdometerDate)) " & _
            "AND ([LastOdometer] = @Original_LastOdometer) " & _
            "AND ([HourMeterID] = @Original_HourMeterID) " & _
            "AND ((@IsNull_HourMeterDate = 1 AND [HourMeterDate] IS NULL) " & _
            "OR ([HourMeterDate] = @Original_HourMeterDate)) " & _
            "AND ([LastHourMeter] = @Original_LastHourMeter) " & _
            "AND ([FuelMeterID] = @Original_FuelMeterID) " & _
            "AND ((@IsNull_FuelMeterDate = 1 AND [FuelMeterDate] IS NULL) " & _
            "OR ([FuelMeterDate] = @Original_FuelMeterDate)) " & _
            "AND ([LastFuelMeter] = @Original_LastFuelMeter) " & _
            "AND ([OtherMeterID] = @Original_OtherMeterID) " & _
            "AND ((@IsNull_OtherMeterDate = 1 AND [OtherMeterDate] IS NULL) " & _
            "OR ([OtherMeterDate] = @Original_OtherMeterDate)) " & _
            "AND ([LastOtherMeter] = @Original_LastOtherMeter) " & _
            "AND ([TitleState] = @Original_TitleState) " & _
            "AND ([TitleNumber] = @Original_TitleNumber) " & _
            "AND ([OdometerUpdate] = @Original_OdometerUpdate) AND " & _
            " ([HourMeterUpdate] = @Original_HourMeterUpdate) " & _
            "AND ([FuelMeterUpdate] = @Original_FuelMeterUpdate) " & _
            "AND ([OtherMeterUpdate] = @Original_OtherMeterUpdate));" & _
            GetBasicSelectCommand() & _
            " WHERE (UnitID = @UnitID)"
        ' SqlClient matches parameters by name, so their order here need not follow the statement
        ' text. Every @name used in the statement must still be added exactly once.
        With SQLUpdate1.Parameters
            ' This first block mirrors the insert parameters and feeds the SET list from each
            ' column's Current value.
            .Add(New SqlParameter("@SystemID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "SystemID", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@UnitCode", SqlDbType.VarChar, 0, _
                ParameterDirection.Input, 0, 0, "UnitCode", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Active", SqlDbType.Bit, 0, _
                ParameterDirection.Input, 0, 0, "Active", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@VINNumber", SqlDbType.VarChar, 0, _
                ParameterDirection.Input, 0, 0, "VINNumber", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@TagNumber", SqlDbType.VarChar, 0, _
                ParameterDirection.Input, 0, 0, "TagNumber", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@UnitStatusID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "UnitStatusID", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@ModelID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "ModelID", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@ModelYear", SqlDbType.VarChar, 0, _
                ParameterDirection.Input, 0, 0, "ModelYear", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@ManufacturerID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "ManufacturerID", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@DepartmentID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "DepartmentID", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@LocationID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "LocationID", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@EmployeeID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "EmployeeID", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@TaxID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "TaxID", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@OnOffRoadUse", SqlDbType.VarChar, 0, _
                ParameterDirection.Input, 0, 0, "OnOffRoadUse", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@FuelCard", SqlDbType.VarChar, 0, _
                ParameterDirection.Input, 0, 0, "FuelCard", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@FuelTankSize", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "FuelTankSize", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@TypeFluidID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "TypeFluidID", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            ' FuelTaxReport keeps the Bit mapping in the SET list too, so the Boolean column
            ' round-trips unchanged.
            .Add(New SqlParameter("@FuelTaxReport", SqlDbType.Bit, 0, _
                        ParameterDirection.Input, 0, 0, "FuelTaxReport", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@PrimaryMeter", SqlDbType.VarChar, 0, _
                        ParameterDirection.Input, 0, 0, "PrimaryMeter", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@OdometerID", SqlDbType.Int, 0, _
                        ParameterDirection.Input, 0, 0, "OdometerID", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@OdometerDate", SqlDbType.DateTime, 0, _
                        ParameterDirection.Input, 0, 0, "OdometerDate", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            ' The meter readings keep precision 18 and scale 1, as in the insert, so an edited
            ' reading is written with the same rounding as a new one.
            .Add(New SqlParameter("@LastOdometer", SqlDbType.Decimal, 0, _
                        ParameterDirection.Input, 18, 1, "LastOdometer", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@HourMeterID", SqlDbType.Int, 0, _
                        ParameterDirection.Input, 0, 0, "HourMeterID", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@HourMeterDate", SqlDbType.DateTime, 0, _
                        ParameterDirection.Input, 0, 0, "HourMeterDate", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@LastHourMeter", SqlDbType.Decimal, 0, _
                        ParameterDirection.Input, 18, 1, "LastHourMeter", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@FuelMeterID", SqlDbType.Int, 0, _
                        ParameterDirection.Input, 0, 0, "FuelMeterID", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@FuelMeterDate", SqlDbType.DateTime, 0, _
                        ParameterDirection.Input, 0, 0, "FuelMeterDate", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@LastFuelMeter", SqlDbType.Decimal, 0, _
                        ParameterDirection.Input, 18, 1, "LastFuelMeter", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@OtherMeterID", SqlDbType.Int, 0, _
                        ParameterDirection.Input, 0, 0, "OtherMeterID", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@OtherMeterDate", SqlDbType.DateTime, 0, _
                        ParameterDirection.Input, 0, 0, "OtherMeterDate", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@LastOtherMeter", SqlDbType.Decimal, 0, _
                        ParameterDirection.Input, 18, 1, "LastOtherMeter", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@TitleState", SqlDbType.VarChar, 0, _
                        ParameterDirection.Input, 0, 0, "TitleState", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@TitleNumber", SqlDbType.VarChar, 0, _
                        ParameterDirection.Input, 0, 0, "TitleNumber", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            ' Notes is written in SET, so edits to it are saved, but as noted above it is not part
            ' of the WHERE check.
            .Add(New SqlParameter("@Notes", SqlDbType.Text, 0, _
                        ParameterDirection.Input, 0, 0, "Notes", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@OdometerUpdate", SqlDbType.DateTime, 0, _
                        ParameterDirection.Input, 0, 0, "OdometerUpdate", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@HourMeterUpdate", SqlDbType.DateTime, 0, _
                        ParameterDirection.Input, 0, 0, "HourMeterUpdate", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@FuelMeterUpdate", SqlDbType.DateTime, 0, _
                        ParameterDirection.Input, 0, 0, "FuelMeterUpdate", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@OtherMeterUpdate", SqlDbType.DateTime, 0, _
                        ParameterDirection.Input, 0, 0, "OtherMeterUpdate", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
            ' From here on, parameters read DataRowVersion.Original: the value as filled or last
            ' accepted, which the WHERE compares against the database. UnitID appears only here,
            ' in the WHERE, and never in SET, so this command cannot change the key.
            .Add(New SqlParameter("@Original_UnitID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "UnitID", _
                DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_SystemID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "SystemID", _
                DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_UnitCode", SqlDbType.VarChar, 0, _
                ParameterDirection.Input, 0, 0, "UnitCode", _
                DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Active", SqlDbType.Bit, 0, _
                ParameterDirection.Input, 0, 0, "Active", _
                DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_VINNumber", SqlDbType.VarChar, 0, _
                ParameterDirection.Input, 0, 0, "VINNumber", _
                DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_TagNumber", SqlDbType.VarChar, 0, _
                ParameterDirection.Input, 0, 0, "TagNumber", _
                DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_UnitStatusID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "UnitStatusID", _
                DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_ModelID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "ModelID", _
                DataRowVersion.Original, False, Nothing, "", "", ""))
            ' ModelYear is compared as text, in the same form in which it was written.
            .Add(New SqlParameter("@Original_ModelYear", SqlDbType.VarChar, 0, _
                        ParameterDirection.Input, 0, 0, "ModelYear", _
                        DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_ManufacturerID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "ManufacturerID", _
                DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_DepartmentID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "DepartmentID", _
                DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_LocationID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "LocationID", _
                DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_EmployeeID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "EmployeeID", _
                DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_TaxID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "TaxID", _
                DataRowVersion.Original, False, Nothing, "", "", ""))
            ' Text-valued columns such as OnOffRoadUse and FuelCard are compared with plain
            ' equality against their originals.
            .Add(New SqlParameter("@Original_OnOffRoadUse", SqlDbType.VarChar, 0, _
                        ParameterDirection.Input, 0, 0, "OnOffRoadUse", _
                        DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_FuelCard", SqlDbType.VarChar, 0, _
                        ParameterDirection.Input, 0, 0, "FuelCard", _
                        DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_FuelTankSize", SqlDbType.Int, 0, _
                        ParameterDirection.Input, 0, 0, "FuelTankSize", _
                        DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_TypeFluidID", SqlDbType.Int, 0, _
                        ParameterDirection.Input, 0, 0, "TypeFluidID", _
                        DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_FuelTaxReport", SqlDbType.Bit, 0, _
                        ParameterDirection.Input, 0, 0, "FuelTaxReport", _
                        DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_PrimaryMeter", SqlDbType.VarChar, 0, _
                        ParameterDirection.Input, 0, 0, "PrimaryMeter", _
                        DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_OdometerID", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "OdometerID", _
                DataRowVersion.Original, False, Nothing, "", "", ""))
            ' The IsNull_ parameters set sourceColumnNullMapping to True, so the adapter sends 1
            ' when the original OdometerDate is DBNull and 0 otherwise. For example, an original
            ' null date gives @IsNull_OdometerDate = 1 and satisfies the IS NULL branch, while a
            ' stored date gives 0, so the equality branch must match instead.
            .Add(New SqlParameter("@IsNull_OdometerDate", SqlDbType.Int, 0, _
                ParameterDirection.Input, 0, 0, "OdometerDate", _
                DataRowVersion.Original, True, Nothing, "", "", ""))
            ' This is the value half of the OdometerDate pair. When the original was null, it is
            ' DBNull and its equality branch is simply false, which leaves the match to the
            ' IsNull_ branch.
            .Add(New SqlParameter("@Original_OdometerDate", SqlDbType.DateTime, 0, _
                ParameterDirection.Input, 0, 0, "OdometerDate", _
                DataRowVersion.Original, False, Nothing, "", "", ""))
            ' The original reading uses the same precision and scale as the written one, so the
            ' compared value has the same form as what was stored.
            .Add(New SqlParameter("@Original_LastOdometer", SqlDbType.Decimal, 0, _
                        ParameterDirection.Input, 18, 1, "LastOdometer", _
                        DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_HourMeterID", SqlDbType.Int, 0, _
                        ParameterDirection.Input, 0, 0, "HourMeterID", _
                        DataRowVersion.Original, False, Nothing, "", "", ""))
            ' HourMeterDate uses the same null pair as OdometerDate.
            .Add(New SqlParameter("@IsNull_HourMeterDate", SqlDbType.Int, 0, _
                        ParameterDirection.Input, 0, 0, "HourMeterDate", _
                        DataRowVersion.Original, True, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_HourMeterDate", SqlDbType.DateTime, 0, _
                        ParameterDirection.Input, 0, 0, "HourMeterDate", _
                        DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_LastHourMeter", SqlDbType.Decimal, 0, _
                        ParameterDirection.Input, 18, 1, "LastHourMeter", _
                        DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_FuelMeterID", SqlDbType.Int, 0, _
                        ParameterDirection.Input, 0, 0, "FuelMeterID", _
                        DataRowVersion.Original, False, Nothing, "", "", ""))
            ' FuelMeterDate uses the same null pair as OdometerDate.
            .Add(New SqlParameter("@IsNull_FuelMeterDate", SqlDbType.Int, 0, _
                        ParameterDirection.Input, 0, 0, "FuelMeterDate", _
                        DataRowVersion.Original, True, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_FuelMeterDate", SqlDbType.DateTime, 0, _
                        ParameterDirection.Input, 0, 0, "FuelMeterDate", _
                        DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_LastFuelMeter", SqlDbType.Decimal, 0, _
                        ParameterDirection.Input, 18, 1, "LastFuelMeter", _
                        DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_OtherMeterID", SqlDbType.Int, 0, _
                        ParameterDirection.Input, 0, 0, "OtherMeterID", _
                        DataRowVersion.Original, False, Nothing, "", "", ""))
            ' OtherMeterDate uses the same null pair as OdometerDate.
            .Add(New SqlParameter("@IsNull_OtherMeterDate", SqlDbType.Int, 0, _
                        ParameterDirection.Input, 0, 0, "OtherMeterDate", _
                        DataRowVersion.Original, True, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_OtherMeterDate", SqlDbType.DateTime, 0, _
                        ParameterDirection.Input, 0, 0, "OtherMeterDate", _
                        DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_LastOtherMeter", SqlDbType.Decimal, 0, _
                        ParameterDirection.Input, 18, 1, "LastOtherMeter", _
                        DataRowVersion.Original, False, Nothing, "", "", ""))
            ' TitleState and TitleNumber take part in the concurrency check like the other text
            ' columns.
            .Add(New SqlParameter("@Original_TitleState", SqlDbType.VarChar, 0, _
                        ParameterDirection.Input, 0, 0, "TitleState", _
                        DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_TitleNumber", SqlDbType.VarChar, 0, _
                        ParameterDirection.Input, 0, 0, "TitleNumber", _
                        DataRowVersion.Original, False, Nothing, "", "", ""))
            ' The four *Update columns are compared with plain equality, with no IsNull_
            ' companion, so they join the concurrency check like the ordinary columns.
            .Add(New SqlParameter("@Original_OdometerUpdate", SqlDbType.DateTime, 0, _
                        ParameterDirection.Input, 0, 0, "OdometerUpdate", _
                        DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_HourMeterUpdate", SqlDbType.DateTime, 0, _
                        ParameterDirection.Input, 0, 0, "HourMeterUpdate", _
                        DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_FuelMeterUpdate", SqlDbType.DateTime, 0, _
                       ParameterDirection.Input, 0, 0, "FuelMeterUpdate", _
                       DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_OtherMeterUpdate", SqlDbType.DateTime, 0, _
                       ParameterDirection.Input, 0, 0, "OtherMeterUpdate", _
                       DataRowVersion.Original, False, Nothing, "", "", ""))
            ' @UnitID takes the Current key value and is used only by the trailing select to
            ' re-read the saved row. Size 4 is the byte width of an Int.
            .Add(New SqlParameter("@UnitID", SqlDbType.Int, 4, _
                        ParameterDirection.Input, 0, 0, "UnitID", _
                        DataRowVersion.Current, False, Nothing, "", "", ""))
        End With
        ' Attached to the inherited adapter, which runs it for each Modified row when Update is
        ' called.
        sqlDA.UpdateCommand = SQLUpdate1
    End Sub

    ''' <summary>
    ''' Defines the in-memory schema that the select fills. Besides the unit table's own columns, it
    ''' holds one code column per lookup, which only the joined select fills. No insert or update
    ''' parameter refers to those code columns, so edits made to them are never written back.
    ''' </summary>
    Protected Overrides Sub CreateDataTable()

        ' Create the DataTable and its columns
        localDT = New DataTable()
        localDT.TableName = "UnitMasterTable"
        ' Column names must match the names the select returns, because the adapter fills by name
        ' rather than by position.
        With localDT.Columns
            .Add("UnitID", Type.GetType("System.Int32"))
            .Add("SystemID", Type.GetType("System.Int32"))
            .Add("UnitCode", Type.GetType("System.String"))
            ' Active and FuelTaxReport are Boolean here and map to the Bit parameters.
            .Add("Active", Type.GetType("System.Boolean"))
            .Add("VINNumber", Type.GetType("System.String"))
            .Add("TagNumber", Type.GetType("System.String"))
            .Add("UnitStatusID", Type.GetType("System.Int32"))
            ' UnitStatusCode is a read-only lookup code from UnitStatusCodeTable. It is refreshed
            ' only when the row is read again, for example by the select that follows an insert or
            ' update.
            .Add("UnitStatusCode", Type.GetType("System.String"))
            .Add("ModelID", Type.GetType("System.Int32"))
            ' ModelCode comes from ModelCodeTable through ModelID; it is one of the sort and
            ' search columns.
            .Add("ModelCode", Type.GetType("System.String"))
            .Add("ModelYear", Type.GetType("System.String"))
            .Add("ManufacturerID", Type.GetType("System.Int32"))
            .Add("ManufacturerCode", Type.GetType("System.String"))
            .Add("DepartmentID", Type.GetType("System.Int32"))
            .Add("DepartmentCode", Type.GetType("System.String"))
            .Add("LocationID", Type.GetType("System.Int32"))
            .Add("LocationCode", Type.GetType("System.String"))
            .Add("EmployeeID", Type.GetType("System.Int32"))
            .Add("EmployeeCode", Type.GetType("System.String"))
            .Add("TaxID", Type.GetType("System.Int32"))
            .Add("TaxCode", Type.GetType("System.String"))
            ' FuelCard and FuelTankSize sit with the other unit columns and are written back by
            ' both commands.
            .Add("FuelCard", Type.GetType("System.String"))
            .Add("FuelTankSize", Type.GetType("System.Int32"))
            .Add("TypeFluidID", Type.GetType("System.Int32"))
            .Add("TypeFluidCode", Type.GetType("System.String"))
            .Add("FuelTaxReport", Type.GetType("System.Boolean"))
            .Add("PrimaryMeter", Type.GetType("System.String"))
            .Add("OnOffRoadUse", Type.GetType("System.String"))
            .Add("OdometerID", Type.GetType("System.Int32"))
            ' DateTime columns accept DBNull, which the update command's IsNull_ pairs rely on for
            ' the four meter dates.
            .Add("OdometerDate", Type.GetType("System.DateTime"))
            ' Meter readings are Double here but Decimal(18,1) in the commands, so the adapter
            ' converts them on every save.
            .Add("LastOdometer", Type.GetType("System.Double"))
            .Add("HourMeterID", Type.GetType("System.Int32"))
            .Add("HourMeterDate", Type.GetType("System.DateTime"))
            .Add("LastHourMeter", Type.GetType("System.Double"))
            .Add("FuelMeterID", Type.GetType("System.Int32"))
            .Add("FuelMeterDate", Type.GetType("System.DateTime"))
            .Add("LastFuelMeter", Type.GetType("System.Double"))
            .Add("OtherMeterID", Type.GetType("System.Int32"))
            .Add("OtherMeterDate", Type.GetType("System.DateTime"))
            .Add("LastOtherMeter", Type.GetType("System.Double"))
            .Add("TitleState", Type.GetType("System.String"))
            .Add("TitleNumber", Type.GetType("System.String"))
            .Add("Notes", Type.GetType("System.String"))
            ' The four *Update dates are ordinary DateTime columns; both save commands write them,
            ' and the update command also compares them.
            .Add("OdometerUpdate", Type.GetType("System.DateTime"))
            .Add("HourMeterUpdate", Type.GetType("System.DateTime"))
            .Add("FuelMeterUpdate", Type.GetType("System.DateTime"))
            .Add("OtherMeterUpdate", Type.GetType("System.DateTime"))
        End With  ' End adding localDT.Columns
    End Sub 'CreateDataTable

    ''' <summary>
    ''' Returns only the SELECT, FROM and JOIN parts, ending in a space so a caller can append a
    ''' WHERE. GetSqlSelectCommand adds the search conditions and ORDER BY, and the insert and
    ''' update batches add a single-key WHERE.
    ''' </summary>
    Protected Overrides Function GetBasicSelectCommand() As String
        Dim SqlSelect As String = Space(0)

        ' Top MaxRecords caps every result built on this text, including the one-row reads after
        ' an insert or update. Every join is INNER, so a unit is returned only when all nine
        ' joined tables hold a matching row. SystemControlTable contributes no columns and serves
        ' only as that existence check. Column order here need not match CreateDataTable because
        ' Fill maps by name.
        SqlSelect = "Select Top " & MaxRecords.ToString & _
                    " UnitMasterTable.UnitID, UnitMasterTable.SystemID, " & _
                    "UnitMasterTable.UnitCode, UnitMasterTable.Active, " & _
                    "UnitMasterTable.VINNumber, UnitMasterTable.TagNumber, " & _
                    "UnitMasterTable.UnitStatusID, UnitStatusCodeTable.UnitStatusCode, " & _
                    "UnitMasterTable.ModelID, ModelCodeTable.ModelCode, " & _
                    "UnitMasterTable.ModelYear, " & _
                    "UnitMasterTable.ManufacturerID, ManufacturerCodeTable.ManufacturerCode, " & _
                    "UnitMasterTable.DepartmentID, DepartmentCodeTable.DepartmentCode, " & _
                    "UnitMasterTable.LocationID, LocationCodeTable.LocationCode, " & _
                    "UnitMasterTable.EmployeeID, EmployeeMasterTable.EmployeeCode, " & _
                    "UnitMasterTable.TaxID, TaxCodeTable.TaxCode, " & _
                    "UnitMasterTable.OnOffRoadUse, UnitMasterTable.FuelCard, " & _
                    "UnitMasterTable.FuelTankSize, " & _
                    "UnitMasterTable.TypeFluidID, TypeFluidCodeTable.TypeFluidCode, " & _
                    "UnitMasterTable.FuelTaxReport, " & _
                    "UnitMasterTable.PrimaryMeter, UnitMasterTable.OdometerID, " & _
                    "UnitMasterTable.OdometerDate, UnitMasterTable.LastOdometer, " & _
                    "UnitMasterTable.HourMeterID, UnitMasterTable.HourMeterDate, " & _
                    "UnitMasterTable.LastHourMeter, UnitMasterTable.FuelMeterID, " & _
                    "UnitMasterTable.FuelMeterDate, UnitMasterTable.LastFuelMeter, " & _
                    "UnitMasterTable.OtherMeterID, " & _
                    "UnitMasterTable.OtherMeterDate, UnitMasterTable.LastOtherMeter, " & _
                    "UnitMasterTable.TitleState, UnitMasterTable.TitleNumber, " & _
                    "UnitMasterTable.Notes, " & _
                    "UnitMasterTable.OdometerUpdate, UnitMasterTable.HourMeterUpdate, " & _
                    "UnitMasterTable.FuelMeterUpdate, UnitMasterTable.OtherMeterUpdate " & _
                    "FROM " & _
                    "UnitMasterTable INNER JOIN " & _
                    "UnitStatusCodeTable ON UnitMasterTable.UnitStatusID = UnitStatusCodeTable.UnitStatusID " & _
                    "INNER JOIN ModelCodeTable ON UnitMasterTable.ModelID = ModelCodeTable.ModelID " & _
                    "INNER JOIN ManufacturerCodeTable ON UnitMasterTable.ManufacturerID = ManufacturerCodeTable.ManufacturerID " & _
                    "INNER JOIN DepartmentCodeTable ON UnitMasterTable.DepartmentID = DepartmentCodeTable.DepartmentID " & _
                    "INNER JOIN LocationCodeTable ON UnitMasterTable.LocationID = LocationCodeTable.LocationID " & _
                    "INNER JOIN EmployeeMasterTable ON UnitMasterTable.EmployeeID = EmployeeMasterTable.EmployeeID " & _
                    "INNER JOIN TaxCodeTable ON UnitMasterTable.TaxID = TaxCodeTable.TaxID " & _
                    "INNER JOIN TypeFluidCodeTable ON UnitMasterTable.TypeFluidID = TypeFluidCodeTable.TypeFluidID " & _
                    "INNER JOIN SystemControlTable ON UnitMasterTable.SystemID = SystemControlTable.SystemID "

        ' The text is rebuilt on each call, so a change to MaxRecords applies to the next command
        ' built.
        Return SqlSelect
    End Function 'GetBasicSelectCommand


    Protected Overrides Function GetSqlSelectCommand() As SqlClient.SqlCommand

        Dim SQLSelectCommand As New SqlClient.SqlCommand
        ' Starts from the shared column and join list, so search results have the same columns the
        ' save commands read back.
        Dim SQLSelect As String = GetBasicSelectCommand()

        SQLSelectCommand.Connection = SQLConnection

        ' SystemID's text is placed directly in the SQL rather than passed as a parameter. The
        ' trailing AND relies on the criteria clause that is always appended below.
        SQLSelect &= " WHERE (UnitMasterTable.SystemID = " & SystemID.ToString & ") AND "


        ' Compared as a string against the constructor's ACTIVE value. Any other filter leaves the
        ' Active condition out, so units are returned whatever their Active value.
        If Filter = "ACTIVE" Then
            SQLSelect &= " (UnitMasterTable.Active = 1) AND "
        End If

        ' Opens the parenthesised condition with the column that matches the sort order. The
        ' TypeSearch block below supplies the closing parenthesis, so the two blocks must always
        ' run together. The UnitID sort order lands in Case Else and searches UnitCode.
        Select Case SortOrder
            Case clsSortOrders.DepartmentCode
                SQLSelect &= " (DepartmentCodeTable.DepartmentCode "
            Case clsSortOrders.EmployeeCode
                SQLSelect &= " (EmployeeMasterTable.EmployeeCode "
            Case clsSortOrders.LocationCode
                SQLSelect &= " (LocationCodeTable.LocationCode "
            Case clsSortOrders.ManufacturerCode
                SQLSelect &= " (ManufacturerCodeTable.ManufacturerCode "
            Case clsSortOrders.ModelCode
                SQLSelect &= " (ModelCodeTable.ModelCode "
            Case clsSortOrders.VinNumber
                SQLSelect &= " (UnitMasterTable.VINNumber "
            Case clsSortOrders.TagNumber
                SQLSelect &= " (UnitMasterTable.TagNumber "
            Case Else
                SQLSelect &= " (UnitMasterTable.UnitCode "
        End Select

        ' For example, TypeSearch CONTAINS with Criteria AB and sort order TagNumber gives
        ' (UnitMasterTable.TagNumber Like '%' + @Criteria + '%'), which matches tags containing AB
        ' anywhere. FIND FIRST, or any unrecognised value, uses >=. Because the ORDER BY is on the
        ' same column, the result starts at the first value not less than the criteria and runs on
        ' for up to MaxRecords rows.
        Select Case TypeSearch
            Case "CONTAINS"
                SQLSelect &= " Like '%' + @Criteria + '%') "
            Case "EXACT"
                SQLSelect &= " = @Criteria) "
            Case Else
                SQLSelect &= " >= @Criteria) "
        End Select
        ' Criteria is always bound as a parameter and never spliced into the text, so quotes in it
        ' are treated as data. In the CONTAINS form, a % or _ inside the criteria still acts as a
        ' LIKE wildcard. A Nothing criteria is replaced by String.Empty before binding.
        SQLSelectCommand.Parameters.AddWithValue("@Criteria", If(Criteria, String.Empty))

        ' Must list the same cases as the search-column block above. Each non-default order sorts
        ' by the searched column and then by UnitCode, so units sharing a DepartmentCode come out
        ' in unit-code order.
        Select Case SortOrder
            Case clsSortOrders.DepartmentCode
                SQLSelect &= "Order By DepartmentCodeTable.DepartmentCode, UnitMasterTable.UnitCode;"
            Case clsSortOrders.EmployeeCode
                SQLSelect &= "Order By EmployeeMasterTable.EmployeeCode, UnitMasterTable.UnitCode;"
            Case clsSortOrders.LocationCode
                SQLSelect &= "Order By LocationCodeTable.LocationCode, UnitMasterTable.UnitCode;"
            Case clsSortOrders.ManufacturerCode
                SQLSelect &= "Order By ManufacturerCodeTable.ManufacturerCode, UnitMasterTable.UnitCode;"
            Case clsSortOrders.ModelCode
                SQLSelect &= "Order By ModelCodeTable.ModelCode, UnitMasterTable.UnitCode;"
            Case clsSortOrders.VinNumber
                SQLSelect &= "Order By UnitMasterTable.VINNumber, UnitMasterTable.UnitCode;"
            Case clsSortOrders.TagNumber
                SQLSelect &= "Order By UnitMasterTable.TagNumber, UnitMasterTable.UnitCode;"
            Case Else
                ' The default sort, which also covers the UnitID order, uses UnitCode alone,
                ' matching the column the default search compared.
                SQLSelect &= "Order By UnitMasterTable.UnitCode;"
        End Select

        ' The connection is set but not opened here; whoever runs the returned command must open
        ' it.
        SQLSelectCommand.CommandText = SQLSelect

        Return SQLSelectCommand

    End Function 'GetSqlSelectCommand
End Class 'UnitMasterTable
