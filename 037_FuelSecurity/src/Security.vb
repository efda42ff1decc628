' A Windows form that grants or revokes SQL Server access for the FuelWiseVB database. Each of the
' four action buttons follows the same path. It opens a fresh connection from the server and
' credential fields, runs system stored procedures through the shared cnSQL connection, and then
' shows either a success message or the exception text. The server and domain names are saved to
' user settings only when every step succeeds. Windows logins are built from the domain and user
' boxes, while the SQL Server path uses one fixed login name.
Option Explicit On
Option Strict On
Imports System.Data.SqlClient
Public Class Security

    ''' <summary>
    ''' The catalog name is used as the connection's initial catalog. CreateNewUser and
    ''' CreateFuelWiseUser repeat it as a literal default database, so all three must change
    ''' together.
    ''' </summary>
    Private Const conInitialCatalog As String = "FuelWiseVB"
    ''' <summary>
    ''' This connection is shared by every create and revoke routine. OpenSQLConnection replaces it
    ''' on each click, and FormClosed disposes the last one.
    ''' </summary>
    Private cnSQL As SqlClient.SqlConnection
    Private cnBuilder As New SqlConnectionStringBuilder

    ''' <summary>
    ''' Grants a Windows account access. Any exception jumps to Catch before the settings lines, so
    ''' a failed server name is never remembered.
    ''' </summary>
    Private Sub btnCreateWindowsSecurity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateWindowsSecurity.Click
        Try

            OpenSQLConnection()
            CreateNewUser()
            MessageBox.Show(My.Resources.msgSuccess, My.Resources.msgErrorTitle, MessageBoxButtons.OK, _
                            MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            My.Settings.ServerName = txtServerName.Text
            My.Settings.DomainName = txtDomainName.Text
            My.Settings.Save()
        Catch objError As Exception
            ' ToString shows the exception type, message and stack trace, not just the message.
            MessageBox.Show(objError.ToString(), My.Resources.msgErrorTitle, MessageBoxButtons.OK, _
                            MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)


        End Try

    End Sub


    ''' <summary>
    ''' SQL Server authentication path: creates one fixed login, maps it to a database user and
    ''' makes it db_owner.
    ''' </summary>
    Private Sub btnCreateSQLSecurity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateSQLSecurity.Click
        Try
            OpenSQLConnection()
            CreateFuelWiseUser()
            MessageBox.Show(My.Resources.msgSuccess, My.Resources.msgErrorTitle, MessageBoxButtons.OK, _
                            MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            My.Settings.ServerName = txtServerName.Text
            My.Settings.DomainName = txtDomainName.Text
            My.Settings.Save()

        Catch objError As Exception
            MessageBox.Show(objError.ToString(), My.Resources.msgErrorTitle, MessageBoxButtons.OK, _
                            MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        End Try

    End Sub

    ''' <summary>
    ''' Removes the Windows account that CreateNewUser granted, using the same domain and user
    ''' boxes.
    ''' </summary>
    Private Sub btnRevokeSecurity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRevokeSecurity.Click
        Try

            OpenSQLConnection()
            RevokeExistingAccess()
            MessageBox.Show(My.Resources.msgRevokeSuccess, My.Resources.msgErrorTitle, MessageBoxButtons.OK, _
                            MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            My.Settings.ServerName = txtServerName.Text
            My.Settings.DomainName = txtDomainName.Text
            My.Settings.Save()

        Catch objError As Exception

            MessageBox.Show(objError.ToString(), My.Resources.msgErrorTitle, MessageBoxButtons.OK, _
                            MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        End Try

    End Sub


    ''' <summary>
    ''' Removes the fixed SQL login created by btnCreateSQLSecurity.
    ''' </summary>
    Private Sub btnRevokeSQLSecurity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRevokeSQLSecurity.Click
        Try
            OpenSQLConnection()

            RevokeFuelWiseUser()

            MessageBox.Show(My.Resources.msgRevokeSuccess, My.Resources.msgErrorTitle, MessageBoxButtons.OK, _
                            MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            My.Settings.ServerName = txtServerName.Text
            My.Settings.DomainName = txtDomainName.Text
            My.Settings.Save()

        Catch objError As Exception

            MessageBox.Show(objError.ToString(), My.Resources.msgErrorTitle, MessageBoxButtons.OK, _
                            MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        End Try

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()


    End Sub

    Private Sub chkUseSQLServerSecurity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles chkUseSQLServerSecurity.CheckedChanged
        ' The administrator name and password are only read by OpenSQLConnection when this box is
        ' checked.
        txtSysAdminName.Enabled = chkUseSQLServerSecurity.Checked
        txtPassword.Enabled = chkUseSQLServerSecurity.Checked

    End Sub

    Private Sub txtServerName_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtServerName.Validated
        ' An empty domain defaults to the server name. For example, server "SRV01" with a blank
        ' domain gives "SRV01", so a later login becomes "SRV01\jane", a machine-local account.
        If txtDomainName.Text = Space(0) Then
            txtDomainName.Text = txtServerName.Text
        End If

    End Sub

    Private Sub Security_FormClosed(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                                    Handles MyBase.FormClosed

        ' Releases the last connection opened by any button.
        If cnSQL IsNot Nothing Then cnSQL.Dispose()
        cnSQL = Nothing
        cnBuilder = Nothing


    End Sub

    Private Sub Security_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.frmCreateSecurity


        lblInstructions.Text = My.Resources.lblInstructions
        lblServerName.Text = My.Resources.lblServerName
        lblDomainName.Text = My.Resources.lblDomain
        lblSysAdminName.Text = My.Resources.lblSysAdminName
        lblPassword.Text = My.Resources.lblPassword
        lblUseSQLServerSecurity.Text = My.Resources.lblUseSQLServerSecurity
        lblNewUserLogin.Text = My.Resources.lblNewWindowsLogin
        chkUseSQLServerSecurity.Text = My.Resources.lblYes
        lblVersion.Text = My.Resources.lblVersion & My.Application.Info.Version.ToString
        btnCancel.Text = My.Resources.btnCancel
        btnCreateSQLSecurity.Text = My.Resources.btnCreateSQLServerSecurity
        btnCreateWindowsSecurity.Text = My.Resources.btnCreateWindowsSecurity
        btnRevokeSecurity.Text = My.Resources.btnRevokeWindowsSecurity
        btnRevokeSQLSecurity.Text = My.Resources.btnRevokeSQLSecurity
        ' The credential boxes start disabled and are only enabled by the checkbox handler.
        txtSysAdminName.Enabled = False
        txtPassword.Enabled = False
        ' Restores the server and domain from the last successful action.
        txtServerName.Text = My.Settings.ServerName
        txtDomainName.Text = My.Settings.DomainName

        lblCopyright.Text = My.Application.Info.Copyright

    End Sub

    ''' <summary>
    ''' Integrated security is used when the checkbox is clear; otherwise the trimmed user ID and
    ''' password are used. The server name is taken as typed, without trimming.
    ''' </summary>
    Private Sub OpenSQLConnection()
        Dim cnBuilder As New SqlConnectionStringBuilder
        'setup the connection string
        cnBuilder.ApplicationName = "FuelWise VB"
        cnBuilder.InitialCatalog = conInitialCatalog
        If chkUseSQLServerSecurity.Checked = False Then
            cnBuilder.IntegratedSecurity = True
            cnBuilder.PersistSecurityInfo = True
        Else
            cnBuilder.IntegratedSecurity = False
            cnBuilder.PersistSecurityInfo = True
            cnBuilder.UserID = txtSysAdminName.Text.Trim
            cnBuilder.Password = txtPassword.Text.Trim
        End If

        cnBuilder.DataSource = txtServerName.Text
        ' The previous connection is disposed before replacement, so repeated clicks do not leave
        ' connections open.
        If cnSQL IsNot Nothing Then cnSQL.Dispose()
        cnSQL = New SqlClient.SqlConnection
        cnSQL.ConnectionString = cnBuilder.ConnectionString
        ' Open throws on a bad server or bad credentials, and the caller then skips every
        ' remaining step.
        cnSQL.Open()
        cnBuilder = Nothing
    End Sub

    ''' <summary>
    ''' The order matters. The login must exist before sp_adduser maps it into the current database,
    ''' and the user must exist before it can join a role. If the login already exists, the first
    ''' call throws and nothing else runs.
    ''' </summary>
    Private Sub CreateFuelWiseUser()

        Dim cmdGrantLogin As New SqlCommand

        cmdGrantLogin.Connection = cnSQL

        ' The third argument sets the login's default database.
        cmdGrantLogin.CommandText = "sp_addlogin 'FuelWise', 'PASSWORD_PLACEHOLDER', 'FuelWiseVB'"
        cmdGrantLogin.ExecuteNonQuery()
        cmdGrantLogin.CommandText = "sp_adduser 'FuelWise'"
        cmdGrantLogin.ExecuteNonQuery()
        cmdGrantLogin.CommandText = "sp_addrolemember  'db_owner', 'FuelWise'"
        cmdGrantLogin.ExecuteNonQuery()
        cmdGrantLogin = Nothing


    End Sub

    Private Sub CreateNewUser()
        Dim cmdGrantLogin As New SqlCommand
        Dim strLogin As String

        ' Domain "CORP" with user "jane" gives "CORP\jane"; a blank domain gives just "jane".
        If txtDomainName.Text <> Space(0) Then
            strLogin = txtDomainName.Text & "\" & txtNewUser.Text
        Else
            strLogin = txtNewUser.Text
        End If

        cmdGrantLogin.Connection = cnSQL
        ' The single @login parameter stays attached while only CommandText changes, so all four
        ' commands reuse it. Passing the name as a parameter keeps the backslash and any quotes
        ' out of the SQL text.
        cmdGrantLogin.Parameters.AddWithValue("@login", strLogin)

        ' Steps run in order: server login, database user, default database, then db_owner role.
        cmdGrantLogin.CommandText = "EXEC sp_grantlogin @login"
        cmdGrantLogin.ExecuteNonQuery()
        cmdGrantLogin.CommandText = "EXEC sp_grantdbaccess @login"
        cmdGrantLogin.ExecuteNonQuery()
        cmdGrantLogin.CommandText = "EXEC sp_defaultdb @login, 'FuelWiseVB'"
        cmdGrantLogin.ExecuteNonQuery()
        cmdGrantLogin.CommandText = "EXEC sp_addrolemember  'db_owner', @login"
        cmdGrantLogin.ExecuteNonQuery()
        cmdGrantLogin.Dispose()
        cmdGrantLogin = Nothing

    End Sub

    Private Sub RevokeFuelWiseUser()
        Dim cmdGrantLogin As New SqlCommand
        cmdGrantLogin.Connection = cnSQL
        ' The database user is dropped before the server login, the reverse of the creation order.
        cmdGrantLogin.CommandText = "sp_dropuser 'FuelWise';"
        cmdGrantLogin.ExecuteNonQuery()
        cmdGrantLogin.Connection = cnSQL
        cmdGrantLogin.CommandText = "sp_droplogin 'FuelWise';"
        cmdGrantLogin.ExecuteNonQuery()
        cmdGrantLogin = Nothing

    End Sub

    ''' <summary>
    ''' Reverses CreateNewUser: database access is removed first, then the server login. If the
    ''' first revoke throws, the login is left in place.
    ''' </summary>
    Private Sub RevokeExistingAccess()

        Dim cmdGrantLogin As New SqlCommand
        Dim strLogin As String

        If txtDomainName.Text <> Space(0) Then
            strLogin = txtDomainName.Text & "\" & txtNewUser.Text
        Else
            strLogin = txtNewUser.Text
        End If

        cmdGrantLogin.Connection = cnSQL

        cmdGrantLogin.CommandText = "EXEC sp_revokedbaccess @login"
        ' Clearing first ensures the command carries exactly one @login parameter.
        cmdGrantLogin.Parameters.Clear()
        cmdGrantLogin.Parameters.AddWithValue("@login", strLogin)
        cmdGrantLogin.ExecuteNonQuery()

        ' The login is rebuilt from the same boxes, so it has the same value as before.
        If txtDomainName.Text <> Space(0) Then
            strLogin = txtDomainName.Text & "\" & txtNewUser.Text
        Else
            strLogin = txtNewUser.Text
        End If

        cmdGrantLogin.Connection = cnSQL

        ' The Windows login is removed from the server only after its database user has been
        ' revoked.
        cmdGrantLogin.CommandText = "EXEC sp_revokelogin @login"
        cmdGrantLogin.Parameters.Clear()
        cmdGrantLogin.Parameters.AddWithValue("@login", strLogin)
        cmdGrantLogin.ExecuteNonQuery()
        cmdGrantLogin = Nothing

    End Sub
End Class
