' Keeps the per-security-ID grant flags for a fixed set of utility actions, in the same way that
' report permissions are kept. The constructor builds a sorted list of utility names.
' CreateNewUtilities turns it into all-granted rows in localDT, which SaveSecurityID inserts under
' RelatedID. CheckAllPermissionsExist adds a granted row for any listed utility that an existing
' ID lacks, inside ConnectionClass.SQLTransaction. Select and update commands built here let the
' base class load and save edited rows through sqlDA.
Imports System.Data.SqlClient
Imports FuelStandardClass
Imports FuelControls

Public Class SecurityUtilitiesTable
    Inherits StandardClass

    ''' <summary>
    ''' Prepared by SqlInsertCommand and reused by SaveSecurityID and CheckAllPermissionsExist.
    ''' Those methods set values only on the three parameters already added here.
    ''' </summary>
    Public insertCmd As New SqlCommand
    ''' <summary>
    ''' The sorted utility names, each stored as a SecurityItem row for a security ID.
    ''' </summary>
    Public colSecurityItems As ArrayList

#Region "Initialization"

    Public Sub New()
        CreateSecurityCollection()
    End Sub

#End Region

#Region "Sql Commands"

    Protected Overrides Sub SqlDeleteCommand()
    End Sub

    ''' <summary>
    ''' This insert is not attached to sqlDA; only the custom methods execute it. UtilityID is
    ''' absent from the column list, so the database supplies any value for it.
    ''' </summary>
    Protected Overrides Sub SqlInsertCommand()
        ' Insert Command
        With Me.insertCmd
            .Connection = ConnectionClass.SQLConnection
            .CommandText = "INSERT INTO [SecurityUtilitiesTable] ([SecurityID], [SecurityItem], [Granted]) VALUES (@SecurityID, @SecurityItem, @Granted);"
            With .Parameters
                .Add(New SqlParameter("@SecurityID", SqlDbType.Int, 0, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SecurityID", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@SecurityItem", SqlDbType.NVarChar, 0, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SecurityItem", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Granted", SqlDbType.Bit, 0, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "Granted", DataRowVersion.Current, False, Nothing, "", "", ""))
            End With
        End With
    End Sub

    Protected Overrides Sub SqlUpdateCommand()
        ' Update Command
        Dim updateCmd As New SqlCommand
        With updateCmd
            .Connection = ConnectionClass.SQLConnection
            ' The update matches only while UtilityID, SecurityID, SecurityItem and Granted all
            ' still equal their loaded values. Otherwise zero rows change, and the adapter raises
            ' a concurrency violation.
            .CommandText = "UPDATE [SecurityUtilitiesTable] SET [SecurityID] = @SecurityID, [SecurityItem] = @SecurityItem, [Granted] = @Granted WHERE (([UtilityID] = @Original_UtilityID) AND ([SecurityID] = @Original_SecurityID) AND ([SecurityItem] = @Original_SecurityItem) AND ([Granted] = @Original_Granted));"
            With .Parameters
                .Add(New SqlParameter("@SecurityID", SqlDbType.Int, 0, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SecurityID", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@SecurityItem", SqlDbType.NVarChar, 0, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SecurityItem", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Granted", SqlDbType.Bit, 0, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "Granted", DataRowVersion.Current, False, Nothing, "", "", ""))
                ' The Original_ parameters take DataRowVersion.Original, the values the row had
                ' when it was filled.
                .Add(New SqlParameter("@Original_UtilityID", SqlDbType.Int, 0, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "UtilityID", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_SecurityID", SqlDbType.Int, 0, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SecurityID", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_SecurityItem", SqlDbType.NVarChar, 0, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SecurityItem", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_Granted", SqlDbType.Bit, 0, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "Granted", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@UtilityID", SqlDbType.Int, 4, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "UtilityID", DataRowVersion.Current, False, Nothing, "", "", ""))
            End With
        End With
        ' Giving the command to sqlDA lets the base class save edited Granted flags.
        sqlDA.UpdateCommand = updateCmd
    End Sub

    ''' <summary>
    ''' These columns mirror the select list, so rows fill by matching names.
    ''' </summary>
    Protected Overrides Sub CreateDataTable()
        localDT = New DataTable
        localDT.TableName = "SecurityUtilitiesTable"
        localDT.Columns.Add("UtilityID", Type.GetType("System.Int32"))
        localDT.Columns.Add("SecurityID", Type.GetType("System.Int32"))
        localDT.Columns.Add("SecurityItem", Type.GetType("System.String"))
        localDT.Columns.Add("Granted", Type.GetType("System.Boolean"))
    End Sub

