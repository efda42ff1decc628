' Defines the vendor code table's data layer on top of StandardClass: the constructor registers
' the sort, filter and search choices and the key column names, CreateDataTable builds the
' in-memory schema, and the Sql*Command overrides build the insert, update and delete commands and
' attach them to the inherited adapter sqlDA. GetBasicSelectCommand supplies the shared column
' list. GetSqlSelectCommand extends it with a WHERE and ORDER BY, and the insert and update
' commands append it so the saved row is read back in the same batch. Update and delete match
' every original column value except Notes, so a row that changed since it was loaded is not
' touched.
Imports FuelStandardClass
Imports FuelStandard
Imports System.Windows.Forms
Imports FuelStrings
Imports FuelConnection
Imports System.Data
Imports System.Data.SqlClient
Imports FuelStdReport
Public Class VendorCodeTable
    Inherits StandardClass
    'SORT ORDERS - BASE DATA TABLE
    '-----------------------------
    'REQUIRED
    Public Sub New()
        'SORT/FILTER/SEARCH COLUMNS (VALUES)
        'BASE DATA TABLES
        aSortOrders.Add(clsSortOrders.VendorCode)
        ' Filter strings must match the Case labels in GetSqlSelectCommand exactly; "ACTIVE" adds
        ' an Active = 1 condition there, while "NO FILTER" has no Case and so adds no condition at
        ' all.
        aFilters.Add("ACTIVE")
        aFilters.Add("NO FILTER")
        ' Each search type string is tested by name in GetSqlSelectCommand, so renaming one here
        ' without changing the matching Case there changes how the WHERE clause is built.
        aTypeSearches.Add("FIND FIRST")
        aTypeSearches.Add("EXACT")
        aTypeSearches.Add("CONTAINS")
        'REQUIRED BASE DATA TABLES
        PrimaryKeyFieldName = "VendorID"
        ' VendorCode is also the column that GetSqlSelectCommand searches and orders by, so the
        ' code column doubles as the lookup and sort key.
        PrimaryKeyCodeName = "VendorCode"

    End Sub
    'SQL COMMANDS - BASE DATA
    '------------------------

    'REQUIRED
    Protected Overrides Sub SqlDeleteCommand()
        ' All commands share ConnectionClass.SQLConnection rather than opening their own
        ' connection.
        Dim sqlMyDeleteCommand As SqlCommand = New SqlCommand
        sqlMyDeleteCommand.Connection = ConnectionClass.SQLConnection
        ' The WHERE clause compares the loaded value of every column except Notes, giving
        ' optimistic concurrency: if any of these columns changed on the server since the row was
        ' read, no row matches and nothing is deleted. Notes is left out because it is sent as the
        ' SQL Server text type, which cannot be compared with the = operator.
        sqlMyDeleteCommand.CommandText = "DELETE FROM [VendorCodeTable] WHERE (([VendorID] = @Original_VendorID) AND ([VendorCode] = @Original_VendorCode) AND ([Active] = @Original_Active) AND ([VendorNumber] = @Original_VendorNumber) AND ([VendorPO] = @Original_VendorPO) AND ([VendorName] = @Original_VendorName) AND ([Address1] = @Original_Address1) AND ([Address2] = @Original_Address2) AND ([City] = @Original_City) AND ([State] = @Original_State) AND ([PostalCode] = @Original_PostalCode) AND ([Country] = @Original_Country) AND ([Contact] = @Original_Contact) AND ([Phone] = @Original_Phone) AND ([Fax] = @Original_Fax) AND ([NightPhone] = @Original_NightPhone) AND ([EMail] = @Original_EMail) AND ([FederalID] = @Original_FederalID))"
        With sqlMyDeleteCommand.Parameters
            ' DataRowVersion.Original makes the adapter fill each parameter from the row's values
            ' as loaded, not as edited. A size of 0 lets the provider size the value itself, and
            ' the source column name ties each parameter to a DataTable column.
            .Add(New SqlParameter("@Original_VendorID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "VendorID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_VendorCode", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "VendorCode", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Active", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "Active", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_VendorNumber", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "VendorNumber", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_VendorPO", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "VendorPO", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_VendorName", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "VendorName", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Address1", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Address1", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Address2", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Address2", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_City", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "City", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_State", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "State", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_PostalCode", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "PostalCode", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Country", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Country", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Contact", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Contact", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Phone", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Phone", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Fax", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Fax", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_NightPhone", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "NightPhone", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_EMail", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "EMail", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_FederalID", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "FederalID", DataRowVersion.Original, False, Nothing, "", "", ""))
        End With
        ' The adapter runs this command for each row in the Deleted state when its Update is
        ' called.
        sqlDA.DeleteCommand = sqlMyDeleteCommand

    End Sub

    'REQUIRED
    Protected Overrides Sub SqlInsertCommand()
        Dim sqlMyInsertCommand As SqlCommand = New SqlCommand
        sqlMyInsertCommand.Connection = ConnectionClass.SQLConnection
        ' VendorID is not inserted, because the server generates it. The appended select in the
        ' same batch, filtered on SCOPE_IDENTITY(), returns the new row, so the adapter can copy
        ' the generated VendorID and any server defaults back into the DataRow.
        ' GetBasicSelectCommand ends with a space, so " WHERE" can be appended directly.
        sqlMyInsertCommand.CommandText = "INSERT INTO [VendorCodeTable] ([VendorCode], [Active], [VendorNumber], [VendorPO], [VendorName], [Address1], [Address2], [City], [State], [PostalCode], [Country], [Contact], [Phone], [Fax], [NightPhone], [EMail], [FederalID], [Notes]) VALUES (@VendorCode, @Active, @VendorNumber, @VendorPO, @VendorName, @Address1, @Address2, @City, @State, @PostalCode, @Country, @Contact, @Phone, @Fax, @NightPhone, @EMail, @FederalID, @Notes);" & GetBasicSelectCommand() & " WHERE (VendorID = SCOPE_IDENTITY())"
        With sqlMyInsertCommand.Parameters
            ' Insert parameters use DataRowVersion.Current, so they carry the values as edited in
            ' the DataTable.
            .Add(New SqlParameter("@VendorCode", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "VendorCode", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Active", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "Active", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@VendorNumber", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "VendorNumber", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@VendorPO", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "VendorPO", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@VendorName", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "VendorName", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Address1", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Address1", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Address2", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Address2", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@City", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "City", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@State", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "State", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@PostalCode", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "PostalCode", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Country", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Country", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Contact", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Contact", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Phone", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Phone", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Fax", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Fax", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@NightPhone", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "NightPhone", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@EMail", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "EMail", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@FederalID", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "FederalID", DataRowVersion.Current, False, Nothing, "", "", ""))
            ' Notes is sent as SqlDbType.Text to match the server column, which is why it appears
            ' in SET and INSERT lists but never in a WHERE comparison.
            .Add(New SqlParameter("@Notes", SqlDbType.Text, 0, ParameterDirection.Input, 0, 0, "Notes", DataRowVersion.Current, False, Nothing, "", "", ""))
        End With
        ' The adapter runs this command for each row in the Added state during Update.
        sqlDA.InsertCommand = sqlMyInsertCommand

    End Sub

    'REQUIRED
    Protected Overrides Sub SqlUpdateCommand()
        Dim sqlMyUpdateCommand As SqlCommand = New SqlCommand
        sqlMyUpdateCommand.Connection = ConnectionClass.SQLConnection
        ' SET writes every column except the key, while the WHERE clause uses the same
        ' original-value matching as the delete command. The trailing select uses @VendorID, the
        ' current key value, to return the saved row so the DataRow is refreshed with what the
        ' server stored.
        sqlMyUpdateCommand.CommandText = "UPDATE [VendorCodeTable] SET [VendorCode] = @VendorCode, [Active] = @Active, [VendorNumber] = @VendorNumber, [VendorPO] = @VendorPO, [VendorName] = @VendorName, [Address1] = @Address1, [Address2] = @Address2, [City] = @City, [State] = @State, [PostalCode] = @PostalCode, [Country] = @Country, [Contact] = @Contact, [Phone] = @Phone, [Fax] = @Fax, [NightPhone] = @NightPhone, [EMail] = @EMail, [FederalID] = @FederalID, [Notes] = @Notes WHERE (([VendorID] = @Original_VendorID) AND ([VendorCode] = @Original_VendorCode) AND ([Active] = @Original_Active) AND ([VendorNumber] = @Original_VendorNumber) AND ([VendorPO] = @Original_VendorPO) AND ([VendorName] = @Original_VendorName) AND ([Address1] = @Original_Address1) AND ([Address2] = @Original_Address2) AND ([City] = @Original_City) AND ([State] = @Original_State) AND ([PostalCode] = @Original_PostalCode) AND ([Country] = @Original_Country) AND ([Contact] = @Original_Contact) AND ([Phone] = @Original_Phone) AND ([Fax] = @Original_Fax) AND ([NightPhone] = @Original_NightPhone) AND ([EMail] = @Original_EMail) AND ([FederalID] = @Original_FederalID));" & GetBasicSelectCommand() & " WHERE (VendorID = @VendorID)"
        With sqlMyUpdateCommand.Parameters
            ' New values come from the Current row version, while the @Original_ parameters below
            ' come from the Original version, so the same DataRow feeds both sides of the
            ' comparison.
            .Add(New SqlParameter("@VendorCode", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "VendorCode", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Active", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "Active", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@VendorNumber", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "VendorNumber", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@VendorPO", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "VendorPO", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@VendorName", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "VendorName", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Address1", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Address1", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Address2", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Address2", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@City", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "City", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@State", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "State", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@PostalCode", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "PostalCode", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Country", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Country", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Contact", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Contact", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Phone", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Phone", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Fax", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Fax", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@NightPhone", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "NightPhone", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@EMail", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "EMail", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@FederalID", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "FederalID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Notes", SqlDbType.Text, 0, ParameterDirection.Input, 0, 0, "Notes", DataRowVersion.Current, False, Nothing, "", "", ""))
            ' SqlClient binds parameters by name, so the order of these Add calls does not have to
            ' follow the order of the placeholders in the command text.
            .Add(New SqlParameter("@Original_VendorID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "VendorID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_VendorCode", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "VendorCode", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Active", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "Active", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_VendorNumber", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "VendorNumber", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_VendorPO", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "VendorPO", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_VendorName", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "VendorName", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Address1", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Address1", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Address2", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Address2", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_City", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "City", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_State", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "State", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_PostalCode", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "PostalCode", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Country", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Country", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Contact", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Contact", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Phone", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Phone", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Fax", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "Fax", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_NightPhone", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "NightPhone", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_EMail", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "EMail", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_FederalID", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "FederalID", DataRowVersion.Original, False, Nothing, "", "", ""))
            ' @VendorID feeds only the trailing select; its size of 4 is the byte width of an Int.
            .Add(New SqlParameter("@VendorID", SqlDbType.Int, 4, ParameterDirection.Input, 0, 0, "VendorID", DataRowVersion.Current, False, Nothing, "", "", ""))
        End With
        ' The adapter runs this command for each row in the Modified state during Update.
        sqlDA.UpdateCommand = sqlMyUpdateCommand

    End Sub

    'REQUIRED
    Protected Overrides Sub CreateDataTable()
        ' Builds the empty schema the base class works with; column names are what the adapter
        ' parameters' source columns and the selected field names refer to, so renaming one here
        ' has to be matched there.
        localDT = New DataTable("VendorCodeTable")
        ' Type.GetType with a full framework type name resolves to the CLR type, here Integer; the
        ' later columns use String and Boolean in the same way.
        localDT.Columns.Add("VendorID", Type.GetType("System.Int32"))
        localDT.Columns.Add("VendorCode", Type.GetType("System.String"))
        localDT.Columns.Add("Active", Type.GetType("System.Boolean"))
        localDT.Columns.Add("VendorNumber", Type.GetType("System.String"))
        localDT.Columns.Add("VendorPO", Type.GetType("System.String"))
        localDT.Columns.Add("VendorName", Type.GetType("System.String"))
        localDT.Columns.Add("Address1", Type.GetType("System.String"))
        localDT.Columns.Add("Address2", Type.GetType("System.String"))
        localDT.Columns.Add("City", Type.GetType("System.String"))
        localDT.Columns.Add("State", Type.GetType("System.String"))
        localDT.Columns.Add("PostalCode", Type.GetType("System.String"))
        localDT.Columns.Add("Country", Type.GetType("System.String"))
        localDT.Columns.Add("Contact", Type.GetType("System.String"))
        localDT.Columns.Add("Phone", Type.GetType("System.String"))
        localDT.Columns.Add("Fax", Type.GetType("System.String"))
        localDT.Columns.Add("NightPhone", Type.GetType("System.String"))
        localDT.Columns.Add("Email", Type.GetType("System.String"))
        localDT.Columns.Add("FederalID", Type.GetType("System.String"))
        localDT.Columns.Add("Notes", Type.GetType("System.String"))

    End Sub

    'REQUIRED
    Protected Overrides Function GetBasicSelectCommand() As String
        ' The select text is rebuilt on every call, so a change to MaxRecords takes effect the
        ' next time any command is created.
        Dim strSelect As String = Space(0)
        'TOP
        strSelect = "Select Top " & MaxRecords.ToString & " VendorCodeTable.VendorID, VendorCodeTable.VendorCode, VendorCodeTable.Active, VendorCodeTable.VendorName, VendorCodeTable.VendorNumber, VendorCodeTable.VendorPO, VendorCodeTable.Address1, VendorCodeTable.Address2, VendorCodeTable.City, VendorCodeTable.State, VendorCodeTable.PostalCode, VendorCodeTable.Country, VendorCodeTable.Contact, VendorCodeTable.Phone, VendorCodeTable.Fax, VendorCodeTable.NightPhone, VendorCodeTable.Email, VendorCodeTable.FederalID, VendorCodeTable.Notes From VendorCodeTable "
        ' With a MaxRecords of 500 this returns "Select Top 500 VendorCodeTable.VendorID, ... From
        ' VendorCodeTable " with a trailing space, which is what lets the insert, update and
        ' search code append " WHERE" or " Where" without adding a separator of their own. The
        ' same row cap applies to the read-back selects, but those filter on one key and return at
        ' most one row.
        GetBasicSelectCommand = strSelect

    End Function

    'REQUIRED
    Protected Overrides Function GetSqlSelectCommand() As System.Data.SqlClient.SqlCommand
        ' Builds the search query from the inherited TypeSearch, Criteria and Filter values; the
        ' command is only returned here, not executed.
        Dim sqlMySelect As SqlCommand = New SqlCommand
        sqlMySelect.Connection = ConnectionClass.SQLConnection
        ' Starts from the shared column list so search results have the same shape as the rows
        ' returned after insert and update.
        Dim strSelect As String = GetBasicSelectCommand()
        'WHERE
        strSelect += " Where (VendorCodeTable.VendorCode "
        ' The opening parenthesis added above is closed by each Case. For a criteria of "AB":
        ' CONTAINS matches any code with AB anywhere, such as "XABY"; EXACT matches only "AB";
        ' FIND FIRST matches "AB" and every code that sorts after it, such as "AC" or "B1", so
        ' together with the ORDER BY the list starts at the first code at or past the typed text.
        Select Case TypeSearch
            Case "CONTAINS"
                ' Under LIKE, any % or _ the user types inside Criteria also acts as a wildcard,
                ' because only the surrounding % signs are added here.
                strSelect += " Like '%' + @Criteria + '%') "
            Case "EXACT"
                strSelect += " = @Criteria) "
            Case "FIND FIRST"
                strSelect += " >= @Criteria) "
        End Select
        ' The criteria goes in as a parameter value rather than as SQL text, so quotes in the
        ' user's input are treated as data. A Nothing criteria becomes an empty string: FIND FIRST
        ' then returns every code, since all are >= '', CONTAINS returns every non-null code, and
        ' EXACT returns only codes that are empty.
        sqlMySelect.Parameters.AddWithValue("@Criteria", If(Criteria, String.Empty))
        'FILTER
        Select Case Filter
            ' Only "ACTIVE" narrows the result; any other filter value, including "NO FILTER",
            ' leaves all rows eligible.
            Case "ACTIVE"
                strSelect += " AND (VendorCodeTable.Active = 1) "
        End Select
        'ORDER BY
        strSelect += "Order By VendorCodeTable.VendorCode;"

        ' The ORDER BY on VendorCode is what lets FIND FIRST act as a position-to search: the
        ' first row returned is the closest code at or after the criteria.
        sqlMySelect.CommandText = strSelect
        ' The caller receives the command with its parameter already set and is responsible for
        ' executing it.
        GetSqlSelectCommand = sqlMySelect

    End Function

End Class
