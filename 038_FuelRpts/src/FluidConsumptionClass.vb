''' <summary>
''' Builds the fluid consumption report by choosing one of four Crystal Reports definitions from the
''' current sort order and report level, writing text into its header sections, and composing the
''' SQL query that feeds it. The base class raises the events handled here. InitializeClass sets
''' defaults, GetReport creates the report object and hands it to crReport, FormatReport labels that
''' same object, and GetSQLCommand fills SQLCommand. The format methods read the field that
''' GetReport filled, so GetReport must run first with the same CurrentSortOrder and
''' CurrentReportLevel, or the field they touch is still Nothing.
''' </summary>
Public Class FluidConsumptionClass
    Inherits FuelStdReport.ReportClass

#Region "Declarations"

    ' Create an object for the Crystal Report.
    Private rptFluidConsumpByReadingDetail As FUEL01
    ''' <summary>
    ''' GetReport creates only the one field that matches the current sort order and report level,
    ''' so the other three stay Nothing or keep an earlier instance.
    ''' </summary>
    Private rptFluidConsumpByReadingSummary As FUEL02
    Private rptFluidConsumpByGroupDetail As FUEL03
    Private rptFluidConsumpByGroupSummary As FUEL04

#End Region

#Region " FormatReport Event "

    ''' <summary>
    ''' Any level other than Detail, Summary included, falls through to the summary formatting.
    ''' </summary>
    Private Sub FluidConsumptionClass_FormatReport() Handles Me.FormatReport

        ' Format the detail or summary report.
        Select Case CurrentReportLevel
            Case clsReportFormLabels.Detail
                Format_DetailConsumptionList()

            Case Else
                Format_SummaryConsumptionList()

        End Select

    End Sub

    ''' <summary>
    ''' Sets the title and group label from the sort order, then binds the header sections of the
    ''' matching summary report. It sets the parameters and group-only labels, runs the shared
    ''' base-class header formatting, and finally writes the column captions common to both summary
    ''' layouts.
    ''' </summary>
    Private Sub Format_SummaryConsumptionList()
        ' Space(0) gives an empty string. For the UnitID sort, the label is built but never
        ' written, because the reading summary layout gets no group label. If no case matches,
        ' ReportTitleText keeps its previous value.
        Dim GroupLabelText As String = Space(0)

        Select Case CurrentSortOrder
            Case clsSortOrders.UnitID()
                ' The title is the report name, the BY word and the column name joined by single
                ' spaces.
                ReportTitleText = clsReportNames.FluidConsumptionList() & " " & clsCrystalReportLabels.BY() & " " & clsCrystalReportColumns.UnitID
                GroupLabelText = clsCrystalReportLabels.UnitID & ":"

            Case clsSortOrders.DepartmentCode()
                ReportTitleText = clsReportNames.FluidConsumptionList() & " " & clsCrystalReportLabels.BY() & " " & clsCrystalReportColumns.Department
                GroupLabelText = clsSortOrders.DepartmentCode & ":"

            Case clsSortOrders.EmployeeCode()
                ReportTitleText = clsReportNames.FluidConsumptionList() & " " & clsCrystalReportLabels.BY() & " " & clsCrystalReportColumns.Employee
                GroupLabelText = clsSortOrders.EmployeeCode & ":"

            Case clsSortOrders.LocationCode()
                ReportTitleText = clsReportNames.FluidConsumptionList() & " " & clsCrystalReportLabels.BY() & " " & clsCrystalReportColumns.Location
                GroupLabelText = clsSortOrders.LocationCode & ":"

        End Select

        Dim rptLabel As CrystalDecisions.CrystalReports.Engine.TextObject

        ' This choice must mirror GetReport. The three grouping sorts use the group summary layout
        ' and every other sort uses the reading summary layout, so a mismatch would dereference a
        ' field that was never created.
        Select Case CurrentSortOrder
            Case clsSortOrders.DepartmentCode(), clsSortOrders.EmployeeCode(), clsSortOrders.LocationCode()
                ' ReportHeader and PageHeader are the sections that Format_ReportHeader,
                ' Format_PageHeader and the lookups below work on, so they must be assigned before
                ' those calls.
                ReportHeader = rptFluidConsumpByGroupSummary.Section1
                PageHeader = rptFluidConsumpByGroupSummary.Section2

                ' Report objects are looked up by their design-time name and treated as text
                ' objects, so the name must exist in this section of the layout.
                rptLabel = PageHeader.ReportObjects("grpMasterGroupLabel")
                rptLabel.Text = GroupLabelText

                ' The caption strings for the calculated columns are passed as report parameters
                ' rather than as text objects, so the layout shows them wherever it uses these
                ' parameters.
                rptFluidConsumpByGroupSummary.SetParameterValue("MPG_Label", clsCrystalReportColumns.MPG)
                rptFluidConsumpByGroupSummary.SetParameterValue("GPH_Label", clsCrystalReportColumns.GPH)
                rptFluidConsumpByGroupSummary.SetParameterValue("CostPerHour_Label", clsCrystalReportColumns.CostPerHour)
                rptFluidConsumpByGroupSummary.SetParameterValue("CostPerMile_Label", clsCrystalReportColumns.CostPerMile)

                rptLabel = PageHeader.ReportObjects("rptCount5")
                rptLabel.Text = clsCrystalReportLabels.Totals

            Case Else
                ReportHeader = rptFluidConsumpByReadingSummary.Section1
                PageHeader = rptFluidConsumpByReadingSummary.Section2

                rptFluidConsumpByReadingSummary.SetParameterValue("MPG_Label", clsCrystalReportColumns.MPG)
                rptFluidConsumpByReadingSummary.SetParameterValue("GPH_Label", clsCrystalReportColumns.GPH)
                rptFluidConsumpByReadingSummary.SetParameterValue("CostPerHour_Label", clsCrystalReportColumns.CostPerHour)
                rptFluidConsumpByReadingSummary.SetParameterValue("CostPerMile_Label", clsCrystalReportColumns.CostPerMile)


        End Select

        ' Format the report headers.
        Format_ReportHeader()

        ' Format the report header and give it a title.
        Format_PageHeader()

        ' From here on, each named object must exist in the page header of both summary layouts,
        ' because this code runs for either one.
        Dim PageHeaderText As CrystalDecisions.CrystalReports.Engine.TextObject

        PageHeaderText = PageHeader.ReportObjects("Criteria2")
        ' The Criteria2 object is handed to the base-class SetDateCriteria, which writes the date
        ' range text into it.
        SetDateCriteria(PageHeaderText)

        PageHeaderText = PageHeader.ReportObjects("grpTypeFluidCode")
        PageHeaderText.Text = clsCrystalReportLabels.TypeFluidCode

        PageHeaderText = PageHeader.ReportObjects("grpMeterType")
        PageHeaderText.Text = clsCrystalReportLabels.MeterType

        PageHeaderText = PageHeader.ReportObjects("colUnitID")
        PageHeaderText.Text = clsCrystalReportColumns.UnitID

        PageHeaderText = PageHeader.ReportObjects("colActive")
        PageHeaderText.Text = clsCrystalReportColumns.Active

        PageHeaderText = PageHeader.ReportObjects("colQuantity")
        PageHeaderText.Text = clsCrystalReportColumns.Qty

        PageHeaderText = PageHeader.ReportObjects("colTotalCost")
        PageHeaderText.Text = clsCrystalReportColumns.TotalCost

        PageHeaderText = PageHeader.ReportObjects("colReadingChange")
        PageHeaderText.Text = clsCrystalReportColumns.ReadingChange

        ' The same Totals caption goes on several counter labels, so every total row reads alike.
        PageHeaderText = PageHeader.ReportObjects("rptCount2")
        PageHeaderText.Text = clsCrystalReportLabels.Totals

        PageHeaderText = PageHeader.ReportObjects("rptCount3")
        PageHeaderText.Text = clsCrystalReportLabels.Totals

        PageHeaderText = PageHeader.ReportObjects("rptCount4")
        PageHeaderText.Text = clsCrystalReportLabels.Totals

    End Sub

    ''' <summary>
    ''' Mirrors the summary formatting, but binds the detail layouts. It adds per-ticket columns
    ''' such as ticket ID, reading date and cost per unit.
    ''' </summary>
    Private Sub Format_DetailConsumptionList()
        Dim GroupLabelText As String = Space(0)

        Select Case CurrentSortOrder
            Case clsSortOrders.UnitID()
                ReportTitleText = clsReportNames.FluidConsumptionList() & " " & clsCrystalReportLabels.BY() & " " & clsCrystalReportColumns.UnitID
                GroupLabelText = clsCrystalReportLabels.UnitID & ":"

            Case clsSortOrders.DepartmentCode()
                ReportTitleText = clsReportNames.FluidConsumptionList() & " " & clsCrystalReportLabels.BY() & " " & clsCrystalReportColumns.Department
                GroupLabelText = clsSortOrders.DepartmentCode & ":"

            Case clsSortOrders.EmployeeCode()
                ReportTitleText = clsReportNames.FluidConsumptionList() & " " & clsCrystalReportLabels.BY() & " " & clsCrystalReportColumns.Employee
                GroupLabelText = clsSortOrders.EmployeeCode & ":"

            Case clsSortOrders.LocationCode()
                ReportTitleText = clsReportNames.FluidConsumptionList() & " " & clsCrystalReportLabels.BY() & " " & clsCrystalReportColumns.Location
                GroupLabelText = clsSortOrders.LocationCode & ":"

        End Select

        Dim rptLabel As CrystalDecisions.CrystalReports.Engine.TextObject

        ' As in GetReport, the three grouping sorts pick the group detail layout and all others
        ' pick the reading detail layout.
        Select Case CurrentSortOrder
            Case clsSortOrders.DepartmentCode(), clsSortOrders.EmployeeCode(), clsSortOrders.LocationCode()
                ReportHeader = rptFluidConsumpByGroupDetail.Section1
                PageHeader = rptFluidConsumpByGroupDetail.Section2

                rptLabel = PageHeader.ReportObjects("grpMasterGroupLabel")
                rptLabel.Text = GroupLabelText

                ' Only the group detail layout has this count label, so it is set inside this
                ' branch and not with the shared captions below.
                rptLabel = PageHeader.ReportObjects("grpCount5")
                rptLabel.Text = clsCrystalReportLabels.Totals

                ' Each parameter name must match a parameter defined in the group detail layout,
                ' or the call fails at run time.
                rptFluidConsumpByGroupDetail.SetParameterValue("MPG_Label", clsCrystalReportColumns.MPG)
                rptFluidConsumpByGroupDetail.SetParameterValue("GPH_Label", clsCrystalReportColumns.GPH)
                rptFluidConsumpByGroupDetail.SetParameterValue("CostPerHour_Label", clsCrystalReportColumns.CostPerHour)
                rptFluidConsumpByGroupDetail.SetParameterValue("CostPerMile_Label", clsCrystalReportColumns.CostPerMile)

            Case Else
                ReportHeader = rptFluidConsumpByReadingDetail.Section1
                PageHeader = rptFluidConsumpByReadingDetail.Section2

                rptFluidConsumpByReadingDetail.SetParameterValue("MPG_Label", clsCrystalReportColumns.MPG)
                rptFluidConsumpByReadingDetail.SetParameterValue("GPH_Label", clsCrystalReportColumns.GPH)
                rptFluidConsumpByReadingDetail.SetParameterValue("CostPerHour_Label", clsCrystalReportColumns.CostPerHour)
                rptFluidConsumpByReadingDetail.SetParameterValue("CostPerMile_Label", clsCrystalReportColumns.CostPerMile)

        End Select

        ' Format the report headers.
        Format_ReportHeader()

        ' Format the report header and give it a title.
        Format_PageHeader()

        ' The named objects below must exist in the page header of both detail layouts.
        Dim PageHeaderText As CrystalDecisions.CrystalReports.Engine.TextObject

        PageHeaderText = PageHeader.ReportObjects("Criteria2")
        SetDateCriteria(PageHeaderText)

        PageHeaderText = PageHeader.ReportObjects("grpTypeFluidCode")
        PageHeaderText.Text = clsCrystalReportLabels.TypeFluidCode

        PageHeaderText = PageHeader.ReportObjects("grpMeterType")
        PageHeaderText.Text = clsCrystalReportLabels.MeterType

        ' The grpGroupCode caption always gets the unit label here, whatever the sort order.
        PageHeaderText = PageHeader.ReportObjects("grpGroupCode")
        PageHeaderText.Text = clsCrystalReportLabels.UnitID

        PageHeaderText = PageHeader.ReportObjects("grpActive")
        PageHeaderText.Text = clsCrystalReportLabels.Active

        PageHeaderText = PageHeader.ReportObjects("colTicketID")
        PageHeaderText.Text = clsCrystalReportColumns.TicketID

        PageHeaderText = PageHeader.ReportObjects("colReadingDate")
        PageHeaderText.Text = clsCrystalReportColumns.ReadingDate

        PageHeaderText = PageHeader.ReportObjects("colCostPerUnit")
        PageHeaderText.Text = clsCrystalReportColumns.CostPerGallon

        PageHeaderText = PageHeader.ReportObjects("colQuantity")
        PageHeaderText.Text = clsCrystalReportColumns.Qty

        PageHeaderText = PageHeader.ReportObjects("colTotalCost")
        PageHeaderText.Text = clsCrystalReportColumns.TotalCost

        PageHeaderText = PageHeader.ReportObjects("colReadingChange")
        PageHeaderText.Text = clsCrystalReportColumns.ReadingChange

        PageHeaderText = PageHeader.ReportObjects("rptCount1")
        PageHeaderText.Text = clsCrystalReportLabels.Totals

        PageHeaderText = PageHeader.ReportObjects("rptCount2")
        PageHeaderText.Text = clsCrystalReportLabels.Totals

        PageHeaderText = PageHeader.ReportObjects("rptCount3")
        PageHeaderText.Text = clsCrystalReportLabels.Totals

        PageHeaderText = PageHeader.ReportObjects("rptCount4")
        PageHeaderText.Text = clsCrystalReportLabels.Totals

    End Sub

