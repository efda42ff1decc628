''' <summary>
''' Builds the fuel tax reports on top of the base report class by handling its InitializeClass,
''' GetReport, GetSQLCommand and FormatReport events. GetReport picks one of six report objects from
''' the current sort order and report level and hands it to crReport; GetSQLCommand builds the query
''' text for the same sort order; FormatReport then fills headings and parameter labels on that same
''' object. Unit ID and tax code sorts share one set of layouts, while any other sort uses the
''' department layouts. The sort order and report level must not change between GetReport and
''' FormatReport, because FormatReport reads only the field that GetReport filled in.
''' </summary>
Public Class FuelTaxClass
    Inherits FuelStdReport.ReportClass

    ' Local Variables
    Dim rptFuelTaxList As FUELTAX02
    ''' <summary>
    ''' Only one of these six fields is created per run, by GetReport, and the rest stay Nothing;
    ''' the first three serve unit ID and tax code sorts, the last three department sorts.
    ''' </summary>
    Dim DetailFuelTaxList As FUELTAX01
    Dim StateFuelTaxList As FUELTAX03
    Dim rptFuelTaxListDept As FUELTAX05
    Dim DetailFuelTaxListDept As FUELTAX04
    Dim StateFuelTaxListDept As FUELTAX06
#Region "Class Level Subs"
    ''' <summary>
    ''' Takes the same two-level branch as GetReport, so it always works on the object just created;
    ''' ReportHeader and PageHeader are assigned first because every later ReportObjects.Item lookup
    ''' reads PageHeader.
    ''' </summary>
    Private Sub FuelTaxClass_FormatReport() Handles MyBase.FormatReport
        Dim txtBox As CrystalDecisions.CrystalReports.Engine.TextObject


        ' Unit ID and tax code sorts use FUELTAX01, FUELTAX02 and FUELTAX03; every other sort
        ' falls to the department layouts in the Case Else.
        Select Case CurrentSortOrder
            Case clsSortOrders.TaxCode, clsSortOrders.UnitID
                Select Case CurrentReportLevel
                    ' These are the State FUEL TAX reports, there are special instructions for displaying
                    ' without unit id
                    Case clsReportFormLabels.Totals
                        ' At the totals level both MPG and GPH labels get the combined MPG_GPH
                        ' text and both meter labels get MilesHours, unlike the summary and detail
                        ' levels, which get separate MPG, GPH, Hours and Miles texts.
                        ReportHeader = StateFuelTaxList.Section1()
                        PageHeader = StateFuelTaxList.Section2()

                        txtBox = PageHeader.ReportObjects.Item("colMeterType")
                        txtBox.Text = clsCrystalReportColumns.MeterType

                        StateFuelTaxList.SetParameterValue("MPG_Label", clsCrystalReportColumns.MPG_GPH)
                        StateFuelTaxList.SetParameterValue("GPH_Label", clsCrystalReportColumns.MPG_GPH)
                        StateFuelTaxList.SetParameterValue("HourMeterLabel", clsCrystalReportColumns.MilesHours)
                        StateFuelTaxList.SetParameterValue("OdometerLabel", clsCrystalReportColumns.MilesHours)

                    Case clsReportFormLabels.Summary
                        ' These are the regular Fuel Tax reports
                        ReportHeader = rptFuelTaxList.Section1()
                        PageHeader = rptFuelTaxList.Section2()

                        ' The summary layout carries unit ID and fluid type columns, which the
                        ' totals layout here does not set.
                        txtBox = PageHeader.ReportObjects.Item("colUnitID")
                        txtBox.Text = clsCrystalReportColumns.UnitID

                        txtBox = PageHeader.ReportObjects.Item("colTypeFluid")
                        txtBox.Text = clsCrystalReportColumns.TypeFluidCode

                        rptFuelTaxList.SetParameterValue("MPG_Label", clsCrystalReportColumns.MPG)
                        rptFuelTaxList.SetParameterValue("GPH_Label", clsCrystalReportColumns.GPH)
                        rptFuelTaxList.SetParameterValue("HourMeterLabel", clsCrystalReportColumns.Hours)
                        rptFuelTaxList.SetParameterValue("OdometerLabel", clsCrystalReportColumns.Miles)

                    Case Else
                        ' These are the detail Fuel Tax reports
                        ReportHeader = DetailFuelTaxList.Section1()
                        PageHeader = DetailFuelTaxList.Section2()
                        ' Any level other than Totals or Summary lands here, matching the Case
                        ' Else in GetReport that creates the detail object.
                        DetailFuelTaxList.SetParameterValue("MPG_Label", clsCrystalReportColumns.MPG)
                        DetailFuelTaxList.SetParameterValue("GPH_Label", clsCrystalReportColumns.GPH)
                        DetailFuelTaxList.SetParameterValue("HourMeterLabel", clsCrystalReportColumns.Hours)
                        DetailFuelTaxList.SetParameterValue("OdometerLabel", clsCrystalReportColumns.Miles)

                        ' Only the detail layouts get ticket and reading date columns and a unit
                        ' ID group heading.
                        txtBox = PageHeader.ReportObjects.Item("colTicketID")
                        txtBox.Text = clsCrystalReportColumns.TicketID

                        txtBox = PageHeader.ReportObjects.Item("colReadingDate")
                        txtBox.Text = clsCrystalReportColumns.ReadingDate

                        txtBox = PageHeader.ReportObjects.Item("grpUnitID")
                        txtBox.Text = clsCrystalReportLabels.UnitID

                End Select
            Case Else
                Select Case CurrentReportLevel
                    Case clsReportFormLabels.Totals
                        ' Department totals mirror the unit and tax code totals branch above, with
                        ' the same combined label texts.
                        ReportHeader = StateFuelTaxListDept.Section1()
                        PageHeader = StateFuelTaxListDept.Section2()

                        txtBox = PageHeader.ReportObjects.Item("colMeterType")
                        txtBox.Text = clsCrystalReportColumns.MeterType

                        StateFuelTaxListDept.SetParameterValue("MPG_Label", clsCrystalReportColumns.MPG_GPH)
                        StateFuelTaxListDept.SetParameterValue("GPH_Label", clsCrystalReportColumns.MPG_GPH)
                        StateFuelTaxListDept.SetParameterValue("HourMeterLabel", clsCrystalReportColumns.MilesHours)
                        StateFuelTaxListDept.SetParameterValue("OdometerLabel", clsCrystalReportColumns.MilesHours)

                    Case clsReportFormLabels.Summary
                        ' Department summary mirrors the unit summary branch, using the FUELTAX05
                        ' object.
                        ReportHeader = rptFuelTaxListDept.Section1()
                        PageHeader = rptFuelTaxListDept.Section2()

                        txtBox = PageHeader.ReportObjects.Item("colUnitID")
                        txtBox.Text = clsCrystalReportColumns.UnitID

                        txtBox = PageHeader.ReportObjects.Item("colTypeFluid")
                        txtBox.Text = clsCrystalReportColumns.TypeFluidCode

                        rptFuelTaxListDept.SetParameterValue("MPG_Label", clsCrystalReportColumns.MPG)
                        rptFuelTaxListDept.SetParameterValue("GPH_Label", clsCrystalReportColumns.GPH)
                        rptFuelTaxListDept.SetParameterValue("HourMeterLabel", clsCrystalReportColumns.Hours)
                        rptFuelTaxListDept.SetParameterValue("OdometerLabel", clsCrystalReportColumns.Miles)

                    Case Else
                        ' Department detail mirrors the unit detail branch, using the FUELTAX04
                        ' object.
                        ReportHeader = DetailFuelTaxListDept.Section1()
                        PageHeader = DetailFuelTaxListDept.Section2()

                        DetailFuelTaxListDept.SetParameterValue("MPG_Label", clsCrystalReportColumns.MPG)
                        DetailFuelTaxListDept.SetParameterValue("GPH_Label", clsCrystalReportColumns.GPH)
                        DetailFuelTaxListDept.SetParameterValue("HourMeterLabel", clsCrystalReportColumns.Hours)
                        DetailFuelTaxListDept.SetParameterValue("OdometerLabel", clsCrystalReportColumns.Miles)

                        txtBox = PageHeader.ReportObjects.Item("colTicketID")
                        txtBox.Text = clsCrystalReportColumns.TicketID

                        txtBox = PageHeader.ReportObjects.Item("colReadingDate")
                        txtBox.Text = clsCrystalReportColumns.ReadingDate

                        txtBox = PageHeader.ReportObjects.Item("grpUnitID")
                        txtBox.Text = clsCrystalReportLabels.UnitID

                End Select
                ' Placed after the inner Select so that all three department layouts, and only
                ' those, get the department group heading.
                txtBox = PageHeader.ReportObjects.Item("grpDepartmentCode")
                txtBox.Text = clsCrystalReportLabels.Department

        End Select

        ' Set Report Title
        Select Case CurrentSortOrder
            ' For a unit ID sort the title is the FuelTaxReport name, a space, the BY label, a
            ' space, and the UnitID sort value; a sort order matching none of the three cases
            ' leaves ReportTitleText unchanged.
            Case clsSortOrders.UnitID
                Me.ReportTitleText = clsReportNames.FuelTaxReport & " " & clsCrystalReportLabels.BY & " " & clsSortOrders.UnitID
            Case clsSortOrders.TaxCode
                Me.ReportTitleText = clsReportNames.FuelTaxReport & " " & clsCrystalReportLabels.BY & " " & clsSortOrders.TaxCode
            Case clsSortOrders.DepartmentCode
                Me.ReportTitleText = clsReportNames.FuelTaxReport & " " & clsCrystalReportLabels.BY & " " & clsSortOrders.DepartmentCode
        End Select

        ' Set the basic Report Criteria fields
        Format_ReportHeader()
        ' Runs after both headers and the title are assigned, so these calls act on the layout
        ' chosen above.
        Format_PageHeader()

        'Set Reports Subtitle Text
        ' This is a label in the report, that is set to show the date range for which this report runs
        txtBox = PageHeader.ReportObjects.Item("Criteria2")
        ' Criteria2 is passed to SetDateCriteria, which sets its text from the report's date
        ' range.
        SetDateCriteria(txtBox)

        ' Set Group Headings
        txtBox = PageHeader.ReportObjects.Item("grpTaxCode")
        txtBox.Text = clsCrystalReportLabels.TaxCode

        txtBox = PageHeader.ReportObjects.Item("grpTypeUse")
        txtBox.Text = clsCrystalReportLabels.TypeUse

        txtBox = PageHeader.ReportObjects.Item("grpMeterType")
        txtBox.Text = clsCrystalReportLabels.MeterType

        ' Set Column Headings
        txtBox = PageHeader.ReportObjects.Item("colTotalCost")
        txtBox.Text = clsCrystalReportColumns.TotalCost

        txtBox = PageHeader.ReportObjects.Item("colQuantity")
        txtBox.Text = clsCrystalReportColumns.Qty

        ' Set Grand Totals Label
        txtBox = PageHeader.ReportObjects.Item("lblGrandTotals")
        ' The grand totals label is set on the page header object as well, like every heading in
        ' this method.
        txtBox.Text = clsCrystalReportLabels.Totals

    End Sub
    ''' <summary>
    ''' Creates a fresh report object on each call and assigns it to crReport; the choice of layout
    ''' follows the same sort and level rules as FormatReport.
    ''' </summary>
    Private Sub FuelTaxClass_GetReport() Handles MyBase.GetReport
        Select Case CurrentSortOrder
            Case clsSortOrders.TaxCode, clsSortOrders.UnitID
                Select Case CurrentReportLevel
                    ' These are the State FUEL TAX reports, there are special instructions for displaying
                    ' without unit id
                    Case clsReportFormLabels.Totals
                        ' Totals, Summary and every other level map to FUELTAX03, FUELTAX02 and
                        ' FUELTAX01 for unit and tax code sorts.
                        StateFuelTaxList = New FUELTAX03
                        crReport = StateFuelTaxList
                    Case clsReportFormLabels.Summary
                        ' These are the regular Fuel Tax reports
                        rptFuelTaxList = New FUELTAX02
                        crReport = rptFuelTaxList
                    Case Else
                        ' These are the detail Fuel Tax reports
                        DetailFuelTaxList = New FUELTAX01
                        crReport = DetailFuelTaxList
                End Select
            Case Else
                Select Case CurrentReportLevel
                    Case clsReportFormLabels.Totals
                        ' Department sorts and any other unmatched sort order use FUELTAX06,
                        ' FUELTAX05 and FUELTAX04.
                        StateFuelTaxListDept = New FUELTAX06
                        crReport = StateFuelTaxListDept
                    Case clsReportFormLabels.Summary
                        rptFuelTaxListDept = New FUELTAX05
                        crReport = rptFuelTaxListDept
                    Case Else
                        DetailFuelTaxListDept = New FUELTAX04
                        crReport = DetailFuelTaxListDept
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Builds SQLCommand as one string from a fixed column list and joins, then appends filters and
    ''' an Order By clause that depend on the sort order.
    ''' </summary>
    Private Sub FuelTaxClass_GetSQLCommand() Handles MyBase.GetSQLCommand

        ' First we declare a variable to hold the group name and perform a SELECT CASE statement
        ' to build the SQL Statement

        Dim strGroupField As String
        ' Starts with no text, so a sort order outside the three handled below adds no GroupCode
        ' column to the select list.
        strGroupField = Space(0)

        Select Case CurrentSortOrder
            Case clsSortOrders.UnitID, clsSortOrders.TaxCode
                ' Unit ID and tax code sorts both group on the tax code; only the department sort
                ' groups on the department code.
                strGroupField = "[TaxCodeTable].[TaxCode] AS GroupCode,  "
            Case clsSortOrders.DepartmentCode
                strGroupField = "[DepartmentCodeTable].[DepartmentCode] AS GroupCode,  "
        End Select

        ' Every join is an INNER JOIN, so a posted ticket lacking a matching unit, fluid type,
        ' department, tax code, employee or location row is left out of the report.
        SQLCommand = "Select " & strGroupField & "[PostedFluidTicketTable].[TicketID], " & _
            "[PostedFluidTicketTable].[SystemID], [PostedFluidTicketTable].[UnitID], " & _
            "[UnitMasterTable].[UnitCode], [UnitMasterTable].[Active], " & _
            "[TaxCodeTable].[TaxCode], " & _
            "[PostedFluidTicketTable].[ReadingDate], [PostedFluidTicketTable].[TypeFluidID], " & _
            "[TypeFluidCodeTable].[TypeFluidCode], [TypeFluidCodeTable].[FluidCategory], " & _
            "[PostedFluidTicketTable].[DepartmentID], [DepartmentCodeTable].[DepartmentCode], " & _
            "[PostedFluidTicketTable].[EmployeeID], [EmployeeMasterTable].[EmployeeCode], " & _
            "[PostedFluidTicketTable].[CostPerUnit], [PostedFluidTicketTable].[TotalCost], " & _
            "[PostedFluidTicketTable].[Quantity], [PostedFluidTicketTable].[MeterReading], " & _
            "[PostedFluidTicketTable].[MeterType], [PostedFluidTicketTable].[MeterNumber], " & _
            "[PostedFluidTicketTable].[NewReading], [PostedFluidTicketTable].[LastReading], " & _
            "[PostedFluidTicketTable].[ReadingChange], [PostedFluidTicketTable].[OnOffRoadUse], " & _
            "[PostedFluidTicketTable].[FuelTaxReport], [PostedFluidTicketTable].[MPG], " & _
            "[PostedFluidTicketTable].[LocationID], [LocationCodeTable].[LocationCode] " & _
            "FROM [PostedFluidTicketTable] " & _
            "INNER JOIN [UnitMasterTable] ON [PostedFluidTicketTable].[UnitID] = [UnitMasterTable].[UnitID] " & _
            "INNER JOIN [TypeFluidCodeTable] ON [PostedFluidTicketTable].[TypeFluidID] = [TypeFluidCodeTable].[TypeFluidID] " & _
            "INNER JOIN [DepartmentCodeTable] ON [PostedFluidTicketTable].[DepartmentID] = [DepartmentCodeTable].[DepartmentID] " & _
            "INNER JOIN [TaxCodeTable] ON [PostedFluidTicketTable].[TaxID] = [TaxCodeTable].[TaxID] " & _
            "INNER JOIN [EmployeeMasterTable] ON [PostedFluidTicketTable].[EmployeeID] = [EmployeeMasterTable].[EmployeeID] " & _
            "INNER JOIN [LocationCodeTable] ON [PostedFluidTicketTable].[LocationID] = [LocationCodeTable].[LocationID] "
        ' SystemID is appended without quotes, so it goes into the query as a bare value.
        SQLCommand = SQLCommand & "WHERE ([PostedFluidTicketTable].[SystemID] = " & SystemID & ") "
        ' Only tickets whose fluid category is FUEL and whose FuelTaxReport flag is 1 are kept.
        SQLCommand = SQLCommand & "AND ([TypeFluidCodeTable].[FluidCategory] = 'FUEL') "
        SQLCommand = SQLCommand & "AND ([PostedFluidTicketTable].[FuelTaxReport] = 1) "

        Select Case CurrentSortOrder
            Case clsSortOrders.UnitID
                ' Single quotes are doubled so a code such as O'Neil becomes O''Neil inside the
                ' literal; Between includes both ends, so a range from A1 to A9 keeps units coded
                ' A1 and A9.
                SQLCommand = SQLCommand & "AND ([UnitMasterTable].[UnitCode] Between '" & Replace(FirstCode, "'", "''") _
                    & "' AND '" & Replace(LastCode, "'", "''") & "') "
                ' The date bounds are written as quoted literals, with the same quote doubling as
                ' the code range.
                SQLCommand = SQLCommand & "AND ([PostedFluidTicketTable].[ReadingDate] Between '" & Replace(FirstDateString, "'", "''") _
                    & "' AND '" & Replace(LastDateString, "'", "''") & "') "
                ' Rows come out by tax code, then unit code, then new meter reading, matching the
                ' tax code grouping chosen above.
                SQLCommand = SQLCommand & "Order By [TaxCodeTable].[TaxCode], [UnitMasterTable].[UnitCode], [PostedFluidTicketTable].[NewReading];"
            Case clsSortOrders.DepartmentCode
                ' A department sort filters on the department code range instead of the unit code
                ' range.
                SQLCommand = SQLCommand & "AND ([DepartmentCodeTable].[DepartmentCode] Between '" & Replace(FirstCode, "'", "''") _
                    & "' AND '" & Replace(LastCode, "'", "''") & "') "
                SQLCommand = SQLCommand & "AND ([PostedFluidTicketTable].[ReadingDate] Between '" & Replace(FirstDateString, "'", "''") _
                    & "' AND '" & Replace(LastDateString, "'", "''") & "') "
                ' Department code sits between tax code and unit code in the ordering, so units
                ' are listed within each department under each tax code.
                SQLCommand = SQLCommand & "Order By [TaxCodeTable].[TaxCode], [DepartmentCodeTable].[DepartmentCode]," & _
                    " [UnitMasterTable].[UnitCode], [PostedFluidTicketTable].[NewReading];"
            ' Covers the tax code sort and any other sort order not matched above, filtering on
            ' the tax code range.
            Case Else
                SQLCommand = SQLCommand & "AND ([TaxCodeTable].[TaxCode] Between '" & Replace(FirstCode, "'", "''") _
                    & "' AND '" & Replace(LastCode, "'", "''") & "') "
                SQLCommand = SQLCommand & "AND ([PostedFluidTicketTable].[ReadingDate] Between '" & Replace(FirstDateString, "'", "''") _
                    & "' AND '" & Replace(LastDateString, "'", "''") & "') "
                SQLCommand = SQLCommand & "Order By [TaxCodeTable].[TaxCode], [UnitMasterTable].[UnitCode]," & _
                    " [PostedFluidTicketTable].[NewReading];"
        End Select
    End Sub

    ''' <summary>
    ''' Sets the defaults that the other handlers read: a unit ID sort at the summary level, which
    ''' selects FUELTAX02.
    ''' </summary>
    Private Sub FuelTaxClass_InitializeClass() Handles MyBase.InitializeClass

        ' ***************************************************************************************************
        ' Declare the Default Sort Order and Report Level
        ' ***************************************************************************************************
        CurrentSortOrder = clsSortOrders.UnitID
        CurrentReportLevel = clsReportFormLabels.Summary
        ' Holds the same FUEL value that the query compares against FluidCategory.
        FilterString1 = "FUEL"
    End Sub

#End Region

End Class
