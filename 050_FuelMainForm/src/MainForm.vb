' Hosts the application's MDI shell. Menu items, toolbar buttons and custom window messages each
' resolve to a display name. LoadForm or LoadReportForm either finds an open child window with
' that name or passes the name to a factory that builds, names and shows the matching form. The
' connection object supplied through ConnectionClass is handed to each child it creates. It also
' answers the per-item permission checks in SetMenuSecurity, which decide which menus and toolbar
' buttons are enabled or visible. Load needs that connection already set, because it reads the
' company name, applies security and may open reminders. On closing, child windows are closed and
' this workstation's rows in UserTable are deleted.
Imports FuelStrings

Public Class MainForm
    ''' <summary>
    ''' Connection object received through ConnectionClass; nothing here creates it, so it stays
    ''' Nothing until that property is set. It is passed to child forms, receives the license flags
    ''' from the software key dialog, and its Granted property holds the result of the most recent
    ''' permission check.
    ''' </summary>
    Dim clsConn As FuelConnection.ConnectionClass
    ''' <summary>
    ''' Source of the captions for the table menus and top-level menus, read by the menu label
    ''' routines.
    ''' </summary>
    Dim clsFormNames As New FormNames
    ''' <summary>
    ''' Source of the captions for the report menu entries.
    ''' </summary>
    Dim clsReportFormNames As New ReportFormNames
    ''' <summary>
    ''' Supplies the title and the text prefix for the error message boxes shown in this form.
    ''' </summary>
    Dim clsMessageText As New MessageText
    ''' <summary>
    ''' Supplies toolbar button captions, tooltips and the hide-tutorial button text.
    ''' </summary>
    Dim clsButtonLabels As New ButtonLabels
    Dim clsFormLabels As New FormLabels

    ''' <summary>
    ''' Keeps the tutorial panel at a quarter of the window width whenever the client area changes;
    ''' see SizeTutorial for the arithmetic.
    ''' </summary>
    Private Sub MainForm_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        SizeTutorial()

    End Sub
    ''' <summary>
    ''' Runs when the form first loads. Every step that touches clsConn is inside the Try, so a
    ''' missing connection surfaces as an error box instead of an unhandled exception, and the
    ''' Finally restores the cursor on both paths.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strExecutingLocation As String

        strExecutingLocation = System.Reflection.Assembly.GetExecutingAssembly().Location

        Try
            Me.Cursor = Cursors.WaitCursor
            ' The caption reads from the connection, so ConnectionClass must be assigned before
            ' the form is shown.
            Me.Text = "FuelWise VB - " & clsConn.CompanyName
            Me.WindowState = FormWindowState.Maximized
            ' SetFormLabels only assigns text, while SetMenuSecurity decides which items are
            ' enabled; the reminders test further down depends on security having already run.
            SetFormLabels()
            SetMenuSecurity()
            ' The saved setting is written by ShowTutorial and btnHideTutorial_Click, so the panel
            ' reopens in the state the user last left it.
            If My.Settings.ShowTutorial = True Then
                Me.panelTutorial.Visible = True
                Me.panelTutorial.Enabled = True
                Me.txtTutorial.Text = My.Resources.Tutorial_Desktop
                ' Sized here as well so the panel fits the maximized width without waiting for the
                ' next resize event.
                SizeTutorial()
            Else
                Me.panelTutorial.Visible = False
                Me.panelTutorial.Enabled = False
            End If

            ' Reminders open automatically only when the connection asks for them and the user's
            ' permissions left the menu item enabled. Going through PerformClick reuses the normal
            ' menu path, including LoadForm's reuse of an already open window.
            If clsConn.ShowReminders And mnuShowReminders.Enabled Then
                mnuShowReminders.PerformClick()
            End If
            Me.Refresh()
        Catch ex As Exception
            ' ex.ToString appends the exception type, message and stack trace to the configured
            ' error prefix.
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Children are closed first, while the connection is still referenced, and clsConn is cleared
    ''' only at the end.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim cmdClearWorkstation As New SqlClient.SqlCommand
        Dim frmForm As Form

        For Each frmForm In Me.MdiChildren
            frmForm.Close()
        Next

        ' Skipped when no connection was ever supplied, so closing in that state does not touch
        ' the database.
        If Not IsNothing(clsConn) Then
            ' Parameterized delete keyed on the SqlConnection's WorkstationId; the command joins
            ' whatever transaction the connection object currently holds.
            cmdClearWorkstation.CommandText = "Delete From UserTable Where Workstation = @Workstation;"
            cmdClearWorkstation.Parameters.AddWithValue("@Workstation", clsConn.SQLConnection.WorkstationId)
            cmdClearWorkstation.Connection = clsConn.SQLConnection
            cmdClearWorkstation.Transaction = clsConn.SQLTransaction
            cmdClearWorkstation.ExecuteNonQuery()
        End If

        frmForm = Nothing
        cmdClearWorkstation = Nothing

        clsFormNames = Nothing
        clsReportFormNames = Nothing
        clsMessageText = Nothing
        clsButtonLabels = Nothing
        clsFormLabels = Nothing
        clsConn = Nothing

    End Sub

