Imports FuelStdEditCtrl, FuelStandard, FuelStrings, FuelStdReport, System.Windows.Forms
Imports System.Drawing

''' <summary>
''' Edit form for one security (user) record: the user name and password fields, plus three grids
''' for table, report and utility permissions. Each grid is driven by its own permissions table
''' object, tied to this record through RelatedID.
''' </summary>
Public Class SecurityCodeEdit
    ''' <summary>
    ''' Supplies the table-permission rows shown in dgvTablePermissions. It is bound in BindRow and
    ''' saved in AfterSaveRecord.
    ''' </summary>
    Dim clsTablePermissions As New SecurityPermissionsTable
    Dim clsReportPermissions As New SecurityReportsTable
    Dim clsUtilitiesPermissions As New SecurityUtilitiesTable
    ''' <summary>
    ''' Supplies only the header texts for the grid columns built in FormatGrids.
    ''' </summary>
    Dim clsCrystalReportColumns As New CrystalReportColumns

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Tab 0 holds the user fields; tabs 1 to 3 each host one grid. Assigning Both and then
        ' Vertical changes the property even when the grid was already Vertical, so the grid lays
        ' out its scroll bars again for its now-visible size. It ends up with only a vertical bar.
        Select Case TabControl1.SelectedIndex
            Case 1
                dgvTablePermissions.ScrollBars = ScrollBars.Both
                dgvTablePermissions.ScrollBars = ScrollBars.Vertical
                dgvTablePermissions.BringToFront()

            Case 2
                dgvReports.ScrollBars = ScrollBars.Both
                dgvReports.ScrollBars = ScrollBars.Vertical
                dgvReports.BringToFront()

            Case 3
                dgvUtilities.ScrollBars = ScrollBars.Both
                dgvUtilities.ScrollBars = ScrollBars.Vertical
                dgvUtilities.BringToFront()
        End Select
    End Sub

    ''' <summary>
    ''' Runs once the security row itself has been saved. SecurityID is read from the saved row; if
    ''' there is no current row, 0 is passed on.
    ''' </summary>
    Private Sub SecurityCodeEdit_AfterSaveRecord(ByVal bAdding As Boolean) Handles Me.AfterSaveRecord
        Dim intParentID As Integer = 0

        If Not IsNothing(clsData.CurrentRow) Then
            intParentID = Convert.ToInt32(clsData.CurrentRow("SecurityID"))
        End If

        ' On a new record the permission rows were built by the CreateNew methods in BindRow with
        ' no owner yet. They get the new SecurityID through RelatedID before SaveSecurityID writes
        ' them.
        If bAdding Then
            clsTablePermissions.RelatedID = intParentID
            clsTablePermissions.SaveSecurityID()

            clsReportPermissions.RelatedID = intParentID
            clsReportPermissions.SaveSecurityID()

            clsUtilitiesPermissions.RelatedID = intParentID
            clsUtilitiesPermissions.SaveSecurityID()
        Else ' We're updating...
            ' On an update the permission rows already carry their RelatedID from BindRow, so they
            ' are simply saved.
            clsTablePermissions.SaveRecord()
            clsReportPermissions.SaveRecord()
            clsUtilitiesPermissions.SaveRecord()
        End If

        'BEGIN REFRESH PROCESS
        Dim msg As Message

        ' The message carries no data (both parameters are zero); only its id tells the receiver
        ' to refresh security data.
        msg = Message.Create(Me.Handle, FuelShared.MessageConstants.UpdateSecurityMsg, _
        New IntPtr(0), New IntPtr(0))        'send refresh message to parent
        ' Needs this form to be hosted as an MDI child, since the message goes to the MDI parent.
        ParentForm.MdiParent.PreProcessMessage(msg)
        'END REFRESH PROCESS
    End Sub

    ''' <summary>
    ''' Loads the current record into the fields and grids whenever a row is bound.
    ''' </summary>
    Private Sub SecurityCodeEdit_BindRow() Handles Me.BindRow
        Dim row As DataRowView = clsData.CurrentRow
        ' The selected tab is remembered so it can be restored after the switch to tab 0 below.
        Dim intTabControlIndex As Integer = TabControl1.SelectedIndex

        ' Always start on the User tab (basically to avoid the weird
        ' grid sizing problem since the datagridviews aren't showing
        ' until the tab is selected.
        TabControl1.SelectedIndex = 0

        Me.Refresh()
        numSecurityID.ValidText = row("SecurityID")
        txtUserName.ValidText = row("UserName")
        txtPassword.ValidText = row("Password")
        txtConfirmPassword.ValidText = row("Password")

        ' An existing record loads its permission rows by SecurityID. CheckAllPermissionsExist
        ' runs first, before FillTable, for each of the three tables.
        If Not clsData.AddingRecord Then
            clsTablePermissions.RelatedID = Convert.ToInt32(row("SecurityID"))
            clsTablePermissions.CheckAllPermissionsExist()
            clsTablePermissions.FillTable()

            clsReportPermissions.RelatedID = Convert.ToInt32(row("SecurityID"))
            clsReportPermissions.CheckAllPermissionsExist()
            clsReportPermissions.FillTable()

            clsUtilitiesPermissions.RelatedID = Convert.ToInt32(row("SecurityID"))
            clsUtilitiesPermissions.CheckAllPermissionsExist()
            clsUtilitiesPermissions.FillTable()
        Else
            ' A new record has no SecurityID yet, so unowned permission sets are created here.
            ' AfterSaveRecord assigns them an owner after the first save.
            clsTablePermissions.CreateNewPermissions()
            clsReportPermissions.CreateNewReports()
            clsUtilitiesPermissions.CreateNewUtilities()
        End If

        ' The grids are bound only after their tables are filled or created, so each shows the
        ' rows for this record.
        dgvTablePermissions.DataSource = clsTablePermissions.BindSource
        dgvReports.DataSource = clsReportPermissions.BindSource
        dgvUtilities.DataSource = clsUtilitiesPermissions.BindSource
        Me.Visible = True

        ' New records stay on the user tab; existing ones return to the tab that was open before.
        If Not clsData.AddingRecord Then TabControl1.SelectedIndex = intTabControlIndex
        Me.Refresh()
    End Sub

    Private Sub SecurityCodeEdit_CanSaveRecordEvent() Handles Me.CanSaveRecordEvent
        ' The steps run in this order: field validation, then committing grid edits, then the
        ' password check. ValidatePasswords sets CanSaveRecord last, so its result decides whether
        ' the save proceeds.
        ValidateChildren()
        ' Mono's ValidateChildren leaves a grid's ticked box uncommitted.
        For Each dgv In {dgvTablePermissions, dgvReports, dgvUtilities}
            ' EndEdit pushes a pending checkbox change into the bound row so the save includes it.
            dgv.EndEdit()
        Next
        ValidatePasswords()
    End Sub

    Private Sub SecurityCodeEdit_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Drops the form's references to the permission and column-label objects once the form is
        ' disposed.
        clsTablePermissions = Nothing
        clsReportPermissions = Nothing
        clsUtilitiesPermissions = Nothing
        clsCrystalReportColumns = Nothing
    End Sub

    Private Sub SecurityCodeEdit_EnableFields(ByVal value As Boolean) Handles Me.EnableFields
        ' The ID is never user-editable, whatever value is passed. Only the name and password
        ' fields follow value.
        numSecurityID.Enabled = False
        txtUserName.Enabled = value
        txtPassword.Enabled = value
        txtConfirmPassword.Enabled = value
    End Sub

    Private Sub SecurityCodeEdit_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Example: a 600x400 form gives a 570x320 tab control, and each grid becomes 540x270.
        TabControl1.Height = Me.Height - 80
        TabControl1.Width = Me.Width - 30

        dgvTablePermissions.Height = TabControl1.Height - 50
        dgvTablePermissions.Width = TabControl1.Width - 30

        dgvReports.Height = TabControl1.Height - 50
        dgvReports.Width = TabControl1.Width - 30

        dgvUtilities.Height = TabControl1.Height - 50
        dgvUtilities.Width = TabControl1.Width - 30
    End Sub

    Private Sub SecurityCodeEdit_SaveRow() Handles Me.SaveRow
        Dim row As DataRowView = clsData.CurrentRow

        ' SystemID is taken from the connection, not from the form. The password is stored as
        ' typed, without the trimming and upper-casing that ValidatePasswords applies only for its
        ' comparison.
        row("SystemID") = ConnectionClass.SystemID
        row("UserName") = txtUserName.ValidText
        row("Password") = txtPassword.ValidText
    End Sub

    ''' <summary>
    ''' Sets up labels, text boxes, the permission queries and the grid columns.
    ''' </summary>
    Private Sub SecurityCodeEdit_SetControlProperties() Handles Me.SetControlProperties
        ' Set labels
        lblSecurityID.Text = clsFormLabels.SecurityID()
        lblUserName.Text = clsFormLabels.UserName()
        lblPassword.Text = clsFormLabels.Password()
        lblConfirmPassword.Text = clsFormLabels.ConfirmPassword()

        ' Set text box properties.
        txtUserName.MaxLength = 30
        txtPassword.PasswordChar = Convert.ToChar("*")
        txtConfirmPassword.PasswordChar = Convert.ToChar("*")

        ' Create sql strings.
        clsTablePermissions.ConnectionClass = ConnectionClass
        ' ConnectionClass must be assigned before CreateSQL is called on each permissions object.
        clsTablePermissions.CreateSQL()

        clsReportPermissions.ConnectionClass = ConnectionClass
        clsReportPermissions.CreateSQL()

        clsUtilitiesPermissions.ConnectionClass = ConnectionClass
        clsUtilitiesPermissions.CreateSQL()

        FormatGrids()
    End Sub

    ''' <summary>
    ''' Sets CanSaveRecord from whether the two password entries match. Both are trimmed and
    ''' upper-cased first, so "abc " and "ABC" count as equal, while "abc" and "abd" do not and show
    ''' the error box.
    ''' </summary>
    Private Sub ValidatePasswords()
        Dim strPassword As String = txtPassword.ValidText.ToString()
        Dim strConfirmPassword As String = txtConfirmPassword.ValidText.ToString()

        strPassword = strPassword.Trim.ToUpper
        strConfirmPassword = strConfirmPassword.Trim.ToUpper

        If String.Compare(strPassword, strConfirmPassword) = 0 Then
            CanSaveRecord = True
        Else
            MessageBox.Show(clsMessageText.ErrorMessage(), _
            clsMessageText.ErrorTitle(), _
            MessageBoxButtons.OK, _
            MessageBoxIcon.Information, _
            MessageBoxDefaultButton.Button1)

            CanSaveRecord = False
        End If
    End Sub

    ''' <summary>
    ''' Builds fixed columns, bound by DataPropertyName to fields of each BindSource. The order
    ''' matters: in dgvTablePermissions, index 0 is SecurityItem, 1 is Granted and 2 is ReadOnly,
    ''' which the CellValueChanged handler relies on.
    ''' </summary>
    Private Sub FormatGrids()
        Dim tbc1 As DataGridViewTextBoxColumn
        Dim cbc2 As DataGridViewCheckBoxColumn

        StandardFormatting(dgvTablePermissions)

        tbc1 = New DataGridViewTextBoxColumn
        tbc1.DataPropertyName = "SecurityItem"
        tbc1.HeaderText = clsCrystalReportColumns.SecurityItem
        ' The item name is display-only; only the checkbox columns can be edited.
        tbc1.ReadOnly = True
        tbc1.Width = 300
        tbc1.MinimumWidth = 110
        dgvTablePermissions.Columns.Add(tbc1)

        cbc2 = New DataGridViewCheckBoxColumn
        cbc2.DataPropertyName = "Granted"
        cbc2.HeaderText = clsCrystalReportColumns.Granted
        cbc2.Width = 90
        cbc2.MinimumWidth = 45
        dgvTablePermissions.Columns.Add(cbc2)

        cbc2 = New DataGridViewCheckBoxColumn
        cbc2.DataPropertyName = "ReadOnly"
        cbc2.HeaderText = clsCrystalReportColumns.ReadOnlyLabel
        cbc2.Width = 90
        cbc2.MinimumWidth = 45
        dgvTablePermissions.Columns.Add(cbc2)

        'Reports
        StandardFormatting(dgvReports)

        tbc1 = New DataGridViewTextBoxColumn
        tbc1.DataPropertyName = "SecurityItem"
        tbc1.HeaderText = clsCrystalReportColumns.SecurityItem
        tbc1.ReadOnly = True
        tbc1.Width = 300
        tbc1.MinimumWidth = 110
        dgvReports.Columns.Add(tbc1)

        cbc2 = New DataGridViewCheckBoxColumn
        cbc2.DataPropertyName = "Granted"
        cbc2.HeaderText = clsCrystalReportColumns.Granted
        cbc2.Width = 90
        cbc2.MinimumWidth = 45
        dgvReports.Columns.Add(cbc2)

        'Utilities
        StandardFormatting(dgvUtilities)

        tbc1 = New DataGridViewTextBoxColumn
        tbc1.DataPropertyName = "SecurityItem"
        tbc1.HeaderText = clsCrystalReportColumns.SecurityItem
        tbc1.ReadOnly = True
        ' The utilities grid has no ReadOnly column, so its two columns are made wider to fill the
        ' space.
        tbc1.Width = 320
        tbc1.MinimumWidth = 110
        dgvUtilities.Columns.Add(tbc1)

        cbc2 = New DataGridViewCheckBoxColumn
        cbc2.DataPropertyName = "Granted"
        cbc2.HeaderText = clsCrystalReportColumns.Granted
        cbc2.Width = 110
        cbc2.MinimumWidth = 45
        dgvUtilities.Columns.Add(cbc2)
    End Sub

    'STANDARDIZED DATA GRID FORMATTING
    Private Sub StandardFormatting(ByVal dgGrid As System.Windows.Forms.DataGridView)
        Dim mydgvcln As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        dgGrid.AllowUserToOrderColumns = False          'Disallow user reordering of coulmns
        dgGrid.AllowUserToResizeColumns = True          'Allow user resizing of columns
        dgGrid.AllowUserToResizeRows = False            'Disallow user resizing of rows 
        dgGrid.AllowUserToAddRows = False               'Don't allow the user to add rows (be able to confirm with result)
        dgGrid.AllowUserToDeleteRows = False            'Don't allow the user to delete rows (be able to confirm with result)
        dgGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D    'Want to make the grid stand out on the form
        dgGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken  'Want to make the grid stand out on the form
        dgGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Raised  'Want to make the grid stand out on the form
        dgGrid.GridColor = System.Drawing.Color.Blue
        ' With this off, binding adds no extra columns for the other source fields; only those
        ' added in FormatGrids appear.
        dgGrid.AutoGenerateColumns = False
        dgGrid.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize   'Don't have data clipped by header height to determine height
        dgGrid.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
        dgGrid.ScrollBars = ScrollBars.Both
        mydgvcln.BackColor = Color.LightGray
        ' A new style object is created per call, so the grids do not share one alternating-row
        ' style.
        dgGrid.AlternatingRowsDefaultCellStyle = mydgvcln
    End Sub

    ''' <summary>
    ''' Keeps ReadOnly from being set without Granted. Unticking Granted (column 1) clears ReadOnly,
    ''' and ticking ReadOnly (the only other editable column) sets Granted. For example, ticking
    ''' ReadOnly on an ungranted row leaves both true.
    ''' </summary>
    Private Sub dgvTablePermissions_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTablePermissions.CellValueChanged
        If e.ColumnIndex = 1 Then
            If Not CBool(clsTablePermissions.CurrentRow.Item("Granted")) Then
                clsTablePermissions.CurrentRow.Item("ReadOnly") = False
            End If
        Else
            If CBool(clsTablePermissions.CurrentRow.Item("ReadOnly")) Then
                clsTablePermissions.CurrentRow.Item("Granted") = True
            End If
        End If
    End Sub

End Class
