Imports FuelConnection

''' <summary>
''' Refused sign-ons through 018 ConnectionClass against the stand-in. The tests use a company of
''' their own (CONNTEST) whose user CONNCLERK is also a SQL login, as "Use SQL Server Security"
''' requires; [DEFAULT] keeps no users.
''' </summary>
<Collection("SqlServer")>
Public Class ConnectionTests
    Private ReadOnly db As SqlServerFixture
    Private Shared intSystemID As Integer

    Public Sub New(fixture As SqlServerFixture)
        db = fixture
        SyncLock GetType(ConnectionTests)
            If intSystemID = 0 Then MakeCompany()
        End SyncLock
    End Sub

    Private Sub MakeCompany()
        Using cn = db.OpenConnection()
            intSystemID = CInt(cn.Scalar("INSERT INTO SystemControlTable (SystemCode, CompanyName, ShowReminders) VALUES ('CONNTEST', 'CONNTEST', 0); SELECT SCOPE_IDENTITY();"))
            cn.Scalar("INSERT INTO SecurityCodeTable (SystemID, UserName, Password) VALUES (@p0, 'CONNCLERK', 'SECRET');", intSystemID)
            cn.Scalar("INSERT INTO SecurityCodeTable (SystemID, UserName, Password) VALUES (@p0, 'CONNOTHER', 'APPWORD');", intSystemID)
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
End Class
