' Builds and saves one row per report name for a security ID: each row records whether that ID is
' granted access to that report. The constructor fills a sorted list of report names.
' CreateNewReports turns that list into all-granted rows in localDT, and SaveSecurityID writes
' those rows through insertCmd. CheckAllPermissionsExist runs inside the shared transaction and
' inserts a granted row for any listed name that the database lacks for RelatedID. Loading and
' editing existing rows go through the base class adapter, using the select and update commands
' built here.
Imports System.Data.SqlClient
Imports FuelStandardClass
Imports FuelControls

Public Class SecurityReportsTable
    Inherits StandardClass

    ''' <summary>
    ''' Shared by SaveSecurityID and CheckAllPermissionsExist. Both look up its parameters by name
    ''' and only set their values, so SqlInsertCommand must have built them first.
    ''' </summary>
    Public insertCmd As New SqlCommand
    ''' <summary>
    ''' The sorted report names. Each name becomes one SecurityItem row per security ID.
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
    ''' The command is kept in the field rather than handed to sqlDA, so it runs only when the
    ''' custom methods call it. ReportID is not in the column list, so any value for it comes from
    ''' the database.
    ''' </summary>
    Protected Overrides Sub SqlInsertCommand()
        ' Insert Command
        With Me.insertCmd
            .Connection = ConnectionClass.SQLConnection
            .CommandText = "INSERT INTO [SecurityReportsTable] ([SecurityID], [SecurityItem], [Granted]) VALUES (@SecurityID, @SecurityItem, @Granted);"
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
            ' The WHERE clause compares every original value. If another user has changed the row
            ' since it was loaded, no row matches, and the adapter reports a concurrency violation
            ' instead of overwriting.
            .CommandText = "UPDATE [SecurityReportsTable] SET [SecurityID] = @SecurityID, [SecurityItem] = @SecurityItem, [Granted] = @Granted WHERE (([ReportID] = @Original_ReportID) AND ([SecurityID] = @Original_SecurityID) AND ([SecurityItem] = @Original_SecurityItem) AND ([Granted] = @Original_Granted));"
            With .Parameters
                .Add(New SqlParameter("@SecurityID", SqlDbType.Int, 0, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SecurityID", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@SecurityItem", SqlDbType.NVarChar, 0, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SecurityItem", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Granted", SqlDbType.Bit, 0, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "Granted", DataRowVersion.Current, False, Nothing, "", "", ""))
                ' The Original parameters read DataRowVersion.Original, so they carry the values
                ' as loaded, not as edited.
                .Add(New SqlParameter("@Original_ReportID", SqlDbType.Int, 0, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "ReportID", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_SecurityID", SqlDbType.Int, 0, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SecurityID", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_SecurityItem", SqlDbType.NVarChar, 0, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "SecurityItem", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@Original_Granted", SqlDbType.Bit, 0, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "Granted", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@ReportID", SqlDbType.Int, 4, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "ReportID", DataRowVersion.Current, False, Nothing, "", "", ""))
            End With
        End With
        ' Assigning the command to the adapter is what lets the base class push edited rows back.
        sqlDA.UpdateCommand = updateCmd
    End Sub

    ''' <summary>
    ''' Column names match the select list exactly, so filled rows line up by name.
    ''' </summary>
    Protected Overrides Sub CreateDataTable()
        localDT = New DataTable
        localDT.TableName = "SecurityReportsTable"
        localDT.Columns.Add("ReportID", Type.GetType("System.Int32"))
        localDT.Columns.Add("SecurityID", Type.GetType("System.Int32"))
        localDT.Columns.Add("SecurityItem", Type.GetType("System.String"))
        localDT.Columns.Add("Granted", Type.GetType("System.Boolean"))
    End Sub

#End Region

    Protected Overrides Function GetBasicSelectCommand() As String
        Dim strSQL As String = Space(0)

        strSQL = "SELECT [SecurityReportsTable].[ReportID], [SecurityReportsTable].[SecurityID], " & _
            "[SecurityReportsTable].[SecurityItem], [SecurityReportsTable].[Granted]  FROM [SecurityReportsTable] "

        Return strSQL
    End Function

    Protected Overrides Function GetSqlSelectCommand() As SqlCommand
        Dim sqlSelectCmd As New SqlCommand
        With sqlSelectCmd
            .Connection = ConnectionClass.SQLConnection
            Dim strSQL As String = GetBasicSelectCommand()
            ' RelatedID goes straight into the SQL text. For example, RelatedID 7 gives "Where
            ' ([SecurityReportsTable].[SecurityID] = 7)". Only that ID's rows load, sorted by
            ' report name.
            strSQL &= " Where (" & "[SecurityReportsTable].[SecurityID] = " & RelatedID & ") "

            strSQL &= "Order By [SecurityReportsTable].[SecurityItem];"

            .CommandText = strSQL
        End With
        Return sqlSelectCmd
    End Function

#Region "Custom Functions"

    ''' <summary>
    ''' Inserts every row of localDT as a new record under RelatedID, ignoring each row's own
    ''' SecurityID column. That column is empty in rows made by CreateNewReports. Enlisting in
    ''' ConnectionClass.SQLTransaction makes these inserts commit or roll back together with the
    ''' rest of that transaction.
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
    ''' Clears the table, then adds one row per listed report with Granted True, so the 20 names
    ''' give 20 rows. ReportID and SecurityID stay DBNull until SaveSecurityID supplies the ID.
    ''' </summary>
    Public Sub CreateNewReports()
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
    ''' A new list is created on each call. Sort orders the names alphabetically, so "Fuel Exception
    ''' Reports" comes before "Fuel Tax Reports" even though it was added after it.
    ''' </summary>
    Private Sub CreateSecurityCollection()
        colSecurityItems = New ArrayList
        With colSecurityItems
            .Clear()
            .Add("Department Code List")
            .Add("Employee License & Certification Lists")
            .Add("Employee Reports")
            .Add("Fluid Consumption Reports")
            .Add("Fluid Ticket Reports")
            .Add("Fuel Tax Reports")
            .Add("Fuel Exception Reports")
            .Add("Fuel Vendor Reports")
            .Add("License Code List")
            .Add("Location Code List")
            .Add("Manufacturer Code List")
            .Add("Model Code List")
            .Add("Tank Code List")
            .Add("Tax Code List")
            .Add("Type Fluid Code List")
            .Add("Unit License & Permit Reports")
            .Add("Unit Master List")
            .Add("Unit Meter Report")
            .Add("Unit Status Code List")
            .Add("Vendor Code List")
            .Sort()
        End With
    End Sub

    ''' <summary>
    ''' For each listed report, looks for an existing row for RelatedID and inserts a granted one
    ''' when none is found. A security ID missing a listed report therefore ends up with it granted,
    ''' while existing rows keep their Granted value.
    ''' </summary>
    Public Sub CheckAllPermissionsExist()
        Dim strReportName As String = Space(0)
        Dim selectCmd As New SqlCommand
        Dim rowCount As Integer = 0

        With selectCmd
            .Connection = ConnectionClass.SQLConnection
            .Transaction = ConnectionClass.SQLTransaction
            .Parameters.Add("@SecurityID", SqlDbType.Int)
            .Parameters.Add("@SecurityItem", SqlDbType.NVarChar)
            Dim ReportName As String
            For Each ReportName In colSecurityItems
                strReportName = ReportName
                ' The text is the same on every pass; only the two parameter values change between
                ' names.
                .CommandText = "Select * From SecurityReportsTable Where SecurityID = @SecurityID AND SecurityItem = @SecurityItem"
                .Parameters("@SecurityID").Value = RelatedID
                .Parameters("@SecurityItem").Value = strReportName
                ' ExecuteScalar returns the first column of the first matching row, or Nothing
                ' when no row matches. Nothing converts to 0 in the Integer, which selects the
                ' insert branch.
                rowCount = .ExecuteScalar()
                If rowCount = 0 Then
                    ' insertCmd runs on the same connection and transaction as the select.
                    insertCmd.Connection = ConnectionClass.SQLConnection
                    insertCmd.Transaction = ConnectionClass.SQLTransaction
                    insertCmd.Parameters("@SecurityID").Value = RelatedID
                    insertCmd.Parameters("@SecurityItem").Value = strReportName
                    ' The value 1 goes into the bit column as true, the same default that
                    ' CreateNewReports uses.
                    insertCmd.Parameters("@Granted").Value = 1
                    insertCmd.ExecuteNonQuery()
                End If
            Next
        End With
    End Sub

#End Region

End Class