#End Region

#Region " InitializeClass Event "

    ''' <summary>
    ''' With these defaults, a report run before any user choice takes the reading summary layout
    ''' and unit code ordering.
    ''' </summary>
    Private Sub FluidConsumptionClass_InitializeClass() Handles Me.InitializeClass

        ' Set the default report level and sort order.
        '----------------------------------------------
        CurrentReportLevel = clsReportFormLabels.Summary
        CurrentSortOrder = clsSortOrders.UnitID

    End Sub

#End Region

#Region " GetReport Event "

    ''' <summary>
    ''' Creates a new report instance on each call and assigns it to crReport. For example, Detail
    ''' with the EmployeeCode sort creates FUEL03, and Summary with the UnitID sort creates FUEL02.
    ''' </summary>
    Private Sub FluidConsumptionClass_GetReport() Handles Me.GetReport

        ' Department, employee and location sorts share the group layouts, and any other sort uses
        ' the reading layouts.
        Select Case CurrentSortOrder
            Case clsSortOrders.DepartmentCode(), clsSortOrders.EmployeeCode(), clsSortOrders.LocationCode()
                Select Case CurrentReportLevel
                    Case clsReportFormLabels.Detail
                        rptFluidConsumpByGroupDetail = New FUEL03()
                        crReport = rptFluidConsumpByGroupDetail

                    Case Else
                        rptFluidConsumpByGroupSummary = New FUEL04()
                        crReport = rptFluidConsumpByGroupSummary

                End Select

            Case Else
                Select Case CurrentReportLevel
                    Case clsReportFormLabels.Detail
                        rptFluidConsumpByReadingDetail = New FUEL01()
                        crReport = rptFluidConsumpByReadingDetail

                    Case Else
                        rptFluidConsumpByReadingSummary = New FUEL02()
                        crReport = rptFluidConsumpByReadingSummary

                End Select

        End Select

    End Sub

