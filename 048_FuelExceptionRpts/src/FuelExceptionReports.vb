' Runs the fuel exception report form. It fills the report-type and sort-order choices, reloads
' the code lists whenever the sort order changes, and on request passes the chosen criteria to a
' new report class. GetReporCriteria picks TankExceptionClass or FuelExceptionClass by the report
' name, then copies the connection, sort order, code range and universal dates into it.
Option Strict Off
Option Explicit On

Imports FuelStdReport
Imports FuelStrings

Public Class FuelExceptionReports
    Inherits FuelStdReport.StandardReport

    ''' <summary>
    ''' Reloads both code lists from the table that matches the new sort order. The first list is
    ''' moved to its first entry and the last list to its last entry, so the default range covers
    ''' every code.
    ''' </summary>
    Private Sub cmbSortOrder_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSortOrder.SelectedValueChanged
        'To change the listbox limits based on SortOrder change.
        Dim strTableName As String = Space(0)

        'Initialize the lists
        Select Case cmbSortOrder.Text
            Case clsSortOrders.UnitID
                'Unit Master Table
                strTableName = "Unit Master Table"
                ' Unit codes get narrower lists (180) than department and location codes (260).
                listFirstCode.Width = 180
                listLastCode.Width = 180
            Case clsSortOrders.DepartmentCode
                'Department Code Table
                strTableName = "Department Code Table"
                listFirstCode.Width = 260
                listLastCode.Width = 260
            Case clsSortOrders.LocationCode
                'Location Code Table
                strTableName = "Location Code Table"
                listFirstCode.Width = 260
                listLastCode.Width = 260
        End Select

        listFirstCode.InitializeListBox(ConnectionClass, strTableName, "")
        listFirstCode.MoveFirst()

        'Initialize the lists
        listLastCode.InitializeListBox(ConnectionClass, strTableName, "")
        listLastCode.MoveLast()
    End Sub

    Private Sub FuelExceptionReports_GetReporCriteria() Handles Me.GetReporCriteria
        'Determine Kind of Report Class is needed
        Select Case cmbTypeReport.Text
            'Tank Exception List
            Case clsReportNames.TankExceptionList
                rptClass = New TankExceptionClass

            'Fuel Exception List
            Case clsReportNames.FuelExceptionList
                rptClass = New FuelExceptionClass

        End Select

        ' These assignments follow the Select, so they expect the report name to match one of the
        ' two cases. Both entries that InitializeForm adds to the combo do match.
        rptClass.ConnectionClass = ConnectionClass
        rptClass.CurrentTypeReport = cmbTypeReport.Text
        rptClass.CurrentSortOrder = cmbSortOrder.Text
        rptClass.FirstCode = listFirstCode.Text
        rptClass.LastCode = listLastCode.Text
        rptClass.FirstDate = dBeginDate.UniversalDate
        rptClass.LastDate = dEndDate.UniversalDate
    End Sub

    Private Sub FuelExceptionReports_InitializeForm() Handles Me.InitializeForm
        'Initialize Combo Boxes
        With cmbTypeReport.Items
            .Add(clsReportNames.FuelExceptionList)
            .Add(clsReportNames.TankExceptionList)
        End With
        cmbTypeReport.SelectedIndex = 0

        'Initialize Combo Boxes
        With cmbSortOrder.Items
            .Add(clsSortOrders.UnitID)
            .Add(clsSortOrders.DepartmentCode)
            .Add(clsSortOrders.LocationCode)
        End With
        ' Setting the index here raises SelectedValueChanged, which fills the code lists for unit
        ' order.
        cmbSortOrder.SelectedIndex = 0

        dBeginDate.ValidateDateRange = False
        ' Range checking is turned off and the dates default to the span from one month ago up to
        ' today.
        dBeginDate.ValidText = DateAdd(DateInterval.Month, -1, Now).ToShortDateString
        dEndDate.ValidateDateRange = False
        dEndDate.ValidText = Now.ToShortDateString
    End Sub

    Private Sub FuelExceptionReports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Form and label captions come from the shared string tables.
        Me.Text = clsFormNames.FuelExceptionReports
        Me.lblTypeReport.Text = clsReportFormLabels.TypeReport
        Me.lblSortOrder.Text = clsReportFormLabels.SortOrder
        Me.lblFirstCode.Text = clsReportFormLabels.FirstCode
        Me.lblLastCode.Text = clsReportFormLabels.LastCode
        Me.lblBeginDate.Text = clsReportFormLabels.FirstDate
        Me.lblEndDate.Text = clsReportFormLabels.LastDate

    End Sub

End Class
