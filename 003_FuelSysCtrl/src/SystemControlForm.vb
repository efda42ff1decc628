Imports FuelControls
Imports FuelConnection
Imports FuelStrings
Imports CrystalDecisions.CrystalReports.Engine
Imports FuelStdReport

Public Class SystemControlForm

    'form level references to the data classes, string classes, and controls
    Dim clsConn As ConnectionClass
    ''' <summary>
    ''' This holds the table and its current row. BindControls, SaveControls, Save and Undo all work
    ''' on that single row.
    ''' </summary>
    Dim clsData As New SystemControlTable
    Dim clsFormNames As New FuelStrings.FormNames
    Dim clsFormLabels As New FormLabels
    Dim clsReportColumns As New CrystalReportColumns
    Dim clsReportLabels As New CrystalReportLabels
    Dim clsReportFormLabels As New ReportFormLabels
    Dim clsGroupLabels As New GroupLabels
    Dim clsButtonLabels As New ButtonLabels
    Dim clsMessageText As New MessageText
    Dim clsTabLabels As New TabLabels
    Dim clsReportNames As New ReportNames
    Dim txtTutorial As TextBox
    Dim TutorialText As String = Space(0)

    'form level reference to track form mode
    Dim intFormMode As Integer = 1

    ' form level variables used to provide a custom event
    Private Delegate Sub SetEnabledEventHandler(ByVal value As Boolean)
    ''' <summary>
    ''' SetEnabled is raised from FormMode so the control states change in one place for both modes.
    ''' </summary>
    Private Event SetEnabled As SetEnabledEventHandler

#Region "Toolbar Command Buttons"

    'event handler for the toolbar button
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        'call the edit button command
        EditCommand()
    End Sub

    'event handler for the drop-down menu item
    Private Sub mnuEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEdit.Click
        'call the edit button command
        Call EditCommand()
    End Sub

    'event handler for the toolbar button
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'call the save button command
        Call SaveCommand()
    End Sub

    'event handler for the toolbar button
    Private Sub btnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUndo.Click
        'call the undo button command
        UndoCommand()
    End Sub

    'event handler for the drop-down menu item
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        'call the save button command
        Call SaveCommand()
    End Sub

    'event handler for the drop-down menu item
    Private Sub mnuUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUndo.Click
        'call the undo button command
        Call UndoCommand()
    End Sub

    'event handler for the drop-down menu item
    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        'call the preview button command
        PreviewCommand()
    End Sub

    'event handler for the toolbar button
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        'call the preview button command
        PreviewCommand()
    End Sub

    'event handler for the toolbar button
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        'call the help procedure
        DisplayHelp()
    End Sub

#End Region

#Region "Form and Validation Events"

    ''' <summary>
    ''' The tutorial textbox is shared among the MDI forms, so this form's text is put back each
    ''' time it becomes active. TutorialTextBox must be assigned before the form is shown.
    ''' </summary>
    Private Sub SystemControlForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        'assign the tutorial text associated with this form to the form-level textbox control
        Me.TutorialTextBox.Text = My.Resources.Tutorial_SystemControlTable
    End Sub

    Private Sub SystemControlForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'when form closes, clear the instances of the data and string classes so memory is freed
        clsData = Nothing
        clsFormNames = Nothing
        clsFormLabels = Nothing
        clsReportColumns = Nothing
        clsReportLabels = Nothing
        clsReportFormLabels = Nothing
        clsGroupLabels = Nothing
        clsButtonLabels = Nothing
        clsMessageText = Nothing
        clsTabLabels = Nothing
        clsReportNames = Nothing
        ' This clears the shared tutorial textbox so this form's text does not remain after it
        ' closes.
        Me.TutorialTextBox.Text = Nothing
        clsConn = Nothing
    End Sub

    ''' <summary>
    ''' The caller must set ConnectionClass before the form loads. CreateSQL must come before
    ''' FillTable, and FillTable must fill before BindControls reads CurrentRow. FormMode is set
    ''' last so the controls are disabled after binding. If any step throws, the remaining steps are
    ''' skipped and the error is shown.
    ''' </summary>
    Private Sub SystemControlForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            'set form caption
            Me.Text = clsFormNames.SystemControlTable

            'load the form settings
            LoadFormSettings()

            'set the text of the labels on the form
            SetLabelsText()

            'set the properties of the form controls
            SetControlProperties()

            'set the connectionclass for the class instance managing the table of interest
            clsData.ConnectionClass = ConnectionClass()

            'let the table create the sql necessary
            clsData.CreateSQL()

            'fill the dataset from the table
            clsData.FillTable()

            'bind the controls on the form to their fields in the current row in the table
            BindControls()

            'set the form to display the data
            FormMode = 1

        Catch ex As Exception
            'report the error
            Dim message As String = clsMessageText.ErrorMessage & ex.ToString
            Dim caption As String = clsMessageText.ErrorTitle
            MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

#End Region

#Region "Form Modes"

    ''' <summary>
    ''' This is raised only from the FormMode setter. True enables editing and False locks the form
    ''' for display.
    ''' </summary>
    Private Sub SystemControlForm_SetEnabled(ByVal value As Boolean) Handles Me.SetEnabled

        'set the enabled status of controls on the form based on the form mode
        txtSystemCode.Enabled = value
        txtCompanyName.Enabled = value
        txtAddress1.Enabled = value
        txtAddress2.Enabled = value
        txtAddress3.Enabled = value
        phnPhoneNumber.Enabled = value
        phnFaxNumber.Enabled = value

        ' The DB version and the two last-date boxes stay disabled in both modes, because they are
        ' display-only.
        txtDBVersion.Enabled = False

        chkShowRemindersForm.Enabled = value

        chkVehicleLicenses.Enabled = value
        numVehicleLicenseExpires.Enabled = value
        chkEmployeeLicenses.Enabled = value
        numEmployeeLicenseExpires.Enabled = value

        numBackupDays.Enabled = value
        txtLastBackupDate.Enabled = False
        numShrinkDays.Enabled = value
        txtLastShrinkDate.Enabled = False

        chkFuelOutSidePurchase.Enabled = value
        chkFuelCostPerUnit.Enabled = value
        numFuelMaxMiles.Enabled = value
        numFuelMaxHours.Enabled = value
        numFuelMaxOther.Enabled = value

        'set the focus
        txtSystemCode.Focus()

    End Sub

    ''' <summary>
    ''' A value of 1 means display mode, and any other value means edit mode. EditCommand uses 0.
    ''' Edit and Save/Undo are never visible at the same time. Preview is hidden while editing.
    ''' </summary>
    Private Property FormMode() As Integer
        Get
            'return the mode of this form
            Return intFormMode
        End Get
        Set(ByVal Value As Integer)

            'save the mode of this form
            intFormMode = Value

            'set the visibility of toolbar buttons based on the form mode
            If Value = 1 Then
                'display mode

                'set the visibility of the toolbar command buttons
                btnEdit.Enabled = True
                mnuEdit.Enabled = True
                btnEdit.Visible = True

                btnSave.Enabled = False
                mnuSave.Enabled = False
                btnSave.Visible = False

                btnUndo.Enabled = False
                mnuUndo.Enabled = False
                btnUndo.Visible = False

                btnPreview.Enabled = True
                mnuPreview.Enabled = True
                btnPreview.Visible = True

                'raise the event to set the controls to the form-mode
                RaiseEvent SetEnabled(False)

            Else
                'edit mode

                'set the visibility of the toolbar command buttons
                btnEdit.Enabled = False
                mnuEdit.Enabled = False
                btnEdit.Visible = False

                btnSave.Enabled = True
                mnuSave.Enabled = True
                btnSave.Visible = True

                btnUndo.Enabled = True
                mnuUndo.Enabled = True
                btnUndo.Visible = True

                btnPreview.Enabled = False
                mnuPreview.Enabled = False
                btnPreview.Visible = False

                'raise the event to set the controls to the form-mode
                RaiseEvent SetEnabled(True)

            End If
        End Set
    End Property

#End Region

#Region "Display and Save Methods"

    Private Sub BindControls()

        'bind the fields in the database table to the controls on the form
        Dim row As DataRowView = clsData.CurrentRow
        ' The controls are not data-bound. Values are copied in here and copied back in
        ' SaveControls. A column name missing from the row throws.
        txtSystemCode.ValidText = row("SystemCode")
        txtCompanyName.ValidText = row("CompanyName")
        txtAddress1.ValidText = row("Address1")
        txtAddress2.ValidText = row("Address2")
        txtAddress3.ValidText = row("Address3")
        phnPhoneNumber.ValidText = row("PhoneNumber")
        phnFaxNumber.ValidText = row("FaxNumber")
        txtDBVersion.ValidText = row("DBVersion")

        chkShowRemindersForm.ValidValue = row("ShowReminders")
        chkVehicleLicenses.ValidValue = row("ShowVehicleLicenses")
        numVehicleLicenseExpires.ValidText = row("VehicleLicenseExpires")
        chkEmployeeLicenses.ValidValue = row("ShowEmployeeLicenses")
        numEmployeeLicenseExpires.ValidText = row("EmployeeLicenseExpires")

        numBackupDays.ValidText = row("BackupDays")
        txtLastBackupDate.ValidText = row("LastBackupDate")

        numShrinkDays.ValidText = row("CompactDays")
        txtLastShrinkDate.ValidText = row("LastCompactDate")

        chkFuelOutSidePurchase.ValidValue = row("FuelOutSidePurchase")
        chkFuelCostPerUnit.ValidValue = row("FuelCostPerUnit")
        numFuelMaxMiles.ValidText = row("FuelMaxMiles")
        numFuelMaxHours.ValidText = row("FuelMaxHours")
        numFuelMaxOther.ValidText = row("FuelMaxOther")

    End Sub

    Private Sub SaveControls()

        'save the controls on the form to the fields in the table
        Dim row As DataRowView = clsData.CurrentRow
        row("SystemCode") = txtSystemCode.ValidText
        row("CompanyName") = txtCompanyName.ValidText
        row("Address1") = txtAddress1.ValidText
        row("Address2") = txtAddress2.ValidText
        row("Address3") = txtAddress3.ValidText
        row("PhoneNumber") = phnPhoneNumber.ValidText
        row("FaxNumber") = phnFaxNumber.ValidText
        ' The DBVersion box is always disabled, so this writes back the value that BindControls
        ' read.
        row("DBVersion") = txtDBVersion.ValidText

        row("ShowReminders") = chkShowRemindersForm.ValidValue
        row("ShowVehicleLicenses") = chkVehicleLicenses.ValidValue
        ' Number columns are saved from Value, but BindControls loads them through ValidText. A
        ' change to either side must keep the two in step.
        row("VehicleLicenseExpires") = numVehicleLicenseExpires.Value
        row("ShowEmployeeLicenses") = chkEmployeeLicenses.ValidValue
        row("EmployeeLicenseExpires") = numEmployeeLicenseExpires.Value

        ' The last-date boxes are always disabled, so they only change through BindControls. If
        ' one does not hold a date, the current time is written instead. A blank last backup date
        ' therefore becomes the save time.
        If IsDate(txtLastBackupDate.ValidText) Then
            row("LastBackupDate") = txtLastBackupDate.ValidText
        Else
            row("LastBackupDate") = Now()
        End If

        If IsDate(txtLastShrinkDate.ValidText) Then
            row("LastCompactDate") = txtLastShrinkDate.ValidText
        Else
            row("LastCompactDate") = Now()
        End If

        row("BackupDays") = numBackupDays.Value
        row("CompactDays") = numShrinkDays.Value

        ' CountryCode has no control on this form. A save keeps the value the row already held,
        ' and only a missing value is stored as a zero-length string.
        If IsDBNull(row("CountryCode")) Then row("CountryCode") = Space(0)

        row("FuelOutSidePurchase") = chkFuelOutSidePurchase.ValidValue
        row("FuelCostPerUnit") = chkFuelCostPerUnit.ValidValue
        row("FuelMaxMiles") = numFuelMaxMiles.Value
        row("FuelMaxHours") = numFuelMaxHours.Value
        row("FuelMaxOther") = numFuelMaxOther.Value

    End Sub

#End Region

#Region "Form Load Methods"

    Private Sub SetLabelsText()

        'set the labels in the form
        Me.tabCompanyInfo.Text = clsTabLabels.CompanyInfo
        Me.lblSystemCode.Text = clsFormLabels.SystemCode
        Me.lblCompanyName.Text = clsFormLabels.CompanyName
        Me.lblAddress.Text = clsFormLabels.Address
        Me.lblPhoneNumber.Text = clsFormLabels.PhoneNumber
        Me.lblFaxNumber.Text = clsFormLabels.FaxNumber
        Me.lblDBVersion.Text = clsFormLabels.DBversion
        Me.lblShowRemindersForm.Text = clsFormLabels.ShowReminders
        Me.grpLicenses.Text = clsGroupLabels.Miscellaneous

        Me.grpMaintenance.Text = clsGroupLabels.Maintenance
        Me.lblCheckVehicleLicenses.Text = clsFormLabels.CheckVehicleLicenses
        ' The vehicle and employee expiry boxes share the same label text.
        Me.lblVehicleExpires.Text = clsFormLabels.DaysTillDue
        Me.lblCheckEmployeeLicenses.Text = clsFormLabels.CheckEmployeeLicenses
        Me.lblEmployeeExpires.Text = clsFormLabels.DaysTillDue
        Me.lblBackupDays.Text = clsFormLabels.DaysBetweenBackups
        Me.lblLastBackupDate.Text = clsFormLabels.LastDate
        Me.lblShrinkDays.Text = clsFormLabels.DaysBetweenShrink
        Me.lblLastShrink.Text = clsFormLabels.LastDate

        Me.tabDataEntryConstants.Text = clsTabLabels.DataEntryConstants
        Me.grpFuelConstants.Text = clsGroupLabels.FuelConstants
        Me.lblFuelOutsidePurchase.Text = clsFormLabels.FuelOutsidePurchase
        Me.lblFuelCostPerUnit.Text = clsFormLabels.FuelCostPerUnit
        Me.lblFuelMaxMiles.Text = clsFormLabels.FuelMaxMiles
        Me.lblFuelMaxHours.Text = clsFormLabels.FuelMaxHours
        Me.lblFuelMaxOther.Text = clsFormLabels.FuelMaxOther

    End Sub

    ''' <summary>
    ''' MaxLength limits what can be typed in each text box. DecimalPlaces 0 keeps every number box
    ''' to whole numbers, repeating the designer settings.
    ''' </summary>
    Private Sub SetControlProperties()

        'set the max lengths of the textboxes on the form
        Me.txtSystemCode.MaxLength = 30
        Me.txtCompanyName.MaxLength = 40
        Me.txtAddress1.MaxLength = 40
        Me.txtAddress2.MaxLength = 40
        Me.txtAddress3.MaxLength = 40
        Me.txtDBVersion.MaxLength = 14

        'set the fuelnumber control data types 
        Me.numVehicleLicenseExpires.TypeNumber = 0
        Me.numVehicleLicenseExpires.DecimalPlaces = 0
        Me.numEmployeeLicenseExpires.TypeNumber = 0
        Me.numEmployeeLicenseExpires.DecimalPlaces = 0

        Me.numBackupDays.TypeNumber = 0
        Me.numBackupDays.DecimalPlaces = 0
        Me.numShrinkDays.TypeNumber = 0
        Me.numShrinkDays.DecimalPlaces = 0

        Me.numFuelMaxMiles.TypeNumber = 0
        Me.numFuelMaxMiles.DecimalPlaces = 0
        Me.numFuelMaxHours.TypeNumber = 0
        Me.numFuelMaxHours.DecimalPlaces = 0
        Me.numFuelMaxOther.TypeNumber = 0
        Me.numFuelMaxOther.DecimalPlaces = 0

    End Sub

#End Region

    ''' <summary>
    ''' Every Item name must match a text object in SysCtrl01. An unknown name throws, and the
    ''' labels after it are left unset. The error is caught here, so PreviewCommand still shows the
    ''' report.
    ''' </summary>
    Private Sub FormatReport(ByVal localReport As SysCtrl01)

        Dim rptText As TextObject

        Try
            '*************SECTION 1 OBJECT PROPERTIES*****************
            'initialize the varible that represents the particular object you are trying to set the properties for, now set the
            'properties for the object
            rptText = localReport.Section1.ReportObjects.Item("CompanyName")
            ' The header company name comes from the shared connection, not from the company name
            ' box on this form.
            rptText.Text = ConnectionClass.CompanyName

            '*************SECTION 2 OBJECT PROPERTIES*****************
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("ReportName")
            rptText.Text = clsReportNames.SystemControlList().ToUpper
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptDate")
            rptText.Text = clsReportFormLabels.ReportDate
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptTime")
            rptText.Text = clsReportFormLabels.ReportTime
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptPage")
            rptText.Text = clsReportFormLabels.PageNo
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptSystemCode")
            rptText.Text = clsFormLabels.SystemCode.ToUpper
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptGeneralInformation")
            rptText.Text = clsGroupLabels.GeneralInfo.ToUpper
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptCompanyName")
            rptText.Text = clsFormLabels.CompanyName.ToUpper
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptAddress")
            rptText.Text = clsFormLabels.Address.ToUpper
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptPhoneNumber")
            rptText.Text = clsFormLabels.PhoneNumber.ToUpper
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptFaxNumber")
            rptText.Text = clsFormLabels.FaxNumber.ToUpper
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptRemindersSection")
            rptText.Text = clsGroupLabels.RemindersSection
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptShowReminders")
            rptText.Text = clsFormLabels.ShowReminders.ToUpper
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptVehicleLicenses")
            rptText.Text = clsFormLabels.CheckVehicleLicenses.ToUpper
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptDaysTillExpire1")
            rptText.Text = clsFormLabels.DaysTillDue.ToUpper
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptEmployeeLicenses")
            rptText.Text = clsFormLabels.CheckEmployeeLicenses.ToUpper
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptDaysTillExpire2")
            rptText.Text = clsFormLabels.DaysTillDue.ToUpper
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptBackupDays")
            rptText.Text = clsFormLabels.DaysBetweenBackups.ToUpper
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptLastBackup")
            rptText.Text = clsFormLabels.LastDate.ToUpper
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptShrinkDays")
            rptText.Text = clsFormLabels.DaysBetweenShrink.ToUpper
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptLastShrink")
            rptText.Text = clsFormLabels.LastDate.ToUpper
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptDataEntryConstants")
            rptText.Text = clsGroupLabels.DataEntryConstants
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptFuelOutsidePurchase")
            rptText.Text = clsFormLabels.FuelOutsidePurchase.ToUpper
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptFuelUseUnitCost")
            rptText.Text = clsFormLabels.FuelCostPerUnit.ToUpper
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptMaxMiles")
            rptText.Text = clsFormLabels.FuelMaxMiles.ToUpper
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptMaxHours")
            rptText.Text = clsFormLabels.FuelMaxHours.ToUpper
            'initialize the variable.....
            rptText = localReport.Section2.ReportObjects.Item("rptMaxOther")
            rptText.Text = clsFormLabels.FuelMaxOther.ToUpper
        Catch ex As Exception
            'report the error
            Dim message As String = clsMessageText.ErrorMessage & ex.ToString
            Dim caption As String = clsMessageText.ErrorTitle
            MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    'This function overrides the preprocess message method of the base class so system level key commands can be handled
    Public Overrides Function PreProcessMessage(ByRef msg As System.Windows.Forms.Message) As Boolean

        'Call the method in the parent class which determines how to process key messages, example CNTR_S
        Return Me.ParentForm.PreProcessMessage(msg)

    End Function

