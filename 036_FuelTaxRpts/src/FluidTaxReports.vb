Public Class FluidTaxReports

    ''' <summary>
    ''' Reloads both code lists from the table of the chosen sort order, first list on its first code
    ''' and last list on its last, so the default range covers every code.
    ''' </summary>
    Private Sub cmbSortOrder_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSortOrder.SelectedValueChanged
        Dim strTableName As String = Space(0)

        Select Case cmbSortOrder.Text
            Case clsSortOrders.TaxCode
                strTableName = "Tax Code Table"
                listFirstCode.Width = 260
                listLastCode.Width = 260
            Case clsSortOrders.DepartmentCode
                strTableName = "Department Code Table"
                listFirstCode.Width = 260
                listLastCode.Width = 260
            Case Else
                strTableName = "Unit Master Table"
                listFirstCode.Width = 180
                listLastCode.Width = 180
        End Select

        listFirstCode.InitializeListBox(ConnectionClass, strTableName, "")
        listFirstCode.MoveFirst()
        listLastCode.InitializeListBox(ConnectionClass, strTableName, "")
        listLastCode.MoveLast()
    End Sub

    Private Sub FluidTaxReports_GetReporCriteria() Handles Me.GetReporCriteria
        ' The sort order and level go over as display text, the captions added when the form
        ' initializes.
        rptClass.CurrentSortOrder = cmbSortOrder.Text
        rptClass.CurrentReportLevel() = cmbReportLevel.Text
        rptClass.FirstCode = listFirstCode.Text
        rptClass.LastCode = listLastCode.Text
        rptClass.FirstDate = dBeginDate.UniversalDate
        rptClass.LastDate = dEndDate.UniversalDate
    End Sub

    Private Sub FluidTaxReports_InitializeForm() Handles Me.InitializeForm
        rptClass = New FuelTaxClass
        rptClass.ConnectionClass = ConnectionClass

        ' The sort orders and levels FuelTaxClass lays out.
        With cmbSortOrder.Items
            .Add(clsSortOrders.UnitID)
            .Add(clsSortOrders.TaxCode)
            .Add(clsSortOrders.DepartmentCode)
        End With
        ' Raises SelectedValueChanged, which fills both code lists.
        cmbSortOrder.SelectedIndex = 0

        With cmbReportLevel.Items
            .Add(clsReportFormLabels.Summary)
            .Add(clsReportFormLabels.Detail)
            .Add(clsReportFormLabels.Totals)
        End With
        cmbReportLevel.SelectedIndex = 0

        dBeginDate.ValidateDateRange = False
        ' One month back from today. DateAdd clamps to the last day of the month, so 31 March
        ' gives 28 or 29 February.
        dBeginDate.ValidText = DateAdd(DateInterval.Month, -1, Now).ToShortDateString
        dEndDate.ValidateDateRange = False
        dEndDate.ValidText = Now.ToShortDateString

    End Sub

    Private Sub FluidTaxReports_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = clsFormNames.FuelTaxReports
        lblSortOrder.Text = clsReportFormLabels.SortOrder
        lblReportLevel.Text = clsReportFormLabels.ReportLevel
        lblFirstCode.Text = clsReportFormLabels.FirstCode
        lblLastCode.Text = clsReportFormLabels.LastCode
        lblBeginDate.Text = clsReportFormLabels.FirstDate
        lblEndDate.Text = clsReportFormLabels.LastDate
    End Sub
End Class
