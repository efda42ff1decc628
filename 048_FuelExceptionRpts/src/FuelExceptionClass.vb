' Builds the fuel exception report, which lists fuel tickets whose MPG falls outside the limits
' set on the unit's model, filtered by system, code range and reading date. The base report class
' raises GetReport, GetSQLCommand and FormatReport, and each handler here branches on
' CurrentSortOrder. Unit order uses the FUELEX03 layout, while department and location orders
' share the grouped FUELEX04 layout. FormatReport reads the report object that GetReport created,
' so GetReport must run first with the same sort order. The query also returns a GroupCode column,
' taken from whichever code column the sort order names.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports FuelStdReport
Imports FuelStrings

Public Class FuelExceptionClass
    Inherits FuelStdReport.ReportClass

    ''' <summary>
    ''' Only the layout that matches the sort order is created in GetReport, so the other field
    ''' stays Nothing for the life of the instance.
    ''' </summary>
    Dim rptFuelExceptionList As FUELEX03
    Dim rptFuelExceptionGroupList As FUELEX04

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Points the base class's header sections at the active layout, captions its labels and sets
    ''' the title, then lets the shared formatting routines run on those sections.
    ''' </summary>
    Private Sub FuelExceptionClass_FormatReport() Handles Me.FormatReport
        Dim rptTextObject As CrystalDecisions.CrystalReports.Engine.TextObject

        Select Case CurrentSortOrder
            Case clsSortOrders.UnitID
                ' ReportHeader and PageHeader must be set before Format_ReportHeader and
                ' Format_PageHeader run below, because those routines work on whatever sections
                ' are assigned here.
                ReportHeader = rptFuelExceptionList.Section1
                PageHeader = rptFuelExceptionList.Section2
                ReportTitleText = clsReportNames.FuelExceptionList() & " " & clsCrystalReportLabels.BY & " " & clsCrystalReportColumns.UnitID()

            Case Else
                'Change Group Code Label
                ReportHeader = rptFuelExceptionGroupList.Section1
                PageHeader = rptFuelExceptionGroupList.Section2
                ' Only the grouped layout has a grpGroupCode label, so it is captioned here to
                ' name the kind of code the rows are grouped by.
                rptTextObject = PageHeader.ReportObjects("grpGroupCode")

                Select Case CurrentSortOrder
                    Case clsSortOrders.DepartmentCode
                        rptTextObject.Text = clsCrystalReportLabels.Department
                        ReportTitleText = clsReportNames.FuelExceptionList() & " " & clsCrystalReportLabels.BY & " " & clsCrystalReportColumns.Department()
                    ' Any sort order other than department, including location, gets the location
                    ' caption and title.
                    Case Else
                        rptTextObject.Text = clsCrystalReportLabels.LocationCode
                        ReportTitleText = clsReportNames.FuelExceptionList() & " " & clsCrystalReportLabels.BY & " " & clsCrystalReportColumns.Location()
                End Select

                ' The grouped layout has a second count label, rptCount1, in addition to the
                ' rptCount label that both layouts share.
                rptTextObject = PageHeader.ReportObjects("rptCount1")
                rptTextObject.Text = clsCrystalReportLabels.Totals
        End Select

        Format_ReportHeader()
        Format_PageHeader()

        'Text Formatting
        rptTextObject = PageHeader.ReportObjects("Criteria2")
        ' SetDateCriteria fills in the date-range line shown in the page header.
        SetDateCriteria(rptTextObject)

        ' Column captions come from the shared string tables rather than from the layout file, so
        ' both layouts show the same wording.
        rptTextObject = PageHeader.ReportObjects("colUnitID")
        rptTextObject.Text = clsCrystalReportColumns.UnitID
        rptTextObject = PageHeader.ReportObjects("colEmployeeCode")
        rptTextObject.Text = clsCrystalReportColumns.EmployeeCode
        rptTextObject = PageHeader.ReportObjects("colTicketID")
        rptTextObject.Text = clsCrystalReportColumns.TicketID
        rptTextObject = PageHeader.ReportObjects("colQuantity")
        rptTextObject.Text = clsCrystalReportColumns.Qty
        rptTextObject = PageHeader.ReportObjects("colTotalCost")
        rptTextObject.Text = clsCrystalReportColumns.TotalCost
        rptTextObject = PageHeader.ReportObjects("colNewReading")
        rptTextObject.Text = clsCrystalReportColumns.NewReading
        rptTextObject = PageHeader.ReportObjects("colReadingChange")
        rptTextObject.Text = clsCrystalReportColumns.ReadingChange
        rptTextObject = PageHeader.ReportObjects("colMPG")
        rptTextObject.Text = clsCrystalReportColumns.MPG
        rptTextObject = PageHeader.ReportObjects("colMinMPG")
        rptTextObject.Text = clsCrystalReportColumns.MinMPG
        rptTextObject = PageHeader.ReportObjects("colMaxMPG")
        rptTextObject.Text = clsCrystalReportColumns.MaxMPG

        rptTextObject = PageHeader.ReportObjects("rptCount")
        rptTextObject.Text = clsCrystalReportLabels.Totals
    End Sub

    ''' <summary>
    ''' Creates the layout object that FormatReport later reads, and hands it to the base class
    ''' through crReport.
    ''' </summary>
    Private Sub FuelExceptionClass_GetReport() Handles Me.GetReport
        Select Case CurrentSortOrder
            Case clsSortOrders.UnitID
                'Get Report
                rptFuelExceptionList = New FUELEX03
                crReport = rptFuelExceptionList
            Case Else
                'Get Report
                rptFuelExceptionGroupList = New FUELEX04
                crReport = rptFuelExceptionGroupList
        End Select
    End Sub

    Private Sub FuelExceptionClass_GetSQLCommand() Handles Me.GetSQLCommand
        Dim strGroupCodeField As String

        strGroupCodeField = Space(0)
        Select Case CurrentSortOrder
            ' GroupCode holds the code of the grouping level. If the sort order matches none of
            ' these cases, no GroupCode column is selected at all.
            Case clsSortOrders.UnitID : strGroupCodeField = "[UnitMasterTable].[UnitCode] AS GroupCode,  "
            Case clsSortOrders.DepartmentCode : strGroupCodeField = "[DepartmentCodeTable].[DepartmentCode] AS GroupCode,  "
            Case clsSortOrders.LocationCode : strGroupCodeField = "[LocationCodeTable].[LocationCode] AS GroupCode,  "
        End Select

        'Define SQL Command
        SQLCommand = "Select " & strGroupCodeField & _
            "[PostedFluidTicketTable].[TicketID], [PostedFluidTicketTable].[SystemID], " & _
            "[PostedFluidTicketTable].[UnitID], [UnitMasterTable].[UnitCode], [UnitMasterTable].[Active], " & _
            "[UnitMasterTable].[FuelTankSize], [ModelCodeTable].[ModelCode], [ModelCodeTable].[MinMPG], " & _
            "[ModelCodeTable].[MaxMPG], " & _
            "[PostedFluidTicketTable].[ReadingDate], " & _
            "[PostedFluidTicketTable].[TypeFluidID], [TypeFluidCodeTable].[TypeFluidCode], " & _
            "[TypeFluidCodeTable].[FluidCategory], " & _
            "[PostedFluidTicketTable].[DepartmentID], [DepartmentCodeTable].[DepartmentCode], " & _
            "[PostedFluidTicketTable].[EmployeeID], [EmployeeMasterTable].[EmployeeCode], " & _
            "[PostedFluidTicketTable].[CostPerUnit], " & _
            "[PostedFluidTicketTable].[TotalCost], [PostedFluidTicketTable].[Quantity], " & _
            "[PostedFluidTicketTable].[MeterReading], [PostedFluidTicketTable].[MeterType], " & _
            "[PostedFluidTicketTable].[MeterNumber], [PostedFluidTicketTable].[NewReading], " & _
            "[PostedFluidTicketTable].[LastReading], [PostedFluidTicketTable].[ReadingChange], " & _
            "[PostedFluidTicketTable].[MPG], " & _
            "[PostedFluidTicketTable].[LocationID], [LocationCodeTable].[LocationCode] " & _
            "FROM [PostedFluidTicketTable] " & _
            "INNER JOIN [UnitMasterTable] ON [PostedFluidTicketTable].[UnitID] = [UnitMasterTable].[UnitID] " & _
            "INNER JOIN [ModelCodeTable] ON [UnitMasterTable].[ModelID] = [ModelCodeTable].[ModelID] " & _
            "INNER JOIN [TypeFluidCodeTable] ON [PostedFluidTicketTable].[TypeFluidID] = [TypeFluidCodeTable].[TypeFluidID] " & _
            "INNER JOIN [DepartmentCodeTable] ON [PostedFluidTicketTable].[DepartmentID] = [DepartmentCodeTable].[DepartmentID] " & _
            "INNER JOIN [EmployeeMasterTable] ON [PostedFluidTicketTable].[EmployeeID] = [EmployeeMasterTable].[EmployeeID] " & _
            "INNER JOIN [LocationCodeTable] ON [PostedFluidTicketTable].[LocationID] = [LocationCodeTable].[LocationID] "

        'Initialize using Ticket Records
        SQLCommand = SQLCommand & _
            "WHERE ([PostedFluidTicketTable].[SystemID] = " & SystemID & ") "

        'Regardless of code, pick fluid of type Fuel Only
        SQLCommand = SQLCommand & _
            "AND ([TypeFluidCodeTable].[FluidCategory] = 'FUEL') "
        ' A ticket is kept when its MPG is below a nonzero MinMPG or above a nonzero MaxMPG, so a
        ' limit of 0 switches that side of the check off. For example, with MinMPG 10 and MaxMPG
        ' 0, MPG 8 is listed but MPG 25 is not.
        SQLCommand = SQLCommand & _
            "AND (([PostedFluidTicketTable].[MPG] < [ModelCodeTable].[MinMPG] AND [ModelCodeTable].[MinMPG] <> 0) OR " & _
            "([PostedFluidTicketTable].[MPG] > [ModelCodeTable].[MaxMPG] AND [ModelCodeTable].[MaxMPG] <> 0)) "

        'Add Code Range
        Select Case CurrentSortOrder
            ' Each branch adds the code range on its own column and the same inclusive
            ' reading-date range, then ends the statement with its ORDER BY.
            Case clsSortOrders.DepartmentCode
                ' Single quotes in the range values are doubled so that the text stays inside the
                ' SQL string literal.
                SQLCommand = SQLCommand & _
                    "AND ([DepartmentCodeTable].[DepartmentCode] Between '" & Replace(FirstCode, "'", "''") & "' AND '" & Replace(LastCode, "'", "''") & "') "
                SQLCommand = SQLCommand & _
                    "AND ([PostedFluidTicketTable].[ReadingDate] Between '" & Replace(FirstDateString, "'", "''") & "' AND '" & Replace(LastDateString, "'", "''") & "') "
                ' Rows are ordered by group, then unit, then NewReading, so each unit's tickets
                ' appear in meter order within its group.
                SQLCommand = SQLCommand & _
                    "Order By [DepartmentCodeTable].[DepartmentCode], [UnitMasterTable].[UnitCode], [PostedFluidTicketTable].[NewReading];"
            Case clsSortOrders.LocationCode
                SQLCommand = SQLCommand & _
                    "AND ([LocationCodeTable].[LocationCode] Between '" & Replace(FirstCode, "'", "''") & "' AND '" & Replace(LastCode, "'", "''") & "') "
                SQLCommand = SQLCommand & _
                    "AND ([PostedFluidTicketTable].[ReadingDate] Between '" & Replace(FirstDateString, "'", "''") & "' AND '" & Replace(LastDateString, "'", "''") & "') "
                SQLCommand = SQLCommand & _
                    "Order By [LocationCodeTable].[LocationCode], [UnitMasterTable].[UnitCode], [PostedFluidTicketTable].[NewReading];"
            ' Unit order and any unmatched sort order filter and sort on UnitCode.
            Case Else
                SQLCommand = SQLCommand & _
                    "AND ([UnitMasterTable].[UnitCode] Between '" & Replace(FirstCode, "'", "''") & "' AND '" & Replace(LastCode, "'", "''") & "') "
                SQLCommand = SQLCommand & _
                    "AND ([PostedFluidTicketTable].[ReadingDate] Between '" & Replace(FirstDateString, "'", "''") & "' AND '" & Replace(LastDateString, "'", "''") & "') "
                SQLCommand = SQLCommand & _
                    "Order By [UnitMasterTable].[UnitCode], [PostedFluidTicketTable].[NewReading];"

        End Select

    End Sub

End Class
