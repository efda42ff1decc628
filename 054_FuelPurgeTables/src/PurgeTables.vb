Imports FuelStrings

Public Class PurgeTables

#Region "Dimensions"
    Private clsConn As FuelConnection.ConnectionClass
    Private clsPurge As New PurgeStd
    Private clsFormNames As New FormNames()
    Private clsFormLabels As New FormLabels()
    Private clsMessageText As New MessageText()
    Private clsButtonLabels As New ButtonLabels()
#End Region

#Region "ButtonClicks"
    'This event creates the objects for clsPurge to actually purge the table.
    'The connection class is passed to clsPurge, the purge date is passed to clsPurge
    'and then the delete is executed.
    Private Sub btnPurgeTable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPurgeTable.Click
        ' Button2 makes No the default, so pressing Enter does not start a purge.
        If MessageBox.Show(clsMessageText.PurgeQuestion, clsMessageText.MessageBoxTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            ' This must be the subclass, because the delete runs in its handler. The PurgeStd
            ' created with the form has no handler and would delete nothing.
            clsPurge = New PostedFluidTicketTable
            clsPurge.ConnectionClass = clsConn
            clsPurge.PurgeDate = dPurgeDate.UniversalDate
            clsPurge.ExecuteDelete()
            ' ExecuteDelete catches and shows its own errors, so the cursor is normally restored
            ' after either a commit or a rollback.
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
#End Region

#Region "Actions"
    Private Sub PurgeTables_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Only the reference is dropped. The connection is not closed here.
        clsPurge = Nothing
        clsFormNames = Nothing
        clsFormLabels = Nothing
        clsMessageText = Nothing
        clsButtonLabels = Nothing
        clsConn = Nothing
    End Sub

    Private Sub PurgeTables_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.Text = clsFormNames.PurgeTables
        Dim dDefaultDate As New Date
        'Set Form Position
        Me.Top = 0
        Me.Left = 0
        lblInstructions.Text = clsFormLabels.PurgeInstructions
        lblPurgeDate.Text = clsFormLabels.PurgeDate
        btnPurgeTable.Text = clsButtonLabels.PurgeTableButton
        btnCancel.Text = clsButtonLabels.CancelButton
        dPurgeDate.ValidateDateRange = False 'to avoid purging entered date is greater than today message
        ' With current year Y, the default cutoff is January 1 of Y minus 5.
        dDefaultDate = Now.Year & "-01-01"
        dDefaultDate = DateAdd(DateInterval.Year, -5, dDefaultDate)
        dPurgeDate.ValidText = dDefaultDate.ToShortDateString
        btnPurgeTable.Enabled = True
        btnPurgeTable.TabStop = False
    End Sub
#End Region

#Region "Properties"
    'Allows the calling form to set the connection class for this form to use.  This prevents
    'this form from having to set it's own connection
    Public WriteOnly Property ConnectionClass() As FuelConnection.ConnectionClass
        Set(ByVal value As FuelConnection.ConnectionClass)
            ' This must be set before Purge is clicked, because it is passed straight to the purge
            ' class.
            clsConn = value
        End Set
    End Property
#End Region

End Class
