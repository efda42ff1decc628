Imports FuelStdReport

''' <summary>
''' The class handles the base ReportClass events to build one of two Crystal reports, a tank list
''' or a pump list, chosen by CurrentTypeReport. The GetReport, GetSQLCommand and FormatReport
''' handlers each branch on that value on their own, so it must not change between those calls. If
''' it did, the formatter would reach for a report field that was never created.
''' </summary>
Public Class FuelTankClass
    Inherits ReportClass

    ''' <summary>
    ''' Typed references to the report objects let the format routines reach their sections by name.
    ''' Only the one matching the current report type is created; the other stays Nothing.
    ''' </summary>
    Dim rptTankCodeList As TANK01
    Dim rptPumpCodeList As TANK02

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Relies on GetReport having already created the matching report object, or the Format routine
    ''' dereferences Nothing.
    ''' </summary>
    Private Sub FuelTankClass_FormatReport() Handles Me.FormatReport
        ' SpecialReportNames.PumpCodeList selects the pump list in all three handlers; any other
        ' value, including empty, selects the tank list.
        Select Case CurrentTypeReport
            Case SpecialReportNames.PumpCodeList
                FormatPumpReport()
            Case Else
                FormatTankReport()
        End Select
    End Sub

    ''' <summary>
    ''' A new report object is created on every call and assigned both to the typed field and to the
    ''' base crReport, so the formatter and the base class work on the same instance.
    ''' </summary>
    Private Sub FuelTankClass_GetReport() Handles Me.GetReport
        Select Case CurrentTypeReport
            Case SpecialReportNames.PumpCodeList
                rptPumpCodeList = New TANK02
                crReport = rptPumpCodeList
            Case Else
                rptTankCodeList = New TANK01
                crReport = rptTankCodeList
        End Select
    End Sub

    ''' <summary>
    ''' Fills SQLCommand with the query for the current report type, using the same selector value
    ''' as the other two handlers.
    ''' </summary>
    Private Sub FuelTankClass_GetSQLCommand() Handles Me.GetSQLCommand
        Select Case CurrentTypeReport
            Case SpecialReportNames.PumpCodeList
                GetPumpSQL()
            Case Else
                GetTankSQL()
        End Select
    End Sub

    Private Sub FuelTankClass_InitializeClass() Handles Me.InitializeClass
        ' Tank code is the default sort order for both lists.
        CurrentSortOrder = clsSortOrders.TankCode
    End Sub

    ''' <summary>
    ''' Returns one row per tank with its fluid code, category, quantity on hand and cost. The inner
    ''' join leaves out any tank whose TypeFluidID has no match in TypeFluidCodeTable.
    ''' </summary>
    Private Sub GetTankSQL()
        SQLCommand = "SELECT [TankCodeTable].[TankID], [TankCodeTable].[SystemID], [TankCodeTable].[TankCode], " & _
            "[TankCodeTable].[Active], " & _
            "[TankCodeTable].[TypeFluidID], [TypeFluidCodeTable].[TypeFluidCode], [TypeFluidCodeTable].[FluidCategory], " & _
            "[TankCodeTable].[QtyOnHand], [TankCodeTable].[FuelCost] " & _
            "FROM [TankCodeTable] INNER JOIN [TypeFluidCodeTable] ON [TankCodeTable].[TypeFluidID] = [TypeFluidCodeTable].[TypeFluidID] "

        ' This WHERE clause must come first, because every later filter is appended with a leading
        ' AND.
        SQLCommand &= "WHERE ([TankCodeTable].[SystemID] = " & SystemID & ") "
        ' When ActiveOnly is False, no Active filter is added and inactive tanks are listed too.
        If ActiveOnly Then SQLCommand &= "AND ([TankCodeTable].[Active] = 1) "
        ' Quotes are doubled so a code containing an apostrophe stays inside the literal. Between
        ' includes both ends, and returns nothing if FirstCode sorts after LastCode.
        SQLCommand &= "AND ([TankCodeTable].[TankCode] Between '" & Replace(FirstCode, "'", "''") & "' AND '" & Replace(LastCode, "'", "''") & "') "

        SQLCommand &= "Order By [TankCodeTable].[TankCode];"
    End Sub

    ''' <summary>
    ''' The left outer join gives one row per hose on a tank, and a single row with a null HoseNo
    ''' for a tank without hoses. For example, a tank with three hoses yields three rows, all sorted
    ''' together under its TankCode.
    ''' </summary>
    Private Sub GetPumpSQL()
        SQLCommand = "SELECT [TankCodeTable].[TankID], [TankCodeTable].[SystemID], [TankCodeTable].[TankCode], " & _
            "[TankCodeTable].[Active], " & _
            "[TankCodeTable].[TypeFluidID], [TypeFluidCodeTable].[TypeFluidCode], " & _
            "[HoseCodeTable].[HoseNo] " & _
            "FROM [TankCodeTable] INNER JOIN [TypeFluidCodeTable] ON [TankCodeTable].[TypeFluidID] = [TypeFluidCodeTable].[TypeFluidID] " & _
            "LEFT OUTER JOIN [HoseCodeTable] ON [TankCodeTable].[TankID] = [HoseCodeTable].[TankID]"

        SQLCommand &= "WHERE ([TankCodeTable].[SystemID] = " & SystemID & ") "
        If ActiveOnly Then SQLCommand &= "AND ([TankCodeTable].[Active] = 1) "
        ' This is the same inclusive, quote-escaped code range as in the tank query.
        SQLCommand &= "AND ([TankCodeTable].[TankCode] Between '" & Replace(FirstCode, "'", "''") & "' AND '" & Replace(LastCode, "'", "''") & "') "

        SQLCommand &= "Order By [TankCodeTable].[TankCode];"
    End Sub

    ''' <summary>
    ''' Sets the header sections and title first, then calls the shared Format_ReportHeader and
    ''' Format_PageHeader. Only after those calls does it write the column heading text.
    ''' </summary>
    Private Sub FormatTankReport()
        ReportHeader = rptTankCodeList.Section1
        PageHeader = rptTankCodeList.Section2

        ReportTitleText = clsReportNames.TankList

        Format_ReportHeader()
        Format_PageHeader()

        'Format column headings
        Dim ctr As CrystalDecisions.CrystalReports.Engine.TextObject

        ' Names must match text objects in the page header of TANK01.
        ctr = PageHeader.ReportObjects("colTankCode")
        ctr.Text = clsCrystalReportColumns.TankCode

        ctr = PageHeader.ReportObjects("colTypeFluidCode")
        ctr.Text = clsCrystalReportColumns.TypeFluidCode

        ctr = PageHeader.ReportObjects("colQtyOnHand")
        ctr.Text = clsCrystalReportColumns.QtyOnHand

        ctr = PageHeader.ReportObjects("colFuelCost")
        ctr.Text = clsCrystalReportColumns.Cost

        ctr = PageHeader.ReportObjects("colTotalCost")
        ctr.Text = clsCrystalReportColumns.TotalCost

        ctr = PageHeader.ReportObjects("lblCount")
        ctr.Text = clsCrystalReportLabels.Count

    End Sub

    ''' <summary>
    ''' Mirrors FormatTankReport for TANK02. The Active and HoseNo headings take the place of
    ''' quantity and cost, matching the columns that GetPumpSQL selects.
    ''' </summary>
    Private Sub FormatPumpReport()
        ReportHeader = rptPumpCodeList.Section1
        PageHeader = rptPumpCodeList.Section2

        ReportTitleText = clsReportNames.PumpList

        Format_ReportHeader()
        Format_PageHeader()

        'Format column headings
        Dim ctr As CrystalDecisions.CrystalReports.Engine.TextObject

        ' Names must match text objects in the page header of TANK02.
        ctr = PageHeader.ReportObjects("colTankCode")
        ctr.Text = clsCrystalReportColumns.TankCode

        ctr = PageHeader.ReportObjects("colActive")
        ctr.Text = clsCrystalReportColumns.Active

        ctr = PageHeader.ReportObjects("colTypeFluidCode")
        ctr.Text = clsCrystalReportColumns.TypeFluidCode

        ctr = PageHeader.ReportObjects("colHoseNo")
        ctr.Text = clsCrystalReportColumns.HoseNo

        ' The count label is set in both reports from the same clsCrystalReportLabels.Count text.
        ctr = PageHeader.ReportObjects("lblCount")
        ctr.Text = clsCrystalReportLabels.Count


    End Sub

End Class