#Region "LoadForm"
    ''' <summary>
    ''' Opens a non-report window by display name and reuses an open MDI child whose Name equals
    ''' that display name. Example: choosing Unit Master Table twice shows one window, and the
    ''' second call only brings it to the front. The Exit Sub inside the Try still runs the Finally,
    ''' so the wait cursor is reset on both paths. Errors raised while building a form are shown in
    ''' a message box.
    ''' </summary>
    Private Sub LoadForm(ByVal strFormName As String)
        Dim frmForm As Form

        Me.Cursor = Cursors.WaitCursor
        Try
            For Each frmForm In Me.MdiChildren
                ' The match depends on CreateNewForm setting each child's Name to the same string
                ' it was asked for.
                If frmForm.Name = (strFormName) Then
                    frmForm.BringToFront()
                    Exit Sub
                End If
            Next
            CreateNewForm(strFormName)
            frmForm = Nothing
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Dispatches on the display name. Utility windows in the first group are configured one by one
    ''' and return early. Each remaining name produces one StandardForm instance that receives the
    ''' shared setup after the Select. These strings must match the strings passed by the menu
    ''' handlers and the permission checks exactly, because the strings are the only link between
    ''' them.
    ''' </summary>
    Private Sub CreateNewForm(ByVal strFormName As String)
        Dim frmMainForm As FuelStandard.StandardForm

        Select Case strFormName
            Case "Create New Meter"
                Dim frmNewMeter As New FuelNewMeter.NewMeterForm
                frmNewMeter.Name = strFormName
                frmNewMeter.ConnectionClass = clsConn
                ' Manual start position makes the form use its own Location instead of the default
                ' MDI placement.
                frmNewMeter.StartPosition = FormStartPosition.Manual
                frmNewMeter.MdiParent = Me
                frmNewMeter.Show()
                frmNewMeter = Nothing
                Exit Sub
            Case "Database Utility"
                Dim frmBackUp As New FuelBackup.BackupForm
                frmBackUp.Name = strFormName
                frmBackUp.ConnectionClass = clsConn
                frmBackUp.MdiParent = Me
                frmBackUp.Show()
                frmBackUp = Nothing
                Exit Sub
            Case "Can Delete Units"
                Dim frmDeleteUnit As New FuelDeleteUnit.DeleteUnit
                frmDeleteUnit.Name = strFormName
                frmDeleteUnit.ConnectionClass = clsConn
                frmDeleteUnit.MdiParent = Me
                frmDeleteUnit.Show()
                frmDeleteUnit = Nothing
                Exit Sub
            Case "Import Fluid Tickets"
                Dim frmInterface As New FuelInterface.frmImportTickets
                frmInterface.ConnectionClass = clsConn
                frmInterface.StartPosition = FormStartPosition.Manual
                frmInterface.MdiParent = Me
                frmInterface.Show()
                frmInterface = Nothing
                Exit Sub
            Case "Recover Fluid Tickets"
                Dim frmRecoverFuel As New FuelRecoverFuel.RecoverFuel
                frmRecoverFuel.Name = strFormName
                ' This window gets an owner instead of an MDI parent, so it floats above the shell
                ' rather than inside it.
                frmRecoverFuel.Owner = Me
                frmRecoverFuel.ConnectionClass = clsConn
                frmRecoverFuel.Show()
                frmRecoverFuel = Nothing
                Exit Sub
            Case "Show Reminders Window"
                Dim frmReminders As New FuelReminders.RemindersForm
                frmReminders.MdiParent = Me
                frmReminders.Name = strFormName
                frmReminders.ConnectionClass = clsConn
                frmReminders.Show()
                frmReminders = Nothing
                Exit Sub
            Case "System Control Table"
                Dim frmSystemControl As New FuelSysCtrl.SystemControlForm
                frmSystemControl.MdiParent = Me
                frmSystemControl.Name = strFormName
                frmSystemControl.ConnectionClass = clsConn
                ' The system control form receives the tutorial text box, like the standard forms
                ' below, so it can write into the side panel.
                frmSystemControl.TutorialTextBox = txtTutorial
                frmSystemControl.Show()
                frmSystemControl = Nothing
                Exit Sub
            Case "Delete Master Codes"
                Dim frm As New FuelDeleteCodes.DeleteCodes
                frm.MdiParent = Me
                frm.Name = strFormName
                frm.ConnectionClass = clsConn
                frm.Show()
                frm = Nothing
                Exit Sub
            Case "Purge Tables"
                Dim frm As New FuelPurgeTables.PurgeTables
                frm.MdiParent = Me
                frm.Name = strFormName
                frm.ConnectionClass = clsConn
                frm.Show()
                frm = Nothing
                Exit Sub
            ' Modal dialog, so it is never added to MdiChildren. LoadForm therefore never finds an
            ' open instance and always reaches this case.
            Case "Change Software Key"
                Dim frmSoftwareKey As New FuelSoftKey.ChangeSoftwareKey
                ' The validator is created before the dialog opens, and its results are read only
                ' after the dialog returns OK.
                Dim clsKey As New FuelSoftKey.ValidateKey

                If frmSoftwareKey.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' With a valid key, the four license flags are copied onto the shared
                    ' connection and menu security is run again, so the menus reflect the new key
                    ' without a restart. Cancel or an invalid key leaves both unchanged.
                    If clsKey.ValidKey Then
                        clsConn.BasicSystem = clsKey.BasicSystem
                        clsConn.FuelPumpKey = clsKey.FuelPumpKey
                        clsConn.MultiCompany = clsKey.MultiCompany
                        clsConn.NetworkSystem = clsKey.NetworkSystem
                        SetMenuSecurity()
                    End If
                End If
                frmSoftwareKey = Nothing
                Exit Sub
            Case "Fluid Ticket Entry Table"
                ' The dedicated table forms differ only in their class; the shared setup after the
                ' Select applies to all of them.
                frmMainForm = New FuelFluidTicket.FluidTicketEntryForm()
            Case "Employee License & Certification Table"
                frmMainForm = New FuelEmpLicense.EmployeeLicenseForm()
            Case "Employee Master Table"
                frmMainForm = New FuelEmpMaster.EmployeeMasterForm()
            Case "Location Code Table"
                frmMainForm = New FuelLocationForm.LocationCodeForm()
            Case "Model Code Table"
                frmMainForm = New FuelModelForm.ModelCodeForm()
            Case "Posted Fluid Ticket Table"
                frmMainForm = New FuelPostedTicket.PostedTicketForm()
            Case "Hose Code Table"
                frmMainForm = New FuelPumpForm.PumpCodeForm()
            Case "Security Master Table"
                frmMainForm = New FuelSecurity.SecurityCodeForm()
            Case "Tank Code Table"
                frmMainForm = New FuelTankForm.TankCodeForm()
            Case "Type Fluid Code Table"
                frmMainForm = New FuelTypeFluidForm.TypeFluidCodeForm()
            Case "Unit Master Table"
                frmMainForm = New FuelUnitMaster.UnitMasterForm()
            Case "Unit License & Permit Table"
                frmMainForm = New FuelUnitLicense.UnitLicenseForm()
            Case "Unit Meter Table"
                frmMainForm = New FuelUnitMeter.UnitMeterForm()
            Case "Vendor Code Table"
                frmMainForm = New FuelVendorForm.VendorCodeForm()
            ' Names with no case of their own open the generic code form. From the menu handlers
            ' these are Department Code Table, License Code Table, Manufacturer Code Table, Tax
            ' Code Table and Unit Status Code Table. The Name assigned below is the only thing
            ' here that tells those instances apart.
            Case Else
                frmMainForm = New FuelBasicForm.BasicCodeForm()
        End Select

        ' Name comes from the requested display name, so a later LoadForm call for the same name
        ' finds this window. The connection and tutorial box are set before Show, so the form
        ' already has them when its Load event runs.
        frmMainForm.MdiParent = Me
        frmMainForm.Name = strFormName
        frmMainForm.ConnectionClass = clsConn
        frmMainForm.TutorialTextBox = txtTutorial

        frmMainForm.Show()
        frmMainForm = Nothing

    End Sub