#End Region

#Region " GetSQLCommand Event "

    ''' <summary>
    ''' Builds one SELECT statement. A GroupCode alias that depends on the sort order comes first,
    ''' followed by fixed ticket columns, joins to five lookup tables, system, category, code-range
    ''' and date-range filters, and an ORDER BY that fits the sort.
    ''' </summary>
    Private Sub FluidConsumptionClass_GetSQLCommand() Handles Me.GetSQLCommand
        ' Each case ends with a comma, so the alias sits in front of TicketID. If no case matches,
        ' the string stays empty and the select list simply starts at TicketID.
        Dim GroupCode As String = Space(0)

        Select Case CurrentSortOrder
            Case clsSortOrders.UnitID()
                ' Aliasing every choice to GroupCode gives the report layouts one grouping column
                ' name, whatever table it comes from.
                GroupCode = "[UnitMasterTable].[UnitCode] AS GroupCode,  "

            Case clsSortOrders.DepartmentCode()
                GroupCode = "[DepartmentCodeTable].[DepartmentCode] AS GroupCode,  "

            Case clsSortOrders.EmployeeCode()
                GroupCode = "[EmployeeMasterTable].[EmployeeCode] AS GroupCode,  "

            Case clsSortOrders.LocationCode()
                GroupCode = "[LocationCodeTable].[LocationCode] AS GroupCode,  "

        End Select


        ' Because all joins are INNER, a ticket with no matching unit, fluid type, department,
        ' employee or location row is left out of the report.
        SQLCommand = "Select " & GroupCode _
        & "[PostedFluidTicketTable].[TicketID], [PostedFluidTicketTable].[SystemID], " _
        & "[PostedFluidTicketTable].[UnitID], [UnitMasterTable].[UnitCode], " _
        & "[UnitMasterTable].[Active], [PostedFluidTicketTable].[ReadingDate], " _
        & "[PostedFluidTicketTable].[TicketDate], [PostedFluidTicketTable].[TypeFluidID], " _
        & "[TypeFluidCodeTable].[TypeFluidCode], [TypeFluidCodeTable].[FluidCategory], " _
        & "[PostedFluidTicketTable].[DepartmentID], [DepartmentCodeTable].[DepartmentCode], " _
        & "[PostedFluidTicketTable].[EmployeeID], [EmployeeMasterTable].[EmployeeCode], " _
        & "[PostedFluidTicketTable].[CostPerUnit], [PostedFluidTicketTable].[TotalCost], " _
        & "[PostedFluidTicketTable].[Quantity], [PostedFluidTicketTable].[MeterType], " _
        & "[PostedFluidTicketTable].[NewReading], [PostedFluidTicketTable].[LastReading], " _
        & "[PostedFluidTicketTable].[ReadingChange], [PostedFluidTicketTable].[MPG], " _
        & "[PostedFluidTicketTable].[LocationID], [LocationCodeTable].[LocationCode] " _
        & "FROM [PostedFluidTicketTable] " _
        & "INNER JOIN [UnitMasterTable] ON [PostedFluidTicketTable].[UnitID] = [UnitMasterTable].[UnitID] " _
        & "INNER JOIN [TypeFluidCodeTable] ON [PostedFluidTicketTable].[TypeFluidID] = [TypeFluidCodeTable].[TypeFluidID] " _
        & "INNER JOIN [DepartmentCodeTable] ON [PostedFluidTicketTable].[DepartmentID] = [DepartmentCodeTable].[DepartmentID] " _
        & "INNER JOIN [EmployeeMasterTable] ON [PostedFluidTicketTable].[EmployeeID] = [EmployeeMasterTable].[EmployeeID] " _
        & "INNER JOIN [LocationCodeTable] ON [PostedFluidTicketTable].[LocationID] = [LocationCodeTable].[LocationID] "

        ' Only tickets of the current SystemID are included.
        SQLCommand = SQLCommand & "WHERE ([PostedFluidTicketTable].[SystemID] = " & SystemID & ") "

        ' Apply the fluid category filter.
        If FilterString1 <> "NO FILTER" Then
            ' The value "NO FILTER" skips the category condition. Otherwise single quotes are
            ' doubled, so a category such as O'Brien becomes the literal 'O''Brien'.
            SQLCommand = SQLCommand & "AND ([TypeFluidCodeTable].[FluidCategory] = '" & Replace(FilterString1, "'", "''") & "') "
        End If

        ' Apply the selection criteria based on the sort order.
        Select Case CurrentSortOrder
            Case clsSortOrders.DepartmentCode()
                ' BETWEEN includes both ends, and the codes compare as text. With FirstCode A and
                ' LastCode C, a code of C is kept, but a code of CA sorts after C and is dropped.
                SQLCommand = SQLCommand & "AND ([DepartmentCodeTable].[DepartmentCode] Between '" & Replace(FirstCode, "'", "''") & "' AND '" & Replace(LastCode, "'", "''") & "') "
                ' The dates are sent as quoted strings, so the database must be able to read
                ' FirstDateString and LastDateString as dates of ReadingDate's type.
                SQLCommand = SQLCommand & "AND ([PostedFluidTicketTable].[ReadingDate] Between '" & Replace(FirstDateString, "'", "''") & "' AND '" & Replace(LastDateString, "'", "''") & "') "
                ' Ordering by group, then unit, then NewReading lists each unit's tickets in meter
                ' order inside its group, as the grouped layouts expect.
                SQLCommand = SQLCommand & "Order By [DepartmentCodeTable].[DepartmentCode], [UnitMasterTable].[UnitCode], [PostedFluidTicketTable].[NewReading];"

            Case clsSortOrders.EmployeeCode()
                SQLCommand = SQLCommand & "AND ([EmployeeMasterTable].[EmployeeCode] Between '" & Replace(FirstCode, "'", "''") & "' AND '" & Replace(LastCode, "'", "''") & "') "
                SQLCommand = SQLCommand & "AND ([PostedFluidTicketTable].[ReadingDate] Between '" & Replace(FirstDateString, "'", "''") & "' AND '" & Replace(LastDateString, "'", "''") & "') "
                SQLCommand = SQLCommand & "Order By [EmployeeMasterTable].[EmployeeCode], [UnitMasterTable].[UnitCode], [PostedFluidTicketTable].[NewReading];"

            Case clsSortOrders.LocationCode()
                SQLCommand = SQLCommand & "AND ([LocationCodeTable].[LocationCode] Between '" & Replace(FirstCode, "'", "''") & "' AND '" & Replace(LastCode, "'", "''") & "') "
                SQLCommand = SQLCommand & "AND ([PostedFluidTicketTable].[ReadingDate] Between '" & Replace(FirstDateString, "'", "''") & "' AND '" & Replace(LastDateString, "'", "''") & "') "
                SQLCommand = SQLCommand & "Order By [LocationCodeTable].[LocationCode], [UnitMasterTable].[UnitCode], [PostedFluidTicketTable].[NewReading];"

            ' This branch covers the UnitID sort and any unmatched sort order, filtering the code
            ' range on the unit code.
            Case Else
                SQLCommand = SQLCommand & "AND ([UnitMasterTable].[UnitCode] Between '" & Replace(FirstCode, "'", "''") & "' AND '" & Replace(LastCode, "'", "''") & "') "
                SQLCommand = SQLCommand & "AND ([PostedFluidTicketTable].[ReadingDate] Between '" & Replace(FirstDateString, "'", "''") & "' AND '" & Replace(LastDateString, "'", "''") & "') "
                ' With no outer group, rows are ordered only by unit and then by meter reading.
                SQLCommand = SQLCommand & "Order By [UnitMasterTable].[UnitCode], [PostedFluidTicketTable].[NewReading];"

        End Select

    End Sub

#End Region

End Class
