Imports FuelControls

''' <summary>
''' The table screens as the main window opens them (060 StandardForm with its browse and
''' edit controls), driven through their toolbars against the SQL Server stand-in.
''' </summary>
<Collection("SqlServer")>
Public Class TableScreenTests
    Private ReadOnly db As SqlServerFixture

    Public Sub New(fixture As SqlServerFixture)
        db = fixture
    End Sub

    ''' <summary>A unit made directly in the table (every other column at its default); returns its UnitID.</summary>
    Private Function NewUnit(code As String) As Object
        db.Scalar("INSERT INTO UnitMasterTable (UnitCode) VALUES (@p0)", code)
        Return db.Scalar("SELECT UnitID FROM UnitMasterTable WHERE UnitCode = @p0", code)
    End Function

    Private Function Count(sql As String, ParamArray values() As Object) As Integer
        Return CInt(db.Scalar(sql, values))
    End Function

    ''' <summary>Department Code Table (044 BasicCodeForm): add, find, edit, delete.</summary>
    <Fact>
    Public Sub BasicCodeTable_AddFindEditDelete()
        Using s As New TableScreen(db, New FuelBasicForm.BasicCodeForm, "Department Code Table")
            AddFindEditDelete(s, Sub() s.Find(Of FuelTextBox)("txtCode").Text = "T7 DEPT", "DepartmentCodeTable", "DepartmentCode", "T7 DEPT",
                              "txtCode", "DepartmentCode", "T7 DEPT2")
        End Using
    End Sub

    ''' <summary>A code already in the table is refused with the unique-key message and not saved.</summary>
    <Fact>
    Public Sub DuplicateCode_IsRefusedWithUniqueKeyMessage()
        db.Scalar("INSERT INTO TaxCodeTable (TaxCode, Active) VALUES (@p0, 1)", "T7 DUP")
        Using s As New TableScreen(db, New FuelBasicForm.BasicCodeForm, "Tax Code Table")
            s.Click("toolBrowse", "btnNew")
            s.Find(Of FuelTextBox)("txtCode").Text = "T7 DUP"
            s.Click("toolEdit", "btnSave")
            Assert.Contains(s.Boxes, Function(b) b.StartsWith(New FuelStrings.MessageText().DuplicateRecordError()))
            Assert.True(s.Find(Of ToolStrip)("toolEdit").Visible)
            s.Click("toolEdit", "btnUndo")
        End Using
        Assert.Equal(1, Count("SELECT COUNT(*) FROM TaxCodeTable WHERE TaxCode = @p0", "T7 DUP"))
    End Sub

    ''' <summary>
    ''' A new record the database refuses (empty code) returns to the browse: the next Save cannot
    ''' write into a record the user did not open.
    ''' </summary>
    <Fact>
    Public Sub RefusedSave_ReturnsToTheBrowse()
        db.Scalar("INSERT INTO LicenseTypeCodeTable (LicenseTypeCode, Active) VALUES (@p0, 1)", "T7 SHOP")
        Using s As New TableScreen(db, New FuelBasicForm.BasicCodeForm, "License Code Table")
            SelectRow(s, "T7 SHOP", "LicenseTypeCode", "T7 SHOP")
            s.Click("toolBrowse", "btnNew")
            s.Click("toolEdit", "btnSave")
            Assert.Contains(s.Boxes, Function(b) b.StartsWith(New FuelStrings.MessageText().ConstraintException()))
            Assert.True(s.Find(Of ToolStrip)("toolBrowse").Visible)
            s.Find(Of FuelTextBox)("txtCode").Text = "T7 YARD"
            s.Click("toolEdit", "btnSave")
        End Using
        Assert.Equal(0, Count("SELECT COUNT(*) FROM LicenseTypeCodeTable WHERE LicenseTypeCode = @p0", "T7 YARD"))
    End Sub

    ''' <summary>A row another user changed after it was read is not overwritten.</summary>
    <Fact>
    Public Sub ConcurrentChange_IsDetected()
        db.Scalar("INSERT INTO ManufacturerCodeTable (ManufacturerCode, Active) VALUES (@p0, 1)", "T7 MAKE")
        Using s As New TableScreen(db, New FuelBasicForm.BasicCodeForm, "Manufacturer Code Table")
            Assert.Equal("T7 MAKE", s.Search("T7 MAKE")(0).Cells(0).Value)
            s.Click("toolBrowse", "btnEdit")
            db.Scalar("UPDATE ManufacturerCodeTable SET Active = 0 WHERE ManufacturerCode = @p0", "T7 MAKE")
            s.Find(Of FuelTextBox)("txtCode").Text = "T7 MINE"
            s.Click("toolEdit", "btnSave")
            Assert.NotEmpty(s.Boxes)
        End Using
        Assert.Equal(0, Count("SELECT COUNT(*) FROM ManufacturerCodeTable WHERE ManufacturerCode = @p0", "T7 MINE"))
        Assert.Equal(0, Count("SELECT COUNT(*) FROM ManufacturerCodeTable WHERE ManufacturerCode = @p0 AND Active = 1", "T7 MAKE"))
    End Sub

    ''' <summary>
    ''' A user whose permission for the table is read-only gets no New or Delete, and the record
    ''' opens for viewing only.
    ''' </summary>
    <Fact>
    Public Sub ReadOnlyPermission_OffersViewOnly()
        db.Scalar("INSERT INTO SystemControlTable (SystemCode) VALUES (@p0)", "T7 RO")
        Dim systemID = db.Scalar("SELECT SystemID FROM SystemControlTable WHERE SystemCode = @p0", "T7 RO")
        db.Scalar("INSERT INTO SecurityCodeTable (SystemID, Password, UserName) VALUES (@p0, @p1, @p2)", systemID, "RO7PW", "T7READER")
        Dim userID = db.Scalar("SELECT SecurityID FROM SecurityCodeTable WHERE UserName = @p0", "T7READER")
        db.Scalar("INSERT INTO SecurityPermissionTable (SecurityID, SecurityItem, Granted, ReadOnly) VALUES (@p0, @p1, 1, 1)", userID, "Unit Status Code Table")
        db.Scalar("EXEC sp_addlogin @p0, @p1", "T7READER", "RO7PW")
        Using s As New TableScreen(db, New FuelBasicForm.BasicCodeForm, "Unit Status Code Table", "T7 RO", "T7READER", "RO7PW")
            Assert.True(CType(s.Child, FuelStandard.StandardForm).IsReadOnly)
            Dim browse = s.Find(Of ToolStrip)("toolBrowse")
            Assert.False(browse.Items("btnNew").Visible)
            Assert.False(browse.Items("btnDelete").Visible)
            Assert.Equal("UNKNOWN", s.Search("UNKNOWN")(0).Cells(0).Value)
            s.Click("toolBrowse", "btnEdit")
            Assert.False(s.Find(Of FuelTextBox)("txtCode").Enabled)
            Assert.False(s.Find(Of ToolStrip)("toolEdit").Items("btnSave").Visible)
        End Using
    End Sub

    ''' <summary>
    ''' Adds a record through New, fill and Save; finds it through the criteria box (criteria, or
    ''' the key itself); changes editBox to newValue through Edit and Save; deletes it through
    ''' Delete. The table row (keyColumn = key) follows each step.
    ''' </summary>
    Private Sub AddFindEditDelete(s As TableScreen, fill As Action, table As String, keyColumn As String, key As String,
                                  editBox As String, editColumn As String, newValue As String,
                                  Optional criteria As String = Nothing, Optional afterAdd As Action = Nothing)
        Dim rows = "SELECT COUNT(*) FROM " & table & " WHERE " & keyColumn & " = @p0"
        s.Click("toolBrowse", "btnNew")
        fill()
        s.Click("toolEdit", "btnSave")
        Assert.Equal(1, Count(rows, key))
        If afterAdd IsNot Nothing Then afterAdd()

        SelectRow(s, If(criteria, key), keyColumn, key)
        s.Click("toolBrowse", "btnEdit")
        s.Find(Of FuelTextBox)(editBox).Text = newValue
        s.Click("toolEdit", "btnSave")
        If editColumn = keyColumn Then key = newValue
        Assert.Equal(1, Count(rows & " AND " & editColumn & " = @p1", key, newValue))

        SelectRow(s, If(criteria, key), keyColumn, key)
        s.Click("toolBrowse", "btnDelete")
        Assert.Equal(0, Count(rows, key))
        Assert.Equal({New FuelStrings.MessageText().Delete()}, s.Boxes)
    End Sub

    ''' <summary>Searches the browse and makes the row whose keyColumn is key the current one.</summary>
    Private Sub SelectRow(s As TableScreen, criteria As String, keyColumn As String, key As String)
        Dim row = s.Search(criteria).Cast(Of DataGridViewRow).First(Function(r) CStr(CType(r.DataBoundItem, DataRowView)(keyColumn)) = key)
        row.DataGridView.CurrentCell = row.Cells(0)
    End Sub

    <Fact>
    Public Sub VendorCodeTable_AddFindEditDelete()
        Using s As New TableScreen(db, New FuelVendorForm.VendorCodeForm, "Vendor Code Table")
            Assert.StartsWith("Vendor Code Table:", s.Tutorial.Text)
            AddFindEditDelete(s, Sub() s.Find(Of FuelTextBox)("txtVendorCode").Text = "T7 VENDOR", "VendorCodeTable", "VendorCode", "T7 VENDOR",
                              "txtVendorName", "VendorName", "T7 FUEL COMPANY")
        End Using
    End Sub

    <Fact>
    Public Sub LocationCodeTable_AddFindEditDelete()
        Using s As New TableScreen(db, New FuelLocationForm.LocationCodeForm, "Location Code Table")
            AddFindEditDelete(s, Sub() s.Find(Of FuelTextBox)("txtLocationCode").Text = "T7 YARD", "LocationCodeTable", "LocationCode", "T7 YARD",
                              "txtCompanyName", "CompanyName", "T7 NORTH YARD")
        End Using
    End Sub

    <Fact>
    Public Sub TypeFluidCodeTable_AddFindEditDelete()
        Using s As New TableScreen(db, New FuelTypeFluidForm.TypeFluidCodeForm, "Type Fluid Code Table")
            AddFindEditDelete(s, Sub()
                                     s.Find(Of FuelTextBox)("txtTypeFluidCode").Text = "T7 DIESEL"
                                     s.Find(Of FuelComboBox)("cmbFluidCategory").ValidText = "FUEL"
                                     s.Find(Of FuelComboBox)("cmbUnitOfMeasure").ValidText = "GALLONS"
                                 End Sub, "TypeFluidCodeTable", "TypeFluidCode", "T7 DIESEL",
                              "txtTypeFluidCode", "TypeFluidCode", "T7 BIODIESEL")
        End Using
    End Sub

    ''' <summary>
    ''' Tank Code Table (027): the special button's purchases add to the quantity on hand and give
    ''' the weighted average cost; the tank is then edited and deleted.
    ''' </summary>
    <Fact>
    Public Sub TankCodeTable_PurchaseUpdatesQuantityAndAverageCost()
        Using s As New TableScreen(db, New FuelTankForm.TankCodeForm, "Tank Code Table")
            AddFindEditDelete(s, Sub()
                                     s.Find(Of FuelTextBox)("txtTankCode").Text = "T7 TANK"
                                     s.Find(Of FuelListBox.FuelListBox)("listTypeFluidCode").PrimaryKey = 1
                                 End Sub, "TankCodeTable", "TankCode", "T7 TANK",
                              "txtTankCode", "TankCode", "T7 TANK2", afterAdd:=Sub()
                                  Dim quantity = 100, cost = 2.0
                                  s.OnDialog = Sub(f)
                                                   CType(f.Controls.Find("numNewQuantity", True)(0), FuelNumber).ValidText = quantity
                                                   CType(f.Controls.Find("numNewCost", True)(0), FuelNumber).ValidText = cost
                                                   CType(f.Controls.Find("btnUpdateTank", True)(0), Button).PerformClick()
                                               End Sub
                                  s.Search("T7 TANK")
                                  s.Click("toolBrowse", "btnSpecial")
                                  quantity = 50 : cost = 3.5
                                  s.Click("toolBrowse", "btnSpecial")
                                  s.OnDialog = Nothing
                                  Assert.Equal(150.0, CDbl(db.Scalar("SELECT QtyOnHand FROM TankCodeTable WHERE TankCode = @p0", "T7 TANK")), 2)
                                  Assert.Equal(2.5, CDbl(db.Scalar("SELECT FuelCost FROM TankCodeTable WHERE TankCode = @p0", "T7 TANK")), 3)
                              End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub EmployeeMasterTable_AddFindEditDelete()
        Using s As New TableScreen(db, New FuelEmpMaster.EmployeeMasterForm, "Employee Master Table")
            AddFindEditDelete(s, Sub()
                                     s.Find(Of FuelTextBox)("txtEmployeeCode").Text = "T7 EMP"
                                     s.Find(Of FuelListBox.FuelListBox)("listDepartment").PrimaryKey = 1
                                     s.Find(Of FuelListBox.FuelListBox)("listLocation").PrimaryKey = 1
                                 End Sub, "EmployeeMasterTable", "EmployeeCode", "T7 EMP",
                              "txtLastName", "LastName", "T7 SMITH")
        End Using
    End Sub

    ''' <summary>Unit License &amp; Permit Table (016), on the UNKNOWN unit, found by unit code.</summary>
    <Fact>
    Public Sub UnitLicenseTable_AddFindEditDelete()
        Using s As New TableScreen(db, New FuelUnitLicense.UnitLicenseForm, "Unit License & Permit Table")
            AddFindEditDelete(s, Sub()
                                     For Each list In {"listUnitID", "listTaxCode", "listLicenseTypeCode"}
                                         s.Find(Of FuelListBox.FuelListBox)(list).PrimaryKey = 1
                                     Next
                                     s.Find(Of FuelTextBox)("txtLicenseNumber").Text = "T7 PLATE"
                                 End Sub, "UnitLicenseTable", "LicenseNumber", "T7 PLATE",
                              "txtLicenseNumber", "LicenseNumber", "T7 PLATE2", "UNKNOWN")
        End Using
    End Sub

    ''' <summary>Employee License &amp; Certification Table (046), on the UNKNOWN employee.</summary>
    <Fact>
    Public Sub EmployeeLicenseTable_AddFindEditDelete()
        Using s As New TableScreen(db, New FuelEmpLicense.EmployeeLicenseForm, "Employee License & Certification Table")
            AddFindEditDelete(s, Sub()
                                     For Each list In {"listEmployee", "listTaxCode", "listLicenseType"}
                                         s.Find(Of FuelListBox.FuelListBox)(list).PrimaryKey = 1
                                     Next
                                     s.Find(Of FuelTextBox)("txtLicenseNumber").Text = "T7 CDL"
                                 End Sub, "EmployeeLicenseTable", "LicenseNumber", "T7 CDL",
                              "txtComments", "Comments", "T7 RENEWED", "UNKNOWN")
        End Using
    End Sub

    ''' <summary>Unit Master Table (007): opens at least at its minimum size; add, find and edit a unit (units are deleted by a utility).</summary>
    <Fact>
    Public Sub UnitMasterTable_AddFindEdit()
        Using s As New TableScreen(db, New FuelUnitMaster.UnitMasterForm, "Unit Master Table")
            Assert.True(s.Child.Width >= 850 AndAlso s.Child.Height >= 490, s.Child.Size.ToString())
            s.Click("toolBrowse", "btnNew")
            s.Find(Of FuelTextBox)("txtUnitID").Text = "T7 TRUCK"
            For Each list In {"listStatusCode", "listManufacturer", "listModel", "listDepartment", "listLocation", "listEmployee", "listTax", "listTypeFuel"}
                s.Find(Of FuelListBox.FuelListBox)(list).PrimaryKey = 1
            Next
            s.Click("toolEdit", "btnSave")
            Assert.Equal(1, Count("SELECT COUNT(*) FROM UnitMasterTable WHERE UnitCode = @p0", "T7 TRUCK"))

            SelectRow(s, "T7 TRUCK", "UnitCode", "T7 TRUCK")
            s.Click("toolBrowse", "btnEdit")
            s.Find(Of FuelTextBox)("txtVinNumber").Text = "T7VIN123"
            s.Click("toolEdit", "btnSave")
            Assert.Equal(1, Count("SELECT COUNT(*) FROM UnitMasterTable WHERE UnitCode = @p0 AND VINNumber = @p1", "T7 TRUCK", "T7VIN123"))
            Assert.Empty(s.Boxes)
        End Using
    End Sub

    ''' <summary>
    ''' A lookup box (013 FuelListBox) given a code its table lacks: Tab shows "You must enter a valid
    ''' code." once, and the focus stays in the box with the code refused.
    ''' </summary>
    <Fact>
    Public Sub LookupBox_RefusesAnUnknownCodeWithOneMessage()
        Using s As New TableScreen(db, New FuelFluidTicket.FluidTicketEntryForm, "Fluid Ticket Entry Table")
            s.Click("toolBrowse", "btnNew")
            Dim box = s.Find(Of FuelListBox.FuelListBox)("listUnitID").Controls.Find("txtDisplayText", True).Single()
            box.Focus()
            box.Text = "T7 NO SUCH UNIT"
            Dim tab = Message.Create(box.Handle, &H100, New IntPtr(Keys.Tab), IntPtr.Zero)
            box.PreProcessMessage(tab)
            Application.DoEvents()
            ' As a window manager does once the message box is gone: the main window is activated again.
            s.Main.Activate()
            Application.DoEvents()
            Assert.Equal({New FuelStrings.MessageText().MustEnterValidCode}, s.Boxes)
            Assert.True(box.Focused)
            s.Click("toolEdit", "btnUndo")
        End Using
    End Sub

    ''' <summary>Unit Meter Table (058): the meters of a unit are listed and open for viewing only.</summary>
    <Fact>
    Public Sub UnitMeterTable_ListsMetersReadOnly()
        Dim unitID = NewUnit("T7 METERED")
        db.Scalar("INSERT INTO UnitMeterTable (UnitID, StartDate, StopDate, Reading) VALUES (@p0, @p1, @p2, 1234.5)",
                           unitID, New Date(2020, 1, 1), New Date(2099, 12, 31))
        Using s As New TableScreen(db, New FuelUnitMeter.UnitMeterForm, "Unit Meter Table")
            Assert.False(s.Find(Of ToolStrip)("toolBrowse").Items("btnNew").Visible)
            SelectRow(s, "T7 METERED", "UnitCode", "T7 METERED")
            s.Click("toolBrowse", "btnEdit")
            Assert.Equal(1234.5, s.Find(Of FuelNumber)("numLastReading").Value, 1)
            Assert.False(s.Find(Of FuelNumber)("numLastReading").Enabled)
            Assert.False(s.Find(Of ToolStrip)("toolEdit").Items("btnSave").Visible)
            Assert.Empty(s.Boxes)
        End Using
    End Sub

    ''' <summary>
    ''' Fluid Ticket Entry Table (030): a ticket entered on a unit from a tank and tagged is posted by
    ''' the special button (053 PostFluidTickets): it moves to the posted tickets, the tank gives the
    ''' quantity and the unit takes the new odometer reading.
    ''' </summary>
    <Fact>
    Public Sub FluidTicketEntry_EnterAndPost()
        Dim unitID = NewUnit("T7 FUELED")
        db.Scalar("INSERT INTO TankCodeTable (TankCode, QtyOnHand, FuelCost) VALUES (@p0, 1000, 2)", "T7 DEPOT")
        Dim tankID = db.Scalar("SELECT TankID FROM TankCodeTable WHERE TankCode = @p0", "T7 DEPOT")
        Using s As New TableScreen(db, New FuelFluidTicket.FluidTicketEntryForm, "Fluid Ticket Entry Table")
            s.Click("toolBrowse", "btnNew")
            For Each list In {"listTypeFluid", "listTaxCode", "listDepartmentCode", "listEmployeeCode", "listLocationCode"}
                s.Find(Of FuelListBox.FuelListBox)(list).PrimaryKey = 1
            Next
            s.Find(Of FuelListBox.FuelListBox)("listUnitID").Text = "T7 FUELED"
            s.Find(Of FuelCheckBox)("chkOutsidePurchase").Checked = False
            s.Find(Of FuelListBox.FuelListBox)("listTankVendor").Text = "T7 DEPOT"
            s.Find(Of FuelComboBox)("cmbMeterType").ValidText = "ODOMETER"
            s.Find(Of FuelComboBox)("cmbTypeUse").ValidText = "ROAD"
            s.Find(Of FuelNumber)("numQuantity").ValidText = 20
            s.Find(Of FuelNumber)("numNewReading").ValidText = 1500
            s.Find(Of FuelCheckBox)("chkTagged").Checked = True
            s.Click("toolEdit", "btnSave")
            Assert.Equal(1, Count("SELECT COUNT(*) FROM FluidTicketEntryTable WHERE UnitID = @p0", unitID))

            ' A tagged outside purchase on another unit, with no meter reading, posted after it.
            Dim otherID = NewUnit("T7 NOREAD")
            db.Scalar("INSERT INTO FluidTicketEntryTable (UnitID, ReadingDate, TicketDate, MeterType, Quantity, MeterReading, ReadingChange, Tagged) VALUES (@p0, @p1, @p1, 'ODOMETER', 5, 0, 100, 1)", otherID, Date.Today)
            SelectRow(s, CStr(db.Scalar("SELECT TicketID FROM FluidTicketEntryTable WHERE UnitID = @p0", unitID)), "UnitCode", "T7 FUELED")
            s.OnDialog = Sub(f) CType(f.Controls.Find("btnPostTickets", True)(0), Button).PerformClick()
            s.Click("toolBrowse", "btnSpecial")
            Assert.Equal(0, Count("SELECT COUNT(*) FROM FluidTicketEntryTable WHERE UnitID = @p0", unitID))
            Assert.Equal(1, Count("SELECT COUNT(*) FROM PostedFluidTicketTable WHERE UnitID = @p0 AND Quantity = 20", unitID))
            Assert.Equal(980.0, CDbl(db.Scalar("SELECT QtyOnHand FROM TankCodeTable WHERE TankID = @p0", tankID)), 2)
            Assert.Equal(1500.0, CDbl(db.Scalar("SELECT LastOdometer FROM UnitMasterTable WHERE UnitID = @p0", unitID)), 1)
            Assert.Equal(100.0, CDbl(db.Scalar("SELECT NewReading FROM PostedFluidTicketTable WHERE UnitID = @p0", otherID)), 1)
        End Using
    End Sub

    ''' <summary>Posted Fluid Ticket Table (019): a posted ticket is found, corrected and deleted.</summary>
    <Fact>
    Public Sub PostedTicketTable_FindEditDelete()
        Dim unitID = NewUnit("T7 POSTED")
        db.Scalar("INSERT INTO PostedFluidTicketTable (UnitID, ReadingDate, TicketDate, Quantity) VALUES (@p0, @p1, @p1, 12)", unitID, Date.Today)
        Dim rows = "SELECT COUNT(*) FROM PostedFluidTicketTable WHERE UnitID = @p0"
        Dim ticket = CStr(db.Scalar("SELECT TicketID FROM PostedFluidTicketTable WHERE UnitID = @p0", unitID))
        Using s As New TableScreen(db, New FuelPostedTicket.PostedTicketForm, "Posted Fluid Ticket Table")
            Assert.False(s.Find(Of ToolStrip)("toolBrowse").Items("btnNew").Visible)
            SelectRow(s, ticket, "UnitCode", "T7 POSTED")
            s.Click("toolBrowse", "btnEdit")
            s.Find(Of FuelTextBox)("txtTransactionNO").Text = "T7 PUMP9"
            s.Click("toolEdit", "btnSave")
            Assert.Equal(1, Count(rows & " AND PumpTransactionNo = @p1", unitID, "T7 PUMP9"))

            SelectRow(s, ticket, "UnitCode", "T7 POSTED")
            s.Click("toolBrowse", "btnDelete")
            Assert.Equal(0, Count(rows, unitID))
        End Using
    End Sub

    ''' <summary>
    ''' A pick list of an edit panel: its browse window (013 BrowseForm) returns the chosen code, and
    ''' its show-table button reaches the main window through the table screen.
    ''' </summary>
    <Fact>
    Public Sub PickList_BrowsesAndShowsTable()
        db.Scalar("INSERT INTO DepartmentCodeTable (DepartmentCode, Active) VALUES (@p0, 1)", "T7 PICK")
        Using s As New TableScreen(db, New FuelEmpMaster.EmployeeMasterForm, "Employee Master Table")
            s.Click("toolBrowse", "btnNew")
            Dim list = s.Find(Of FuelListBox.FuelListBox)("listDepartment")
            Dim tools = CType(list.Controls.Find("ToolStrip1", False)(0), ToolStrip)
            Dim opened As String = Nothing
            s.OnDialog = Sub(f)
                             opened = f.GetType().Name
                             f.Close()
                         End Sub
            list.Text = "T7 PICK"
            tools.Items("btnShowBrowse").PerformClick()
            Assert.Equal("BrowseForm", opened)
            Assert.Equal("T7 PICK", list.Text)
            Assert.Equal(db.Scalar("SELECT DepartmentID FROM DepartmentCodeTable WHERE DepartmentCode = @p0", "T7 PICK"), list.Value)

            tools.Items("btnDisplayTable").PerformClick()
            Assert.Contains(FuelShared.MessageConstants.DepartmentCodeTable, s.Main.Messages)
            s.Click("toolEdit", "btnUndo")
        End Using
    End Sub
End Class