#Region "Tutorial"

    'Property used to share the connection class with this form
    Public Property ConnectionClass() As ConnectionClass
        Set(ByVal value As ConnectionClass)
            ' The caller supplies the connection. Load and Preview both read it.
            clsConn = value
        End Set
        Get
            Return clsConn
        End Get
    End Property

    'Property used to share an MDIForm textbox which contains the tutorial text associated with each form
    Public Property TutorialTextBox() As TextBox
        Set(ByVal value As TextBox)
            txtTutorial = value
        End Set
        Get
            Return txtTutorial
        End Get
    End Property

    'Procedure used to load the properties of the form class and set the displayed property of the form class
    Private Sub LoadFormSettings()

        'set the height and width of the form class
        Me.Height = 552
        Me.Width = 743

        'set the toolbar and menustrip text strings
        Me.btnEdit.Text = clsButtonLabels.EditButton
        Me.btnPreview.Text = clsButtonLabels.PreviewButton
        Me.btnSave.Text = clsButtonLabels.SaveButton
        Me.btnUndo.Text = clsButtonLabels.UndoButton
        Me.btnHelp.Text = clsButtonLabels.HelpButton
        Me.btnEdit.ToolTipText = clsButtonLabels.EditTip
        Me.btnSave.ToolTipText = clsButtonLabels.SaveTip
        Me.btnUndo.ToolTipText = clsButtonLabels.UndoTip
        Me.btnPreview.ToolTipText = clsButtonLabels.PreviewTip

    End Sub

