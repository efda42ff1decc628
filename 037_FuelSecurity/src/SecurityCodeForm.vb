Imports FuelSecurity.clsFormNames
Imports FuelStandard
Imports FuelStandardClass
Imports FuelStdEditCtrl
Imports FuelStdBrowseCtrl

Public Class SecurityCodeForm

    ''' <summary>
    ''' Runs when the inherited form asks for its initial settings. It registers the browse and edit
    ''' controls for security codes, sets the caption and the minimum size, and then restores the
    ''' height and width that FormClosing saved. The two handlers together make the form reopen at
    ''' the size it last closed with.
    ''' </summary>
    Private Sub SecurityCodeForm_GetInitialSettings() Handles Me.GetInitialSettings

        ' These two assignments choose the controls the inherited form shows at the first level:
        ' the browse control lists records and the edit control changes one record.
        Me.SetLevelOneBrowse = New SecurityCodeBrowse
        Me.SetLevelOneEdit = New SecurityCodeEdit

        Me.Text = clsFormNames.SecurityForm()
        Me.MinimumWidth = 650
        Me.MinimumHeight = 400

        '   Set Form Size based on MySettings

        Me.Height = My.Settings.Height
        ' My.Settings holds the values written in FormClosing, so on the first run the form takes
        ' whatever defaults the settings define.
        Me.Width = My.Settings.Width

    End Sub

    Private Sub SecurityCodeForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The current size is copied into the user settings and Save persists it. Without Save the
        ' values would be lost when the application exits, and the next GetInitialSettings would
        ' restore the old size.
        My.Settings.Height = Me.Height
        My.Settings.Width = Me.Width
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Supplies the SecurityCodeTable instance that loads and saves the rows shown by the browse
    ''' and edit controls.
    ''' </summary>
    Private Sub SecurityCodeForm_CreateDataClass() Handles Me.CreateDataClass
        Me.DataClass = New SecurityCodeTable
    End Sub

    ' SPECIAL CODE TO FORCE BROWSE TAB TO DEACTIVATE PROPERLY

    Private Sub SecurityCodeForm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' The message carries only its identifier. Both wParam and lParam are zero, and it is
        ' addressed to this form's own window handle.
        Dim M As Message
        M = Message.Create(Me.Handle, FuelShared.MessageConstants.UpdateSecurityMsg, New System.IntPtr(0), New System.IntPtr(0))
        ' Mono has already taken a closing window from its parent here.
        If ParentForm IsNot Nothing Then ParentForm.PreProcessMessage(M)
    End Sub


End Class

