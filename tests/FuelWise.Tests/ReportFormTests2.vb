Imports FuelConnection
Imports FuelStrings

''' <summary>
''' The report forms 036, 038, 041, 042, 043, 047, 048 and 066, each opened as the main window opens
''' it, options chosen on its controls, Preview clicked; the report class it joins runs against the
''' SQL Server stand-in and the test reads the rows and the title/criteria text objects of the
''' report in the viewer.
''' </summary>
<Collection("SqlServer")>
Public Class ReportFormTests2
    ''' <summary>
    ''' Kept from the constructor; every query in this class goes through conn instead.
    ''' </summary>
    Private ReadOnly db As SqlServerFixture
    ''' <summary>
    ''' A single signed-on connection for the test instance, used by the row helpers and by Preview,
    ''' so the rows a test enters are the rows its report reads. xUnit builds a new instance for
    ''' each test, so each test signs on afresh.
    ''' </summary>
    Private ReadOnly conn As ConnectionClass
    ''' <summary>
    ''' Expected headings come from these string objects rather than literal text, so an assertion
    ''' tracks the same wording the library supplies.
    ''' </summary>
    Private ReadOnly rptNames As New ReportNames
    Private ReadOnly rptLabels As New CrystalReportLabels
    Private ReadOnly sorts As New SortOrders
    Private ReadOnly levels As New ReportFormLabels

    Public Sub New(fixture As SqlServerFixture)
        db = fixture
        conn = SignOn(db)
    End Sub

    ''' <summary>
    ''' Derives both the table and column name from one word: Code("Department", "UMD-A") inserts
    ''' into DepartmentCodeTable (DepartmentCode, Active) and returns the new identity from Insert's
    ''' SCOPE_IDENTITY. The table word is pasted into the SQL, so it must be a literal table stem.
    ''' </summary>
    Private Function Code(table As String, value As String, Optional active As Boolean = True) As Integer
        Return Insert(conn, "INSERT INTO " & table & "CodeTable (" & table & "Code, Active) VALUES (@p0, @p1)", value, active)
    End Function

    ''' <summary>
    ''' Units are entered under SystemID 1. The defaults, tank size 0 and department 1, matter to
    ''' the tank exception test, where a size of 0 keeps a unit out of the report.
    ''' </summary>
    Private Function Unit(value As String, Optional active As Boolean = True, Optional tankSize As Integer = 0, Optional departmentID As Integer = 1) As Integer
        Return Insert(conn, "INSERT INTO UnitMasterTable (SystemID, UnitCode, Active, FuelTankSize, DepartmentID) VALUES (1, @p0, @p1, @p2, @p3)",
                      value, active, tankSize, departmentID)
    End Function

    ''' <summary>
    ''' FluidCategory is what the consumption report filters on: "FUEL" tickets are counted, while
    ''' "MOTOR OIL" ones are not.
    ''' </summary>
    Private Function Fluid(value As String, category As String) As Integer
        Return Insert(conn, "INSERT INTO TypeFluidCodeTable (TypeFluidCode, FluidCategory) VALUES (@p0, @p1)", value, category)
    End Function

    ''' <summary>
    ''' Posted tickets go in under SystemID 1, with department 1, tax 1 and FuelTaxReport on unless
    ''' overridden. ReadingDate is the date the report date ranges are checked against.
    ''' </summary>
    Private Sub Ticket(unitID As Integer, fluidID As Integer, readingDate As Date, quantity As Decimal,
                       Optional departmentID As Integer = 1, Optional taxID As Integer = 1, Optional fuelTax As Boolean = True)
        Insert(conn, "INSERT INTO PostedFluidTicketTable (SystemID, UnitID, TypeFluidID, ReadingDate, Quantity, DepartmentID, TaxID, FuelTaxReport) " &
               "VALUES (1, @p0, @p1, @p2, @p3, @p4, @p5, @p6)", unitID, fluidID, readingDate, quantity, departmentID, taxID, fuelTax)
    End Sub

    ''' <summary>
    ''' Selects by item text. If the text is not in the list, IndexOf gives -1 and the combo is left
    ''' with no selection rather than throwing, so a misspelt item fails only in the later
    ''' assertions.
    ''' </summary>
    Private Shared Sub Choose(c As Control.ControlCollection, combo As String, item As String)
        Dim box = CType(c(combo), ComboBox)
        box.SelectedIndex = box.Items.IndexOf(item)
    End Sub

    ''' <summary>
    ''' Builds the expected date criteria: label, two spaces, first date, "  -  ", last date. It
    ''' uses the current culture's short date, the same format the tests type into the date boxes.
    ''' </summary>
    Private Function DateRange(first As Date, last As Date) As String
        Return rptLabels.DateRange & "  " & first.ToShortDateString & "  -  " & last.ToShortDateString
    End Function

    ''' <summary>
    ''' Reads Quantity in grid row order as Decimal so it can be compared with literals such as 11D.
    ''' </summary>
    Private Shared Function Quantities(rows As DataTable) As Decimal()
        Return rows.Rows.Cast(Of DataRow)().Select(Function(r) CDec(r("Quantity"))).ToArray()
    End Function

    <Fact>
    Public Sub LocationCodeListShowsActiveCodesOfTheRange()
        ' LOC-B is inactive, and LOC-D lies outside the LOC-A..LOC-C range set below; both should
        ' be left out.
        For Each l In {New With {.Code = "LOC-A", .Active = True, .Name = "NORTH YARD"}, New With {.Code = "LOC-B", .Active = False, .Name = "OLD YARD"},
                       New With {.Code = "LOC-C", .Active = True, .Name = "SOUTH YARD"}, New With {.Code = "LOC-D", .Active = True, .Name = "EAST YARD"}}
            Insert(conn, "INSERT INTO LocationCodeTable (SystemID, LocationCode, Active, CompanyName) VALUES (1, @p0, @p1, @p2)", l.Code, l.Active, l.Name)
        Next
        ' Filled by Preview through its ByRef parameter with the grid's DataTable.
        Dim rows As DataTable = Nothing

        Dim report = Preview(conn, New FuelLocationRpts.LocationReport, "Location Code List",
            Sub(c)
                c("listFirstCode").Text = "LOC-A"
                c("listLastCode").Text = "LOC-C"
            End Sub, rows)

        ' The range LOC-A..LOC-C holds A, B and C. B is dropped as inactive, leaving A and C.
        Assert.Equal({"LOC-A", "LOC-C"}, Column(rows, "LocationCode"))
        ' Row 1 is LOC-C, so its company name must come through alongside the code.
        Assert.Equal("SOUTH YARD", rows.Rows(1)("CompanyName"))
        Assert.Equal(rptNames.LocationCodeList, Header(report, "ReportName"))
        ' The criteria text is From, two spaces, first code, then "  -   " (two spaces, dash,
        ' three spaces) and the last code.
        Assert.Equal(rptLabels.From & "  LOC-A  -   LOC-C", Header(report, "Criteria1"))
        ' The active-only box is left untouched, so the header reports its default as Yes.
        Assert.Equal(rptLabels.ActiveOnlyYes, Header(report, "Criteria2"))
    End Sub

    <Fact>
    Public Sub VendorCodeListDetailIncludesInactiveCodesWhenAsked()
        ' VEN-B is inactive and VEN-D is out of range; only the range should exclude a code here.
        For Each v In {New With {.Code = "VEN-A", .Active = True}, New With {.Code = "VEN-B", .Active = False},
                       New With {.Code = "VEN-C", .Active = True}, New With {.Code = "VEN-D", .Active = True}}
            Insert(conn, "INSERT INTO VendorCodeTable (VendorCode, Active) VALUES (@p0, @p1)", v.Code, v.Active)
        Next
        Dim rows As DataTable = Nothing

        Dim report = Preview(conn, New FuelVendorRpts.VendorCodeReport, "Vendor Code List",
            Sub(c)
                Choose(c, "cmbReportLevel", levels.Detail)
                c("listFirstCode").Text = "VEN-A"
                c("listLastCode").Text = "VEN-C"
                ' Clearing active-only is what brings VEN-B into the result.
                CType(c("chkActive"), CheckBox).Checked = False
            End Sub, rows)

        ' All three codes in range appear, inactive VEN-B included; VEN-D stays out.
        Assert.Equal({"VEN-A", "VEN-B", "VEN-C"}, Column(rows, "VendorCode"))
        Assert.Equal(rptNames.VendorCodeList, Header(report, "ReportName"))
        Assert.Equal(rptLabels.ActiveOnlyNo, Header(report, "Criteria2"))
        ' Only the detail layout (VENDOR02) carries the address heading.
        Assert.Equal(rptLabels.Address, Header(report, "rptAddress"))
    End Sub

    <Fact>
    Public Sub UnitMasterListByDepartmentKeepsActiveUnitsOfTheDepartmentRange()
        ' Three departments; only UMD-A and UMD-B fall in the range chosen below.
        Dim deptA = Code("Department", "UMD-A"), deptB = Code("Department", "UMD-B"), deptC = Code("Department", "UMD-C")
        ' UM-1 is in B, UM-2 in A, UM-3 in A but inactive, and UM-4 in C.
        For Each u In {New With {.Code = "UM-1", .Dept = deptB, .Active = True}, New With {.Code = "UM-2", .Dept = deptA, .Active = True},
                       New With {.Code = "UM-3", .Dept = deptA, .Active = False}, New With {.Code = "UM-4", .Dept = deptC, .Active = True}}
            Unit(u.Code, u.Active, departmentID:=u.Dept)
        Next
        Dim rows As DataTable = Nothing

        Dim report = Preview(conn, New FuelUnitMastRpt.UnitMasterReports, "Unit Master List",
            Sub(c)
                ' With the department sort chosen, the first and last codes are read as department
                ' codes, not unit codes.
                Choose(c, "cmbSortOrder", sorts.DepartmentCode)
                c("listFirstCode").Text = "UMD-A"
                c("listLastCode").Text = "UMD-B"
            End Sub, rows)

        ' Rows come in department order: UM-2 (UMD-A) before UM-1 (UMD-B). UM-3 is dropped as
        ' inactive, and UM-4's department is out of range.
        Assert.Equal({"UM-2", "UM-1"}, Column(rows, "UnitCode"))
        Assert.Equal({"UMD-A", "UMD-B"}, Column(rows, "GroupCode"))
        ' The title joins the list name, BY and the sort order name with single spaces.
        Assert.Equal(rptNames.UnitList & " " & rptLabels.BY & " " & sorts.DepartmentCode, Header(report, "ReportName"))
        Assert.Equal(rptLabels.From & "  UMD-A  -   UMD-B", Header(report, "Criteria1"))
    End Sub

    <Fact>
    Public Sub ReplacedMeterListShowsTheOldMetersOfActiveUnitsInRange()
        ' RM-3 is inactive; RM-4 lies outside the RM-1..RM-3 range.
        Dim units = {Unit("RM-1"), Unit("RM-2"), Unit("RM-3", active:=False), Unit("RM-4")}
        ' RM-1 gets two meters (numbers 1 and 2); every other unit gets one.
        For Each m In {New With {.Unit = units(0), .Number = 1}, New With {.Unit = units(0), .Number = 2},
                       New With {.Unit = units(1), .Number = 1}, New With {.Unit = units(2), .Number = 1}, New With {.Unit = units(3), .Number = 1}}
            ' Every meter has a stop date, and Reading is 1000 times its number (1000 or 2000).
            Insert(conn, "INSERT INTO UnitMeterTable (SystemID, UnitID, MeterNumber, StartDate, StopDate, Reading) VALUES (1, @p0, @p1, @p2, @p3, @p4)",
                   m.Unit, m.Number, New Date(2001, 1, 1), New Date(2002, 1, 1), 1000 * m.Number)
        Next
        Dim rows As DataTable = Nothing

        Dim report = Preview(conn, New FuelUnitMeterRpt.UnitMeterReports, "Unit Meter Report",
            Sub(c)
                ' The report type combo picks which list the form builds, chosen by its display
                ' name.
                Choose(c, "cmbTypeReport", rptNames.ReplacedMeterList)
                Choose(c, "cmbReportLevel", levels.Detail)
                c("listFirstCode").Text = "RM-1"
                c("listLastCode").Text = "RM-3"
            End Sub, rows)

        ' RM-1 shows twice for its two meters and RM-2 once. RM-3 is left out as inactive and RM-4
        ' as out of range.
        Assert.Equal({"RM-1", "RM-1", "RM-2"}, Column(rows, "UnitCode"))
        ' Within RM-1, meter 2 comes before meter 1. Column converts values with CStr, so meter
        ' numbers are compared as text.
        Assert.Equal({"2", "1", "1"}, Column(rows, "MeterNumber"))
        Assert.Equal(rptNames.ReplacedMeterList & " " & rptLabels.BY & " " & sorts.UnitID, Header(report, "ReportName"))
        Assert.Equal(rptLabels.ActiveOnlyYes, Header(report, "Criteria2"))
        ' The detail level keeps the description line.
        Assert.False(report.ReportDefinition.Sections(4).SectionFormat.EnableSuppress)
        ' The label's text is checked as well as its section's visibility, so an empty label would
        ' still fail.
        Assert.Equal(rptLabels.Description, report.ReportDefinition.Sections(4).ReportObjects("lblDescription").Text)
    End Sub

    <Fact>
    Public Sub EmployeeExpirationListKeepsDueLicensesOfActiveEmployees()
        ' Only LE-A is active; a license of LE-B must not appear even when due.
        Dim empA = Insert(conn, "INSERT INTO EmployeeMasterTable (SystemID, EmployeeCode, ActiveEmployee) VALUES (1, @p0, @p1)", "LE-A", True)
        Dim empB = Insert(conn, "INSERT INTO EmployeeMasterTable (SystemID, EmployeeCode, ActiveEmployee) VALUES (1, @p0, @p1)", "LE-B", False)
        ' Three license types, each given to LE-A once.
        Dim types = {Code("LicenseType", "LET-1"), Code("LicenseType", "LET-2"), Code("LicenseType", "LET-3")}
        ' With a cutoff of 1990-06-30: DUE expires before it, LATER a year after, EXEMPT is due
        ' but exempt, and INACTIVE is due but belongs to inactive LE-B.
        For Each l In {New With {.Emp = empA, .Type = types(0), .Number = "DUE", .Exempt = False, .Expires = New Date(1990, 5, 1)},
                       New With {.Emp = empA, .Type = types(1), .Number = "LATER", .Exempt = False, .Expires = New Date(1991, 5, 1)},
                       New With {.Emp = empA, .Type = types(2), .Number = "EXEMPT", .Exempt = True, .Expires = New Date(1990, 5, 1)},
                       New With {.Emp = empB, .Type = types(0), .Number = "INACTIVE", .Exempt = False, .Expires = New Date(1990, 5, 1)}}
            Insert(conn, "INSERT INTO EmployeeLicenseTable (SystemID, EmployeeID, LicenseTypeID, LicenseNumber, Exempt, Expires) VALUES (1, @p0, @p1, @p2, @p3, @p4)",
                   l.Emp, l.Type, l.Number, l.Exempt, l.Expires)
        Next
        Dim rows As DataTable = Nothing

        Dim report = Preview(conn, New FuelEmpLicenseRpt.LicenseReport, "Employee License & Certification Lists",
            Sub(c)
                Choose(c, "cmbTypeReport", rptNames.EmployeeExpirationList)
                ' The cutoff is typed as short-date text, the way a user would enter it.
                c("dExpirationDate").Text = New Date(1990, 6, 30).ToShortDateString
            End Sub, rows)

        ' Of the four licenses, only DUE is expired, not exempt and held by an active employee.
        Assert.Equal({"DUE"}, Column(rows, "LicenseNumber"))
        Assert.Equal(rptNames.EmployeeExpirationList & " " & rptLabels.BY & " " & sorts.EmployeeCode, Header(report, "ReportName"))
        ' The date criteria uses the ExpirationDate form label in upper case, two spaces, then the
        ' cutoff date.
        Assert.Equal(levels.ExpirationDate.ToUpper & "  " & New Date(1990, 6, 30).ToShortDateString, Header(report, "txtDateCriteria"))
    End Sub

    <Fact>
    Public Sub TankExceptionListShowsTicketsAboveTheTankSize()
        Dim fuel = Fluid("EXFUEL", "FUEL")
        ' EX-1 holds 50; EX-2 has size 0.
        Dim ex1 = Unit("EX-1", tankSize:=50), ex2 = Unit("EX-2", tankSize:=0)
        ' EX-1's March tickets of 60 and 40 straddle its 50 tank size.
        Ticket(ex1, fuel, New Date(1993, 3, 10), 60)
        Ticket(ex1, fuel, New Date(1993, 3, 11), 40)
        ' This ticket is over 50 but dated May, outside the March range.
        Ticket(ex1, fuel, New Date(1993, 5, 10), 70)
        ' Over the size of EX-2, whose size is 0; the assertion shows a zero size raises no
        ' exception.
        Ticket(ex2, fuel, New Date(1993, 3, 10), 60)
        Dim rows As DataTable = Nothing

        Dim report = Preview(conn, New FuelExceptionRpts.FuelExceptionReports, "Fuel Exception Reports",
            Sub(c)
                Choose(c, "cmbTypeReport", rptNames.TankExceptionList)
                c("listFirstCode").Text = "EX-1"
                c("listLastCode").Text = "EX-2"
                c("dBeginDate").Text = New Date(1993, 3, 1).ToShortDateString
                c("dEndDate").Text = New Date(1993, 3, 31).ToShortDateString
            End Sub, rows)

        ' Only one row survives: EX-1's 60 on 3/10. The 40 fits the tank, the 70 is out of range,
        ' and EX-2 has no size.
        Assert.Equal({"EX-1"}, Column(rows, "UnitCode"))
        Assert.Equal(60D, CDec(rows.Rows(0)("Quantity")))
        ' This title takes its last word from CrystalReportColumns, not from SortOrders.
        Assert.Equal(rptNames.TankExceptionList & " " & rptLabels.BY & " " & New CrystalReportColumns().UnitID, Header(report, "ReportName"))
        Assert.Equal(DateRange(New Date(1993, 3, 1), New Date(1993, 3, 31)), Header(report, "Criteria2"))
    End Sub

    <Fact>
    Public Sub FluidConsumptionByDepartmentKeepsTheFluidCategoryDatesAndRange()
        ' The oil ticket below must drop out by category even though its date and department
        ' qualify.
        Dim fuel = Fluid("FCFUEL", "FUEL"), oil = Fluid("FCOIL", "MOTOR OIL")
        Dim deptA = Code("Department", "FCD-A"), deptB = Code("Department", "FCD-B"), deptC = Code("Department", "FCD-C")
        Dim unitID = Unit("FC-1")
        ' The tickets are spread so that each filter removes one of them: department C, the oil
        ' category, and the June date.
        Ticket(unitID, fuel, New Date(1994, 4, 2), 10, deptB)
        Ticket(unitID, fuel, New Date(1994, 4, 3), 11, deptA)
        Ticket(unitID, oil, New Date(1994, 4, 4), 12, deptA)
        Ticket(unitID, fuel, New Date(1994, 4, 5), 13, deptC)
        Ticket(unitID, fuel, New Date(1994, 6, 1), 14, deptA)
        Dim rows As DataTable = Nothing

        Dim report = Preview(conn, New FuelRpts.FluidConsumptionReports, "Fluid Consumption Reports",
            Sub(c)
                Choose(c, "cmbSortOrder", sorts.DepartmentCode)
                Choose(c, "cmbReportLevel", levels.Detail)
                c("listFirstCode").Text = "FCD-A"
                c("listLastCode").Text = "FCD-B"
                c("dBeginDate").Text = New Date(1994, 4, 1).ToShortDateString
                c("dEndDate").Text = New Date(1994, 4, 30).ToShortDateString
            End Sub, rows)

        ' Rows group by department in code order: FCD-A then FCD-B.
        Assert.Equal({"FCD-A", "FCD-B"}, Column(rows, "GroupCode"))
        ' FCD-A keeps only its April 3 fuel ticket (11); the oil 12 and June 14 drop out. FCD-B
        ' has 10, and FCD-C's 13 is out of range.
        Assert.Equal({11D, 10D}, Quantities(rows))
        ' As in the exception report, the title's sort word comes from CrystalReportColumns.
        Assert.Equal(rptNames.FluidConsumptionList & " " & rptLabels.BY & " " & New CrystalReportColumns().Department, Header(report, "ReportName"))
        Assert.Equal(DateRange(New Date(1994, 4, 1), New Date(1994, 4, 30)), Header(report, "Criteria2"))
    End Sub

    ''' <summary>
    ''' A code refused on a report form in the main window (013 FuelListBox into the next box): the
    ''' window activated again and its close button add no message, the form stays usable, and
    ''' once the code is corrected the report previews.
    ''' </summary>
    <Fact>
    Public Sub RefusedCodeThenCloseButtonThenCorrectedCodePreviews()
        Dim rows As DataTable = Nothing
        ' ModalAnswerer records the text of each message box in Seen. The form is hosted in a real
        ' MDI main window so activation and close go through it.
        Using answers As New ModalAnswerer, main As New TableScreen.MainWindow With {.IsMdiContainer = True}
            main.Show()
            Dim frm As New FuelTaxRpts.FluidTaxReports With {.MdiParent = main}
            Dim report = Preview(conn, frm, "Fuel Tax Reports",
                Sub(c)
                    ' The code box is a composite control; keys are sent to its inner text box.
                    Dim box = c("listFirstCode").Controls("txtDisplayText")
                    ' Sends WM_KEYDOWN (&H100) with Tab through PreProcessMessage, as a key press
                    ' would reach it. DoEvents then runs the focus change and validation it
                    ' queues.
                    Dim tab = Sub()
                                  box.PreProcessMessage(Message.Create(box.Handle, &H100, New IntPtr(Keys.Tab), IntPtr.Zero))
                                  Application.DoEvents()
                              End Sub
                    box.Focus()
                    ' ZZZ matches no tax code, so tabbing away must raise the one expected
                    ' message.
                    box.Text = "ZZZ"
                    tab()
                    ' Activating the main window and clicking close while the refusal stands must
                    ' add no message. The Preview click still follows, so the form must still be
                    ' open.
                    main.Activate()
                    frm.Close()
                    Application.DoEvents()
                    ' A corrected code that the form accepts, as the Criteria1 assertion shows.
                    box.Text = "UNKNOWN"
                    tab()
                End Sub, rows)
            ' Exactly one message in all, from ZZZ; none from Activate or Close.
            Assert.Equal({New MessageText().MustEnterValidCode}, answers.Seen)
            ' Only the start is checked, since the last code is left as the form set it.
            Assert.StartsWith(rptLabels.From & "  UNKNOWN  -", Header(report, "Criteria1"))
        End Using
    End Sub

    <Fact>
    Public Sub FuelTaxTotalsByTaxCodeKeepTaxReportedFuelOfTheRange()
        Dim fuel = Fluid("FTFUEL", "FUEL")
        ' Only FTX-A and FTX-B fall in the range chosen below.
        Dim taxA = Code("Tax", "FTX-A"), taxB = Code("Tax", "FTX-B"), taxC = Code("Tax", "FTX-C")
        Dim unitID = Unit("FT-1")
        ' FTX-B has one February ticket of 20.
        Ticket(unitID, fuel, New Date(1995, 2, 2), 20, taxID:=taxB)
        Ticket(unitID, fuel, New Date(1995, 2, 3), 21, taxID:=taxA)
        ' Same tax code and month as the 21, but FuelTaxReport is off, so it must not add to
        ' FTX-A's total.
        Ticket(unitID, fuel, New Date(1995, 2, 4), 22, taxID:=taxA, fuelTax:=False)
        Ticket(unitID, fuel, New Date(1995, 2, 5), 23, taxID:=taxC)
        ' Dated March, outside the February range.
        Ticket(unitID, fuel, New Date(1995, 3, 5), 24, taxID:=taxA)
        Dim rows As DataTable = Nothing

        Dim report = Preview(conn, New FuelTaxRpts.FluidTaxReports, "Fuel Tax Reports",
            Sub(c)
                Choose(c, "cmbSortOrder", sorts.TaxCode)
                ' The totals level gives one row per tax code.
                Choose(c, "cmbReportLevel", levels.Totals)
                c("listFirstCode").Text = "FTX-A"
                c("listLastCode").Text = "FTX-B"
                c("dBeginDate").Text = New Date(1995, 2, 1).ToShortDateString
                c("dEndDate").Text = New Date(1995, 2, 28).ToShortDateString
            End Sub, rows)

        Assert.Equal({"FTX-A", "FTX-B"}, Column(rows, "TaxCode"))
        ' FTX-A totals 21 (22 lacks the tax flag, 24 is March), FTX-B totals 20, and FTX-C's 23 is
        ' out of range.
        Assert.Equal({21D, 20D}, Quantities(rows))
        Assert.Equal(rptNames.FuelTaxReport & " " & rptLabels.BY & " " & sorts.TaxCode, Header(report, "ReportName"))
        Assert.Equal(rptLabels.From & "  FTX-A  -   FTX-B", Header(report, "Criteria1"))
        Assert.Equal(DateRange(New Date(1995, 2, 1), New Date(1995, 2, 28)), Header(report, "Criteria2"))
        ' The totals layout heads its meter column with the meter type.
        Assert.Equal(New CrystalReportColumns().MeterType, Header(report, "colMeterType"))
    End Sub

End Class
