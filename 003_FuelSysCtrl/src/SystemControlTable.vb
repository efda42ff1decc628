' Holds the single settings row of the SystemControlTable database table in an in-memory DataTable
' and writes edits back through the data adapter and connection inherited from the StandardClass
' base. CreateDataTable defines the columns. GetBasicSelectCommand and GetSqlSelectCommand build
' the query that reads the row. SqlUpdateCommand installs an update on sqlDA, while the insert and
' delete overrides build no command. The update detects concurrent edits by comparing loaded
' values and then re-reads the row. Column names in the DataTable, the select list and the
' parameter source columns must stay identical for values to map between the table and the
' database.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports FuelConnection.ConnectionClass
Imports FuelControls.ControlsClass
Imports FuelStandardClass.StandardClass
Imports FuelStrings.FuelMessageHandler
Imports Microsoft.VisualBasic.Strings

''<summary>
''Class SystemControlTable
''</summary>
Public Class SystemControlTable
    Inherits FuelStandardClass.StandardClass


    ''' <summary>
    ''' sets primary key to systemid
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' The base constructor runs first, then this class sets its own key names on top of it.
        MyBase.New()
        ' These values are the exact column names SystemID and SystemCode used in CreateDataTable
        ' and the select list, so renaming a column means changing it here as well.
        PrimaryKeyFieldName = "SystemID"
        PrimaryKeyCodeName = "SystemCode"
    End Sub


    ''' <summary>
    ''' no delete, so throw away sub
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub SqlDeleteCommand()
        'no delete, so throw away sub
    End Sub


    ''' <summary>
    ''' no insert, so throw away sub
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub SqlInsertCommand()

    End Sub

    ''' <summary>
    ''' create update command 
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub SqlUpdateCommand()
        ' A new command is built on each call and is only attached to the adapter in the last
        ' step, after its text and parameters are complete.
        Dim cmd As New SqlCommand


        With cmd
            ' The command shares the inherited SQLConnection, so it runs on whatever connection
            ' the base class has set up.
            .Connection = SQLConnection
            ' The SET list writes the edited values. The WHERE clause requires the listed columns
            ' to still hold the values they had when the row was loaded. If another user has
            ' changed the row, zero rows match and the data adapter raises a
            ' DBConcurrencyException instead of overwriting. The select text appended after the
            ' semicolon runs in the same batch and returns the stored row. Because a SqlCommand's
            ' UpdatedRowSource defaults to Both, the adapter copies that row back into the
            ' DataRow. The two date columns use the IsNull test because NULL = NULL is not true in
            ' SQL.
            .CommandText = "UPDATE [SystemControlTable] SET [SystemCode] = @SystemCode, [CompanyName] = @CompanyName, " _
                       & "[Address1] = @Address1, [Address2] = @Address2, [Address3] = @Address3, " _
                            & "[PhoneNumber] = @PhoneNumber, [FaxNumber] = @FaxNumber, [DBVersion] = @DBVersion, " _
                       & "[BackupDays] = @BackupDays, [LastBackupDate] = @LastBackupDate, [CompactDays] = @CompactDays, " _
                       & "[LastCompactDate] = @LastCompactDate, [FuelOutsidePurchase] = @FuelOutsidePurchase, " _
                            & "[FuelCostPerUnit] = @FuelCostPerUnit, [FuelMaxMiles] = @FuelMaxMiles, " _
                       & "[FuelMaxHours] = @FuelMaxHours, [FuelMaxOther] = @FuelMaxOther, [CountryCode] = @CountryCode, " _
                       & "[ShowEmployeeLicenses] = @ShowEmployeeLicenses, [EmployeeLicenseExpires] = @EmployeeLicenseExpires, " _
                       & "[ShowReminders] = @ShowReminders, [ShowVehicleLicenses] = @ShowVehicleLicenses, " _
                            & "[VehicleLicenseExpires] = @VehicleLicenseExpires " _
                       & "WHERE (([SystemID] = @Original_SystemID) AND ([SystemCode] = @Original_SystemCode) " _
                            & "AND ([CompanyName] = @Original_CompanyName) AND ([Address1] = @Original_Address1) " _
                            & "AND ([Address2] = @Original_Address2) AND ([Address3] = @Original_Address3) " _
                            & "AND ([PhoneNumber] = @Original_PhoneNumber) AND ([FaxNumber] = @Original_FaxNumber) " _
                            & "AND ([DBVersion] = @Original_DBVersion) AND ([BackupDays] = @Original_BackupDays) " _
                            & "AND ((@IsNull_LastBackupDate = 1 AND [LastBackupDate] IS NULL) OR ([LastBackupDate] = @Original_LastBackupDate)) " _
                            & "AND ([CompactDays] = @Original_CompactDays) AND ((@IsNull_LastCompactDate = 1 AND [LastCompactDate] IS NULL) OR ([LastCompactDate] = @Original_LastCompactDate)) " _
                            & "AND ([FuelOutsidePurchase] = @Original_FuelOutsidePurchase) AND ([FuelCostPerUnit] = @Original_FuelCostPerUnit) " _
                            & "AND ([FuelMaxMiles] = @Original_FuelMaxMiles) AND ([FuelMaxHours] = @Original_FuelMaxHours) " _
                            & "AND ([FuelMaxOther] = @Original_FuelMaxOther) AND ([CountryCode] = @Original_CountryCode) " _
                            & "AND ([ShowEmployeeLicenses] = @Original_ShowEmployeeLicenses) AND ([EmployeeLicenseExpires] = @Original_EmployeeLicenseExpires));" _
                            & GetSqlSelectCommand.CommandText
        End With

        ' Each parameter links a placeholder to a DataTable column through its SourceColumn.
        ' DataRowVersion.Current supplies the edited value, and DataRowVersion.Original supplies
        ' the value as it was loaded. A size of 0 lets the provider take the length from the
        ' value. SqlClient matches parameters by name, so each name must appear exactly as written
        ' in the command text.
        With cmd.Parameters
            .Add(New SqlParameter("@SystemCode", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "SystemCode", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@CompanyName", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "CompanyName", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Address1", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "Address1", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Address2", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "Address2", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Address3", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "Address3", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@PhoneNumber", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "PhoneNumber", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@FaxNumber", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "FaxNumber", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@DBVersion", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "DBVersion", DataRowVersion.Current, False, Nothing, "", "", ""))
            ' Int parameters pair with the Int32 columns in CreateDataTable. A type change in the
            ' database needs the matching change here, in the DataTable and in the Original_
            ' parameter below.
            .Add(New SqlParameter("@BackupDays", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "BackupDays", DataRowVersion.Current, False, Nothing, "", "", ""))
            ' When the edited LastBackupDate is DBNull, the column is set to NULL in the database.
            .Add(New SqlParameter("@LastBackupDate", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "LastBackupDate", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@CompactDays", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "CompactDays", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@LastCompactDate", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "LastCompactDate", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@FuelOutsidePurchase", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "FuelOutsidePurchase", DataRowVersion.Current, False, Nothing, "", "", ""))
            ' FuelCostPerUnit is sent as Bit here and is a Boolean column in CreateDataTable. Both
            ' declarations must change together.
            .Add(New SqlParameter("@FuelCostPerUnit", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "FuelCostPerUnit", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@FuelMaxMiles", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "FuelMaxMiles", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@FuelMaxHours", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "FuelMaxHours", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@FuelMaxOther", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "FuelMaxOther", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@CountryCode", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "CountryCode", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@ShowEmployeeLicenses", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "ShowEmployeeLicenses", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@EmployeeLicenseExpires", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "EmployeeLicenseExpires", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@ShowReminders", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "ShowReminders", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@ShowVehicleLicenses", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "ShowVehicleLicenses", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@VehicleLicenseExpires", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "VehicleLicenseExpires", DataRowVersion.Current, False, Nothing, "", "", ""))
            ' The key comes from the Original version, so the WHERE clause locates the row as it
            ' was loaded.
            .Add(New SqlParameter("@Original_SystemID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_SystemCode", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "SystemCode", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_CompanyName", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "CompanyName", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Address1", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "Address1", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Address2", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "Address2", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_Address3", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "Address3", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_PhoneNumber", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "PhoneNumber", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_FaxNumber", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "FaxNumber", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_DBVersion", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "DBVersion", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_BackupDays", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "BackupDays", DataRowVersion.Original, False, Nothing, "", "", ""))
            ' With sourceColumnNullMapping set to True, the adapter fills this parameter with 1
            ' when the original LastBackupDate is DBNull and 0 otherwise. For example, a row
            ' loaded with no backup date gives 1, so the IS NULL branch matches. A row loaded with
            ' a date gives 0, so the equality branch against @Original_LastBackupDate has to
            ' match.
            .Add(New SqlParameter("@IsNull_LastBackupDate", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "LastBackupDate", DataRowVersion.Original, True, Nothing, "", "", ""))
            ' This parameter carries the loaded date for the equality branch. It is only tested
            ' when @IsNull_LastBackupDate is 0.
            .Add(New SqlParameter("@Original_LastBackupDate", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "LastBackupDate", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_CompactDays", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "CompactDays", DataRowVersion.Original, False, Nothing, "", "", ""))
            ' This follows the same null-mapping rule as @IsNull_LastBackupDate: 1 when the loaded
            ' LastCompactDate is DBNull, 0 when it holds a date.
            .Add(New SqlParameter("@IsNull_LastCompactDate", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "LastCompactDate", DataRowVersion.Original, True, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_LastCompactDate", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "LastCompactDate", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_FuelOutsidePurchase", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "FuelOutsidePurchase", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_FuelCostPerUnit", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "FuelCostPerUnit", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_FuelMaxMiles", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "FuelMaxMiles", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_FuelMaxHours", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "FuelMaxHours", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_FuelMaxOther", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "FuelMaxOther", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_CountryCode", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "CountryCode", DataRowVersion.Original, False, Nothing, "", "", ""))
            ' Bit originals compare as 0 or 1 against the stored value, matching the Boolean
            ' columns in the DataTable.
            .Add(New SqlParameter("@Original_ShowEmployeeLicenses", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "ShowEmployeeLicenses", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_EmployeeLicenseExpires", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "EmployeeLicenseExpires", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_ShowReminders", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "ShowReminders", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_ShowVehicleLicenses", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "ShowVehicleLicenses", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@Original_VehicleLicenseExpires", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "VehicleLicenseExpires", DataRowVersion.Original, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@SystemID", SqlDbType.Int, 4, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Current, False, Nothing, "", "", ""))
        End With

        ' From this point on, the adapter uses this command for every modified row it writes back.
        sqlDA.UpdateCommand = cmd

    End Sub


    ''' <summary>
    ''' create datatable
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub CreateDataTable()
        ' Each call replaces localDT with a fresh, empty table, so rows held in the previous
        ' instance are no longer reachable through this field.
        localDT = New DataTable

        ' The table name matches the database table, which keeps the name consistent with the SQL
        ' text built below.
        localDT.TableName = "SystemControlTable"

        ' The column order and names mirror the select list, and every name must equal a
        ' SourceColumn in the update parameters. The types follow the SQL columns: Int32 for Int,
        ' String for VarChar, DateTime for DateTime, and Boolean for Bit.
        localDT.Columns.Add("SystemID", System.Type.GetType("System.Int32"))
        localDT.Columns.Add("SystemCode", System.Type.GetType("System.String"))
        localDT.Columns.Add("CompanyName", System.Type.GetType("System.String"))
        localDT.Columns.Add("Address1", System.Type.GetType("System.String"))
        localDT.Columns.Add("Address2", System.Type.GetType("System.String"))
        localDT.Columns.Add("Address3", System.Type.GetType("System.String"))
        localDT.Columns.Add("PhoneNumber", System.Type.GetType("System.String"))
        localDT.Columns.Add("FaxNumber", System.Type.GetType("System.String"))
        localDT.Columns.Add("DBVersion", System.Type.GetType("System.String"))
        localDT.Columns.Add("BackupDays", System.Type.GetType("System.Int32"))
        ' No constraint is set on this column, so it accepts DBNull. The IsNull_LastBackupDate
        ' test in the update depends on that.
        localDT.Columns.Add("LastBackupDate", System.Type.GetType("System.DateTime"))
        localDT.Columns.Add("CompactDays", System.Type.GetType("System.Int32"))
        ' Like LastBackupDate, this column accepts DBNull, which the IsNull_LastCompactDate test
        ' handles.
        localDT.Columns.Add("LastCompactDate", System.Type.GetType("System.DateTime"))
        ' Boolean here pairs with the Bit parameter type used for this column in the update.
        localDT.Columns.Add("FuelOutsidePurchase", System.Type.GetType("System.Boolean"))
        localDT.Columns.Add("FuelCostPerUnit", System.Type.GetType("System.Boolean"))
        localDT.Columns.Add("FuelMaxMiles", System.Type.GetType("System.Int32"))
        localDT.Columns.Add("FuelMaxHours", System.Type.GetType("System.Int32"))
        localDT.Columns.Add("FuelMaxOther", System.Type.GetType("System.Int32"))
        localDT.Columns.Add("CountryCode", System.Type.GetType("System.String"))
        localDT.Columns.Add("ShowEmployeeLicenses", System.Type.GetType("System.Boolean"))
        ' EmployeeLicenseExpires is an Int32 count, compared as an Int in the update's WHERE
        ' clause.
        localDT.Columns.Add("EmployeeLicenseExpires", System.Type.GetType("System.Int32"))
        localDT.Columns.Add("ShowReminders", System.Type.GetType("System.Boolean"))
        localDT.Columns.Add("ShowVehicleLicenses", System.Type.GetType("System.Boolean"))
        localDT.Columns.Add("VehicleLicenseExpires", System.Type.GetType("System.Int32"))

    End Sub


    ''' <summary>
    ''' getbasic command text
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function GetBasicSelectCommand() As String

        ' This starting value is replaced by the full query on the next statement.
        Dim sqlstring As String = Space(0)

        ' The select list names every DataTable column in the same order. It ends with a space
        ' after FROM [SystemControlTable] so a caller can append a WHERE clause directly. With no
        ' filter of its own, this text used alone returns every row in the table.
        sqlstring = "SELECT [SystemControlTable].[SystemID], " _
                    & "[SystemControlTable].[SystemCode], " _
                    & "[SystemControlTable].[CompanyName], " _
                    & "[SystemControlTable].[Address1], " _
                    & "[SystemControlTable].[Address2], " _
                    & "[SystemControlTable].[Address3], " _
                    & "[SystemControlTable].[PhoneNumber], " _
                    & "[SystemControlTable].[FaxNumber], " _
                    & "[SystemControlTable].[DBVersion], " _
                    & "[SystemControlTable].[BackupDays], " _
                    & "[SystemControlTable].[LastBackupDate], " _
                    & "[SystemControlTable].[CompactDays], " _
                    & "[SystemControlTable].[LastCompactDate], " _
                    & "[SystemControlTable].[FuelOutsidePurchase], " _
                    & "[SystemControlTable].[FuelCostPerUnit], " _
                    & "[SystemControlTable].[FuelMaxMiles], " _
                    & "[SystemControlTable].[FuelMaxHours], " _
                    & "[SystemControlTable].[FuelMaxOther], " _
                    & "[SystemControlTable].[CountryCode], " _
                    & "[SystemControlTable].[ShowEmployeeLicenses], " _
                    & "[SystemControlTable].[EmployeeLicenseExpires], " _
                    & "[SystemControlTable].[ShowReminders], " _
                    & "[SystemControlTable].[ShowVehicleLicenses], " _
                    & "[SystemControlTable].[VehicleLicenseExpires] " _
                    & "FROM [SystemControlTable] "

        ' Only the text is returned, so the caller decides which connection runs it and what
        ' filter is added.
        Return sqlstring
    End Function

    ''' <summary>
    ''' overrides select for system control
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function GetSqlSelectCommand() As SqlCommand

        ' A separate command object is built here. SqlUpdateCommand uses only its CommandText,
        ' while other callers can run the command itself.
        Dim sqlCmd As New SqlCommand
        Dim sqlstring As String = Space(0)
        Dim tableOrder As String = Space(0)

        ' The command is bound to the same inherited connection the update uses.
        sqlCmd.Connection = SQLConnection

        ' The select list comes from GetBasicSelectCommand, so both queries always read the same
        ' columns.
        sqlstring = GetBasicSelectCommand()

        ' The SystemID value is converted to text and placed into the SQL rather than passed as a
        ' parameter. With SystemID equal to 1, the text ends in "FROM [SystemControlTable] WHERE
        ' ([SystemControlTable].[SystemID] = 1);". The final semicolon lets the same text end the
        ' UPDATE batch in SqlUpdateCommand.
        sqlstring = sqlstring & "WHERE ([SystemControlTable].[SystemID] = " & SystemID & ");"

        ' Changes to this filter also change which row the update re-reads after it writes.
        sqlCmd.CommandText = sqlstring

        ' The command is returned without being executed. Opening the connection and running it is
        ' left to the caller.
        Return sqlCmd

    End Function


End Class
