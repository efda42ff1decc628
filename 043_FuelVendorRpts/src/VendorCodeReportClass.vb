' Builds the vendor code listing as a Crystal Reports report at either a summary or a detail
' level, by handling three events raised by the base report class. GetReport creates the report
' object for the current level and hands it to crReport. FormatReport then titles and labels the
' header sections of that same object, so it needs GetReport to have run first for the same level.
' GetSQLCommand builds the query that selects vendors in a code range. CurrentReportLevel chooses
' the branch in both report events, and any value other than summary takes the detail branch.
Imports AccountingReportsClass

Public Class VendorCodeReportClass
    Inherits FuelStdReport.ReportClass


#Region "Print Report"
    ''' <summary>
    ''' Both fields are assigned only in GetReport, and FormatReport reads whichever one matches
    ''' CurrentReportLevel.
    ''' </summary>
    Private rptVendorSummary As VENDOR01
    Private rptVendorDetail As VENDOR02

    Public Sub New()
        MyBase.New()
        ' Starts at the summary level, so unless the level is changed, both report events take the
        ' summary branch.
        CurrentReportLevel = clsReportFormLabels.Summary
    End Sub

    Private Sub VendorCodeReportClass_FormatReport() Handles MyBase.FormatReport
        Select Case CurrentReportLevel
            Case clsReportFormLabels.Summary

                ReportTitleText = clsReportNames.VendorCodeList

                ReportHeader = rptVendorSummary.Section1
                PageHeader = rptVendorSummary.Section2

                Format_ReportHeader()
                Format_PageHeader()

                ' Header text objects are looked up by name in the page header section, so each
                ' name must exist in the report design or the lookup fails.
                With rptVendorSummary.Section2.ReportObjects
                    CType(.Item("rptVendorCode"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = clsCrystalReportColumns.VendorCode
                    CType(.Item("rptActive"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = clsCrystalReportColumns.Active
                    CType(.Item("rptCompanyName"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = clsCrystalReportColumns.CompanyName
                    CType(.Item("rptPhone"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = clsCrystalReportColumns.Phone
                    CType(.Item("rptFax"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = clsCrystalReportColumns.Fax
                End With

            ' Detail branch: it labels the same five columns as the summary branch, then adds
            ' labels for the extra vendor fields shown only in the detail layout.
            Case Else

                ReportTitleText = clsReportNames.VendorCodeList

                ReportHeader = rptVendorDetail.Section1
                PageHeader = rptVendorDetail.Section2

                Format_ReportHeader()
                Format_PageHeader()

                With rptVendorDetail.Section2.ReportObjects
                    CType(.Item("rptVendorCode"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = clsCrystalReportColumns.VendorCode
                    CType(.Item("rptActive"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = clsCrystalReportColumns.Active
                    CType(.Item("rptCompanyName"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = clsCrystalReportColumns.CompanyName
                    CType(.Item("rptPhone"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = clsCrystalReportColumns.Phone
                    CType(.Item("rptFax"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = clsCrystalReportLabels.Fax
                    CType(.Item("rptAddress"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = clsCrystalReportLabels.Address
                    CType(.Item("rptCountry"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = clsCrystalReportLabels.Country
                    CType(.Item("rptEmail"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = clsCrystalReportLabels.Email
                    CType(.Item("rptNight"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = clsCrystalReportLabels.NightPhone
                    CType(.Item("rptVendorNumber"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = clsCrystalReportLabels.VendorNumber
                    CType(.Item("rptVendorPO"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = clsCrystalReportLabels.VendorPO
                    CType(.Item("rptFederalID"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = clsCrystalReportLabels.FederalID
                    CType(.Item("rptNotes"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = clsCrystalReportLabels.Notes
                    CType(.Item("rptCount"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = clsCrystalReportLabels.Count
                End With

        End Select
    End Sub

    Private Sub VendorCodeReportClass_GetReport() Handles MyBase.GetReport
        Select Case CurrentReportLevel

            Case clsReportFormLabels.Summary

                ' A new report instance is created on every call and replaces the previous one, so
                ' FormatReport always labels the object that was just given to crReport.
                rptVendorSummary = New VENDOR01

                crReport = rptVendorSummary

            Case Else

                rptVendorDetail = New VENDOR02

                crReport = rptVendorDetail

        End Select
    End Sub

    Private Sub VendorCodeReportClass_GetSQLCommand() Handles MyBase.GetSQLCommand
        SQLCommand = "Select VendorCodeTable.VendorID, VendorCodeTable.VendorCode, " & _
                            "VendorCodeTable.Active, VendorCodeTable.VendorName, " & _
                            "VendorCodeTable.VendorNumber, VendorCodeTable.VendorPO, " & _
                            "VendorCodeTable.Address1, VendorCodeTable.Address2, " & _
                            "VendorCodeTable.City, VendorCodeTable.State, " & _
                            "VendorCodeTable.PostalCode, VendorCodeTable.Country, " & _
                            "VendorCodeTable.Contact, VendorCodeTable.Phone, " & _
                            "VendorCodeTable.Fax, VendorCodeTable.NightPhone, " & _
                            "VendorCodeTable.Email, VendorCodeTable.FederalID, " & _
                            "VendorCodeTable.Notes From VendorCodeTable "

        ' Doubling each single quote keeps a code inside its SQL string literal, so O'Neil becomes
        ' 'O''Neil'. BETWEEN includes both ends of the range, and a FirstCode that sorts after
        ' LastCode selects no rows.
        SQLCommand &= " Where (VendorCodeTable.VendorCode Between '" & Replace(FirstCode, "'", "''") & "' AND '" & Replace(LastCode, "'", "''") & "') "

        ' When ActiveOnly is false, no Active filter is added, so inactive vendors in the range
        ' are listed too.
        If ActiveOnly Then

            SQLCommand &= " AND (VendorCodeTable.Active = 1) "

        End If

        ' Rows come back sorted by vendor code, which is the order the report receives them in.
        SQLCommand &= " Order By VendorCodeTable.VendorCode;"
    End Sub

#End Region

End Class