#End Region

    Protected Overrides Function GetBasicSelectCommand() As String
        Dim strSQL As String = Space(0)

        strSQL = "SELECT [SecurityUtilitiesTable].[UtilityID], [SecurityUtilitiesTable].[SecurityID], " & _
            "[SecurityUtilitiesTable].[SecurityItem], [SecurityUtilitiesTable].[Granted]  FROM [SecurityUtilitiesTable] "

        Return strSQL
    End Function

    Protected Overrides Function GetSqlSelectCommand() As SqlCommand
        Dim sqlSelectCmd As New SqlCommand
        With sqlSelectCmd
            .Connection = ConnectionClass.SQLConnection
            Dim strSQL As String = GetBasicSelectCommand()
            ' The numeric RelatedID is concatenated into the text. For example, 12 yields "Where
            ' ([SecurityUtilitiesTable].[SecurityID] = 12)". Results are ordered by utility name.
            strSQL &= " Where (" & "[SecurityUtilitiesTable].[SecurityID] = " & RelatedID & ") "

            strSQL &= "Order By [SecurityUtilitiesTable].[SecurityItem];"

            .CommandText = strSQL
        End With
        Return sqlSelectCmd
    End Function

#Region "Custom Functions"

    ''' <summary>
    ''' Writes each row of localDT as a new record. SecurityID always comes from RelatedID, not from
    ''' the row, and SecurityItem and Granted come from the row. Running on the shared transaction
    ''' ties these inserts to its commit or rollback.
    ''' </summary>
    Public Sub SaveSecurityID()
        insertCmd.Connection = ConnectionClass.SQLConnection
        insertCmd.Transaction = ConnectionClass.SQLTransaction

        Dim row As DataRow
        For Each row In localDT.Rows
            insertCmd.Parameters("@SecurityID").Value = RelatedID
            insertCmd.Parameters("@SecurityItem").Value = row.Item("SecurityItem")
            insertCmd.Parameters("@Granted").Value = row.Item("Granted")
            insertCmd.ExecuteNonQuery()
        Next

    End Sub

    ''' <summary>
    ''' After clearing, adds one Granted True row per listed utility, giving 10 rows. UtilityID and
    ''' SecurityID are left DBNull for SaveSecurityID to fill.
    ''' </summary>
    Public Sub CreateNewUtilities()
        ClearTable()

        Dim strSecurityItem As String
        Dim NewRow As DataRow
        For Each strSecurityItem In colSecurityItems
            NewRow = localDT.NewRow()
            NewRow("SecurityItem") = strSecurityItem
            NewRow("Granted") = True
            localDT.Rows.Add(NewRow)
        Next

    End Sub

    ''' <summary>
    ''' Sort places names alphabetically, so "Can Delete Units" comes before "Change Software Key",
    ''' and "Import Fluid Tickets" moves ahead of "Purge Tables".
    ''' </summary>
    Private Sub CreateSecurityCollection()
        colSecurityItems = New ArrayList
        With colSecurityItems
            .Clear()
            .Add("About FuelWise VB")
            .Add("Change Software Key")
            .Add("Create New Meter")
            .Add("Database Utility")
            .Add("Delete Master Codes")
            .Add("Can Delete Units")
            .Add("Purge Tables")
            .Add("Recover Fluid Tickets")
            .Add("Import Fluid Tickets")
            .Add("Show Reminders Window")
            .Sort()
        End With
    End Sub

    ''' <summary>
    ''' Walks the utility list. For each name that has no row for RelatedID, it inserts one with
    ''' Granted true, so an ID created before a name existed gains that permission. Rows that
    ''' already exist are left unchanged.
    ''' </summary>
    Public Sub CheckAllPermissionsExist()
        Dim strUtilityName As String = Space(0)
        Dim selectCmd As New SqlCommand
        Dim rowCount As Integer = 0

        With selectCmd
            .Connection = ConnectionClass.SQLConnection
            .Transaction = ConnectionClass.SQLTransaction
            .Parameters.Add("@SecurityID", SqlDbType.Int)
            .Parameters.Add("@SecurityItem", SqlDbType.NVarChar)
            Dim UtilityName As String
            For Each UtilityName In colSecurityItems
                strUtilityName = UtilityName
                ' The query text stays fixed; each pass only rebinds @SecurityID and
                ' @SecurityItem.
                .CommandText = "Select * From SecurityUtilitiesTable Where SecurityID = @SecurityID AND SecurityItem = @SecurityItem"
                .Parameters("@SecurityID").Value = RelatedID
                .Parameters("@SecurityItem").Value = strUtilityName
                ' When no row matches, ExecuteScalar gives Nothing, which becomes 0 here. When a
                ' row matches, it gives that row's first column, UtilityID.
                rowCount = .ExecuteScalar()
                If rowCount = 0 Then
                    ' The insert uses the same connection and transaction as the check above.
                    insertCmd.Connection = ConnectionClass.SQLConnection
                    insertCmd.Transaction = ConnectionClass.SQLTransaction
                    insertCmd.Parameters("@SecurityID").Value = RelatedID
                    insertCmd.Parameters("@SecurityItem").Value = strUtilityName
                    ' 1 is stored as bit true, matching the all-granted default of
                    ' CreateNewUtilities.
                    insertCmd.Parameters("@Granted").Value = 1
                    insertCmd.ExecuteNonQuery()
                End If
            Next
        End With
    End Sub

#End Region

End Class
