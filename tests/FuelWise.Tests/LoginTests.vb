Imports System.Data.SqlClient
Imports System.IO
Imports System.Diagnostics

''' <summary>
''' The main program's start. Each test signs on through 011 LoginForm's own OK button, as
''' the application framework shows it; message boxes are answered and their texts kept.
''' </summary>
<Collection("SqlServer")>
Public Class LoginTests
    Implements IDisposable
    Private ReadOnly db As SqlServerFixture
    Private ReadOnly answers As New ModalAnswerer
    ' A sign-on saves the server (a new port each run) and company lists in the user's settings
    ' file, outside the temp folders: each test puts them back as they were.
    Private ReadOnly settings As Configuration.ApplicationSettingsBase =
        GetType(FuelWiseDemo.LoginForm).Assembly.GetType("FuelWiseDemo.My.MySettings").GetProperty("Default").GetValue(Nothing)
    Private ReadOnly saved As Dictionary(Of String, Object) =
        {"ServerNames", "LastServer", "CompanyNames", "LastCompany", "UseSQLServerSecurity"}.ToDictionary(Function(n) n, Function(n) settings(n))

    Public Sub New(fixture As SqlServerFixture)
        db = fixture
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        answers.Dispose()
        For Each setting In saved
            settings(setting.Key) = setting.Value
        Next
        settings.Save()
    End Sub

    ''' <summary>Types the sign-on into a new LoginForm and presses OK; returns the main window, if any.</summary>
    Private Function SignOn(company As String, user As String, password As String) As FuelMainForm.MainForm
        Dim login As New FuelWiseDemo.LoginForm
        login.Show()
        Application.DoEvents()
        login.Controls("cmbServerName").Text = db.ServerName
        login.Controls("cmbCompanyName").Text = company
        CType(login.Controls("chkUseSQLServerSecurity"), CheckBox).Checked = True
        login.Controls("txtUserName").Text = user
        login.Controls("txtPassword").Text = password
        CType(login.Controls("btnOk"), Button).PerformClick()
        Application.DoEvents()
        Assert.True(login.IsDisposed OrElse Not login.Visible, "the login stays open: " & String.Join(" | ", answers.Seen))
        Return Application.OpenForms.OfType(Of FuelMainForm.MainForm)().SingleOrDefault()
    End Function

    Private Sub Master(sql As String, ParamArray values() As Object)
        Using cn As New SqlConnection(db.ConnectionString.Replace("Initial Catalog=" & db.DatabaseName, "Initial Catalog=master"))
            cn.Open()
            cn.Scalar(sql, values)
        End Using
    End Sub

    <Fact>
    Public Sub SignOnAttachesTheDatabaseAndHandsTheConnectionToTheMainWindow()
        ' The program attaches FuelWiseVB.MDF from its own folder: put the test database there.
        Dim exeFolder As String = Path.GetDirectoryName(GetType(FuelWiseDemo.LoginForm).Assembly.Location)
        Dim link As String = Path.Combine(exeFolder, "FuelWiseVB.MDF")
        Dim original As String = Path.Combine(db.DataFolder, "FuelWiseVB.MDF")
        SqlConnection.ClearAllPools()
        ' Without its row in the stand-in's catalog, the server no longer lists the database.
        Master("DELETE FROM SysDatabases WHERE Name = @p0", db.DatabaseName)
        File.Delete(link)
        Process.Start("ln", "-s """ & original & """ """ & link & """").WaitForExit()
        Try
            Dim main = SignOn("[DEFAULT]", db.UserName, db.Password)
            Assert.NotNull(main)
            Try
                Assert.StartsWith("FuelWise VB - [DEFAULT]", main.Text)
                ' [DEFAULT] asks for reminders and has no users, so everything is granted.
                Assert.Contains(main.MdiChildren, Function(f) f.Name = "Show Reminders Window")
                Assert.True(TableScreen.MenuItem(main, "mnuUnitMasterTable").Enabled)
            Finally
                main.Close()
            End Try
            Assert.Empty(answers.Seen)
        Finally
            SqlConnection.ClearAllPools()
            Master("DELETE FROM SysDatabases WHERE Name = @p0", db.DatabaseName)
            Master("EXEC sp_attach_db @dbname = N'FuelWiseVB', @filename1 = @p0", original)
            File.Delete(link)
        End Try
    End Sub

    <Fact>
    Public Sub ARestrictedUserSeesOnlyTheMenusHeIsGranted()
        Dim systemID = db.Scalar("INSERT INTO SystemControlTable (SystemCode, CompanyName) VALUES ('LOGINTEST', 'Login Test'); SELECT SCOPE_IDENTITY();")
        Dim securityID = db.Scalar("INSERT INTO SecurityCodeTable (SystemID, UserName, Password) VALUES (@p0, 'CLERK', 'PW1'); SELECT SCOPE_IDENTITY();", CInt(systemID))
        db.Scalar("INSERT INTO SecurityPermissionTable (SecurityID, SecurityItem, Granted, ReadOnly) VALUES (@p0, 'Fluid Ticket Entry Table', 1, 0)", CInt(securityID))
        Master("EXEC sp_addlogin @p0, @p1", "CLERK", "PW1")

        Dim main = SignOn("LOGINTEST", "CLERK", "PW1")
        Try
            Assert.NotNull(main)
            Assert.True(TableScreen.MenuItem(main, "mnuFluidTicketEntryTable").Enabled)
            Assert.False(TableScreen.MenuItem(main, "mnuPostedFluidTicketTable").Enabled)
            Assert.False(TableScreen.MenuItem(main, "mnuUnitMasterTable").Enabled)
            Assert.False(TableScreen.MenuItem(main, "mnuEmployeeMasterReports").Enabled)
            Assert.False(TableScreen.MenuItem(main, "mnuShowReminders").Enabled)
            Assert.False(CType(main.Controls.Find("toolMain", True).Single(), ToolStrip).Items("btnUnitMaster").Available)
            ' The company asks for reminders, but he may not see them.
            Assert.Empty(main.MdiChildren)
        Finally
            If main IsNot Nothing Then main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TheDemoIsRefusedOnceItsPeriodIsOver()
        Dim made = db.Scalar("SELECT MIN(DBDate) FROM SystemControlTable")
        db.Scalar("UPDATE SystemControlTable SET DBDate = @p0", Now.AddDays(-FuelWiseDemo.ValidateDemoClass.DemoPeriodDays - 1))
        Try
            Assert.Null(SignOn("[DEFAULT]", db.UserName, db.Password))
            Assert.Contains(answers.Seen, Function(b) b.Contains("Demo has expired"))
        Finally
            db.Scalar("UPDATE SystemControlTable SET DBDate = @p0", made)
        End Try
        Using cn = db.OpenConnection()
            Assert.True(New FuelWiseDemo.ValidateDemoClass().DemoIsValid(cn))
        End Using
    End Sub

    <Fact>
    Public Sub ClosingTheMainWindowSignsTheWorkstationOut()
        Dim main = SignOn("[DEFAULT]", db.UserName, db.Password)
        Assert.NotNull(main)
        Dim signedOn As String = "SELECT COUNT(*) FROM UserTable WHERE Workstation = @p0"
        Assert.NotEqual(0, CInt(db.Scalar(signedOn, Environment.MachineName)))
        main.Close()
        Assert.Equal(0, CInt(db.Scalar(signedOn, Environment.MachineName)))
    End Sub
End Class
