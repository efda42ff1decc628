' Builds the unit information sheet, a Crystal report listing each unit's master data, fuel
' settings, meter readings and notes. It works by handling three events of the base report class.
' GetReport creates the UNIT05 report and hands it to the base as crReport. FormatReport sets the
' title, points the base at UNIT05's header sections and fills the page-header labels with text
' from the shared string classes. GetSQLCommand builds the query that feeds the report rows.
' FormatReport reads the UNIT05 instance, so the GetReport handler must already have run when
' FormatReport fires.
Imports CrystalDecisions.CrystalReports.Engine
Imports FuelStdReport.ReportClass
Imports FuelStrings

Public Class UnitInformationSheetClass
    Inherits FuelStdReport.ReportClass

    ''' <summary>
    ''' Holds the typed report instance created in the GetReport handler, giving typed access to
    ''' Section1 and Section2. It stays Nothing until that handler runs.
    ''' </summary>
    Private rptUnitInformationSheet As UNIT05

    ''' <summary>
    ''' Supplies the group heading texts used in the page header: the unit, fuel and meter
    ''' information headings.
    ''' </summary>
    Private clsGroup As New GroupLabels

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Each label is found by its object name in the page header and cast to TextObject, so a
    ''' renamed or non-text object in UNIT05 breaks this handler.
    ''' </summary>
    Private Sub UnitInformationSheetClass_FormatReport() Handles MyBase.FormatReport
        Dim objTxtCtl As TextObject

        ' The title joins three strings with single spaces: the report name, the "by" label and
        ' the unit ID sort name. This matches the Order By UnitCode in the query.
        ReportTitleText = clsReportNames.UnitInformationSheet() & " " & clsCrystalReportLabels.BY() & " " & clsSortOrders.UnitID()
        ReportHeader = rptUnitInformationSheet.Section1
        PageHeader = rptUnitInformationSheet.Section2

        ' ReportHeader and PageHeader are assigned first, so any use of them inside these base
        ' calls refers to UNIT05's sections.
        Format_ReportHeader()
        Format_PageHeader()

        'Page Header
        objTxtCtl = PageHeader.ReportObjects("lblUnitCode")
        ' Some labels take a column name with a colon appended, while others use a ready-made
        ' label text as it is.
        objTxtCtl.Text = clsCrystalReportColumns.UnitID & ":"
        objTxtCtl = PageHeader.ReportObjects("lblActive")
        objTxtCtl.Text = clsCrystalReportColumns.Active & ":"
        objTxtCtl = PageHeader.ReportObjects("lblUnitInformation")
        objTxtCtl.Text = clsGroup.UnitInformation
        objTxtCtl = PageHeader.ReportObjects("lblVinNumber")
        objTxtCtl.Text = clsCrystalReportLabels.VINNumber
        objTxtCtl = PageHeader.ReportObjects("lblUnitStatusCode")
        objTxtCtl.Text = clsCrystalReportLabels.Status()
        objTxtCtl = PageHeader.ReportObjects("lblTitleNumber")
        objTxtCtl.Text = clsCrystalReportLabels.Title
        objTxtCtl = PageHeader.ReportObjects("lblTitleState")
        objTxtCtl.Text = clsCrystalReportLabels.State
        objTxtCtl = PageHeader.ReportObjects("lblModelCode")
        objTxtCtl.Text = clsCrystalReportLabels.Model()
        objTxtCtl = PageHeader.ReportObjects("lblModelYear")
        objTxtCtl.Text = clsCrystalReportLabels.Year()
        objTxtCtl = PageHeader.ReportObjects("lblManufacturerCode")
        objTxtCtl.Text = clsCrystalReportColumns.Manufacturer() & ":"
        objTxtCtl = PageHeader.ReportObjects("lblDepartmentCode")
        objTxtCtl.Text = clsCrystalReportLabels.Department
        objTxtCtl = PageHeader.ReportObjects("lblLocationCode")
        objTxtCtl.Text = clsCrystalReportLabels.Location
        objTxtCtl = PageHeader.ReportObjects("lblEmployeeCode")
        objTxtCtl.Text = clsCrystalReportLabels.EmployeeCode
        objTxtCtl = PageHeader.ReportObjects("lblTaxCode")
        objTxtCtl.Text = clsCrystalReportLabels.TaxCode

        ' Fuel information block: the group heading followed by its field captions.
        objTxtCtl = PageHeader.ReportObjects("lblFuelInformation")
        objTxtCtl.Text = clsGroup.FuelInformation
        objTxtCtl = PageHeader.ReportObjects("lblTypeFluidCode")
        objTxtCtl.Text = clsCrystalReportLabels.TypeFluidCode
        objTxtCtl = PageHeader.ReportObjects("lblFuelTaxReport")
        objTxtCtl.Text = clsCrystalReportLabels.FuelTaxReport
        objTxtCtl = PageHeader.ReportObjects("lblNormalUse")
        objTxtCtl.Text = clsCrystalReportLabels.NormalUse
        objTxtCtl = PageHeader.ReportObjects("lblFuelCard")
        objTxtCtl.Text = clsCrystalReportLabels.FuelCard
        objTxtCtl = PageHeader.ReportObjects("txtFuelTankSize")
        objTxtCtl.Text = clsCrystalReportLabels.FuelTankSize

        ' Meter block: each of the four last-reading captions has its own StartDate caption
        ' (lblStartDate1 to lblStartDate4), which is why StartDate is assigned four times.
        objTxtCtl = PageHeader.ReportObjects("lblPrimaryMeter")
        objTxtCtl.Text = clsCrystalReportLabels.PrimaryMeter
        objTxtCtl = PageHeader.ReportObjects("lblMeterInformation")
        ' Only this group heading is upper-cased here; the other group headings are used as
        ' returned.
        objTxtCtl.Text = clsGroup.MeterInfo.ToUpper
        objTxtCtl = PageHeader.ReportObjects("lblLastOdometer")
        objTxtCtl.Text = clsCrystalReportLabels.LastOdometer
        objTxtCtl = PageHeader.ReportObjects("lblStartDate1")
        objTxtCtl.Text = clsCrystalReportLabels.StartDate
        objTxtCtl = PageHeader.ReportObjects("lblLastHourMeter")
        objTxtCtl.Text = clsCrystalReportLabels.LastHourMeter
        objTxtCtl = PageHeader.ReportObjects("lblStartDate2")
        objTxtCtl.Text = clsCrystalReportLabels.StartDate
        objTxtCtl = PageHeader.ReportObjects("lblLastOtherMeter")
        objTxtCtl.Text = clsCrystalReportLabels.LastOtherMeter
        objTxtCtl = PageHeader.ReportObjects("lblStartDate3")
        objTxtCtl.Text = clsCrystalReportLabels.StartDate
        objTxtCtl = PageHeader.ReportObjects("lblLastFuelMeter")
        objTxtCtl.Text = clsCrystalReportLabels.LastFuelMeter
        objTxtCtl = PageHeader.ReportObjects("lblStartDate4")
        objTxtCtl.Text = clsCrystalReportLabels.StartDate

        objTxtCtl = PageHeader.ReportObjects("lblNotes")
        objTxtCtl.Text = clsCrystalReportColumns.Notes
    End Sub

    ''' <summary>
    ''' Creates a new UNIT05 each time the event fires, replacing any earlier instance.
    ''' </summary>
    Private Sub UnitInformationSheetClass_GetReport() Handles MyBase.GetReport
        rptUnitInformationSheet = New UNIT05

        ' The base class works with the report through crReport, while this class keeps the typed
        ' reference for section access; both point to the same object.
        crReport = rptUnitInformationSheet
    End Sub

    Private Sub UnitInformationSheetClass_GetSQLCommand() Handles MyBase.GetSQLCommand
        ' An inner join is used for each lookup table, so a unit appears only when every joined
        ' code table has a matching row. The join to SystemControlTable adds no columns; it only
        ' limits the rows to units whose SystemID exists there.
        SQLCommand = "SELECT UnitMasterTable.[UnitID], [UnitMasterTable].[SystemID], [UnitMasterTable].[UnitCode], " & _
                            "[UnitMasterTable].[Active], [UnitMasterTable].[VINNumber], " & _
                            "[UnitMasterTable].[UnitStatusID], [UnitStatusCodeTable].[UnitStatusCode], " & _
                            "[UnitMasterTable].[ModelID], [ModelCodeTable].[ModelCode], " & _
                            "[UnitMasterTable].[ModelYear], [UnitMasterTable].[ManufacturerID], " & _
                            "[ManufacturerCodeTable].[ManufacturerCode], [UnitMasterTable].[DepartmentID], " & _
                            "[DepartmentCodeTable].[DepartmentCode], [UnitMasterTable].[LocationID], " & _
                            "[LocationCodeTable].[LocationCode], [UnitMasterTable].[EmployeeID], " & _
                            "[EmployeeMasterTable].[EmployeeCode], [UnitMasterTable].[TaxID], " & _
                            "[TaxCodeTable].[TaxCode], [UnitMasterTable].[OnOffRoadUse], " & _
                            "[UnitMasterTable].[FuelCard], [UnitMasterTable].[FuelTankSize], " & _
                            "[UnitMasterTable].[TypeFluidID], [TypeFluidCodeTable].[TypeFluidCode], " & _
                            "[UnitMasterTable].[FuelTaxReport], [UnitMasterTable].[PrimaryMeter], " & _
                            "[UnitMasterTable].[OdometerID], [UnitMasterTable].[OdometerDate], " & _
                            "[UnitMasterTable].[LastOdometer], [UnitMasterTable].[HourMeterID], " & _
                            "[UnitMasterTable].[HourMeterDate], [UnitMasterTable].[LastHourMeter], " & _
                            "[UnitMasterTable].[FuelMeterID], [UnitMasterTable].[FuelMeterDate], " & _
                            "[UnitMasterTable].[LastFuelMeter], [UnitMasterTable].[OtherMeterID], " & _
                            "[UnitMasterTable].[OtherMeterDate], [UnitMasterTable].[LastOtherMeter], " & _
                            "[UnitMasterTable].[TitleState], [UnitMasterTable].[TitleNumber], " & _
                            "[UnitMasterTable].[Notes], [UnitMasterTable].[OdometerUpdate], " & _
                            "[UnitMasterTable].[HourMeterUpdate], [UnitMasterTable].[FuelMeterUpdate], " & _
                            "[UnitMasterTable].[OtherMeterUpdate] " & _
                    " FROM [UnitMasterTable] " & _
                    " INNER JOIN [UnitStatusCodeTable] ON [UnitMasterTable].[UnitStatusID] = [UnitStatusCodeTable].[UnitStatusID] " & _
                    "INNER JOIN [ModelCodeTable] ON [UnitMasterTable].[ModelID] = [ModelCodeTable].[ModelID] " & _
                    "INNER JOIN [ManufacturerCodeTable] ON [UnitMasterTable].[ManufacturerID] = [ManufacturerCodeTable].[ManufacturerID] " & _
                    "INNER JOIN [DepartmentCodeTable] ON [UnitMasterTable].[DepartmentID] = [DepartmentCodeTable].[DepartmentID] " & _
                    "INNER JOIN [LocationCodeTable] ON [UnitMasterTable].[LocationID] = [LocationCodeTable].[LocationID] " & _
                    "INNER JOIN [EmployeeMasterTable] ON [UnitMasterTable].[EmployeeID] = [EmployeeMasterTable].[EmployeeID] " & _
                    "INNER JOIN [TaxCodeTable] ON [UnitMasterTable].[TaxID] = [TaxCodeTable].[TaxID] " & _
                    "INNER JOIN [TypeFluidCodeTable] ON [UnitMasterTable].[TypeFluidID] = [TypeFluidCodeTable].[TypeFluidID] " & _
                    "INNER JOIN [SystemControlTable] ON [UnitMasterTable].[SystemID] = [SystemControlTable].[SystemID] "


        ' Restricts rows to the current system. SystemID is concatenated without quotes, so it is
        ' treated as a numeric literal.
        SQLCommand = SQLCommand & "WHERE (UnitMasterTable.SystemID = " & ConnectionClass.SystemID & ") AND "
        ' Single quotes in the range bounds are doubled so each bound stays one SQL string
        ' literal. For example, O'Neil becomes 'O''Neil'. BETWEEN includes both bounds and
        ' compares codes as strings, so the range A to C includes C but not C1.
        SQLCommand = SQLCommand & "(UnitMasterTable.UnitCode Between '" & Replace(FirstCode, "'", "''") & "' AND '" & Replace(LastCode, "'", "''") & "') "

        ' When ActiveOnly is False no Active filter is added, and inactive units are listed too.
        If ActiveOnly = True Then
            SQLCommand = SQLCommand & "AND (UnitMasterTable.Active = 1) "
        End If

        ' Sorting by UnitCode matches the "by unit ID" title; the query ends here with a
        ' semicolon.
        SQLCommand = SQLCommand & "Order By UnitMasterTable.UnitCode;"
    End Sub
End Class