#End Region
#Region "LoadReportForm"
    ''' <summary>
    ''' Same reuse-or-create logic as LoadForm, but for report windows. Both routines search the
    ''' same MdiChildren list, so display names must stay distinct across tables and reports.
    ''' </summary>
    Private Sub LoadReportForm(ByVal strFormName As String)
        Dim frmForm As Form

        Me.Cursor = Cursors.WaitCursor
        Try
            For Each frmForm In Me.MdiChildren
                If frmForm.Name = (strFormName) Then
                    frmForm.BringToFront()
                    Exit Sub
                End If
            Next
            CreateNewReportForm(strFormName)
            frmForm = Nothing
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Report counterpart of CreateNewForm; every path ends in a StandardReport subclass that
    ''' receives the shared setup after the Select.
    ''' </summary>
    Private Sub CreateNewReportForm(ByVal strFormName As String)
        Dim frmMainForm As FuelStdReport.StandardReport

        Select Case strFormName
            Case "Employee Reports"
                frmMainForm = New FuelEmpMastRpts.EmployeeCodeReport()
            Case "Employee License & Certification Lists"
                frmMainForm = New FuelEmpLicenseRpt.LicenseReport()
            Case "Fluid Ticket Reports"
                frmMainForm = New FuelTicketRpts.FluidTicketLists()
            Case "Fluid Consumption Reports"
                frmMainForm = New FuelRpts.FluidConsumptionReports()
            Case "Fuel Exception Reports"
                frmMainForm = New FuelExceptionRpts.FuelExceptionReports()
            Case "Fuel Tax Reports"
                frmMainForm = New FuelTaxRpts.FluidTaxReports()
            Case "Fuel Vendor Reports"
                frmMainForm = New FuelVendorRpt.VendorReport()
            Case "Location Code List"
                frmMainForm = New FuelLocationRpts.LocationReport()
            Case "Model Code List"
                frmMainForm = New FuelModelCodeRpt.ModelCodeReports()
            Case "Tank Code List"
                frmMainForm = New FuelTankRpts.FuelTankReports()
            Case "Type Fluid Code List"
                frmMainForm = New FuelTypeFluidRpt.TypeFluidCodeReport()
            Case "Unit License & Permit Reports"
                frmMainForm = New FuelUnitLicenseRpt.UnitLicenseReports()
            Case "Unit Master List"
                frmMainForm = New FuelUnitMastRpt.UnitMasterReports()
            Case "Unit Meter Report"
                frmMainForm = New FuelUnitMeterRpt.UnitMeterReports()
            Case "Vendor Code List"
                frmMainForm = New FuelVendorRpts.VendorCodeReport()
            ' Serves the Department, License, Manufacturer, Tax and Unit Status code lists, which
            ' have no dedicated report class.
            Case Else
                frmMainForm = New FuelBasicrRpts.BasicReport()
        End Select

        ' Name is set for the reuse lookup in LoadReportForm, and the connection is set before
        ' Show so the report's Load can use it.
        frmMainForm.MdiParent = Me
        frmMainForm.Name = strFormName
        frmMainForm.ConnectionClass = clsConn
        frmMainForm.TutorialTextBox = txtTutorial
        frmMainForm.Show()
        frmMainForm = Nothing

    End Sub
#End Region
#Region "Menu Commands - Unit Tables"
    ''' <summary>
    ''' Menu handlers only pass a display name. The string must match a case in CreateNewForm, or
    ''' fall to the generic form, and must also match the name checked in SecurityUnitTableMenu.
    ''' </summary>
    Private Sub mnuUnitMasterTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitMasterTable.Click
        LoadForm("Unit Master Table")
    End Sub

    Private Sub mnuUnitLicenseTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitLicenseTable.Click
        LoadForm("Unit License & Permit Table")
    End Sub
    Private Sub mnuUnitMeterTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitMeterTable.Click
        LoadForm("Unit Meter Table")
    End Sub
    ''' <summary>
    ''' Report entries go through LoadReportForm; the strings match those in SecurityUnitReportsMenu
    ''' and CreateNewReportForm.
    ''' </summary>
    Private Sub mnuUnitMasterLists_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitMasterLists.Click
        LoadReportForm("Unit Master List")
    End Sub
    Private Sub mnuUnitLicenseLists_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitLicenseLists.Click
        LoadReportForm("Unit License & Permit Reports")
    End Sub
    Private Sub mnuUnitMeterReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitMeterReports.Click
        LoadReportForm("Unit Meter Report")
    End Sub
#End Region
#Region "Menu Commands - Employee Tables"
    Private Sub mnuEmployeeMasterTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEmployeeMasterTable.Click
        LoadForm("Employee Master Table")
    End Sub
    Private Sub mnuEmployeeLicenseTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEmployeeLicenseTable.Click
        LoadForm("Employee License & Certification Table")
    End Sub
    Private Sub mnuEmployeeMasterReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEmployeeMasterReports.Click
        LoadReportForm("Employee Reports")
    End Sub
    Private Sub mnuLicenseReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLicenseReports.Click
        LoadReportForm("Employee License & Certification Lists")
    End Sub
#End Region
#Region "Menu Commands - Fluid Tables"
    Private Sub mnuFluidTicketEntryTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFluidTicketEntryTable.Click
        LoadForm("Fluid Ticket Entry Table")
    End Sub
    Private Sub mnuTankCodeTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTankCodeTable.Click
        LoadForm("Tank Code Table")
    End Sub
    Private Sub mnuPumpCodeTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPumpCodeTable.Click
        ' This menu item opens the form registered as Hose Code Table, the same string its
        ' permission check uses.
        LoadForm("Hose Code Table")
    End Sub
    Private Sub mnuPostedFluidTicketTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPostedFluidTicketTable.Click
        LoadForm("Posted Fluid Ticket Table")
    End Sub

#End Region
#Region "ToolBar commands"
    ''' <summary>
    ''' These toolbar buttons forward to their menu items, so each menu item's handler and enabled
    ''' state also govern its button.
    ''' </summary>
    Private Sub btnTankCodeTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTankCodeTable.Click
        mnuTankCodeTable.PerformClick()
    End Sub
    Private Sub btnPostedTickets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPostedTickets.Click
        mnuPostedFluidTicketTable.PerformClick()

    End Sub
    Private Sub btnImportTickets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportTickets.Click
        ' Forwards to the fuel pump interface item, which opens Import Fluid Tickets.
        mnuFuelPumpInterface.PerformClick()

    End Sub
