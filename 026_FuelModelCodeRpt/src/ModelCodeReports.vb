Imports FuelStrings
Imports FuelStdReport

Public Class ModelCodeReports

    ''' <summary>
    ''' Copies the user's chosen code range and active-only flag into rptClass when the base form
    ''' raises GetReporCriteria, so the report uses the current selections.
    ''' </summary>
    Private Sub ModelCodeReports_GetReporCriteria() Handles MyBase.GetReporCriteria

        ' rptClass exists only after InitializeForm has run.
        rptClass.FirstCode = listFirstCode.Text
        rptClass.LastCode = listLastCode.Text
        rptClass.ActiveOnly = chkActive.Checked

    End Sub

    Private Sub ModelCodeReports_InitializeForm() Handles MyBase.InitializeForm

        rptClass = New ModelCodeClass
        ' The report object shares the form's ConnectionClass.
        rptClass.ConnectionClass = ConnectionClass

        ' The defaults span the whole table: first code to last code, active codes only.
        chkActive.Checked = True

        listFirstCode.InitializeListBox(ConnectionClass, _
                "Model Code Table", "")
        listFirstCode.MoveFirst()

        ' Both lists load the same table, so either end of the range can be narrowed
        ' independently.
        listLastCode.InitializeListBox(ConnectionClass, _
                "Model Code Table", "")
        listLastCode.MoveLast()


    End Sub

    Private Sub ModelCodeReports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The form title and labels come from shared string classes.
        Me.Text = clsFormNames.ModelCodeList
        lblFirstCode.Text = clsReportFormLabels.FirstCode
        lblLastCode.Text = clsReportFormLabels.LastCode
        lblActiveOnly.Text = clsReportFormLabels.ActiveOnly

    End Sub

End Class
