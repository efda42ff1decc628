Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Location code list (LOCATION01): code, active flag, company name, phone and fax of each
''' location code of the company in the code range.
''' </summary>
Public Class LocationCodeClass
    Inherits FuelStdReport.ReportClass

    ''' <summary>
    ''' FormatReport reads its sections, so it relies on GetReport having run first; until then this
    ''' field is Nothing.
    ''' </summary>
    Dim rptLocationCodeList As LOCATION01

    Private Sub LocationCodeClass_FormatReport() Handles MyBase.FormatReport

        ReportTitleText = clsReportNames.LocationCodeList()
        ' Both header sections are assigned before the two Format_ calls and before the column
        ' captions are written into PageHeader below.
        ReportHeader = rptLocationCodeList.Section1
        PageHeader = rptLocationCodeList.Section2

        Format_ReportHeader()
        Format_PageHeader()

        Dim PageHeaderText As TextObject
        ' Each caption is found by its object name in the page header and replaced with text from
        ' the strings class, so renaming an object in the .rpt layout means changing its name here
        ' too; rptCount takes a label rather than a column name.
        PageHeaderText = CType(PageHeader.ReportObjects("colLocationCode"), TextObject)
        PageHeaderText.Text = clsCrystalReportColumns.LocationCode

        PageHeaderText = CType(PageHeader.ReportObjects("colActive"), TextObject)
        PageHeaderText.Text = clsCrystalReportColumns.Active

        PageHeaderText = CType(PageHeader.ReportObjects("colCompanyName"), TextObject)
        PageHeaderText.Text = clsCrystalReportColumns.CompanyName

        PageHeaderText = CType(PageHeader.ReportObjects("colPhone"), TextObject)
        PageHeaderText.Text = clsCrystalReportColumns.Phone

        PageHeaderText = CType(PageHeader.ReportObjects("colFax"), TextObject)
        PageHeaderText.Text = clsCrystalReportColumns.Fax

        PageHeaderText = CType(PageHeader.ReportObjects("rptCount"), TextObject)
        PageHeaderText.Text = clsCrystalReportLabels.Count

    End Sub

    Private Sub LocationCodeClass_GetReport() Handles MyBase.GetReport

        ' One new layout object goes both to this field and to the base's crReport, so the
        ' sections FormatReport styles belong to the same instance the base runs.
        rptLocationCodeList = New LOCATION01
        crReport = rptLocationCodeList

    End Sub

    Private Sub LocationCodeClass_GetSQLCommand() Handles MyBase.GetSQLCommand

        ' Between includes both ends, so FirstCode A and LastCode C lists A, B and C; if FirstCode
        ' sorts after LastCode, no rows come back.
        SQLCommand = "Select LocationCodeTable.LocationID, LocationCodeTable.LocationCode, LocationCodeTable.Active, " & _
            "LocationCodeTable.CompanyName, LocationCodeTable.PhoneNumber, LocationCodeTable.FaxNumber " & _
            "From LocationCodeTable " & _
            "WHERE (LocationCodeTable.SystemID = @SystemID) " & _
            "AND (LocationCodeTable.LocationCode Between @FirstCode AND @LastCode) "

        If ActiveOnly() = True Then
            ' Without this clause inactive codes are listed too.
            SQLCommand &= "AND (LocationCodeTable.Active = 1) "
        End If

        SQLCommand &= "Order By LocationCodeTable.LocationCode;"

        ' Cleared first so a second run of this handler does not add @SystemID and the other two
        ' names twice; the values are bound as parameters rather than joined into the text.
        SQLParameters.Clear()
        SQLParameters.AddWithValue("@SystemID", SystemID)
        SQLParameters.AddWithValue("@FirstCode", FirstCode)
        SQLParameters.AddWithValue("@LastCode", LastCode)

    End Sub

End Class