''' <summary>
''' Data class for security code records (SecurityID, SystemID, Password, UserName). It builds the
''' select, insert, update and delete commands that the inherited class runs through the data
''' adapter sqlDA. Browse results are limited to the current SystemID and filtered on UserName.
''' </summary>
Public Class SecurityCodeTable
    Inherits StandardClass


    ''' <summary>
    ''' Registers one sort order, one filter and three search types. The search-type strings are the
    ''' exact values that GetSqlSelectCommand switches on, so a new type needs a matching Case
    ''' there.
    ''' </summary>
    Public Sub New()

        Me.aSortOrders.Add(clsSortOrders.UserName)
        Me.aFilters.Add("NO FILTER")
        Me.aTypeSearches.Add("FIND FIRST")
        Me.aTypeSearches.Add("EXACT")
        Me.aTypeSearches.Add("CONTAINS")
        ' SecurityID is the key column and UserName is the code users see and search on.
        Me.PrimaryKeyFieldName = "SecurityID"
        Me.PrimaryKeyCodeName = "UserName"

    End Sub

    ''' <summary>
    ''' The batch first removes the user's rows from the four permission tables by SecurityID, then
    ''' deletes the SecurityCodeTable row. That last delete happens only when SecurityID, SystemID,
    ''' Password and UserName still equal the values originally loaded.
    ''' </summary>
    Protected Overrides Sub SqlDeleteCommand()
        Dim cmd As New SqlClient.SqlCommand
        With cmd
            .Connection = SQLConnection
            .CommandText = "DELETE FROM [SecurityPermissionTable] " & _
             "WHERE ([SecurityID] = @Original_SecurityID);DELETE FROM [SecurityOtherTable] " & _
             "WHERE ([SecurityID] = @Original_SecurityID);DELETE FROM [SecurityReportsTable] " & _
             "WHERE ([SecurityID] = @Original_SecurityID);DELETE FROM [SecurityUtilitiesTable] " & _
             "WHERE ([SecurityID] = @Original_SecurityID);DELETE FROM [SecurityCodeTable] " & _
             "WHERE (([SecurityID] = @Original_SecurityID) AND ([SystemID] = @Original_SystemID) AND " & _
             "([Password] = @Original_Password) AND ([UserName] = @Original_UserName))"


            With .Parameters
                ' Every parameter reads DataRowVersion.Original, so the WHERE clauses compare
                ' against the values as they were fetched, not as they were edited.
                .Add(New SqlClient.SqlParameter("@Original_SecurityID", _
                     SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, _
                     "SecurityID", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlClient.SqlParameter("@Original_SystemID", _
                           SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, _
                           "SystemID", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlClient.SqlParameter("@Original_Password", _
                           SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, _
                           "Password", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlClient.SqlParameter("@Original_UserName", _
                           SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, _
                           "UserName", DataRowVersion.Original, False, Nothing, "", "", ""))
            End With
        End With

        ' The adapter runs this command for rows whose state is Deleted when it updates the table.
        sqlDA.DeleteCommand = cmd

    End Sub

    ''' <summary>
    ''' Inserts the three editable columns and lets the server assign SecurityID. The appended
    ''' SELECT filtered on SCOPE_IDENTITY() returns the new row, so the adapter can copy the
    ''' generated SecurityID back into the DataRow.
    ''' </summary>
    Protected Overrides Sub SqlInsertCommand()

        Dim cmd As New SqlClient.SqlCommand
        With cmd
            .Connection = SQLConnection
            .CommandText = "INSERT INTO [SecurityCodeTable] ([SystemID], [Password], [UserName]) " & _
                 "VALUES (@SystemID, @Password, @UserName);" & GetBasicSelectCommand() & _
                 " WHERE (SecurityID = SCOPE_IDENTITY())"

            With .Parameters
                ' Insert parameters read DataRowVersion.Current, which holds the values the user
                ' entered.
                .Add(New SqlClient.SqlParameter("@SystemID", SqlDbType.Int, 0, _
                     ParameterDirection.Input, 0, 0, "SystemID", _
                     DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlClient.SqlParameter("@Password", SqlDbType.NVarChar, 0, _
                     ParameterDirection.Input, 0, 0, _
                     "Password", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlClient.SqlParameter("@UserName", SqlDbType.NVarChar, 0, _
                     ParameterDirection.Input, 0, 0, _
                     "UserName", DataRowVersion.Current, False, Nothing, "", "", ""))
            End With
        End With

        sqlDA.InsertCommand = cmd
    End Sub

    ''' <summary>
    ''' Optimistic update: the row changes only if all four original values still match. If another
    ''' session changed any of them, no row is affected and the data adapter treats that as a
    ''' concurrency violation. The trailing SELECT re-reads the row by its current SecurityID to
    ''' refresh the DataRow.
    ''' </summary>
    Protected Overrides Sub SqlUpdateCommand()
        Dim cmd As New SqlClient.SqlCommand
        With cmd
            .Connection = SQLConnection
            .CommandText = "UPDATE [SecurityCodeTable] " & _
             "SET [SystemID] = @SystemID, [Password] = @Password, [UserName] = @UserName " & _
             "WHERE (([SecurityID] = @Original_SecurityID) AND ([SystemID] = @Original_SystemID) AND " & _
             "([Password] = @Original_Password) AND ([UserName] = @Original_UserName));" & GetBasicSelectCommand() & _
             " WHERE (SecurityID = @SecurityID)"

            With .Parameters
                .Add(New SqlClient.SqlParameter("@SystemID", _
                    SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, _
                    "SystemID", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlClient.SqlParameter("@Password", _
                           SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, _
                           "Password", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlClient.SqlParameter("@UserName", _
                           SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, _
                           "UserName", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlClient.SqlParameter("@Original_SecurityID", _
                           SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, _
                           "SecurityID", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlClient.SqlParameter("@Original_SystemID", _
                           SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, _
                           "SystemID", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlClient.SqlParameter("@Original_Password", _
                           SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, _
                           "Password", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlClient.SqlParameter("@Original_UserName", _
                           SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, _
                           "UserName", DataRowVersion.Original, False, Nothing, "", "", ""))
                ' Feeds only the trailing SELECT's WHERE clause. It reads the Current version of
                ' SecurityID, which for an update equals the original key.
                .Add(New SqlClient.SqlParameter("@SecurityID", SqlDbType.Int, _
                           4, ParameterDirection.Input, 0, 0, "SecurityID", _
                           DataRowVersion.Current, False, Nothing, "", "", ""))
            End With
        End With

        sqlDA.UpdateCommand = cmd

    End Sub

    ''' <summary>
    ''' The column names must equal the SourceColumn names of the command parameters so the adapter
    ''' can map row values to parameters.
    ''' </summary>
    Protected Overrides Sub CreateDataTable()
        localDT = New DataTable
        With localDT
            .TableName = "SecurityCodeTable"
            .Columns.Add("SecurityID", System.Type.GetType("System.Int32"))
            .Columns.Add("SystemID", System.Type.GetType("System.Int32"))
            .Columns.Add("Password", System.Type.GetType("System.String"))
            .Columns.Add("UserName", System.Type.GetType("System.String"))
        End With
    End Sub

    ''' <summary>
    ''' Returns the column list without a WHERE clause, and callers append their own. TOP limits the
    ''' rows fetched; for example, MaxRecords of 500 gives "Select Top 500 ...". The trailing spaces
    ''' let an appended " WHERE" join cleanly.
    ''' </summary>
    Protected Overrides Function GetBasicSelectCommand() As String
        Dim sqlCmd As String = Space(0)
        sqlCmd = "Select Top " & MaxRecords.ToString & "  " & _
         "[SecurityCodeTable].[SecurityID], [SecurityCodeTable].[SystemID], " & _
         "[SecurityCodeTable].[Password], [SecurityCodeTable].[UserName]  " & _
          "FROM [SecurityCodeTable]  "
        Return sqlCmd
    End Function

    ''' <summary>
    ''' Builds the browse query for the current SystemID. The UserName comparison depends on
    ''' TypeSearch: with criteria "M", FIND FIRST returns names from "M" onward, EXACT returns only
    ''' "M", and CONTAINS matches any name holding "M". Results are ordered by UserName.
    ''' </summary>
    Protected Overrides Function GetSqlSelectCommand() As SqlClient.SqlCommand
        Dim cmd As New SqlClient.SqlCommand
        With cmd
            .Connection = SQLConnection
            Dim sqlCmd As String = GetBasicSelectCommand()
            ' The parenthesis opened before [UserName] is closed by the comparison text that each
            ' Case branch appends.
            sqlCmd = sqlCmd & " Where ([SecurityCodeTable].[SystemID] = " & _
             CStr(SystemID) & ") AND ([SecurityCodeTable].[UserName] "

            Select Case TypeSearch
                Case "CONTAINS"
                    sqlCmd = sqlCmd & " Like '%' + @Criteria + '%') "
                Case "EXACT"
                    sqlCmd = sqlCmd & " = @Criteria) "
                Case "FIND FIRST"
                    sqlCmd = sqlCmd & " >= @Criteria) "
            End Select
            sqlCmd = sqlCmd & "Order By UserName;"
            .CommandText = sqlCmd
            ' A Nothing criteria becomes an empty string. FIND FIRST then returns every non-null
            ' name (each is >= ''), CONTAINS matches every non-null name through '%%', and EXACT
            ' matches only empty names.
            .Parameters.AddWithValue("@Criteria", If(Criteria, ""))
        End With
        Return cmd
    End Function

End Class

''' <summary>
''' Holds the permission rows (one per SecurityItem) of the security record whose SecurityID is in
''' RelatedID. Updates go through the data adapter. Inserts run directly through insertCmd from
''' SaveSecurityID and CheckAllPermissionsExist, inside SQLTransaction. colSecurityItems lists the
''' item names these methods create rows for.
''' </summary>
Public Class SecurityPermissionsTable
    Inherits StandardClass
    ''' <summary>
    ''' The parameters of insertCmd are added only in SqlInsertCommand. SaveSecurityID and
    ''' CheckAllPermissionsExist look them up by name, so that method must have run before either of
    ''' them is called.
    ''' </summary>
    Public insertCmd As New SqlClient.SqlCommand
    Public colSecurityItems As ArrayList

    Public Sub New()
        Me.aSortOrders.Add(clsSortOrders.UserName)
        Me.aFilters.Add("NO FILTER")
        Me.aTypeSearches.Add("FIND FIRST")
        Me.aTypeSearches.Add("EXACT")
        Me.aTypeSearches.Add("CONTAINS")
        PrimaryKeyFieldName = "SecurityID"
        PrimaryKeyCodeName = "UserName"

        ' Builds the item list during construction so it is ready before CreateNewPermissions or
        ' CheckAllPermissionsExist runs.
        CreateSecurityCollection()
    End Sub

    ''' <summary>
    ''' No delete command is built here. SecurityCodeTable's delete batch removes this table's rows
    ''' by SecurityID.
    ''' </summary>
    Protected Overrides Sub SqlDeleteCommand()
    End Sub

    ''' <summary>
    ''' Prepares insertCmd but does not give it to sqlDA, so the adapter never inserts permission
    ''' rows itself. The statement returns no row, so PermissionID is not read back.
    ''' </summary>
    Protected Overrides Sub SqlInsertCommand()
        insertCmd.Connection = SQLConnection
        insertCmd.CommandText = "INSERT INTO [SecurityPermissionTable] " & _
            "([SecurityID], [SecurityItem], [Granted], [ReadOnly]) " & _
            "VALUES (@SecurityID, @SecurityItem, @Granted, @ReadOnly);"

        With insertCmd.Parameters
            .Add(New SqlClient.SqlParameter("@SecurityID", SqlDbType.Int, _
             0, ParameterDirection.Input, 0, 0, "SecurityID", _
             DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@SecurityItem", SqlDbType.NVarChar, _
                     0, ParameterDirection.Input, 0, 0, "SecurityItem", _
                     DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@Granted", SqlDbType.Bit, _
                0, ParameterDirection.Input, 0, 0, "Granted", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlClient.SqlParameter("@ReadOnly", SqlDbType.Bit, _
                0, ParameterDirection.Input, 0, 0, "ReadOnly", _
                DataRowVersion.Current, False, Nothing, "", "", ""))
        End With

    End Sub

    Protected Overrides Sub SqlUpdateCommand()
        Dim cmd As New SqlClient.SqlCommand
        With cmd
            .Connection = SQLConnection
            .CommandText = "UPDATE [SecurityPermissionTable] " & _
              "SET [SecurityID] = @SecurityID, [SecurityItem] = @SecurityItem, " & _
              "[Granted] = @Granted, [ReadOnly] = @ReadOnly " & _
              "WHERE (([PermissionID] = @Original_PermissionID) AND " & _
              "([SecurityID] = @Original_SecurityID) AND " & _
              "([SecurityItem] = @Original_SecurityItem) AND " & _
              "([Granted] = @Original_Granted) AND ([ReadOnly] = @Original_ReadOnly));" & _
              GetBasicSelectCommand() & _
              " WHERE (PermissionID = @PermissionID)"


            With .Parameters
                .Add(New SqlClient.SqlParameter("@SecurityID", _
                   SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, _
                   "SecurityID", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlClient.SqlParameter("@SecurityItem", _
                           SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, _
                           "SecurityItem", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlClient.SqlParameter("@Granted", _
                           SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, _
                           "Granted", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlClient.SqlParameter("@ReadOnly", _
                           SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, _
                           "ReadOnly", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlClient.SqlParameter("@Original_PermissionID", _
                           SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, _
                           "PermissionID", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlClient.SqlParameter("@Original_SecurityID", _
                           SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, _
                           "SecurityID", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlClient.SqlParameter("@Original_SecurityItem", _
                           SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, _
                           "SecurityItem", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlClient.SqlParameter("@Original_Granted", _
                           SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, _
                           "Granted", DataRowVersion.Original, False, Nothing, "", "", ""))
                .Add(New SqlClient.SqlParameter("@Original_ReadOnly", _
                           SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, _
                           "ReadOnly", DataRowVersion.Original, False, Nothing, "", "", ""))

                ' Only the trailing SELECT uses this Current-version key. Its size of 4 bytes
                ' matches an Int.
                .Add(New SqlClient.SqlParameter("@PermissionID", SqlDbType.Int, 4, _
                           ParameterDirection.Input, 0, 0, _
                           "PermissionID", DataRowVersion.Current, False, Nothing, "", "", ""))
            End With

        End With
        sqlDA.UpdateCommand = cmd
    End Sub

    ''' <summary>
    ''' Each column name equals a parameter SourceColumn, which both the adapter commands and the
    ''' name-based item reads in SaveSecurityID depend on.
    ''' </summary>
    Protected Overrides Sub CreateDataTable()
        localDT = New DataTable
        With localDT
            .TableName = "SecurityPermissionsTable"
            .Columns.Add("PermissionID", System.Type.GetType("System.Int32"))
            .Columns.Add("SecurityID", System.Type.GetType("System.Int32"))
            .Columns.Add("SecurityItem", System.Type.GetType("System.String"))
            .Columns.Add("Granted", System.Type.GetType("System.Boolean"))
            .Columns.Add("ReadOnly", System.Type.GetType("System.Boolean"))
        End With
    End Sub

    ''' <summary>
    ''' There is no TOP clause, so every permission row of the selected user is returned.
    ''' </summary>
    Protected Overrides Function GetBasicSelectCommand() As String
        Dim sqlCmd As String = Space(0)
        sqlCmd = "SELECT " & _
             "[SecurityPermissionTable].[PermissionID], " & _
             "[SecurityPermissionTable].[SecurityID], " & _
             "[SecurityPermissionTable].[SecurityItem], " & _
             "[SecurityPermissionTable].[Granted], " & _
             "[SecurityPermissionTable].[ReadOnly] " & _
             " FROM [SecurityPermissionTable] "
        Return sqlCmd
    End Function

    ''' <summary>
    ''' Loads the permissions of the user in RelatedID, sorted by item name. TypeSearch and Criteria
    ''' play no part in this query.
    ''' </summary>
    Protected Overrides Function GetSqlSelectCommand() As SqlClient.SqlCommand
        Dim cmd As New SqlClient.SqlCommand
        With cmd
            .Connection = SQLConnection

            Dim sqlCmd As String = GetBasicSelectCommand()

            sqlCmd = sqlCmd & " Where ([SecurityPermissionTable].[SecurityID] = " & CStr(RelatedID) & ") "

            sqlCmd = sqlCmd & "Order By [SecurityPermissionTable].[SecurityItem];"

            .CommandText = sqlCmd
        End With
        Return cmd
    End Function

    ''' <summary>
    ''' Inserts every row in localDT as a new database row under RelatedID, on the current
    ''' connection and transaction. It fits after CreateNewPermissions, whose rows have no
    ''' SecurityID, once RelatedID holds the record's key.
    ''' </summary>
    Public Sub SaveSecurityID()

        insertCmd.Connection = SQLConnection
        insertCmd.Transaction = SQLTransaction

        Dim aRow As DataRow

        For Each aRow In localDT.Rows
            ' The row's own SecurityID column is ignored, and every row is written under
            ' RelatedID.
            insertCmd.Parameters("@SecurityID").Value = RelatedID
            insertCmd.Parameters("@SecurityItem").Value = aRow.Item("SecurityItem")
            insertCmd.Parameters("@Granted").Value = aRow.Item("Granted")
            insertCmd.Parameters("@Readonly").Value = aRow.Item("ReadOnly")
            insertCmd.ExecuteNonQuery()
        Next

    End Sub

    ''' <summary>
    ''' Replaces the table contents with one row for each item in colSecurityItems, each granted and
    ''' not read-only. With the 21 listed items this yields 21 rows in alphabetical order.
    ''' PermissionID and SecurityID stay empty until SaveSecurityID writes them.
    ''' </summary>
    Public Sub CreateNewPermissions()

        Me.ClearTable()
        Dim aRow As DataRow
        Dim aSecurity As String
        For Each aSecurity In colSecurityItems
            aRow = localDT.NewRow
            aRow.Item("SecurityItem") = aSecurity
            aRow.Item("Granted") = True
            aRow.Item("ReadOnly") = False
            localDT.Rows.Add(aRow)
        Next

    End Sub

    ''' <summary>
    ''' Fixed list of the items that get a permission row. ArrayList.Sort applies the default string
    ''' comparison, so "Manufacturer Code Table" comes before "Model Code Table" whatever order the
    ''' items are added in.
    ''' </summary>
    Private Sub CreateSecurityCollection()

        colSecurityItems = New ArrayList

        With colSecurityItems
            .Clear()
            .Add("Department Code Table")
            .Add("Employee License & Certification Table")
            .Add("Employee Master Table")
            .Add("Fluid Ticket Entry Table")
            .Add("Hose Code Table")
            .Add("License Code Table")
            .Add("Location Code Table")
            .Add("Model Code Table")
            .Add("Manufacturer Code Table")
            .Add("Posted Fluid Ticket Table")
            .Add("Post Fluid Ticket Process")
            .Add("Security Master Table")
            .Add("System Control Table")
            .Add("Tank Code Table")
            .Add("Tax Code Table")
            .Add("Type Fluid Code Table")
            .Add("Unit License & Permit Table")
            .Add("Unit Master Table")
            .Add("Unit Meter Table")
            .Add("Unit Status Code Table")
            .Add("Vendor Code Table")
            .Sort()
        End With
    End Sub

    ''' <summary>
    ''' For each item in colSecurityItems, checks whether RelatedID already has a row. If it does
    ''' not, a granted, non-read-only row is inserted within SQLTransaction. This gives existing
    ''' users rows for items added to the list later.
    ''' </summary>
    Public Sub CheckAllPermissionsExist()
        Dim checkCmd As New SqlClient.SqlCommand
        Dim aItem As String = Space(0)
        Dim RowsFound As Integer = 0
        With checkCmd
            .Connection = SQLConnection
            .Transaction = SQLTransaction

            For Each aItem In colSecurityItems
                .CommandText = "Select * From SecurityPermissionTable Where SecurityID = " & _
                 RelatedID & " AND SecurityItem = '" & aItem & "'"
                ' ExecuteScalar returns the first column of the first matching row, or Nothing
                ' when no row matches. CInt turns Nothing into 0, and a missing item then reaches
                ' the insert.
                RowsFound = CInt(.ExecuteScalar())
                If RowsFound = 0 Then
                    insertCmd.Connection = SQLConnection
                    insertCmd.Transaction = SQLTransaction
                    insertCmd.Parameters("@SecurityID").Value = RelatedID
                    insertCmd.Parameters("@SecurityItem").Value = aItem
                    ' The values 1 and 0 go into bit parameters: granted and not read-only, the
                    ' same defaults CreateNewPermissions uses.
                    insertCmd.Parameters("@Granted").Value = 1
                    insertCmd.Parameters("@Readonly").Value = 0
                    insertCmd.ExecuteNonQuery()
                End If
            Next
        End With
    End Sub

End Class

''' <summary>
''' Report of one security record's permissions. GetSQLCommand gathers rows from four permission
''' tables into one temporary table and joins them to the user. GetReport creates the report object,
''' and FormatReport fills in its titles and header labels.
''' </summary>
Public Class SecurityReportClass
    Inherits FuelStdReport.ReportClass

    ''' <summary>
    ''' GetReport assigns this field, and FormatReport reads its sections, so GetReport must run
    ''' first.
    ''' </summary>
    Dim rptSecurity As SECURITY01


    Public Sub New()

        MyBase.New()

    End Sub

    ''' <summary>
    ''' Binds the report and page header sections, runs the inherited header formatting, and then
    ''' sets the text objects by name. Each name must exist in the report's page header.
    ''' </summary>
    Private Sub SecurityReportClass_FormatReport() Handles MyBase.FormatReport
        ReportTitle = clsReportNames.SecurityList()
        ReportTitleText = clsReportNames.SecurityList()

        ReportHeader = rptSecurity.Section1
        PageHeader = rptSecurity.Section2

        Format_ReportHeader()
        Format_PageHeader()

        Dim PageHeaderObject As CrystalDecisions.CrystalReports.Engine.TextObject

        PageHeaderObject = PageHeader.ReportObjects("Criteria1")
        ' Both criteria text objects are set to empty text.
        PageHeaderObject.Text = ""
        PageHeaderObject = PageHeader.ReportObjects("Criteria2")
        PageHeaderObject.Text = ""

        PageHeaderObject = PageHeader.ReportObjects("rptSecurityId")
        PageHeaderObject.Text = clsCrystalReportLabels.SecurityID()
        PageHeaderObject = PageHeader.ReportObjects("rptUserName")
        PageHeaderObject.Text = clsCrystalReportLabels.UserName()
        PageHeaderObject = PageHeader.ReportObjects("rptPermission")
        PageHeaderObject.Text = clsCrystalReportLabels.Permission()
        PageHeaderObject = PageHeader.ReportObjects("colSecurityItem")
        PageHeaderObject.Text = clsCrystalReportColumns.SecurityItem()
        PageHeaderObject = PageHeader.ReportObjects("colGranted")
        PageHeaderObject.Text = clsCrystalReportColumns.Granted()
        PageHeaderObject = PageHeader.ReportObjects("colReadOnly")
        PageHeaderObject.Text = clsCrystalReportColumns.ReadOnlyLabel()

    End Sub

    ''' <summary>
    ''' Creates the report instance and hands it to the inherited class through crReport.
    ''' </summary>
    Private Sub SecurityReportClass_GetReport() Handles MyBase.GetReport
        rptSecurity = New SECURITY01
        crReport = rptSecurity
    End Sub

    ''' <summary>
    ''' One batch: SELECT INTO creates #WorkingData from the table permissions, three INSERTs add
    ''' report, utilities and other permissions with ReadOnly fixed at 0, the final SELECT joins one
    ''' user's rows, and the temporary table is then dropped.
    ''' </summary>
    Private Sub SecurityReportClass_GetSQLCommand() Handles MyBase.GetSQLCommand


        ' SELECT INTO sizes GroupCode from this first literal. The trailing spaces pad it to 35
        ' characters, which is longer than the longest later code, "3 - UTILITIES PERMISSIONS" (25
        ' characters), so the later inserts fit the column.
        SQLCommand = "SELECT " & _
                     " '1 - TABLE PERMISSIONS              ' as GroupCode, " & _
                     "[SecurityPermissionTable].[SecurityID], " & _
                     "[SecurityPermissionTable].[SecurityItem], " & _
                     "[SecurityPermissionTable].[Granted], " & _
                     "[SecurityPermissionTable].[ReadOnly] " & _
                     "INTO #WorkingData   " & _
                     "FROM [SecurityPermissionTable];"

        ' The numeric prefix of each GroupCode makes ORDER BY GroupCode list the groups from 1 to
        ' 4.
        SQLCommand = SQLCommand & _
               "Insert Into #WorkingData SELECT " & _
               " '2 - REPORT PERMISSIONS' as GroupCode, " & _
               "[SecurityReportsTable].[SecurityID], " & _
               "[SecurityReportsTable].[SecurityItem], " & _
               "[SecurityReportsTable].[Granted], " & _
               "0 as ReadOnly    " & _
               "FROM [SecurityReportsTable];"


        SQLCommand = SQLCommand & _
              "Insert Into #WorkingData SELECT " & _
              " '3 - UTILITIES PERMISSIONS' as GroupCode, " & _
              "[SecurityUtilitiesTable].[SecurityID], " & _
              "[SecurityUtilitiesTable].[SecurityItem], " & _
              "[SecurityUtilitiesTable].[Granted], " & _
              "0 as ReadOnly    " & _
              "FROM [SecurityUtilitiesTable];"

        SQLCommand = SQLCommand & _
             "Insert Into #WorkingData SELECT " & _
             "'4 - OTHER PERMISSIONS' as GroupCode, " & _
             "[SecurityOtherTable].[SecurityID], " & _
             "[SecurityOtherTable].[SecurityItem], " & _
             "[SecurityOtherTable].[Granted], " & _
             "0 as ReadOnly    " & _
             "FROM [SecurityOtherTable]; "

        ' Because of the inner join, only permission rows with a matching SecurityCodeTable row
        ' appear. The WHERE clause limits output to the SecurityID in FilterNumber1, and rows are
        ' sorted by group and then by item name.
        SQLCommand = SQLCommand & _
            "SELECT [SecurityCodeTable].[SecurityID], " & _
            "[SecurityCodeTable].[SystemID], " & _
            "[SecurityCodeTable].[Password], " & _
            "[SecurityCodeTable].[UserName], " & _
            "[#WorkingData].[GroupCode], " & _
            " [#WorkingData].[SecurityItem], " & _
            "[#WorkingData].[Granted], " & _
            "[#WorkingData].[ReadOnly]   " & _
             "FROM [SecurityCodeTable] INNER JOIN [#WorkingData] ON " & _
            "[SecurityCodeTable].[SecurityID] = [#WorkingData].[SecurityID] WHERE ([SecurityCodeTable].[SecurityID] = " & _
            CStr(FilterNumber1) & ") ORDER BY  [SecurityCodeTable].[SecurityID], [#WorkingData].[GroupCode], [#WorkingData].[SecurityItem]; "

        ' SELECT INTO fails when #WorkingData already exists, so dropping it lets the same batch
        ' run again on the same connection.
        SQLCommand = SQLCommand & _
            "Drop Table #WorkingData;"
    End Sub


End Class
