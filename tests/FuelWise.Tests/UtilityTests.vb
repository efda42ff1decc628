Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports FuelConnection

''' <summary>
''' The Utilities menu jobs and the reminders window, each through its own form or class, on the
''' shared SQL Server stand-in database.
''' </summary>
<Collection("SqlServer")>
Public Class UtilityTests
    Private ReadOnly db As SqlServerFixture

    Public Sub New(fixture As SqlServerFixture)
        db = fixture
    End Sub

    <Fact>
    Public Sub BackupWritesTheFileAndSetsLastBackupDate()
        Dim strFile As String = Path.Combine(db.DataFolder, "utility-backup.dat")
        Dim frm As New FuelBackup.BackupForm With {.ConnectionClass = Connect()}
        Using answers As New ModalAnswerer With {.SaveAs = strFile}
            frm.Show()
            Click(frm, "btnBackupNow")
            frm.Close()
            Assert.True(File.Exists(strFile), String.Join(" | ", answers.Seen))
        End Using
        Assert.Equal(Today, CDate(Scalar("Select LastBackupDate From SystemControlTable Where SystemCode = '[DEFAULT]'")).Date)
    End Sub

    <Fact>
    Public Sub DeleteUnitDeletesTheUnitAndItsRows()
        Dim conn As ConnectionClass = Connect()
        Dim intUnitID As Integer = AddUnit(conn, "UTDELETE", 0)
        Scalar("Insert Into UnitLicenseTable (SystemID, UnitID, ExpirationDate) Values (@p0, @p1, @p2)", conn.SystemID, intUnitID, Today)
        Scalar("Insert Into UnitMeterTable (SystemID, UnitID, StartDate, StopDate) Values (@p0, @p1, @p2, @p2)", conn.SystemID, intUnitID, Today)
        Scalar("Insert Into TrackerMasterTable (SystemID, UnitID) Values (@p0, @p1)", conn.SystemID, intUnitID)
        Scalar("Insert Into FluidTicketEntryTable (SystemID, UnitID, ReadingDate) Values (@p0, @p1, @p2)", conn.SystemID, intUnitID, Today)
        AddPostedTicket(conn, intUnitID, Today, 10)

        Dim frm As New FuelDeleteUnit.DeleteUnit With {.ConnectionClass = conn}
        Using answers As New ModalAnswerer
            frm.Show()
            EnterCode(frm, "listUnitID", "UTDELETE")
            Click(frm, "btnDeleteUnit")
            frm.Close()
            Assert.Single(answers.Seen)
        End Using
        For Each strTable As String In {"UnitMasterTable", "UnitLicenseTable", "UnitMeterTable", "TrackerMasterTable", "FluidTicketEntryTable", "PostedFluidTicketTable"}
            Assert.Equal(0, CInt(Scalar("Select Count(*) From " & strTable & " Where UnitID = @p0", intUnitID)))
        Next
    End Sub

    <Fact>
    Public Sub ChangeUnitIDChangesTheCodeOfTheUnit()
        Dim intUnitID As Integer
        Using s As New TableScreen(db, New FuelUnitMaster.UnitMasterForm, "Unit Master Table")
            intUnitID = AddUnit(s.Conn, "UTOLD", 0)
            s.OnDialog = Sub(f)
                             f.Controls.Find("txtNewUnitID", True)(0).Text = "utnew"
                             CType(f.Controls.Find("btnOK", True)(0), Button).PerformClick()
                         End Sub
            Dim row = s.Search("UTOLD").Cast(Of DataGridViewRow).First(Function(r) CStr(CType(r.DataBoundItem, DataRowView)("UnitCode")) = "UTOLD")
            row.DataGridView.CurrentCell = row.Cells(0)
            s.Click("toolBrowse", "btnSpecial")
            Assert.Empty(s.Boxes)
        End Using
        Assert.Equal("UTNEW", CStr(Scalar("Select UnitCode From UnitMasterTable Where UnitID = @p0", intUnitID)))
    End Sub

    <Fact>
    Public Sub NewMeterArchivesTheOldReading()
        Dim conn As ConnectionClass = Connect()
        Dim intUnitID As Integer = AddUnit(conn, "UTMETER", 1234.5)

        Dim frm As New FuelNewMeter.NewMeterForm With {.ConnectionClass = conn}
        Using answers As New ModalAnswerer
            frm.Show()
            EnterCode(frm, "listUnitID", "UTMETER")
            CType(frm.Controls.Find("cmbMeterType", True)(0), ComboBox).SelectedIndex = 0
            CType(frm.Controls.Find("numNewMeter", True)(0), FuelControls.FuelNumber).ValidText = 10
            Click(frm, "btnCreateNewMeter")
            frm.Close()
            Assert.Equal(2, answers.Seen.Count)
        End Using
        Assert.Equal(1234.5D, CDec(Scalar("Select Reading From UnitMeterTable Where UnitID = @p0 And MeterNumber = 1 And MeterType = 'ODOMETER'", intUnitID)))
        Assert.Equal(2, CInt(Scalar("Select OdometerID From UnitMasterTable Where UnitID = @p0", intUnitID)))
        Assert.Equal(10D, CDec(Scalar("Select LastOdometer From UnitMasterTable Where UnitID = @p0", intUnitID)))
    End Sub

    <Fact>
    Public Sub PurgeDeletesOnlyTicketsBeforeTheDate()
        Dim conn As ConnectionClass = Connect()
        Dim intUnitID As Integer = AddUnit(conn, "UTPURGE", 0)
        AddPostedTicket(conn, intUnitID, New Date(1990, 6, 1), 10)
        AddPostedTicket(conn, intUnitID, New Date(1995, 6, 1), 20)

        Dim frm As New FuelPurgeTables.PurgeTables With {.ConnectionClass = conn}
        Using answers As New ModalAnswerer
            frm.Show()
            CType(frm.Controls.Find("dPurgeDate", True)(0), FuelControls.FuelDate).ValidText = New Date(1993, 1, 1).ToShortDateString
            Click(frm, "btnPurgeTable")
            frm.Close()
            Assert.Equal(2, answers.Seen.Count)
        End Using
        Assert.Equal(20D, CDec(Scalar("Select NewReading From PostedFluidTicketTable Where UnitID = @p0", intUnitID)))
    End Sub

    <Fact>
    Public Sub RecoverRebuildsTheReadingChain()
        Dim conn As ConnectionClass = Connect()
        Dim intUnitID As Integer = AddUnit(conn, "UTRECOVER", 0)
        AddPostedTicket(conn, intUnitID, Today.AddDays(-3), 100)
        AddPostedTicket(conn, intUnitID, Today.AddDays(-2), 150)
        AddPostedTicket(conn, intUnitID, Today.AddDays(-1), 220)

        Dim frm As New FuelRecoverFuel.RecoverFuel With {.ConnectionClass = conn}
        Using answers As New ModalAnswerer
            frm.Show()
            Click(frm, "btnRecoverFluidTickets")
            Assert.Single(answers.Seen)
        End Using
        Assert.Equal(150D, CDec(Scalar("Select LastReading From PostedFluidTicketTable Where UnitID = @p0 And NewReading = 220", intUnitID)))
        Assert.Equal(100D, CDec(Scalar("Select LastReading From PostedFluidTicketTable Where UnitID = @p0 And NewReading = 150", intUnitID)))
    End Sub

    <Fact>
    Public Sub DeleteMasterCodesMovesReferencesToTheKeptCode()
        Dim conn As ConnectionClass = Connect()
        Dim intKeep As Integer = AddDepartment("UTKEEP")
        Dim intDelete As Integer = AddDepartment("UTDROP")
        Dim intUnitID As Integer = AddUnit(conn, "UTCODES", 0)
        Scalar("Update UnitMasterTable Set DepartmentID = @p0 Where UnitID = @p1", intDelete, intUnitID)

        Dim clsDelete As New FuelDeleteCodes.DepartmentCodeTable
        clsDelete.ConnectionClass = conn
        clsDelete.CodeToKeep = intKeep
        clsDelete.CodeToDelete = intDelete
        clsDelete.ExecuteDelete()

        Assert.Equal(intKeep, CInt(Scalar("Select DepartmentID From UnitMasterTable Where UnitID = @p0", intUnitID)))
        Assert.Equal(0, CInt(Scalar("Select Count(*) From DepartmentCodeTable Where DepartmentID = @p0", intDelete)))
    End Sub

    <Fact>
    Public Sub RemindersCountAnExpiringLicenceAndADueBackup()
        Dim conn As ConnectionClass = Connect()
        Dim intUnitID As Integer = AddUnit(conn, "UTREMIND", 0)
        Scalar("Insert Into UnitLicenseTable (SystemID, UnitID, ExpirationDate) Values (@p0, @p1, @p2)", conn.SystemID, intUnitID, Today.AddDays(5))
        Scalar("Update SystemControlTable Set BackupDays = 7, LastBackupDate = @p0, VehicleLicenseExpires = 30 Where SystemID = @p1", Today.AddDays(-30), conn.SystemID)

        Dim frm As New FuelReminders.RemindersForm With {.ConnectionClass = conn}
        Using answers As New ModalAnswerer
            frm.Show()
            Dim ctrlVehicle = CType(frm.Controls.Find("ctrlVehicleLicenses", True)(0), FuelStdReminderCtrl.StdReminderCtrl)
            Dim ctrlMaintenance = CType(frm.Controls.Find("ctrlMaintenanceTasks", True)(0), FuelStdReminderCtrl.StdReminderCtrl)
            Assert.Empty(answers.Seen)
            Assert.True(ctrlVehicle.Count >= 1)
            Assert.True(ctrlVehicle.RequiresAction)
            Assert.True(ctrlMaintenance.RequiresAction)
            Assert.Contains(ctrlMaintenance.DetailMessage, {New FuelStrings.MessageText().BackupNow, New FuelStrings.MessageText().BackupAndShrinkNow})
            frm.Close()
        End Using
    End Sub

