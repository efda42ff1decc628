' Collects criteria for an employee code list report. When the form is initialized, it creates the
' report object and fills the report level and sort order choices. Changing the sort order reloads
' both range lists from the table that matches it. When criteria are requested, the current
' selections are copied into the report object, so initialization must run first.
Imports FuelStrings

Public Class EmployeeCodeReport

    Private Sub cmbSortOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSortOrder.SelectedIndexChanged
        Dim StrSortOrder As String

        StrSortOrder = cmbSortOrder.Text

        ' The sort order decides which table feeds both range lists. Any sort order other than
        ' department or location falls back to the employee master table.
        If StrSortOrder = clsSortOrders.DepartmentCode Then
            listFirstCode.InitializeListBox(ConnectionClass, "Department Code Table", "")
            listLastCode.InitializeListBox(ConnectionClass, "Department Code Table", "")
        ElseIf StrSortOrder = clsSortOrders.LocationCode Then
            listFirstCode.InitializeListBox(ConnectionClass, "Location Code Table", "")
            listLastCode.InitializeListBox(ConnectionClass, "Location Code Table", "")
        Else
            listFirstCode.InitializeListBox(ConnectionClass, "Employee Master Table", "")
            listLastCode.InitializeListBox(ConnectionClass, "Employee Master Table", "")
        End If
        ' The range starts at the first entry and ends at the last, so by default the report
        ' covers the whole table.
        listFirstCode.MoveFirst()
        listLastCode.MoveLast()

    End Sub

    Private Sub EmployeeCodeReport_GetReporCriteria() Handles Me.GetReporCriteria

        ' This assumes InitializeForm has already created rptClass.
        rptClass.CurrentReportLevel = cmbReportLevel.Text
        rptClass.CurrentSortOrder = cmbSortOrder.Text

        ' The bounds are passed exactly as displayed. No ordering check is done here.
        rptClass.FirstCode = listFirstCode.Text
        rptClass.LastCode = listLastCode.Text
        rptClass.ActiveOnly = chkActive.Checked

    End Sub

    Private Sub EmployeeCodeReport_InitializeForm() Handles Me.InitializeForm
        rptClass = New EmployeeCodeReportClass()
        rptClass.ConnectionClass = ConnectionClass

        With cmbReportLevel.Items
            .Add(clsReportFormLabels.Summary)
            .Add(clsReportFormLabels.Detail)
        End With
        cmbReportLevel.SelectedIndex = 0

        With cmbSortOrder.Items
            .Add(clsSortOrders.EmployeeCode)
            .Add(clsSortOrders.DepartmentCode)
            .Add(clsSortOrders.LocationCode)
        End With
        ' Moving from no selection to index 0 raises SelectedIndexChanged, which loads both range
        ' lists from the employee master table.
        cmbSortOrder.SelectedIndex = 0

        chkActive.Checked = True
    End Sub

    Private Sub EmployeeCodeReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = clsFormNames.EmployeeCodeLists
        lblReportLevel.Text = clsReportFormLabels.ReportLevel
        lblFirstCode.Text = clsReportFormLabels.FirstCode
        lblLastCode.Text = clsReportFormLabels.LastCode
        lblActive.Text = clsReportFormLabels.ActiveOnly
        lblSortOrder.Text = clsReportFormLabels.SortOrder
        chkActive.Checked = True

    End Sub

End Class
