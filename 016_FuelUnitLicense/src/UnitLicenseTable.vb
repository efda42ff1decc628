' Maps license rows for units to a SQL Server table through the inherited data adapter `sqlDA` and
' a local `DataTable`. The constructor fills the base-class lists of sort orders, filters and
' search types, and the select builder later reads those same values from `SortOrder`, `Filter`
' and `TypeSearch`. The delete, insert and update overrides each attach one parameterized command
' to `sqlDA`. Insert and update finish with the shared joined select from `GetBasicSelectCommand`,
' so the saved row is read back with its lookup codes. Delete and update use optimistic
' concurrency: they only touch a row whose stored values all still equal the row's original
' values.
Imports System.Data
Imports System.Data.SqlClient
Public Class UnitLicenseTable
    Inherits FuelStandardClass.StandardClass

    ''' <summary>
    ''' The filter and search strings added here are the same literals that GetSqlSelectCommand
    ''' compares against, so they must change together. `UnitID` has no Case of its own there, so
    ''' choosing it falls to the default: search and order by `UnitMasterTable.UnitCode`.
    ''' </summary>
    Public Sub New()
        aSortOrders.Add(clsSortOrders.UnitID)
        aSortOrders.Add(clsSortOrders.LicenseNumber)
        aSortOrders.Add(clsSortOrders.LicenseTypeCode)
        aSortOrders.Add(clsSortOrders.TaxCode)


        ' "ACTIVE" adds an `UnitMasterTable.Active = 1` condition to the select. "NO FILTER"
        ' matches no branch, so no condition is added.
        aFilters.Add("ACTIVE")
        aFilters.Add("NO FILTER")


        ' These map to `>=`, `=` and `LIKE '%x%'` on the search column in GetSqlSelectCommand.
        aTypeSearches.Add("FIND FIRST")
        aTypeSearches.Add("EXACT")
        aTypeSearches.Add("CONTAINS")
    End Sub

    ''' <summary>
    ''' The WHERE clause compares every stored column to the row's Original version. If another user
    ''' changed any of these values, no row matches and zero rows are affected, which the data
    ''' adapter reports as a concurrency violation instead of deleting.
    ''' </summary>
    Protected Overrides Sub SqlDeleteCommand()
        Dim DeleteCMD As New SqlClient.SqlCommand
        DeleteCMD.Connection = ConnectionClass.SQLConnection
        DeleteCMD.CommandText = "DELETE FROM [UnitLicenseTable] WHERE (([UnitLicenseID] = @Original_UnitLicenseID) AND ([SystemID] = @Original_SystemID) AND ([UnitID] = @Original_UnitID) AND ([TaxID] = @Original_TaxID) AND ([LicenseTypeID] = @Original_LicenseTypeID) AND ([Notes] = @Original_Notes) AND ([LicenseNumber] = @Original_LicenseNumber) AND ((@IsNull_ExpirationDate = 1 AND [ExpirationDate] IS NULL) OR ([ExpirationDate] = @Original_ExpirationDate)) AND ([Amount] = @Original_Amount))"

        With DeleteCMD.Parameters
            .Add(New SqlParameter("@Original_UnitLicenseID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "UnitLicenseID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_SystemID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_UnitID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "UnitID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_TaxID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TaxID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_LicenseTypeID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "LicenseTypeID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Notes", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Notes", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_LicenseNumber", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "LicenseNumber", DataRowVersion.Original, False, Nothing, "", "", ""))
            ' The True argument is SourceColumnNullMapping. The adapter sends 1 when the original
            ' `ExpirationDate` is DBNull, so the `IS NULL` branch can match, and 0 otherwise, so
            ' the equality branch decides.
            .Add(New SqlParameter("@IsNull_ExpirationDate", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "ExpirationDate", DataRowVersion.Original, True, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_ExpirationDate", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "ExpirationDate", DataRowVersion.Original, False, Nothing, "", "", ""))
            ' Precision 18 and scale 2 mean amounts travel with two decimal places.
            .Add(New SqlParameter("@Original_Amount", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 2, "Amount", DataRowVersion.Original, False, Nothing, "", "", ""))
        End With
        sqlDA.DeleteCommand = DeleteCMD

    End Sub
    ''' <summary>
    ''' The `SCOPE_IDENTITY()` select after the INSERT returns the new row in the same batch. The
    ''' adapter copies it back into the DataRow, filling the server-assigned `UnitLicenseID` and the
    ''' joined `UnitCode`, `TaxCode` and `LicenseTypeCode`.
    ''' </summary>
    Protected Overrides Sub SqlInsertCommand()
        Dim InsertCMD As New SqlClient.SqlCommand
        InsertCMD.Connection = ConnectionClass.SQLConnection
        ' Only this table's own columns are written. `UnitCode`, `TaxCode`, `LicenseTypeCode` and
        ' `Active` exist only through the joins in the select.
        InsertCMD.CommandText = "INSERT INTO [UnitLicenseTable] ([SystemID], [UnitID], [TaxID], [LicenseTypeID], [Notes], " & _
            "[LicenseNumber], [ExpirationDate], [Amount]) VALUES (@SystemID, @UnitID, @TaxID, @LicenseTypeID, @Notes, @Licens" & _
            "eNumber, @ExpirationDate, @Amount);" & GetBasicSelectCommand() & " WHERE (UnitLicenseID = SCOPE_IDENTITY())"

        With InsertCMD.Parameters
            .Add(New SqlParameter("@SystemID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@UnitID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "UnitID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@TaxID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TaxID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@LicenseTypeID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "LicenseTypeID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Notes", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Notes", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@LicenseNumber", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "LicenseNumber", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@ExpirationDate", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "ExpirationDate", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Amount", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 2, "Amount", DataRowVersion.Current, False, Nothing, "", "", ""))
        End With
        sqlDA.InsertCommand = InsertCMD
    End Sub
    ''' <summary>
    ''' Uses the same all-columns concurrency check as the delete. The trailing select re-reads the
    ''' row by its key, so joined codes refresh after a changed `UnitID`, `TaxID` or
    ''' `LicenseTypeID`.
    ''' </summary>
    Protected Overrides Sub SqlUpdateCommand()
        Dim UpdateCMD As New SqlClient.SqlCommand
        UpdateCMD.Connection = ConnectionClass.SQLConnection
        UpdateCMD.CommandText = "UPDATE [UnitLicenseTable] SET [SystemID] = @SystemID, [UnitID] = @UnitID, [TaxID] = @TaxID" & _
            ", [LicenseTypeID] = @LicenseTypeID, [Notes] = @Notes, [LicenseNumber] = @LicenseNumber, [ExpirationDate] = @Expi" & _
            "rationDate, [Amount] = @Amount WHERE (([UnitLicenseID] = @Original_UnitLicenseID) AND ([SystemID] = @Original_Sy" & _
            "stemID) AND ([UnitID] = @Original_UnitID) AND ([TaxID] = @Original_TaxID) AND ([LicenseTypeID] = @Original_Licen" & _
            "seTypeID) AND ([Notes] = @Original_Notes) AND ([LicenseNumber] = @Original_LicenseNumber) AND ((@IsNull_Expirati" & _
            "onDate = 1 AND [ExpirationDate] IS NULL) OR ([ExpirationDate] = @Original_ExpirationDate)) AND ([Amount] = @Orig" & _
            "inal_Amount));" & GetBasicSelectCommand() & " WHERE (UnitLicenseID = @UnitLicenseID)"

        With UpdateCMD.Parameters
            .Add(New SqlParameter("@SystemID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@UnitID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "UnitID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@TaxID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TaxID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@LicenseTypeID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "LicenseTypeID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Notes", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Notes", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@LicenseNumber", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "LicenseNumber", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@ExpirationDate", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "ExpirationDate", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Amount", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 2, "Amount", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_UnitLicenseID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "UnitLicenseID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_SystemID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_UnitID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "UnitID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_TaxID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TaxID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_LicenseTypeID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "LicenseTypeID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Notes", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Notes", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_LicenseNumber", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "LicenseNumber", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@IsNull_ExpirationDate", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "ExpirationDate", DataRowVersion.Original, True, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_ExpirationDate", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "ExpirationDate", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Amount", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 2, "Amount", DataRowVersion.Original, False, Nothing, "", "", ""))
            ' Takes the Current key for the refresh select. `UnitLicenseID` is never in the SET
            ' list, so it normally equals the Original key used in the WHERE.
            .Add(New SqlParameter("@UnitLicenseID", SqlDbType.Int, 4, ParameterDirection.Input, 0, 0, "UnitLicenseID", DataRowVersion.Current, False, Nothing, "", "", ""))
        End With
        sqlDA.UpdateCommand = UpdateCMD
    End Sub
    ''' <summary>
    ''' Column names must match the aliases returned by GetBasicSelectCommand so fill and refresh
    ''' map by name. `UnitCode`, `TaxCode`, `LicenseTypeCode` and `Active` come from the joined
    ''' tables and are not written back by any command.
    ''' </summary>
    Protected Overrides Sub CreateDataTable()
        localDT = New DataTable
        localDT.TableName = "UnitLicenseTable"
        localDT.Columns.Add("UnitLicenseID", Type.GetType("System.Int32"))
        localDT.Columns.Add("SystemID", Type.GetType("System.Int32"))
        localDT.Columns.Add("UnitID", Type.GetType("System.Int32"))
        localDT.Columns.Add("UnitCode", Type.GetType("System.String"))
        localDT.Columns.Add("TaxID", Type.GetType("System.Int32"))
        localDT.Columns.Add("TaxCode", Type.GetType("System.String"))
        localDT.Columns.Add("LicenseTypeID", Type.GetType("System.Int32"))
        localDT.Columns.Add("LicenseTypeCode", Type.GetType("System.String"))
        localDT.Columns.Add("Notes", Type.GetType("System.String"))
        localDT.Columns.Add("LicenseNumber", Type.GetType("System.String"))
        localDT.Columns.Add("ExpirationDate", Type.GetType("System.DateTime"))
        localDT.Columns.Add("Amount", Type.GetType("System.Decimal"))
        localDT.Columns.Add("Active", Type.GetType("System.Boolean"))

    End Sub

    ''' <summary>
    ''' The string ends after the last join with a trailing space and no WHERE, because every caller
    ''' appends its own " WHERE ..." clause. For example, with `MaxRecords` at 500 it begins "Select
    ''' Top 500 UnitLicenseTable.UnitLicenseID,". The inner joins drop any license whose unit, tax
    ''' code or license type row is missing.
    ''' </summary>
    Protected Overrides Function GetBasicSelectCommand() As String
        Dim SqlString As String = Space(0)
        SqlString = _
            "Select Top " & MaxRecords.ToString & " UnitLicenseTable.UnitLicenseID, " & _
            " UnitLicenseTable.SystemID, " & _
            " UnitLicenseTable.UnitID, " & _
            " UnitMasterTable.UnitCode, " & _
            " UnitMasterTable.Active, " & _
            " UnitLicenseTable.TaxID, " & _
            " TaxCodeTable.TaxCode, " & _
            " UnitLicenseTable.LicenseTypeID, " & _
            " LicenseTypeCodeTable.LicenseTypeCode, " & _
            " UnitLicenseTable.Notes, " & _
            " UnitLicenseTable.LicenseNumber, " & _
            " UnitLicenseTable.ExpirationDate, " & _
            " UnitLicenseTable.Amount " & _
            " From UnitLicenseTable " & _
            " Inner Join UnitMasterTable On " & _
            " UnitLicenseTable.UnitID = UnitMasterTable.UnitID " & _
            " Inner Join TaxCodeTable On " & _
            " UnitLicenseTable.TaxID = TaxCodeTable.TaxID " & _
            " Inner Join LicenseTypeCodeTable On " & _
            " UnitLicenseTable.LicenseTypeID = LicenseTypeCodeTable.LicenseTypeID "


        GetBasicSelectCommand = SqlString
    End Function


    Protected Overrides Function GetSqlSelectCommand() As System.Data.SqlClient.SqlCommand
        Dim SelectCMD As New SqlClient.SqlCommand
        SelectCMD.Connection = ConnectionClass.SQLConnection
        Dim SqlString As String = GetBasicSelectCommand()


        ' Each following fragment ends in " AND ", so the search condition below must always be
        ' appended to complete the WHERE clause.
        SqlString = SqlString & " Where "


        'company filter
        SqlString = SqlString & "(UnitLicenseTable.SystemID = " & ConnectionClass.SystemID & ") AND "

        'filter
        If Filter = "ACTIVE" Then
            ' `Active` belongs to the unit, so "ACTIVE" keeps licenses of active units regardless
            ' of the license's own dates.
            SqlString = SqlString & "(UnitMasterTable.Active = 1) AND "
        End If

        'Select sortorders
        Select Case SortOrder
            ' This Select Case only opens the parenthesis and names the column. The search-type
            ' Select Case supplies the operator and closes it.
            Case clsSortOrders.LicenseNumber
                SqlString = SqlString & "(UnitLicenseTable.LicenseNumber "
            Case clsSortOrders.LicenseTypeCode
                SqlString = SqlString & "(LicenseTypeCodeTable.LicenseTypeCode "
            Case clsSortOrders.TaxCode
                SqlString = SqlString & "(TaxCodeTable.TaxCode "
            Case Else
                'default sort order
                SqlString = SqlString & "(UnitMasterTable.UnitCode "

        End Select

        'search type
        Select Case TypeSearch
            ' `TypeSearch` must be one of the three constructor strings, because each of these
            ' cases is what closes the parenthesis opened above.
            Case "CONTAINS"
                SqlString = SqlString & " Like '%' + @Criteria + '%') "
            Case "EXACT"
                SqlString = SqlString & " = @Criteria) "
            Case "FIND FIRST"
                ' Because results are ordered by the same column, `>=` returns rows starting from
                ' the first match onward, capped by `MaxRecords`.
                SqlString = SqlString & " >= @Criteria) "
        End Select

        'Select sortorders
        Select Case SortOrder
            ' Each order places `UnitMasterTable.UnitCode` second to break ties. The default order
            ' ties on license type instead.
            Case clsSortOrders.LicenseNumber
                SqlString = SqlString & "Order By UnitLicenseTable.LicenseNumber, UnitMasterTable.UnitCode;"
            Case clsSortOrders.LicenseTypeCode
                SqlString = SqlString & "Order By LicenseTypeCodeTable.LicenseTypeCode, UnitMasterTable.UnitCode;"
            Case clsSortOrders.TaxCode
                SqlString = SqlString & "Order By TaxCodeTable.TaxCode, UnitMasterTable.UnitCode;"
            Case Else
                'default sort order
                SqlString = SqlString & "Order By UnitMasterTable.UnitCode, LicenseTypeCodeTable.LicenseTypeCode;"
        End Select


        ' Only `@Criteria` is a parameter; the other values are already literal text in the SQL.
        SelectCMD.CommandText = SqlString
        ' A Nothing `Criteria` becomes "". Then "CONTAINS" becomes `LIKE '%%'`, and "FIND FIRST"
        ' becomes `>= ''`, which match every non-null value; "EXACT" matches only empty values.
        SelectCMD.Parameters.AddWithValue("@Criteria", If(Criteria, String.Empty))
        Return SelectCMD

    End Function
End Class