#End Region
#Region "Menu Commands - Fuel Reports"
    Private Sub mnuFluidTicketLists_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFluidTicketLists.Click
        LoadReportForm("Fluid Ticket Reports")
    End Sub
    Private Sub mnuFluidConsumptionReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFluidConsumptionReports.Click
        LoadReportForm("Fluid Consumption Reports")
    End Sub
    Private Sub mnuTankCodeList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTankCodeList.Click
        LoadReportForm("Tank Code List")
    End Sub
    ''' <summary>
    ''' Import Fluid Tickets is one of the individually configured utility windows in CreateNewForm.
    ''' </summary>
    Private Sub mnuFuelPumpInterface_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFuelPumpInterface.Click
        LoadForm("Import Fluid Tickets")
    End Sub
    Private Sub mnuFuelTaxReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFuelTaxReports.Click
        LoadReportForm("Fuel Tax Reports")
    End Sub
    Private Sub mnuFuelExceptionReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFuelExceptionReports.Click
        LoadReportForm("Fuel Exception Reports")
    End Sub
    Private Sub mnuFuelVendorReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFuelVendorReports.Click
        LoadReportForm("Fuel Vendor Reports")
    End Sub
#End Region
#Region "Menu Commands - Master Files"
    ''' <summary>
    ''' Several of these master code names have no case in CreateNewForm and open the generic code
    ''' form.
    ''' </summary>
    Private Sub mnuDepartmentCodeTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDepartmentCodeTable.Click
        LoadForm("Department Code Table")
    End Sub
    Private Sub mnuLicenseTypeCodeTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLicenseTypeCodeTable.Click
        LoadForm("License Code Table")
    End Sub
    Private Sub mnuLocationCodeTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLocationCodeTable.Click
        LoadForm("Location Code Table")
    End Sub
    Private Sub mnuManufacturerCodeTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuManufacturerCodeTable.Click
        LoadForm("Manufacturer Code Table")
    End Sub
    Private Sub mnuModelCodeTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModelCodeTable.Click
        LoadForm("Model Code Table")
    End Sub
    Private Sub mnuTaxCodeTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTaxCodeTable.Click
        LoadForm("Tax Code Table")
    End Sub
    Private Sub mnuUnitStatusCodeTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitStatusCodeTable.Click
        LoadForm("Unit Status Code Table")
    End Sub
    Private Sub mnuVendorCodeTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVendorCodeTable.Click
        LoadForm("Vendor Code Table")
    End Sub
    Private Sub mnuTypeFluidCodeTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTypeFluidCodeTable.Click
        LoadForm("Type Fluid Code Table")
    End Sub
#End Region
#Region "Menu Commands - Master Reports"
    ''' <summary>
    ''' Master code lists without a dedicated report case open the generic report form.
    ''' </summary>
    Private Sub mnuDepartmentCodeList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDepartmentCodeList.Click
        LoadReportForm("Department Code List")
    End Sub
    Private Sub mnuLicenseTypeCodeList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLicenseTypeCodeList.Click
        LoadReportForm("License Code List")
    End Sub
    Private Sub mnuLocationCodeList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLocationCodeList.Click
        LoadReportForm("Location Code List")
    End Sub
    Private Sub mnuManufacturerCodeList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuManufacturerCodeList.Click
        LoadReportForm("Manufacturer Code List")
    End Sub
    Private Sub mnuModelCodeList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModelCodeList.Click
        LoadReportForm("Model Code List")
    End Sub
    Private Sub mnuTaxCodeList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTaxCodeList.Click
        LoadReportForm("Tax Code List")
    End Sub
    Private Sub mnuUnitStatusCodeList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitStatusCodeList.Click
        LoadReportForm("Unit Status Code List")
    End Sub
    Private Sub mnuVendorCodeList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVendorCodeList.Click
        LoadReportForm("Vendor Code List")
    End Sub
    Private Sub mnuTypeFluidCodeList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTypeFluidCodeList.Click
        LoadReportForm("Type Fluid Code List")
    End Sub
#End Region
#Region "Menu Commands - Utilities"

    ''' <summary>
    ''' Each string here matches a name checked in SecurityUtilitiesMenu, either as a utility
    ''' permission or as a table permission.
    ''' </summary>
    Private Sub mnuSystemControlTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSystemControlTable.Click
        LoadForm("System Control Table")
    End Sub
    Private Sub mnuShowReminders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowReminders.Click
        ' Also reached from Load and from btnShowReminders through PerformClick.
        LoadForm("Show Reminders Window")
    End Sub
    Private Sub mnuCreateNewMeter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCreateNewMeter.Click
        LoadForm("Create New Meter")
    End Sub
    Private Sub mnuDatabaseMaintenance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDatabaseMaintenance.Click
        LoadForm("Database Utility")
    End Sub
    Private Sub mnuChangeSoftwareKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChangeSoftwareKey.Click
        ' Goes through LoadForm, but the key dialog is modal, so the reuse search never finds it.
        LoadForm("Change Software Key")
    End Sub
    Private Sub mnuSecurityCodeTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSecurityCodeTable.Click
        LoadForm("Security Master Table")
    End Sub
    Private Sub mnuDeleteMasterCodes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteMasterCodes.Click
        LoadForm("Delete Master Codes")
    End Sub
    Private Sub mnuPurgeTables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPurgeTables.Click
        LoadForm("Purge Tables")
    End Sub
    Private Sub mnuDeleteUnit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteUnit.Click
        LoadForm("Can Delete Units")
    End Sub
    Private Sub mnuRecoverFluidTickets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecoverFluidTickets.Click
        LoadForm("Recover Fluid Tickets")
    End Sub
    ''' <summary>
    ''' Shown modally and not routed through LoadForm, so no reuse lookup or permission string is
    ''' involved.
    ''' </summary>
    Private Sub mnuAboutFuelWiseVB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAboutFuelWiseVB.Click
        Dim frmAbout As New FuelAbout.AboutFuelWise

        frmAbout.ShowDialog()
    End Sub
#End Region
#Region "Menu Commands - Help"
    ''' <summary>
    ''' Opens the help file at its keyword index for the given keyword; any exception is reported in
    ''' the standard error box.
    ''' </summary>
    Private Sub mnuHelpOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpOption.Click
        Try
            Help.ShowHelp(Me, "FuelWiseHelp.chm", HelpNavigator.KeywordIndex, "FuelWise VB Desktop")
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        End Try
    End Sub
    Private Sub mnuArrangeWindows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArrangeWindows.Click
        ' Cascades all open MDI children, including report windows.
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub ShowTutorialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowTutorial.Click
        ShowTutorial()
    End Sub

