''' <summary>
''' Replaced meter list: the meters each unit had before its current one, as the new meter entry
''' keeps them in UnitMeterTable, by unit ID over the chosen unit range. The detail level adds each
''' meter's description line; the summary level suppresses it.
''' </summary>
Public Class ReplacementMeterClass
    Inherits FuelStdReport.ReportClass

    Private rptReplacedMeterList As UNITMETER03

    Private Sub ReplacementMeterClass_InitializeClass() Handles MyBase.InitializeClass
        ' Default level and sort order before the caller changes them; the unit browse's preview
        ' keeps them.
        CurrentReportLevel = clsReportFormLabels.Summary
        CurrentSortOrder = clsSortOrders.UnitID
    End Sub

    Private Sub ReplacementMeterClass_GetReport() Handles MyBase.GetReport
        rptReplacedMeterList = New UNITMETER03
        crReport = rptReplacedMeterList
    End Sub

    Private Sub ReplacementMeterClass_GetSQLCommand() Handles MyBase.GetSQLCommand
        ' The columns and order of the unit meter browse, over a unit code range.
        SQLCommand = "SELECT UnitMeterTable.UnitMeterID, UnitMeterTable.UnitID, UnitMasterTable.UnitCode, " & _
            "UnitMasterTable.Active, UnitMeterTable.MeterNumber, UnitMeterTable.MeterType, UnitMeterTable.StartDate, " & _
            "UnitMeterTable.StopDate, UnitMeterTable.Description, UnitMeterTable.Reading " & _
            "FROM UnitMeterTable INNER JOIN UnitMasterTable ON UnitMeterTable.UnitID = UnitMasterTable.UnitID " & _
            "WHERE (UnitMeterTable.SystemID = @SystemID) " & _
            "AND (UnitMasterTable.UnitCode Between @FirstCode AND @LastCode) "
        If ActiveOnly Then SQLCommand &= "AND (UnitMasterTable.Active = 1) "
        SQLCommand &= "ORDER BY UnitMasterTable.UnitCode, UnitMeterTable.MeterNumber DESC;"

        SQLParameters.Clear()
        SQLParameters.AddWithValue("@SystemID", SystemID)
        SQLParameters.AddWithValue("@FirstCode", FirstCode)
        SQLParameters.AddWithValue("@LastCode", LastCode)
    End Sub

    Private Sub ReplacementMeterClass_FormatReport() Handles MyBase.FormatReport
        Dim crTextObject As CrystalDecisions.CrystalReports.Engine.TextObject

        ReportTitleText = clsReportNames.ReplacedMeterList & " " & clsCrystalReportLabels.BY & " " & clsSortOrders.UnitID
        ReportHeader = rptReplacedMeterList.Section1
        PageHeader = rptReplacedMeterList.Section2
        Format_ReportHeader()
        Format_PageHeader()

        crTextObject = PageHeader.ReportObjects.Item("lblUnitID")
        crTextObject.Text = clsCrystalReportColumns.UnitID
        crTextObject = PageHeader.ReportObjects.Item("lblActive")
        crTextObject.Text = clsCrystalReportColumns.Active
        crTextObject = PageHeader.ReportObjects.Item("lblMeterNumber")
        crTextObject.Text = clsCrystalReportColumns.MeterNumber
        crTextObject = PageHeader.ReportObjects.Item("lblMeterType")
        crTextObject.Text = clsCrystalReportColumns.MeterType
        crTextObject = PageHeader.ReportObjects.Item("lblStartDate")
        crTextObject.Text = clsCrystalReportColumns.StartDate
        crTextObject = PageHeader.ReportObjects.Item("lblStopDate")
        crTextObject.Text = clsCrystalReportColumns.StopDate
        crTextObject = PageHeader.ReportObjects.Item("lblReading")
        crTextObject.Text = clsCrystalReportColumns.LastReading
        crTextObject = PageHeader.ReportObjects.Item("rptCount")
        crTextObject.Text = clsCrystalReportLabels.Count

        If CurrentReportLevel = clsReportFormLabels.Summary Then
            ' Section 4 holds the description line.
            rptReplacedMeterList.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
        Else
            crTextObject = rptReplacedMeterList.ReportDefinition.Sections(4).ReportObjects.Item("lblDescription")
            crTextObject.Text = clsCrystalReportLabels.Description
        End If
    End Sub

End Class
