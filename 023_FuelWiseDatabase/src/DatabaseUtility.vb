Imports System
Imports System.IO
Imports EvneTix

Public Class DatabaseUtility

    ''' <summary>
    ''' WithEvents is what lets the Handles clauses in the events region attach to this instance.
    ''' </summary>
    Private WithEvents clsDatabase As New clsDatabase
    ''' <summary>
    ''' Holds the folder picked in GetDatabaseLocation, and is reset to an empty string when that
    ''' dialog is cancelled.
    ''' </summary>
    Private strFilePath As String = Space(0)
    Private strConversionFile As String = Space(0)

    Private Sub btnCreateEmpty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateEmpty.Click
        'we have to have a target path for the database
        If GetDatabaseLocation() Then
            ' Repaints the form after the folder dialog closes and before the database work
            ' starts.
            Me.Refresh()
            ' The name and password are copied even when SQL Server security is unchecked, because
            ' unchecking only disables those boxes and does not clear them.
            clsDatabase.CompanyCode = txtCompanyCode.Text
            clsDatabase.UserName = txtSysAdminName.Text
            clsDatabase.Password = txtPassword.Text
            clsDatabase.CreateEmptyDatabase = True
            clsDatabase.ServerName = txtServerName.Text
            clsDatabase.NewDbPath = strFilePath
            'disable buttons
            btnCancel.Enabled = False
            ' With the buttons disabled a second run cannot be started; they are never re-enabled
            ' because the Finally block closes the form.
            btnConvert.Enabled = False
            btnCreateEmpty.Enabled = False
            Try
                clsDatabase.CreateDataBase()
                MessageBox.Show(My.Resources.msgSuccess, My.Resources.msgErrorTitle, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation, _
                            MessageBoxDefaultButton.Button1)
                ' The server name is saved only after a successful run, so the next Load shows it
                ' in txtServerName.
                My.Settings.ServerName = txtServerName.Text
                My.Settings.Save()
            Catch ex As Exception
                MessageBox.Show(ex.ToString(), My.Resources.msgErrorTitle, _
                                                MessageBoxButtons.OK, _
                                                MessageBoxIcon.Error, _
                                                MessageBoxDefaultButton.Button1)
            Finally
                ' Runs on success and on failure alike, so after an error the utility has to be
                ' opened again to retry.
                Me.Close()
            End Try
        End If
    End Sub

    Private Sub btnConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConvert.Click
        If GetDatabaseLocation() Then
            Me.Refresh()
            ' Conversion needs both a target folder and a source file; cancelling either dialog
            ' returns without touching clsDatabase or the buttons.
            If GetConversionFileLocation() Then
                Me.Refresh()
                clsDatabase.CompanyCode = txtCompanyCode.Text
                clsDatabase.UserName = txtSysAdminName.Text
                clsDatabase.Password = txtPassword.Text
                ' False selects the conversion path, with ConvertFileName taken from the file
                ' dialog.
                clsDatabase.CreateEmptyDatabase = False
                clsDatabase.ConvertFileName = strConversionFile
                clsDatabase.ServerName = txtServerName.Text
                clsDatabase.NewDbPath = strFilePath
                'disable buttons
                btnCancel.Enabled = False
                btnConvert.Enabled = False
                btnCreateEmpty.Enabled = False
                Try
                    clsDatabase.ConvertDataBase()
                    MessageBox.Show(My.Resources.msgSuccess, My.Resources.msgErrorTitle, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation, _
                            MessageBoxDefaultButton.Button1)
                    My.Settings.ServerName = txtServerName.Text
                    My.Settings.Save()
                Catch ex As Exception
                    MessageBox.Show(ex.ToString(), My.Resources.msgErrorTitle, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error, _
                                    MessageBoxDefaultButton.Button1)
                Finally
                    Me.Close()
                End Try
            End If
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'close form
        Me.Close()
    End Sub

    Private Sub chkUseSQLServerSecurity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseSQLServerSecurity.CheckedChanged
        'enable/disable controls
        txtSysAdminName.Enabled = chkUseSQLServerSecurity.Checked
        txtPassword.Enabled = chkUseSQLServerSecurity.Checked
    End Sub

    ''' <summary>
    ''' Setting the WithEvents field to Nothing detaches the event handlers from the old instance.
    ''' </summary>
    Private Sub DatabaseUtility_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'set object to nothing
        'ensures resources are relinquished normally
        clsDatabase = Nothing
    End Sub

    ''' <summary>
    ''' All captions come from resources. The form starts with SQL Server security off, the
    ''' credential boxes disabled, the last saved server name and a default company code.
    ''' </summary>
    Private Sub DatabaseUtility_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'set form and control caption
        Me.Text = My.Resources.frmDatabaseUtility
        lblInstructions.Text = My.Resources.lblInstructions
        lblServerName.Text = My.Resources.lblServerName
        lblCompanyCode.Text = My.Resources.lblCompanyCode
        lblUseSQLServerSecurity.Text = My.Resources.lblUseSQLSecurity
        lblSysAdminName.Text = My.Resources.lblSystemAdminName
        lblPassword.Text = My.Resources.lblPassword
        lblDatabaseProgress.Text = My.Resources.lblDatabaseProgress
        lblConversionProgress.Text = My.Resources.lblConversionProgress
        lblVersion.Text = My.Resources.lblVersion + My.Application.Info.Version.ToString
        btnCreateEmpty.Text = My.Resources.btnCreateEmpty
        btnConvert.Text = My.Resources.btnConvertExisting
        btnCancel.Text = My.Resources.btnCancel
        chkUseSQLServerSecurity.Text = My.Resources.lblYes
        'set control properties
        chkUseSQLServerSecurity.Checked = False
        txtSysAdminName.Enabled = False
        txtPassword.Enabled = False
        txtServerName.Text = My.Settings.ServerName
        txtCompanyCode.Text = "[DEFAULT]"
        lblCopyright.Text = My.Application.Info.Copyright
    End Sub

    ''' <summary>
    ''' Returns True with strFilePath set to the chosen folder; on cancel it clears strFilePath and
    ''' returns False.
    ''' </summary>
    Private Function GetDatabaseLocation() As Boolean
        Dim objFolder As New FolderBrowserDialog()
        objFolder.Description = My.Resources.strFolderDialogInstructions
        If objFolder.ShowDialog() = Windows.Forms.DialogResult.OK Then
            strFilePath = objFolder.SelectedPath
            Return True
        End If
        strFilePath = Space(0)
        Return False
    End Function

    ''' <summary>
    ''' Asks for a single existing .mdb file, with a default file name offered. On OK it stores the
    ''' path in strConversionFile and returns True; on cancel it clears that field and returns
    ''' False.
    ''' </summary>
    Private Function GetConversionFileLocation() As Boolean
        Dim objFile As New OpenFileDialog()
        objFile.CheckFileExists = True
        objFile.CheckPathExists = True
        objFile.FileName = "FleetWiseVB.MDB"
        objFile.Filter = "Access Database (*.mdb)|*.mdb"
        objFile.Multiselect = False
        objFile.RestoreDirectory = True
        objFile.Title = My.Resources.strOpenFileTitle
        If objFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            strConversionFile = objFile.FileName
            Return True
        End If
        strConversionFile = Space(0)
        Return False
    End Function

#Region "clsDatabase events"
    ''' <summary>
    ''' Resets the conversion bar to the step count clsDatabase announces. Each UpdateConversion
    ''' event then adds one, so the bar is full after that many events.
    ''' </summary>
    Private Sub clsDatabase_MaxConversionChanges(ByVal value As Integer) Handles clsDatabase.MaxConversionChanges
        'set conversion progress bar
        pmConversion.Maximum = value
        pmConversion.Value = 0
        pmConversion.Refresh()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' After the reset the bar is moved to 1 so it never looks empty. For example, with Value 10
    ''' the bar shows 1 of 10, and nine UpdateOverall events fill it; Increment stops at Maximum, so
    ''' any extra events leave it full.
    ''' </summary>
    Private Sub clsDatabase_MaxOverallProgressChanged(ByVal Value As Integer) Handles clsDatabase.MaxOverallProgressChanged
        'set database progress bar
        pbDatabase.Maximum = Value
        pbDatabase.Value = 0
        pbDatabase.Update()
        pbDatabase.Increment(1)  'set to 1 to avoid blank
        pbDatabase.Refresh()

        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Unlike MaxOverallProgressChanged, this leaves the bar at 0 without the starting step.
    ''' </summary>
    Private Sub clsDatabase_ResetOverallProgress() Handles clsDatabase.ResetOverallProgress
        'reset progress bar
        pbDatabase.Value = 0
        pbDatabase.Refresh()
        Me.Refresh()
    End Sub

    Private Sub clsDatabase_UpdateConversion() Handles clsDatabase.UpdateConversion
        'increment percentage by value
        pmConversion.Increment(1)
    End Sub

    ''' <summary>
    ''' The table name is ignored; each event adds one step to the database bar.
    ''' </summary>
    Private Sub clsDatabase_UpdateOverall(ByVal strTableName As String) Handles clsDatabase.UpdateOverall
        'increment percentage by value
        pbDatabase.Increment(1)
    End Sub
#End Region
End Class
