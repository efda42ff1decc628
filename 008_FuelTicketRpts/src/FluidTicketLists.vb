Imports FuelStrings

''' <summary>
''' Report window for the posted fluid ticket lists and the ticket meter list. The criteria go to
''' PostedFluidTicketClass, which picks the layout from the type, level and sort order.
''' </summary>
Public Class FluidTicketLists

    Private Sub cmbTypeReport_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTypeReport.SelectedIndexChanged
        ' The meter list has a single layout, so the level does not apply to it.
        cmbReportLevel.Enabled = (cmbTypeReport.Text <> clsReportNames.TicketMeterList)
    End Sub

    Private Sub cmbSortOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSortOrder.SelectedIndexChanged
        ' The range is unit codes or ticket numbers, as the sort order says.
        If cmbSortOrder.Text = clsSortOrders.UnitID Then
            listFirstCode.InitializeListBox(ConnectionClass, "Unit Master Table", "")
            listLastCode.InitializeListBox(ConnectionClass, "Unit Master Table", "")
        Else
            listFirstCode.InitializeListBox(ConnectionClass, "Posted Fluid Ticket Table", "")
            listLastCode.InitializeListBox(ConnectionClass, "Posted Fluid Ticket Table", "")
        End If
        listFirstCode.MoveFirst()
        listLastCode.MoveLast()
    End Sub

    Private Sub FluidTicketLists_GetReporCriteria() Handles Me.GetReporCriteria
        rptClass.CurrentTypeReport = cmbTypeReport.Text
        rptClass.CurrentReportLevel = cmbReportLevel.Text
        rptClass.CurrentSortOrder = cmbSortOrder.Text
        rptClass.FirstCode = listFirstCode.Text
        rptClass.LastCode = listLastCode.Text
        rptClass.FirstDate = dBeginDate.UniversalDate
        rptClass.LastDate = dEndDate.UniversalDate
    End Sub

    Private Sub FluidTicketLists_InitializeForm() Handles Me.InitializeForm
        rptClass = New PostedFluidTicketClass
        rptClass.ConnectionClass = ConnectionClass

        With cmbTypeReport.Items
            .Add(clsReportNames.PostedFluidTicketList)
            .Add(clsReportNames.TicketMeterList)
        End With

        With cmbReportLevel.Items
            .Add(clsReportFormLabels.Summary)
            .Add(clsReportFormLabels.Detail)
        End With
        cmbReportLevel.SelectedIndex = 0
        cmbTypeReport.SelectedIndex = 0

        With cmbSortOrder.Items
            .Add(clsSortOrders.TicketID)
            .Add(clsSortOrders.UnitID)
        End With
        ' Loads both code lists, so the items come first.
        cmbSortOrder.SelectedIndex = 0

        dBeginDate.ValidateDateRange = False
        dBeginDate.ValidText = DateAdd(DateInterval.Month, -1, Now).ToShortDateString()
        dEndDate.ValidateDateRange = False
        dEndDate.ValidText = Now.ToShortDateString()
    End Sub

    Private Sub FluidTicketLists_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = clsFormNames.FluidTicketLists
        lblTypeReport.Text = clsReportFormLabels.TypeReport
        lblReportLevel.Text = clsReportFormLabels.ReportLevel
        lblSortOrder.Text = clsReportFormLabels.SortOrder
        lblFirstCode.Text = clsReportFormLabels.FirstCode
        lblLastCode.Text = clsReportFormLabels.LastCode
        lblBeginDate.Text = clsReportFormLabels.FirstDate
        lblEndDate.Text = clsReportFormLabels.LastDate
    End Sub

End Class
