Imports FuelStdReport

''' <summary>
''' Tank use list: the posted fluid tickets drawn from each tank in the code and date range, grouped
''' by tank. Any level other than Detail suppresses the detail section.
''' </summary>
Public Class TankUseClass
    Inherits ReportClass

    ''' <summary>
    ''' Builds the tank use list on the TANKUSE01 layout through three handlers of the base report.
    ''' GetReport creates the layout and passes it to the base as crReport. GetSQLCommand builds the
    ''' parameterised query from the system, the tank-code range and the date range. FormatReport
    ''' labels the page header and applies the report level. rptTankUseList is set only in
    ''' GetReport, so FormatReport depends on GetReport having been raised first.
    ''' </summary>
    Dim rptTankUseList As TANKUSE01

    Public Sub New()
        MyBase.New()
    End Sub

    Private Sub TankUseClass_GetReport() Handles Me.GetReport
        ' A new layout is made on each run. The detail suppression set in FormatReport is never
        ' switched back off, so reusing the old layout would carry it into a later Detail run.
        rptTankUseList = New TANKUSE01
        crReport = rptTankUseList
    End Sub

    Private Sub TankUseClass_GetSQLCommand() Handles Me.GetSQLCommand
        ' The ORDER BY on TankCode, then ReadingDate, delivers rows in group order, oldest reading
        ' first within each tank. BETWEEN keeps both the first and the last code and date.
        SQLCommand = "SELECT [TankCodeTable].[TankCode] AS GroupCode, [PostedFluidTicketTable].[TicketID], " & _
            "[PostedFluidTicketTable].[SystemID], [PostedFluidTicketTable].[ReadingDate], " & _
            "[PostedFluidTicketTable].[TankID], [TankCodeTable].[TankCode], " & _
            "[PostedFluidTicketTable].[UnitID], [UnitMasterTable].[UnitCode], " & _
            "[PostedFluidTicketTable].[TypeFluidID], [TypeFluidCodeTable].[TypeFluidCode], " & _
            "[PostedFluidTicketTable].[Quantity], [PostedFluidTicketTable].[CostPerUnit], " & _
            "[PostedFluidTicketTable].[TotalCost] " & _
            "FROM [PostedFluidTicketTable] " & _
            "INNER JOIN [TankCodeTable] ON [PostedFluidTicketTable].[TankID] = [TankCodeTable].[TankID] " & _
            "INNER JOIN [UnitMasterTable] ON [PostedFluidTicketTable].[UnitID] = [UnitMasterTable].[UnitID] " & _
            "INNER JOIN [TypeFluidCodeTable] ON [PostedFluidTicketTable].[TypeFluidID] = [TypeFluidCodeTable].[TypeFluidID] " & _
            "WHERE ([PostedFluidTicketTable].[SystemID] = @SystemID) " & _
            "AND ([TankCodeTable].[TankCode] Between @FirstCode AND @LastCode) " & _
            "AND ([PostedFluidTicketTable].[ReadingDate] Between @FirstDate AND @LastDate) " & _
            "Order By [TankCodeTable].[TankCode], [PostedFluidTicketTable].[ReadingDate];"

        ' Cleared first, so a second run does not add the same parameter names again.
        SQLParameters.Clear()
        SQLParameters.AddWithValue("@SystemID", SystemID)
        SQLParameters.AddWithValue("@FirstCode", FirstCode)
        SQLParameters.AddWithValue("@LastCode", LastCode)
        ' CDate parses with the current culture, and a string it cannot read throws before the
        ' query runs.
        SQLParameters.AddWithValue("@FirstDate", CDate(FirstDateString))
        SQLParameters.AddWithValue("@LastDate", CDate(LastDateString))
    End Sub

    Private Sub TankUseClass_FormatReport() Handles Me.FormatReport
        ReportHeader = rptTankUseList.Section1
        PageHeader = rptTankUseList.Section2

        ReportTitleText = clsReportNames.TankUseList

        Format_ReportHeader()
        Format_PageHeader()

        ' Each name below must match a text object in the page header of TANKUSE01.rpt. The column
        ' captions come from clsCrystalReportColumns, not from the layout.
        Dim ctr As CrystalDecisions.CrystalReports.Engine.TextObject

        ctr = PageHeader.ReportObjects("Criteria2")
        SetDateCriteria(ctr)

        ctr = PageHeader.ReportObjects("colTankCode")
        ctr.Text = clsCrystalReportColumns.TankCode

        ctr = PageHeader.ReportObjects("colTicketID")
        ctr.Text = clsCrystalReportColumns.TicketID

        ctr = PageHeader.ReportObjects("colReadingDate")
        ctr.Text = clsCrystalReportColumns.ReadingDate

        ctr = PageHeader.ReportObjects("colUnitID")
        ctr.Text = clsCrystalReportColumns.UnitID

        ctr = PageHeader.ReportObjects("colTypeFluid")
        ctr.Text = clsCrystalReportColumns.TypeFluidCode

        ctr = PageHeader.ReportObjects("colQuantity")
        ctr.Text = clsCrystalReportColumns.Qty

        ctr = PageHeader.ReportObjects("colCostPerUnit")
        ctr.Text = clsCrystalReportColumns.CostPerUnit

        ctr = PageHeader.ReportObjects("colTotalCost")
        ctr.Text = clsCrystalReportColumns.TotalCost

        ctr = PageHeader.ReportObjects("rptCount")
        ctr.Text = clsCrystalReportLabels.Count

        ' Any level other than Detail hides the detail section, so the per-ticket rows do not
        ' print.
        If CurrentReportLevel <> clsReportFormLabels.Detail Then
            rptTankUseList.DetailSection1.SectionFormat.EnableSuppress = True
        End If
    End Sub

End Class
