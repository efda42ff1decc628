''' <summary>
''' Maps rows of the fluid-type code table between SQL Server and an in-memory DataTable by
''' overriding the inherited hooks that build the adapter's delete, insert and update commands, the
''' table schema and the search query. The constructor registers the filter and search-mode strings
''' that GetSqlSelectCommand later matches by exact text. The write commands read values from the
''' DataRow: the Current version supplies new values and the Original version supplies the values
''' read earlier, which the WHERE clauses use as a concurrency check. Insert and update both end
''' with GetBasicSelectCommand, so the row limit set by MaxRecords also shapes the statement that
''' re-reads the saved row.
''' </summary>
Public Class TypeFluidCodeTable
    Inherits FuelStandardClass.StandardClass

    ''' <summary>
    ''' The filter and search strings registered here must match the Case labels in
    ''' GetSqlSelectCommand character for character; a label added here without a matching Case has
    ''' no effect on the query.
    ''' </summary>
    Public Sub New()
        aSortOrders.Add(clsSortOrders.TypeFluidCode)
        aFilters.Add("ACTIVE")
        aFilters.Add("NO FILTER")


        aTypeSearches.Add("FIND FIRST")
        aTypeSearches.Add("EXACT")
        aTypeSearches.Add("CONTAINS")

        PrimaryKeyFieldName = "TypeFluidID"
        PrimaryKeyCodeName = "TypeFluidCode"

    End Sub

    ''' <summary>
    ''' The WHERE clause compares every column with the value originally read, so the delete matches
    ''' no row if any column has changed since the load. The data adapter treats zero affected rows
    ''' as a concurrency violation rather than a silent success.
    ''' </summary>
    Protected Overrides Sub SqlDeleteCommand()
        Dim sqlDeleteCmd As New SqlClient.SqlCommand

        sqlDeleteCmd.Connection = ConnectionClass.SQLConnection
        sqlDeleteCmd.CommandText = "DELETE FROM [TypeFluidCodeTable] WHERE (([TypeFluidID] = @Original_TypeFluidID) AND ([TypeFluidCode] = @Original_TypeFluidCode) AND ([Active] = @Original_Active) AND ([FluidCategory] = @Original_FluidCategory) AND ([UnitOfMeasure] = @Original_UnitOfMeasure) AND ([FuelTaxReport] = @Original_FuelTaxReport) AND ([FuelConsumptionReport] = @Original_FuelConsumptionReport))"
        With sqlDeleteCmd.Parameters
            ' Every parameter uses DataRowVersion.Original so the comparison uses the values as
            ' loaded, not any unsaved edits to the row.
            .Add(New SqlClient.SqlParameter("@Original_TypeFluidID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TypeFluidID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@Original_TypeFluidCode", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "TypeFluidCode", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@Original_Active", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "Active", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@Original_FluidCategory", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "FluidCategory", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@Original_UnitOfMeasure", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "UnitOfMeasure", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@Original_FuelTaxReport", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "FuelTaxReport", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@Original_FuelConsumptionReport", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "FuelConsumptionReport", DataRowVersion.Original, False, Nothing, "", "", ""))
        End With

        sqlDA.DeleteCommand = sqlDeleteCmd

    End Sub

    ''' <summary>
    ''' TypeFluidID is left out of the column list and read back through SCOPE_IDENTITY, so the
    ''' database assigns the key. The trailing select returns the new row, and the adapter can copy
    ''' its generated ID back into the DataRow.
    ''' </summary>
    Protected Overrides Sub SqlInsertCommand()
        Dim sqlInsertCmd As New SqlClient.SqlCommand

        sqlInsertCmd.Connection = ConnectionClass.SQLConnection
        sqlInsertCmd.CommandText = "INSERT INTO [TypeFluidCodeTable] ([TypeFluidCode], [Active], [FluidCategory], [UnitOfMeasure], [FuelTaxReport], [FuelConsumptionReport]) VALUES (@TypeFluidCode, @Active, @FluidCategory, @UnitOfMeasure, @FuelTaxReport, @FuelConsumptionReport);" & GetBasicSelectCommand() & " WHERE (TypeFluidID = SCOPE_IDENTITY())"
        With sqlInsertCmd.Parameters
            ' The source column names must match the columns created in CreateDataTable for the
            ' adapter to bind each parameter to the right field.
            .Add(New SqlClient.SqlParameter("@TypeFluidCode", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "TypeFluidCode", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@Active", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "Active", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@FluidCategory", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "FluidCategory", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@UnitOfMeasure", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "UnitOfMeasure", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@FuelTaxReport", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "FuelTaxReport", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@FuelConsumptionReport", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "FuelConsumptionReport", DataRowVersion.Current, False, Nothing, "", "", ""))
        End With

        sqlDA.InsertCommand = sqlInsertCmd

    End Sub

    ''' <summary>
    ''' The SET list takes Current values and the WHERE list takes Original values. An edit made
    ''' elsewhere since the load makes the WHERE match nothing, so the update affects zero rows and
    ''' the adapter reports a concurrency violation.
    ''' </summary>
    Protected Overrides Sub SqlUpdateCommand()
        Dim sqlUpdateCmd As New SqlClient.SqlCommand

        sqlUpdateCmd.Connection = ConnectionClass.SQLConnection
        sqlUpdateCmd.CommandText = "UPDATE [TypeFluidCodeTable] SET [TypeFluidCode] = @TypeFluidCode, [Active] = @Active, [FluidCategory] = @FluidCategory, [UnitOfMeasure] = @UnitOfMeasure, [FuelTaxReport] = @FuelTaxReport, [FuelConsumptionReport] = @FuelConsumptionReport WHERE (([TypeFluidID] = @Original_TypeFluidID) AND ([TypeFluidCode] = @Original_TypeFluidCode) AND ([Active] = @Original_Active) AND ([FluidCategory] = @Original_FluidCategory) AND ([UnitOfMeasure] = @Original_UnitOfMeasure) AND ([FuelTaxReport] = @Original_FuelTaxReport) AND ([FuelConsumptionReport] = @Original_FuelConsumptionReport));" & GetBasicSelectCommand() & " WHERE (TypeFluidID = @TypeFluidID)"
        With sqlUpdateCmd.Parameters
            .Add(New SqlClient.SqlParameter("@TypeFluidCode", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "TypeFluidCode", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@Active", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "Active", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@FluidCategory", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "FluidCategory", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@UnitOfMeasure", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "UnitOfMeasure", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@FuelTaxReport", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "FuelTaxReport", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@FuelConsumptionReport", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "FuelConsumptionReport", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@Original_TypeFluidID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TypeFluidID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@Original_TypeFluidCode", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "TypeFluidCode", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@Original_Active", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "Active", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@Original_FluidCategory", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "FluidCategory", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@Original_UnitOfMeasure", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "UnitOfMeasure", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@Original_FuelTaxReport", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "FuelTaxReport", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@Original_FuelConsumptionReport", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "FuelConsumptionReport", DataRowVersion.Original, False, Nothing, "", "", ""))
            ' @TypeFluidID is the Current key, used only by the trailing select so the adapter
            ' re-reads the row it just saved.
            .Add(New SqlClient.SqlParameter("@TypeFluidID", SqlDbType.Int, 4, ParameterDirection.Input, 0, 0, "TypeFluidID", DataRowVersion.Current, False, Nothing, "", "", ""))
        End With
        sqlDA.UpdateCommand = sqlUpdateCmd

    End Sub

    ''' <summary>
    ''' The column names and types here are the source columns named by every parameter in the three
    ''' write commands, so renaming one means changing both places.
    ''' </summary>
    Protected Overrides Sub CreateDataTable()
        localDT = New DataTable
        localDT.TableName = "TypeFluidCodeTable"

        localDT.Columns.Add("TypeFluidID", Type.GetType("System.Int32"))
        localDT.Columns.Add("TypeFluidCode", Type.GetType("System.String"))
        localDT.Columns.Add("Active", Type.GetType("System.Boolean"))
        localDT.Columns.Add("FluidCategory", Type.GetType("System.String"))
        localDT.Columns.Add("UnitOfMeasure", Type.GetType("System.String"))
        localDT.Columns.Add("FuelTaxReport", Type.GetType("System.Boolean"))
        localDT.Columns.Add("FuelConsumptionReport", Type.GetType("System.Boolean"))

    End Sub

    ''' <summary>
    ''' The result ends with a space so callers can append a WHERE clause directly. For example,
    ''' MaxRecords = 500 gives "Select Top 500 * From TypeFluidCodeTable ".
    ''' </summary>
    Protected Overrides Function GetBasicSelectCommand() As String
        GetBasicSelectCommand = Space(0)
        GetBasicSelectCommand = "Select Top " & MaxRecords.ToString & " * From TypeFluidCodeTable "
    End Function

    Protected Overrides Function GetSqlSelectCommand() As SqlClient.SqlCommand
        Dim sqlLocalSelectCmd As New SqlClient.SqlCommand
        sqlLocalSelectCmd.Connection = ConnectionClass.SQLConnection

        Dim strSqlCmd As String = Me.GetBasicSelectCommand
        strSqlCmd = strSqlCmd & " Where (TypeFluidCode "

        Select Case Me.TypeSearch
            Case "CONTAINS"
                strSqlCmd = strSqlCmd & " Like '%' + @Criteria + '%') "
            Case "EXACT"
                strSqlCmd = strSqlCmd & " = @Criteria) "
            ' FIND FIRST returns codes at or after the criteria, so with the ORDER BY below,
            ' criteria "DI" starts the list at the first code sorting at or after "DI".
            Case "FIND FIRST"
                strSqlCmd = strSqlCmd & " >= @Criteria) "
        End Select

        ' The criteria is passed as a parameter, so the text the user types never becomes part of
        ' the SQL. A Nothing criteria becomes an empty string: CONTAINS then matches '%%' and FIND
        ' FIRST matches >= '', both of which return every non-null code up to the TOP limit.
        sqlLocalSelectCmd.Parameters.Add("@Criteria", SqlDbType.NVarChar).Value = If(Me.Criteria, String.Empty)

        ' Only ACTIVE adds a condition; NO FILTER, or any other value, leaves all rows regardless
        ' of the Active flag.
        Select Case Me.Filter
            Case "ACTIVE"
                strSqlCmd = strSqlCmd & " AND (Active = 1) "
        End Select

        ' The ordering decides which rows TOP keeps, and it makes FIND FIRST return the codes that
        ' follow the criteria in sorted order.
        strSqlCmd = strSqlCmd & "Order By TypeFluidCode;"

        sqlLocalSelectCmd.CommandText = strSqlCmd

        Return sqlLocalSelectCmd

    End Function


End Class
