' Builds the posted fluid ticket reports on Crystal Reports by handling three events of the
' FuelStdReport base class: GetReport creates the typed report object, FormatReport fills in its
' header texts, and GetSQLCommand writes the query that feeds it. All three branch on state kept
' in the base class. CurrentTypeReport picks the meter list (TICKET03); for any other type,
' CurrentReportLevel picks detail (TICKET02) or summary (TICKET01). CurrentSortOrder sets the
' title, the grouping column, the filter and the ordering. The formatting routines read the report
' field that GetReport assigns, so GetReport must run with the same settings before FormatReport,
' or that field is Nothing or is left over from an earlier run.
Imports FuelStdReport.clsGenRptFuncs
Imports FuelListBox.clsListBoxFuncs
Imports FuelStrings.clsReportFormLabels
Imports FuelStdReport.ReportClass
Imports FuelStrings.clsListBoxLabels
Imports FuelStrings.clsReportNames
Imports FuelStrings.clsCrystalReportLabels
Imports FuelStrings.clsCrystalReportColumns
Imports FuelStrings.clsSortOrders
Imports FuelStrings
Imports CrystalDecisions.[Shared]
Imports CrystalDecisions.CrystalReports.Engine
Imports FuelStdReport

Public Class PostedFluidTicketClass
    Inherits FuelStdReport.ReportClass

    ''' <summary>
    ''' Typed report objects, one per layout. GetReport creates only the one that the current
    ''' settings choose and never clears the others, so each keeps whatever an earlier call left in
    ''' it.
    ''' </summary>
    Dim rptPostedTicketList As TICKET01
    Dim rptPostedTicketDetailList As TICKET02
    Dim rptTicketMeterList As TICKET03

    ''' <summary>
    ''' This branching must mirror GetReport's exactly. Any type other than the meter list counts as
    ''' the posted ticket list, and any level other than Detail counts as Summary, so an unknown
    ''' level falls through to the summary layout.
    ''' </summary>
    Private Sub PostedFluidTicketClass_FormatReport() Handles Me.FormatReport
        Select Case CurrentTypeReport
            Case clsReportNames.TicketMeterList()
                Format_TicketMeterList()
            Case Else 'PostedFluidTicketList()
                Select Case CurrentReportLevel
                    Case clsReportFormLabels.Detail()
                        Format_DetailList()
                    Case Else 'Summary()
                        Format_SummaryList()
                End Select
        End Select
    End Sub

    Private Sub Format_TicketMeterList()
        Dim rptText As TextObject

        ' The meter list has one fixed title with no sort suffix, unlike the posted ticket lists.
        ReportTitleText = clsReportNames.TicketMeterList()

        ' Section1 and Section2 of the typed report are taken as the report header and the page
        ' header. Both are assigned before the shared Format_ReportHeader and Format_PageHeader
        ' calls, and every lookup by name below searches PageHeader only.
        ReportHeader = rptTicketMeterList.Section1
        PageHeader = rptTicketMeterList.Section2

        Format_ReportHeader()
        Format_PageHeader()

        'PageHeader Area
        rptText = PageHeader.ReportObjects("Criteria2")
        ' Criteria2 is passed to SetDateCriteria; it is the only page header object here filled by
        ' a call rather than by a string constant.
        SetDateCriteria(rptText)

        ' Each name must exist in the page header and be a text object. Assigning to a TextObject
        ' variable converts at run time, so renaming or replacing an object in the .rpt breaks the
        ' lookup here.
        rptText = PageHeader.ReportObjects("colTicketID")
        rptText.Text = clsCrystalReportColumns.TicketID()

        rptText = PageHeader.ReportObjects("colUnitID")
        rptText.Text = clsCrystalReportColumns.UnitID()

        rptText = PageHeader.ReportObjects("colReadingDate")
        rptText.Text = clsCrystalReportColumns.ReadingDate()

        rptText = PageHeader.ReportObjects("colModelCode")
        rptText.Text = clsCrystalReportColumns.ModelCode()

        rptText = PageHeader.ReportObjects("colEmployeeCode")
        rptText.Text = clsCrystalReportColumns.EmployeeCode()

        rptText = PageHeader.ReportObjects("colNewReading")
        rptText.Text = clsCrystalReportColumns.NewReading()

        rptText = PageHeader.ReportObjects("colLastReading")
        rptText.Text = clsCrystalReportColumns.LastReading()

        rptText = PageHeader.ReportObjects("colReadingChange")
        rptText.Text = clsCrystalReportColumns.ReadingChange()

        rptText = PageHeader.ReportObjects("rptCount")
        rptText.Text = clsCrystalReportLabels.Count()
    End Sub

    Private Sub Format_SummaryList()
        Dim rptText As TextObject

        ' The title joins the list name, the BY label and the sort label with single spaces. Only
        ' the UnitID sort gets the UnitID suffix; every other sort order, not only TicketID, gets
        ' the TicketID suffix.
        Select Case CurrentSortOrder
            Case clsSortOrders.UnitID()
                ReportTitleText = clsReportNames.PostedFluidTicketList() & " " & clsCrystalReportLabels.BY() & " " & clsSortOrders.UnitID()
            Case Else 'TicketID()
                ReportTitleText = clsReportNames.PostedFluidTicketList() & " " & clsCrystalReportLabels.BY() & " " & clsSortOrders.TicketID()
        End Select

        ' The summary layout reads its headers from TICKET01, and Format_DetailList repeats the
        ' same steps with TICKET02.
        ReportHeader = rptPostedTicketList.Section1
        PageHeader = rptPostedTicketList.Section2

        Format_ReportHeader()
        Format_PageHeader()

        'PageHeader Area
        rptText = PageHeader.ReportObjects("Criteria2")
        SetDateCriteria(rptText)

        ' Summary headings come from clsCrystalReportColumns, while the detail layout takes its
        ' captions from clsCrystalReportLabels.
        rptText = PageHeader.ReportObjects("colTicketID")
        rptText.Text = clsCrystalReportColumns.TicketID()

        rptText = PageHeader.ReportObjects("colUnitID")
        rptText.Text = clsCrystalReportColumns.UnitID()

        rptText = PageHeader.ReportObjects("colReadingDate")
        rptText.Text = clsCrystalReportColumns.ReadingDate()

        rptText = PageHeader.ReportObjects("colTypeFluid")
        rptText.Text = clsCrystalReportColumns.TypeFluidCode()

        rptText = PageHeader.ReportObjects("colQuantity")
        rptText.Text = clsCrystalReportColumns.Qty()

        rptText = PageHeader.ReportObjects("colCostPerUnit")
        ' The object named for cost per unit is captioned with the CostPerGallon text.
        rptText.Text = clsCrystalReportColumns.CostPerGallon()

        rptText = PageHeader.ReportObjects("colNewReading")
        rptText.Text = clsCrystalReportColumns.NewReading()

        rptText = PageHeader.ReportObjects("colLastReading")
        rptText.Text = clsCrystalReportColumns.LastReading()

        rptText = PageHeader.ReportObjects("colReadingChange")
        rptText.Text = clsCrystalReportColumns.ReadingChange()

        rptText = PageHeader.ReportObjects("rptCount")
        rptText.Text = clsCrystalReportLabels.Count()

        rptText = PageHeader.ReportObjects("colMPG")
        ' colMPG is captioned with the MPG_GPH text, not with the MPG label that the detail layout
        ' uses.
        rptText.Text = clsCrystalReportColumns.MPG_GPH()
    End Sub

    Private Sub Format_DetailList()
        Dim rptText As TextObject

        ' Same title rule as the summary list: any sort order other than UnitID gets the TicketID
        ' suffix.
        Select Case CurrentSortOrder
            Case clsSortOrders.UnitID()
                ReportTitleText = clsReportNames.PostedFluidTicketList() & " " & clsCrystalReportLabels.BY() & " " & clsSortOrders.UnitID()
            Case Else 'TicketID()
                ReportTitleText = clsReportNames.PostedFluidTicketList() & " " & clsCrystalReportLabels.BY() & " " & clsSortOrders.TicketID()
        End Select

        ' TICKET02 also keeps its report and page headers at section indices 0 and 1, as TICKET01
        ' does.
        ReportHeader = rptPostedTicketDetailList.Section1
        PageHeader = rptPostedTicketDetailList.Section2

        Format_ReportHeader()
        Format_PageHeader()

        'PageHeader Area
        rptText = PageHeader.ReportObjects("Criteria2")
        SetDateCriteria(rptText)

        ' Detail page header objects carry the lbl prefix rather than col, and each name must
        ' match a text object in TICKET02's page header.
        rptText = PageHeader.ReportObjects("lblTicketID")
        rptText.Text = clsCrystalReportLabels.TicketID()

        rptText = PageHeader.ReportObjects("lblUnitID")
        rptText.Text = clsCrystalReportLabels.UnitID()

        rptText = PageHeader.ReportObjects("lblReadingDate")
        rptText.Text = clsCrystalReportLabels.ReadingDate()

        rptText = PageHeader.ReportObjects("lblTicketDate")
        rptText.Text = clsCrystalReportLabels.TicketDate()

        rptText = PageHeader.ReportObjects("lblTagged")
        ' This caption heads a column that the query fills with the constant 0 on every row.
        rptText.Text = clsCrystalReportLabels.Tagged()

        rptText = PageHeader.ReportObjects("lblTypeFluidCode")
        rptText.Text = clsCrystalReportLabels.TypeFluidCode()

        rptText = PageHeader.ReportObjects("lblTankCode")
        rptText.Text = clsCrystalReportLabels.TankCode()

        rptText = PageHeader.ReportObjects("lblUnitOfMeasure")
        rptText.Text = clsCrystalReportLabels.UnitOfMeasure()

        rptText = PageHeader.ReportObjects("lblMeterType")
        rptText.Text = clsCrystalReportLabels.MeterType()

        rptText = PageHeader.ReportObjects("lblPumpTranNo")
        rptText.Text = clsCrystalReportLabels.PumpTranNo()

        rptText = PageHeader.ReportObjects("lblVendorCode")
        rptText.Text = clsCrystalReportLabels.VendorCode()

        rptText = PageHeader.ReportObjects("lblTaxCode")
        rptText.Text = clsCrystalReportLabels.TaxCode()

        rptText = PageHeader.ReportObjects("lblDepartmentCode")
        rptText.Text = clsCrystalReportLabels.Department()

        rptText = PageHeader.ReportObjects("lblEmployeeCode")
        rptText.Text = clsCrystalReportLabels.EmployeeCode()

        rptText = PageHeader.ReportObjects("lblLocationCode")
        rptText.Text = clsCrystalReportLabels.LocationCode()

        rptText = PageHeader.ReportObjects("lblQuantity")
        rptText.Text = clsCrystalReportLabels.Quantity()

        rptText = PageHeader.ReportObjects("lblCostPerUnit")
        rptText.Text = clsCrystalReportLabels.CostPerUnit()

        rptText = PageHeader.ReportObjects("lblTotalCost")
        rptText.Text = clsCrystalReportLabels.TotalCost()

        rptText = PageHeader.ReportObjects("lblNewReading")
        rptText.Text = clsCrystalReportLabels.NewReading()

        rptText = PageHeader.ReportObjects("lblLastReading")
        rptText.Text = clsCrystalReportLabels.LastReading()

        rptText = PageHeader.ReportObjects("lblReadingChange")
        rptText.Text = clsCrystalReportLabels.ReadingChange()

        rptText = PageHeader.ReportObjects("lblMPG")
        rptText.Text = clsCrystalReportLabels.MPG()

        rptText = PageHeader.ReportObjects("lblFuelTaxReport")
        rptText.Text = clsCrystalReportLabels.FuelTaxReport()

        rptText = PageHeader.ReportObjects("lblOnOffRoadUse")
        rptText.Text = clsCrystalReportLabels.OnOffRoadUse()

        rptText = PageHeader.ReportObjects("lblCostPerUnitEntered")
        rptText.Text = clsCrystalReportLabels.CostPerUnitEntered()

        rptText = PageHeader.ReportObjects("lblMeterReading")
        rptText.Text = clsCrystalReportLabels.MeterReading()

        rptText = PageHeader.ReportObjects("rptCount")
        rptText.Text = clsCrystalReportLabels.Count()
    End Sub

    ''' <summary>
    ''' Creates a new typed report on every call and hands it to the base class as crReport. The
    ''' branch conditions must stay identical to FormatReport's, so that the Format_ routine reads
    ''' the field that was just assigned here.
    ''' </summary>
    Private Sub PostedFluidTicketClass_GetReport() Handles Me.GetReport
        Select Case CurrentTypeReport
            Case clsReportNames.TicketMeterList()
                rptTicketMeterList = New TICKET03
                crReport = rptTicketMeterList
            Case Else 'PostedFluidTicketList()
                Select Case CurrentReportLevel
                    Case clsReportFormLabels.Detail()
                        rptPostedTicketDetailList = New TICKET02
                        crReport = rptPostedTicketDetailList
                    Case Else 'Summary()
                        rptPostedTicketList = New TICKET01
                        crReport = rptPostedTicketList
                End Select
        End Select
    End Sub

    Private Sub PostedFluidTicketClass_GetSQLCommand() Handles Me.GetSQLCommand
        ' Space(0) is an empty string. When the sort order is neither UnitID nor TicketID, no
        ' GroupCode column is selected at all, although the filter below still takes the TicketID
        ' branch.
        Dim strGroupField As String = Space(0)

        Select Case CurrentSortOrder
            Case clsSortOrders.UnitID()
                ' GroupCode exposes the current sort key under a fixed column name. The trailing
                ' comma and spaces join it to the column list that follows.
                strGroupField = "[UnitMasterTable].[UnitCode] AS GroupCode,  "
            Case clsSortOrders.TicketID()
                strGroupField = "[PostedFluidTicketTable].[TicketID] AS GroupCode,  "
        End Select

        ' Every lookup is an INNER JOIN, so a posted ticket is left out of every report if its
        ' unit, vendor, tank, fluid type, tax, department, employee or location ID has no matching
        ' row, or if its unit has no matching model. Tagged is the constant 0. The text ends with
        ' a space so that the WHERE clause can be appended directly.
        SQLCommand = "Select " & strGroupField & _
                        "[PostedFluidTicketTable].[TicketID], " & _
                        "[PostedFluidTicketTable].[SystemID], " & _
                        "[PostedFluidTicketTable].[PumpTransactionNo], " & _
                        "0 AS Tagged, " & _
                        "[PostedFluidTicketTable].[UnitID], " & _
                        "[UnitMasterTable].[UnitCode], " & _
                        "[UnitMasterTable].[Active], " & _
                        "[PostedFluidTicketTable].[ReadingDate], " & _
                        "[PostedFluidTicketTable].[TicketDate], " & _
                        "[PostedFluidTicketTable].[VendorID], " & _
                        "[VendorCodeTable].[VendorCode], " & _
                        "[PostedFluidTicketTable].[TankID], " & _
                        "[TankCodeTable].[TankCode], " & _
                        "[PostedFluidTicketTable].[TypeFluidID], " & _
                        "[TypeFluidCodeTable].[TypeFluidCode], " & _
                        "[TypeFluidCodeTable].[FluidCategory], " & _
                        "[PostedFluidTicketTable].[TaxID], " & _
                        "[TaxCodeTable].[TaxCode], " & _
                        "[PostedFluidTicketTable].[DepartmentID], " & _
                        "[DepartmentCodeTable].[DepartmentCode], " & _
                        "[PostedFluidTicketTable].[EmployeeID], " & _
                        "[ModelCodeTable].[ModelCode], " & _
                        "[EmployeeMasterTable].[EmployeeCode], " & _
                        "[PostedFluidTicketTable].[OnOffRoadUse], " & _
                        "[PostedFluidTicketTable].[FuelTaxReport], " & _
                        "[PostedFluidTicketTable].[OutSidePurchase], " & _
                        "[PostedFluidTicketTable].[CostPerUnit], " & _
                        "[PostedFluidTicketTable].[TotalCost], " & _
                        "[PostedFluidTicketTable].[Quantity], " & _
                        "[PostedFluidTicketTable].[FluidUnitOfMeasure], " & _
                        "[PostedFluidTicketTable].[CostPerUnitEntered], " & _
                        "[PostedFluidTicketTable].[MeterReading], " & _
                        "[PostedFluidTicketTable].[MeterType], " & _
                        "[PostedFluidTicketTable].[MeterNumber], " & _
                        "[PostedFluidTicketTable].[NewReading], " & _
                        "[PostedFluidTicketTable].[LastReading], " & _
                        "[PostedFluidTicketTable].[ReadingChange], " & _
                        "[PostedFluidTicketTable].[MPG], " & _
                        "[PostedFluidTicketTable].[LocationID], " & _
                        "[LocationCodeTable].[LocationCode] " & _
                    "FROM " & _
                        "[PostedFluidTicketTable] " & _
                        "INNER JOIN [UnitMasterTable] " & _
                        "ON [PostedFluidTicketTable].[UnitID] = [UnitMasterTable].[UnitID] " & _
                        "INNER JOIN [VendorCodeTable] " & _
                        "ON [PostedFluidTicketTable].[VendorID] = [VendorCodeTable].[VendorID] " & _
                        "INNER JOIN [TankCodeTable] " & _
                        "ON [PostedFluidTicketTable].[TankID] = [TankCodeTable].[TankID] " & _
                        "INNER JOIN [TypeFluidCodeTable] " & _
                        "ON [PostedFluidTicketTable].[TypeFluidID] = [TypeFluidCodeTable].[TypeFluidID] " & _
                        "INNER JOIN [TaxCodeTable] " & _
                        "ON [PostedFluidTicketTable].[TaxID] = [TaxCodeTable].[TaxID] " & _
                        "INNER JOIN [DepartmentCodeTable] " & _
                        "ON [PostedFluidTicketTable].[DepartmentID] = [DepartmentCodeTable].[DepartmentID] " & _
                        "INNER JOIN [EmployeeMasterTable] " & _
                        "ON [PostedFluidTicketTable].[EmployeeID] = [EmployeeMasterTable].[EmployeeID] " & _
                        "INNER JOIN [ModelCodeTable] " & _
                        "ON [UnitMasterTable].[ModelID] = [ModelCodeTable].[ModelID] " & _
                        "INNER JOIN [LocationCodeTable] " & _
                        "ON [PostedFluidTicketTable].[LocationID] = [LocationCodeTable].[LocationID] "

        ' SystemID is concatenated without quotes, so it is compared as a number.
        SQLCommand = SQLCommand & "WHERE ([PostedFluidTicketTable].[SystemID] = " & SystemID & ") "

        Select Case CurrentSortOrder
            Case clsSortOrders.UnitID()
                ' Unit codes are compared as quoted strings with each single quote doubled, so a
                ' code AB'C becomes 'AB''C'. A string Between follows text order, so unit code 10
                ' sorts before 9.
                SQLCommand = SQLCommand & "AND ([UnitMasterTable].[UnitCode] " _
                      & "Between '" & Replace(FirstCode, "'", "''") & "' AND '" & Replace(LastCode, "'", "''") & "') "

                ' The date range also goes in as quoted strings with quotes doubled. The two
                ' strings come from the base class as given, so their format decides how
                ' ReadingDate is matched.
                SQLCommand = SQLCommand & "AND ([PostedFluidTicketTable].[ReadingDate] " _
                      & "Between '" & Replace(FirstDateString, "'", "''") & "' AND '" & Replace(LastDateString, "'", "''") & "') "

                ' Within each unit, tickets are ordered by ascending NewReading.
                SQLCommand = SQLCommand & "Order By [UnitMasterTable].[UnitCode], " & _
                                "[PostedFluidTicketTable].[NewReading];"

            Case Else 'TicketID
                ' bStringCriteria is cleared only in this branch; the UnitID branch leaves it
                ' unchanged.
                bStringCriteria = False
                ' Ticket IDs are compared as unquoted numbers. Val reads leading digits, so codes
                ' "100" and "250" give Between 100 AND 250, and an empty or non-numeric code gives
                ' 0.
                SQLCommand = SQLCommand & "AND ([PostedFluidTicketTable].[TicketID] " _
                      & "Between " & Val(FirstCode) & " AND " & Val(LastCode) & ") "

                SQLCommand = SQLCommand & "AND ([PostedFluidTicketTable].[ReadingDate] " _
                      & "Between '" & Replace(FirstDateString, "'", "''") & "' AND '" & Replace(LastDateString, "'", "''") & "') "

                ' The ticket sort orders by TicketID alone, with no secondary key.
                SQLCommand = SQLCommand & "Order By [PostedFluidTicketTable].[TicketID];"
        End Select
    End Sub

    ''' <summary>
    ''' A fresh instance yields the summary posted ticket list sorted by ticket ID, so GetReport
    ''' creates TICKET01 until these settings change.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        CurrentTypeReport = clsReportNames.PostedFluidTicketList()
        CurrentSortOrder = clsSortOrders.TicketID()
        CurrentReportLevel = clsReportFormLabels.Summary()

        FilterString1 = "NO FILTER"
    End Sub

End Class
