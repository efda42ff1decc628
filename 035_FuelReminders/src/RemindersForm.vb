' Shows three reminder areas (maintenance tasks, employee licenses and vehicle licenses), each
' with a summary row in a top panel and a detail control in the lower panel. The caller must set
' ConnectionClass before the form loads, because Load passes that connection to the system control
' table and to each detail control's Initialize. Each link works as a toggle: clicking it shows or
' hides its own control, hides the other two and resets their link text. The detail controls raise
' RefreshMessage, which copies their DetailMessage into the summary row and bolds the row while
' RequiresAction is true. Window size is stored in My.Settings between uses and is never allowed
' below 800 by 600.
Option Explicit On

Imports FuelStrings
Imports FuelSharedCmds
Imports FuelUnitLicenseCtrl
Imports FuelEmployeeCtrl
Imports FuelBackupCtrl
Imports FuelConnection

Public Class RemindersForm

    'create instances of classes
    'connection class to handle connection to the database
    Private clsConn As ConnectionClass
    ''' <summary>
    ''' Gets the shared connection in Load before its record is fetched.
    ''' </summary>
    Private clsSystem As New SystemControlTable
    ''' <summary>
    ''' Supplies the caption, label and error texts; the link handlers compare link text with
    ''' ShowDetailLabel, so a link's text is its only show/hide state.
    ''' </summary>
    Private clsFormNames As New FormNames
    Private clsFormLabels As New FormLabels
    Private clsMessageText As New MessageText

    ' Min size the form can be set to
    Private minWidth As Integer = 800
    ''' <summary>
    ''' These minimums are applied both when saved settings are loaded and after every user resize.
    ''' </summary>
    Private minHeight As Integer = 600

    Private Sub RemindersForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Settings are saved before the helper references are cleared; only the references are
        ' released here, and no close call is made on the connection.
        SaveSettings()
        clsConn = Nothing
        clsSystem = Nothing
        clsFormNames = Nothing
        clsFormLabels = Nothing
        clsMessageText = Nothing
    End Sub

    Private Sub RemindersForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The wait cursor is put back in the Finally block, so it is restored even when setup
            ' throws.
            Me.Cursor = Cursors.WaitCursor
            Me.Text = clsFormNames.RemindersForm
            'get size settings from last time form was used
            LoadFormSettings()

            'Set up summary panel
            lblInstructions.Text = clsFormLabels.GeneralInstructionsLabel
            lblInstructions.TextAlign = ContentAlignment.MiddleLeft

            ' Set up the form regions
            panelSummary.Parent = Me
            ' The summary panel is docked to the top at a fixed 160 pixels, and panelDetail fills
            ' the space that is left below it.
            panelSummary.Dock = DockStyle.Top
            panelSummary.Height = 160
            panelSummary.BackColor = SystemColors.Info

            panelDetail.Parent = Me
            panelDetail.Dock = DockStyle.Fill
            panelDetail.BackColor = SystemColors.Info

            ' Set up the summary table 
            tableSummary.ColumnStyles(0).SizeType = SizeType.Absolute
            ' The first column is fixed at 280 and the link column at 100, and the 100 percent
            ' middle column takes whatever remains, e.g. an 800 pixel wide table leaves about 420
            ' for the detail text.
            tableSummary.ColumnStyles(0).Width = 280
            tableSummary.ColumnStyles(1).SizeType = SizeType.Percent
            tableSummary.ColumnStyles(1).Width = 100
            tableSummary.ColumnStyles(2).SizeType = SizeType.Absolute
            tableSummary.ColumnStyles(2).Width = 100

            lblMaintenanceSummary.TextAlign = ContentAlignment.MiddleLeft
            lblMaintenanceDetail.TextAlign = ContentAlignment.MiddleLeft
            linkMaintenance.TextAlign = ContentAlignment.MiddleCenter

            lblEmployeeLicenseSummary.TextAlign = ContentAlignment.MiddleLeft
            lblEmployeeLicenseDetail.TextAlign = ContentAlignment.MiddleLeft
            linkEmployeeLicense.TextAlign = ContentAlignment.MiddleCenter

            lblVehicleLicenseSummary.TextAlign = ContentAlignment.MiddleLeft
            lblVehicleLicenseDetail.TextAlign = ContentAlignment.MiddleLeft
            linkVehicleLicense.TextAlign = ContentAlignment.MiddleCenter

            'Set up summary titles 
            lblMaintenanceSummary.Text = clsFormLabels.MaintenanceTasksLabel
            lblEmployeeLicenseSummary.Text = clsFormLabels.EmployeeLicenseTitle
            lblVehicleLicenseSummary.Text = clsFormLabels.VehicleLicenseTitle

            'Get the values from the system control table
            clsSystem.ConnectionClass = clsConn
            ' The connection must be assigned before the record is requested, so keep these two
            ' lines in this order.
            clsSystem.GetSystemControlRecord()

            ' Set up the link labels
            linkMaintenance.Text = clsFormLabels.ShowDetailLabel
            ' Every link starts with ShowDetailLabel, so the first click on any link takes the
            ' show branch of its handler.
            linkEmployeeLicense.Text = clsFormLabels.ShowDetailLabel
            linkVehicleLicense.Text = clsFormLabels.ShowDetailLabel

            ' Set up the detail controls and windows
            ' Make sure to initialize standard reminder controls BEFORE setting up the 
            ' summary labels
            ctrlMaintenanceTasks.Visible = False
            ' All three detail controls are placed in panelDetail and docked to fill it, so they
            ' overlap; which one is seen depends only on Visible and z-order.
            ctrlMaintenanceTasks.Parent = panelDetail
            ctrlMaintenanceTasks.Dock = DockStyle.Fill
            ctrlMaintenanceTasks.Visible = False
            ctrlMaintenanceTasks.Initialize(clsConn)
            lblMaintenanceDetail.Text = ctrlMaintenanceTasks.DetailMessage
            ctrlMaintenanceTasks.SendToBack()

            ctrlVehicleLicenses.Visible = False
            ctrlVehicleLicenses.Parent = panelDetail
            ctrlVehicleLicenses.Dock = DockStyle.Fill
            ctrlVehicleLicenses.Visible = False
            ctrlVehicleLicenses.Initialize(clsConn)
            lblVehicleLicenseDetail.Text = ctrlVehicleLicenses.DetailMessage
            ctrlVehicleLicenses.SendToBack()

            ctrlEmployeeLicenses.Visible = False
            ctrlEmployeeLicenses.Parent = panelDetail
            ctrlEmployeeLicenses.Dock = DockStyle.Fill
            ctrlEmployeeLicenses.Visible = False
            ctrlEmployeeLicenses.Initialize(clsConn)
            lblEmployeeLicenseDetail.Text = ctrlEmployeeLicenses.DetailMessage
            ctrlEmployeeLicenses.SendToBack()

        Catch ex As Exception
            ' The full exception text, including its stack trace, is appended to the general error
            ' message.
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, _
                clsMessageText.ErrorTitle, MessageBoxButtons.OK, _
                MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub RemindersForm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' The clamp runs once the user finishes moving or resizing, not on every size change.
        CheckMinFormSize()
    End Sub


    Private Sub linkVehicleLicense_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkVehicleLicense.LinkClicked
        Try
            ' A link still reading ShowDetailLabel means its panel is closed; only this handler
            ' calls a selection method (SelectUnitLicenses) on its control each time it opens.
            If linkVehicleLicense.Text = clsFormLabels.ShowDetailLabel Then
                ctrlVehicleLicenses.SelectUnitLicenses()
                ctrlVehicleLicenses.Visible = True
                ctrlVehicleLicenses.Enabled = True
                ctrlVehicleLicenses.BringToFront()
                linkVehicleLicense.Text = clsFormLabels.HideDetailMessage
            Else
                ' Closing also disables the control, so a hidden panel cannot take focus or input.
                ctrlVehicleLicenses.Visible = False
                ctrlVehicleLicenses.Enabled = False
                ctrlVehicleLicenses.SendToBack()
                linkVehicleLicense.Text = clsFormLabels.ShowDetailLabel
            End If
            ' Make sure all other detail panels are hidden
            ctrlMaintenanceTasks.Visible = False
            ctrlMaintenanceTasks.Enabled = False
            ctrlMaintenanceTasks.SendToBack()

            ctrlEmployeeLicenses.Visible = False
            ctrlEmployeeLicenses.Enabled = False
            ctrlEmployeeLicenses.SendToBack()
            ' The other links are reset so that their next click opens their panel rather than
            ' trying to close it.
            linkEmployeeLicense.Text = clsFormLabels.ShowDetailLabel

            linkMaintenance.Text = clsFormLabels.ShowDetailLabel
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, _
                clsMessageText.ErrorTitle, MessageBoxButtons.OK, _
                MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub linkEmployeeLicense_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkEmployeeLicense.LinkClicked
        Try
            ' This follows the same toggle pattern as the vehicle link, but no selection call is
            ' made before showing the control.
            If linkEmployeeLicense.Text = clsFormLabels.ShowDetailLabel Then
                ctrlEmployeeLicenses.Visible = True
                ctrlEmployeeLicenses.Enabled = True
                ctrlEmployeeLicenses.BringToFront()
                linkEmployeeLicense.Text = clsFormLabels.HideDetailMessage
            Else
                ctrlEmployeeLicenses.Visible = False
                ctrlEmployeeLicenses.Enabled = False
                ctrlEmployeeLicenses.SendToBack()
                linkEmployeeLicense.Text = clsFormLabels.ShowDetailLabel
            End If
            ' Make sure all other detail panels are hidden
            ctrlMaintenanceTasks.Visible = False
            ctrlMaintenanceTasks.Enabled = False
            ctrlMaintenanceTasks.SendToBack()

            ctrlVehicleLicenses.Visible = False
            ctrlVehicleLicenses.Enabled = False
            ctrlVehicleLicenses.SendToBack()
            linkVehicleLicense.Text = clsFormLabels.ShowDetailLabel

            linkMaintenance.Text = clsFormLabels.ShowDetailLabel
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, _
                clsMessageText.ErrorTitle, MessageBoxButtons.OK, _
                MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub linkMaintenance_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkMaintenance.LinkClicked
        Try
            ' This is the same toggle for maintenance tasks; afterwards both license panels are
            ' hidden and their links reset.
            If linkMaintenance.Text = clsFormLabels.ShowDetailLabel Then
                ctrlMaintenanceTasks.Visible = True
                ctrlMaintenanceTasks.Enabled = True
                ctrlMaintenanceTasks.BringToFront()
                linkMaintenance.Text = clsFormLabels.HideDetailMessage
            Else
                ctrlMaintenanceTasks.Visible = False
                ctrlMaintenanceTasks.Enabled = False
                ctrlMaintenanceTasks.SendToBack()
                linkMaintenance.Text = clsFormLabels.ShowDetailLabel
            End If
            ' Make sure all other detail panels are hidden
            ctrlEmployeeLicenses.Visible = False
            ctrlEmployeeLicenses.Enabled = False
            ctrlEmployeeLicenses.SendToBack()

            ctrlVehicleLicenses.Visible = False
            ctrlVehicleLicenses.Enabled = False
            ctrlVehicleLicenses.SendToBack()
            linkEmployeeLicense.Text = clsFormLabels.ShowDetailLabel
            linkVehicleLicense.Text = clsFormLabels.ShowDetailLabel

        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, _
                clsMessageText.ErrorTitle, MessageBoxButtons.OK, _
                MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    ''' <summary>
    ''' This must be set before the form loads, because Load passes clsConn to clsSystem and to all
    ''' three detail controls.
    ''' </summary>
    Public Property ConnectionClass() As ConnectionClass
        Get
            Return clsConn
        End Get
        Set(ByVal value As ConnectionClass)
            clsConn = value
        End Set
    End Property

    Private Sub ctrlMaintenanceTasks_RefreshMessage() Handles ctrlMaintenanceTasks.RefreshMessage
        lblMaintenanceDetail.Text = ctrlMaintenanceTasks.DetailMessage
        ' RequiresAction bolds both labels of the row; each change builds a new Font from the
        ' current one, changing only the style.
        If ctrlMaintenanceTasks.RequiresAction Then
            lblMaintenanceSummary.Font = New Font(lblMaintenanceSummary.Font, FontStyle.Bold)
            lblMaintenanceDetail.Font = New Font(lblMaintenanceDetail.Font, FontStyle.Bold)
        Else
            lblMaintenanceSummary.Font = New Font(lblMaintenanceSummary.Font, FontStyle.Regular)
            lblMaintenanceDetail.Font = New Font(lblMaintenanceDetail.Font, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' The same refresh pattern is used for the vehicle license row.
    ''' </summary>
    Private Sub ctrlVehicleLicenses_RefreshMessage() Handles ctrlVehicleLicenses.RefreshMessage
        lblVehicleLicenseDetail.Text = ctrlVehicleLicenses.DetailMessage
        If ctrlVehicleLicenses.RequiresAction Then
            lblVehicleLicenseSummary.Font = New Font(lblVehicleLicenseSummary.Font, FontStyle.Bold)
            lblVehicleLicenseDetail.Font = New Font(lblVehicleLicenseDetail.Font, FontStyle.Bold)
        Else
            lblVehicleLicenseSummary.Font = New Font(lblVehicleLicenseSummary.Font, FontStyle.Regular)
            lblVehicleLicenseDetail.Font = New Font(lblVehicleLicenseDetail.Font, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' The same refresh pattern is used for the employee license row.
    ''' </summary>
    Private Sub ctrlEmployeeLicenses_RefreshMessage() Handles ctrlEmployeeLicenses.RefreshMessage
        lblEmployeeLicenseDetail.Text = ctrlEmployeeLicenses.DetailMessage
        If ctrlEmployeeLicenses.RequiresAction Then
            lblEmployeeLicenseSummary.Font = New Font(lblEmployeeLicenseSummary.Font, FontStyle.Bold)
            lblEmployeeLicenseDetail.Font = New Font(lblEmployeeLicenseDetail.Font, FontStyle.Bold)
        Else
            lblEmployeeLicenseSummary.Font = New Font(lblEmployeeLicenseSummary.Font, FontStyle.Regular)
            lblEmployeeLicenseDetail.Font = New Font(lblEmployeeLicenseDetail.Font, FontStyle.Regular)
        End If
    End Sub
    
    'load size from last use
    Private Sub LoadFormSettings()
        ' The form is always placed at the top-left corner; only width and height come from the
        ' saved settings.
        Me.Left = 0
        Me.Top = 0
        Me.Width = My.Settings.frmRemindersWidth
        Me.Height = My.Settings.frmRemindersHeight
        ' A stored size below the minimums is raised, e.g. 640 by 480 becomes 800 by 600.
        CheckMinFormSize()
    End Sub

    'save size for next use
    Private Sub SaveSettings()
        ' The size is stored only in Normal state, so closing while maximized or minimized keeps
        ' the previously saved size, though Save still runs.
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.frmRemindersHeight = Me.Height
            My.Settings.frmRemindersWidth = Me.Width
        End If

        My.Settings.Save()
    End Sub

    ' Check for minimum form size
    Private Sub CheckMinFormSize()
        ' Each dimension is checked on its own, e.g. 1024 by 500 becomes 1024 by 600.
        If Me.Width < minWidth Then
            Me.Width = minWidth
        End If
        If Me.Height < minHeight Then
            Me.Height = minHeight
        End If
    End Sub

End Class
