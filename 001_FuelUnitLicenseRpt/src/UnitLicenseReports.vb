' Collects the criteria for a unit license report and hands them to a UnitLicenseClass report
' object. InitializeForm creates that object, gives it the form's connection, and fills the report
' type, level and sort order choices. Changing the sort order reloads both code range lists from
' the matching lookup table. Changing the report type enables or disables the expiration date.
' When the base form raises GetReporCriteria, the current control values are copied into the
' report object.
Imports FuelStdReport
Imports FuelControls
Imports FuelConnection
Imports System.Windows.Forms
Imports System.ComponentModel
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class UnitLicenseReports

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub cmbTypeReport_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTypeReport.SelectedIndexChanged
        Dim strTypeReport As String = cmbTypeReport.Text
        ' Only the expiration list uses the cutoff date, so the picker is disabled for the plain
        ' license list.
        If strTypeReport = clsReportNames.LicenseList() Then
            dExpirationDate.Enabled = False
        Else
            dExpirationDate.Enabled = True
        End If
    End Sub

    Private Sub cmbSortOrder_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSortOrder.SelectedValueChanged
        Dim strSortTitle As String = Space(0)
        Dim strSortOrder As String = cmbSortOrder.Text
        ' The sort order picks which lookup table feeds both code lists. Code-table sorts get
        ' 260-pixel lists, and the unit sort gets 180.
        If strSortOrder = clsSortOrders.LicenseTypeCode Then
            strSortTitle = "License Code Table"
            Me.listFirstCode.Width = 260
            Me.listLastCode.Width = 260
        ElseIf strSortOrder = clsSortOrders.TaxCode Then
            strSortTitle = "Tax Code Table"
            Me.listFirstCode.Width = 260
            Me.listLastCode.Width = 260
        Else
            strSortTitle = "Unit Master Table"
            Me.listFirstCode.Width = 180
            Me.listLastCode.Width = 180
        End If
        ' Both lists load the same table. The first list moves to its first entry and the last
        ' list to its last, so the default range spans the whole table.
        listFirstCode.InitializeListBox(ConnectionClass, strSortTitle, "")
        listFirstCode.MoveFirst()
        listLastCode.InitializeListBox(ConnectionClass, strSortTitle, "")
        listLastCode.MoveLast()
    End Sub

    Private Sub UnitLicenseReports_GetReporCriteria() Handles Me.GetReporCriteria
        rptClass.FirstCode = listFirstCode.Text
        rptClass.LastCode = listLastCode.Text
        rptClass.ActiveOnly = chkActive.Checked
        ' The date is copied even while its picker is disabled.
        rptClass.LastDate = dExpirationDate.UniversalDate
        rptClass.CurrentSortOrder = cmbSortOrder.Text
        rptClass.CurrentReportLevel = cmbReportLevel.Text
        rptClass.CurrentTypeReport = cmbTypeReport.Text
    End Sub


    Private Sub UnitLicenseReports_InitializeForm() Handles Me.InitializeForm
        rptClass = New UnitLicenseClass
        rptClass.ConnectionClass = ConnectionClass
        cmbTypeReport.Items.Add(clsReportNames.LicenseList)
        cmbTypeReport.Items.Add(clsReportNames.LicenseExpirationList())
        ' Setting the index to 0 raises the change handler, which sets the picker state before any
        ' user input.
        cmbTypeReport.SelectedIndex = 0

        cmbReportLevel.Items.Add(clsReportFormLabels.Summary)
        cmbReportLevel.Items.Add(clsReportFormLabels.Detail)
        cmbReportLevel.SelectedIndex = 0

        cmbSortOrder.Items.Add(clsSortOrders.UnitID)
        cmbSortOrder.Items.Add(clsSortOrders.LicenseTypeCode())
        cmbSortOrder.Items.Add(clsSortOrders.TaxCode())
        ' Selecting the first sort order raises cmbSortOrder_SelectedValueChanged, which fills the
        ' code lists for the unit sort.
        cmbSortOrder.SelectedIndex = 0
        chkActive.Checked = True
    End Sub

    Private Sub UnitLicenseReports_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = clsFormNames.UnitLicenseList()
        lblTypeReport.Text = clsReportFormLabels.TypeReport()
        lblReportLevel.Text = clsReportFormLabels.ReportLevel()
        lblSortOrder.Text = clsReportFormLabels.SortOrder()
        lblFirstCode.Text = clsReportFormLabels.FirstCode()
        lblLastCode.Text = clsReportFormLabels.LastCode()
        lblActiveOnly.Text = clsReportFormLabels.ActiveOnly()
        ' Range validation is off, so any date is accepted. The default cutoff is one month from
        ' now.
        dExpirationDate.ValidateDateRange = False
        dExpirationDate.ValidText = DateAdd(DateInterval.Month, 1, Now())
        lblExpirationDate.Text = clsReportFormLabels.ExpirationDate()
    End Sub

End Class
