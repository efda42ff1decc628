' Lets the user choose and bound a unit master report. Picking a report type creates the matching
' report object and refills the level and sort lists. Picking a sort order points both code-range
' lists at the lookup table for that order. The criteria handler then copies every choice into the
' report object. rptClass is the state shared by all handlers: InitializeForm and each type change
' replace it, and the criteria handler fills it. Because of this, a report object must exist
' before criteria are read.
Imports FuelStdReport.StandardReport

Public Class UnitMasterReports

    Private Sub cmbSortOrder_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cmbSortOrder.SelectedValueChanged
        ' Every Case below assigns this, so the empty starting value is never passed on.
        Dim strTableName As String = Space(0)
        Select Case cmbSortOrder.Text
            ' Both department-based orders look up the same table, so the ranges list department
            ' codes whichever of the two is picked. The location pair below works the same way.
            Case clsSortOrders.DepartmentCode, clsSortOrders.DepartmentLocation
                strTableName = "Department Code Table"
                listFirstCode.Width = 260
                listLastCode.Width = 260
            Case clsSortOrders.EmployeeCode
                strTableName = "Employee Master Table"
                listFirstCode.Width = 260
                listLastCode.Width = 260
            Case clsSortOrders.LocationCode, clsSortOrders.LocationDepartment
                strTableName = "Location Code Table"
                listFirstCode.Width = 260
                listLastCode.Width = 260
            Case clsSortOrders.ManufacturerCode
                strTableName = "Manufacturer Code Table"
                listFirstCode.Width = 260
                listLastCode.Width = 260
            Case clsSortOrders.ModelCode
                strTableName = "Model Code Table"
                listFirstCode.Width = 260
                listLastCode.Width = 260
            ' Model year, tag number and the unit ID default use narrower lists (100, 160, 180)
            ' than the 260 used elsewhere.
            Case clsSortOrders.ModelYear
                strTableName = "Model Year Lookup"
                listFirstCode.Width = 100
                listLastCode.Width = 100
            Case clsSortOrders.TaxCode
                strTableName = "Tax Code Table"
                listFirstCode.Width = 260
                listLastCode.Width = 260
            Case clsSortOrders.TagNumber
                strTableName = "Tag Number Lookup"
                listFirstCode.Width = 160
                listLastCode.Width = 160
            Case clsSortOrders.VinNumber
                strTableName = "VIN Number Lookup"
                listFirstCode.Width = 260
                listLastCode.Width = 260
            Case clsSortOrders.UnitStatusCode
                strTableName = "Unit Status Code Table"
                listFirstCode.Width = 260
                listLastCode.Width = 260
            ' Catches UnitID and any text not matched above, including an empty Text while the
            ' list is being cleared and refilled.
            Case Else
                strTableName = "Unit Master Table"
                listFirstCode.Width = 180
                listLastCode.Width = 180
        End Select
        ' Both lists load the same table, then start at opposite ends. Unless the user narrows it,
        ' the range therefore spans every entry, from the first code to the last.
        listFirstCode.InitializeListBox(ConnectionClass, strTableName, "")
        listFirstCode.MoveFirst()
        listLastCode.InitializeListBox(ConnectionClass, strTableName, "")
        listLastCode.MoveLast()
    End Sub

    Private Sub cmbTypeReport_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbTypeReport.SelectedIndexChanged
        ' Clearing first keeps choices from the previous report type from mixing with the new
        ' ones. The handler then sets index 0, so each list always starts on its first item.
        cmbReportLevel.Items.Clear()
        cmbSortOrder.Items.Clear()
        Select Case cmbTypeReport.Text
            ' The information sheet offers only Detail level and the unit ID sort order, so the
            ' sort handler falls to its Case Else table.
            Case clsReportNames.UnitInformationSheet
                rptClass = New UnitInformationSheetClass
                ' Each new report object gets the connection again, because the earlier object is
                ' discarded.
                rptClass.ConnectionClass = ConnectionClass
                cmbReportLevel.Items.Add(clsReportFormLabels.Detail)
                cmbReportLevel.SelectedIndex = 0
                cmbSortOrder.Items.Add(clsSortOrders.UnitID)
                cmbSortOrder.SelectedIndex = 0
            Case Else
                rptClass = New UnitStandardListClass
                rptClass.ConnectionClass = ConnectionClass
                cmbReportLevel.Items.Add(clsReportFormLabels.Summary)
                cmbReportLevel.Items.Add(clsReportFormLabels.Detail)
                cmbReportLevel.SelectedIndex = 0
                cmbSortOrder.Items.Add(clsSortOrders.UnitID)
                cmbSortOrder.Items.Add(clsSortOrders.DepartmentCode)
                cmbSortOrder.Items.Add(clsSortOrders.DepartmentLocation)
                cmbSortOrder.Items.Add(clsSortOrders.EmployeeCode)
                cmbSortOrder.Items.Add(clsSortOrders.LocationCode)
                cmbSortOrder.Items.Add(clsSortOrders.LocationDepartment)
                cmbSortOrder.Items.Add(clsSortOrders.ManufacturerCode)
                cmbSortOrder.Items.Add(clsSortOrders.ModelCode)
                cmbSortOrder.Items.Add(clsSortOrders.ModelYear)
                cmbSortOrder.Items.Add(clsSortOrders.TaxCode)
                cmbSortOrder.Items.Add(clsSortOrders.UnitStatusCode)
                cmbSortOrder.Items.Add(clsSortOrders.TagNumber)
                cmbSortOrder.Items.Add(clsSortOrders.VinNumber)
                cmbSortOrder.SelectedIndex = 0
        End Select
    End Sub

    ''' <summary>
    ''' Reads the controls' Text at request time, so whatever is shown when the report is requested
    ''' is what the report object receives.
    ''' </summary>
    Private Sub UnitMasterReports_GetReporCriteria() Handles Me.GetReporCriteria
        rptClass.FirstCode = listFirstCode.Text
        rptClass.LastCode = listLastCode.Text
        rptClass.ActiveOnly = chkActive.Checked
        rptClass.CurrentSortOrder = cmbSortOrder.Text
        rptClass.CurrentReportLevel = cmbReportLevel.Text
        rptClass.CurrentTypeReport = cmbTypeReport.Text
    End Sub

    Private Sub UnitMasterReports_InitializeForm() Handles Me.InitializeForm
        ' Gives rptClass a list report before any combo event fires. Setting SelectedIndex below
        ' then runs the type handler, which builds a fresh object for the selected type.
        rptClass = New UnitStandardListClass
        rptClass.ConnectionClass = ConnectionClass
        cmbTypeReport.Items.Add(clsReportNames.UnitList)
        cmbTypeReport.Items.Add(clsReportNames.UnitInformationSheet)
        cmbTypeReport.SelectedIndex = 0
        ' Defaults the report to active units only.
        chkActive.Checked = True
    End Sub

    ''' <summary>
    ''' Sets only the caption and label texts; no report state is touched here.
    ''' </summary>
    Private Sub UnitMasterReports_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = clsFormNames.UnitMasterLists
        lblTypeReport.Text = clsReportFormLabels.TypeReport
        lblReportLevel.Text = clsReportFormLabels.ReportLevel
        lblSortOrder.Text = clsReportFormLabels.SortOrder
        lblFirstCode.Text = clsReportFormLabels.FirstCode
        lblLastCode.Text = clsReportFormLabels.LastCode
        lblActiveOnly.Text = clsReportFormLabels.ActiveOnly
    End Sub
End Class
