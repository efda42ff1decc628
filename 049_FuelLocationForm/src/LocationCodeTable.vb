' Connects the LocationCodeTable database table to the inherited StandardClass browse-and-edit
' framework by overriding its hooks for building commands. The constructor fills the inherited
' lists of sort orders, filters and search types, and it names the key columns. CreateDataTable
' shapes the local DataTable. The three Sql*Command methods attach parameterised DELETE, INSERT
' and UPDATE commands to the inherited sqlDA, and each parameter is bound to a DataTable column
' through its source-column name. GetBasicSelectCommand supplies the shared SELECT prefix, which
' the insert refresh, the update refresh and GetSqlSelectCommand all extend. GetSqlSelectCommand
' turns the inherited TypeSearch, Criteria, Filter and SystemID values into the browse query.
Imports System.Data.SqlClient
Imports FuelStdMainBrowse
Imports FuelStdReport
Imports FuelConnection.ConnectionClass
Imports System.Windows.Forms
Imports FuelStandard
Imports FuelStandardClass
Imports FuelStrings
Imports FuelControls

''' <summary>
''' Supplies the location-specific SQL and table schema, while the inherited base class holds the
''' connection, the adapter, the local DataTable and the search state.
''' </summary>
Public Class LocationCodeTable
    Inherits FuelStandardClass.StandardClass

    ''' <summary>
    ''' Registers the choices offered for this table and names its key columns in the inherited
    ''' settings.
    ''' </summary>
    Public Sub New()

        aSortOrders.Add(clsSortOrders.LocationCode)

        ' These strings must match the literals tested in GetSqlSelectCommand exactly. Only
        ' "ACTIVE" adds a condition there, so "NO FILTER" simply leaves rows unfiltered.
        aFilters.Add("ACTIVE")
        aFilters.Add("NO FILTER")

        ' Each entry must equal one of the Case labels in GetSqlSelectCommand, otherwise no
        ' LocationCode comparison is appended to the query.
        aTypeSearches.Add("FIND FIRST")
        aTypeSearches.Add("EXACT")
        aTypeSearches.Add("CONTAINS")

        ' LocationID is the identity value used to find rows, and LocationCode is the user-facing
        ' code that searches run against.
        Me.PrimaryKeyFieldName = "LocationID"
        Me.PrimaryKeyCodeName = "LocationCode"
    End Sub

    ''' <summary>
    ''' Builds the adapter's DELETE, which removes a row only if every column still holds the value
    ''' it had when the row was loaded.
    ''' </summary>
    Protected Overrides Sub SqlDeleteCommand()
        Dim sqlCmd As New SqlCommand
        sqlCmd.Connection = SQLConnection
        ' Matching on all ten columns, not just LocationID, means a row changed by someone else
        ' since it was read is not deleted, because the statement matches no row.
        sqlCmd.CommandText = "DELETE FROM [LocationCodeTable] WHERE (([LocationID] = @Original_LocationID) AND ([SystemID] = @Original_SystemID) AND ([LocationCode] = @Original_LocationCode) AND ([Active] = @Original_Active) AND ([CompanyName] = @Original_CompanyName) AND ([Address] = @Original_Address) AND ([PhoneNumber] = @Original_PhoneNumber) AND ([FaxNumber] = @Original_FaxNumber) AND ([EMail] = @Original_EMail) AND ([Contact] = @Original_Contact));"
        With sqlCmd.Parameters
            ' DataRowVersion.Original makes each parameter read the row's value as loaded, so
            ' local edits made before a delete do not affect the match.
            .Add(New System.Data.SqlClient.SqlParameter("@Original_LocationID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "LocationID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Original_SystemID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "SystemID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Original_LocationCode", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "LocationCode", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Original_Active", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "Active", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Original_CompanyName", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "CompanyName", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Original_Address", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "Address", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Original_PhoneNumber", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "PhoneNumber", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Original_FaxNumber", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "FaxNumber", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Original_EMail", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "EMail", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Original_Contact", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "Contact", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        End With
        sqlDA.DeleteCommand = sqlCmd
    End Sub
    ''' <summary>
    ''' Builds the adapter's INSERT, which adds the row and then reads it straight back.
    ''' </summary>
    Protected Overrides Sub SqlInsertCommand()
        Dim sqlCmd As New SqlCommand
        sqlCmd.Connection = SQLConnection
        ' SCOPE_IDENTITY returns the identity created by this statement's INSERT, so the appended
        ' SELECT fetches the new row, including its generated LocationID, for the adapter to merge
        ' back.
        sqlCmd.CommandText = "INSERT INTO [LocationCodeTable] ([SystemID], [LocationCode], [Active], [CompanyName], [Address], [PhoneNumber], [FaxNumber], [EMail], [Contact]) VALUES (@SystemID, @LocationCode, @Active, @CompanyName, @Address, @PhoneNumber, @FaxNumber, @EMail, @Contact);" & GetBasicSelectCommand() & " WHERE (LocationID = SCOPE_IDENTITY())"
        With sqlCmd.Parameters
            ' LocationID is left out because the database generates it. Only the nine other
            ' columns are sent, each from the row's Current version.
            .Add(New System.Data.SqlClient.SqlParameter("@SystemID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "SystemID", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@LocationCode", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "LocationCode", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Active", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "Active", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Address", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "Address", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@PhoneNumber", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "PhoneNumber", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@FaxNumber", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "FaxNumber", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@EMail", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "EMail", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Contact", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "Contact", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            ' SqlClient binds parameters by name, so adding @CompanyName last does not matter.
            ' This is the only insert parameter declared with size 40 rather than 0.
            .Add(New System.Data.SqlClient.SqlParameter("@CompanyName", System.Data.SqlDbType.NVarChar, 40, System.Data.ParameterDirection.Input, 0, 0, "CompanyName", System.Data.DataRowVersion.Current, False, Space(0), "", "", ""))
        End With
        sqlDA.InsertCommand = sqlCmd
    End Sub
    ''' <summary>
    ''' Builds the adapter's UPDATE, which uses the same optimistic check as the delete and then
    ''' re-reads the saved row.
    ''' </summary>
    Protected Overrides Sub SqlUpdateCommand()
        Dim sqlCmd As New SqlCommand
        sqlCmd.Connection = SQLConnection
        ' SET takes the edited (Current) values, and WHERE requires the stored row to still equal
        ' the Original values. For example, if another user changed Contact after the load, no row
        ' matches and nothing is written. The trailing SELECT returns the row so the adapter can
        ' refresh it.
        sqlCmd.CommandText = "UPDATE [LocationCodeTable] SET [SystemID] = @SystemID, [LocationCode] = @LocationCode, [Active] = @Active, [CompanyName] = @CompanyName, [Address] = @Address, [PhoneNumber] = @PhoneNumber, [FaxNumber] = @FaxNumber, [EMail] = @EMail, [Contact] = @Contact WHERE (([LocationID] = @Original_LocationID) AND ([SystemID] = @Original_SystemID) AND ([LocationCode] = @Original_LocationCode) AND ([Active] = @Original_Active) AND ([CompanyName] = @Original_CompanyName) AND ([Address] = @Original_Address) AND ([PhoneNumber] = @Original_PhoneNumber) AND ([FaxNumber] = @Original_FaxNumber) AND ([EMail] = @Original_EMail) AND ([Contact] = @Original_Contact));" & GetBasicSelectCommand() & " WHERE (LocationID = @LocationID)"
        With sqlCmd.Parameters
            .Add(New System.Data.SqlClient.SqlParameter("@SystemID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "SystemID", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@LocationCode", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "LocationCode", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Active", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "Active", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@CompanyName", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "CompanyName", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Address", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "Address", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@PhoneNumber", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "PhoneNumber", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@FaxNumber", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "FaxNumber", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@EMail", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "EMail", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Contact", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "Contact", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            ' The @Original_ parameters feed only the WHERE clause and carry the values the row
            ' had when it was loaded.
            .Add(New System.Data.SqlClient.SqlParameter("@Original_LocationID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "LocationID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Original_SystemID", System.Data.SqlDbType.Int, 0, System.Data.ParameterDirection.Input, 0, 0, "SystemID", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Original_LocationCode", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "LocationCode", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Original_Active", System.Data.SqlDbType.Bit, 0, System.Data.ParameterDirection.Input, 0, 0, "Active", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Original_CompanyName", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "CompanyName", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Original_Address", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "Address", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Original_PhoneNumber", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "PhoneNumber", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Original_FaxNumber", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "FaxNumber", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Original_EMail", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "EMail", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New System.Data.SqlClient.SqlParameter("@Original_Contact", System.Data.SqlDbType.NVarChar, 0, System.Data.ParameterDirection.Input, 0, 0, "Contact", System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            ' @LocationID is used only by the refresh SELECT. It takes the Current version, which
            ' equals the original key because the SET never changes LocationID.
            .Add(New System.Data.SqlClient.SqlParameter("@LocationID", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, 0, 0, "LocationID", System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        End With
        sqlDA.UpdateCommand = sqlCmd
    End Sub
    ''' <summary>
    ''' Creates the local table with one typed column per database field. Int32, String and Boolean
    ''' correspond to the Int, NVarChar and Bit parameter types, and the column names are what the
    ''' parameters' source columns refer to.
    ''' </summary>
    Protected Overrides Sub CreateDataTable()
        localDT = New DataTable
        localDT.TableName = "LocationCodeTable"
        localDT.Columns.Add("LocationID", System.Type.GetType("System.Int32"))
        localDT.Columns.Add("SystemID", System.Type.GetType("System.Int32"))
        localDT.Columns.Add("LocationCode", System.Type.GetType("System.String"))
        localDT.Columns.Add("CompanyName", System.Type.GetType("System.String"))
        localDT.Columns.Add("Address", System.Type.GetType("System.String"))
        localDT.Columns.Add("Email", System.Type.GetType("System.String"))
        localDT.Columns.Add("Contact", System.Type.GetType("System.String"))
        localDT.Columns.Add("Active", System.Type.GetType("System.Boolean"))
        localDT.Columns.Add("PhoneNumber", System.Type.GetType("System.String"))
        localDT.Columns.Add("FaxNumber", System.Type.GetType("System.String"))
    End Sub

    ''' <summary>
    ''' Returns the unfiltered SELECT prefix, capped at MaxRecords rows. With MaxRecords = 100 it
    ''' yields "Select Top 100 * From LocationCodeTable ". The trailing space lets callers append a
    ''' WHERE clause directly. In the insert and update refreshes, the cap has no effect because the
    ''' key matches at most one row.
    ''' </summary>
    Protected Overrides Function GetBasicSelectCommand() As String
        Dim sCMD As String = Space(0)
        sCMD = "Select Top " & MaxRecords.ToString & " * From LocationCodeTable "
        Return sCMD
    End Function

    ''' <summary>
    ''' Builds the browse query from the inherited search state: a LocationCode test chosen by
    ''' TypeSearch, the SystemID scope, the optional active filter, and ordering by code.
    ''' </summary>
    Protected Overrides Function GetSqlSelectCommand() As SqlCommand
        Dim sqlCmd As New SqlCommand
        sqlCmd.Connection = SQLConnection
        Dim sCMD As String
        sCMD = GetBasicSelectCommand()
        sCMD = sCMD & " Where (LocationCode "
        ' CONTAINS matches the criterion anywhere in the code, EXACT needs equality, and FIND
        ' FIRST returns codes at or after the criterion. Combined with the ordering below, FIND
        ' FIRST starts the list at the first code not less than the one typed.
        Select Case TypeSearch
            Case "CONTAINS"
                sCMD = sCMD & " Like '%' + @Criteria + '%') "
            Case "EXACT"
                sCMD = sCMD & " = @Criteria) "
            Case "FIND FIRST"
                sCMD = sCMD & " >= @Criteria) "
        End Select
        ' The criterion always goes in as a parameter, even for LIKE, where the % wildcards are
        ' joined on the server side. A Nothing Criteria is sent as an empty string, so the
        ' comparison is never made against NULL.
        sqlCmd.Parameters.AddWithValue("@Criteria", If(Criteria, String.Empty))
        ' Restricts the results to the current SystemID. Its integer value is written straight
        ' into the text, for example " AND (SystemID = 3) ".
        sCMD = sCMD & " AND (SystemID = " & SystemID.ToString & ") "
        ' With Filter "ACTIVE", inactive locations are dropped. Any other filter value adds no
        ' condition.
        If Filter = "ACTIVE" Then sCMD = sCMD & " AND (Active = 1) "
        ' For TypeSearch "FIND FIRST", Criteria "B", SystemID 3, Filter "ACTIVE" and MaxRecords
        ' 100, the final text is "Select Top 100 * From LocationCodeTable  Where (LocationCode  >=
        ' @Criteria)  AND (SystemID = 3)  AND (Active = 1) Order By LocationCode;".
        sCMD = sCMD & "Order By LocationCode;"
        sqlCmd.CommandText = sCMD
        Return sqlCmd
    End Function

End Class