#Region "Helpers"
    Private Function Connect() As ConnectionClass
        Dim conn As New ConnectionClass With {.ServerName = db.ServerName, .CompanyName = "[DEFAULT]",
            .UserName = db.UserName, .Password = db.Password, .UseSQLServerSecurity = True}
        Assert.Equal(ConnectionErrors.NoError, conn.OpenSQLConnection())
        Return conn
    End Function

    ''' <summary>Runs one statement with @p0, @p1, ... and returns its first value.</summary>
    Private Function Scalar(ByVal strSQL As String, ByVal ParamArray values() As Object) As Object
        Using cn As SqlConnection = db.OpenConnection(), cmd As New SqlCommand(strSQL, cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Function AddUnit(ByVal conn As ConnectionClass, ByVal strCode As String, ByVal decOdometer As Decimal) As Integer
        Scalar("Insert Into UnitMasterTable (SystemID, UnitCode, PrimaryMeter, LastOdometer) Values (@p0, @p1, 'ODOMETER', @p2)", conn.SystemID, strCode, decOdometer)
        Return CInt(Scalar("Select UnitID From UnitMasterTable Where UnitCode = @p0", strCode))
    End Function

    Private Function AddDepartment(ByVal strCode As String) As Integer
        Scalar("Insert Into DepartmentCodeTable (DepartmentCode) Values (@p0)", strCode)
        Return CInt(Scalar("Select DepartmentID From DepartmentCodeTable Where DepartmentCode = @p0", strCode))
    End Function

    Private Sub AddPostedTicket(ByVal conn As ConnectionClass, ByVal intUnitID As Integer, ByVal dReading As Date, ByVal decNewReading As Decimal)
        Scalar("Insert Into PostedFluidTicketTable (SystemID, UnitID, ReadingDate, TicketDate, MeterType, NewReading) Values (@p0, @p1, @p2, @p2, 'ODOMETER', @p3)",
               conn.SystemID, intUnitID, dReading, decNewReading)
    End Sub

    Private Shared Sub Click(ByVal frm As Form, ByVal strButton As String)
        CType(frm.Controls.Find(strButton, True)(0), Button).PerformClick()
    End Sub

    ''' <summary>Types a code into a FuelListBox and presses Enter, as a user picks a record.</summary>
    Private Shared Sub EnterCode(ByVal frm As Form, ByVal strList As String, ByVal strCode As String)
        Dim txt As Control = frm.Controls.Find(strList, True)(0).Controls.Find("txtDisplayText", True)(0)
        txt.Text = strCode
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(txt, {New KeyEventArgs(Keys.Enter)})
    End Sub
