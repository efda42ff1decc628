' Form that drives a ticket import and shows its progress. On load it fills its captions from the
' shared string classes. The import button runs ImportTickets: when that returns True it reports
' success and closes, and any exception is shown in full. The import object is held WithEvents, so
' its RefreshWindow, ResetProgressBar and UpdateProgressBar events drive the progress bar.
' ConnectionClass lets the caller supply the connection the import uses.
Option Explicit On
Option Strict On

Imports System
Imports System.Windows.Forms


Public Class frmImportTickets

    ' This form imports tickets from a Gasboy file into the fuel ticket table
    Dim clsConn As New FuelConnection.ConnectionClass
    Dim clsFormNames As New FuelStrings.FormNames

    Private WithEvents clsImport As StandardInterface
    Dim clsMessageText As New FuelStrings.MessageText
    Dim clsButtonLabels As New FuelStrings.ButtonLabels
    Dim clsFormLabels As New FuelStrings.FormLabels

    ''' <summary>
    ''' Finally restores the default cursor whether ImportTickets succeeds, returns False or throws;
    ''' on False the form stays open with no message.
    ''' </summary>
    Private Sub btnImportTickets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportTickets.Click

        Try
            Me.Cursor = Cursors.WaitCursor
            If ImportTickets() Then
                MessageBox.Show(clsMessageText.ImportSuccessMessage(), clsMessageText.MessageBoxTitle(), MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString(), clsMessageText.MessageBoxTitle(), MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Because clsImport is declared WithEvents, setting it to Nothing also detaches its event
    ''' handlers.
    ''' </summary>
    Private Sub frmImportTickets_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' When closing the form, set all the classes to nothing
        clsConn = Nothing
        clsFormNames = Nothing
        clsImport = Nothing
        clsMessageText = Nothing
        clsButtonLabels = Nothing
        clsFormLabels = Nothing

    End Sub

    Private Sub frmImportTickets_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' On loading, set up labels and text
        Me.Text = clsFormNames.ImportFuelTickets()
        lblInstructions.Text = clsMessageText.ImportTicketsInstructions()
        lblImportProgress.Text = clsFormLabels.ImportProgress()
        btnImportTickets.Text = clsButtonLabels.ImportTicketsButton()
        btnCancel.Text = clsButtonLabels.CancelButton()

        Me.ShowInTaskbar = False

    End Sub

    Private Function ImportTickets() As Boolean

        Dim strKey As String

        strKey = clsConn.FuelPumpKey
        clsImport = Nothing

        If Not IsNothing(clsImport) Then
            clsImport.ConnectionClass = clsConn
            clsImport.ImportFuelFile()
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Write-only; a caller assigns it before the import runs, replacing the connection object
    ''' created with the form.
    ''' </summary>
    Public WriteOnly Property ConnectionClass() As FuelConnection.ConnectionClass
        Set(ByVal Value As FuelConnection.ConnectionClass)

            clsConn = Value

        End Set
    End Property

    Private Sub clsImport_RefreshWindow() Handles clsImport.RefreshWindow

        Me.Refresh()
        Me.ParentForm.Refresh()

    End Sub

    ''' <summary>
    ''' Minimum 0, Maximum set to the given count and Step 1 mean each UpdateProgressBar moves the
    ''' bar one unit, so 250 rows fill it after 250 updates.
    ''' </summary>
    Private Sub clsImport_ResetProgressBar(ByVal intMaxValue As Integer) Handles clsImport.ResetProgressBar

        pbImport.Minimum = 0
        pbImport.Maximum = intMaxValue
        pbImport.Value = 0
        pbImport.Step = 1
        pbImport.Refresh()
        Me.Refresh()
        Me.ParentForm.Refresh()

    End Sub

    Private Sub clsImport_UpdateProgressBar() Handles clsImport.UpdateProgressBar

        ' If more updates arrive than the reset count, Maximum grows by 10, so PerformStep still
        ' shows movement instead of sticking at full.
        If pbImport.Value >= pbImport.Maximum Then
            pbImport.Maximum += 10
        End If
        pbImport.PerformStep()
        pbImport.Refresh()
        Me.Refresh()

    End Sub

End Class
