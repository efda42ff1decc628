Imports System.Data.SqlClient
Imports FuelConnection

''' <summary>
''' Issue 5: sign-on and permissions through 018 ConnectionClass against the stand-in. The tests use
''' a company of their own (CONNTEST) whose user CONNCLERK is also a SQL login, as "Use SQL Server
''' Security" requires; [DEFAULT] keeps no users.
''' </summary>
<Collection("SqlServer")>
Public Class ConnectionTests
    Private ReadOnly db As SqlServerFixture
    Private Shared intSystemID As Integer
    Private Shared intClerkID As Integer

    Public Sub New(fixture As SqlServerFixture)
        db = fixture
        SyncLock GetType(ConnectionTests)
            If intSystemID = 0 Then MakeCompany()
        End SyncLock
    End Sub

    Private Sub MakeCompany()
        Using cn = db.OpenConnection()
            intSystemID = CInt(cn.Scalar("INSERT INTO SystemControlTable (SystemCode, CompanyName, ShowReminders) VALUES ('CONNTEST', 'CONNTEST', 0); SELECT SCOPE_IDENTITY();"))
            intClerkID = CInt(cn.Scalar("INSERT INTO SecurityCodeTable (SystemID, UserName, Password) VALUES (@p0, 'CONNCLERK', 'SECRET'); SELECT SCOPE_IDENTITY();", intSystemID))
            cn.Scalar("INSERT INTO SecurityCodeTable (SystemID, UserName, Password) VALUES (@p0, 'CONNOTHER', 'APPWORD');", intSystemID)
            cn.Scalar("INSERT INTO SecurityPermissionTable (SecurityID, SecurityItem, Granted, ReadOnly) VALUES (@p0, 'Unit Master Table', 1, 1);", intClerkID)
            cn.Scalar("INSERT INTO SecurityPermissionTable (SecurityID, SecurityItem, Granted, ReadOnly) VALUES (@p0, 'Vendor Code Table', 0, 0);", intClerkID)
            cn.Scalar("EXEC sp_addlogin 'CONNCLERK', 'SECRET', 'FuelWiseVB'")
            cn.Scalar("EXEC sp_addlogin 'CONNOTHER', 'SQLWORD', 'FuelWiseVB'")
        End Using
    End Sub

    Private Function SignOn(company As String, user As String, password As String, ByRef code As ConnectionErrors) As ConnectionClass
        Dim conn As New ConnectionClass
        conn.ServerName = db.ServerName
        conn.CompanyName = company
        conn.UserName = user
        conn.Password = password
        conn.UseSQLServerSecurity = True
        code = conn.OpenSQLConnection()
        Return conn
    End Function

    <Fact>
    Public Sub GoodSignOnOpensTheCompanyAndRecordsTheWorkstation()
        Dim code As ConnectionErrors
        Dim conn = SignOn("conntest", "CONNCLERK", "SECRET", code)
        Assert.Equal(ConnectionErrors.NoError, code)
        Assert.Equal(intSystemID, conn.SystemID)
        Assert.Equal(intClerkID, conn.UserID)
        Assert.False(conn.ShowReminders)
        Assert.Equal("FuelWiseVB", conn.InitialCatalog)
        Assert.Equal(ConnectionState.Open, conn.SQLConnection.State)
        Assert.True(CInt(conn.SQLConnection.Scalar("SELECT COUNT(*) FROM UserTable WHERE Workstation = @p0", conn.SQLConnection.WorkstationId)) > 0)
        conn.SQLConnection.Close()
    End Sub

    <Fact>
    Public Sub WrongCompanyReloadsTheCompanyList()
        Dim code As ConnectionErrors
        Dim conn = SignOn("NO SUCH COMPANY", "CONNCLERK", "SECRET", code)
        Assert.Equal(ConnectionErrors.BadCompanyName, code)
        Assert.Contains("[DEFAULT]", conn.CompanyNames.Cast(Of String))
        Assert.Contains("CONNTEST", conn.CompanyNames.Cast(Of String))
    End Sub

    <Fact>
    Public Sub WrongUserOrPasswordIsRefused()
        Dim code As ConnectionErrors
        ' A SQL login that is no user of the company
        SignOn("CONNTEST", db.UserName, db.Password, code)
        Assert.Equal(ConnectionErrors.BadUserName, code)
        ' The server refuses the password
        SignOn("CONNTEST", "CONNCLERK", "WRONG", code)
        Assert.Equal(ConnectionErrors.BadPassword, code)
        ' The server takes it, the company's user table does not
        Dim conn = SignOn("CONNTEST", "CONNOTHER", "SQLWORD", code)
        Assert.Equal(ConnectionErrors.BadPassword, code)
        Assert.Equal(0, conn.UserID)
    End Sub

    <Fact>
    Public Sub PermissionsComeFromTheUsersRows()
        Dim code As ConnectionErrors
        Dim conn = SignOn("CONNTEST", "CONNCLERK", "SECRET", code)
        conn.CheckPermisionSecurity("Unit Master Table")
        Assert.True(conn.Granted)
        Assert.True(conn.IsReadOnly)
        conn.CheckPermisionSecurity("Vendor Code Table")
        Assert.False(conn.Granted)
        conn.CheckReportSecurity("Unit Master List")
        Assert.False(conn.Granted)
        conn.SQLConnection.Close()

        ' A company without users signs on with UserID 0 and everything granted
        conn = SignOn("[DEFAULT]", db.UserName, db.Password, code)
        Assert.Equal(ConnectionErrors.NoError, code)
        Assert.Equal(0, conn.UserID)
        conn.CheckUtilitiesSecurity("Purge Tables")
        Assert.True(conn.Granted)
        conn.SQLConnection.Close()
    End Sub

    <Fact>
    Public Sub RolledBackTransactionLeavesNoRow()
        Dim code As ConnectionErrors
        Dim conn = SignOn("CONNTEST", "CONNCLERK", "SECRET", code)
        conn.CreateSQLTransaction()
        Using cmd As New SqlCommand("INSERT INTO UserTable (Workstation) VALUES ('ROLLED BACK');", conn.SQLConnection, conn.SQLTransaction)
            cmd.ExecuteNonQuery()
        End Using
        conn.RollBackTransaction()
        Assert.Null(conn.SQLTransaction)
        Assert.Equal(0, CInt(conn.SQLConnection.Scalar("SELECT COUNT(*) FROM UserTable WHERE Workstation = 'ROLLED BACK'")))
        conn.SQLConnection.Close()
    End Sub
End Class
