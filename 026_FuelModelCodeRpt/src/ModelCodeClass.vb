' Produces the model code list report by handling events raised by the FuelStdReport base class.
' GetReport creates the MODEL01 layout, GetSQLCommand builds the query, and FormatReport fills in
' the header text. FormatReport reads rptModelCodeList, which only GetReport assigns, so GetReport
' must run before FormatReport.
Imports FuelStdReport
Imports FuelConnection
Imports FuelStrings
Imports CrystalDecisions.CrystalReports.Engine

Public Class ModelCodeClass
    Inherits FuelStdReport.ReportClass

    Dim rptModelCodeList As MODEL01

    Private Sub ModelCodeClass_FormatReport() Handles MyBase.FormatReport

        ReportTitleText = clsReportNames.ModelCodeList()
        ReportHeader = rptModelCodeList.Section1
        PageHeader = rptModelCodeList.Section2

        Format_ReportHeader()
        Format_PageHeader()

        Dim PageHeaderText As TextObject
        ' Each header label is found by its object name in the page header section, and its text
        ' is replaced with the shared column or label string.
        PageHeaderText = CType(PageHeader.ReportObjects("colModelCode"), TextObject)
        PageHeaderText.Text = clsCrystalReportColumns.ModelCode

        PageHeaderText = CType(PageHeader.ReportObjects("colActive"), TextObject)
        PageHeaderText.Text = clsCrystalReportColumns.Active

        PageHeaderText = CType(PageHeader.ReportObjects("colMinMPG"), TextObject)
        PageHeaderText.Text = clsCrystalReportColumns.MinMPG

        PageHeaderText = CType(PageHeader.ReportObjects("colMaxMPG"), TextObject)
        PageHeaderText.Text = clsCrystalReportColumns.MaxMPG

        PageHeaderText = CType(PageHeader.ReportObjects("rptCount"), TextObject)
        PageHeaderText.Text = clsCrystalReportLabels.Count

    End Sub

    Private Sub ModelCodeClass_GetReport() Handles MyBase.GetReport

        rptModelCodeList = New MODEL01
        CrReport = rptModelCodeList

    End Sub

    Private Sub ModelCodeClass_GetSQLCommand() Handles MyBase.GetSQLCommand

        SqlCommand = "Select * From ModelCodeTable "
        ' Single quotes in the codes are doubled so they stay inside the string literals. With
        ' FirstCode "A" and LastCode "M", the filter becomes Between 'A' AND 'M', which includes
        ' both ends.
        SqlCommand &= "WHERE ([ModelCodeTable].[ModelCode] Between '" & Replace(FirstCode(), "'", "''") & "' AND '" & Replace(LastCode(), "'", "''") & "') "

        If ActiveOnly() = True Then
            SqlCommand &= "AND ([ModelCodeTable].[Active] = 1) "
        End If

        SqlCommand &= "Order By [ModelCodeTable].[ModelCode];"

    End Sub

    Private Sub ModelCodeClass_InitializeClass() Handles MyBase.InitializeClass

        CurrentSortOrder = clsSortOrders.EmployeeCode

    End Sub

End Class
