' Supplies the SQL commands and local table layout that the inherited StandardClass machinery uses
' to list, insert, update and delete employee license rows through the sqlDA data adapter. The
' constructor registers the sort orders, filters and search types that GetSqlSelectCommand later
' turns into WHERE and ORDER BY clauses. CreateDataTable defines the table the select fills,
' including the code columns pulled in by its joins. Insert and update append
' GetBasicSelectCommand so the saved row is read back with its identity and joined codes. Delete
' and update both guard with every original column value, so a row changed since it was loaded
' matches nothing.
Imports System.Data.SqlClient
Imports FuelStandard
Imports FuelStandardClass
Imports FuelConnection

Public Class EmployeeLicenseTable
    Inherits StandardClass
    ''' <summary>
    ''' The strings registered here are the exact values GetSqlSelectCommand tests in its Select
    ''' Case blocks, so renaming one here without changing it there silently drops that clause.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Me.aSortOrders.Add(clsSortOrders.EmployeeCode)
        Me.aSortOrders.Add(clsSortOrders.TaxCode)
        Me.aSortOrders.Add(clsSortOrders.LicenseTypeCode)

        Me.aFilters.Add("ACTIVE")
        Me.aFilters.Add("EXEMPT")
        ' "NO FILTER" has no matching Case in GetSqlSelectCommand, so choosing it simply adds no
        ' extra condition.
        Me.aFilters.Add("NO FILTER")

        Me.aTypeSearches.Add("FIND FIRST")
        Me.aTypeSearches.Add("EXACT")
        Me.aTypeSearches.Add("CONTAINS")
    End Sub

    ''' <summary>
    ''' Builds an optimistic-concurrency delete: the row is removed only if every column still holds
    ''' the value it had when loaded, using DataRowVersion.Original for each parameter.
    ''' </summary>
    Protected Overrides Sub SqlDeleteCommand()
        Dim mySqlCommand As New SqlCommand
        With mySqlCommand
            .Connection = ConnectionClass.SQLConnection
            ' Issued and Expires may be NULL, so each is matched either by its @IsNull flag
            ' together with IS NULL, or by plain equality, since NULL = NULL is never true in SQL.
            .CommandText = "DELETE FROM [EmployeeLicenseTable] WHERE (([EmployeeLicenseID] = @Original_EmployeeLicenseID) AND ([SystemID] = @Original_SystemID) AND ([EmployeeID] = @Original_EmployeeID) AND ([LicenseNumber] = @Original_LicenseNumber) AND ([TaxID] = @Original_TaxID) AND ([LicenseTypeID] = @Original_LicenseTypeID) AND ([Comments] = @Original_Comments) AND ([Exempt] = @Original_Exempt) AND ((@IsNull_Issued = 1 AND [Issued] IS NULL) OR ([Issued] = @Original_Issued)) AND ((@IsNull_Expires = 1 AND [Expires] IS NULL) OR ([Expires] = @Original_Expires)))"
            With .Parameters
                .Add(New SqlParameter("@Original_EmployeeLicenseID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "EmployeeLicenseID", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_SystemID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_EmployeeID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "EmployeeID", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_LicenseNumber", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "LicenseNumber", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_TaxID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TaxID", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_LicenseTypeID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "LicenseTypeID", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_Comments", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "Comments", DataRowVersion.Original, False, Nothing, "", "", ""))
                ' The True argument is sourceColumnNullMapping, which makes the adapter set this
                ' flag to 1 when the original Issued value is DBNull and 0 otherwise; the
                ' @IsNull_Expires parameter works the same way.
                .Add(New SqlParameter("@IsNull_Issued", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "Issued", DataRowVersion.Original, True, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_Issued", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "Issued", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@IsNull_Expires", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "Expires", DataRowVersion.Original, True, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_Expires", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "Expires", DataRowVersion.Original, False, Nothing, "", "", ""))
                ' SqlClient binds parameters by name, so adding @Original_Exempt last while the
                ' command text uses it earlier is harmless.
                .Add(New SqlParameter("@Original_Exempt", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "Exempt", DataRowVersion.Original, False, Nothing, "", "", ""))
            End With
        End With
        sqlDA.DeleteCommand = mySqlCommand
    End Sub

    ''' <summary>
    ''' EmployeeLicenseID is left out of the column list because the database assigns it; the
    ''' trailing select uses SCOPE_IDENTITY() to fetch that new ID in the same batch.
    ''' </summary>
    Protected Overrides Sub SqlInsertCommand()
        Dim mySqlCommand As New SqlCommand
        With mySqlCommand
            .Connection = ConnectionClass.SQLConnection
            ' Appending the basic select returns the inserted row with the joined EmployeeCode,
            ' LicenseTypeCode and TaxCode, so the adapter can copy those values back into the
            ' DataRow without a separate reload.
            .CommandText = "INSERT INTO [EmployeeLicenseTable] ([SystemID], [EmployeeID], [LicenseNumber], [TaxID], [LicenseTypeID], [Exempt], [Comments], [Issued], [Expires]) VALUES (@SystemID, @EmployeeID, @LicenseNumber, @TaxID, @LicenseTypeID, @Exempt, @Comments, @Issued, @Expires);" & Me.GetBasicSelectCommand & " WHERE (EmployeeLicenseTable.EmployeeLicenseID = SCOPE_IDENTITY())"
            With .Parameters
                ' Insert parameters read DataRowVersion.Current, the values the user has just
                ' entered.
                .Add(New SqlParameter("@SystemID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@EmployeeID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "EmployeeID", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@LicenseNumber", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "LicenseNumber", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@TaxID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TaxID", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@LicenseTypeID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "LicenseTypeID", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Comments", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "Comments", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Exempt", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "Exempt", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Issued", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "Issued", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Expires", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "Expires", DataRowVersion.Current, False, Nothing, "", "", ""))
            End With
        End With
        sqlDA.InsertCommand = mySqlCommand
    End Sub

    ''' <summary>
    ''' Sets every editable column from the current row values but only where all original values
    ''' still match, the same concurrency test as the delete.
    ''' </summary>
    Protected Overrides Sub SqlUpdateCommand()
        Dim mySqlCommand As New SqlCommand
        With mySqlCommand
            .Connection = ConnectionClass.SQLConnection
            ' After the update the same batch re-reads the row by its original ID, so display
            ' columns taken from the joined tables reflect any changed EmployeeID, TaxID or
            ' LicenseTypeID.
            .CommandText = "UPDATE [EmployeeLicenseTable] SET [SystemID] = @SystemID, [EmployeeID] = @EmployeeID, [LicenseNumber] = @LicenseNumber, [TaxID] = @TaxID, [LicenseTypeID] = @LicenseTypeID, [Comments] = @Comments, [Exempt] = @Exempt, [Issued] = @Issued, [Expires] = @Expires WHERE (([EmployeeLicenseID] = @Original_EmployeeLicenseID) AND ([SystemID] = @Original_SystemID) AND ([EmployeeID] = @Original_EmployeeID) AND ([LicenseNumber] = @Original_LicenseNumber) AND ([TaxID] = @Original_TaxID) AND ([LicenseTypeID] = @Original_LicenseTypeID) AND ([Comments] = @Original_Comments) AND ([Exempt] = @Original_Exempt) AND ((@IsNull_Issued = 1 AND [Issued] IS NULL) OR ([Issued] = @Original_Issued)) AND ((@IsNull_Expires = 1 AND [Expires] IS NULL) OR ([Expires] = @Original_Expires)));" & Me.GetBasicSelectCommand & " WHERE (EmployeeLicenseTable.EmployeeLicenseID = @Original_EmployeeLicenseID)"
            With .Parameters
                .Add(New SqlParameter("@SystemID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@EmployeeID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "EmployeeID", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Exempt", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "Exempt", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@LicenseNumber", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "LicenseNumber", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@TaxID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TaxID", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@LicenseTypeID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "LicenseTypeID", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Comments", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "Comments", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Issued", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "Issued", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Expires", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "Expires", DataRowVersion.Current, False, Nothing, "", "", ""))
                ' Parameters from here down bind the Original row version and feed only the WHERE
                ' clause, while the ones above bind Current values and feed SET.
                .Add(New SqlParameter("@Original_EmployeeLicenseID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "EmployeeLicenseID", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_SystemID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_EmployeeID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "EmployeeID", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_Exempt", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "Exempt", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_LicenseNumber", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "LicenseNumber", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_TaxID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TaxID", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_LicenseTypeID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "LicenseTypeID", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_Comments", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "Comments", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@IsNull_Issued", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "Issued", DataRowVersion.Original, True, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_Issued", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "Issued", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@IsNull_Expires", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "Expires", DataRowVersion.Original, True, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_Expires", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "Expires", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@EmployeeLicenseID", SqlDbType.Int, 4, ParameterDirection.Input, 0, 0, "EmployeeLicenseID", DataRowVersion.Current, False, Nothing, "", "", ""))
            End With
        End With
        sqlDA.UpdateCommand = mySqlCommand
    End Sub

    ''' <summary>
    ''' Column names must match the aliases returned by GetBasicSelectCommand so that filling and
    ''' the read-back after insert or update land in these columns.
    ''' </summary>
    Protected Overrides Sub CreateDataTable()
        Me.localDT = New DataTable
        Me.localDT.TableName = "EmployeeLicenseTable"

        Me.localDT.Columns.Add("EmployeeLicenseID", Type.GetType("System.Int32"))
        Me.localDT.Columns.Add("SystemID", Type.GetType("System.Int32"))
        Me.localDT.Columns.Add("EmployeeID", Type.GetType("System.Int32"))
        ' EmployeeCode, LicenseTypeCode and TaxCode are not stored in EmployeeLicenseTable; they
        ' arrive through the joins and are not written by the insert or update commands.
        Me.localDT.Columns.Add("EmployeeCode", Type.GetType("System.String"))
        Me.localDT.Columns.Add("LicenseTypeID", Type.GetType("System.Int32"))
        Me.localDT.Columns.Add("LicenseTypeCode", Type.GetType("System.String"))
        Me.localDT.Columns.Add("TaxID", Type.GetType("System.Int32"))
        Me.localDT.Columns.Add("TaxCode", Type.GetType("System.String"))
        Me.localDT.Columns.Add("LicenseNumber", Type.GetType("System.String"))
        Me.localDT.Columns.Add("Comments", Type.GetType("System.String"))
        ' Issued and Expires are DateTime columns that may hold DBNull, which is what the @IsNull
        ' parameters in the delete and update commands test for.
        Me.localDT.Columns.Add("Issued", Type.GetType("System.DateTime"))
        Me.localDT.Columns.Add("Expires", Type.GetType("System.DateTime"))
        Me.localDT.Columns.Add("Exempt", Type.GetType("System.Boolean"))
    End Sub

    ''' <summary>
    ''' Returns the shared SELECT ... FROM with joins but no WHERE or ORDER BY; every caller appends
    ''' its own clauses, and the trailing space lets them start directly with WHERE.
    ''' </summary>
    Protected Overrides Function GetBasicSelectCommand() As String
        Dim myString As String = Space(0)

        ' Top is set from MaxRecords, which limits list results; because the joins are inner
        ' joins, a license whose employee, license type or tax row is not found is left out of the
        ' results.
        myString = "Select" & " Top " & Me.MaxRecords.ToString & " EmployeeLicenseTable.EmployeeLicenseID, EmployeeLicenseTable.SystemID, EmployeeLicenseTable.EmployeeID, EmployeeLicenseTable.LicenseTypeID, EmployeeLicenseTable.TaxID, EmployeeLicenseTable.LicenseNumber, EmployeeLicenseTable.Comments, EmployeeLicenseTable.Exempt, EmployeeLicenseTable.Issued, EmployeeLicenseTable.Expires, EmployeeMasterTable.EmployeeCode, EmployeeMasterTable.ActiveEmployee, LicenseTypeCodeTable.LicenseTypeCode, TaxCodeTable.TaxCode From EmployeeLicenseTable Inner Join EmployeeMasterTable On EmployeeLicenseTable.EmployeeID = EmployeeMasterTable.EmployeeID Inner Join LicenseTypeCodeTable On EmployeeLicenseTable.LicenseTypeID = LicenseTypeCodeTable.LicenseTypeID Inner Join TaxCodeTable On EmployeeLicenseTable.TaxID = TaxCodeTable.TaxID "

        Return myString
    End Function

    ''' <summary>
    ''' Builds the list query, choosing between two shapes depending on whether the list is tied to
    ''' one employee.
    ''' </summary>
    Protected Overrides Function GetSqlSelectCommand() As System.Data.SqlClient.SqlCommand
        Dim myCommand As New SqlCommand
        myCommand.Connection = ConnectionClass.SQLConnection

        Dim mySelect As String = Me.GetBasicSelectCommand
        ' When RelatedID is set, the query returns that employee's licenses sorted by license
        ' type, and Criteria, TypeSearch, Filter and the SystemID test are all ignored.
        If Me.RelatedID > 0 Then
            mySelect &= " Where (EmployeeLicenseTable.EmployeeID = " & Me.RelatedID & ") Order By LicenseTypeCodeTable.LicenseTypecode;"
        Else
            ' SortOrder picks the column that is searched as well as the column the results are
            ' sorted by, so the search always runs on the leading sort key.
            Select Case Me.SortOrder
                Case clsSortOrders.EmployeeCode
                    mySelect &= " Where (EmployeeMasterTable.EmployeeCode "
                Case clsSortOrders.LicenseTypeCode
                    mySelect &= " Where (LicenseTypeCodeTable.LicenseTypeCode "
                Case clsSortOrders.TaxCode
                    mySelect &= " Where (TaxCodeTable.TaxCode "
            End Select
            ' Example: SortOrder TaxCode, TypeSearch "FIND FIRST", Criteria "B" gives Where
            ' (TaxCodeTable.TaxCode >= @Criteria) with the TaxCode ordering, so the list begins at
            ' the first tax code sorting at or after "B".
            Select Case Me.TypeSearch
                Case "CONTAINS"
                    ' With CONTAINS the criteria is wrapped in % wildcards on the server side, so
                    ' any % or _ the user types also acts as a wildcard.
                    mySelect &= " Like '%' + @Criteria + '%') "
                Case "EXACT"
                    mySelect &= " = @Criteria) "
                Case "FIND FIRST"
                    mySelect &= " >= @Criteria) "
            End Select
            ' The criteria is passed as a parameter rather than concatenated into the text, and
            ' Nothing is replaced so the parameter always has a value.
            myCommand.Parameters.AddWithValue("@Criteria", If(Me.Criteria, String.Empty))

            ' Restricts the list to rows belonging to the current ConnectionClass.SystemID; only
            ' this branch applies that restriction.
            mySelect &= " AND (EmployeeLicenseTable.SystemID = " & ConnectionClass.SystemID.ToString & ") "

            Select Case Me.Filter
                Case "ACTIVE"
                    ' ActiveEmployee comes from EmployeeMasterTable through the join, so the
                    ' ACTIVE filter depends on the employee record, not on the license.
                    mySelect &= " AND (ActiveEmployee = 1) "
                Case "EXEMPT"
                    ' Exempt is unqualified here and is found in EmployeeLicenseTable, the only
                    ' joined table in this query that has that column.
                    mySelect &= " AND (Exempt = 1) "
            End Select

            ' Each ORDER BY lists the chosen sort column first and then the other two codes, so
            ' rows that share the leading code keep a stable order.
            Select Case Me.SortOrder
                Case clsSortOrders.EmployeeCode
                    ' No leading space is needed because every earlier fragment ends with one.
                    mySelect &= "Order By EmployeeMasterTable.EmployeeCode, TaxCodeTable.TaxCode, LicenseTypeCodeTable.LicenseTypeCode;"
                Case clsSortOrders.LicenseTypeCode
                    mySelect &= "Order By LicenseTypeCodeTable.LicenseTypeCode, EmployeeMasterTable.EmployeeCode, TaxCodeTable.TaxCode;"
                Case clsSortOrders.TaxCode
                    mySelect &= "Order By TaxCodeTable.TaxCode, EmployeeMasterTable.EmployeeCode, LicenseTypeCodeTable.LicenseTypeCode;"
            End Select
        End If

        ' The finished text, ending in a semicolon, becomes the command text of the returned
        ' command.
        myCommand.CommandText = mySelect

        Return myCommand
    End Function

End Class
