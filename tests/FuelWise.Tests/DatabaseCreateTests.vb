Imports System.Data.SqlClient

''' <summary>Issue 6: the database utility's create-empty path (031 clsDatabase) through the SQL Server stand-in.</summary>
<Collection("SqlServer")>
Public Class DatabaseCreateTests
    Private ReadOnly db As SqlServerFixture

    Public Sub New(fixture As SqlServerFixture)
        db = fixture
    End Sub

    <Fact>
    Public Sub CreateEmptyBuildsEveryTableWithUnknownRowsAndTheCompany()
        Dim seeded() As String = {"Department", "LicenseType", "Manufacturer", "Tax", "UnitStatus", "Location", "Model", "TypeFluid", "Vendor", "Tank"}
        Using cn = db.OpenConnection()
            For Each name In seeded
                Assert.Equal("UNKNOWN", New SqlCommand("Select " & name & "Code From " & name & "CodeTable Where " & name & "ID = 1", cn).ExecuteScalar())
            Next
            Assert.Equal("UNKNOWN", New SqlCommand("Select EmployeeCode From EmployeeMasterTable Where EmployeeID = 1", cn).ExecuteScalar())
            Assert.Equal("UNKNOWN", New SqlCommand("Select UnitCode From UnitMasterTable Where UnitID = 1", cn).ExecuteScalar())
            Assert.Equal("[DEFAULT]", New SqlCommand("Select SystemCode From SystemControlTable Where SystemID = 1", cn).ExecuteScalar())
            For Each table In {"UnitLicenseTable", "UnitMeterTable", "TrackerMasterTable", "EmployeeLicenseTable", "HoseCodeTable",
                               "FluidTicketEntryTable", "PostedFluidTicketTable", "SecurityCodeTable", "SecurityPermissionTable", "UserTable"}
                Assert.IsType(Of Integer)(New SqlCommand("Select Count(*) From " & table, cn).ExecuteScalar())
            Next
        End Using
    End Sub

    <Fact>
    Public Sub CreatingTheDatabaseASecondTimeFailsWithTheServersError()
        Dim again As New EvneTix.clsDatabase
        again.CompanyCode = "[DEFAULT]"
        again.UserName = db.UserName
        again.Password = db.Password
        again.CreateEmptyDatabase = True
        again.ServerName = db.ServerName
        again.NewDbPath = db.DataFolder
        Dim ex = Assert.Throws(Of SqlException)(Sub() again.CreateDataBase())
        Assert.Equal(1801, ex.Number)
    End Sub
End Class
