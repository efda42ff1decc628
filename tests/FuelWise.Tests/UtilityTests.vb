Imports System.IO
Imports System.Reflection
Imports FuelConnection

''' <summary>
''' The Utilities menu jobs and the reminders window, each through its own form or class, on the
''' shared SQL Server stand-in database.
''' </summary>
<Collection("SqlServer")>
Public Class UtilityTests
    ''' <summary>
    ''' Every test in the collection shares this one database.
    ''' </summary>
    Private ReadOnly db As SqlServerFixture

    Public Sub New(fixture As SqlServerFixture)
        db = fixture
    End Sub

    ' A day-first culture on the client must not change the dates the server stores.
    <Theory>
    <InlineData("en-US")>
    <InlineData("en-GB")>
    Public Sub BackupWritesTheFileAndSetsLastBackupDate(strCulture As String)
        ' The culture is part of the file name, so the two theory runs write different files.
        Dim strFile As String = Path.Combine(db.DataFolder, "utility-backup-" & strCulture & ".dat")
        Dim frm As New FuelBackup.BackupForm With {.ConnectionClass = db.SignOn()}
        ' Last backup is set 30 days back, so the final check for today's date proves the backup
        ' itself stamped it.
        db.Scalar("Update SystemControlTable Set LastBackupDate = @p0 Where SystemCode = '[DEFAULT]'", Today.AddDays(-30))
        InCulture(strCulture, Sub()
                                  ' FileName makes the answerer fill the save dialog with this
                                  ' path and press its button.
                                  Using answers As New ModalAnswerer With {.FileName = strFile}
                                      frm.Show()
                                      Click(frm, "btnBackupNow")
                                      frm.Close()
                                      ' If the file is missing, the message box texts the backup
                                      ' showed become the failure message.
                                      Assert.True(File.Exists(strFile), String.Join(" | ", answers.Seen))
                                  End Using
                              End Sub)
        ' Only the date part is compared, because the stored value may carry the time of the
        ' backup.
        Assert.Equal(Today, CDate(db.Scalar("Select LastBackupDate From SystemControlTable Where SystemCode = '[DEFAULT]'")).Date)
    End Sub

    <Fact>
    Public Sub DeleteUnitDeletesTheUnitAndItsRows()
        Dim conn As ConnectionClass = db.SignOn()
        ' A unit is given rows in UnitMasterTable plus five other tables, so the delete has to
        ' reach every one of them.
        Dim intUnitID As Integer = AddUnit(conn, "UTDELETE", 0)
        db.Scalar("Insert Into UnitLicenseTable (SystemID, UnitID, ExpirationDate) Values (@p0, @p1, @p2)", conn.SystemID, intUnitID, Today)
        db.Scalar("Insert Into UnitMeterTable (SystemID, UnitID, StartDate, StopDate) Values (@p0, @p1, @p2, @p2)", conn.SystemID, intUnitID, Today)
        db.Scalar("Insert Into TrackerMasterTable (SystemID, UnitID) Values (@p0, @p1)", conn.SystemID, intUnitID)
        db.Scalar("Insert Into FluidTicketEntryTable (SystemID, UnitID, ReadingDate) Values (@p0, @p1, @p2)", conn.SystemID, intUnitID, Today)
        AddPostedTicket(conn, intUnitID, Today, 10)

        Dim frm As New FuelDeleteUnit.DeleteUnit With {.ConnectionClass = conn}
        Using answers As New ModalAnswerer
            frm.Show()
            ' The unit is chosen by typing its code and pressing Enter, as a user would.
            EnterCode(frm, "listUnitID", "UTDELETE")
            Click(frm, "btnDeleteUnit")
            frm.Close()
            ' Exactly one message box is expected over the whole delete.
            Assert.Single(answers.Seen)
        End Using
        For Each strTable As String In {"UnitMasterTable", "UnitLicenseTable", "UnitMeterTable", "TrackerMasterTable", "FluidTicketEntryTable", "PostedFluidTicketTable"}
            ' Each table is checked by UnitID, so none of the unit's rows may be left in any of
            ' the six.
            Assert.Equal(0, CInt(db.Scalar("Select Count(*) From " & strTable & " Where UnitID = @p0", intUnitID)))
        Next
    End Sub

    <Fact>
    Public Sub ChangeUnitIDChangesTheCodeOfTheUnit()
        Dim intUnitID As Integer
        Using s As New TableScreen(db, New FuelUnitMaster.UnitMasterForm, "Unit Master Table")
            ' The unit is added through the screen's own connection, before the unit is searched
            ' for.
            intUnitID = AddUnit(s.Conn, "UTOLD", 0)
            ' The dialog gets the new code in lower case. The later check for UTNEW shows the
            ' stored code is upper case.
            s.OnDialog = Sub(f)
                             f.Controls.Find("txtNewUnitID", True)(0).Text = "utnew"
                             CType(f.Controls.Find("btnOK", True)(0), Button).PerformClick()
                         End Sub
            ' The search may list more than one unit, so the row is picked by its bound UnitCode
            ' rather than by its position.
            Dim row = s.Search("UTOLD").Cast(Of DataGridViewRow).First(Function(r) CStr(CType(r.DataBoundItem, DataRowView)("UnitCode")) = "UTOLD")
            ' Making the row current is what points btnSpecial at this unit.
            row.DataGridView.CurrentCell = row.Cells(0)
            s.Click("toolBrowse", "btnSpecial")
            Assert.Empty(s.Boxes)
        End Using
        Assert.Equal("UTNEW", CStr(db.Scalar("Select UnitCode From UnitMasterTable Where UnitID = @p0", intUnitID)))
    End Sub

    <Theory>
    <InlineData("en-US")>
    <InlineData("en-GB")>
    Public Sub NewMeterArchivesTheOldReading(strCulture As String)
        Dim conn As ConnectionClass = db.SignOn()
        ' Substring(3) gives US or GB, so each theory run works on its own unit: UTMETERUS or
        ' UTMETERGB.
        Dim strUnit As String = "UTMETER" & strCulture.Substring(3)
        Dim intUnitID As Integer = AddUnit(conn, strUnit, 1234.5)
        ' The old reading's date is set here so its archived StartDate can be checked exactly.
        db.Scalar("Update UnitMasterTable Set OdometerDate = @p0 Where UnitID = @p1", New Date(2020, 1, 15), intUnitID)

        Dim frm As New FuelNewMeter.NewMeterForm With {.ConnectionClass = conn}
        InCulture(strCulture, Sub()
                                  Using answers As New ModalAnswerer
                                      frm.Show()
                                      EnterCode(frm, "listUnitID", strUnit)
                                      CType(frm.Controls.Find("cmbMeterType", True)(0), ComboBox).SelectedIndex = 0
                                      ' The new odometer starts at 10; cmbMeterType index 0 is the
                                      ' meter type chosen.
                                      CType(frm.Controls.Find("numNewMeter", True)(0), FuelControls.FuelNumber).ValidText = 10
                                      Click(frm, "btnCreateNewMeter")
                                      frm.Close()
                                      ' The new-meter run shows two message boxes.
                                      Assert.Equal(2, answers.Seen.Count)
                                  End Using
                              End Sub)
        ' The old reading, 1234.5, is archived as meter number 1 of type ODOMETER.
        Assert.Equal(1234.5D, CDec(db.Scalar("Select Reading From UnitMeterTable Where UnitID = @p0 And MeterNumber = 1 And MeterType = 'ODOMETER'", intUnitID)))
        ' The archived meter keeps the unit's old OdometerDate of 2020-01-15 as its StartDate.
        Assert.Equal(New Date(2020, 1, 15), CDate(db.Scalar("Select StartDate From UnitMeterTable Where UnitID = @p0 And MeterNumber = 1", intUnitID)))
        Assert.Equal(Today, CDate(db.Scalar("Select OdometerUpdate From UnitMasterTable Where UnitID = @p0", intUnitID)).Date)
        ' The unit moves to OdometerID 2, with 10 as its last reading and today as its update
        ' date.
        Assert.Equal(2, CInt(db.Scalar("Select OdometerID From UnitMasterTable Where UnitID = @p0", intUnitID)))
        Assert.Equal(10D, CDec(db.Scalar("Select LastOdometer From UnitMasterTable Where UnitID = @p0", intUnitID)))
    End Sub

    <Fact>
    Public Sub PurgeDeletesOnlyTicketsBeforeTheDate()
        Dim conn As ConnectionClass = db.SignOn()
        Dim intUnitID As Integer = AddUnit(conn, "UTPURGE", 0)
        ' Tickets dated 1990 and 1995 sit on either side of the 1993-01-01 purge date, so one
        ' should go and one should stay.
        AddPostedTicket(conn, intUnitID, New Date(1990, 6, 1), 10)
        AddPostedTicket(conn, intUnitID, New Date(1995, 6, 1), 20)

        Dim frm As New FuelPurgeTables.PurgeTables With {.ConnectionClass = conn}
        Using answers As New ModalAnswerer
            frm.Show()
            ' The date is typed in the current culture's short date form, as a user would enter
            ' it.
            CType(frm.Controls.Find("dPurgeDate", True)(0), FuelControls.FuelDate).ValidText = New Date(1993, 1, 1).ToShortDateString
            Click(frm, "btnPurgeTable")
            frm.Close()
            ' The purge shows two message boxes.
            Assert.Equal(2, answers.Seen.Count)
        End Using
        ' The 1995 ticket, with reading 20, must be the one left.
        Assert.Equal(20D, CDec(db.Scalar("Select NewReading From PostedFluidTicketTable Where UnitID = @p0", intUnitID)))
    End Sub

    <Fact>
    Public Sub RecoverRebuildsTheReadingChain()
        Dim conn As ConnectionClass = db.SignOn()
        Dim intUnitID As Integer = AddUnit(conn, "UTRECOVER", 0)
        ' Readings of 100, 150 and 220 are posted on three consecutive days, so each ticket's
        ' LastReading should be the reading of the day before.
        AddPostedTicket(conn, intUnitID, Today.AddDays(-3), 100)
        AddPostedTicket(conn, intUnitID, Today.AddDays(-2), 150)
        AddPostedTicket(conn, intUnitID, Today.AddDays(-1), 220)
        ' An hour meter ticket dated between them does not break the odometer's chain.
        db.Scalar("Insert Into PostedFluidTicketTable (SystemID, UnitID, ReadingDate, TicketDate, MeterType, NewReading) Values (@p0, @p1, @p2, @p2, 'HOUR METER', 5)",
               conn.SystemID, intUnitID, Today.AddDays(-2).AddHours(6))

        ' As the main window opens it; the window closes after its one message, and the program runs on.
        Dim frm As New FuelRecoverFuel.RecoverFuel With {.ConnectionClass = conn}
        ' The owner form is opened and set as frm.Owner; Using disposes both the owner and the
        ' answerer at the end.
        Using owner As New Form, answers As New ModalAnswerer
            owner.Show()
            frm.Owner = owner
            frm.Show()
            Click(frm, "btnRecoverFluidTickets")
            Assert.Single(answers.Seen)
            ' The form disposes itself after its one message.
            Assert.True(frm.IsDisposed)
        End Using
        ' For example, the 220 ticket links back to 150, not to the hour meter's 5 posted six
        ' hours after the 150 ticket.
        Assert.Equal(150D, CDec(db.Scalar("Select LastReading From PostedFluidTicketTable Where UnitID = @p0 And NewReading = 220", intUnitID)))
        Assert.Equal(100D, CDec(db.Scalar("Select LastReading From PostedFluidTicketTable Where UnitID = @p0 And NewReading = 150", intUnitID)))
    End Sub

    <Fact>
    Public Sub DeleteMasterCodesMovesReferencesToTheKeptCode()
        Dim conn As ConnectionClass = db.SignOn()
        Dim intKeep As Integer = AddDepartment("UTKEEP")
        Dim intDelete As Integer = AddDepartment("UTDROP")
        Dim intUnitID As Integer = AddUnit(conn, "UTCODES", 0)
        ' The unit is moved onto the department that is about to be deleted, so the delete has a
        ' reference to move.
        db.Scalar("Update UnitMasterTable Set DepartmentID = @p0 Where UnitID = @p1", intDelete, intUnitID)

        Using answers As New ModalAnswerer
            ' Delete Master Codes opens as an MDI child of the main window, so it is reached
            ' through the main window's menu.
            OnMainWindow(conn, Sub(main)
                                   Menu(main, "mnuDeleteMasterCodes")
                                   Dim frm = main.MdiChildren.OfType(Of FuelDeleteCodes.DeleteCodes).Single()
                                   CType(frm.Controls.Find("cmbSelectTable", True)(0), ComboBox).SelectedItem = "Department Code Table"
                                   EnterCode(frm, "listCodeToKeep", "UTKEEP")
                                   EnterCode(frm, "listCodeToDelete", "UTDROP")
                                   Click(frm, "btnDeleteCode")
                               End Sub)
            Assert.Empty(answers.Seen)
        End Using
        ' The unit now points at the kept department, and the dropped department's row no longer
        ' exists.
        Assert.Equal(intKeep, CInt(db.Scalar("Select DepartmentID From UnitMasterTable Where UnitID = @p0", intUnitID)))
        Assert.Equal(0, CInt(db.Scalar("Select Count(*) From DepartmentCodeTable Where DepartmentID = @p0", intDelete)))
    End Sub

    ''' <summary>Delete Master Codes opened with no table chosen closes, and so does the main window.</summary>
    <Fact>
    Public Sub DeleteMasterCodesClosesWithNothingChosen()
        Using answers As New ModalAnswerer
            OnMainWindow(db.SignOn(), Sub(main)
                                          Menu(main, "mnuDeleteMasterCodes")
                                          Dim frm = main.MdiChildren.OfType(Of FuelDeleteCodes.DeleteCodes).Single()
                                          Click(frm, "btnCancel")
                                          ' Cancel must dispose the form. OnMainWindow then checks
                                          ' that the main window closes as well.
                                          Assert.True(frm.IsDisposed)
                                      End Sub)
            Assert.Empty(answers.Seen)
        End Using
    End Sub

    ''' <summary>
    ''' Units > Reports > Unit Master List: its Preview drop-down dismissed by Escape, the form
    ''' closed, then a key goes through a message loop (a message box's) and the main window opens
    ''' the screen again.
    ''' </summary>
    <Fact>
    Public Sub EscapeInPreviewDropDownThenCloseKeepsTheProgramRunning()
        Using answers As New ModalAnswerer
            OnMainWindow(db.SignOn(), Sub(main)
                                          Menu(main, "mnuUnitMasterLists")
                                          Dim frm = main.MdiChildren.OfType(Of FuelUnitMastRpt.UnitMasterReports)().Single()
                                          ' mnuFile is reached through ToolStrip1's items because
                                          ' drop-down items are not found through Controls.
                                          Dim btnFile = CType(CType(frm.Controls("ToolStrip1"), ToolStrip).Items("mnuFile"), ToolStripDropDownButton)
                                          btnFile.ShowDropDown()
                                          ' &H100 is WM_KEYDOWN, so the drop-down sees an Escape
                                          ' key press.
                                          btnFile.DropDown.PreProcessMessage(Message.Create(btnFile.DropDown.Handle, &H100, New IntPtr(Keys.Escape), IntPtr.Zero))
                                          frm.Close()
                                          ' A key for the message box's loop, as Mono's X11 driver queues one.
                                          Dim winforms = GetType(Form).Assembly, msg = winforms.GetType("System.Windows.Forms.Msg")
                                          ' Reflection reaches the internal PostMessage that takes
                                          ' a Msg enum value, and posts a WM_KEYDOWN for Escape to
                                          ' the main window.
                                          winforms.GetType("System.Windows.Forms.XplatUI").GetMethod("PostMessage", BindingFlags.NonPublic Or BindingFlags.Static, Nothing,
                                              {GetType(IntPtr), msg, GetType(IntPtr), GetType(IntPtr)}, Nothing).Invoke(Nothing, {main.Handle, [Enum].ToObject(msg, &H100), New IntPtr(Keys.Escape), IntPtr.Zero})
                                          ' The answerer presses the button of this empty message
                                          ' box, so it returns after its loop has seen the posted
                                          ' key.
                                          MessageBox.Show("")
                                          Menu(main, "mnuUnitMasterLists")
                                          ' Opening the menu item again must leave exactly one
                                          ' Unit Master List screen, so the earlier one is gone.
                                          Assert.Single(main.MdiChildren.OfType(Of FuelUnitMastRpt.UnitMasterReports)())
                                      End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ImportWithoutAPumpKeyImportsNothing()
        Dim strTickets As String = "Select Count(*) From FluidTicketEntryTable"
        ' The ticket count is taken before the import, so the import's effect can be compared
        ' afterwards.
        Dim intTickets As Integer = CInt(db.Scalar(strTickets))
        Using answers As New ModalAnswerer
            OnMainWindow(db.SignOn(), Sub(main)
                                          Menu(main, "mnuFuelPumpInterface")
                                          Dim frm = main.MdiChildren.OfType(Of FuelInterface.frmImportTickets).Single()
                                          Click(frm, "btnImportTickets")
                                          ' The form must stay open; the count check at the end
                                          ' shows no tickets were added.
                                          Assert.True(frm.Visible)
                                      End Sub)
            Assert.Empty(answers.Seen)
        End Using
        Assert.Equal(intTickets, CInt(db.Scalar(strTickets)))
    End Sub

    <Fact>
    Public Sub AWrongSoftwareKeyIsRefusedAndTheMainWindowStaysAsItWas()
        ' The dialog saves the key typed: put the saved one back.
        TableScreen.KeepSetting(GetType(FuelSoftKey.ValidateKey), "SoftwareKey",
            Sub()
                ' The dialog gets a wrong key, then OK and then Cancel.
                Using answers As New ModalAnswerer With {.OnDialog = Sub(f)
                                                                         f.Controls.Find("txtSoftwareKey", True)(0).Text = "NOT-A-VALID-KEY-XYZ"
                                                                         Click(f, "btnOK")
                                                                         Click(f, "btnCancel")
                                                                     End Sub}
                    OnMainWindow(db.SignOn(), Sub(main)
                                                  ' The menu item is captured before the key change,
                                                  ' to check afterwards that it is still enabled.
                                                  Dim item = TableScreen.MenuItem(main, "mnuFuelPumpInterface")
                                                  Menu(main, "mnuChangeSoftwareKey")
                                                  Assert.Empty(Application.OpenForms.OfType(Of FuelSoftKey.ChangeSoftwareKey))
                                                  Assert.True(item.Enabled)
                                              End Sub)
                    ' The only message box must be the MustEnterSoftwareKey text.
                    Assert.Equal({New FuelStrings.MessageText().MustEnterSoftwareKey}, answers.Seen)
                End Using
            End Sub)
    End Sub

    <Theory>
    <InlineData("en-US")>
    <InlineData("en-GB")>
    Public Sub ShrinkNowSetsTheLastShrinkDate(strCulture As String)
        Dim strLast As String = "Select LastCompactDate From SystemControlTable Where SystemCode = '[DEFAULT]'"
        ' Last shrink is set 30 days back, so the check for today's date shows Shrink Now stamped
        ' it.
        db.Scalar("Update SystemControlTable Set LastCompactDate = @p0 Where SystemCode = '[DEFAULT]'", Today.AddDays(-30))
        Using answers As New ModalAnswerer
            OnMainWindow(db.SignOn(), Sub(main)
                                          Menu(main, "mnuDatabaseMaintenance")
                                          ' The culture is changed only around the click, not
                                          ' while the main window opens.
                                          InCulture(strCulture, Sub() Click(main.MdiChildren.OfType(Of FuelBackup.BackupForm).Single(), "btnShrinkNow"))
                                      End Sub)
            Assert.Equal({New FuelStrings.MessageText().ShrinkComplete}, answers.Seen)
        End Using
        Assert.Equal(Today, CDate(db.Scalar(strLast)).Date)
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramsVersion()
        Dim strShown As String = Nothing
        Using answers As New ModalAnswerer With {.OnDialog = Sub(f)
                                                                 ' The dialog's caption and version label are
                                                                 ' recorded, joined by a bar, before OK is pressed.
                                                                 strShown = f.Text & "|" & f.Controls.Find("lblVersion", True)(0).Text
                                                                 Click(f, "btnOK")
                                                             End Sub}
            OnMainWindow(db.SignOn(), Sub(main) Menu(main, "mnuAboutFuelWiseVB"))
            Assert.Empty(answers.Seen)
        End Using
        ' The expected text is the About form name, a bar, then the version label text followed by
        ' the About assembly's version.
        Assert.Equal(New FuelStrings.FormNames().AboutFuelWiseVB & "|" & New FuelStrings.FormLabels().Version &
                     GetType(FuelAbout.AboutFuelWise).Assembly.GetName().Version.ToString, strShown)
    End Sub

    <Fact>
    Public Sub ShowTutorialBringsThePanelBackForTheNextStartToo()
        TableScreen.KeepSetting(GetType(FuelMainForm.MainForm), "ShowTutorial",
            Sub(settings)
                OnMainWindow(db.SignOn(), Sub(main)
                                              Dim panel = main.Controls.Find("panelTutorial", True)(0)
                                              Click(main, "btnHideTutorial")
                                              Assert.False(panel.Visible)
                                              Menu(main, "mnuShowTutorial")
                                              Assert.True(panel.Visible)
                                          End Sub)
                ' Reload reads the saved settings back, so the check covers the value kept for the
                ' next start and not just the in-memory one.
                settings.Reload()
                Assert.True(CBool(settings("ShowTutorial")))
            End Sub)
    End Sub

    <Fact>
    Public Sub ArrangeWindowsCascadesTheOpenWindows()
        OnMainWindow(db.SignOn(), Sub(main)
                                      Menu(main, "mnuDatabaseMaintenance")
                                      Menu(main, "mnuFuelPumpInterface")
                                      Dim both = {main.MdiChildren.OfType(Of FuelBackup.BackupForm).Single(), main.MdiChildren.OfType(Of FuelInterface.frmImportTickets).Single()}
                                      ' Both windows start at the same location, so the check
                                      ' after arranging shows that arranging moved them.
                                      Assert.Equal(both(0).Location, both(1).Location)
                                      Menu(main, "mnuArrangeWindows")
                                      Dim places = main.MdiChildren.Select(Function(f) f.Location).ToList()
                                      ' After arranging, every MDI child must have a distinct
                                      ' location.
                                      Assert.Equal(places.Count, places.Distinct().Count())
                                  End Sub)
    End Sub

    <Fact>
    Public Sub RemindersCountAnExpiringLicenceAndADueBackup()
        Dim conn As ConnectionClass = db.SignOn()
        Dim intUnitID As Integer = AddUnit(conn, "UTREMIND", 0)
        ' The licence expires in 5 days, inside the 30-day VehicleLicenseExpires window.
        db.Scalar("Insert Into UnitLicenseTable (SystemID, UnitID, ExpirationDate) Values (@p0, @p1, @p2)", conn.SystemID, intUnitID, Today.AddDays(5))
        ' Backups are due every 7 days and the last one was 30 days ago, so a backup is overdue.
        db.Scalar("Update SystemControlTable Set BackupDays = 7, LastBackupDate = @p0, VehicleLicenseExpires = 30 Where SystemID = @p1", Today.AddDays(-30), conn.SystemID)

        Dim frm As New FuelReminders.RemindersForm With {.ConnectionClass = conn}
        Using answers As New ModalAnswerer
            frm.Show()
            Dim ctrlVehicle = CType(frm.Controls.Find("ctrlVehicleLicenses", True)(0), FuelStdReminderCtrl.StdReminderCtrl)
            Dim ctrlMaintenance = CType(frm.Controls.Find("ctrlMaintenanceTasks", True)(0), FuelStdReminderCtrl.StdReminderCtrl)
            Assert.Empty(answers.Seen)
            Assert.True(ctrlVehicle.Count >= 1)
            Assert.True(ctrlVehicle.RequiresAction)
            Assert.True(ctrlMaintenance.RequiresAction)
            ' Either backup message counts as a pass.
            Assert.Contains(ctrlMaintenance.DetailMessage, {New FuelStrings.MessageText().BackupNow, New FuelStrings.MessageText().BackupAndShrinkNow})
            frm.Close()
        End Using
    End Sub

#Region "Helpers"
    ''' <summary>
    ''' Opens the main window on conn as the sign-on hands it over (its Load opens the reminders
    ''' window, if the company asks for it), runs steps on it and closes it.
    ''' </summary>
    Private Shared Sub OnMainWindow(ByVal conn As ConnectionClass, ByVal steps As Action(Of FuelMainForm.MainForm))
        Dim main As New FuelMainForm.MainForm With {.ConnectionClass = conn}
        main.Show()
        Try
            ' Finally closes the main window even when a step fails.
            steps(main)
        Finally
            main.Close()
            ' If the main window stays open, the message names every form still open.
            Assert.True(main.IsDisposed, "the main window stays open: " & String.Join(",", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Name)))
        End Try
    End Sub

    ''' <summary>Clicks the main window's menu item of that name.</summary>
    Private Shared Sub Menu(ByVal main As Form, ByVal strItem As String)
        ' PerformClick runs the item's handler, just as choosing it from the menu does.
        TableScreen.MenuItem(main, strItem).PerformClick()
    End Sub

    Private Function AddUnit(ByVal conn As ConnectionClass, ByVal strCode As String, ByVal decOdometer As Decimal) As Integer
        db.Scalar("Insert Into UnitMasterTable (SystemID, UnitCode, PrimaryMeter, LastOdometer) Values (@p0, @p1, 'ODOMETER', @p2)", conn.SystemID, strCode, decOdometer)
        ' The new UnitID is read back by code, so each test uses a code no other row has.
        Return CInt(db.Scalar("Select UnitID From UnitMasterTable Where UnitCode = @p0", strCode))
    End Function

    Private Function AddDepartment(ByVal strCode As String) As Integer
        db.Scalar("Insert Into DepartmentCodeTable (DepartmentCode) Values (@p0)", strCode)
        ' The DepartmentID is read back by code, as AddUnit does for units.
        Return CInt(db.Scalar("Select DepartmentID From DepartmentCodeTable Where DepartmentCode = @p0", strCode))
    End Function

    Private Sub AddPostedTicket(ByVal conn As ConnectionClass, ByVal intUnitID As Integer, ByVal dReading As Date, ByVal decNewReading As Decimal)
        ' TicketDate equals ReadingDate, and every ticket is an odometer reading.
        db.Scalar("Insert Into PostedFluidTicketTable (SystemID, UnitID, ReadingDate, TicketDate, MeterType, NewReading) Values (@p0, @p1, @p2, @p2, 'ODOMETER', @p3)",
               conn.SystemID, intUnitID, dReading, decNewReading)
    End Sub

    Private Shared Sub Click(ByVal frm As Form, ByVal strButton As String)
        ' The search covers nested controls. The (0) index throws if no control has the name, and
        ' CType throws if it is not a Button.
        CType(frm.Controls.Find(strButton, True)(0), Button).PerformClick()
    End Sub

    ''' <summary>Types a code into a FuelListBox and presses Enter, as a user picks a record.</summary>
    Private Shared Sub EnterCode(ByVal frm As Form, ByVal strList As String, ByVal strCode As String)
        ' The code goes into the inner txtDisplayText box of the list control.
        Dim txt As Control = frm.Controls.Find(strList, True)(0).Controls.Find("txtDisplayText", True)(0)
        txt.Text = strCode
        ' OnKeyDown is protected, so reflection sends the Enter press that makes the list pick the
        ' record.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(txt, {New KeyEventArgs(Keys.Enter)})
    End Sub
#End Region
End Class
