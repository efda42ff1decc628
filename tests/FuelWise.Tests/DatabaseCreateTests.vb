Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection

''' <summary>
''' The database utility (023): its create-empty path (031 clsDatabase) through the SQL Server
''' stand-in, and its own form.
''' </summary>
<Collection("SqlServer")>
Public Class DatabaseCreateTests
    ''' <summary>
    ''' The collection's shared database: the first test reads it as the create-empty result, and
    ''' the last borrows its login and data folder.
    ''' </summary>
    Private ReadOnly db As SqlServerFixture

    Public Sub New(fixture As SqlServerFixture)
        db = fixture
    End Sub

    <Fact>
    Public Sub CreateEmptyBuildsEveryTableWithUnknownRowsAndTheCompany()
        ' Each name expands to <name>CodeTable, <name>Code and <name>ID, so Tax checks TaxCode in
        ' TaxCodeTable where TaxID = 1; a table that breaks this naming cannot be added to the
        ' list.
        Dim seeded() As String = {"Department", "LicenseType", "Manufacturer", "Tax", "UnitStatus", "Location", "Model", "TypeFluid", "Vendor", "Tank"}
        Using cn = db.OpenConnection()
            For Each name In seeded
                Assert.Equal("UNKNOWN", New SqlCommand("Select " & name & "Code From " & name & "CodeTable Where " & name & "ID = 1", cn).ExecuteScalar())
            Next
            Assert.Equal("UNKNOWN", New SqlCommand("Select EmployeeCode From EmployeeMasterTable Where EmployeeID = 1", cn).ExecuteScalar())
            Assert.Equal("UNKNOWN", New SqlCommand("Select UnitCode From UnitMasterTable Where UnitID = 1", cn).ExecuteScalar())
            Assert.Equal("[DEFAULT]", New SqlCommand("Select SystemCode From SystemControlTable Where SystemID = 1", cn).ExecuteScalar())
            ' These tables get no seed row; an Integer count only shows that the table exists,
            ' since a missing table makes ExecuteScalar throw.
            For Each table In {"UnitLicenseTable", "UnitMeterTable", "TrackerMasterTable", "EmployeeLicenseTable", "HoseCodeTable",
                               "FluidTicketEntryTable", "PostedFluidTicketTable", "SecurityCodeTable", "SecurityPermissionTable", "UserTable"}
                Assert.IsType(Of Integer)(New SqlCommand("Select Count(*) From " & table, cn).ExecuteScalar())
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Fills in the utility's form (SQL Server security, sa), presses Create Empty Database and
    ''' answers the folder dialog with folder; returns the message box texts. The form closes.
    ''' </summary>
    Private Function CreateEmpty(server As String, user As String, password As String, folder As String) As List(Of String)
        ' Created outside KeepSetting's callback so the check after it can confirm that the click
        ' closed and disposed the form.
        Dim frm As New FuelWiseDatabase.DatabaseUtility
        ' Return sits inside the Using, so Seen is read before the answerer is disposed.
        Using answers As New ModalAnswerer With {.OnDialog = Sub(f) ChooseFolder(f, folder)}
            ' A successful run saves the server (a new port each run) for the next start: put it back.
            TableScreen.KeepSetting(GetType(FuelWiseDatabase.DatabaseUtility), "ServerName",
                                    Sub()
                                        frm.Show()
                                        ' Find with True searches nested containers; a missing
                                        ' control name gives an empty array, and (0) then throws.
                                        frm.Controls.Find("txtServerName", True)(0).Text = server
                                        CType(frm.Controls.Find("chkUseSQLServerSecurity", True)(0), CheckBox).Checked = True
                                        frm.Controls.Find("txtSysAdminName", True)(0).Text = user
                                        frm.Controls.Find("txtPassword", True)(0).Text = password
                                        ' The checks after KeepSetting assume that the click's
                                        ' whole run, dialogs included, is over when PerformClick
                                        ' returns.
                                        CType(frm.Controls.Find("btnCreateEmpty", True)(0), Button).PerformClick()
                                    End Sub)
            Assert.True(frm.IsDisposed)
            Return answers.Seen
        End Using
    End Function

    ''' <summary>Answers Mono's folder dialog (its tree knows the dialog) with folder and OK.</summary>
    Private Shared Sub ChooseFolder(dialog As Form, folder As String)
        ' Single throws unless the dialog holds exactly one TreeView; the private field
        ' parentDialog reaches the FolderBrowserDialog whose SelectedPath is set.
        Dim tree = dialog.Controls.OfType(Of TreeView).Single()
        Dim owner = tree.GetType().GetField("parentDialog", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(tree)
        CType(owner, FolderBrowserDialog).SelectedPath = folder
        dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
    End Sub

    <Fact>
    Public Sub TheUtilityCreatesTheDatabaseTheSignOnOpens()
        ' A separate fixture instance, disposed at the end of the Using, so the create does not
        ' touch the collection's shared database.
        Using server As New SqlServerFixture(False)
            Dim seen = CreateEmpty(server.ServerName, server.UserName, server.Password, server.DataFolder)
            ' Exactly one message box is expected; its text becomes the failure message of the
            ' file check, so a failed create shows why.
            Assert.Single(seen)
            Assert.True(File.Exists(Path.Combine(server.DataFolder, "FuelWiseVB.MDF")), seen(0))
            Dim conn = server.SignOn()
            ' SystemID 1 is the [DEFAULT] company made with the database, as the first test
            ' checks.
            Assert.Equal(1, conn.SystemID)
            conn.SQLConnection.Close()
        End Using
    End Sub

    <Fact>
    Public Sub WithoutAServerTheUtilityShowsTheConnectionError()
        ' An empty server name makes the connection fail; an exception's ToString begins with its
        ' type's full name, so this match shows the SqlException text reached a message box.
        Dim seen = CreateEmpty("", db.UserName, db.Password, db.DataFolder)
        Assert.Contains(seen, Function(b) b.StartsWith(GetType(SqlException).FullName))
    End Sub
End Class
