' Fills the location code report's criteria from its form. InitializeForm makes the report class,
' hands it the connection and loads both code lists from the location code table. GetReporCriteria
' later copies the chosen first and last codes and the active-only box into that same report
' class.
Imports FuelStrings
Imports FuelStdReport

''' <summary>
''' Location code list: the location codes from the first to the last code, active codes only by
''' default.
''' </summary>
Public Class LocationReport

    Private Sub LocationReport_GetReporCriteria() Handles MyBase.GetReporCriteria

        rptClass.FirstCode = listFirstCode.Text
        rptClass.LastCode = listLastCode.Text
        rptClass.ActiveOnly = chkActive.Checked

    End Sub

    Private Sub LocationReport_InitializeForm() Handles MyBase.InitializeForm

        rptClass = New LocationCodeClass
        rptClass.ConnectionClass = ConnectionClass

        chkActive.Checked = True

        listFirstCode.InitializeListBox(ConnectionClass, "Location Code Table", "")
        ' The first list starts on its first code and the last list on its last, so by default the
        ' range covers every listed code.
        listFirstCode.MoveFirst()

        listLastCode.InitializeListBox(ConnectionClass, "Location Code Table", "")
        listLastCode.MoveLast()

    End Sub

    Private Sub LocationReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = clsFormNames.LocationCodeList
        lblFirstCode.Text = clsReportFormLabels.FirstCode
        lblLastCode.Text = clsReportFormLabels.LastCode
        lblActiveOnly.Text = clsReportFormLabels.ActiveOnly

    End Sub

End Class
