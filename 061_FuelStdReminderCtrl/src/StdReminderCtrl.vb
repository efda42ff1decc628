Imports FuelConnection
Imports FuelStrings
Imports FuelSharedCmds

'************************************************************************************
'* Standard reminder control: base of the detail panels of the reminders window.
'* Classes that inherit.
'*   EmployeeLicenseCtrl
'*   UnitLicenseCtrl
'*   MaintenanceCtrl
'************************************************************************************
Partial Public Class StdReminderCtrl

    ''' <summary>
    ''' Reference to the current connection, set by Initialize.
    ''' </summary>
    Private clsConn As ConnectionClass

    Protected clsMessageText As MessageText = New MessageText
    Protected clsButtonLabels As ButtonLabels = New ButtonLabels
    Protected clsFormLabels As FormLabels = New FormLabels
    Protected clsSortOrders As SortOrders = New SortOrders
    Protected clsColumns As SetBrowseColumns = New SetBrowseColumns

    Private intCount As Integer = 0
    Private strDetailMessage As String = Space(0)
    Private bRequiresAction As Boolean = False

    ' Values of the company's SystemControlTable row, read by ExecuteSysCtrlSelect.
    Private intLicenseExpirationDays As Integer = 0
    Private intVehicleLicenseDays As Integer = 0
    Private intBackupDays As Integer = 0
    Private intShrinkDays As Integer = 0
    Private dLastBackupDate As Date = Now
    Private dLastShrinkDate As Date = Now

    ''' <summary>
    ''' Raised by UpdateMessage: the inherited class sets DetailMessage and RequiresAction.
    ''' </summary>
    Protected Event CreateMessages()

    ''' <summary>
    ''' Raised by Initialize: the inherited class selects its records and sets Count.
    ''' </summary>
    Protected Event ExecuteSQL()

    ''' <summary>
    ''' Raised by Initialize: the inherited class adds the columns of its grid.
    ''' </summary>
    Protected Event CreateGrid()

    ''' <summary>
    ''' Raised after the messages are rebuilt, so the owner can show them.
    ''' </summary>
    Public Event RefreshMessage()

    ''' <summary>
    ''' Reads the system control values, builds the grid, selects the records and builds the
    ''' messages.
    ''' </summary>
    Public Sub Initialize(ByVal conn As ConnectionClass)
        Try
            clsConn = conn
            ExecuteSysCtrlSelect()
            RaiseEvent CreateGrid()
            RaiseEvent ExecuteSQL()
            UpdateMessage()
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the messages and tells the owner.
    ''' </summary>
    Public Sub UpdateMessage()
        RaiseEvent CreateMessages()
        RaiseEvent RefreshMessage()
    End Sub

    ''' <summary>
    ''' Reads the reminder values from the SystemControlTable row of the current company.
    ''' </summary>
    Public Sub ExecuteSysCtrlSelect()
        Dim clsSystem As New SystemControlTable

        clsSystem.ConnectionClass = clsConn
        clsSystem.GetSystemControlRecord()
        intLicenseExpirationDays = clsSystem.EmployeeLicenseExpires
        intVehicleLicenseDays = clsSystem.VehicleLicenseExpires
        intBackupDays = clsSystem.BackupDays
        intShrinkDays = clsSystem.CompactDays
        dLastBackupDate = clsSystem.LastBackupDate
        dLastShrinkDate = clsSystem.LastCompactDate
        clsSystem = Nothing
    End Sub

    ''' <summary>
    ''' Used to set the basic data grid values for the grid of the inherited class.
    ''' </summary>
    Protected Sub SetBasicDataGrid(ByVal dgGrid As DataGridView)
        Try
            Dim dgStyle As New DataGridViewCellStyle

            dgGrid.AllowUserToOrderColumns = False
            dgGrid.AllowUserToResizeColumns = True
            dgGrid.AllowUserToResizeRows = False
            dgGrid.AllowUserToAddRows = False
            dgGrid.AllowUserToDeleteRows = False
            dgGrid.BorderStyle = BorderStyle.Fixed3D
            dgGrid.CellBorderStyle = DataGridViewCellBorderStyle.Sunken
            dgGrid.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised
            dgGrid.GridColor = Color.Blue
            dgGrid.AutoGenerateColumns = False
            dgGrid.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            dgGrid.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
            dgGrid.ScrollBars = ScrollBars.Both
            dgGrid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgStyle.BackColor = Color.LightGray
            dgGrid.AlternatingRowsDefaultCellStyle = dgStyle
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Public Property ConnectionClass() As ConnectionClass
        Get
            Return clsConn
        End Get
        Set(ByVal value As ConnectionClass)
            clsConn = value
        End Set
    End Property

    ''' <summary>
    ''' Number of records needing action, set by the inherited class.
    ''' </summary>
    Public Property Count() As Integer
        Get
            Return intCount
        End Get
        Set(ByVal value As Integer)
            intCount = value
        End Set
    End Property

    Public Property DetailMessage() As String
        Get
            Return strDetailMessage
        End Get
        Set(ByVal value As String)
            strDetailMessage = value
        End Set
    End Property

    Public Property RequiresAction() As Boolean
        Get
            Return bRequiresAction
        End Get
        Set(ByVal value As Boolean)
            bRequiresAction = value
        End Set
    End Property

    Public ReadOnly Property LicenseExpirationDays() As Integer
        Get
            Return intLicenseExpirationDays
        End Get
    End Property

    Public ReadOnly Property VehicleLicenseDays() As Integer
        Get
            Return intVehicleLicenseDays
        End Get
    End Property

    Public ReadOnly Property BackupDays() As Integer
        Get
            Return intBackupDays
        End Get
    End Property

    Public ReadOnly Property ShrinkDays() As Integer
        Get
            Return intShrinkDays
        End Get
    End Property

    Public ReadOnly Property LastBackupDate() As Date
        Get
            Return dLastBackupDate
        End Get
    End Property

    Public ReadOnly Property LastShrinkDate() As Date
        Get
            Return dLastShrinkDate
        End Get
    End Property

End Class
