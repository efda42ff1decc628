' Produces a fuel tank exception report listing posted fuel tickets whose quantity is larger than
' the unit's tank size, limited to a code range and a date range. The three handlers respond to
' base-class events and all branch on CurrentSortOrder. GetReport creates the report definition
' into a field, FormatReport reads that field to fill header text, and GetSQLCommand builds the
' query that feeds the report. FormatReport therefore relies on GetReport having run first with
' the same sort order, because otherwise the field it reads is Nothing.
Imports CrystalDecisions.CrystalReports.Engine
Imports FuelStdReport.ReportClass
Imports FuelStrings.clsDate
Imports FuelStrings
Public Class TankExceptionClass
    Inherits FuelStdReport.ReportClass

    ''' <summary>
    ''' Layout for the unit sort order; it is assigned only in GetReport.
    ''' </summary>
    Private rptFuelExceptionList As FUELEX01
    ''' <summary>
    ''' Grouped layout for every sort order other than UnitID, where the group caption is set at run
    ''' time.
    ''' </summary>
    Private rptFuelExceptionGroupList As FUELEX02

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Doubles each single quote so that a value placed inside a quoted SQL literal cannot end that
    ''' literal early; for example O'Neil becomes O''Neil. Nothing is returned unchanged, and VB
    ''' concatenation treats it as an empty string.
    ''' </summary>
    Private Shared Function QuoteSafe(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

    Private Sub TankExceptionClass_FormatReport() Handles Me.FormatReport
        Dim txtReportObject As TextObject

        ' Picks the header sections of whichever layout GetReport created, and builds the title
        ' from the report name, the word for "by" and the sort column.
        Select Case CurrentSortOrder
            Case clsSortOrders.UnitID
                ReportHeader = rptFuelExceptionList.Section1
                PageHeader = rptFuelExceptionList.Section2
                ReportTitleText = clsReportNames.TankExceptionList & " " & clsCrystalReportLabels.BY & " " & clsCrystalReportColumns.UnitID
            Case Else
                ReportHeader = rptFuelExceptionGroupList.Section1
                PageHeader = rptFuelExceptionGroupList.Section2
                ' The grouped layout has a caption object named txtGroupCode, which shows whether
                ' the groups are departments or locations.
                txtReportObject = CType(PageHeader.ReportObjects("txtGroupCode"), CrystalDecisions.CrystalReports.Engine.TextObject)

                Select Case CurrentSortOrder
                    Case clsSortOrders.DepartmentCode
                        txtReportObject.Text = clsCrystalReportLabels.Department
                        ReportTitleText = clsReportNames.TankExceptionList & " " & clsCrystalReportLabels.BY & " " & clsCrystalReportColumns.Department
                    ' Any sort order other than DepartmentCode reaches this branch, so it gets the
                    ' location caption.
                    Case Else
                        txtReportObject.Text = clsCrystalReportLabels.LocationCode
                        ReportTitleText = clsReportNames.TankExceptionList & " " & clsCrystalReportLabels.BY & " " & clsCrystalReportColumns.Location
                End Select

                ' rptCount1 is looked up only on the grouped layout, so only that layout needs an
                ' object with this name.
                txtReportObject = CType(PageHeader.ReportObjects("rptCount1"), CrystalDecisions.CrystalReports.Engine.TextObject)
                txtReportObject.Text = clsCrystalReportLabels.Totals
        End Select

        ' Runs only after ReportHeader, PageHeader and ReportTitleText have been set for the
        ' chosen layout above.
        Format_ReportHeader()
        Format_PageHeader()

        ' The Criteria2 object receives the date-range text from the base-class SetDateCriteria.
        txtReportObject = CType(PageHeader.ReportObjects("Criteria2"), CrystalDecisions.CrystalReports.Engine.TextObject)
        SetDateCriteria(txtReportObject)

        ' The column captions below are looked up by object name on either layout, so both layouts
        ' must contain every one of these names.
        txtReportObject = CType(PageHeader.ReportObjects("colUnitID"), CrystalDecisions.CrystalReports.Engine.TextObject)
        txtReportObject.Text = clsCrystalReportColumns.UnitID

        txtReportObject = CType(PageHeader.ReportObjects("colEmployeeCode"), CrystalDecisions.CrystalReports.Engine.TextObject)
        txtReportObject.Text = clsCrystalReportColumns.EmployeeCode

        txtReportObject = CType(PageHeader.ReportObjects("colTicketID"), CrystalDecisions.CrystalReports.Engine.TextObject)
        txtReportObject.Text = clsCrystalReportColumns.TicketID

        txtReportObject = CType(PageHeader.ReportObjects("colFuelTankSize"), CrystalDecisions.CrystalReports.Engine.TextObject)
        txtReportObject.Text = clsCrystalReportColumns.FuelTankSize

        txtReportObject = CType(PageHeader.ReportObjects("colQuantity"), CrystalDecisions.CrystalReports.Engine.TextObject)
        txtReportObject.Text = clsCrystalReportColumns.Qty

        txtReportObject = CType(PageHeader.ReportObjects("colTotalCost"), CrystalDecisions.CrystalReports.Engine.TextObject)
        txtReportObject.Text = clsCrystalReportColumns.TotalCost

        txtReportObject = CType(PageHeader.ReportObjects("colNewReading"), CrystalDecisions.CrystalReports.Engine.TextObject)
        txtReportObject.Text = clsCrystalReportColumns.NewReading

        txtReportObject = CType(PageHeader.ReportObjects("colReadingChange"), CrystalDecisions.CrystalReports.Engine.TextObject)
        txtReportObject.Text = clsCrystalReportColumns.ReadingChange

        txtReportObject = CType(PageHeader.ReportObjects("colMPG"), CrystalDecisions.CrystalReports.Engine.TextObject)
        txtReportObject.Text = clsCrystalReportColumns.MPG

        txtReportObject = CType(PageHeader.ReportObjects("rptCount"), CrystalDecisions.CrystalReports.Engine.TextObject)
        txtReportObject.Text = clsCrystalReportLabels.Totals
    End Sub

    ''' <summary>
    ''' Creates a new report instance on each call and passes it to the base class through crReport.
    ''' The field it fills is the one FormatReport reads later.
    ''' </summary>
    Private Sub TankExceptionClass_GetReport() Handles Me.GetReport

        Select Case CurrentSortOrder
            Case clsSortOrders.UnitID
                rptFuelExceptionList = New FUELEX01
                crReport = rptFuelExceptionList
            Case Else
                rptFuelExceptionGroupList = New FUELEX02
                crReport = rptFuelExceptionGroupList
        End Select
    End Sub

    Private Sub TankExceptionClass_GetSQLCommand() Handles Me.GetSQLCommand
        ' Starts empty; if the sort order matches none of the three cases, the query has no
        ' GroupCode column.
        Dim strGroupCodeField As String = Space(0)

        Select Case CurrentSortOrder
            Case clsSortOrders.UnitID
                strGroupCodeField = "[UnitMasterTable].[UnitCode] AS GroupCode,  "
            Case clsSortOrders.DepartmentCode
                strGroupCodeField = "[DepartmentCodeTable].[DepartmentCode] AS GroupCode,  "
            Case clsSortOrders.LocationCode
                strGroupCodeField = "[LocationCodeTable].[LocationCode] AS GroupCode,  "
        End Select
        ' Every join is an INNER JOIN, so a ticket that has no matching unit, model, fluid type,
        ' department, employee or location row is left out of the report.
        SQLCommand = "Select " & strGroupCodeField & "[PostedFluidTicketTable].[TicketID], " & _
                    "[PostedFluidTicketTable].[SystemID], [PostedFluidTicketTable].[UnitID], " & _
                    "[UnitMasterTable].[UnitCode], [UnitMasterTable].[Active], " & _
                    "[UnitMasterTable].[FuelTankSize], " & _
                    "[ModelCodeTable].[ModelCode], " & _
                    "[ModelCodeTable].[MinMPG], " & _
                    "[ModelCodeTable].[MaxMPG], " & _
                    "[PostedFluidTicketTable].[ReadingDate], " & _
                    "[PostedFluidTicketTable].[TypeFluidID], " & _
                    "[TypeFluidCodeTable].[TypeFluidCode], " & _
                    "[TypeFluidCodeTable].[FluidCategory], " & _
                    "[PostedFluidTicketTable].[DepartmentID], " & _
                    "[DepartmentCodeTable].[DepartmentCode], " & _
                    "[PostedFluidTicketTable].[EmployeeID], " & _
                    "[EmployeeMasterTable].[EmployeeCode], " & _
                    "[PostedFluidTicketTable].[CostPerUnit], " & _
                    "[PostedFluidTicketTable].[TotalCost], " & _
                    "[PostedFluidTicketTable].[Quantity], " & _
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
                        "INNER JOIN [UnitMasterTable] ON [PostedFluidTicketTable].[UnitID] = [UnitMasterTable].[UnitID] " & _
                        "INNER JOIN [ModelCodeTable] ON [UnitMasterTable].[ModelID] = [ModelCodeTable].[ModelID] " & _
                        "INNER JOIN [TypeFluidCodeTable] ON [PostedFluidTicketTable].[TypeFluidID] = [TypeFluidCodeTable].[TypeFluidID] " & _
                        "INNER JOIN [DepartmentCodeTable] ON [PostedFluidTicketTable].[DepartmentID] = [DepartmentCodeTable].[DepartmentID] " & _
                        "INNER JOIN [EmployeeMasterTable] ON [PostedFluidTicketTable].[EmployeeID] = [EmployeeMasterTable].[EmployeeID] " & _
                        "INNER JOIN [LocationCodeTable] ON [PostedFluidTicketTable].[LocationID] = [LocationCodeTable].[LocationID] "

        ' SystemID is added as an unquoted number, so no escaping is applied to it.
        SQLCommand &= "WHERE ([PostedFluidTicketTable].[SystemID] = " & CStr(SystemID) & ") "
        SQLCommand &= "AND ([TypeFluidCodeTable].[FluidCategory] = 'FUEL') "

        ' Keeps only tickets that dispensed more than the tank holds. A 50-unit tank with a
        ' quantity of 60 is listed, one with a quantity of 50 is not, and units whose tank size is
        ' 0 or below are always excluded.
        SQLCommand &= "AND (([PostedFluidTicketTable].[Quantity] > [UnitMasterTable].[FuelTankSize]) " & _
                      "AND ([UnitMasterTable].[FuelTankSize] > 0))  "

        ' Each branch filters the sort column to the inclusive range from FirstCode to LastCode
        ' and applies the same inclusive date range. Case Else covers UnitID and any other order,
        ' so it filters on UnitCode.
        Select Case CurrentSortOrder
            Case clsSortOrders.DepartmentCode
                SQLCommand &= "AND ([DepartmentCodeTable].[DepartmentCode] Between '" & QuoteSafe(FirstCode) & "' AND '" & QuoteSafe(LastCode) & "') "
                ' The dates go in as quoted string literals, so the database has to parse
                ' FirstDateString and LastDateString in the format they carry.
                SQLCommand &= "AND ([PostedFluidTicketTable].[ReadingDate] Between '" & QuoteSafe(FirstDateString) & "' AND '" & QuoteSafe(LastDateString) & "') "
                ' Rows are ordered by group, then by unit, then by NewReading, so each unit's
                ' tickets appear together within their department.
                SQLCommand &= "Order By [DepartmentCodeTable].[DepartmentCode], [UnitMasterTable].[UnitCode], [PostedFluidTicketTable].[NewReading];"

            Case clsSortOrders.LocationCode
                SQLCommand &= "AND ([LocationCodeTable].[LocationCode] Between '" & QuoteSafe(FirstCode) & "' AND '" & QuoteSafe(LastCode) & "') "
                SQLCommand &= "AND ([PostedFluidTicketTable].[ReadingDate] Between '" & QuoteSafe(FirstDateString) & "' AND '" & QuoteSafe(LastDateString) & "') "
                ' Same ordering as the department branch, but the groups are locations.
                SQLCommand &= "Order By [LocationCodeTable].[LocationCode], [UnitMasterTable].[UnitCode], [PostedFluidTicketTable].[NewReading];"

            Case Else
                SQLCommand &= "AND ([UnitMasterTable].[UnitCode] Between '" & QuoteSafe(FirstCode) & "' AND '" & QuoteSafe(LastCode) & "') "
                SQLCommand &= "AND ([PostedFluidTicketTable].[ReadingDate] Between '" & QuoteSafe(FirstDateString) & "' AND '" & QuoteSafe(LastDateString) & "') "
                ' The unit order has no outer group, so rows are sorted by UnitCode and then by
                ' NewReading.
                SQLCommand &= "Order By [UnitMasterTable].[UnitCode], [PostedFluidTicketTable].[NewReading];"
        End Select
    End Sub


End Class
