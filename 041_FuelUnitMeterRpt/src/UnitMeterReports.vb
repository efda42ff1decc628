''' <summary>
''' Lets the user choose the criteria for unit meter reports and hands them to a report object.
''' Control cascades: InitializeForm fills the report-type list and selects the first entry, which
''' fires the type handler; that handler rebuilds the level and sort lists and selects the first
''' sort, which fires the sort handler; the sort handler reloads the first and last code lists. When
''' GetReporCriteria is raised, the code replaces rptClass with a class chosen by report type and
''' copies every selection into it. So the object built in the type handler is not the one that
''' receives the settings. Load sets the label texts and a default one-month date window.
''' </summary>
Public Class UnitMeterReports

    ''' <summary>
    ''' Picks the lookup table that backs the code range lists from the sort-order text. The
    ''' combined sorts (DepartmentLocation, LocationDepartment) use the table of their first key.
    ''' Model years get narrower 100-wide lists, and the unit table gets 180.
    ''' </summary>
    Private Sub cmbSortOrder_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSortOrder.SelectedValueChanged
        '------------------------------------------------------------------------
        ' Reset the list boxes so that the user can select a desired range
        ' for the report
        '------------------------------------------------------------------------
        Dim TableName As String = Space(0)        ' Hold the name of the table for the list box
        Dim Key As String                         ' Return value from Select Case

        '------------------------------------------------------------------------
        ' Determine which selection case was picked so that you can get the
        ' appropriate table name 
        '------------------------------------------------------------------------
        Key = cmbSortOrder.Text
        ' Matching is by exact string, so the text shown in cmbSortOrder must equal the
        ' clsSortOrders values.
        Select Case Key
            Case clsSortOrders.DepartmentCode(), clsSortOrders.DepartmentLocation()
                TableName = "Department Code Table"
                listFirstCode.Width = 260
                listLastCode.Width = 260

            Case clsSortOrders.EmployeeCode()
                TableName = "Employee Master Table"
                listFirstCode.Width = 260
                listLastCode.Width = 260

            Case clsSortOrders.LocationCode(), clsSortOrders.LocationDepartment()
                TableName = "Location Code Table"
                listFirstCode.Width = 260
                listLastCode.Width = 260

            Case clsSortOrders.ManufacturerCode()
                TableName = "Manufacturer Code Table"
                listFirstCode.Width = 260
                listLastCode.Width = 260

            Case clsSortOrders.ModelCode()
                TableName = "Model Code Table"
                listFirstCode.Width = 260
                listLastCode.Width = 260

            Case clsSortOrders.ModelYear()
                TableName = "Model Year Lookup"
                listFirstCode.Width = 100
                listLastCode.Width = 100

            Case clsSortOrders.TaxCode()
                TableName = "Tax Code Table"
                listFirstCode.Width = 260
                listLastCode.Width = 260

            ' This branch covers UnitID, the only sort offered for the replaced meter list, as
            ' well as any text not listed above.
            Case Else
                TableName = "Unit Master Table"
                listFirstCode.Width = 180
                listLastCode.Width = 180
        End Select

        ' Both lists load the same table with an empty third argument. The first list is then
        ' placed at its start and the last list at its end, so by default the range spans the
        ' whole table.
        listFirstCode.InitializeListBox(ConnectionClass, TableName, "")
        listFirstCode.MoveFirst()

        listLastCode.InitializeListBox(ConnectionClass, TableName, "")
        listLastCode.MoveLast()
    End Sub

    ''' <summary>
    ''' Clearing both combos before refilling them stops choices from the previous type from piling
    ''' up. Setting cmbSortOrder.SelectedIndex to 0 raises the sort handler, which reloads the code
    ''' lists. The date pickers are enabled only for the by-date report types.
    ''' </summary>
    Private Sub cmbTypeReport_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTypeReport.SelectedIndexChanged
        cmbReportLevel.Items.Clear()
        cmbSortOrder.Items.Clear()
        Select Case cmbTypeReport.Text
            Case clsReportNames.ReplacedMeterList()
                ' This instance exists only until criteria are gathered, when GetReporCriteria
                ' swaps in a type-specific class.
                rptClass = New UnitMeterClass
                rptClass.ConnectionClass = ConnectionClass
                cmbReportLevel.Items.Add(clsReportFormLabels.Summary())
                cmbReportLevel.Items.Add(clsReportFormLabels.Detail())
                cmbReportLevel.SelectedIndex = 0
                cmbSortOrder.Items.Add(clsSortOrders.UnitID())
                cmbSortOrder.SelectedIndex = 0
                dStartDate.Enabled = False
                dStopDate.Enabled = False
            Case clsReportNames.OdometerListByDate(), clsReportNames.HourMeterListByDate(), clsReportNames.OtherMeterListByDate()
                rptClass = New UnitMeterClass
                rptClass.ConnectionClass = ConnectionClass
                cmbReportLevel.Items.Add(clsReportFormLabels.Summary())
                cmbReportLevel.SelectedIndex = 0
                cmbSortOrder.Items.Add(clsSortOrders.UnitID())
                cmbSortOrder.Items.Add(clsSortOrders.DepartmentCode())
                cmbSortOrder.Items.Add(clsSortOrders.LocationCode())
                cmbSortOrder.SelectedIndex = 0
                dStartDate.Enabled = True
                dStopDate.Enabled = True
            Case clsReportNames.CurrentOdometerList(), clsReportNames.CurrentHourMeterList(), clsReportNames.CurrentOtherMeterList()
                rptClass = New UnitMeterClass
                rptClass.ConnectionClass = ConnectionClass
                cmbReportLevel.Items.Add(clsReportFormLabels.Summary())
                cmbReportLevel.Items.Add(clsReportFormLabels.Detail())
                cmbReportLevel.SelectedIndex = 0
                cmbSortOrder.Items.Add(clsSortOrders.UnitID())
                cmbSortOrder.Items.Add(clsSortOrders.DepartmentCode())
                cmbSortOrder.Items.Add(clsSortOrders.DepartmentLocation())
                cmbSortOrder.Items.Add(clsSortOrders.EmployeeCode())
                cmbSortOrder.Items.Add(clsSortOrders.LocationCode())
                cmbSortOrder.Items.Add(clsSortOrders.LocationDepartment())
                cmbSortOrder.Items.Add(clsSortOrders.ManufacturerCode())
                cmbSortOrder.Items.Add(clsSortOrders.ModelCode())
                cmbSortOrder.Items.Add(clsSortOrders.ModelYear())
                cmbSortOrder.Items.Add(clsSortOrders.TaxCode())
                cmbSortOrder.SelectedIndex = 0
                dStartDate.Enabled = False
                dStopDate.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Maps the report type to a class. The replaced meter list gets ReplacementMeterClass, the
    ''' three current lists get CurrentMeterClass, and the by-date lists and any other text get
    ''' UnitMeterClass. Every field is then set from the controls.
    ''' </summary>
    Private Sub UnitMeterReports_GetReporCriteria() Handles MyBase.GetReporCriteria
        Select Case cmbTypeReport.Text
            Case clsReportNames.ReplacedMeterList()
                rptClass = New ReplacementMeterClass
                rptClass.ConnectionClass = ConnectionClass
            Case clsReportNames.CurrentHourMeterList(), clsReportNames.CurrentOdometerList(), clsReportNames.CurrentOtherMeterList()
                rptClass = New CurrentMeterClass
                rptClass.ConnectionClass = ConnectionClass
            Case Else
                rptClass = New UnitMeterClass
                rptClass.ConnectionClass = ConnectionClass
        End Select
        rptClass.FirstCode = listFirstCode.Text
        rptClass.LastCode = listLastCode.Text
        rptClass.ActiveOnly = chkActive.Checked
        ' The dates are copied even when the pickers are disabled, so the current and replaced
        ' lists still receive whatever dates the pickers hold.
        rptClass.FirstDate = dStartDate.UniversalDate
        rptClass.LastDate = dStopDate.UniversalDate
        rptClass.CurrentSortOrder = cmbSortOrder.Text
        rptClass.CurrentReportLevel = cmbReportLevel.Text
        rptClass.CurrentTypeReport = cmbTypeReport.Text
    End Sub

    ''' <summary>
    ''' The order of the Add calls fixes the default choice: index 0 is the current odometer list.
    ''' Selecting it moves the index from -1 to 0, which fires the type handler that creates
    ''' rptClass.
    ''' </summary>
    Private Sub UnitMeterReports_InitializeForm() Handles MyBase.InitializeForm
        cmbTypeReport.Items.Add(clsReportNames.CurrentOdometerList())
        cmbTypeReport.Items.Add(clsReportNames.CurrentHourMeterList())
        cmbTypeReport.Items.Add(clsReportNames.CurrentOtherMeterList())
        cmbTypeReport.Items.Add(clsReportNames.OdometerListByDate())
        cmbTypeReport.Items.Add(clsReportNames.HourMeterListByDate())
        cmbTypeReport.Items.Add(clsReportNames.OtherMeterListByDate())
        cmbTypeReport.Items.Add(clsReportNames.ReplacedMeterList())
        cmbTypeReport.SelectedIndex = 0
        ' This relies on rptClass having been assigned by the handler fired on the line above.
        ' Moving this line earlier would use rptClass before that assignment.
        rptClass.CurrentTypeReport = cmbTypeReport.Text
        ' Range validation is turned off on both pickers.
        dStartDate.ValidateDateRange = False
        dStopDate.ValidateDateRange = False

        chkActive.Checked = True
    End Sub

    ''' <summary>
    ''' The captions come from the label classes rather than being fixed in the designer. The
    ''' default window runs from one month before today to today. For example, on 31 March, DateAdd
    ''' with -1 month gives the last day of February. The start picker receives a Date, while the
    ''' stop picker receives a short date string.
    ''' </summary>
    Private Sub UnitMeterReports_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '--------------------------------------------------------------------------------
        ' Design form so that items can be translated more readily
        '--------------------------------------------------------------------------------
        Me.Text = clsFormNames.UnitMeterReports()
        lblTypeReport.Text = clsReportFormLabels.TypeReport()
        lblReportLevel.Text = clsReportFormLabels.ReportLevel()
        lblSortOrder.Text = clsReportFormLabels.SortOrder()
        lblFirstCode.Text = clsReportFormLabels.FirstCode()
        lblLastCode.Text = clsReportFormLabels.LastCode()
        lblActiveOnly.Text = clsReportFormLabels.ActiveOnly()
        dStartDate.ValidText = DateAdd(DateInterval.Month, -1, Now())
        lblStartDate.Text = clsReportFormLabels.FirstDate()
        dStopDate.ValidText = Now().ToShortDateString()
        lblStopDate.Text = clsReportFormLabels.LastDate()
    End Sub
End Class
