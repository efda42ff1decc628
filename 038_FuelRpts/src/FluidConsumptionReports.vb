' Handles the fluid consumption report criteria form. On InitializeForm it creates the report
' class and fills the sort order, report level and filter dropdowns. It also defaults the date
' range to the last month. Load sets the captions. Choosing a sort order reloads both code list
' boxes from the matching table. GetReporCriteria copies every choice into rptClass, which exists
' only after InitializeForm has run.
Imports FuelControls
Imports FuelStrings
Public Class FluidConsumptionReports
    Private Sub cmbSortOrder_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSortOrder.SelectedValueChanged
        Dim FileName As String
        Dim Width As Integer
        FileName = Space(0)
        Width = 0

        ' Matches on the displayed text. Unmatched text leaves FileName empty and Width at 0, and
        ' both lists are still initialized with those values.
        Select Case cmbSortOrder.Text

            Case clsSortOrders.UnitID
                FileName = "Unit Master Table"
                Width = 180
            Case clsSortOrders.DepartmentCode
                FileName = "Department Code Table"
                Width = 260
            Case clsSortOrders.EmployeeCode
                FileName = "Employee Master Table"
                Width = 260
            Case clsSortOrders.LocationCode
                FileName = "Location Code Table"
                Width = 260
        End Select

        ' The first list goes to its first entry and the last list to its last, so the default
        ' range covers the whole table. For example, Department Code loads "Department Code Table"
        ' into both lists at width 260.
        With listFirstCode
            .InitializeListBox(ConnectionClass, FileName, "")
            .MoveFirst()
            .Width = Width
        End With
        With listLastCode
            .InitializeListBox(ConnectionClass, FileName, "")
            .MoveLast()
            .Width = Width
        End With

    End Sub

    Private Sub FluidConsumptionReports_GetReporCriteria() Handles Me.GetReporCriteria
        'pass in this report's specific parameters to the class
        rptClass.CurrentSortOrder = cmbSortOrder.Text
        rptClass.CurrentReportLevel = cmbReportLevel.Text

        'Store first and last filter codes
        rptClass.FirstCode = listFirstCode.Text
        ' The range bounds are whatever text the two lists show, not an index.
        rptClass.LastCode = listLastCode.Text

        'Store filter criteria
        rptClass.FilterString1 = cmbFilter.Text

        'store first and last dates
        rptClass.FirstDate = dBeginDate.UniversalDate
        ' Dates are passed as UniversalDate values rather than the displayed text.
        rptClass.LastDate = dEndDate.UniversalDate

    End Sub


    Private Sub FluidConsumptionReports_InitializeForm() Handles Me.InitializeForm
        ' Created here and reused by GetReporCriteria; raising that event before this handler runs
        ' would reach a Nothing reference.
        rptClass = New FluidConsumptionClass
        rptClass.ConnectionClass = ConnectionClass
        'Fill the dropdown boxes

        'Fill SORT ORDER dropdown
        With cmbSortOrder.Items
            .Add(clsSortOrders.UnitID)
            .Add(clsSortOrders.DepartmentCode)
            .Add(clsSortOrders.LocationCode)
            .Add(clsSortOrders.EmployeeCode)
        End With

        With cmbSortOrder
            ' In a standard ComboBox, setting index 0 raises SelectedValueChanged, so the code
            ' lists load from the unit table at startup.
            .SelectedIndex = 0
        End With

        'Fill REPORT LEVEL dropdown
        With cmbReportLevel.Items
            .Add(clsReportFormLabels.Summary)
            .Add(clsReportFormLabels.Detail)
        End With

        With cmbReportLevel
            .SelectedIndex = 0
        End With

        'Fill the FILTER dropdown
        With cmbFilter.Items
            ' These literal names are passed through unchanged as FilterString1; "NO FILTER" is
            ' simply one more choice.
            .Add("FUEL")
            .Add("MOTOR OIL")
            .Add("HYDRAULIC FLUID")
            .Add("TRANSMISSION FLUID")
            .Add("DIFFERENTIAL FLUID")
            .Add("OTHER FLUID")
            .Add("NO FILTER")
        End With

        With cmbFilter
            .SelectedIndex = 0
        End With

        ' set begin and end dates to a month ago and now
        With dBeginDate
            .ValidateDateRange = False
            ' The begin date is one month before today. When the earlier month is shorter, DateAdd
            ' clamps to its last day. Range validation is switched off for both date boxes.
            .ValidText = DateAdd(DateInterval.Month, -1, Now).ToShortDateString
        End With

        With dEndDate
            .ValidateDateRange = False
            .ValidText = Now.ToShortDateString
        End With


    End Sub

    Private Sub FluidConsumptionReports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All captions come from the shared string classes rather than literals.
        Me.Text = clsFormNames.FluidConsumptionReports
        lblReportLevel.Text = clsReportFormLabels.ReportLevel
        lblSortOrder.Text = clsReportFormLabels.SortOrder
        lblFirstCode.Text = clsReportFormLabels.FirstCode
        lblLastCode.Text = clsReportFormLabels.LastCode
        lblFilter.Text = clsReportFormLabels.Filter
        lblBeginDate.Text = clsReportFormLabels.FirstDate
        lblEndDate.Text = clsReportFormLabels.LastDate
    End Sub
End Class
