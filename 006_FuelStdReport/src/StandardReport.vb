' Serves as the base window for report forms. On Load it raises InitializeForm so a derived form
' can set itself up, then labels the toolbar buttons and stores the tutorial text. Preview
' validates the input, raises GetReporCriteria so the derived form can supply its criteria, and
' then has rptClass generate the report. Each time the window is activated, the stored tutorial
' text is pushed into TutorialTextBox. On close, the helper objects are released. The host sets
' the connection, tutorial box and company through properties.
Option Explicit On

Imports FuelConnection
Imports FuelStrings
Imports System.Windows.Forms
Imports System.Exception

Public Class StandardReport

    ''' <summary>
    ''' Preview calls GenerateReport on this object after GetReporCriteria, so a derived form must
    ''' assign it before the user can preview.
    ''' </summary>
    Public rptClass As ReportClass
    Public clsSortOrders As New SortOrders
    Public clsFormLabels As New FormLabels
    Public clsFormNames As New ReportFormNames
    Public clsReportNames As New ReportNames
    Protected clsMessageText As New MessageText
    Protected clsButtonLabels As New ButtonLabels
    Public clsCrystalReportLabels As New CrystalReportLabels
    Public clsReportFormLabels As New ReportFormLabels

    Private txtTutorial As New TextBox
    Private strTutorialText As String = Space(0)
    Private clsConn As ConnectionClass
    Private strCompanyName As String = Space(0)

    ''' <summary>
    ''' Raised first in Load, before the buttons are labelled and the tutorial text is stored, so
    ''' handlers run on a form that does not yet have those values.
    ''' </summary>
    Protected Event InitializeForm()
    ''' <summary>
    ''' Raised by Preview only after both validation checks pass and just before the report is
    ''' generated; handlers set the criteria for that run.
    ''' </summary>
    Protected Event GetReporCriteria()

    Private Sub StandardReport_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            ' Runs on every activation, so a tutorial box shared by several forms shows the text
            ' of the form now in front.
            TutorialTextBox.Text = strTutorialText
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, _
                MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub StandardReport_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try

            ' Releases helper references on close, so nothing that runs after closing may use
            ' them. A close that is cancelled (a lookup box refuses its code) keeps the form in use.
            If e.Cancel Then Exit Sub
            ' On Mono, Escape in the Preview drop-down leaves ToolStrip1 holding the keyboard, and the
            ' message loop asks it for its handle after it is disposed: a second Escape releases it.
            ToolStrip1.PreProcessMessage(System.Windows.Forms.Message.Create(ToolStrip1.Handle, &H100, _
                New IntPtr(Keys.Escape), IntPtr.Zero))
            clsSortOrders = Nothing
            clsFormLabels = Nothing
            clsFormNames = Nothing
            clsReportNames = Nothing
            clsMessageText = Nothing
            clsButtonLabels = Nothing
            clsCrystalReportLabels = Nothing
            clsReportFormLabels = Nothing
            rptClass = Nothing
            clsConn = Nothing

            TutorialTextBox.Text = Nothing

        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, _
                MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub StandardReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try

            RaiseEvent InitializeForm()

            btnPreview.Text = clsButtonLabels.PreviewButton
            btnPreview.ToolTipText = clsButtonLabels.PreviewTip

            btnHelp.Text = clsButtonLabels.HelpButton
            btnHelp.ToolTipText = clsButtonLabels.HelpTip

            TutorialText = clsReportNames.Tutorial_Text

            ' Moves the window to the top-left corner of its screen or container each time it
            ' loads.
            Me.Top = 0
            Me.Left = 0

        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, _
            MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Public Overrides Function PreProcessMessage(ByRef msg As System.Windows.Forms.Message) As Boolean
        ' When the form sits inside another form, key preprocessing is handed to that form, so its
        ' shortcuts still work; otherwise the standard handling runs.
        If Me.ParentForm Is Nothing Then Return MyBase.PreProcessMessage(msg)
        Return Me.ParentForm.PreProcessMessage(msg)
    End Function

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Validate checks the focused control and ValidateChildren checks every child; if
            ' either fails, nothing is run, and Finally still restores the cursor.
            If Not Me.Validate Then Exit Sub
            If Not ValidateChildren() Then Exit Sub
            RaiseEvent GetReporCriteria() 'set and tell us to run the report
            rptClass.GenerateReport(False)
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, _
             MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreview.Click
        ' Routing through the button gives the menu item the same validation, cursor and error
        ' handling as a click.
        btnPreview.PerformClick()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Help.ShowHelp(Me, "FuelWiseHelp.chm", HelpNavigator.KeywordIndex, "Reports")
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, _
             MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    Public Property ConnectionClass() As ConnectionClass
        Get
            Return clsConn
        End Get
        Set(ByVal objConnectionClass As ConnectionClass)
            clsConn = objConnectionClass
        End Set
    End Property

    Public Property Company() As String
        Get
            Return strCompanyName
        End Get
        Set(ByVal strValue As String)
            ' Reads the name from the connection set through ConnectionClass, so that property
            ' must be assigned before Company is set.
            strCompanyName = clsConn.CompanyName
        End Set
    End Property

    ''' <summary>
    ''' Lets the host supply the box that shows the tutorial text; Activated writes into whichever
    ''' box is set here, and closing clears it.
    ''' </summary>
    Public Property TutorialTextBox() As TextBox
        Get
            Return txtTutorial
        End Get
        Set(ByVal txtValue As TextBox)
            txtTutorial = txtValue
        End Set
    End Property

    Public Property TutorialText() As String
        Get
            Return strTutorialText
        End Get
        Set(ByVal strValue As String)
            strTutorialText = strValue
        End Set
    End Property

End Class
