Imports CrystalDecisions.CrystalReports.Engine
Imports FuelConnection
Imports FuelStrings

''' <summary>
''' The report forms 001, 002, 008, 015, 017, 021, 022 and 026, opened as the
''' main window opens them, with options chosen on their controls and Preview clicked. The report
''' class each form joins reads the rows the test entered through the SQL Server stand-in; the test
''' reads the rows and the title/criteria text objects of the report the viewer shows.
''' </summary>
<Collection("SqlServer")>
Public Class ReportTests
    ''' <summary>
    ''' Signed on once per test instance. Every insert and preview goes through it, and SystemID
    ''' from it stamps the rows.
    ''' </summary>
    Private ReadOnly conn As ConnectionClass
    ''' <summary>
    ''' The expected headings are built from these string objects, not literal text.
    ''' </summary>
    Private ReadOnly names As New ReportNames
    Private ReadOnly labels As New CrystalReportLabels
    Private ReadOnly sorts As New SortOrders
    Private ReadOnly formNames As New ReportFormNames
    ''' <summary>
    ''' The March 2025 bounds typed into the date boxes; DateCriteria builds the expected header
    ''' from the same two dates.
    ''' </summary>
    Private ReadOnly march1 As New Date(2025, 3, 1)
    Private ReadOnly march31 As New Date(2025, 3, 31)

    Public Sub New(db As SqlServerFixture)
        conn = SignOn(db)
    End Sub

    Private Function Add(sql As String, ParamArray values() As Object) As Integer
        Return Insert(conn, sql, values)
    End Function

    Private Function Ticket(unitID As Integer, tankID As Integer, vendorID As Integer, day As Date, qty As Decimal) As Integer
        Return Add("INSERT INTO PostedFluidTicketTable (SystemID, UnitID, TankID, VendorID, ReadingDate, TicketDate, Quantity) " &
                   "VALUES (@p0, @p1, @p2, @p3, @p4, @p4, @p5)", conn.SystemID, unitID, tankID, vendorID, day, qty)
    End Function

    Private Function Preview(frm As FuelStdReport.StandardReport, formName As String,
                             choose As Action(Of Control.ControlCollection), ByRef rows As DataTable) As ReportDocument
        Return ReportScreen.Preview(conn, frm, formName, choose, rows)
    End Function

    Private Function DateCriteria() As String
        Return labels.DateRange & "  " & march1.ToShortDateString & "  -  " & march31.ToShortDateString
    End Function

    <Fact>
    Public Sub UnitLicenseListShowsActiveUnitsOfTheRange()
        For Each u In {"UL-A", "UL-B", "UL-C"}
            ' Active is False only for UL-B.
            Dim unitID = Add("INSERT INTO UnitMasterTable (SystemID, UnitCode, Active) VALUES (@p0, @p1, @p2)", conn.SystemID, u, u <> "UL-B")
            Add("INSERT INTO UnitLicenseTable (SystemID, UnitID, LicenseNumber, ExpirationDate) VALUES (@p0, @p1, @p2, @p3)",
                conn.SystemID, unitID, "LIC-" & u, march31)
        Next
        Dim rows As DataTable = Nothing

        Dim report = Preview(New FuelUnitLicenseRpt.UnitLicenseReports, "Unit License & Permit Reports",
            Sub(c)
                c("listFirstCode").Text = "UL-A"
                c("listLastCode").Text = "UL-C"
            End Sub, rows)

        ' The range UL-A..UL-C holds three units. UL-B is inactive, so its unit and license are
        ' both left out.
        Assert.Equal({"UL-A", "UL-C"}, Column(rows, "UnitCode"))
        Assert.Equal({"LIC-UL-A", "LIC-UL-C"}, Column(rows, "LicenseNumber"))
        ' Here BY is joined to the sort name with no space, unlike the other titles in this file,
        ' and the assertion holds that exact text.
        Assert.Equal(names.LicenseList & " " & labels.BY & sorts.UnitID, Header(report, "ReportName"))
        Assert.Equal(labels.From & "  UL-A  -   UL-C", Header(report, "Criteria1"))
        Assert.Equal(labels.ActiveOnlyYes, Header(report, "Criteria2"))
    End Sub

    <Fact>
    Public Sub TankUseListShowsTicketsOfTheTanksAndDatesWithoutTicketLinesInSummary()
        Dim tanks = {"TU-A", "TU-B", "TU-C"}.Select(Function(t) Add("INSERT INTO TankCodeTable (SystemID, TankCode) VALUES (@p0, @p1)", conn.SystemID, t)).ToArray()
        Dim unit = Add("INSERT INTO UnitMasterTable (SystemID, UnitCode) VALUES (@p0, @p1)", conn.SystemID, "TU-U")
        ' TU-A gets 10 in March. TU-B gets 20 in March and 30 in April. TU-C gets 40 in March.
        Ticket(unit, tanks(0), 1, New Date(2025, 3, 10), 10)
        Ticket(unit, tanks(1), 1, New Date(2025, 3, 20), 20)
        Ticket(unit, tanks(1), 1, New Date(2025, 4, 15), 30)
        Ticket(unit, tanks(2), 1, New Date(2025, 3, 12), 40)
        Dim rows As DataTable = Nothing

        Dim report = Preview(New FuelTankRpts.FuelTankReports, "Tank Code List",
            Sub(c)
                c("listFirstCode").Text = "TU-A"
                c("listLastCode").Text = "TU-B"
                c("dBeginDate").Text = march1.ToShortDateString
                c("dEndDate").Text = march31.ToShortDateString
            End Sub, rows)

        ' The April 30 and TU-C's 40 fall outside the dates or the range, leaving TU-A's 10 and
        ' TU-B's 20.
        Assert.Equal({"TU-A", "TU-B"}, Column(rows, "TankCode"))
        Assert.Equal({10D, 20D}, rows.Rows.Cast(Of DataRow)().Select(Function(r) CDec(r("Quantity"))).ToArray())
        Assert.Equal(names.TankUseList, Header(report, "ReportName"))
        Assert.Equal(labels.From & "  TU-A  -   TU-B", Header(report, "Criteria1"))
        Assert.Equal(DateCriteria(), Header(report, "Criteria2"))
        ' At the form's default level, section 3 is suppressed, so no ticket lines print, yet the
        ' grid still gets the ticket rows.
        Assert.True(report.ReportDefinition.Sections(3).SectionFormat.EnableSuppress)
    End Sub

    <Fact>
    Public Sub FluidTicketListByUnitShowsTicketsOfTheUnitsAndDates()
        Dim units = {"FT-A", "FT-B", "FT-C"}.Select(Function(u) Add("INSERT INTO UnitMasterTable (SystemID, UnitCode) VALUES (@p0, @p1)", conn.SystemID, u)).ToArray()
        ' Entered out of code order, so the assertion shows the report orders by unit code.
        Ticket(units(1), 1, 1, New Date(2025, 3, 6), 6)
        Ticket(units(0), 1, 1, New Date(2025, 3, 5), 5)
        Ticket(units(0), 1, 1, New Date(2025, 4, 2), 7)
        Ticket(units(2), 1, 1, New Date(2025, 3, 7), 8)
        Dim rows As DataTable = Nothing

        Dim report = Preview(New FuelTicketRpts.FluidTicketLists, "Fluid Ticket Reports",
            Sub(c)
                ' Set by the item object; the form's combo must hold the same string for the
                ' selection to stick.
                CType(c("cmbSortOrder"), ComboBox).SelectedItem = sorts.UnitID
                c("listFirstCode").Text = "FT-A"
                c("listLastCode").Text = "FT-B"
                c("dBeginDate").Text = march1.ToShortDateString
                c("dEndDate").Text = march31.ToShortDateString
            End Sub, rows)

        ' FT-A's April ticket is outside the dates and FT-C is out of range, leaving FT-A (3/5)
        ' then FT-B (3/6).
        Assert.Equal({"FT-A", "FT-B"}, Column(rows, "UnitCode"))
        Assert.Equal(names.PostedFluidTicketList & " " & labels.BY & " " & sorts.UnitID, Header(report, "ReportName"))
        Assert.Equal(labels.From & "  FT-A  -   FT-B", Header(report, "Criteria1"))
        Assert.Equal(DateCriteria(), Header(report, "Criteria2"))
    End Sub

    <Fact>
    Public Sub EmployeeListByDepartmentShowsActiveEmployeesOfTheDepartments()
        Dim depts = {"ED-A", "ED-B", "ED-C"}.Select(Function(d) Add("INSERT INTO DepartmentCodeTable (DepartmentCode) VALUES (@p0)", d)).ToArray()
        ' Each tuple is code, index into depts, and active. EM-4 and EM-2 are in ED-B (EM-2
        ' inactive), EM-1 is in ED-A, and EM-3 is in ED-C.
        Dim employees = {("EM-4", 1, True), ("EM-1", 0, True), ("EM-2", 1, False), ("EM-3", 2, True)}
        For Each e In employees
            Add("INSERT INTO EmployeeMasterTable (SystemID, EmployeeCode, DepartmentID, ActiveEmployee) VALUES (@p0, @p1, @p2, @p3)",
                conn.SystemID, e.Item1, depts(e.Item2), e.Item3)
        Next
        Dim rows As DataTable = Nothing

        Dim report = Preview(New FuelEmpMastRpts.EmployeeCodeReport, "Employee Reports",
            Sub(c)
                CType(c("cmbSortOrder"), ComboBox).SelectedItem = sorts.DepartmentCode
                c("listFirstCode").Text = "ED-A"
                c("listLastCode").Text = "ED-B"
            End Sub, rows)

        ' Ordered by department, so EM-1 (ED-A) precedes EM-4 (ED-B). EM-2 is inactive and EM-3 is
        ' out of range.
        Assert.Equal({"EM-1", "EM-4"}, Column(rows, "EmployeeCode"))
        Assert.Equal({"ED-A", "ED-B"}, Column(rows, "GroupCode"))
        ' This title is the summary list name alone, with no BY suffix.
        Assert.Equal(names.SummaryEmployeeList, Header(report, "ReportName"))
        Assert.Equal(labels.From & "  ED-A  -   ED-B", Header(report, "Criteria1"))
    End Sub

    <Fact>
    Public Sub FuelVendorReportShowsTicketsOfTheVendorsAndDates()
        Dim vendors = {"FV-A", "FV-B", "FV-C"}.Select(Function(v) Add("INSERT INTO VendorCodeTable (VendorCode) VALUES (@p0)", v)).ToArray()
        Dim unit = Add("INSERT INTO UnitMasterTable (SystemID, UnitCode) VALUES (@p0, @p1)", conn.SystemID, "FV-U")
        ' FV-B's 3/25 ticket is in range. Its 2/20 ticket is before March 1.
        Ticket(unit, 1, vendors(1), New Date(2025, 3, 25), 6)
        Ticket(unit, 1, vendors(0), New Date(2025, 3, 5), 5)
        Ticket(unit, 1, vendors(1), New Date(2025, 2, 20), 7)
        Ticket(unit, 1, vendors(2), New Date(2025, 3, 10), 8)
        Dim rows As DataTable = Nothing

        Dim report = Preview(New FuelVendorRpt.VendorReport, "Fuel Vendor Reports",
            Sub(c)
                ' Index 1 is the second report level. The section 3 assertion below shows it
                ' prints the detail lines.
                CType(c("cmbReportLevel"), ComboBox).SelectedIndex = 1
                c("listFirstCode").Text = "FV-A"
                c("listLastCode").Text = "FV-B"
                c("dBeginDate").Text = march1.ToShortDateString
                c("dEndDate").Text = march31.ToShortDateString
            End Sub, rows)

        ' FV-A (3/5) then FV-B (3/25). FV-B's February ticket and all of FV-C are left out.
        Assert.Equal({"FV-A", "FV-B"}, Column(rows, "VendorCode"))
        Assert.Equal(names.FuelVendorReport, Header(report, "ReportName"))
        Assert.Equal(labels.From & "  FV-A  -   FV-B", Header(report, "Criteria1"))
        Assert.Equal(DateCriteria(), Header(report, "Criteria2"))
        Assert.False(report.ReportDefinition.Sections(3).SectionFormat.EnableSuppress)
    End Sub

    <Fact>
    Public Sub TaxCodeListShowsInactiveCodesTooWhenActiveOnlyIsCleared()
        For Each t In {"BT-A", "BT-B", "BT-C", "BT-D"}
            ' BT-B is the only inactive code.
            Add("INSERT INTO TaxCodeTable (TaxCode, Active) VALUES (@p0, @p1)", t, t <> "BT-B")
        Next
        Dim rows As DataTable = Nothing

        Dim report = Preview(New FuelBasicrRpts.BasicReport, "Tax Code List",
            Sub(c)
                c("listFirstCode").Text = "BT-A"
                c("listLastCode").Text = "BT-C"
                CType(c("chkActive"), CheckBox).Checked = False
            End Sub, rows)

        ' With active-only cleared, BT-B appears; BT-D is still out of range.
        Assert.Equal({"BT-A", "BT-B", "BT-C"}, Column(rows, "Code"))
        ' This title is the form's own name in upper case.
        Assert.Equal(formNames.TaxCodeList.ToUpper, Header(report, "ReportName"))
        Assert.Equal(labels.ActiveOnlyNo, Header(report, "Criteria2"))
    End Sub

    ''' <summary>The viewer Preview opens shows a Print button; it opens the print dialog, and Cancel prints nothing.</summary>
    <Fact>
    Public Sub PreviewPrintButtonOpensThePrintDialogAndCancelPrintsNothing()
        ' Built by hand rather than through Preview, which closes the viewer before its Print
        ' button could be clicked.
        Dim frm As New FuelBasicrRpts.BasicReport With {.Name = "Tax Code List", .ConnectionClass = conn}
        Dim dialogs As New List(Of String)
        ' Each dialog that opens is recorded by caption and cancelled, so nothing is sent to a
        ' printer.
        Using answers As New ModalAnswerer With {.OnDialog = Sub(f)
                                                                 dialogs.Add(f.Text)
                                                                 f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Cancel").PerformClick()
                                                             End Sub}
            frm.Show()
            CType(frm.Controls("ToolStrip1"), ToolStrip).Items("btnPreview").PerformClick()
            ' The viewer just opened by Preview, taken as the last open one.
            Dim viewer = Application.OpenForms.OfType(Of FuelStdReport.ReportViewer)().Last()
            Dim engineViewer = viewer.Controls.OfType(Of CrystalDecisions.Windows.Forms.CrystalReportViewer)().Single()
            ' The Print button sits on the engine viewer's own tool strip.
            Dim print = engineViewer.Controls.OfType(Of ToolStrip)().Single().Items("btnPrint")
            Assert.True(print.Visible)
            print.PerformClick()
            viewer.Close()
            frm.Close()
            ' Printing here (no printer) would fail with an error message.
            Assert.Equal({"Print"}, dialogs)
            ' Cancelling must raise no message box.
            Assert.Empty(answers.Seen)
        End Using
    End Sub

    <Theory>
    <InlineData("Type Fluid Code List", "TypeFluidCode")>
    <InlineData("Model Code List", "ModelCode")>
    Public Sub CodeListShowsActiveCodesOfTheRange(formName As String, codeColumn As String)
        ' Prefix from the column name: "TypeFluidCode" gives "TY-", and "ModelCode" gives "MO-".
        Dim prefix = codeColumn.Substring(0, 2).ToUpper & "-"
        For Each code In {"A", "B", "C", "D"}
            ' The table name is the column name plus "Table". Each theory case gets four codes,
            ' with B inactive.
            Add("INSERT INTO " & codeColumn & "Table (" & codeColumn & ", Active) VALUES (@p0, @p1)", prefix & code, code <> "B")
        Next
        Dim rows As DataTable = Nothing
        ' The CType gives both branches of If one type, StandardReport.
        Dim form As FuelStdReport.StandardReport = If(formName = "Model Code List",
            CType(New FuelModelCodeRpt.ModelCodeReports, FuelStdReport.StandardReport), New FuelTypeFluidRpt.TypeFluidCodeReport)

        Dim report = Preview(form, formName,
            Sub(c)
                c("listFirstCode").Text = prefix & "A"
                c("listLastCode").Text = prefix & "C"
            End Sub, rows)

        ' Of A to C, B is dropped as inactive; D is outside the range.
        Assert.Equal({prefix & "A", prefix & "C"}, Column(rows, codeColumn))
        Assert.Equal(If(formName = "Model Code List", names.ModelCodeList, names.TypeFluidCodeList), Header(report, "ReportName"))
        Assert.Equal(labels.From & "  " & prefix & "A  -   " & prefix & "C", Header(report, "Criteria1"))
        Assert.Equal(labels.ActiveOnlyYes, Header(report, "Criteria2"))
    End Sub

End Class