#End Region
End Class

''' <summary>
''' Answers, from a timer on the test thread, the modal windows the code under test opens: a
''' message box gets Yes (its text is kept in Seen), the save dialog gets the file SaveAs, any
''' other modal form is handed to OnForm.
''' </summary>
Friend Class ModalAnswerer
    Implements IDisposable
    Private WithEvents tmrPoll As New Timer With {.Interval = 100}
    Public ReadOnly Seen As New List(Of String)
    Public SaveAs As String
    Public OnForm As Action(Of Form)

    Public Sub New()
        AddHandler Application.ThreadException, AddressOf Failed
        tmrPoll.Start()
    End Sub

    ''' <summary>
    ''' Mono raises errors for window messages that reach forms already closed (an earlier test's
    ''' or one that closed itself); they would end the open message box, so they are skipped.
    ''' </summary>
    Private Sub Failed(sender As Object, e As Threading.ThreadExceptionEventArgs)
        System.IO.File.AppendAllText("/tmp/diag.txt", "HANDLER " & e.Exception.ToString() & vbLf)
        If TypeOf e.Exception Is ObjectDisposedException OrElse e.Exception.StackTrace.Contains("XplatUIX11") Then Return
        Seen.Add(e.Exception.ToString())
    End Sub

    Private Sub tmrPoll_Tick(sender As Object, e As EventArgs) Handles tmrPoll.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal OrElse Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Seen.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = DialogResult.Yes
            ElseIf f.GetType().Name = "DialogForm" Then
                For Each c As Control In f.Controls
                    If TypeOf c Is ComboBox AndAlso c.Text.StartsWith("FuelWiseBackup") Then c.Text = SaveAs
                Next
                For Each c As Control In f.Controls
                    If TypeOf c Is Button AndAlso c.Text = "Save" Then CType(c, Button).PerformClick()
                Next
            ElseIf OnForm IsNot Nothing Then
                OnForm(f)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Also handles the window messages still queued for the closed forms, so they cannot break
    ''' the next test's message boxes (Mono reports them as exceptions).
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        tmrPoll.Stop()
        tmrPoll.Dispose()
        'XX RemoveHandler Application.ThreadException, AddressOf Failed
        For i As Integer = 1 To 5
            Try
                Application.DoEvents()
            Catch ex As Exception
                System.IO.File.AppendAllText("/tmp/diag.txt", "SETTLE " & ex.ToString() & vbLf)
            End Try
        Next
        System.IO.File.AppendAllText("/tmp/diag.txt", "DISPOSED" & vbLf)
    End Sub
End Class
