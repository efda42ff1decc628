Imports System.Data.SqlClient
Imports FuelConnection
Imports FuelStrings

''' <summary>
''' Issue 8 (second half): each report form opened as the main window opens it, options chosen on
''' its controls, Preview clicked; the report class it joins runs against the SQL Server stand-in
''' and the test reads the rows and the title/criteria text objects of the report in the viewer.
''' </summary>
<Collection("SqlServer")>
Public Class ReportFormTests2
    Private ReadOnly db As SqlServerFixture
    Private ReadOnly conn As ConnectionClass
    Private ReadOnly rptNames As New ReportNames
    Private ReadOnly rptLabels As New CrystalReportLabels
    Private ReadOnly sorts As New SortOrders
    Private ReadOnly levels As New ReportFormLabels

    Public Sub New(fixture As SqlServerFixture)
        db = fixture
        conn = New ConnectionClass With {.ServerName = db.ServerName, .CompanyName = "[DEFAULT]",
            .UserName = db.UserName, .Password = db.Password, .UseSQLServerSecurity = True}
        Assert.Equal(ConnectionErrors.NoError, conn.OpenSQLConnection())
    End Sub

    ''' <summary>Runs an INSERT with values @p0, @p1, ... and returns the new identity.</summary>
    Private Function Insert(sql As String, ParamArray values() As Object) As Integer
        Using cmd As New SqlCommand(sql & "; SELECT SCOPE_IDENTITY();", conn.SQLConnection)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return CInt(cmd.ExecuteScalar())
        End Using
    End Function

    Private Function Code(table As String, value As String, Optional active As Boolean = True) As Integer
        Return Insert("INSERT INTO " & table & "CodeTable (" & table & "Code, Active) VALUES (@p0, @p1)", value, active)
    End Function

    Private Function Unit(value As String, Optional active As Boolean = True, Optional tankSize As Integer = 0, Optional departmentID As Integer = 1) As Integer
        Return Insert("INSERT INTO UnitMasterTable (SystemID, UnitCode, Active, FuelTankSize, DepartmentID) VALUES (1, @p0, @p1, @p2, @p3)",
                      value, active, tankSize, departmentID)
    End Function

    Private Function Fluid(value As String, category As String) As Integer
        Return Insert("INSERT INTO TypeFluidCodeTable (TypeFluidCode, FluidCategory) VALUES (@p0, @p1)", value, category)
    End Function

    Private Sub Ticket(unitID As Integer, fluidID As Integer, readingDate As Date, quantity As Decimal,
                       Optional departmentID As Integer = 1, Optional taxID As Integer = 1, Optional fuelTax As Boolean = True)
        Insert("INSERT INTO PostedFluidTicketTable (SystemID, UnitID, TypeFluidID, ReadingDate, Quantity, DepartmentID, TaxID, FuelTaxReport) " &
               "VALUES (1, @p0, @p1, @p2, @p3, @p4, @p5, @p6)", unitID, fluidID, readingDate, quantity, departmentID, taxID, fuelTax)
    End Sub

    Private Shared Sub Choose(c As Control.ControlCollection, combo As String, item As String)
        Dim box = CType(c(combo), ComboBox)
        box.SelectedIndex = box.Items.IndexOf(item)
    End Sub

    Private Function DateRange(first As Date, last As Date) As String
        Return rptLabels.DateRange & "  " & first.ToShortDateString & "  -  " & last.ToShortDateString
    End Function

    ''' <summary>
    ''' Opens the form as MainForm.CreateNewReportForm does, lets choose set its controls (found by
    ''' name), clicks Preview and returns the report it shows and its rows.
    ''' </summary>
    Private Function Preview(frm As FuelStdReport.StandardReport, name As String, choose As Action(Of Control.ControlCollection),
                             ByRef rows As DataTable) As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim before = Application.OpenForms.OfType(Of FuelStdReport.ReportViewer)().ToList()
        frm.Name = name
        frm.ConnectionClass = conn
        frm.Show()
        Try
            choose(frm.Controls)
            CType(frm.Controls("ToolStrip1"), ToolStrip).Items("btnPreview").PerformClick()
            Dim viewer = Application.OpenForms.OfType(Of FuelStdReport.ReportViewer)().Except(before).Single()
            Dim grid = FindGrid(viewer)
            rows = CType(grid.DataSource, DataTable)
            Dim report = viewer.CrystalReport
            viewer.Close()
            Return report
        Finally
            frm.Close()
        End Try
    End Function

    Private Shared Function FindGrid(parent As Control) As DataGridView
        For Each c As Control In parent.Controls
            If TypeOf c Is DataGridView Then Return CType(c, DataGridView)
            Dim inner = FindGrid(c)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Private Shared Function Column(rows As DataTable, name As String) As String()
        Return rows.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(name)).Trim).ToArray()
    End Function

    Private Shared Function Quantities(rows As DataTable) As Decimal()
        Return rows.Rows.Cast(Of DataRow)().Select(Function(r) CDec(r("Quantity"))).ToArray()
    End Function

    ''' <summary>A text object of the page header (section 1) or of another section.</summary>
    Private Shared Function Text(report As CrystalDecisions.CrystalReports.Engine.ReportDocument, name As String, Optional section As Integer = 1) As String
        Return CType(report.ReportDefinition.Sections(section).ReportObjects(name), CrystalDecisions.CrystalReports.Engine.TextObject).Text
    End Function

    <Fact>
    Public Sub LocationCodeListShowsActiveCodesOfTheRange()
        Insert("INSERT INTO LocationCodeTable (SystemID, LocationCode, Active, CompanyName) VALUES (1, @p0, @p1, @p2)", "LOC-A", True, "NORTH YARD")
        Insert("INSERT INTO LocationCodeTable (SystemID, LocationCode, Active, CompanyName) VALUES (1, @p0, @p1, @p2)", "LOC-B", False, "OLD YARD")
        Insert("INSERT INTO LocationCodeTable (SystemID, LocationCode, Active, CompanyName) VALUES (1, @p0, @p1, @p2)", "LOC-C", True, "SOUTH YARD")
        Insert("INSERT INTO LocationCodeTable (SystemID, LocationCode, Active, CompanyName) VALUES (1, @p0, @p1, @p2)", "LOC-D", True, "EAST YARD")
        Dim rows As DataTable = Nothing

        Dim report = Preview(New FuelLocationRpts.LocationReport, "Location Code List",
            Sub(c)
                c("listFirstCode").Text = "LOC-A"
                c("listLastCode").Text = "LOC-C"
            End Sub, rows)

        Assert.Equal({"LOC-A", "LOC-C"}, Column(rows, "LocationCode"))
        Assert.Equal("SOUTH YARD", rows.Rows(1)("CompanyName"))
        Assert.Equal(rptNames.LocationCodeList, Text(report, "ReportName"))
        Assert.Equal(rptLabels.From & "  LOC-A  -   LOC-C", Text(report, "Criteria1"))
        Assert.Equal(rptLabels.ActiveOnlyYes, Text(report, "Criteria2"))
    End Sub

    <Fact>
    Public Sub VendorCodeListDetailIncludesInactiveCodesWhenAsked()
        For Each v In {New With {.Code = "VEN-A", .Active = True}, New With {.Code = "VEN-B", .Active = False},
                       New With {.Code = "VEN-C", .Active = True}, New With {.Code = "VEN-D", .Active = True}}
            Insert("INSERT INTO VendorCodeTable (VendorCode, Active) VALUES (@p0, @p1)", v.Code, v.Active)
        Next
        Dim rows As DataTable = Nothing

        Dim report = Preview(New FuelVendorRpts.VendorCodeReport, "Vendor Code List",
            Sub(c)
                Choose(c, "cmbReportLevel", levels.Detail)
                c("listFirstCode").Text = "VEN-A"
                c("listLastCode").Text = "VEN-C"
                CType(c("chkActive"), CheckBox).Checked = False
            End Sub, rows)

        Assert.Equal({"VEN-A", "VEN-B", "VEN-C"}, Column(rows, "VendorCode"))
        Assert.Equal(rptNames.VendorCodeList, Text(report, "ReportName"))
        Assert.Equal(rptLabels.ActiveOnlyNo, Text(report, "Criteria2"))
        ' Only the detail layout (VENDOR02) carries the address heading.
        Assert.Equal(rptLabels.Address, Text(report, "rptAddress"))
    End Sub

    <Fact>
    Public Sub UnitMasterListByDepartmentKeepsActiveUnitsOfTheDepartmentRange()
        Dim deptA = Code("Department", "UMD-A"), deptB = Code("Department", "UMD-B"), deptC = Code("Department", "UMD-C")
        For Each u In {New With {.Code = "UM-1", .Dept = deptB, .Active = True}, New With {.Code = "UM-2", .Dept = deptA, .Active = True},
                       New With {.Code = "UM-3", .Dept = deptA, .Active = False}, New With {.Code = "UM-4", .Dept = deptC, .Active = True}}
            Unit(u.Code, u.Active, departmentID:=u.Dept)
        Next
        Dim rows As DataTable = Nothing

        Dim report = Preview(New FuelUnitMastRpt.UnitMasterReports, "Unit Master List",
            Sub(c)
                Choose(c, "cmbSortOrder", sorts.DepartmentCode)
                c("listFirstCode").Text = "UMD-A"
                c("listLastCode").Text = "UMD-B"
            End Sub, rows)

        Assert.Equal({"UM-2", "UM-1"}, Column(rows, "UnitCode"))
        Assert.Equal({"UMD-A", "UMD-B"}, Column(rows, "GroupCode"))
        Assert.Equal(rptNames.UnitList & " " & rptLabels.BY & " " & sorts.DepartmentCode, Text(report, "ReportName"))
        Assert.Equal(rptLabels.From & "  UMD-A  -   UMD-B", Text(report, "Criteria1"))
    End Sub

    <Fact>
    Public Sub ReplacedMeterListShowsTheOldMetersOfActiveUnitsInRange()
        Dim units = {Unit("RM-1"), Unit("RM-2"), Unit("RM-3", active:=False), Unit("RM-4")}
        For Each m In {New With {.Unit = units(0), .Number = 1}, New With {.Unit = units(0), .Number = 2},
                       New With {.Unit = units(1), .Number = 1}, New With {.Unit = units(2), .Number = 1}, New With {.Unit = units(3), .Number = 1}}
            Insert("INSERT INTO UnitMeterTable (SystemID, UnitID, MeterNumber, StartDate, StopDate, Reading) VALUES (1, @p0, @p1, @p2, @p3, @p4)",
                   m.Unit, m.Number, New Date(2001, 1, 1), New Date(2002, 1, 1), 1000 * m.Number)
        Next
        Dim rows As DataTable = Nothing

        Dim report = Preview(New FuelUnitMeterRpt.UnitMeterReports, "Unit Meter Report",
            Sub(c)
                Choose(c, "cmbTypeReport", rptNames.ReplacedMeterList)
                Choose(c, "cmbReportLevel", levels.Detail)
                c("listFirstCode").Text = "RM-1"
                c("listLastCode").Text = "RM-3"
            End Sub, rows)

        Assert.Equal({"RM-1", "RM-1", "RM-2"}, Column(rows, "UnitCode"))
        Assert.Equal({"2", "1", "1"}, Column(rows, "MeterNumber"))
        Assert.Equal(rptNames.ReplacedMeterList & " " & rptLabels.BY & " " & sorts.UnitID, Text(report, "ReportName"))
        Assert.Equal(rptLabels.ActiveOnlyYes, Text(report, "Criteria2"))
        ' The detail level keeps the description line.
        Assert.False(report.ReportDefinition.Sections(4).SectionFormat.EnableSuppress)
        Assert.Equal(rptLabels.Description, Text(report, "lblDescription", 4))
    End Sub

    <Fact>
    Public Sub EmployeeExpirationListKeepsDueLicensesOfActiveEmployees()
        Dim empA = Insert("INSERT INTO EmployeeMasterTable (SystemID, EmployeeCode, ActiveEmployee) VALUES (1, @p0, @p1)", "LE-A", True)
        Dim empB = Insert("INSERT INTO EmployeeMasterTable (SystemID, EmployeeCode, ActiveEmployee) VALUES (1, @p0, @p1)", "LE-B", False)
        Dim types = {Code("LicenseType", "LET-1"), Code("LicenseType", "LET-2"), Code("LicenseType", "LET-3")}
        For Each l In {New With {.Emp = empA, .Type = types(0), .Number = "DUE", .Exempt = False, .Expires = New Date(1990, 5, 1)},
                       New With {.Emp = empA, .Type = types(1), .Number = "LATER", .Exempt = False, .Expires = New Date(1991, 5, 1)},
                       New With {.Emp = empA, .Type = types(2), .Number = "EXEMPT", .Exempt = True, .Expires = New Date(1990, 5, 1)},
                       New With {.Emp = empB, .Type = types(0), .Number = "INACTIVE", .Exempt = False, .Expires = New Date(1990, 5, 1)}}
            Insert("INSERT INTO EmployeeLicenseTable (SystemID, EmployeeID, LicenseTypeID, LicenseNumber, Exempt, Expires) VALUES (1, @p0, @p1, @p2, @p3, @p4)",
                   l.Emp, l.Type, l.Number, l.Exempt, l.Expires)
        Next
        Dim rows As DataTable = Nothing

        Dim report = Preview(New FuelEmpLicenseRpt.LicenseReport, "Employee License & Certification Lists",
            Sub(c)
                Choose(c, "cmbTypeReport", rptNames.EmployeeExpirationList)
                c("dExpirationDate").Text = New Date(1990, 6, 30).ToShortDateString
            End Sub, rows)

        Assert.Equal({"DUE"}, Column(rows, "LicenseNumber"))
        Assert.Equal(rptNames.EmployeeExpirationList & " " & rptLabels.BY & " " & sorts.EmployeeCode, Text(report, "ReportName"))
        Assert.Equal(levels.ExpirationDate.ToUpper & "  " & New Date(1990, 6, 30).ToShortDateString, Text(report, "txtDateCriteria"))
    End Sub

    <Fact>
    Public Sub TankExceptionListShowsTicketsAboveTheTankSize()
        Dim fuel = Fluid("EXFUEL", "FUEL")
        Dim ex1 = Unit("EX-1", tankSize:=50), ex2 = Unit("EX-2", tankSize:=0)
        Ticket(ex1, fuel, New Date(1993, 3, 10), 60)
        Ticket(ex1, fuel, New Date(1993, 3, 11), 40)
        Ticket(ex1, fuel, New Date(1993, 5, 10), 70)
        Ticket(ex2, fuel, New Date(1993, 3, 10), 60)
        Dim rows As DataTable = Nothing

        Dim report = Preview(New FuelExceptionRpts.FuelExceptionReports, "Fuel Exception Reports",
            Sub(c)
                Choose(c, "cmbTypeReport", rptNames.TankExceptionList)
                c("listFirstCode").Text = "EX-1"
                c("listLastCode").Text = "EX-2"
                c("dBeginDate").Text = New Date(1993, 3, 1).ToShortDateString
                c("dEndDate").Text = New Date(1993, 3, 31).ToShortDateString
            End Sub, rows)

        Assert.Equal({"EX-1"}, Column(rows, "UnitCode"))
        Assert.Equal(60D, CDec(rows.Rows(0)("Quantity")))
        Assert.Equal(rptNames.TankExceptionList & " " & rptLabels.BY & " " & New CrystalReportColumns().UnitID, Text(report, "ReportName"))
        Assert.Equal(DateRange(New Date(1993, 3, 1), New Date(1993, 3, 31)), Text(report, "Criteria2"))
    End Sub

    <Fact>
    Public Sub FluidConsumptionByDepartmentKeepsTheFluidCategoryDatesAndRange()
        Dim fuel = Fluid("FCFUEL", "FUEL"), oil = Fluid("FCOIL", "MOTOR OIL")
        Dim deptA = Code("Department", "FCD-A"), deptB = Code("Department", "FCD-B"), deptC = Code("Department", "FCD-C")
        Dim unitID = Unit("FC-1")
        Ticket(unitID, fuel, New Date(1994, 4, 2), 10, deptB)
        Ticket(unitID, fuel, New Date(1994, 4, 3), 11, deptA)
        Ticket(unitID, oil, New Date(1994, 4, 4), 12, deptA)
        Ticket(unitID, fuel, New Date(1994, 4, 5), 13, deptC)
        Ticket(unitID, fuel, New Date(1994, 6, 1), 14, deptA)
        Dim rows As DataTable = Nothing

        Dim report = Preview(New FuelRpts.FluidConsumptionReports, "Fluid Consumption Reports",
            Sub(c)
                Choose(c, "cmbSortOrder", sorts.DepartmentCode)
                Choose(c, "cmbReportLevel", levels.Detail)
                c("listFirstCode").Text = "FCD-A"
                c("listLastCode").Text = "FCD-B"
                c("dBeginDate").Text = New Date(1994, 4, 1).ToShortDateString
                c("dEndDate").Text = New Date(1994, 4, 30).ToShortDateString
            End Sub, rows)

        Assert.Equal({"FCD-A", "FCD-B"}, Column(rows, "GroupCode"))
        Assert.Equal({11D, 10D}, Quantities(rows))
        Assert.Equal(rptNames.FluidConsumptionList & " " & rptLabels.BY & " " & New CrystalReportColumns().Department, Text(report, "ReportName"))
        Assert.Equal(DateRange(New Date(1994, 4, 1), New Date(1994, 4, 30)), Text(report, "Criteria2"))
    End Sub

    <Fact>
    Public Sub FuelTaxTotalsByTaxCodeKeepTaxReportedFuelOfTheRange()
        Dim fuel = Fluid("FTFUEL", "FUEL")
        Dim taxA = Code("Tax", "FTX-A"), taxB = Code("Tax", "FTX-B"), taxC = Code("Tax", "FTX-C")
        Dim unitID = Unit("FT-1")
        Ticket(unitID, fuel, New Date(1995, 2, 2), 20, taxID:=taxB)
        Ticket(unitID, fuel, New Date(1995, 2, 3), 21, taxID:=taxA)
        Ticket(unitID, fuel, New Date(1995, 2, 4), 22, taxID:=taxA, fuelTax:=False)
        Ticket(unitID, fuel, New Date(1995, 2, 5), 23, taxID:=taxC)
        Ticket(unitID, fuel, New Date(1995, 3, 5), 24, taxID:=taxA)
        Dim rows As DataTable = Nothing

        Dim report = Preview(New FuelTaxRpts.FluidTaxReports, "Fuel Tax Reports",
            Sub(c)
                Choose(c, "cmbSortOrder", sorts.TaxCode)
                Choose(c, "cmbReportLevel", levels.Totals)
                c("listFirstCode").Text = "FTX-A"
                c("listLastCode").Text = "FTX-B"
                c("dBeginDate").Text = New Date(1995, 2, 1).ToShortDateString
                c("dEndDate").Text = New Date(1995, 2, 28).ToShortDateString
            End Sub, rows)

        Assert.Equal({"FTX-A", "FTX-B"}, Column(rows, "TaxCode"))
        Assert.Equal({21D, 20D}, Quantities(rows))
        Assert.Equal(rptNames.FuelTaxReport & " " & rptLabels.BY & " " & sorts.TaxCode, Text(report, "ReportName"))
        Assert.Equal(rptLabels.From & "  FTX-A  -   FTX-B", Text(report, "Criteria1"))
        Assert.Equal(DateRange(New Date(1995, 2, 1), New Date(1995, 2, 28)), Text(report, "Criteria2"))
        ' The totals layout heads its meter column with the meter type.
        Assert.Equal(New CrystalReportColumns().MeterType, Text(report, "colMeterType"))
    End Sub

End Class
