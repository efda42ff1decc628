Imports System.Data.SqlClient
Imports FuelConnection
Imports FuelStrings
Imports FuelMainForm
Imports System.Reflection
Imports System.Threading
Imports System.Globalization

''' <summary>
''' Login dialog. It attaches the demo database if needed, signs on, checks the demo is still valid,
''' saves the choices and hands the open connection to the main form.
''' </summary>
Public Class LoginForm
    Inherits System.Windows.Forms.Form

    ' Helper classes for the connection, strings and the main form

    Dim clsConn As New ConnectionClass
    Dim clsMessageText As New MessageText
    Dim clsButtonLabels As New ButtonLabels
    Dim clsFormNames As New FormNames
    Dim clsFormLabels As New FormLabels
    ''' <summary>
    ''' Built together with the login form. This same instance gets the connection and is shown on
    ''' success.
    ''' </summary>
    Dim frmMDI As New MainForm
    Dim clsValidateDemo As New ValidateDemoClass
    Dim clsUpdateDemo As New UpdateDemoClass

    ''' <summary>
    ''' AttachDatabase runs first because it connects to master and attaches the database that
    ''' SignOn then opens. It either returns True or throws, so failures arrive in the Catch blocks
    ''' below.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Set the cursor to the hourglass as we press the OK button, so the user knows we are doing something
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Open up the SQLConnection
            If AttachDatabase() AndAlso SignOn() Then
                'Check the demo status here.
                If clsValidateDemo.DemoIsValid(clsConn.SQLConnection) = True Then
                    ' The login is hidden before UpdateDemo runs, so it is not left on screen
                    ' during the update.
                    Me.Visible = False
                    Me.Refresh()
                    ' UpdateDemo reuses the connection SignOn opened rather than opening its own.
                    clsUpdateDemo.SQLConnection = clsConn.SQLConnection
                    clsUpdateDemo.UpdateDemo()
                    ' The connection must be set before Show, so the main form has it from its
                    ' first load.
                    frmMDI.ConnectionClass = clsConn
                    frmMDI.Show()
                    Me.Close()
                Else
                    MessageBox.Show("The FuelWise Demo has expired.  Contact Example Software, Inc. at (555) 555-0100 for assistance.", _
                                                         clsMessageText.ErrorTitle, MessageBoxButtons.OK, _
                                                         MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    ' The Finally block still runs after this Exit Sub.
                    Me.Close()
                    Exit Sub
                End If
            End If
        Catch SQLExcept As SqlException
            Me.Visible = True
            MessageBox.Show(clsMessageText.ConnectionError & vbCrLf & vbCrLf & SQLExcept.ToString, clsMessageText.ErrorTitle, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Catch genException As Exception
            Me.Visible = True
            MessageBox.Show(clsMessageText.ErrorMessage & genException.ToString, clsMessageText.ErrorTitle, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            ' SignOn disables these inputs and only re-enables them after a refused sign-on. This
            ' restores them after an exception or an expired demo as well.
            Me.cmbServerName.Enabled = True
            Me.cmbCompanyName.Enabled = True
            Me.txtUserName.Enabled = True
            Me.txtPassword.Enabled = True
            Me.btnCancel.Enabled = True
            Me.btnOk.Enabled = True
            Me.chkUseSQLServerSecurity.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Handles the click event of the Cancel Button by closing the current form and shutting down the application

        Me.DialogResult = Windows.Forms.DialogResult.Abort
        ' Set after the button's own Cancel result, so the form closes with Abort.
        Me.Close()

    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Dim strCulture As String
        ' This runs after InitializeComponent, so it only affects resource lookups made later on
        ' this thread, not the designer layout already applied.
        strCulture = CultureInfo.CurrentCulture.Name
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(strCulture)
    End Sub

    Private Sub LoginForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ' Handles the LoginForm_Activated event by setting the initial focus, accept and cancel buttons for the form
        txtUserName.Focus()
        ' Set the Accept and Cancel Buttons
        Me.AcceptButton = Me.btnOk
        ' Activated fires each time the form regains focus, so focus returns to the user name
        ' every time.
        Me.CancelButton = Me.btnCancel
    End Sub

    Private Sub LoginForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Handles the closing of the form by making sure objects are cleaned up

        clsMessageText = Nothing
        clsButtonLabels = Nothing
        clsFormNames = Nothing
        clsFormLabels = Nothing
        clsValidateDemo = Nothing
        clsUpdateDemo = Nothing
        clsConn = Nothing
        frmMDI = Nothing

    End Sub

    Private Sub LoginForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Handles the LoginForm_Load event by setting default display values and filling combo boxes
        Try
            ' In case the FuelWise Login form is behind any other open windows, bring it on top
            Me.TopMost = True

            'Load combo boxes
            LoadSettings()

            'Configure the form labels
            Me.Text = clsFormNames.LogInForm
            Me.lblServerName.Text = clsFormLabels.ServerName
            Me.lblCompanyName.Text = clsFormLabels.CompanyName
            Me.lblUserName.Text = clsFormLabels.UserName
            Me.lblPassword.Text = clsFormLabels.Password
            Me.chkUseSQLServerSecurity.Text = clsFormLabels.UseSQLServerSecurity
            Me.btnOk.Text = clsButtonLabels.OkButton
            Me.btnCancel.Text = clsButtonLabels.CancelButton

            ' Letters are upper-cased as typed, so the user name goes to the server in upper case
            ' in both security modes.
            txtUserName.CharacterCasing = CharacterCasing.Upper
            txtPassword.PasswordChar = "*"c
            txtUserName.Focus()
            ' Set the version 
            Me.lblVersion.Text = clsFormLabels.Version & My.Application.Info.Version.ToString
            ' Set the copyright
            Me.lblCopyright.Text = My.Application.Info.Copyright
            Me.lblInstructions.Text = Me.clsMessageText.LoginMessage

        Catch genException As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & genException.ToString, clsMessageText.ErrorTitle, _
                               MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the server and company lists from user settings and reselects the last choices.
    ''' </summary>
    Private Sub LoadSettings()

        ' Pre-load the List boxes with data
        Dim booLocalNameMissing As Boolean = True 'Temporary variable to control flow
        Dim strItem As String  'Item to add to list

        ' Get the local server name and if it is not in the array, add it
        Dim strLocalName As String = SystemInformation.ComputerName & "\FleetWise"

        ' Upper-cased to match the names SaveSettings stores. For example "pc01\FleetWise" becomes
        ' "PC01\FLEETWISE".
        strLocalName = strLocalName.ToUpper

        If IsNothing(My.Settings.ServerNames) = False Then

            For Each strItem In My.Settings.ServerNames
                cmbServerName.Items.Add(strItem)
                If strItem = My.Settings.LastServer Then
                    cmbServerName.Text = strItem
                End If
            Next


            ' The flag starts True, meaning the local name still has to be added, and turns False
            ' once it is found. When no server names are saved it stays True.
            For Each strItem In My.Settings.ServerNames
                If strLocalName = strItem Then
                    booLocalNameMissing = False
                End If
            Next
        End If

        If booLocalNameMissing Then
            cmbServerName.Items.Add(strLocalName)
            cmbServerName.Text = strLocalName
        Else
            ' When no saved last server matched, the first entry is selected.
            If cmbServerName.Text = Space(0) And cmbServerName.Items.Count > 0 Then
                cmbServerName.SelectedIndex = 0
            End If
        End If

        If IsNothing(My.Settings.CompanyNames) = False Then
            For Each strItem In My.Settings.CompanyNames
                cmbCompanyName.Items.Add(strItem)
                If strItem = My.Settings.LastCompany Then
                    cmbCompanyName.Text = strItem
                End If
            Next
        Else
            ' With no saved companies there is a single default entry, which the check below
            ' selects.
            cmbCompanyName.Items.Add("[DEFAULT]")
        End If
        ' When no saved last company matched, the first entry is selected.
        If cmbCompanyName.Text = Space(0) And cmbCompanyName.Items.Count > 0 Then
            cmbCompanyName.SelectedIndex = 0
        End If

        ' Set the Use SQL Server Security to previous state
        Me.chkUseSQLServerSecurity.Checked = My.Settings.UseSQLServerSecurity

    End Sub

    ''' <summary>
    ''' Replaces the saved lists with the current combo items and remembers the current choices. It
    ''' is called only after a successful sign-on.
    ''' </summary>
    Private Sub SaveSettings()

        Dim strItem As String 'Item to Store
        Dim strLastServer As String 'Current Server
        Dim strLastName As String 'Company Name
        Dim systemCollection As Collections.Specialized.StringCollection 'Collection of items to store
        Dim booItemFound As Boolean 'Is Item in store.

        'Gather the current selected server
        strLastServer = cmbServerName.Text
        strLastName = cmbCompanyName.Text

        'Make new storage collection
        systemCollection = New System.Collections.Specialized.StringCollection

        ' Convert the selected items to the proper case
        strLastServer = strLastServer.Trim.ToUpper
        strLastName = strLastName.Trim.ToUpper

        ' Store the server names
        booItemFound = False
        ' Blank items are skipped and the rest are trimmed and upper-cased. Duplicates are kept,
        ' so "srv" and "SRV" are both stored as "SRV".
        For Each strItem In cmbServerName.Items
            If strItem <> Space(0) Then
                strItem = strItem.Trim.ToUpper
                systemCollection.Add(strItem)
                If strItem = strLastServer Then booItemFound = True
            End If
        Next

        ' Add current item to store if it is not in the store
        If booItemFound = False Then systemCollection.Add(strLastServer)
        ' An empty selection is not in the list, so it is also added and remembered as LastServer.
        My.Settings.ServerNames = systemCollection
        My.Settings.LastServer = strLastServer

        'Store Company Data
        booItemFound = False
        systemCollection = New System.Collections.Specialized.StringCollection
        For Each strItem In cmbCompanyName.Items
            If strItem <> Space(0) Then
                strItem = strItem.Trim.ToUpper
                systemCollection.Add(strItem)
                If strItem = strLastName Then booItemFound = True
            End If
        Next

        If booItemFound = False Then systemCollection.Add(strLastName)
        My.Settings.CompanyNames = systemCollection
        My.Settings.LastCompany = strLastName

        ' Store the last setting for the UseSQLServerSecurity
        My.Settings.UseSQLServerSecurity = Me.chkUseSQLServerSecurity.Checked

        ' Write the settings to disk
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Returns True only when OpenSQLConnection reports success. On failure it clears or reloads
    ''' the offending fields and puts focus on them.
    ''' </summary>
    Private Function SignOn() As Boolean

        ' Signs a user on to the system by passing the connection string information to the Connection class
        ' This just determines if the sign on is good, not that they have security access
        ' This sub-routine first checks to see if the Server Name, Company Name (a database name on the Server Name), 
        ' User Name and Password combination are good.  If the Server and Company are good, we then proceed to filling
        ' the data control property of the Connection Class.

        Dim intErrorInd As Integer = 0
        ' Variable to determine where to set focus at termination
        '     - intErrorInd = 1 focus on Server Name 
        '     - intErrorInd = 2 focus on Company Name
        '     - intErrorInd = 3 focus on User Name

        SignOn = True


        ' Disable the fields on the form
        Me.cmbServerName.Enabled = False
        Me.cmbCompanyName.Enabled = False
        Me.txtUserName.Enabled = False
        Me.txtPassword.Enabled = False
        Me.btnCancel.Enabled = False
        Me.btnOk.Enabled = False
        Me.chkUseSQLServerSecurity.Enabled = False
        ' Repaints the disabled state before the blocking connection call below.
        Me.Refresh()

        ' Set properties on the Fuel Connection Class
        clsConn.ServerName = cmbServerName.Text
        ' The raw combo and text values are passed here. Only the saved settings are trimmed and
        ' upper-cased.
        clsConn.CompanyName = cmbCompanyName.Text
        clsConn.UserName = txtUserName.Text
        clsConn.Password = txtPassword.Text
        clsConn.UseSQLServerSecurity = Me.chkUseSQLServerSecurity.Checked
        ' Any return value not listed below counts as success, so a new failure code must be added
        ' here.
        Select Case clsConn.OpenSQLConnection()

            Case ConnectionErrors.BadCompanyName
                ' Company Name is invalid
                intErrorInd = 2
                ' The company list is replaced by the names the connection class supplies.
                cmbCompanyName.Items.Clear()
                ' Load the combo box from the collection in the connection class

                For Each strCompany As String In clsConn.CompanyNames
                    cmbCompanyName.Items.Add(strCompany)
                Next

                ' Set the selected index to row zero
                cmbCompanyName.SelectedIndex = 0
                SignOn = False

            Case ConnectionErrors.BadPassword
                ' User Name or Password not accepted
                txtPassword.Text = Space(0)
                txtUserName.Text = Space(0)
                intErrorInd = 3
                SignOn = False


            Case ConnectionErrors.BadServerName
                ' Failed SQL Connection - Server Name Invalid
                intErrorInd = 1
                SignOn = False


            Case ConnectionErrors.BadUserName
                ' User Name or Password not accepted
                txtPassword.Text = Space(0)
                txtUserName.Text = Space(0)
                intErrorInd = 3
                SignOn = False


            Case Else
                ' Signon is successful
                SignOn = True


        End Select

        If SignOn Then
            ' We are signing on successfully so open up the application 
            clsConn.BasicSystem = True
            clsConn.NetworkSystem = True
            clsConn.FuelPumpKey = Space(0)

            ' Write settings to disk
            SaveSettings()


        Else

            ' Re-enable the fields on the form
            Me.cmbServerName.Enabled = True
            Me.cmbCompanyName.Enabled = True
            Me.txtUserName.Enabled = True
            Me.txtPassword.Enabled = True
            Me.btnCancel.Enabled = True
            Me.btnOk.Enabled = True
            Me.chkUseSQLServerSecurity.Enabled = True

            ' Failed Sign on so set focus
            Select Case intErrorInd
                Case 1
                    ' Failed SQL Connection - Server Name invalid
                    cmbServerName.Focus()

                Case 2
                    ' Company Name is Invalid
                    cmbCompanyName.Focus()

                Case 3
                    ' User Name is Invalid
                    txtUserName.Focus()

                Case Else
                    ' Set the focus to the User Name 
                    txtUserName.Focus()

            End Select

            Me.Refresh()
            Me.BringToFront()

        End If

    End Function

    ''' <summary>
    ''' Connects to master with the chosen security mode and attaches the data files if the database
    ''' is not yet listed. It never returns False. Connection or attach failures throw.
    ''' </summary>
    Private Function AttachDatabase() As Boolean

        ' Attach the data base from the data and log files if it is not attached yet

        Dim strNetworkFileName As String 'Location of the FuelWiseVB.mdf file
        Dim strLogFileName As String ' Location of the FuelWiseVB_LOG.LDF file
        Dim objSQLConnection As New SqlConnection
        Dim objSQLConnectionStringBuilder As New SqlConnectionStringBuilder
        Dim objSQLCommand As New SqlCommand
        Dim objResults As Object 'File location result
        Dim strAssemblyFullName As String

        'Find the .mdf and .ldf files names and locations
        strAssemblyFullName = Assembly.GetExecutingAssembly.Location.ToUpper

        ' Set to empty string to take out junk characters
        strNetworkFileName = Space(0)
        strLogFileName = Space(0)

        'Set up the file locations
        strNetworkFileName = strAssemblyFullName.Replace("FUELWISEDEMO.EXE", "FuelWiseVB.MDF")
        strLogFileName = strAssemblyFullName.Replace("FUELWISEDEMO.EXE", "FuelWiseVB_LOG.LDF")

        'Build SQL Connection String
        If Me.chkUseSQLServerSecurity.Checked = False Then
            ' Using NT Security
            objSQLConnectionStringBuilder.DataSource = Me.cmbServerName.Text
            ' Master is used because the demo database may not exist yet.
            objSQLConnectionStringBuilder.InitialCatalog = "Master"
            objSQLConnectionStringBuilder.IntegratedSecurity = True
            objSQLConnectionStringBuilder.ApplicationName = My.Application.Info.AssemblyName
            objSQLConnectionStringBuilder.PersistSecurityInfo = True
        Else
            ' Using SQL Server Security
            objSQLConnectionStringBuilder.DataSource = Me.cmbServerName.Text
            objSQLConnectionStringBuilder.InitialCatalog = "Master"
            objSQLConnectionStringBuilder.IntegratedSecurity = False
            ' The same login performs the attach, so in this mode it needs rights to attach
            ' databases.
            objSQLConnectionStringBuilder.UserID = txtUserName.Text
            objSQLConnectionStringBuilder.Password = txtPassword.Text
            objSQLConnectionStringBuilder.ApplicationName = My.Application.Info.AssemblyName
            objSQLConnectionStringBuilder.PersistSecurityInfo = True
        End If

        objSQLConnection.ConnectionString = objSQLConnectionStringBuilder.ConnectionString

        Try
        ' Open the SQL Connection
        objSQLConnection.Open()

        objSQLCommand.Connection = objSQLConnection

        ' See if the FuelWiseVB data base has been attached to the SQL database.
        objSQLCommand.CommandText = "Select Name From SysDatabases Where Name = 'FuelWiseVB'"
        ' ExecuteScalar gives Nothing when no row matches, which is the case tested below.
        objResults = objSQLCommand.ExecuteScalar()

        If IsNothing(objResults) Then
            ' FuelWiseVB is NOT attached.  Let's do it.
            objSQLCommand.Connection = objSQLConnection

            ' Only the file paths are parameters. The database name is fixed in the text.
            objSQLCommand.CommandText = "EXEC sp_attach_db @dbname = N'FuelWiseVB', @filename1 = @NetworkFileName, @filename2 = @LogFileName ;"
            objSQLCommand.Parameters.AddWithValue("@NetworkFileName", strNetworkFileName)
            objSQLCommand.Parameters.AddWithValue("@LogFileName", strLogFileName)
            objSQLCommand.ExecuteNonQuery()

        End If

        Return True

        Finally
            objSQLCommand.Dispose()
            objSQLConnection.Dispose()
        End Try

    End Function

End Class
