' Shared SQL Server for tests: starts the stand-in (stubs/SqlServer, built with the solution) once
' per test run on a free 127.0.0.1 port with a temporary data folder, and creates the FuelWiseVB
' database through 031 clsDatabase's create-empty path, as the database utility (023) does.
'
' How a test uses it:
'   <Collection("SqlServer")>
'   Public Class MyTests
'       Private ReadOnly db As SqlServerFixture
'       Public Sub New(fixture As SqlServerFixture)
'           db = fixture
'       End Sub
'       <Fact> Public Sub Something()
'           Using cn = db.OpenConnection()   ' open, on FuelWiseVB, signed in as db.UserName
'           ...
'   db.ServerName ("localhost,PORT"), db.DatabaseName, db.UserName/db.Password (the sa login),
'   db.ConnectionString. The database is shared by every test of the collection: use codes of
'   your own and do not rely on row counts other tests may change.
Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Class SqlServerFixture
    Implements IDisposable

    Public ReadOnly ServerName As String
    Public ReadOnly DatabaseName As String = "FuelWiseVB"
    Public ReadOnly UserName As String = "sa"
    Public ReadOnly Password As String = "Pw" & Guid.NewGuid().ToString("N").Substring(0, 8) ' 10 characters: SecurityCodeTable.Password holds 10
    Public ReadOnly DataFolder As String = Path.Combine(Path.GetTempPath(), "fuelwise-sql-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly ServerLog As New StringBuilder
    Private ReadOnly server As Process
    Private ReadOnly serversBefore As Integer = Servers()

    Public Sub New()
        Me.New(True)
    End Sub

    ''' <summary>A server of its own; without createDatabase it holds no FuelWiseVB yet.</summary>
    Friend Sub New(createDatabase As Boolean)
        Directory.CreateDirectory(DataFolder)
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        ServerName = "localhost," & port

        Dim info As New ProcessStartInfo("dotnet", String.Format("""{0}"" --port {1} --data ""{2}"" --sa-password ""{3}"" --exit-with-stdin",
            StandInPath(), port, Path.Combine(DataFolder, "catalog"), Password))
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.RedirectStandardError = True
        info.RedirectStandardInput = True
        server = Process.Start(info)
        AddHandler server.OutputDataReceived, AddressOf Logged
        AddHandler server.ErrorDataReceived, AddressOf Logged
        server.BeginOutputReadLine()
        server.BeginErrorReadLine()
        Try
            WaitForPort(port)
            If Not createDatabase Then Return
            Dim builder As New EvneTix.clsDatabase
            builder.CompanyCode = "[DEFAULT]"
            builder.UserName = UserName
            builder.Password = Password
            builder.CreateEmptyDatabase = True
            builder.ServerName = ServerName
            builder.NewDbPath = DataFolder
            builder.CreateDataBase()
        Catch
            Dispose()
            Throw
        End Try
    End Sub

    Private Sub Logged(sender As Object, e As DataReceivedEventArgs)
        SyncLock ServerLog
            ServerLog.AppendLine(e.Data)
        End SyncLock
    End Sub

    ''' <summary>The stand-in's built dll, found above the test assembly's folder.</summary>
    Private Shared Function StandInPath() As String
        Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While dir IsNot Nothing
            Dim bin As String = Path.Combine(dir.FullName, "stubs", "SqlServer", "bin")
            If Directory.Exists(bin) Then
                Dim found = New DirectoryInfo(bin).GetFiles("SqlServer.dll", SearchOption.AllDirectories)
                If found.Length > 0 Then Return found.OrderByDescending(Function(f) f.LastWriteTimeUtc).First().FullName
            End If
            dir = dir.Parent
        End While
        Throw New FileNotFoundException("stubs/SqlServer is not built: run dotnet build stubs/SqlServer")
    End Function

    Private Sub WaitForPort(port As Integer)
        Dim until As Date = Now.AddSeconds(60)
        Do
            If server.HasExited Then Throw New InvalidOperationException("SQL Server stand-in stopped: " & ServerLog.ToString())
            Try
                Using c As New TcpClient()
                    c.Connect(IPAddress.Loopback, port)
                    Return
                End Using
            Catch ex As SocketException
                If Now > until Then Throw
                Threading.Thread.Sleep(200)
            End Try
        Loop
    End Sub

    Public ReadOnly Property ConnectionString As String
        Get
            Return "Data Source=" & ServerName & ";Initial Catalog=" & DatabaseName & ";User ID=" & UserName &
                ";Password=" & Password & ";Connect Timeout=20"
        End Get
    End Property

    ''' <summary>An open connection to the test database.</summary>
    Public Function OpenConnection() As SqlConnection
        Dim cn As New SqlConnection(ConnectionString)
        cn.Open()
        Return cn
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        SqlConnection.ClearAllPools()
        Try
            If Not server.HasExited Then server.Kill()
            server.WaitForExit(5000)
        Catch ex As InvalidOperationException
        End Try
        Try
            Directory.Delete(DataFolder, True)
        Catch ex As IOException
        End Try
        ' CreateDataBase registered this run's server (a new port each run) in the user's VB program
        ' settings: take it out again, so that runs do not pile up servers there.
        Using key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SettingsKey, True)
            If key Is Nothing Then Return
            For Each name In key.GetSubKeyNames().Where(Function(n) n.ToUpper.StartsWith("SERVERSETTINGS") AndAlso Val(n.Substring(14)) > serversBefore)
                key.DeleteSubKeyTree(name)
            Next
        End Using
        SaveSetting("FuelWiseVB", "ServerCount", "ServerCount", CStr(serversBefore))
    End Sub

    Private Const SettingsKey As String = "Software\VB and VBA Program Settings\FuelWiseVB"

    ''' <summary>The number of servers 031 clsDatabase has registered (ServerSettings1..n).</summary>
    Private Shared Function Servers() As Integer
        Return CInt(Val(GetSetting("FuelWiseVB", "ServerCount", "ServerCount", "0")))
    End Function
End Class

<CollectionDefinition("SqlServer")>
Public Class SqlServerCollection
    Implements ICollectionFixture(Of SqlServerFixture)
End Class
