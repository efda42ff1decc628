Imports FuelConnection
Imports FuelStrings

''' <summary>
''' Database utility window: backs up and shrinks the open database through the maintenance
''' reminder control, which holds that logic and shows the last backup and shrink dates.
''' </summary>
Public Class BackupForm
    Private clsConn As ConnectionClass
    Private clsFormNames As New FormNames
    Private clsMessageText As New MessageText

    Private Sub BackupForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = clsFormNames.BackupForm
            Me.Top = 0
            Me.Left = 0
            ctrlMaintenanceTasks.Initialize(clsConn)
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub BackupForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        clsConn = Nothing
        clsFormNames = Nothing
        clsMessageText = Nothing
    End Sub

    ''' <summary>
    ''' Must be set before the form loads, because Load passes it to the maintenance control.
    ''' </summary>
    Public Property ConnectionClass() As ConnectionClass
        Get
            Return clsConn
        End Get
        Set(ByVal value As ConnectionClass)
            clsConn = value
        End Set
    End Property
End Class