#End Region
#Region "Properties"
    ''' <summary>
    ''' Write-only entry point for the connection. It must be assigned before the form loads,
    ''' because Load, the security routines and the child forms read clsConn.
    ''' </summary>
    Public WriteOnly Property ConnectionClass() As FuelConnection.ConnectionClass
        Set(ByVal value As FuelConnection.ConnectionClass)
            clsConn = value
        End Set
    End Property
#End Region
#Region "PreProcessMessage"
    ''' <summary>
    ''' Translates the application's custom message ids into menu clicks, so other windows can ask
    ''' the shell to open a table form or refresh security. The menu path keeps each item's enabled
    ''' state in force. The function never assigns a return value, so it returns False and the
    ''' message continues through normal processing.
    ''' </summary>
    Public Overrides Function PreProcessMessage(ByRef msg As System.Windows.Forms.Message) As Boolean

        Select Case msg.Msg
            Case FuelShared.MessageConstants.UpdateSecurityMsg
                SetMenuSecurity()
            Case FuelShared.MessageConstants.DepartmentCodeTable
                Me.mnuDepartmentCodeTable.PerformClick()
            Case FuelShared.MessageConstants.EmployeeMasterTable
                Me.mnuEmployeeMasterTable.PerformClick()
            Case FuelShared.MessageConstants.FluidTicketEntryTable
                Me.mnuFluidTicketEntryTable.PerformClick()
            Case FuelShared.MessageConstants.LicenseTypeCodeTable
                Me.mnuLicenseTypeCodeTable.PerformClick()
            Case FuelShared.MessageConstants.LocationCodeTable
                Me.mnuLocationCodeTable.PerformClick()
            Case FuelShared.MessageConstants.ManufacurerCodeTable
                Me.mnuManufacturerCodeTable.PerformClick()
            Case FuelShared.MessageConstants.ModelCodeTable
                Me.mnuModelCodeTable.PerformClick()
            Case FuelShared.MessageConstants.PostedFluidTicketTable
                Me.mnuPostedFluidTicketTable.PerformClick()
            Case FuelShared.MessageConstants.TankCodeTable
                Me.mnuTankCodeTable.PerformClick()
            Case FuelShared.MessageConstants.TaxCodeTable
                Me.mnuTaxCodeTable.PerformClick()
            Case FuelShared.MessageConstants.TypeFluidCodeTable
                Me.mnuTypeFluidCodeTable.PerformClick()
            Case FuelShared.MessageConstants.UnitMasterTable
                Me.mnuUnitMasterTable.PerformClick()
            Case FuelShared.MessageConstants.UnitStatusCodeTable
                Me.mnuUnitStatusCodeTable.PerformClick()
            Case FuelShared.MessageConstants.VendorCodeTable
                Me.mnuVendorCodeTable.PerformClick()

        End Select

    End Function

