' Maps employee master records between SQL Server and an in-memory DataTable, supplying the table
' schema and the select, insert, update and delete commands that an inherited data adapter, sqlDA,
' runs. The constructor registers the sort orders, filters and search types that
' GetSqlSelectCommand later reads back through SortOrder, Filter and TypeSearch to build a
' filtered, ordered query limited to the current SystemID. The insert and update statements each
' end with a select of the affected row built from GetBasicSelectCommand, so the adapter can
' refresh the row with its identity value and its joined department and location codes. The update
' and delete statements match on the original value of every column except Notes, so they affect
' no row if the stored row changed after it was read. All commands use the shared
' ConnectionClass.SQLConnection.
Option Explicit On

Imports FuelStandardClass
Imports FuelConnection
Imports FuelStrings
Imports FuelStandard

Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.StrongTypingException
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient


''' <summary>
''' Only the parts that differ per table are supplied here: the column list, the SQL text and how
''' each parameter maps to a DataTable column. The base class owns the adapter, the local table and
''' the search state that these overrides read and fill.
''' </summary>
Public Class EmployeeTable

    Inherits StandardClass

    ''' <summary>
    ''' Fills the option lists inherited from the base class and names the key columns. The strings
    ''' added here must match the literals that GetSqlSelectCommand tests, or a chosen option falls
    ''' through to that method's default branch.
    ''' </summary>
    Sub New()

        ' Each entry here is a value that GetSqlSelectCommand handles with its own WHERE column
        ' and ORDER BY. EmployeeCode goes first and is also the behaviour of both Case Else
        ' branches, so any other value searches and sorts by employee code.
        With aSortOrders
            .Add(clsSortOrders.EmployeeCode)
            .Add(clsSortOrders.DepartmentCode)
            .Add(clsSortOrders.LocationCode)
            .Add(clsSortOrders.BirthDate)
        End With

        ' "ACTIVE" is the only filter value the query tests. "NO FILTER", or any other value, adds
        ' no condition, so both active and inactive employees are returned.
        With aFilters
            .Add("ACTIVE")
            .Add("NO FILTER")
        End With

        ' "CONTAINS" and "EXACT" are matched literally in GetSqlSelectCommand. "FIND FIRST" has no
        ' case of its own and is served by the Case Else branch, which returns codes at or after
        ' the criteria.
        With aTypeSearches
            .Add("FIND FIRST")
            .Add("EXACT")
            .Add("CONTAINS")
        End With

        ' Both names must match column names created in CreateDataTable. EmployeeID is also the
        ' column that the insert's SCOPE_IDENTITY select and the update's @EmployeeID parameter
        ' rely on.
        Me.PrimaryKeyFieldName = "EmployeeID"
        Me.PrimaryKeyCodeName = "EmployeeCode"

    End Sub

    Protected Overrides Sub SqlDeleteCommand()
        Dim CommandText As String
        Dim sqlCmd As New SqlCommand
        sqlCmd.Connection = ConnectionClass.SQLConnection

        ' The license delete comes first in the same command text, so an employee's license rows
        ' are gone before the master row is removed. It is keyed only on EmployeeID and carries
        ' none of the concurrency conditions that the second statement uses.
        sqlCmd.CommandText = "Delete From EmployeeLicenseTable Where (EmployeeID = @Original_EmployeeID);"

        ' Optimistic concurrency check: the row is deleted only if every listed column still holds
        ' the value read originally. Only the three date columns have an IS NULL alternative, so a
        ' NULL original date still matches a NULL stored date. Notes is not compared.
        CommandText = "DELETE FROM [EmployeeMasterTable] WHERE (([EmployeeID] = @Original_EmployeeID) AND ([SystemID] = @Original_SystemID) AND ([EmployeeCode] = @Original_EmployeeCode) AND ([ActiveEmployee] = @Original_ActiveEmployee) AND ([EmployeeNumber] = @Original_EmployeeNumber) AND ([FirstName] = @Original_FirstName) AND ([MiddleInitial] = @Original_MiddleInitial) AND ([LastName] = @Original_LastName) AND ([Title] = @Original_Title) AND ([Address] = @Original_Address) AND ([City] = @Original_City) AND ([State] = @Original_State) AND ([PostalCode] = @Original_PostalCode) AND ([Country] = @Original_Country) AND ([EmergencyContact] = @Original_EmergencyContact) AND ([EmergencyPhone] = @Original_EmergencyPhone) AND ([HomePhone] = @Original_HomePhone) AND ([WorkPhone] = @Original_WorkPhone) AND ([PhoneExtension] = @Original_PhoneExtension) AND ([CellPhone] = @Original_CellPhone) AND ([PagerPhone] = @Original_PagerPhone) AND ([EMail] = @Original_EMail) AND ([DepartmentID] = @Original_DepartmentID) AND ([LocationID] = @Original_LocationID) AND ([SocialSecurityNumber] = @Original_SocialSecurityNumber) AND (([BirthDate] = @Original_BirthDate) OR (@Original_BirthDate IS NULL AND [BirthDate] IS NULL)) AND (([DateHired] = @Original_DateHired) OR (@Original_DateHired IS NULL AND [DateHired] IS NULL)) AND (([DateTerminated] = @Original_DateTerminated) OR (@Original_DateTerminated IS NULL AND [DateTerminated] IS NULL)))"
        ' Appends with += instead of assigning, so the master delete follows the license delete
        ' that is already in CommandText. The license statement ends with a semicolon, which is
        ' what separates the two statements.
        sqlCmd.CommandText += CommandText

        ' Each parameter's source column is read from DataRowVersion.Original, the value as
        ' loaded. That is the value the WHERE clause compares against, not any edit made since.
        With sqlCmd.Parameters
            ' In this constructor's argument order, size, precision and scale are 0, the source
            ' column names the DataTable column to read and the last four arguments carry no
            ' value. The adapter fills the value per row at run time.
            .Add(New SqlParameter("@Original_EmployeeID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "EmployeeID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_SystemID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_EmployeeCode", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "EmployeeCode", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_ActiveEmployee", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "ActiveEmployee", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_EmployeeNumber", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "EmployeeNumber", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_FirstName", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "FirstName", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_MiddleInitial", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "MiddleInitial", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_LastName", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "LastName", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Title", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "Title", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Address", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "Address", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_City", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "City", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_State", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "State", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_PostalCode", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "PostalCode", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Country", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "Country", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_EmergencyContact", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "EmergencyContact", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_EmergencyPhone", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "EmergencyPhone", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_HomePhone", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "HomePhone", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_WorkPhone", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "WorkPhone", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_PhoneExtension", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "PhoneExtension", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_CellPhone", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "CellPhone", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_PagerPhone", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "PagerPhone", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_EMail", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "EMail", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_DepartmentID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "DepartmentID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_LocationID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "LocationID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_SocialSecurityNumber", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "SocialSecurityNumber", DataRowVersion.Original, False, Nothing, "", "", ""))
            ' These three original-date parameters appear twice in the WHERE clause, once in the
            ' equality and once in the IS NULL test. A DBNull original value therefore selects the
            ' second branch.
            .Add(New SqlParameter("@Original_BirthDate", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "BirthDate", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_DateHired", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "DateHired", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_DateTerminated", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "DateTerminated", DataRowVersion.Original, False, Nothing, "", "", ""))
        End With
        ' Only registers the command. It runs when the adapter updates a row in Deleted state, and
        ' ADO.NET raises a DBConcurrencyException if the batch reports zero affected rows.
        sqlDA.DeleteCommand = sqlCmd
    End Sub

    ''' <summary>
    ''' Builds an INSERT followed by a select of the new row, so one round trip both stores the
    ''' employee and returns the server's version of it, including the generated EmployeeID.
    ''' </summary>
    Protected Overrides Sub SqlInsertCommand()
        Dim CommandText As String
        Dim sqlCmd As New SqlCommand
        sqlCmd.Connection = ConnectionClass.SQLConnection

        ' EmployeeID is not in the column list because the server generates it. DepartmentCode and
        ' LocationCode are left out too, since they exist only through the joins in the select.
        CommandText = "INSERT INTO [EmployeeMasterTable] ([SystemID], [EmployeeCode], [ActiveEmployee], [EmployeeNumber], [FirstName], [MiddleInitial], [LastName], [Title], [Address], [City], [State], [PostalCode], [Country], [EmergencyContact], [EmergencyPhone], [HomePhone], [WorkPhone], [PhoneExtension], [CellPhone], [PagerPhone], [EMail], [DepartmentID], [LocationID], [SocialSecurityNumber], [Notes], [BirthDate], [DateHired], [DateTerminated]) VALUES (@SystemID, @EmployeeCode, @ActiveEmployee, @EmployeeNumber, @FirstName, @MiddleInitial, @LastName, @Title, @Address, @City, @State, @PostalCode, @Country, @EmergencyContact, @EmergencyPhone, @HomePhone, @WorkPhone, @PhoneExtension, @CellPhone, @PagerPhone, @EMail, @DepartmentID, @LocationID, @SocialSecurityNumber, @Notes, @BirthDate, @DateHired, @DateTerminated);"
        ' SCOPE_IDENTITY() returns the identity just created in this scope, so the trailing select
        ' reads back exactly the inserted row. Because the select uses inner joins, the row comes
        ' back only if its DepartmentID and LocationID exist in the code tables.
        sqlCmd.CommandText = CommandText & Me.GetBasicSelectCommand & " WHERE (EmployeeID = SCOPE_IDENTITY())"

        With sqlCmd.Parameters
            ' Insert parameters read DataRowVersion.Current, because a new row has no original
            ' version to compare against.
            .Add(New SqlClient.SqlParameter("@SystemID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@EmployeeCode", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "EmployeeCode", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@ActiveEmployee", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "ActiveEmployee", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@EmployeeNumber", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "EmployeeNumber", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@FirstName", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "FirstName", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@MiddleInitial", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "MiddleInitial", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@LastName", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "LastName", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Title", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "Title", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Address", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "Address", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@City", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "City", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@State", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "State", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@PostalCode", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "PostalCode", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Country", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "Country", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@EmergencyContact", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "EmergencyContact", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@EmergencyPhone", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "EmergencyPhone", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@HomePhone", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "HomePhone", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@WorkPhone", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "WorkPhone", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@PhoneExtension", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "PhoneExtension", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@CellPhone", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "CellPhone", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@PagerPhone", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "PagerPhone", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@EMail", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "EMail", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@DepartmentID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "DepartmentID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@LocationID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "LocationID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@SocialSecurityNumber", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "SocialSecurityNumber", DataRowVersion.Current, False, Nothing, "", "", ""))
            ' Notes uses the Text type here and in the update. It has no Original_ counterpart
            ' because no statement compares it.
            .Add(New SqlParameter("@Notes", SqlDbType.Text, 0, ParameterDirection.Input, 0, 0, "Notes", DataRowVersion.Current, False, Nothing, "", "", ""))
            ' This uses the shorter SqlParameter overload, whose fifth argument is isNullable and
            ' whose last argument is the value. It binds BirthDate from the current row version
            ' the same way as the other parameters.
            .Add(New SqlParameter("@BirthDate", SqlDbType.DateTime, 0, ParameterDirection.Input, False, 0, 0, "BirthDate", DataRowVersion.Current, Nothing))
            .Add(New SqlParameter("@DateHired", SqlDbType.DateTime, 0, ParameterDirection.Input, False, 0, 0, "DateHired", DataRowVersion.Current, Nothing))
            .Add(New SqlParameter("@DateTerminated", SqlDbType.DateTime, 0, ParameterDirection.Input, False, 0, 0, "DateTerminated", DataRowVersion.Current, Nothing))
        End With
        ' When the adapter inserts a row, the row returned by the trailing select is copied back
        ' into the DataRow, which gives the local row its EmployeeID and code columns.
        sqlDA.InsertCommand = sqlCmd
    End Sub

    ''' <summary>
    ''' Builds an UPDATE that writes every current value and then selects the row again. It carries
    ''' two sets of parameters: Current values for SET, and Original values for the concurrency
    ''' WHERE.
    ''' </summary>
    Protected Overrides Sub SqlUpdateCommand()
        Dim CommandText As String
        Dim sqlCmd As New SqlCommand
        sqlCmd.Connection = ConnectionClass.SQLConnection

        ' The WHERE clause is the same column-by-column check as the delete, so an update made
        ' elsewhere in the meantime leaves zero rows affected. The adapter then raises a
        ' DBConcurrencyException instead of overwriting it.
        CommandText = "UPDATE [EmployeeMasterTable] SET [SystemID] = @SystemID, [EmployeeCode] = @EmployeeCode, [ActiveEmployee] = @ActiveEmployee, [EmployeeNumber] = @EmployeeNumber, [FirstName] = @FirstName, [MiddleInitial] = @MiddleInitial, [LastName] = @LastName, [Title] = @Title, [Address] = @Address, [City] = @City, [State] = @State, [PostalCode] = @PostalCode, [Country] = @Country, [EmergencyContact] = @EmergencyContact, [EmergencyPhone] = @EmergencyPhone, [HomePhone] = @HomePhone, [WorkPhone] = @WorkPhone, [PhoneExtension] = @PhoneExtension, [CellPhone] = @CellPhone, [PagerPhone] = @PagerPhone, [EMail] = @EMail, [DepartmentID] = @DepartmentID, [LocationID] = @LocationID, [SocialSecurityNumber] = @SocialSecurityNumber, [Notes] = @Notes, [BirthDate] = @BirthDate, [DateHired] = @DateHired, [DateTerminated] = @DateTerminated WHERE (([EmployeeID] = @Original_EmployeeID) AND ([SystemID] = @Original_SystemID) AND ([EmployeeCode] = @Original_EmployeeCode) AND ([ActiveEmployee] = @Original_ActiveEmployee) AND ([EmployeeNumber] = @Original_EmployeeNumber) AND ([FirstName] = @Original_FirstName) AND ([MiddleInitial] = @Original_MiddleInitial) AND ([LastName] = @Original_LastName) AND ([Title] = @Original_Title) AND ([Address] = @Original_Address) AND ([City] = @Original_City) AND ([State] = @Original_State) AND ([PostalCode] = @Original_PostalCode) AND ([Country] = @Original_Country) AND ([EmergencyContact] = @Original_EmergencyContact) AND ([EmergencyPhone] = @Original_EmergencyPhone) AND ([HomePhone] = @Original_HomePhone) AND ([WorkPhone] = @Original_WorkPhone) AND ([PhoneExtension] = @Original_PhoneExtension) AND ([CellPhone] = @Original_CellPhone) AND ([PagerPhone] = @Original_PagerPhone) AND ([EMail] = @Original_EMail) AND ([DepartmentID] = @Original_DepartmentID) AND ([LocationID] = @Original_LocationID) AND ([SocialSecurityNumber] = @Original_SocialSecurityNumber) AND (([BirthDate] = @Original_BirthDate) OR (@Original_BirthDate IS NULL AND [BirthDate] IS NULL)) AND (([DateHired] = @Original_DateHired) OR (@Original_DateHired IS NULL AND [DateHired] IS NULL)) AND (([DateTerminated] = @Original_DateTerminated) OR (@Original_DateTerminated IS NULL AND [DateTerminated] IS NULL)));"
        ' The refresh select is keyed on @EmployeeID, the current key. It returns the stored row,
        ' with DepartmentCode and LocationCode recomputed if DepartmentID or LocationID changed.
        sqlCmd.CommandText = CommandText & Me.GetBasicSelectCommand & " WHERE (EmployeeID = @EmployeeID)"

        With sqlCmd.Parameters
            ' SET parameters come first and read DataRowVersion.Current. SQL Server binds
            ' parameters by name, so their position in the collection does not have to follow the
            ' SQL text.
            .Add(New SqlParameter("@SystemID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@EmployeeCode", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "EmployeeCode", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@ActiveEmployee", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "ActiveEmployee", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@EmployeeNumber", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "EmployeeNumber", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@FirstName", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "FirstName", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@MiddleInitial", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "MiddleInitial", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@LastName", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "LastName", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Title", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "Title", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Address", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "Address", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@City", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "City", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@State", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "State", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@PostalCode", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "PostalCode", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Country", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "Country", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@EmergencyContact", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "EmergencyContact", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@EmergencyPhone", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "EmergencyPhone", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@HomePhone", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "HomePhone", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@WorkPhone", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "WorkPhone", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@PhoneExtension", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "PhoneExtension", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@CellPhone", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "CellPhone", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@PagerPhone", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "PagerPhone", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@EMail", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "EMail", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@DepartmentID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "DepartmentID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@LocationID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "LocationID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@SocialSecurityNumber", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "SocialSecurityNumber", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Notes", SqlDbType.Text, 0, ParameterDirection.Input, 0, 0, "Notes", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@BirthDate", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "BirthDate", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@DateHired", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "DateHired", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@DateTerminated", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "DateTerminated", DataRowVersion.Current, False, Nothing, "", "", ""))
            ' From here to the last Original_ entry, each parameter feeds the WHERE comparison
            ' with the value as originally loaded. Adding a column to the SET clause without a
            ' matching entry here leaves it out of the concurrency check.
            .Add(New SqlParameter("@Original_EmployeeID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "EmployeeID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_SystemID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_EmployeeCode", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "EmployeeCode", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_ActiveEmployee", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "ActiveEmployee", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_EmployeeNumber", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "EmployeeNumber", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_FirstName", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "FirstName", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_MiddleInitial", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "MiddleInitial", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_LastName", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "LastName", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Title", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "Title", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Address", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "Address", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_City", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "City", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_State", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "State", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_PostalCode", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "PostalCode", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Country", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "Country", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_EmergencyContact", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "EmergencyContact", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_EmergencyPhone", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "EmergencyPhone", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_HomePhone", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "HomePhone", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_WorkPhone", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "WorkPhone", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_PhoneExtension", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "PhoneExtension", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_CellPhone", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "CellPhone", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_PagerPhone", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "PagerPhone", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_EMail", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "EMail", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_DepartmentID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "DepartmentID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_LocationID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "LocationID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_SocialSecurityNumber", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "SocialSecurityNumber", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_BirthDate", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "BirthDate", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_DateHired", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "DateHired", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_DateTerminated", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "DateTerminated", DataRowVersion.Original, False, Nothing, "", "", ""))
            ' Separate from @Original_EmployeeID: this one reads the current key for the refresh
            ' select that follows the UPDATE.
            .Add(New SqlParameter("@EmployeeID", SqlDbType.Int, 4, ParameterDirection.Input, 0, 0, "EmployeeID", DataRowVersion.Current, False, Nothing, "", "", ""))
        End With

        ' Registers the command for rows in Modified state. The adapter runs it once per changed
        ' row when the base class saves.
        sqlDA.UpdateCommand = sqlCmd
    End Sub

    ''' <summary>
    ''' Creates the in-memory schema that select results load into and that the insert and update
    ''' parameters read from through their source-column names.
    ''' </summary>
    Protected Overrides Sub CreateDataTable()

        ' Replaces any previous table, so rows held in the old localDT are not carried over.
        localDT = New DataTable

        With localDT

            .TableName = "EmployeeMasterTable"

            ' EmployeeID is the column named in PrimaryKeyFieldName. No constraint or
            ' auto-increment is set on it here, and its value for new rows comes back from the
            ' insert's SCOPE_IDENTITY select.
            .Columns.Add("EmployeeID", GetType(System.Int32))
            .Columns.Add("SystemID", GetType(System.Int32))
            .Columns.Add("EmployeeCode", GetType(System.String))
            .Columns.Add("ActiveEmployee", GetType(System.Boolean))
            .Columns.Add("EmployeeNumber", GetType(System.String))
            .Columns.Add("FirstName", GetType(System.String))
            .Columns.Add("MiddleInitial", GetType(System.String))
            .Columns.Add("LastName", GetType(System.String))
            .Columns.Add("Title", GetType(System.String))
            .Columns.Add("Address", GetType(System.String))
            .Columns.Add("City", GetType(System.String))
            .Columns.Add("State", GetType(System.String))
            .Columns.Add("PostalCode", GetType(System.String))
            .Columns.Add("Country", GetType(System.String))
            .Columns.Add("EmergencyContact", GetType(System.String))
            .Columns.Add("EmergencyPhone", GetType(System.String))
            .Columns.Add("HomePhone", GetType(System.String))
            .Columns.Add("WorkPhone", GetType(System.String))
            .Columns.Add("PhoneExtension", GetType(System.String))
            .Columns.Add("CellPhone", GetType(System.String))
            .Columns.Add("PagerPhone", GetType(System.String))
            ' The SQL column is EMail. DataTable column lookup ignores case when there is no
            ' exact-case match, so the EMail parameters still resolve to this column.
            .Columns.Add("Email", GetType(System.String))
            .Columns.Add("DepartmentID", GetType(System.Int32))
            ' DepartmentCode and LocationCode come only from the joined code tables in the select.
            ' No insert or update parameter reads them, so editing them locally is never written
            ' back.
            .Columns.Add("DepartmentCode", GetType(System.String))
            .Columns.Add("LocationID", GetType(System.Int32))
            .Columns.Add("LocationCode", GetType(System.String))
            .Columns.Add("SocialSecurityNumber", GetType(System.String))
            .Columns.Add("Notes", GetType(System.String))
            ' The three date columns are the only columns that the concurrency WHERE clauses
            ' handle as possibly NULL.
            .Columns.Add("BirthDate", GetType(System.DateTime))
            .Columns.Add("DateHired", GetType(System.DateTime))
            .Columns.Add("DateTerminated", GetType(System.DateTime))

        End With

    End Sub

    ''' <summary>
    ''' Returns the shared select and join text, used on its own as the start of every query and as
    ''' the refresh select after insert and update. It ends in a space and has no WHERE, so callers
    ''' append their own conditions.
    ''' </summary>
    Protected Overrides Function GetBasicSelectCommand() As String
        ' Space(0) yields an empty string, and the next assignment replaces it in any case.
        Dim CommandText As String = Space(0)

        ' Top caps the row count at MaxRecords as it stands when this string is built. The Name
        ' column is built as "LastName, FirstName", and the inner joins drop any employee without
        ' a matching department or location row.
        CommandText = "Select Top " & MaxRecords.ToString & " EmployeeMasterTable.EmployeeID, EmployeeMasterTable.SystemID, EmployeeMasterTable.EmployeeCode, EmployeeMasterTable.ActiveEmployee, EmployeeMasterTable.EmployeeNumber, EmployeeMasterTable.FirstName, EmployeeMasterTable.MiddleInitial, EmployeeMasterTable.LastName, EmployeeMasterTable.LastName + ', ' + EmployeeMasterTable.FirstName AS Name, EmployeeMasterTable.Title, EmployeeMasterTable.Address, EmployeeMasterTable.City, EmployeeMasterTable.State, EmployeeMasterTable.PostalCode, EmployeeMasterTable.Country, EmployeeMasterTable.EmergencyContact, EmployeeMasterTable.EmergencyPhone, EmployeeMasterTable.HomePhone, EmployeeMasterTable.WorkPhone, EmployeeMasterTable.PhoneExtension, EmployeeMasterTable.CellPhone, EmployeeMasterTable.PagerPhone, EmployeeMasterTable.EMail, EmployeeMasterTable.DepartmentID, EmployeeMasterTable.LocationID, EmployeeMasterTable.SocialSecurityNumber, EmployeeMasterTable.Notes, EmployeeMasterTable.BirthDate, EmployeeMasterTable.DateHired, EmployeeMasterTable.DateTerminated, DepartmentCodeTable.DepartmentCode, LocationCodeTable.LocationCode FROM EmployeeMasterTable Inner Join DepartmentCodeTable ON EmployeeMasterTable.DepartmentID = DepartmentCodeTable.DepartmentID Inner Join LocationCodeTable ON EmployeeMasterTable.LocationID = LocationCodeTable.LocationID "

        Return CommandText
    End Function

    ''' <summary>
    ''' Assembles the search query from the base-class state: SortOrder picks the searched and
    ''' sorted column, TypeSearch picks the comparison, Criteria supplies the value, Filter
    ''' optionally restricts to active employees, and the current SystemID always scopes the result.
    ''' </summary>
    Protected Overrides Function GetSqlSelectCommand() As SqlClient.SqlCommand
        Dim sqlCmd As New SqlCommand
        sqlCmd.Connection = ConnectionClass.SQLConnection

        Dim CommandText As String

        ' Starts from the shared select, so results have the same columns as the refresh select
        ' and fit the table from CreateDataTable.
        CommandText = GetBasicSelectCommand()

        ' The searched column is the same one the results are sorted by. With "FIND FIRST", that
        ' makes the Top N cap return the first N rows at or after the criteria in that order.
        Select Case SortOrder
            Case clsSortOrders.DepartmentCode
                CommandText += " Where (DepartmentCodeTable.DepartmentCode "
            Case clsSortOrders.LocationCode
                CommandText += " Where (LocationCodeTable.LocationCode "
            Case clsSortOrders.BirthDate
                CommandText += " Where (EmployeeMasterTable.BirthDate "
            Case Else
                CommandText += " Where (EmployeeMasterTable.EmployeeCode "
        End Select

        ' Worked example: SortOrder DepartmentCode, TypeSearch "FIND FIRST", Criteria "SH" and
        ' Filter "ACTIVE" give "Where (DepartmentCodeTable.DepartmentCode >= @Criteria) AND
        ' (EmployeeMasterTable.SystemID = n) AND (ActiveEmployee = 1) Order By
        ' DepartmentCodeTable.DepartmentCode, EmployeeMasterTable.EmployeeCode;" with @Criteria =
        ' "SH".
        Select Case TypeSearch
            ' Wraps the parameter in wildcards on the server, so the criteria is matched as a
            ' substring. An empty criteria becomes '%%' and matches every non-null value.
            Case "CONTAINS"
                CommandText += " Like '%' + @Criteria + '%') "

            ' Matches only equal values, so an empty criteria returns only rows whose column
            ' equals the empty string.
            Case "EXACT"
                CommandText += " = @Criteria) "
            ' Covers "FIND FIRST" and any unknown search type. An empty criteria is at or below
            ' every non-null string, so it returns the first MaxRecords rows.
            Case Else
                CommandText += " >= @Criteria) "
        End Select

        ' A null Criteria is passed as an empty string rather than DBNull. AddWithValue gives the
        ' parameter a string type, so with the BirthDate sort SQL Server converts the text to a
        ' date for the comparison.
        sqlCmd.Parameters.AddWithValue("@Criteria", If(Criteria, String.Empty))

        ' Every search is limited to the SystemID held by ConnectionClass when the command is
        ' built. The value is written into the SQL text, not passed as a parameter.
        CommandText += " AND (EmployeeMasterTable.SystemID = " & ConnectionClass.SystemID.ToString & ") "

        ' The comparison is with the exact literal "ACTIVE"; every other Filter value leaves
        ' inactive employees in the results.
        If Filter = "ACTIVE" Then
            CommandText += " AND (ActiveEmployee = 1) "
        End If

        ' Each non-default order adds EmployeeCode as a second key, so employees sharing a
        ' department, location or birth date come back in a fixed order.
        Select Case SortOrder
            Case clsSortOrders.DepartmentCode
                CommandText += "Order By DepartmentCodeTable.DepartmentCode, EmployeeMasterTable.EmployeeCode;"
            Case clsSortOrders.LocationCode
                CommandText += "Order By LocationCodeTable.LocationCode, EmployeeMasterTable.EmployeeCode;"
            Case clsSortOrders.BirthDate
                CommandText += "Order by EmployeeMasterTable.BirthDate, EmployeeMasterTable.EmployeeCode;"
            Case Else
                CommandText += "Order By EmployeeMasterTable.EmployeeCode;"
        End Select

        ' The returned command is not run here; the caller executes it, and its single parameter
        ' is already set from Criteria.
        sqlCmd.CommandText = CommandText

        Return sqlCmd

    End Function

End Class
