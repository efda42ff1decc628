Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Employee license list and employee license expiration list, the employee side of the unit
''' license report: EMPLIC01 by employee code, EMPLIC02 grouped by license type or tax code. The
''' expiration list keeps the licenses that expire on or before LastDate; exempt licenses are
''' left out unless FilterBoolean1 (include exempt) is set.
''' </summary>
Public Class LicenseReportClass
    Inherits FuelStdReport.ReportClass

    ''' <summary>
    ''' Filled by GetReport and read by FormatReport, which takes Section1 and Section2 from it.
    ''' Both methods pick the layout with the same sort-order test; if the tests drift apart,
    ''' FormatReport reads a field that is still Nothing.
    ''' </summary>
    Private rptEmployeeLicense As EMPLIC01
    Private rptEmployeeLicenseByGroup As EMPLIC02

    ''' <summary>
    ''' Defaults are an expiration list by employee code, with LastDate one month past now. DateAdd
    ''' with a month interval clamps the day, so a run on the 31st gets the last day of a shorter
    ''' following month.
    ''' </summary>
    Private Sub LicenseReportClass_InitializeClass() Handles Me.InitializeClass
        CurrentSortOrder = clsSortOrders.EmployeeCode
        CurrentTypeReport = clsReportNames.EmployeeExpirationList
        LastDate = DateAdd(DateInterval.Month, 1, Now)
    End Sub

    ''' <summary>
    ''' License type and tax code sorts share the grouped layout EMPLIC02. Every other sort order,
    ''' employee code included, falls to EMPLIC01.
    ''' </summary>
    Private Sub LicenseReportClass_GetReport() Handles Me.GetReport
        Select Case CurrentSortOrder
            Case clsSortOrders.LicenseTypeCode, clsSortOrders.TaxCode
                rptEmployeeLicenseByGroup = New EMPLIC02
                crReport = rptEmployeeLicenseByGroup
            Case Else
                rptEmployeeLicense = New EMPLIC01
                crReport = rptEmployeeLicense
        End Select
    End Sub

    ''' <summary>
    ''' For example, a license type sort selects the license type as GroupCode and the tax code as
    ''' Column1, so both layouts can bind to the same two column names whatever the grouping.
    ''' </summary>
    Private Sub LicenseReportClass_GetSQLCommand() Handles Me.GetSQLCommand
        ' GroupCode is the code grouped on, Column1 the other of license type and tax code.
        Dim strGroup As String
        Select Case CurrentSortOrder
            Case clsSortOrders.LicenseTypeCode
                strGroup = "LicenseTypeCodeTable.LicenseTypeCode AS GroupCode, TaxCodeTable.TaxCode AS Column1, "
            Case clsSortOrders.TaxCode
                strGroup = "TaxCodeTable.TaxCode AS GroupCode, LicenseTypeCodeTable.LicenseTypeCode AS Column1, "
            Case Else
                strGroup = "EmployeeMasterTable.EmployeeCode AS GroupCode, LicenseTypeCodeTable.LicenseTypeCode AS Column1, "
        End Select

        ' Cleared before any value is added, so a rebuilt command does not keep the parameters of
        ' an earlier run.
        SQLParameters.Clear()
        SQLCommand = "Select " & strGroup & _
             "EmployeeLicenseTable.EmployeeLicenseID, EmployeeLicenseTable.SystemID, " & _
             "EmployeeMasterTable.EmployeeCode, EmployeeMasterTable.ActiveEmployee, " & _
             "EmployeeLicenseTable.Exempt, EmployeeLicenseTable.LicenseNumber, " & _
             "TaxCodeTable.TaxCode, LicenseTypeCodeTable.LicenseTypeCode, " & _
             "EmployeeLicenseTable.Issued, EmployeeLicenseTable.Expires, EmployeeLicenseTable.Comments " & _
             "From EmployeeLicenseTable " & _
             "Inner Join EmployeeMasterTable ON EmployeeLicenseTable.EmployeeID = EmployeeMasterTable.EmployeeID " & _
             "Inner Join TaxCodeTable ON EmployeeLicenseTable.TaxID = TaxCodeTable.TaxID " & _
             "Inner Join LicenseTypeCodeTable ON EmployeeLicenseTable.LicenseTypeID = LicenseTypeCodeTable.LicenseTypeID " & _
             "Where (EmployeeLicenseTable.SystemID = @SystemID) "
        SQLParameters.AddWithValue("@SystemID", SystemID)

        ' The conditions below are appended after the SystemID clause, each starting with AND, so
        ' their order does not matter as long as the Order By comes last.
        If ActiveOnly Then SQLCommand &= "AND (EmployeeMasterTable.ActiveEmployee = 1) "
        ' Exempt licenses are dropped unless FilterBoolean1 is set.
        If Not FilterBoolean1 Then SQLCommand &= "AND (EmployeeLicenseTable.Exempt = 0) "

        ' Any report type other than the license list is treated as the expiration list. The bound
        ' is inclusive, so a license that expires exactly on the date is listed. LastDateString is
        ' parsed with CDate, so it must be a date the current culture can read.
        If CurrentTypeReport <> clsReportNames.EmployeeLicenseList Then
            SQLCommand &= "AND (EmployeeLicenseTable.Expires <= @Expires) "
            SQLParameters.AddWithValue("@Expires", CDate(LastDateString))
        End If

        ' The Between range filters the same code that orders the rows first. Between is inclusive
        ' at both ends, so with FirstCode equal to LastCode only that one code is listed.
        Select Case CurrentSortOrder
            Case clsSortOrders.LicenseTypeCode
                SQLCommand &= "AND (LicenseTypeCodeTable.LicenseTypeCode Between @FirstCode AND @LastCode) " & _
                    "Order By LicenseTypeCodeTable.LicenseTypeCode, EmployeeMasterTable.EmployeeCode, TaxCodeTable.TaxCode;"
            Case clsSortOrders.TaxCode
                SQLCommand &= "AND (TaxCodeTable.TaxCode Between @FirstCode AND @LastCode) " & _
                    "Order By TaxCodeTable.TaxCode, EmployeeMasterTable.EmployeeCode, LicenseTypeCodeTable.LicenseTypeCode;"
            Case Else
                SQLCommand &= "AND (EmployeeMasterTable.EmployeeCode Between @FirstCode AND @LastCode) " & _
                    "Order By EmployeeMasterTable.EmployeeCode, LicenseTypeCodeTable.LicenseTypeCode, TaxCodeTable.TaxCode;"
        End Select
        ' Added after the text is finished; the names must match the @FirstCode and @LastCode
        ' placeholders used in every branch above.
        SQLParameters.AddWithValue("@FirstCode", FirstCode)
        SQLParameters.AddWithValue("@LastCode", LastCode)
    End Sub

    Private Sub LicenseReportClass_FormatReport() Handles Me.FormatReport
        Dim txtObject As TextObject
        Dim strTitle As String

        If CurrentTypeReport = clsReportNames.EmployeeLicenseList Then
            strTitle = clsReportNames.EmployeeLicenseList
        Else
            strTitle = clsReportNames.EmployeeExpirationList
        End If
        Select Case CurrentSortOrder
            Case clsSortOrders.LicenseTypeCode, clsSortOrders.TaxCode
                ' The sort order value itself is used as the words after BY, so its text appears
                ' in the printed title.
                ReportTitleText = strTitle & " " & clsCrystalReportLabels.BY & " " & CurrentSortOrder
                ReportHeader = rptEmployeeLicenseByGroup.Section1
                PageHeader = rptEmployeeLicenseByGroup.Section2
            Case Else
                ReportTitleText = strTitle & " " & clsCrystalReportLabels.BY & " " & clsSortOrders.EmployeeCode
                ReportHeader = rptEmployeeLicense.Section1
                PageHeader = rptEmployeeLicense.Section2
        End Select

        ' Called only after ReportHeader and PageHeader point at the sections of the layout
        ' GetReport chose.
        Format_ReportHeader()
        Format_PageHeader()

        ' Only the expiration list shows its date.
        If CurrentTypeReport <> clsReportNames.EmployeeLicenseList Then
            ' The page header shows LastDate, while the query used LastDateString; both must
            ' describe the same day or the header will not match the rows.
            txtObject = PageHeader.ReportObjects("txtDateCriteria")
            txtObject.Text = clsReportFormLabels.ExpirationDate.ToUpper & "  " & CDate(LastDate).ToShortDateString
        End If

        ' ReportObjects is looked up by name, so each name must exist in the chosen layout. The
        ' grouped layout relabels lblGroupLabel and lblField1, and the employee layout relabels
        ' lblField1 and lblTaxCode.
        Select Case CurrentSortOrder
            Case clsSortOrders.LicenseTypeCode
                txtObject = PageHeader.ReportObjects("lblGroupLabel")
                txtObject.Text = clsCrystalReportLabels.LicenseTypeCode
                txtObject = PageHeader.ReportObjects("lblField1")
                txtObject.Text = clsCrystalReportColumns.TaxCode
            Case clsSortOrders.TaxCode
                txtObject = PageHeader.ReportObjects("lblGroupLabel")
                txtObject.Text = clsCrystalReportLabels.TaxCode
                txtObject = PageHeader.ReportObjects("lblField1")
                txtObject.Text = clsCrystalReportColumns.LicenseTypeCode
            Case Else
                txtObject = PageHeader.ReportObjects("lblField1")
                txtObject.Text = clsCrystalReportColumns.LicenseTypeCode
                txtObject = PageHeader.ReportObjects("lblTaxCode")
                txtObject.Text = clsCrystalReportColumns.TaxCode
        End Select

        ' These labels are set on both layouts, so both must contain every one of these objects.
        txtObject = PageHeader.ReportObjects("lblEmployeeCode")
        txtObject.Text = clsCrystalReportColumns.EmployeeCode
        txtObject = PageHeader.ReportObjects("lblActive")
        txtObject.Text = clsCrystalReportColumns.Active
        txtObject = PageHeader.ReportObjects("lblExempt")
        txtObject.Text = clsCrystalReportColumns.Exempt
        txtObject = PageHeader.ReportObjects("lblLicenseNumber")
        txtObject.Text = clsCrystalReportColumns.LicenseNumber
        txtObject = PageHeader.ReportObjects("lblIssued")
        txtObject.Text = clsCrystalReportColumns.Issued
        txtObject = PageHeader.ReportObjects("lblExpires")
        txtObject.Text = clsCrystalReportColumns.Expires
        txtObject = PageHeader.ReportObjects("rptCount")
        txtObject.Text = clsCrystalReportLabels.Count
    End Sub

End Class