#End Region
#Region "Private Functions"
#Region "Set Form Labels"
    ''' <summary>
    ''' Applies the visible captions from the string classes. It is called from Load before
    ''' security, and labels are set for all items whatever the user's permissions.
    ''' </summary>
    Private Sub SetFormLabels()

        lblInstructions.Text = clsFormLabels.Instructions
        btnHideTutorial.Text = clsButtonLabels.HideInstructions

        SetMainMenuLabels()
        SetUnitMenuLabels()
        SetEmployeeMenuLabels()
        SetFuelMenuLabels()
        SetMasterTableMenuLabels()
        SetUtilitiesMenuLabels()
        SetHelpMenuLabels()

    End Sub
    Private Sub SetMainMenuLabels()

        'Main Menu Names
        mnuUnitTables.Text = clsFormNames.UnitMenu
        mnuEmployeeTables.Text = clsFormNames.EmployeeTablesMenu
        mnuFuelMenu.Text = clsFormNames.FuelMenu
        mnuMasterTables.Text = clsFormNames.MasterTablesMenu
        mnuUtilities.Text = clsFormNames.UtilitiesMenu
        mnuHelp.Text = clsFormNames.HelpMenu
        btnUnitMaster.Text = clsButtonLabels.UnitMasterButton
        btnUnitMaster.ToolTipText = clsButtonLabels.UnitMasterTip
        btnEmployeeMaster.Text = clsButtonLabels.EmployeeMasterButton
        btnEmployeeMaster.ToolTipText = clsButtonLabels.EmployeeMasterTip
        btnFluidTickets.Text = clsButtonLabels.FluidTicketButton
        btnFluidTickets.ToolTipText = clsButtonLabels.FluidTicketTip
        btnShowReminders.Text = clsButtonLabels.ShowRemindersButton
        btnShowReminders.ToolTipText = clsButtonLabels.ShowRemindersTip

    End Sub
    Private Sub SetUnitMenuLabels()
        'Under Unit Tables
        mnuUnitMasterTable.Text = clsFormNames.UnitMasterTable
        mnuUnitLicenseTable.Text = clsFormNames.UnitLicensePermitMenu
        mnuUnitMeterTable.Text = clsFormNames.UnitMeterTable

        mnuUnitReports.Text = clsReportFormNames.Reports
        mnuUnitMasterLists.Text = clsReportFormNames.UnitMasterLists
        mnuUnitLicenseLists.Text = clsFormNames.UnitLicensePermitReportMenu
        mnuUnitMeterReports.Text = clsReportFormNames.UnitMeterReports

    End Sub
    Private Sub SetEmployeeMenuLabels()
        'Under Employee Tables
        mnuEmployeeMasterTable.Text = clsFormNames.EmployeeCodeForm
        mnuEmployeeLicenseTable.Text = clsFormNames.EmployeeLicenseTable

        mnuEmployeeReports.Text = clsReportFormNames.Reports
        mnuEmployeeMasterReports.Text = clsReportFormNames.EmployeeCodeLists
        mnuLicenseReports.Text = clsReportFormNames.EmployeeLicenseCertificationList

    End Sub
    Private Sub SetFuelMenuLabels()
        'Under Fuel Tables
        mnuFluidTicketEntryTable.Text = clsFormNames.FluidTicketEntryTable
        mnuTypeFluidCodeTable.Text = clsFormNames.TypeFluidTable
        mnuTankCodeTable.Text = clsFormNames.TankCodeTable
        mnuPostedFluidTicketTable.Text = clsFormNames.PostedFluidTicketTable
        mnuFuelPumpInterface.Text = clsFormNames.FuelPumpInterface
        mnuPumpCodeTable.Text = clsFormNames.PumpCodeTable

        btnTankCodeTable.Text = clsButtonLabels.TankTable
        btnPostedTickets.Text = clsButtonLabels.PostedTickets
        btnImportTickets.Text = clsButtonLabels.ImportTicketsButton

        mnuFuelReports.Text = clsReportFormNames.Reports
        mnuTypeFluidCodeList.Text = clsReportFormNames.TypeFluidList
        mnuFluidTicketLists.Text = clsReportFormNames.FluidTicketLists
        mnuFluidConsumptionReports.Text = clsReportFormNames.FluidConsumptionReports
        mnuTankCodeList.Text = clsReportFormNames.TankCodeList
        mnuFuelTaxReports.Text = clsReportFormNames.FuelTaxReports
        mnuFuelExceptionReports.Text = clsReportFormNames.FuelExceptionReports
        mnuFuelVendorReports.Text = clsReportFormNames.FuelVendorReports

    End Sub
    Private Sub SetMasterTableMenuLabels()
        'Under Master Table Menu Names
        mnuDepartmentCodeTable.Text = clsFormNames.DepartmentCodeTable
        mnuLicenseTypeCodeTable.Text = clsFormNames.LicenseTypeCodeTable
        mnuLocationCodeTable.Text = clsFormNames.LocationCodeTable
        mnuManufacturerCodeTable.Text = clsFormNames.ManufacturerCodeTable
        mnuModelCodeTable.Text = clsFormNames.ModelCodeTable
        mnuTaxCodeTable.Text = clsFormNames.TaxCodeTable
        mnuUnitStatusCodeTable.Text = clsFormNames.UnitStatusCodeTable
        mnuVendorCodeTable.Text = clsFormNames.VendorTable
        'master table reports
        mnuMasterTableReports.Text = clsReportFormNames.Reports
        mnuDepartmentCodeList.Text = clsReportFormNames.DepartmentCodeList
        mnuLicenseTypeCodeList.Text = clsReportFormNames.LicenseTypeCodeList
        mnuLocationCodeList.Text = clsReportFormNames.LocationCodeList
        mnuManufacturerCodeList.Text = clsReportFormNames.ManufacturerCodeList
        mnuModelCodeList.Text = clsReportFormNames.ModelCodeList
        mnuTaxCodeList.Text = clsReportFormNames.TaxCodeList
        mnuUnitStatusCodeList.Text = clsReportFormNames.UnitStatusCodeList
        mnuVendorCodeList.Text = clsReportFormNames.VendorCodeList
    End Sub
    Private Sub SetUtilitiesMenuLabels()
        'utilities menu
        mnuShowReminders.Text = clsFormNames.RemindersForm
        mnuSystemControlTable.Text = clsFormNames.SystemControlTable
        mnuCreateNewMeter.Text = clsFormNames.NewMeter
        mnuDatabaseMaintenance.Text = clsFormNames.BackupForm
        mnuChangeSoftwareKey.Text = clsFormNames.SoftwareKeyForm
        mnuSecurityCodeTable.Text = clsFormNames.SecurityForm
        mnuDeleteMasterCodes.Text = clsFormNames.DeleteMasterCodes
        mnuPurgeTables.Text = clsFormNames.PurgeTables
        mnuDeleteUnit.Text = clsFormNames.DeleteUnit
        mnuRecoverFluidTickets.Text = clsFormNames.RecoverFluidTickets
    End Sub
    Private Sub SetHelpMenuLabels()
        'Help Labels
        mnuAboutFuelWiseVB.Text = clsFormNames.AboutFuelWiseVB
        mnuHelp.Text = clsFormNames.HelpMenu
        mnuHelpOption.Text = clsFormNames.HelpMenu
        mnuArrangeWindows.Text = clsFormNames.ArrangeWindows
        mnuShowTutorial.Text = clsFormNames.ShowTutorial
    End Sub
