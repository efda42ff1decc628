' Holds the criteria form for the employee license reports and passes its settings to a report
' object held in rptClass. Picking a report type rebuilds the sort order choices, enables or
' disables the code range, exempt and expiration date controls, and creates the matching report
' class with the shared ConnectionClass. Picking a sort order reloads both code list boxes from
' the lookup table for that order. When criteria are requested, the control values are copied into
' rptClass, so a report type must already have been selected; InitializeForm does that by
' selecting the first type.
Option Explicit On

Imports FuelStrings
Imports FuelControls

Partial Public Class LicenseReport
    Inherits FuelStdReport.StandardReport

    ''' <summary>
    ''' Both list boxes load the same table. First starts at its first entry and last at its last
    ''' entry, so by default the range covers every code. For example, EmployeeCode loads the
    ''' employee master table. The Else branch handles TaxCode and any other text.
    ''' </summary>
    Private Sub cmbSortOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSortOrder.SelectedIndexChanged
        Dim strSortCriteria As String

        strSortCriteria = cmbSortOrder.Text
        If strSortCriteria = clsSortOrders.EmployeeCode Then
            listFirstCode.InitializeListBox(ConnectionClass, "Employee Master Table", "")
            listFirstCode.MoveFirst()
            listLastCode.InitializeListBox(ConnectionClass, "Employee Master Table", "")
            listLastCode.MoveLast()
        ElseIf strSortCriteria = clsSortOrders.LicenseTypeCode Then
            listFirstCode.InitializeListBox(ConnectionClass, "License Code Table", "")
            listFirstCode.MoveFirst()
            listLastCode.InitializeListBox(ConnectionClass, "License Code Table", "")
            listLastCode.MoveLast()
        Else
            listFirstCode.InitializeListBox(ConnectionClass, "Tax Code Table", "")
            listFirstCode.MoveFirst()
            listLastCode.InitializeListBox(ConnectionClass, "Tax Code Table", "")
            listLastCode.MoveLast()
        End If

    End Sub

    ''' <summary>
    ''' Each branch fills the sort orders, sets which criteria controls are usable and creates a new
    ''' report object, replacing the one from the previous selection.
    ''' </summary>
    Private Sub cmbTypeReport_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTypeReport.SelectedIndexChanged
        Dim strReport As String
        With Me.cmbSortOrder
            .Items.Clear()
            strReport = cmbTypeReport.Text
            If strReport = clsReportNames.EmployeeExpirationList Then
                'set up combo to show EMPLOYEE, LICENSE TYPE, TAX CODE
                With .Items
                    .Add(clsSortOrders.EmployeeCode)
                    .Add(clsSortOrders.LicenseTypeCode)
                    .Add(clsSortOrders.TaxCode)
                End With
                ' Setting SelectedIndex raises cmbSortOrder_SelectedIndexChanged, which reloads
                ' the code lists for the employee sort order.
                .SelectedIndex = 0

                ' The expiration list filters by date rather than by code range, so only the date
                ' and exempt controls stay enabled.
                Me.listFirstCode.Enabled = False
                Me.listLastCode.Enabled = False
                Me.chkIncludeExempt.Enabled = True
                Me.dExpirationDate.Enabled = True

                ' ConnectionClass is passed to each new object because the object does not inherit
                ' it from the form.
                rptClass = New LicenseReportClass
                rptClass.ConnectionClass = ConnectionClass


            ElseIf strReport = clsReportNames.ExemptEmployeeLicenseReport Then
                'set up combo to show EMPLOYEE, LICENSE TYPE, TAX CODE
                With .Items
                    .Add(clsSortOrders.EmployeeCode)
                    .Add(clsSortOrders.LicenseTypeCode)
                    .Add(clsSortOrders.TaxCode)
                End With
                .SelectedIndex = 0
                'enable form date ranges same as employee license list
                Me.listFirstCode.Enabled = True
                Me.listLastCode.Enabled = True
                Me.chkIncludeExempt.Enabled = False
                Me.dExpirationDate.Enabled = False
                rptClass = New ExemptReportClass
                rptClass.ConnectionClass = ConnectionClass
            ElseIf strReport = clsReportNames.EmployeeLicenseList Then
                'employee license list
                'set up combo to show EMPLOYEE, LICENSE TYPE, TAX CODE
                With .Items
                    .Add(clsSortOrders.EmployeeCode)
                    .Add(clsSortOrders.LicenseTypeCode)
                    .Add(clsSortOrders.TaxCode)
                End With
                .SelectedIndex = 0
                Me.listFirstCode.Enabled = True
                Me.listLastCode.Enabled = True
                Me.dExpirationDate.Enabled = False
                Me.chkIncludeExempt.Enabled = True

                rptClass = New LicenseReportClass
                rptClass.ConnectionClass = ConnectionClass
            Else
                'missing report
                'set up combo to show EMPLOYEE
                With .Items
                    ' The missing license report offers only the employee sort order and disables
                    ' every optional criterion.
                    .Add(clsSortOrders.EmployeeCode)
                End With
                .SelectedIndex = 0
                'missing employee license report
                'disable form date ranges
                Me.listFirstCode.Enabled = False
                Me.listLastCode.Enabled = False
                Me.dExpirationDate.Enabled = False
                Me.chkIncludeExempt.Enabled = False
                rptClass = New MissingLicenseClass
                rptClass.ConnectionClass = ConnectionClass
            End If

        End With

    End Sub

    ''' <summary>
    ''' Uses rptClass without a null check, so this relies on a report type having been selected
    ''' first.
    ''' </summary>
    Private Sub LicenseReport_GetReporCriteria() Handles Me.GetReporCriteria

        rptClass.CurrentTypeReport = cmbTypeReport.Text
        rptClass.CurrentSortOrder = cmbSortOrder.Text
        rptClass.FirstCode = listFirstCode.Text
        rptClass.LastCode = listLastCode.Text
        rptClass.ActiveOnly = chkActive.Checked
        rptClass.FilterBoolean1 = chkIncludeExempt.Checked

        ' LastDate is set only when the date control is enabled. Otherwise the new report object
        ' keeps its own value.
        If dExpirationDate.Enabled = True Then
            rptClass.LastDate = CDate(dExpirationDate.UniversalDate)
        End If

    End Sub

    Private Sub LicenseReport_InitializeForm() Handles Me.InitializeForm
        With cmbTypeReport.Items()
            .Add(clsReportNames.EmployeeExpirationList)
            .Add(clsReportNames.EmployeeLicenseList)
            .Add(clsReportNames.MissingEmployeeLicenseReport)
            .Add(clsReportNames.ExemptEmployeeLicenseReport)
        End With
        ' Selecting the first type raises cmbTypeReport_SelectedIndexChanged, which creates
        ' rptClass and fills the sort orders before any criteria are read.
        Me.cmbTypeReport.SelectedIndex = 0

        Me.chkActive.Checked = True

        ' The default expiration cutoff is 30 days after now. For example, a form opened on the
        ' 1st of a 31-day month defaults to the 31st.
        Me.dExpirationDate.ValidateDateRange = False
        Me.dExpirationDate.Text = DateAdd(DateInterval.Day, 30, Now).ToShortDateString

    End Sub

    Private Sub LicenseReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = clsFormNames.EmployeeLicenseCertificationList
        ' The caption text is shown as is, so the doubled ampersand in the shared name is
        ' collapsed to one.
        Me.Text = Me.Text.Replace("&&", "&")

        Me.lblTypeReport.Text = clsReportFormLabels.TypeReport
        Me.lblFirstCode.Text = clsReportFormLabels.FirstCode
        Me.lblLastCode.Text = clsReportFormLabels.LastCode
        Me.lblActive.Text = clsReportFormLabels.ActiveOnly
        Me.lblSortOrder.Text = clsReportFormLabels.SortOrder
        Me.lblExpirationDate.Text = clsReportFormLabels.ExpirationDate
        Me.lblIncludeExempt.Text = clsReportFormLabels.IncludeExempt


    End Sub


End Class
