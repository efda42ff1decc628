' Windows form that shows a Crystal Reports document in a viewer control and remembers its window
' size and position. The caller assigns CrystalReport and then calls PreviewReport, which binds
' the report, restores the saved bounds from application settings and shows the form without
' blocking. On closing, the form saves its bounds, but only when it is in the normal state, and
' closes the report document.
Imports FuelStrings
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms

Public Class ReportViewer
    Private clsFormLabels As FormLabels = New FormLabels
    Private clsMessageText As MessageText = New MessageText
    ''' <summary>
    ''' The document passed in by the caller, which this form closes when it shuts.
    ''' </summary>
    Private crReport As ReportDocument

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Property CrystalReport() As ReportDocument
        Get
            Return crReport
        End Get
        Set(ByVal Value As ReportDocument)
            crReport = Value
        End Set
    End Property


    Private Sub ReportViewer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Maximized and minimized windows are skipped so their bounds do not replace the saved
        ' normal size and position.
        If Me.WindowState = FormWindowState.Normal Then

            My.Settings.WindowState = Me.WindowState
            My.Settings.Width = Me.Width
            My.Settings.Height = Me.Height
            My.Settings.Left = Me.Left
            My.Settings.Top = Me.Top

            My.Settings.Save()
        End If

        ' This closes the same document object the caller handed in.
        crReport.Close()
        crReport = Nothing
        CrystalReportViewer1 = Nothing
        clsFormLabels = Nothing
        clsMessageText = Nothing

    End Sub

    ''' <summary>
    ''' Runs when PreviewReport calls Show, so the viewer options apply after the report source has
    ''' already been set.
    ''' </summary>
    Private Sub ReportViewer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            With CrystalReportViewer1
                .DisplayStatusBar = True
                .DisplayBackgroundEdge = True
                .DisplayToolbar = True
                .ToolPanelView = ToolPanelViewType.None
                .BorderStyle = BorderStyle.None
                .EnableToolTips = True
                .ShowCloseButton = True
                .ShowExportButton = True
                .ShowGotoPageButton = True
                .ShowGroupTreeButton = True
                .ShowPageNavigateButtons = True
                .ShowPrintButton = True
                .ShowRefreshButton = True
                .ShowTextSearchButton = True
                .ShowZoomButton = True
            End With
        Catch exc As Exception
            MessageBox.Show(clsMessageText.ErrorMessage() & exc.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try


    End Sub

    Public Sub PreviewReport()

        Try
            Me.Cursor = Cursors.WaitCursor

            CrystalReportViewer1.ReportSource = crReport

            ' Settings are applied before Show, so the form opens directly at the saved state and
            ' bounds.
            Me.WindowState = My.Settings.WindowState
            Me.Top = My.Settings.Top
            Me.Left = My.Settings.Left
            Me.Width = My.Settings.Width
            Me.Height = My.Settings.Height

            Me.Show()

        Catch exc As Exception
            MessageBox.Show(clsMessageText.ErrorMessage() & exc.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

End Class
