' Lets the user pick one of three fuel tank reports and gathers the criteria for it. Choosing a
' report type refills the level choices and switches which filters apply: the dates for the tank
' use list, or the active-only box for the tank and pump lists. When the GetReporCriteria event is
' handled, the chosen type decides which report object is created. Every filter value is then
' copied onto that object along with the shared ConnectionClass.
Imports FuelStdReport
Imports FuelConnection
Imports FuelStrings
Imports FuelControls
Public Class FuelTankReports

    Private Sub cmbTypeReport_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTypeReport.SelectedIndexChanged
        ' Clearing first stops levels from an earlier report type from piling up, and both
        ' branches then select index 0 so a level is set.
        cmbReportLevel.Items.Clear()
        Select Case cmbTypeReport.Text
            Case clsReportNames.TankUseList

                With cmbReportLevel.Items
                    .Add(clsReportFormLabels.Summary)
                    .Add(clsReportFormLabels.Detail)
                End With
                cmbReportLevel.SelectedIndex = 0
                dBeginDate.Enabled = True
                dEndDate.Enabled = True
                chkActive.Enabled = False

            ' The code lists offer only a summary level, so the dates are disabled and the active
            ' filter is enabled instead.
            Case clsReportNames.PumpList, clsReportNames.TankList

                With cmbReportLevel.Items
                    .Add(clsReportFormLabels.Summary)
                End With
                cmbReportLevel.SelectedIndex = 0
                dBeginDate.Enabled = False
                dEndDate.Enabled = False
                chkActive.Enabled = True

        End Select

    End Sub

    Private Sub FuelTankReports_GetReporCriteria() Handles Me.GetReporCriteria

        Select Case cmbTypeReport.Text
            Case clsReportNames.TankUseList
                rptClass = New TankUseClass
            Case clsReportNames.PumpList
                rptClass = New FuelTankClass
                rptClass.CurrentTypeReport = SpecialReportNames.PumpCodeList
            ' Anything other than the tank use or pump list, the tank list included, gets the tank
            ' code list report.
            Case Else
                rptClass = New FuelTankClass
                rptClass.CurrentTypeReport = SpecialReportNames.TankCodeList
        End Select

        rptClass.ConnectionClass = ConnectionClass
        rptClass.CurrentReportLevel = cmbReportLevel.Text
        rptClass.FirstCode = listFirstCode.Text
        rptClass.LastCode = listLastCode.Text
        rptClass.ActiveOnly = chkActive.Checked
        ' Both dates are copied even when the date controls are disabled for the list reports.
        rptClass.FirstDate = dBeginDate.UniversalDate
        rptClass.LastDate = dEndDate.UniversalDate

    End Sub

    Private Sub FuelTankReports_InitializeForm() Handles Me.InitializeForm
        With cmbTypeReport.Items
            .Add(clsReportNames.TankUseList)
            .Add(clsReportNames.TankList)
            .Add(clsReportNames.PumpList)
        End With

        ' Moving the index off its empty starting value raises SelectedIndexChanged, which sets up
        ' the levels and control enabling for the tank use report.
        cmbTypeReport.SelectedIndex = 0
        ' Both lists read the same tank code table, and placing one at its first entry and the
        ' other at its last makes the default range the whole table.
        listFirstCode.InitializeListBox(ConnectionClass, "Tank Code Table", "")
        listFirstCode.MoveFirst()
        listLastCode.InitializeListBox(ConnectionClass, "Tank Code Table", "")
        listLastCode.MoveLast()
        chkActive.Checked = True


        dBeginDate.ValidateDateRange = False
        ' By default the range runs from one month ago to today, with range validation turned off
        ' on both pickers.
        dBeginDate.ValidText = DateAdd(DateInterval.Month, -1, Now).ToShortDateString()

        dEndDate.ValidateDateRange = False
        dEndDate.ValidText = Now.ToShortDateString()

    End Sub

    Private Sub FuelTankReports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = clsFormNames.TankCodeList
        lblTypeReport.Text = clsReportFormLabels.TypeReport
        lblReportLevel.Text = clsReportFormLabels.ReportLevel
        lblFirstCode.Text = clsReportFormLabels.FirstCode
        lblLastCode.Text = clsReportFormLabels.LastCode
        lblActiveOnly.Text = clsReportFormLabels.ActiveOnly
        lblBeginDate.Text = clsReportFormLabels.FirstDate
        lblEndDate.Text = clsReportFormLabels.LastDate

    End Sub

End Class
