''' <summary>
''' Fuel vendor report: the posted fluid tickets bought from each vendor in the code and date range,
''' grouped by vendor. Any level other than Detail suppresses the detail section.
''' </summary>
Public Class VendorClass
    Inherits FuelStdReport.ReportClass

    ''' <summary>
    ''' The layout is created in GetReport and read in FormatReport, so GetReport must run first or
    ''' FormatReport finds Nothing here.
    ''' </summary>
    Dim rptVendorList As FUELVENDOR01

    Public Sub New()
        MyBase.New()
    End Sub

    Private Sub VendorClass_GetReport() Handles Me.GetReport
        ' Each request builds a new layout, and crReport in the base class is set to the same
        ' object that this field keeps.
        rptVendorList = New FUELVENDOR01
        crReport = rptVendorList
    End Sub

    Private Sub VendorClass_GetSQLCommand() Handles Me.GetSQLCommand
        ' Between makes both the code range and the date range inclusive. The inner joins drop any
        ' ticket whose vendor, unit, tank or fluid type has no matching row. VendorCode is
        ' selected twice, once as GroupCode, and the rows are sorted by vendor and then by date.
        SQLCommand = "SELECT [VendorCodeTable].[VendorCode] AS GroupCode, [PostedFluidTicketTable].[TicketID], " & _
            "[PostedFluidTicketTable].[SystemID], [PostedFluidTicketTable].[ReadingDate], " & _
            "[PostedFluidTicketTable].[VendorID], [VendorCodeTable].[VendorCode], [VendorCodeTable].[VendorName], " & _
            "[PostedFluidTicketTable].[UnitID], [UnitMasterTable].[UnitCode], " & _
            "[PostedFluidTicketTable].[TankID], [TankCodeTable].[TankCode], " & _
            "[PostedFluidTicketTable].[TypeFluidID], [TypeFluidCodeTable].[TypeFluidCode], " & _
            "[PostedFluidTicketTable].[OutSidePurchase], [PostedFluidTicketTable].[Quantity], " & _
            "[PostedFluidTicketTable].[CostPerUnit], [PostedFluidTicketTable].[TotalCost] " & _
            "FROM [PostedFluidTicketTable] " & _
            "INNER JOIN [VendorCodeTable] ON [PostedFluidTicketTable].[VendorID] = [VendorCodeTable].[VendorID] " & _
            "INNER JOIN [UnitMasterTable] ON [PostedFluidTicketTable].[UnitID] = [UnitMasterTable].[UnitID] " & _
            "INNER JOIN [TankCodeTable] ON [PostedFluidTicketTable].[TankID] = [TankCodeTable].[TankID] " & _
            "INNER JOIN [TypeFluidCodeTable] ON [PostedFluidTicketTable].[TypeFluidID] = [TypeFluidCodeTable].[TypeFluidID] " & _
            "WHERE ([PostedFluidTicketTable].[SystemID] = @SystemID) " & _
            "AND ([VendorCodeTable].[VendorCode] Between @FirstCode AND @LastCode) " & _
            "AND ([PostedFluidTicketTable].[ReadingDate] Between @FirstDate AND @LastDate) " & _
            "Order By [VendorCodeTable].[VendorCode], [PostedFluidTicketTable].[ReadingDate];"

        ' Clearing first keeps a repeated run from adding the same parameter names twice.
        SQLParameters.Clear()
        SQLParameters.AddWithValue("@SystemID", SystemID)
        SQLParameters.AddWithValue("@FirstCode", FirstCode)
        SQLParameters.AddWithValue("@LastCode", LastCode)
        ' CDate parses the date strings using the current culture, and a string it cannot parse
        ' throws InvalidCastException.
        SQLParameters.AddWithValue("@FirstDate", CDate(FirstDateString))
        SQLParameters.AddWithValue("@LastDate", CDate(LastDateString))
    End Sub

    Private Sub VendorClass_FormatReport() Handles Me.FormatReport
        ReportHeader = rptVendorList.Section1
        PageHeader = rptVendorList.Section2

        ReportTitleText = clsReportNames.FuelVendorReport

        Format_ReportHeader()
        Format_PageHeader()

        Dim ctr As CrystalDecisions.CrystalReports.Engine.TextObject

        ' Each name must match a text object in the page header layout, and the result is
        ' converted to TextObject at run time, so a missing name or an object of another kind
        ' fails here.
        ctr = PageHeader.ReportObjects("Criteria2")
        SetDateCriteria(ctr)

        ctr = PageHeader.ReportObjects("colVendorCode")
        ctr.Text = clsCrystalReportColumns.VendorCode

        ctr = PageHeader.ReportObjects("colTicketID")
        ctr.Text = clsCrystalReportColumns.TicketID

        ctr = PageHeader.ReportObjects("colReadingDate")
        ctr.Text = clsCrystalReportColumns.ReadingDate

        ctr = PageHeader.ReportObjects("colUnitID")
        ctr.Text = clsCrystalReportColumns.UnitID

        ctr = PageHeader.ReportObjects("colTankCode")
        ctr.Text = clsCrystalReportColumns.TankCode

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

        ' The test compares display text, so CurrentReportLevel must equal the Detail caption
        ' exactly. For example, Summary or Totals hides the section that DetailSection1 finds by
        ' position.
        If CurrentReportLevel <> clsReportFormLabels.Detail Then
            rptVendorList.DetailSection1.SectionFormat.EnableSuppress = True
        End If
    End Sub

End Class
