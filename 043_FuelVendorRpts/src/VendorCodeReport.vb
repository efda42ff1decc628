''' <summary>
''' Collects vendor code report criteria on a form. On initialization it creates the report object,
''' fills the level choices, and positions two code lists at the first and last vendor codes. When
''' criteria are requested, it copies the selections into that object.
''' </summary>
Public Class VendorCodeReport


    ''' <summary>
    ''' Relies on InitializeForm having run first, because rptClass is created there.
    ''' </summary>
    Private Sub VendorCodeReport_GetReporCriteria() Handles Me.GetReporCriteria
        'fill necessary data for report
        rptClass.CurrentReportLevel = Me.cmbReportLevel.Text
        rptClass.FirstCode = Me.listFirstCode.Text
        rptClass.LastCode = Me.listLastCode.Text
        rptClass.ActiveOnly = Me.chkActive.Checked
    End Sub

    Private Sub VendorCodeReport_InitializeForm() Handles Me.InitializeForm
        rptClass = New VendorCodeReportClass
        rptClass.ConnectionClass = Me.ConnectionClass

        With cmbReportLevel.Items
            .Add(clsReportFormLabels.Summary)
            .Add(clsReportFormLabels.Detail)
        End With
        cmbReportLevel.SelectedIndex = 0

        ' Both lists load the same table, so by default the range covers every vendor code from
        ' first to last.
        listFirstCode.InitializeListBox(ConnectionClass, "Vendor Code Table", "")
        listFirstCode.MoveFirst()
        listLastCode.InitializeListBox(ConnectionClass, "Vendor Code Table", "")
        listLastCode.MoveLast()
        chkActive.Checked = True

    End Sub


    Private Sub VendorCodeReport_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Text = clsFormNames.VendorCodeList
        lblReportLevel.Text = clsReportFormLabels.ReportLevel
        lblFirstCode.Text = clsReportFormLabels.FirstCode
        lblLastCode.Text = clsReportFormLabels.LastCode
        lblActive.Text = clsReportFormLabels.ActiveOnly
    End Sub
End Class
