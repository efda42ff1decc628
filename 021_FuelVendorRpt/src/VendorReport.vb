''' <summary>
''' Gathers vendor report criteria from the form and hands them to a VendorClass report object.
''' InitializeForm creates that object on the form's connection and fills the level choices, code
''' lists and dates; Load sets the captions. GetReporCriteria copies the chosen level, code range
''' and dates onto the object, so it needs InitializeForm to have created rptClass first.
''' </summary>
Public Class VendorReport

    Private Sub VendorReport_GetReporCriteria() Handles Me.GetReporCriteria
        rptClass.CurrentReportLevel() = cmbReportLevel.Text
        rptClass.FirstCode = listFirstCode.Text
        rptClass.LastCode = listLastCode.Text
        ' Dates go across as UniversalDate values, not as display text.
        rptClass.FirstDate = dBeginDate.UniversalDate
        rptClass.LastDate = dEndDate.UniversalDate
    End Sub

    Private Sub VendorReport_InitializeForm() Handles Me.InitializeForm
        rptClass = New VendorClass
        rptClass.ConnectionClass = ConnectionClass

        With cmbReportLevel.Items
            .Add(clsReportFormLabels.Summary)
            .Add(clsReportFormLabels.Detail)
        End With
        ' Index 0 makes Summary the default level.
        cmbReportLevel.SelectedIndex = 0

        listFirstCode.InitializeListBox(ConnectionClass, "Vendor Code Table", "")
        listFirstCode.MoveFirst()
        listLastCode.InitializeListBox(ConnectionClass, "Vendor Code Table", "")
        ' The first list starts on its first entry and the last list on its last, so the default
        ' code range covers the whole list.
        listLastCode.MoveLast()

        dBeginDate.ValidateDateRange = False
        ' The default range is the past month up to today; for example, a run on 15 March starts
        ' on 15 February.
        dBeginDate.ValidText = DateAdd(DateInterval.Month, -1, Now).ToShortDateString
        dEndDate.ValidateDateRange = False
        dEndDate.ValidText = Now.ToShortDateString

    End Sub

    Private Sub VendorReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = clsFormNames.FuelVendorReports
        lblReportLevel.Text = clsReportFormLabels.ReportLevel
        lblFirstCode.Text = clsReportFormLabels.FirstCode
        lblLastCode.Text = clsReportFormLabels.LastCode
        lblBeginDate.Text = clsReportFormLabels.FirstDate
        lblEndDate.Text = clsReportFormLabels.LastDate
    End Sub
End Class
