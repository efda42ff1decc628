Imports System.Data.SqlClient
Imports System.Reflection
Imports CrystalDecisions.Windows.Forms
Imports FuelConnection
Imports FuelControls

''' <summary>
''' Table screens, second part: the model, hose, security and system control screens opened as the
''' main window opens them (TableScreen) and driven through their toolbars against the stand-in.
''' </summary>
<Collection("SqlServer")>
Public Class TableScreensBTests
    ''' <summary>
    ''' Every test in the collection reads and writes this one database, so each test deletes or
    ''' restores the rows it changes before it ends.
    ''' </summary>
    Private ReadOnly db As SqlServerFixture

    Public Sub New(fixture As SqlServerFixture)
        db = fixture
    End Sub

    ''' <summary>The rows of the report viewer the screen's Preview opened; closes the viewer.</summary>
    Private Shared Function PreviewRows() As DataTable
        ' Last() takes the newest viewer, which is the one the Preview click just opened, even if
        ' another viewer is still open.
        Dim viewer = Application.OpenForms.OfType(Of FuelStdReport.ReportViewer).Last()
        ' Both Single() calls fail the test unless the report control holds exactly one grid, and
        ' that grid's DataSource is the table returned.
        Dim grid = viewer.Controls.OfType(Of CrystalReportViewer).Single().Controls.OfType(Of DataGridView).Single()
        ' Closing the viewer here leaves no viewer open for the main window or for later tests.
        ' The table is still returned through the grid reference held above.
        viewer.Close()
        Return CType(grid.DataSource, DataTable)
    End Function

    <Fact>
    Public Sub ModelCodeScreenAddsFindsEditsAndDeletesAModel()
        Using s As New TableScreen(db, New FuelModelForm.ModelCodeForm, "Model Code Table")
            ' New with a row selected in the browse adds a row; the selected one stays as it was.
            s.Search("UNKNOWN")
            ' The Search above leaves the UNKNOWN row selected. The ModelID 1 check after the save
            ' shows that New did not write over that row.
            s.Click("toolBrowse", "btnNew")
            s.Find(Of FuelTextBox)("txtModelCode").ValidText = "TSB MODEL"
            s.Find(Of FuelNumber)("numMaxMPG").Text = "30"
            s.Click("toolEdit", "btnSave")
            Assert.Equal(30, db.Scalar("Select MaxMPG From ModelCodeTable Where ModelCode = 'TSB MODEL'"))
            Assert.Equal("UNKNOWN", db.Scalar("Select ModelCode From ModelCodeTable Where ModelID = 1"))

            ' The search must put the new row first, with the model code in the first cell. The
            ' Edit that follows works on the row the search leaves current.
            Assert.Equal("TSB MODEL", s.Search("TSB MODEL")(0).Cells(0).Value)
            s.Click("toolBrowse", "btnEdit")
            s.Find(Of FuelNumber)("numMinMPG").Text = "12"
            s.Click("toolEdit", "btnSave")
            Assert.Equal(12, db.Scalar("Select MinMPG From ModelCodeTable Where ModelCode = 'TSB MODEL'"))

            s.Search("TSB MODEL")
            s.Click("toolBrowse", "btnDelete")
            ' ExecuteScalar gives Nothing when no row matches, so Null here means the model row is
            ' gone.
            Assert.Null(db.Scalar("Select ModelID From ModelCodeTable Where ModelCode = 'TSB MODEL'"))
            ' Boxes gathers every message box the screen met. Exactly one over the whole add, edit
            ' and delete run means none of the other steps raised a message.
            Assert.Equal(1, s.Boxes.Count)
        End Using
    End Sub

    <Fact>
    Public Sub HoseCodeScreenAddsFindsEditsAndDeletesAHose()
        Using s As New TableScreen(db, New FuelPumpForm.PumpCodeForm, "Hose Code Table")
            s.Click("toolBrowse", "btnNew")
            s.Find(Of FuelNumber)("numPumpNumber").Text = "77"
            ' The tank is picked by its code. The saved TankID of 1 shows that the code UNKNOWN
            ' resolved to that tank's row.
            s.Find(Of FuelListBox.FuelListBox)("listTankCode").ValidText = "UNKNOWN"
            s.Click("toolEdit", "btnSave")
            Assert.Equal(1, db.Scalar("Select TankID From HoseCodeTable Where HoseNo = 77"))

            ' The grid shows the hose's tank code in the second column, not its ID.
            Assert.Equal("UNKNOWN", s.Search("77")(0).Cells(1).Value)
            s.Click("toolBrowse", "btnEdit")
            s.Find(Of FuelNumber)("numPumpNumber").Text = "78"
            s.Click("toolEdit", "btnSave")
            ' A count of 1 for hose 78 shows that Edit updated the row in place rather than adding
            ' a second one.
            Assert.Equal(1, db.Scalar("Select Count(*) From HoseCodeTable Where HoseNo = 78"))

            s.Search("78")
            s.Click("toolBrowse", "btnDelete")
            ' Counting both numbers checks that neither the original nor the renumbered hose row
            ' is left behind.
            Assert.Equal(0, db.Scalar("Select Count(*) From HoseCodeTable Where HoseNo In (77, 78)"))
            Assert.Equal(1, s.Boxes.Count)
        End Using
    End Sub

    ''' <summary>Ticks or clears a permission box of a grid of the security edit screen with the mouse.</summary>
    Private Shared Sub SetPermission(s As TableScreen, grid As String, item As String, column As String, value As Boolean)
        Dim dgv = s.Find(Of DataGridView)(grid)
        ' The grid's tab is selected so its cells are displayed, because GetCellDisplayRectangle
        ' returns an empty rectangle for a cell that is not shown. The CType fails if the grid
        ' does not sit directly on a TabPage.
        s.Find(Of TabControl)("TabControl1").SelectedTab = CType(dgv.Parent, TabPage)
        ' Columns are looked up by their data field rather than by position. Single fails if the
        ' field is missing or bound twice.
        Dim index = Function(name As String) dgv.Columns.Cast(Of DataGridViewColumn).Single(Function(c) c.DataPropertyName = name).Index
        Dim cell = dgv.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(index("SecurityItem")).Value) = item).Cells(index(column))
        ' Precondition: the box must currently hold the opposite value, so the click is a real
        ' toggle. For example, setting ReadOnly to True requires it to be False first.
        Assert.NotEqual(value, CBool(cell.Value))
        Dim box = dgv.GetCellDisplayRectangle(cell.ColumnIndex, cell.RowIndex, False)
        ' The click point is the centre of the cell. The False argument asks for the whole cell
        ' rectangle, not just its visible part.
        Dim click As New MouseEventArgs(MouseButtons.Left, 1, box.X + box.Width \ 2, box.Y + box.Height \ 2, 0)
        For Each handler In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            ' These handlers are protected, so reflection calls them in the order a real click
            ' raises them. The grid's own check-box handling then flips the value as it would for
            ' a user.
            GetType(DataGridView).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dgv, {click})
        Next
    End Sub

    <Fact>
    Public Sub SecurityScreenSavesAUserWhosePermissionsTheSignOnReads()
        Try
            Using s As New TableScreen(db, New FuelSecurity.SecurityCodeForm, "Security Master Table")
                s.Click("toolBrowse", "btnNew")
                s.Find(Of FuelTextBox)("txtUserName").ValidText = "TSBUSER"
                s.Find(Of FuelTextBox)("txtPassword").ValidText = "TSBPASS1"
                s.Find(Of FuelTextBox)("txtConfirmPassword").ValidText = "TSBPASS1"
                s.Click("toolEdit", "btnSave")
                Dim id = CInt(db.Scalar("Select SecurityID From SecurityCodeTable Where UserName = 'TSBUSER'"))
                ' A newly saved user gets 21 granted rows in SecurityPermissionTable, one per
                ' table; this matches the 21 tables the preview lists.
                Assert.Equal(21, db.Scalar("Select Count(*) From SecurityPermissionTable Where Granted = 1 And SecurityID = " & id))

                Assert.Equal("TSBUSER", s.Search("TSBUSER")(0).Cells(0).Value)
                s.Click("toolBrowse", "btnEdit")
                SetPermission(s, "dgvTablePermissions", "Tank Code Table", "ReadOnly", True)
                SetPermission(s, "dgvReports", "Tank Code List", "Granted", False)
                s.Click("toolEdit", "btnSave")

                ' Preview lists the selected user's permissions: 21 tables, 20 reports, 10 utilities.
                s.Search("TSBUSER")
                s.Click("toolBrowse", "btnPreview")
                ' Only this user's rows are counted: 21 + 20 + 10 = 51.
                Assert.Equal(51, PreviewRows().Rows.Cast(Of DataRow).Count(Function(r) CInt(r("SecurityID")) = id))

                ' A user signs on with the SQL Server login of the same name and password.
                db.Scalar("EXEC sp_addlogin 'TSBUSER', 'TSBPASS1', 'FuelWiseVB'")
                ' The name is given in lower case and still resolves to the saved user's
                ' SecurityID.
                Dim user = db.SignOn("[DEFAULT]", "tsbuser", "TSBPASS1")
                Assert.Equal(id, user.UserID)
                ' The edited table comes back granted but read-only. An untouched table stays
                ' fully granted, and the cleared report is refused.
                user.CheckPermisionSecurity("Tank Code Table")
                Assert.True(user.Granted And user.IsReadOnly)
                user.CheckPermisionSecurity("Unit Master Table")
                Assert.True(user.Granted And Not user.IsReadOnly)
                user.CheckReportSecurity("Tank Code List")
                Assert.False(user.Granted)
                ' This closes the connection opened under the new login, before the user's rows
                ' are deleted.
                user.SQLConnection.Close()

                s.Search("TSBUSER")
                s.Click("toolBrowse", "btnDelete")
                ' Deleting the user also removes its permission rows and report rows, not just the
                ' SecurityCodeTable row.
                Assert.Equal(0, db.Scalar("Select Count(*) From SecurityPermissionTable Where SecurityID = " & id))
                Assert.Equal(0, db.Scalar("Select Count(*) From SecurityReportsTable Where SecurityID = " & id))
                Assert.Equal(1, s.Boxes.Count)
            End Using
        Finally
            ' A company with a user signs nobody else on: leave none behind for the other tests.
            Dim id = db.Scalar("Select SecurityID From SecurityCodeTable Where UserName = 'TSBUSER'")
            ' If the save never happened, the list is empty and nothing runs. Otherwise
            ' SecurityCodeTable comes last, after the tables whose rows carry its SecurityID.
            For Each table In If(id Is Nothing, {}, {"SecurityPermissionTable", "SecurityReportsTable", "SecurityUtilitiesTable", "SecurityOtherTable", "SecurityCodeTable"})
                db.Scalar("Delete From " & table & " Where SecurityID = @p0", id)
            Next
        End Try
    End Sub

    ''' <summary>Closing the Security Master Table closes just that window (037 Deactivate).</summary>
    <Fact>
    Public Sub SecurityScreenCloses()
        Using s As New TableScreen(db, New FuelSecurity.SecurityCodeForm, "Security Master Table")
            s.Child.Close()
            ' DoEvents handles the queued close messages before the form's state is checked.
            Application.DoEvents()
            Assert.True(s.Child.IsDisposed)
            Assert.True(s.Main.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub SecurityScreenRefusesAPasswordItsConfirmationDoesNotMatch()
        Using s As New TableScreen(db, New FuelSecurity.SecurityCodeForm, "Security Master Table")
            s.Click("toolBrowse", "btnNew")
            s.Find(Of FuelTextBox)("txtUserName").ValidText = "TSB USER"
            s.Find(Of FuelTextBox)("txtPassword").ValidText = "ONE"
            s.Find(Of FuelTextBox)("txtConfirmPassword").ValidText = "TWO"
            s.Click("toolEdit", "btnSave")
            Assert.Equal(0, db.Scalar("Select Count(*) From SecurityCodeTable Where UserName = 'TSB USER'"))
            ' The only message box must be the error text; the Count(*) of 0 above shows nothing
            ' was saved.
            Assert.Equal({New FuelStrings.MessageText().ErrorMessage}, s.Boxes)
        End Using
    End Sub

    <Fact>
    Public Sub SystemControlScreenSavesTheCompanyRowAndPreviewsIt()
        Dim saved As New DataTable
        Using cn = db.OpenConnection()
            ' These four columns are snapshotted because the test edits Address3 and saving may
            ' change the date columns. CountryCode is also used to check that the save leaves
            ' untouched fields as they were.
            Call New SqlDataAdapter("Select Address3, CountryCode, LastBackupDate, LastCompactDate From SystemControlTable Where SystemID = 1", cn).Fill(saved)
        End Using
        Try
            Using s As New TableScreen(db, New FuelSysCtrl.SystemControlForm, "System Control Table")
                ' This screen has a single toolbar named toolBar, unlike the browse and edit
                ' toolbars of the other screens.
                s.Click("toolBar", "btnEdit")
                s.Find(Of FuelTextBox)("txtAddress3").ValidText = "TSB ADDRESS"
                s.Click("toolBar", "btnSave")
                Assert.Equal("TSB ADDRESS", db.Scalar("Select Address3 From SystemControlTable Where SystemID = 1"))
                Assert.Equal(saved.Rows(0)("CountryCode"), db.Scalar("Select CountryCode From SystemControlTable Where SystemID = 1"))

                s.Click("toolBar", "btnPreview")
                ' The report is taken before PreviewRows closes the viewer that holds it.
                Dim report = Application.OpenForms.OfType(Of FuelStdReport.ReportViewer).Last().CrystalReport
                ' The header must carry the report's name in upper case.
                Assert.Equal(New FuelStrings.ReportNames().SystemControlList.ToUpper, ReportScreen.Header(report, "ReportName"))
                Assert.Equal("TSB ADDRESS", PreviewRows().Rows(0)("Address3"))
                Assert.Empty(s.Boxes)
            End Using
        Finally
            ' Saving stamps empty last backup/shrink dates with the time.
            Dim row = saved.Rows(0)
            ' All four snapshot values are written back, so later tests see the company row as it
            ' was before this test.
            db.Scalar("Update SystemControlTable Set Address3 = @p0, CountryCode = @p1, LastBackupDate = @p2, LastCompactDate = @p3 Where SystemID = 1",
                               row("Address3"), row("CountryCode"), row("LastBackupDate"), row("LastCompactDate"))
        End Try
    End Sub
End Class
