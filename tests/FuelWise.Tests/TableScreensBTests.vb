Imports System.Data.SqlClient
Imports System.Reflection
Imports FuelConnection
Imports FuelControls

''' <summary>
''' Issue 7 (table screens B): the model, hose, security and system control screens as the main
''' window opens them (an MDI child named by its permission, with the signed-on connection),
''' driven through their toolbars against the SQL Server stand-in.
''' </summary>
<Collection("SqlServer")>
Public Class TableScreensBTests
    Private ReadOnly db As SqlServerFixture

    Public Sub New(fixture As SqlServerFixture)
        db = fixture
    End Sub

    ''' <summary>Opens a screen the way 050 MainForm.CreateNewForm does; answers message boxes with OK.</summary>
    Private Class Screen
        Implements IDisposable
        Public ReadOnly Conn As ConnectionClass
        Public ReadOnly Main As New Form With {.IsMdiContainer = True}
        Public ReadOnly Child As Form
        Public ReadOnly Boxes As New List(Of String)
        Private WithEvents answer As New Timer With {.Interval = 50}

        Public Sub New(db As SqlServerFixture, child As Form, name As String)
            Conn = SignOn(db, db.UserName, db.Password)
            Me.Child = child
            Main.Show()
            answer.Start()
            child.MdiParent = Main
            child.Name = name
            CallByName(child, "ConnectionClass", CallType.Set, Conn)
            CallByName(child, "TutorialTextBox", CallType.Set, New TextBox)
            child.Show()
            Application.DoEvents()
        End Sub

        Private Sub Answer_Tick() Handles answer.Tick
            For Each f In Application.OpenForms.OfType(Of Form).Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
                Boxes.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = DialogResult.OK
            Next
        End Sub

        Public Function Find(Of T As Control)(name As String) As T
            Return CType(Child.Controls.Find(name, True).First(Function(c) c.Visible OrElse TypeOf c Is DataGridView), T)
        End Function

        ''' <summary>Clicks a button of the visible browse (toolBrowse) or edit (toolEdit) toolbar.</summary>
        Public Sub Click(strip As String, button As String)
            Find(Of ToolStrip)(strip).Items(button).PerformClick()
            Application.DoEvents()
        End Sub

        ''' <summary>Types the criteria into the browse and presses ENTER; returns the grid's rows.</summary>
        Public Function Search(criteria As String) As DataGridViewRowCollection
            Dim box = CType(Find(Of ToolStrip)("toolBarSearch").Items("txtCriteria"), ToolStripTextBox)
            box.Text = criteria
            GetType(ToolStripTextBox).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyEventArgs(Keys.Return)})
            Application.DoEvents()
            Return Find(Of DataGridView)("dataView").Rows
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Child.Close()
            Main.Close()
            answer.Stop()
            Conn.SQLConnection.Close()
        End Sub
    End Class

    ''' <summary>Signs on to the [DEFAULT] company with SQL Server security, as the login window does.</summary>
    Private Shared Function SignOn(db As SqlServerFixture, user As String, password As String) As ConnectionClass
        Dim conn As New ConnectionClass With {.ServerName = db.ServerName, .CompanyName = "[DEFAULT]",
            .UserName = user, .Password = password, .UseSQLServerSecurity = True}
        Assert.Equal(ConnectionErrors.NoError, conn.OpenSQLConnection())
        Return conn
    End Function

    Private Function Scalar(sql As String) As Object
        Using cn = db.OpenConnection()
            Return New SqlCommand(sql, cn).ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub ModelCodeScreenAddsFindsEditsAndDeletesAModel()
        Using s As New Screen(db, New FuelModelForm.ModelCodeForm, "Model Code Table")
            s.Click("toolBrowse", "btnNew")
            s.Find(Of FuelTextBox)("txtModelCode").ValidText = "TSB MODEL"
            s.Find(Of FuelNumber)("numMaxMPG").Text = "30"
            s.Click("toolEdit", "btnSave")
            Assert.Equal(30, Scalar("Select MaxMPG From ModelCodeTable Where ModelCode = 'TSB MODEL'"))

            Dim rows = s.Search("TSB MODEL")
            Assert.Equal("TSB MODEL", rows(0).Cells(0).Value)
            s.Click("toolBrowse", "btnEdit")
            s.Find(Of FuelNumber)("numMinMPG").Text = "12"
            s.Click("toolEdit", "btnSave")
            Assert.Equal(12, Scalar("Select MinMPG From ModelCodeTable Where ModelCode = 'TSB MODEL'"))

            s.Search("TSB MODEL")
            s.Click("toolBrowse", "btnDelete")
            Assert.Null(Scalar("Select ModelID From ModelCodeTable Where ModelCode = 'TSB MODEL'"))
            Assert.Equal(1, s.Boxes.Count)
        End Using
    End Sub

    <Fact>
    Public Sub HoseCodeScreenAddsFindsEditsAndDeletesAHose()
        Using s As New Screen(db, New FuelPumpForm.PumpCodeForm, "Hose Code Table")
            s.Click("toolBrowse", "btnNew")
            s.Find(Of FuelNumber)("numPumpNumber").Text = "77"
            s.Find(Of FuelListBox.FuelListBox)("listTankCode").ValidText = "UNKNOWN"
            s.Click("toolEdit", "btnSave")
            Assert.Equal(1, Scalar("Select TankID From HoseCodeTable Where HoseNo = 77"))

            Assert.Equal("UNKNOWN", s.Search("77")(0).Cells(1).Value)
            s.Click("toolBrowse", "btnEdit")
            s.Find(Of FuelNumber)("numPumpNumber").Text = "78"
            s.Click("toolEdit", "btnSave")
            Assert.Equal(1, Scalar("Select Count(*) From HoseCodeTable Where HoseNo = 78"))

            s.Search("78")
            s.Click("toolBrowse", "btnDelete")
            Assert.Equal(0, Scalar("Select Count(*) From HoseCodeTable Where HoseNo In (77, 78)"))
            Assert.Equal(1, s.Boxes.Count)
        End Using
    End Sub

    ''' <summary>Sets a permission row of a grid of the security edit screen, as ticking its box does.</summary>
    Private Shared Sub SetPermission(s As Screen, grid As String, item As String, column As String, value As Boolean)
        Dim rows = CType(s.Find(Of DataGridView)(grid).DataSource, BindingSource).List.OfType(Of DataRowView)()
        rows.Single(Function(r) CStr(r("SecurityItem")) = item).Row(column) = value
    End Sub

    <Fact>
    Public Sub SecurityScreenSavesAUserWhosePermissionsTheSignOnReads()
        Try
            Using s As New Screen(db, New FuelSecurity.SecurityCodeForm, "Security Master Table")
                s.Click("toolBrowse", "btnNew")
                s.Find(Of FuelTextBox)("txtUserName").ValidText = "TSBUSER"
                s.Find(Of FuelTextBox)("txtPassword").ValidText = "TSBPASS1"
                s.Find(Of FuelTextBox)("txtConfirmPassword").ValidText = "TSBPASS1"
                s.Click("toolEdit", "btnSave")
                Dim id = CInt(Scalar("Select SecurityID From SecurityCodeTable Where UserName = 'TSBUSER'"))
                Assert.Equal(21, Scalar("Select Count(*) From SecurityPermissionTable Where Granted = 1 And SecurityID = " & id))

                Assert.Equal("TSBUSER", s.Search("TSBUSER")(0).Cells(0).Value)
                s.Click("toolBrowse", "btnEdit")
                SetPermission(s, "dgvTablePermissions", "Tank Code Table", "ReadOnly", True)
                SetPermission(s, "dgvReports", "Tank Code List", "Granted", False)
                s.Click("toolEdit", "btnSave")

                ' Preview lists the permissions of the selected user: 21 tables, 20 reports, 10 utilities.
                s.Search("TSBUSER")
                s.Click("toolBrowse", "btnPreview")
                Dim viewer = Application.OpenForms.OfType(Of FuelStdReport.ReportViewer).Single()
                Dim rows = CType(Descendants(viewer).OfType(Of DataGridView).Single().DataSource, DataTable).Rows.Cast(Of DataRow)
                Assert.Equal("", String.Join(";", s.Boxes) & rows.Count & "/" & String.Join(",", rows.Take(3).Select(Function(r) String.Join("|", r.ItemArray))))
                viewer.Close()

                ' A user signs on with the SQL Server login of the same name and password.
                Scalar("EXEC sp_addlogin 'TSBUSER', 'TSBPASS1', 'FuelWiseVB'")
                Dim user = SignOn(db, "TSBUSER", "TSBPASS1")
                Assert.Equal(id, user.UserID)
                user.CheckPermisionSecurity("Tank Code Table")
                Assert.True(user.Granted And user.IsReadOnly)
                user.CheckPermisionSecurity("Unit Master Table")
                Assert.True(user.Granted And Not user.IsReadOnly)
                user.CheckReportSecurity("Tank Code List")
                Assert.False(user.Granted)
                user.SQLConnection.Close()

                s.Search("TSBUSER")
                s.Click("toolBrowse", "btnDelete")
                Assert.Equal(0, Scalar("Select Count(*) From SecurityPermissionTable Where SecurityID = " & id))
                Assert.Equal(0, Scalar("Select Count(*) From SecurityReportsTable Where SecurityID = " & id))
                Assert.Equal(1, s.Boxes.Count)
            End Using
        Finally
            For Each table In {"SecurityPermissionTable", "SecurityReportsTable", "SecurityUtilitiesTable", "SecurityOtherTable", "SecurityCodeTable"}
                Scalar("Delete From " & table)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub SecurityScreenRefusesAPasswordItsConfirmationDoesNotMatch()
        Using s As New Screen(db, New FuelSecurity.SecurityCodeForm, "Security Master Table")
            s.Click("toolBrowse", "btnNew")
            s.Find(Of FuelTextBox)("txtUserName").ValidText = "TSB USER"
            s.Find(Of FuelTextBox)("txtPassword").ValidText = "ONE"
            s.Find(Of FuelTextBox)("txtConfirmPassword").ValidText = "TWO"
            s.Click("toolEdit", "btnSave")
            Assert.Equal(0, Scalar("Select Count(*) From SecurityCodeTable Where UserName = 'TSB USER'"))
            Assert.Equal({New FuelStrings.MessageText().ErrorMessage}, s.Boxes)
        End Using
    End Sub

    Private Shared Function Descendants(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Descendants(x)))
    End Function

    <Fact>
    Public Sub SystemControlScreenSavesTheCompanyRowAndPreviewsIt()
        Dim saved As New DataTable
        Using cn = db.OpenConnection()
            Call New SqlDataAdapter("Select Address3, CountryCode, LastBackupDate, LastCompactDate From SystemControlTable Where SystemID = 1", cn).Fill(saved)
        End Using
        Try
            Using s As New Screen(db, New FuelSysCtrl.SystemControlForm, "System Control Table")
                s.Click("toolBar", "btnEdit")
                s.Find(Of FuelTextBox)("txtAddress3").ValidText = "TSB ADDRESS"
                s.Click("toolBar", "btnSave")
                Assert.Equal("TSB ADDRESS", Scalar("Select Address3 From SystemControlTable Where SystemID = 1"))

                s.Click("toolBar", "btnPreview")
                Dim viewer = Application.OpenForms.OfType(Of FuelStdReport.ReportViewer).Single()
                Assert.Equal(New FuelStrings.ReportNames().SystemControlList.ToUpper,
                             viewer.CrystalReport.ReportDefinition.Sections(1).ReportObjects("ReportName").Text)
                Dim rows = CType(Descendants(viewer).OfType(Of DataGridView).Single().DataSource, DataTable)
                Assert.Equal("TSB ADDRESS", rows.Rows.Cast(Of DataRow).Single()("Address3"))
                viewer.Close()
                Assert.Empty(s.Boxes)
            End Using
        Finally
            Using cn = db.OpenConnection()
                Dim cmd As New SqlCommand("Update SystemControlTable Set Address3 = @a, CountryCode = @c, LastBackupDate = @b, LastCompactDate = @d Where SystemID = 1", cn)
                Dim row = saved.Rows(0)
                cmd.Parameters.AddWithValue("@a", row("Address3"))
                cmd.Parameters.AddWithValue("@c", row("CountryCode"))
                cmd.Parameters.AddWithValue("@b", row("LastBackupDate"))
                cmd.Parameters.AddWithValue("@d", row("LastCompactDate"))
                cmd.ExecuteNonQuery()
            End Using
        End Try
    End Sub
End Class
