''' <summary>
''' Summarizes posted fuel tickets for each unit over a date range, showing the lowest and highest
''' meter readings and their difference, optionally grouped by department or location. The base
''' report class raises the InitializeClass, GetReport, GetSQLCommand and FormatReport events, and
''' these handlers answer them. CurrentSortOrder drives all three: UnitID selects the ungrouped
''' layout, and any other sort order selects the grouped layout with an extra group column, join and
''' code-range filter. CurrentTypeReport picks the meter type for both the title and the SQL filter.
''' The formatter reads sections from the report object that GetReport created, so GetReport has to
''' run before FormatReport.
''' </summary>
Public Class UnitMeterClass
    Inherits FuelStdReport.ReportClass

    ''' <summary>
    ''' Set by GetReport only when sorting by unit ID; otherwise it stays Nothing.
    ''' </summary>
    Dim rptUnitMeterByDate As UNITMETER04
    ''' <summary>
    ''' Set by GetReport for every sort order other than unit ID.
    ''' </summary>
    Dim rptUnitMeterByDateGroup As UNITMETER05

    ''' <summary>
    ''' Defaults apply until the caller changes them: summary level, sorted by unit.
    ''' </summary>
    Private Sub UnitMeterClass_InitializeClass() Handles MyBase.InitializeClass
        CurrentReportLevel = clsReportFormLabels.Summary
        CurrentSortOrder = clsCrystalReportColumns.UnitID

    End Sub

    ''' <summary>
    ''' Builds the title by appending a "BY" suffix to the report type name. For example, an
    ''' odometer report sorted by department gets OdometerListByDate, a space, BY, then
    ''' DepartmentCode.
    ''' </summary>
    Private Sub UnitMeterListClass_FormatReport() Handles MyBase.FormatReport
        Dim strMeterType As String
        strMeterType = Microsoft.VisualBasic.Space(0)
        Dim txtReportTitle As CrystalDecisions.CrystalReports.Engine.TextObject
        ' If the report type matches none of the three cases, ReportTitleText keeps whatever value
        ' it already had, and the suffix is appended to that.
        Select Case CurrentTypeReport
            Case clsReportNames.OdometerListByDate
                ReportTitleText = clsReportNames.OdometerListByDate
                strMeterType = clsCrystalReportColumns.Odometer
            Case clsReportNames.HourMeterListByDate
                ReportTitleText = clsReportNames.HourMeterListByDate
                strMeterType = clsCrystalReportColumns.HourMeter
            Case clsReportNames.OtherMeterListByDate
                ReportTitleText = clsReportNames.OtherMeterListByDate
                strMeterType = clsCrystalReportColumns.OtherMeter
        End Select
        Select Case CurrentSortOrder
            Case clsSortOrders.DepartmentCode
                ReportTitleText = ReportTitleText & " " & clsCrystalReportLabels.BY & clsSortOrders.DepartmentCode
            Case clsSortOrders.LocationCode
                ReportTitleText = ReportTitleText & " " & clsCrystalReportLabels.BY & clsSortOrders.LocationCode
            ' Any sort order other than department or location is titled as sorted by unit ID.
            Case Else
                ReportTitleText = ReportTitleText & " " & clsCrystalReportLabels.BY & clsSortOrders.UnitID
        End Select

        ' This test has to agree with the Select in GetReport, because only the report object
        ' created there is non-null.
        If CurrentSortOrder = clsSortOrders.UnitID Then
            ReportHeader = rptUnitMeterByDate.Section1
            PageHeader = rptUnitMeterByDate.Section2
        Else
            ReportHeader = rptUnitMeterByDateGroup.Section1
            PageHeader = rptUnitMeterByDateGroup.Section2
            txtReportTitle = CType(PageHeader.ReportObjects.Item("lblGroupCode"), CrystalDecisions.CrystalReports.Engine.TextObject)
            ' For any other sort order the group caption keeps its designed text.
            Select Case CurrentSortOrder
                Case clsSortOrders.DepartmentCode
                    txtReportTitle.Text = clsCrystalReportLabels.Department
                Case clsSortOrders.LocationCode
                    txtReportTitle.Text = clsCrystalReportLabels.LocationCode
            End Select
            txtReportTitle = CType(PageHeader.ReportObjects.Item("lblGroupCount"), CrystalDecisions.CrystalReports.Engine.TextObject)
            txtReportTitle.Text = clsCrystalReportLabels.Count
        End If

        ' Runs after ReportHeader and PageHeader are assigned, so both helpers work on the
        ' sections of the layout that was just chosen.
        Format_ReportHeader()
        Format_PageHeader()

        ' Item looks objects up by name, so every name used here must exist in the page header of
        ' whichever layout is active.
        txtReportTitle = CType(PageHeader.ReportObjects.Item("lblDateCriteria"), CrystalDecisions.CrystalReports.Engine.TextObject)
        SetDateCriteria(txtReportTitle)


        ' The column captions are the same for both layouts, so both designs must contain these
        ' named objects.
        txtReportTitle = CType(PageHeader.ReportObjects.Item("colUnitID"), CrystalDecisions.CrystalReports.Engine.TextObject)
        txtReportTitle.Text = clsCrystalReportColumns.UnitID
        txtReportTitle = CType(PageHeader.ReportObjects.Item("colModelCode"), CrystalDecisions.CrystalReports.Engine.TextObject)
        txtReportTitle.Text = clsCrystalReportColumns.ModelCode
        txtReportTitle = CType(PageHeader.ReportObjects.Item("colModelYear"), CrystalDecisions.CrystalReports.Engine.TextObject)
        txtReportTitle.Text = clsCrystalReportColumns.Year
        txtReportTitle = CType(PageHeader.ReportObjects.Item("colMinimumReading"), CrystalDecisions.CrystalReports.Engine.TextObject)
        txtReportTitle.Text = clsCrystalReportColumns.MinReading
        txtReportTitle = CType(PageHeader.ReportObjects.Item("colMaximumReading"), CrystalDecisions.CrystalReports.Engine.TextObject)
        txtReportTitle.Text = clsCrystalReportColumns.MaxReading
        txtReportTitle = CType(PageHeader.ReportObjects.Item("colReadingChange"), CrystalDecisions.CrystalReports.Engine.TextObject)
        txtReportTitle.Text = clsCrystalReportColumns.Change
        txtReportTitle = CType(PageHeader.ReportObjects.Item("rptCount"), CrystalDecisions.CrystalReports.Engine.TextObject)
        txtReportTitle.Text = clsCrystalReportLabels.Count

    End Sub

    Private Sub Format_UnitMeterByDate()


    End Sub

    ''' <summary>
    ''' Creates a new report instance on each call and hands it to crReport.
    ''' </summary>
    Private Sub UnitMeterListClass_GetReport() Handles MyBase.GetReport
        Select Case CurrentSortOrder
            Case clsSortOrders.UnitID
                rptUnitMeterByDate = New UNITMETER04
                crReport = rptUnitMeterByDate

            Case Else
                rptUnitMeterByDateGroup = New UNITMETER05
                crReport = rptUnitMeterByDateGroup

        End Select
    End Sub

    ''' <summary>
    ''' Builds the query text in SQLCommand by concatenating optional fragments, each of which is
    ''' left blank when sorting by unit ID.
    ''' </summary>
    Private Sub UnitMeterClass_GetSQLCommand() Handles MyBase.GetSQLCommand
        Dim strMeterType, strDeptLocGroupByColumn, strDeptLocTable, strDeptLocationCriteria, strDeptLocationOrGroupColumn As String
        strMeterType = Microsoft.VisualBasic.Space(0)
        strDeptLocGroupByColumn = Microsoft.VisualBasic.Space(0)
        strDeptLocTable = Microsoft.VisualBasic.Space(0)
        strDeptLocationCriteria = Microsoft.VisualBasic.Space(0)
        strDeptLocationOrGroupColumn = Microsoft.VisualBasic.Space(0)

        ' These literals are compared directly against PostedFluidTicketTable.MeterType.
        Select Case CurrentTypeReport
            Case clsReportNames.OdometerListByDate
                strMeterType = "ODOMETER"
            Case clsReportNames.HourMeterListByDate
                strMeterType = "HOUR METER"
            Case clsReportNames.OtherMeterListByDate
                strMeterType = "OTHER METER"
        End Select

        ' Department and location sorting each add a GroupCode column, a join, an inclusive code
        ' range, and a GROUP BY column.
        Select Case CurrentSortOrder
            Case clsSortOrders.DepartmentCode
                strDeptLocationOrGroupColumn = "DepartmentCodeTable.DepartmentCode AS GroupCode, "
                strDeptLocTable = "INNER JOIN DepartmentCodeTable ON UnitMasterTable.DepartmentID = DepartmentCodeTable.DepartmentID "
                ' Single quotes are doubled before being embedded, so a code like O'Neil becomes
                ' 'O''Neil' inside the literal. The Between range includes both FirstCode and
                ' LastCode.
                strDeptLocationCriteria = "AND (DepartmentCodeTable.DepartmentCode Between '" & Replace(FirstCode, "'", "''") & "' AND '" & Replace(LastCode, "'", "''") & "') "
                strDeptLocGroupByColumn = "DepartmentCodeTable.DepartmentCode, "
            Case clsSortOrders.LocationCode
                strDeptLocationOrGroupColumn = "LocationCodeTable.LocationCode AS GroupCode, "
                strDeptLocTable = "INNER JOIN LocationCodeTable ON UnitMasterTable.LocationID = LocationCodeTable.LocationID "
                strDeptLocationCriteria = "AND (LocationCodeTable.LocationCode Between '" & Replace(FirstCode, "'", "''") & "' AND '" & Replace(LastCode, "'", "''") & "') "
                strDeptLocGroupByColumn = "LocationCodeTable.LocationCode, "
        End Select

        ' Per unit, this takes the minimum of LastReading and the maximum of NewReading across
        ' fuel tickets whose reading date falls inside the range. For example, tickets going from
        ' 1000 to 1200 and from 1200 to 1500 give MinimumMeter 1000, MaximumMeter 1500 and
        ' ReadingChange 500. The dates are embedded as quoted strings, and rows are ordered only
        ' by UnitCode, even in the grouped layout.
        SQLCommand = "SELECT UnitMasterTable.SystemID, UnitMasterTable.UnitCode, " _
                                    & strDeptLocationOrGroupColumn _
                                    & "ModelCodeTable.ModelCode, UnitMasterTable.ModelYear, Min(PostedFluidTicketTable.LastReading) AS MinimumMeter, Max(PostedFluidTicketTable.NewReading) AS MaximumMeter, Max(PostedFluidTicketTable.NewReading) - Min(PostedFluidTicketTable.LastReading) AS ReadingChange FROM PostedFluidTicketTable INNER JOIN UnitMasterTable ON PostedFluidTicketTable.UnitID = UnitMasterTable.UnitID " _
                                    & strDeptLocTable _
                                    & "INNER JOIN ModelCodeTable ON UnitMasterTable.ModelID = ModelCodeTable.ModelID INNER JOIN TypeFluidCodeTable ON PostedFluidTicketTable.TypeFluidID = TypeFluidCodeTable.TypeFluidID " _
                                    & " WHERE (UnitMasterTable.SystemID = " & ConnectionClass.SystemID & ") AND TypeFluidCodeTable.FluidCategory = 'FUEL' AND " _
                                    & "PostedFluidTicketTable.MeterType = '" & strMeterType & "' AND " _
                                    & "(PostedFluidTicketTable.ReadingDate Between '" & Replace(FirstDateString, "'", "''") & "' AND '" & Replace(LastDateString, "'", "''") & "') " _
                                    & strDeptLocationCriteria _
                                    & "GROUP BY UnitMasterTable.SystemID, UnitMasterTable.UnitCode, " _
                                    & strDeptLocGroupByColumn _
                                    & "ModelCodeTable.ModelCode, UnitMasterTable.ModelYear ORDER BY UnitMasterTable.UnitCode;"


    End Sub

End Class
