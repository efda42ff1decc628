' Provides data access for a lookup table made of an integer ID, one code column and an Active
' flag, with the table and column names set at run time through the write-only properties. The
' overrides build the adapter's delete, insert and update commands and the search query. Names are
' spliced into the SQL text, while row values travel as parameters bound to DataTable columns of
' the same names. The names must therefore be set before any command or the local DataTable is
' built.
Imports System.Data.SqlClient

Public Class BasicCodeTable
    Inherits FuelStandardClass.StandardClass

    Dim strTableName As String = Space(0)
    Dim strFieldName As String = Space(0)
    Dim strIDName As String = Space(0)
    Dim strSortOrder As String = Space(0)

    ''' <summary>
    ''' These filter and search-type strings are the exact values GetSqlSelectCommand tests for.
    ''' </summary>
    Sub New()
        aFilters.Add("ACTIVE")
        aFilters.Add("NO FILTER")

        aTypeSearches.Add("FIND FIRST")
        aTypeSearches.Add("EXACT")
        aTypeSearches.Add("CONTAINS")
    End Sub

    ''' <summary>
    ''' The delete matches ID, code and Active against the values originally read. A row changed
    ''' elsewhere since loading therefore affects no rows, and the adapter reports a concurrency
    ''' conflict instead of deleting it.
    ''' </summary>
    Protected Overrides Sub SqlDeleteCommand()
        Dim sqlCmd As New SqlCommand

        sqlCmd.Connection = ConnectionClass.SQLConnection

        sqlCmd.CommandText = "DELETE FROM " & strTableName & _
            " WHERE (([" & strIDName & "] = @Original_ID)" & _
            " AND ([" & strFieldName & "] = @Original_Code)" & _
            " AND ([Active] = @Original_Active))"

        ' DataRowVersion.Original binds these parameters to the row's values as loaded, not as
        ' edited.
        sqlCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_ID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, strIDName, System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        sqlCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Code", System.Data.SqlDbType.VarChar, 0, System.Data.ParameterDirection.Input, 0, 0, strFieldName, System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        sqlCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Active", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "Active", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))

        sqlDA.DeleteCommand = sqlCmd
    End Sub

    Protected Overrides Sub SqlInsertCommand()
        Dim sqlCmd As New SqlCommand

        sqlCmd.Connection = ConnectionClass.SQLConnection

        ' After inserting, the batch re-selects the new row by SCOPE_IDENTITY so the adapter can
        ' copy the database-assigned ID back into the DataTable row.
        sqlCmd.CommandText = "INSERT INTO " & strTableName & "([" & strFieldName & "], [Active])" & _
            " VALUES (@Code, @Active);" & GetBasicSelectCommand() & _
            " WHERE (" & strIDName & " = SCOPE_IDENTITY())"

        sqlCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Code", System.Data.SqlDbType.VarChar, 0, System.Data.ParameterDirection.Input, 0, 0, strFieldName, System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        sqlCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Active", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "Active", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))

        sqlDA.InsertCommand = sqlCmd
    End Sub

    Protected Overrides Sub SqlUpdateCommand()
        Dim sqlCmd As New SqlCommand

        sqlCmd.Connection = ConnectionClass.SQLConnection

        ' Uses the same original-value check as the delete, then re-reads the row by its current
        ' ID to refresh the DataTable row.
        sqlCmd.CommandText = "UPDATE " & strTableName & " SET [" & strFieldName & "] = @Code, [Active] = @Active" & _
            " WHERE (([" & strIDName & "] = @Original_ID) AND ([" & strFieldName & "] = @Original_Code)" & _
            " AND ([Active] = @Original_Active));" & GetBasicSelectCommand & _
            " WHERE (" & strIDName & " = @ID)"

        sqlCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Code", System.Data.SqlDbType.VarChar, 0, System.Data.ParameterDirection.Input, 0, 0, strFieldName, System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        sqlCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Active", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "Active", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        sqlCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_ID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, strIDName, System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        sqlCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Code", System.Data.SqlDbType.VarChar, 0, System.Data.ParameterDirection.Input, 0, 0, strFieldName, System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        sqlCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Active", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "Active", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        sqlCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ID", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, 0, 0, strIDName, System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))

        sqlDA.UpdateCommand = sqlCmd
    End Sub

    ''' <summary>
    ''' Column names and types mirror the parameters' source columns, so the adapter can map both
    ''' results and parameters onto this table.
    ''' </summary>
    Protected Overrides Sub CreateDataTable()
        localDT = New DataTable
        localDT.TableName = strTableName

        localDT.Columns.Add(strIDName, System.Type.GetType("System.Int32"))
        localDT.Columns.Add(strFieldName, System.Type.GetType("System.String"))
        localDT.Columns.Add("Active", System.Type.GetType("System.Boolean"))
    End Sub

    ''' <summary>
    ''' Each set appends to aSortOrders with no duplicate check. Unlike AddSortOrder, it leaves
    ''' SortOrder unchanged.
    ''' </summary>
    Public WriteOnly Property BasicSortOrder() As String
        Set(ByVal value As String)
            strSortOrder = value
            aSortOrders.Add(strSortOrder)
        End Set
    End Property

    Public WriteOnly Property FieldName() As String
        Set(ByVal value As String)
            strFieldName = value
            PrimaryKeyCodeName = value
        End Set
    End Property

    Public WriteOnly Property IDName() As String
        Set(ByVal value As String)
            strIDName = value
            PrimaryKeyFieldName = value
        End Set
    End Property

    Public WriteOnly Property TableName() As String
        Set(ByVal value As String)
            strTableName = value
        End Set
    End Property

    ''' <summary>
    ''' Used by the form: the value is both listed and made the current sort order.
    ''' </summary>
    Public WriteOnly Property AddSortOrder() As String
        Set(ByVal value As String)
            aSortOrders.Add(value)
            SortOrder = value
        End Set
    End Property

    ''' <summary>
    ''' Returns only the head of a query. For example, MaxRecords 100 and table TaxCodeTable give
    ''' "Select Top 100 * From TaxCodeTable", and callers append their own WHERE clause.
    ''' </summary>
    Protected Overrides Function GetBasicSelectCommand() As String
        Dim strSelectCommand As String = Space(0)
        ''NOTE:  This statement limits the record return to the MaxRecords value
        strSelectCommand = "Select Top " & MaxRecords.ToString & " * From " & strTableName
        Return strSelectCommand
    End Function

    Protected Overrides Function GetSqlSelectCommand() As SqlCommand
        Dim clsSelectCommand As New SqlCommand

        clsSelectCommand.Connection = ConnectionClass.SQLConnection

        Dim strSelectCommand As String = GetBasicSelectCommand()

        strSelectCommand &= " Where (" & strFieldName & " "
        Select Case TypeSearch
            Case "CONTAINS"
                strSelectCommand &= "Like '%' + @Criteria + '%') "
            Case "EXACT"
                strSelectCommand &= "= @Criteria) "
            Case "FIND FIRST"
                strSelectCommand &= ">= @Criteria) "
        End Select
        ' Concatenating with "" turns a Nothing criterion into an empty string. With FIND FIRST or
        ' CONTAINS, that matches every non-null code.
        clsSelectCommand.Parameters.AddWithValue("@Criteria", "" & Criteria)

        ' Any other filter, such as NO FILTER, adds no condition.
        Select Case Filter
            Case "ACTIVE"
                strSelectCommand &= " AND (Active = 1) "
        End Select

        strSelectCommand &= "Order By " & strFieldName & ";"
        clsSelectCommand.CommandText = strSelectCommand

        Return clsSelectCommand
    End Function
End Class