#End Region
#Region "Set Menu Security"
    ''' <summary>
    ''' Rebuilds the enabled and visible state of menus and shortcut buttons from the current user's
    ''' permissions. Most groups are checked only when UserID is greater than zero; otherwise they
    ''' keep their current state, which on first load is the designer state. Example: with UserID 0,
    ''' the unit, employee, master and utilities items stay as designed, while the fluid ticket,
    ''' posted ticket, hose, tank, type fluid and import items still follow their checks. An
    ''' exception is shown rather than thrown, and any groups after the failing one are skipped.
    ''' </summary>
    Private Sub SetMenuSecurity()
        Try
            If clsConn.UserID > 0 Then
                SecurityEmployeeMenu()
                SecurityEmployeeReportsMenu()
                SecurityFuelReportsMenu()
                SecurityUnitTableMenu()
                SecurityUnitReportsMenu()
                SecurityMasterTableMenu()
                SecurityMasterTableReportsMenu()
                SecurityUtilitiesMenu()
            End If
            SecurityFuelTablesMenu()

        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    ''' <summary>
    ''' Each check call updates clsConn.Granted, and the following lines read it. A check must be
    ''' followed directly by the reads that depend on it, because the next check overwrites Granted.
    ''' </summary>
    Private Sub SecurityUnitTableMenu()
        'Unit Tables (Unit)
        clsConn.CheckPermisionSecurity("Unit Master Table")
        ' The toolbar shortcut follows the menu permission; when access is denied it is hidden
        ' together with its separator, so the toolbar shows no gap.
        mnuUnitMasterTable.Enabled = clsConn.Granted
        btnUnitMaster.Enabled = clsConn.Granted
        If Not btnUnitMaster.Enabled Then
            btnUnitMaster.Enabled = False
            btnUnitMaster.Visible = False
            sepUnitButton.Visible = False
        Else
            btnUnitMaster.Enabled = True
            btnUnitMaster.Visible = True
            sepUnitButton.Visible = True
        End If

        clsConn.CheckPermisionSecurity("Unit License & Permit Table")
        mnuUnitLicenseTable.Enabled = clsConn.Granted
        clsConn.CheckPermisionSecurity("Unit Meter Table")
        mnuUnitMeterTable.Enabled = clsConn.Granted

    End Sub
    ''' <summary>
    ''' Report permissions use CheckReportSecurity, a separate check from table permissions, keyed
    ''' on the report display names.
    ''' </summary>
    Private Sub SecurityUnitReportsMenu()
        clsConn.CheckReportSecurity("Unit Master List")
        mnuUnitMasterLists.Enabled = clsConn.Granted
        clsConn.CheckReportSecurity("Unit License & Permit Reports")
        mnuUnitLicenseLists.Enabled = clsConn.Granted
        clsConn.CheckReportSecurity("Unit Meter Report")
        mnuUnitMeterReports.Enabled = clsConn.Granted
    End Sub
    ''' <summary>
    ''' Employee master access also controls the employee toolbar button and its separator.
    ''' </summary>
    Private Sub SecurityEmployeeMenu()
        'Employee Table (Employees)
        clsConn.CheckPermisionSecurity("Employee Master Table")
        mnuEmployeeMasterTable.Enabled = clsConn.Granted
        If Not clsConn.Granted Then
            btnEmployeeMaster.Enabled = False
            btnEmployeeMaster.Visible = False
            sepEmployeeMaster.Visible = False
        Else
            btnEmployeeMaster.Enabled = True
            btnEmployeeMaster.Visible = True
            sepEmployeeMaster.Visible = True
        End If

        clsConn.CheckPermisionSecurity("Employee License & Certification Table")
        mnuEmployeeLicenseTable.Enabled = clsConn.Granted

    End Sub
    Private Sub SecurityEmployeeReportsMenu()
        clsConn.CheckReportSecurity("Employee Reports")
        mnuEmployeeMasterReports.Enabled = clsConn.Granted
        clsConn.CheckReportSecurity("Employee License & Certification Lists")
        mnuLicenseReports.Enabled = clsConn.Granted
    End Sub
    ''' <summary>
    ''' Runs for every user, including UserID 0. Four of these checks also show or hide a toolbar
    ''' button and its separator.
    ''' </summary>
    Private Sub SecurityFuelTablesMenu()
        'Fluid Tables (Fuel)
        clsConn.CheckPermisionSecurity("Fluid Ticket Entry Table")
        mnuFluidTicketEntryTable.Enabled = clsConn.Granted
        If Not clsConn.Granted Then
            btnFluidTickets.Enabled = False
            btnFluidTickets.Visible = False
            sepFluidButton.Visible = False
        Else
            btnFluidTickets.Enabled = True
            btnFluidTickets.Visible = True
            sepFluidButton.Visible = True
        End If

        clsConn.CheckPermisionSecurity("Posted Fluid Ticket Table")
        mnuPostedFluidTicketTable.Enabled = clsConn.Granted
        If Not clsConn.Granted Then
            btnPostedTickets.Enabled = False
            btnPostedTickets.Visible = False
            sepPostedTickets.Visible = False
        Else
            btnPostedTickets.Enabled = True
            btnPostedTickets.Visible = True
            sepPostedTickets.Visible = True
        End If

        clsConn.CheckPermisionSecurity("Hose Code Table")
        mnuPumpCodeTable.Enabled = clsConn.Granted
        clsConn.CheckPermisionSecurity("Tank Code Table")
        mnuTankCodeTable.Enabled = clsConn.Granted
        If Not clsConn.Granted Then
            btnTankCodeTable.Enabled = False
            btnTankCodeTable.Visible = False
            sepTankCodeTable.Visible = False
        Else
            btnTankCodeTable.Enabled = True
            btnTankCodeTable.Visible = True
            sepTankCodeTable.Visible = True
        End If

        clsConn.CheckPermisionSecurity("Type Fluid Code Table")
        mnuTypeFluidCodeTable.Enabled = clsConn.Granted
        ' Import Fluid Tickets sits in the fuel menu but is checked as a utility permission, using
        ' the same string CreateNewForm dispatches on.
        clsConn.CheckUtilitiesSecurity("Import Fluid Tickets")
        mnuFuelPumpInterface.Enabled = clsConn.Granted
        If Not clsConn.Granted Then
            btnImportTickets.Enabled = False
            btnImportTickets.Visible = False
            sepImportTickets.Visible = False
        Else
            btnImportTickets.Enabled = True
            btnImportTickets.Visible = True
            sepImportTickets.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Report items in the fuel menu, including the tank and type fluid code lists.
    ''' </summary>
    Private Sub SecurityFuelReportsMenu()
        'Fluid Reports (Fuel)
        clsConn.CheckReportSecurity("Fluid Ticket Reports")
        mnuFluidTicketLists.Enabled = clsConn.Granted
        clsConn.CheckReportSecurity("Fluid Consumption Reports")
        mnuFluidConsumptionReports.Enabled = clsConn.Granted
        clsConn.CheckReportSecurity("Tank Code List")
        mnuTankCodeList.Enabled = clsConn.Granted
        clsConn.CheckReportSecurity("Type Fluid Code List")
        mnuTypeFluidCodeList.Enabled = clsConn.Granted
        clsConn.CheckReportSecurity("Fuel Tax Reports")
        mnuFuelTaxReports.Enabled = clsConn.Granted
        clsConn.CheckReportSecurity("Fuel Exception Reports")
        mnuFuelExceptionReports.Enabled = clsConn.Granted
        clsConn.CheckReportSecurity("Fuel Vendor Reports")
        mnuFuelVendorReports.Enabled = clsConn.Granted
    End Sub
    ''' <summary>
    ''' Master code table menu items only; no toolbar buttons depend on these checks.
    ''' </summary>
    Private Sub SecurityMasterTableMenu()
        'Main Table Names
        clsConn.CheckPermisionSecurity("Department Code Table")
        mnuDepartmentCodeTable.Enabled = clsConn.Granted
        clsConn.CheckPermisionSecurity("License Code Table")
        mnuLicenseTypeCodeTable.Enabled = clsConn.Granted
        clsConn.CheckPermisionSecurity("Location Code Table")
        mnuLocationCodeTable.Enabled = clsConn.Granted
        clsConn.CheckPermisionSecurity("Manufacturer Code Table")
        mnuManufacturerCodeTable.Enabled = clsConn.Granted
        clsConn.CheckPermisionSecurity("Model Code Table")
        mnuModelCodeTable.Enabled = clsConn.Granted
        clsConn.CheckPermisionSecurity("Tax Code Table")
        mnuTaxCodeTable.Enabled = clsConn.Granted
        clsConn.CheckPermisionSecurity("Unit Status Code Table")
        mnuUnitStatusCodeTable.Enabled = clsConn.Granted
        clsConn.CheckPermisionSecurity("Vendor Code Table")
        mnuVendorCodeTable.Enabled = clsConn.Granted

    End Sub
    Private Sub SecurityMasterTableReportsMenu()
        'Main Table Reports
        clsConn.CheckReportSecurity("Department Code List")
        mnuDepartmentCodeList.Enabled = clsConn.Granted
        clsConn.CheckReportSecurity("License Code List")
        mnuLicenseTypeCodeList.Enabled = clsConn.Granted
        clsConn.CheckReportSecurity("Location Code List")
        mnuLocationCodeList.Enabled = clsConn.Granted
        clsConn.CheckReportSecurity("Manufacturer Code List")
        mnuManufacturerCodeList.Enabled = clsConn.Granted
        clsConn.CheckReportSecurity("Model Code List")
        mnuModelCodeList.Enabled = clsConn.Granted
        clsConn.CheckReportSecurity("Tax Code List")
        mnuTaxCodeList.Enabled = clsConn.Granted
        clsConn.CheckReportSecurity("Unit Status Code List")
        mnuUnitStatusCodeList.Enabled = clsConn.Granted
        clsConn.CheckReportSecurity("Vendor Code List")
        mnuVendorCodeList.Enabled = clsConn.Granted
    End Sub
    ''' <summary>
    ''' Mixes two kinds of check: Security Master Table and System Control Table use table
    ''' permissions, and the rest use utility permissions.
    ''' </summary>
    Private Sub SecurityUtilitiesMenu()
        clsConn.CheckUtilitiesSecurity("About FuelWise VB")
        mnuAboutFuelWiseVB.Enabled = clsConn.Granted
        'Main Table Master Tables
        clsConn.CheckPermisionSecurity("Security Master Table")
        mnuSecurityCodeTable.Enabled = clsConn.Granted
        clsConn.CheckPermisionSecurity("System Control Table")
        mnuSystemControlTable.Enabled = clsConn.Granted
        ' This result also gates the automatic opening in Load, which tests this menu item's
        ' Enabled state. The reminders button has no separator to hide.
        clsConn.CheckUtilitiesSecurity("Show Reminders Window")
        mnuShowReminders.Enabled = clsConn.Granted
        If Not clsConn.Granted Then
            btnShowReminders.Enabled = False
            btnShowReminders.Visible = False
        Else
            btnShowReminders.Enabled = True
            btnShowReminders.Visible = True
        End If
        clsConn.CheckUtilitiesSecurity("Create New Meter")
        mnuCreateNewMeter.Enabled = clsConn.Granted
        clsConn.CheckUtilitiesSecurity("Database Utility")
        mnuDatabaseMaintenance.Enabled = clsConn.Granted
        clsConn.CheckUtilitiesSecurity("Change Software Key")
        mnuChangeSoftwareKey.Enabled = clsConn.Granted
        clsConn.CheckUtilitiesSecurity("Delete Master Codes")
        mnuDeleteMasterCodes.Enabled = clsConn.Granted
        clsConn.CheckUtilitiesSecurity("Purge Tables")
        mnuPurgeTables.Enabled = clsConn.Granted
        clsConn.CheckUtilitiesSecurity("Can Delete Units")
        mnuDeleteUnit.Enabled = clsConn.Granted
        clsConn.CheckUtilitiesSecurity("Recover Fluid Tickets")
        mnuRecoverFluidTickets.Enabled = clsConn.Granted

    End Sub
#End Region
#End Region
#Region "Tutorial"
    ''' <summary>
    ''' Shows the side panel with the bundled tutorial text and saves ShowTutorial, so the next load
    ''' starts with the panel visible. The text box is also made read-only here.
    ''' </summary>
    Private Sub ShowTutorial()
        txtTutorial.Text = My.Resources.Tutorial_Desktop
        panelTutorial.Visible = True
        panelTutorial.Enabled = True
        My.Settings.ShowTutorial = True
        My.Settings.Save()
        txtTutorial.ReadOnly = True
        txtTutorial.UseWaitCursor = True
        SizeTutorial()
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Child forms receive txtTutorial as their TutorialTextBox; if it is cleared, the default
    ''' tutorial text is put back. In VB, comparing a string to Nothing with = also matches an empty
    ''' string. The reassignment raises TextChanged once more, but the text is no longer empty, so
    ''' the handler stops there.
    ''' </summary>
    Private Sub txtTutorial_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTutorial.TextChanged
        If txtTutorial.Text = Nothing Then
            txtTutorial.Text = My.Resources.Tutorial_Desktop
        End If
    End Sub
    ''' <summary>
    ''' Hiding saves the setting, so the panel stays hidden on later starts until it is reopened
    ''' from the help menu.
    ''' </summary>
    Private Sub btnHideTutorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHideTutorial.Click
        panelTutorial.Visible = False
        panelTutorial.Enabled = False
        My.Settings.ShowTutorial = False
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' The panel width is a quarter of the form's outer width, and the text box and hide button are
    ''' placed relative to the panel. Example: a 1280-pixel form gives a 320-pixel panel and a
    ''' 306-pixel text box, with the button centred at 160 minus half its own width. The division
    ''' yields a Double that is converted to Integer on assignment with round-half-to-even, so 1282
    ''' / 4 = 320.5 becomes 320.
    ''' </summary>
    Private Sub SizeTutorial()
        Dim intWidth As Integer

        intWidth = Me.Width
        intWidth = intWidth / 4
        panelTutorial.Width = intWidth

        txtTutorial.Width = panelTutorial.Width - 14
        ' The panel's height is not changed here; the text box leaves 100 pixels at the bottom,
        ' and the button sits 40 pixels above the panel's bottom edge.
        txtTutorial.Height = panelTutorial.Height - 100
        btnHideTutorial.Top = panelTutorial.Height - 40
        btnHideTutorial.Left = (panelTutorial.Width / 2) - (btnHideTutorial.Width / 2)

        Me.Refresh()
    End Sub
#End Region

#Region " Short Cut Buttons "
    ''' <summary>
    ''' These two buttons call LoadForm directly instead of going through their menu items; the
    ''' security routines hide each button when its permission is denied.
    ''' </summary>
    Private Sub btnUnitMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnitMaster.Click
        LoadForm("Unit Master Table")
    End Sub
    Private Sub btnEmployeeMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmployeeMaster.Click
        LoadForm("Employee Master Table")
    End Sub
    ''' <summary>
    ''' Goes through the menu item, so the menu's enabled state applies as well.
    ''' </summary>
    Private Sub btnFluidTickets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFluidTickets.Click
        mnuFluidTicketEntryTable.PerformClick()
    End Sub
    Private Sub btnShowReminders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowReminders.Click
        mnuShowReminders.PerformClick()
    End Sub
    Private Sub MainForm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

    End Sub
#End Region

End Class
