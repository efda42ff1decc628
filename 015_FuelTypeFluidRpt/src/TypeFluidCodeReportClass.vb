' Builds the type fluid code list on the shared FuelStdReport.ReportClass framework by handling
' its events. GetSQLCommand builds the query from FirstCode, LastCode and ActiveOnly. GetReport
' hands over the TYPEFLUID01 instance. FormatReport fills the header sections and the column
' captions. The one localReport instance is shared by all three handlers.
Imports FuelStdReport
Imports FuelConnection
Imports FuelStrings

Public Class TypeFluidCodeReportClass
    Inherits FuelStdReport.ReportClass

    ''' <summary>
    ''' This report is created once per object. Captions written in FormatReport therefore land on
    ''' the same object that GetReport returns.
    ''' </summary>
    Dim localReport As New TYPEFLUID01

    Public Sub New()
        ReportTitle = clsReportNames.TypeFluidCodeList

    End Sub

    Private Sub TypeFluidCodeReportClass_FormatReport() Handles Me.FormatReport
        ' The header sections are assigned before the base Format_ calls below, so those calls act
        ' on this report's sections.
        ReportHeader = localReport.Section1
        PageHeader = localReport.Section2

        ReportTitleText = clsReportNames.TypeFluidCodeList

        Format_ReportHeader()
        Format_PageHeader()

        Dim rptTextObject As CrystalDecisions.CrystalReports.Engine.TextObject
        ' Each lookup is by object name in the page header. A name missing from the .rpt design,
        ' or an object that is not a text object, fails at this point.
        rptTextObject = localReport.Section2.ReportObjects("rptTypeFluidCode")
        rptTextObject.Text = clsCrystalReportColumns.TypeFluidCode

        rptTextObject = localReport.Section2.ReportObjects("rptActive")
        rptTextObject.Text = clsCrystalReportColumns.Active

        rptTextObject = localReport.Section2.ReportObjects("rptFluidCategory")
        rptTextObject.Text = clsCrystalReportColumns.FluidCategory

        rptTextObject = localReport.Section2.ReportObjects("rptUnitOfMeasure")
        rptTextObject.Text = clsCrystalReportColumns.UnitOfMeasure


        rptTextObject = localReport.Section2.ReportObjects("rptFuelTax")
        rptTextObject.Text = clsCrystalReportColumns.FuelTax

        rptTextObject = localReport.Section2.ReportObjects("rptConsumption")
        rptTextObject.Text = clsCrystalReportColumns.Consumption

        rptTextObject = localReport.Section2.ReportObjects("rptReport")
        rptTextObject.Text = clsCrystalReportColumns.Report

        ' Both rptReport and rptReport1 receive the same Report caption.
        rptTextObject = localReport.Section2.ReportObjects("rptReport1")
        rptTextObject.Text = clsCrystalReportColumns.Report

        rptTextObject = localReport.Section2.ReportObjects("rptCount")
        rptTextObject.Text = clsCrystalReportLabels.Count

    End Sub

    Private Sub TypeFluidCodeReportClass_GetReport() Handles Me.GetReport
        crReport = localReport
    End Sub

    Private Sub TypeFluidCodeReportClass_GetSQLCommand() Handles Me.GetSQLCommand
        ' Apostrophes are doubled so a code stays inside its SQL literal; for example, A'B becomes
        ' 'A''B'. BETWEEN includes both ends. If FirstCode sorts after LastCode, no rows match.
        SQLCommand = "Select * From TypeFluidCodeTable " & _
            " Where (TypeFluidCode Between '" & Replace(FirstCode, "'", "''") & "' AND '" & Replace(LastCode, "'", "''") & "') "
        If ActiveOnly = True Then
            ' This condition is appended inside the WHERE clause before ORDER BY is added, because
            ' ORDER BY must end the statement.
            SQLCommand = SQLCommand & " AND (TypeFluidCodeTable.Active = 1) "
        End If
        SQLCommand = SQLCommand & " Order By TypeFluidCode;"
    End Sub


End Class