#End Region

#Region "Form Commands"

    ''' <summary>
    ''' Any value other than 1 puts the form into edit mode.
    ''' </summary>
    Private Sub EditCommand()

        Try

            'set to the edit mode
            FormMode = 0

        Catch ex As Exception
            'report the error
            Dim message As String = clsMessageText.ErrorMessage & ex.ToString
            Dim caption As String = clsMessageText.ErrorTitle
            MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    Private Sub SaveCommand()

        Try

            'validate all the controls on the form
            If Me.Validate = False Then Exit Sub

            'validate each of the controls on the user interface
            If Me.ValidateChildren = False Then Exit Sub

            'save the controls on the form
            SaveControls()

            'save the datat to the database
            clsData.SaveRecord()

            'set the mode for this form
            FormMode = 1

        Catch ex As Exception
            'report the error
            Dim message As String = clsMessageText.ErrorMessage & ex.ToString
            Dim caption As String = clsMessageText.ErrorTitle
            MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    ''' <summary>
    ''' The table is reverted first, and the controls are then rebound. They hold copied values and
    ''' would not refresh on their own.
    ''' </summary>
    Private Sub UndoCommand()

        Try

            'call the undo method on the table
            clsData.UndoCommand()

            'bind the data to the controls
            BindControls()

            'set the mode for this form
            FormMode = 1

        Catch ex As Exception
            'report the error
            Dim message As String = clsMessageText.ErrorMessage & ex.ToString
            Dim caption As String = clsMessageText.ErrorTitle
            MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    ''' <summary>
    ''' The report runs its own query against the database, which is why Preview is only offered in
    ''' display mode. Edits that have not been saved would not appear in it.
    ''' </summary>
    Private Sub PreviewCommand()

        'Declare constants, variables, and objects
        Dim localReportViewer As New ReportViewer
        Dim localReport As New SysCtrl01
        Dim readData As New SqlClient.SqlCommand
        Dim table As New DataTable
        Dim adapter As New SqlClient.SqlDataAdapter
        Dim sql As String

        Try
            'change the cursor to the wait cursor
            MdiParent.Cursor = Cursors.WaitCursor
            ' This assumes the form is an MDI child. MdiParent is used here and again in Finally.
            Me.Cursor = Cursors.WaitCursor

            'attach this report to the database
            localReport.SetDatabaseLogon(clsConn.SQLUserID, clsConn.SQLPassword, clsConn.DataSource, clsConn.InitialCatalog, True)

            'command associated with the adapter
            readData.Connection = clsConn.SQLConnection
            ' The command joins the connection's transaction. SqlCommand refuses to run on a
            ' connection with a pending local transaction unless that transaction is assigned.
            readData.Transaction = clsConn.SQLTransaction
            sql = "Select SystemControlTable.* From SystemControlTable Where SystemControlTable.SystemID = @SystemID;"
            readData.CommandText = sql
            ' SystemID is passed as a parameter, so only the row for this system is read.
            readData.Parameters.AddWithValue("@SystemID", clsConn.SystemID)


            'adapter associated with the command
            adapter.SelectCommand = readData
            'adapter associated with the datatable
            adapter.Fill(table)
            'dataset associated with the table 
            localReport.SetDataSource(table)

            'format the report
            FormatReport(localReport)

            'Associate the preview window with this form and pass the whole report object to the report window
            'Pass the text to be displayed in the report window title bar
            'Activate the preview window by opening the report
            localReportViewer.Owner = Me
            localReportViewer.Text = clsReportNames.SystemControlList
            localReportViewer.CrystalReport = localReport
            localReportViewer.PreviewReport()

            'release memory associated with this report
            localReportViewer = Nothing
            localReport = Nothing
            readData = Nothing
            table = Nothing
            adapter = Nothing

        Catch ex As Exception
            'report the error
            Dim message As String = clsMessageText.ErrorMessage & ex.ToString
            Dim caption As String = clsMessageText.ErrorTitle
            MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            'change the cursor back to default pointer
            Me.Cursor = Cursors.Default
            MdiParent.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub DisplayHelp()

        Try
            'change the cursor to the wait cursor
            Me.Cursor = Cursors.WaitCursor

            'display help
            Help.ShowHelp(Me, "FuelWiseHelp.chm", HelpNavigator.KeywordIndex, Me.Text)
        Catch ex As Exception
            'report the error
            Dim message As String = clsMessageText.ErrorMessage & ex.ToString
            Dim caption As String = clsMessageText.ErrorTitle
            MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            'change the cursor back to default pointer
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region

End Class
