Option Strict Off
Option Explicit On

Imports FuelStrings.clsString
Imports FuelStrings.clsReportNames
Imports FuelStrings.clsSortOrders
Imports FuelStrings.clsCrystalReportColumns
Imports FuelStrings.clsCrystalReportLabels
Imports FuelConnection.ConnectionClass
Imports CrystalDecisions.CrystalReports.Engine
Imports FuelStdReport

Public Class ExemptReportClass
    Inherits FuelStdReport.ReportClass

    ''' <summary>
    ''' Filled only when GetReport picks the flat layout; otherwise it stays Nothing.
    ''' </summary>
    Private rptStd As EMPLIC04
    ''' <summary>
    ''' Filled only when GetReport picks the grouped layout for license type or tax code order.
    ''' </summary>
    Private rptGroup As EMPLIC05

    ''' <summary>
    ''' Sends EmployeeCode order to the flat layout's captions and every other order to the grouped
    ''' layout's captions.
    ''' </summary>
    Private Sub ExemptReportClass_FormatReport() Handles Me.FormatReport

        Select Case CurrentSortOrder

            Case clsSortOrders.EmployeeCode
                Me.FormatLicense01()

            Case Else
                Me.FormatLicense02()

        End Select

    End Sub

    ''' <summary>
    ''' Creates a new report instance on each call and hands it to the base through crReport.
    ''' </summary>
    Private Sub ExemptReportClass_GetReport() Handles Me.GetReport

        Select Case CurrentSortOrder

            Case clsSortOrders.LicenseTypeCode, clsSortOrders.TaxCode
                rptGroup = New EMPLIC05
                crReport = rptGroup

            Case Else
                rptStd = New EMPLIC04
                crReport = rptStd

        End Select

    End Sub

    ''' <summary>
    ''' Aliasing GroupCode and Column1 lets one grouped layout serve both group orders. For
    ''' LicenseTypeCode order, GroupCode is the license type and Column1 is the tax code. TaxCode
    ''' order swaps the two.
    ''' </summary>
    Private Sub ExemptReportClass_GetSQLCommand() Handles Me.GetSQLCommand

        ' Starts empty; every branch below overwrites both values.
        Dim strGroupCodeField As String = Space(0)
        Dim strColumn1Field As String = Space(0)

        Select Case CurrentSortOrder

            Case clsSortOrders.LicenseTypeCode
                strGroupCodeField = "LicenseTypeCodeTable.LicenseTypeCode AS GroupCode, "
                strColumn1Field = "TaxCodeTable.TaxCode AS Column1, "

            Case clsSortOrders.TaxCode
                strGroupCodeField = "TaxCodeTable.TaxCode AS GroupCode, "
                strColumn1Field = "LicenseTypeCodeTable.LicenseTypeCode AS Column1, "

            Case Else
                strGroupCodeField = "EmployeeMasterTable.EmployeeCode AS GroupCode, "
                strColumn1Field = "LicenseTypeCodeTable.LicenseTypeCode AS Column1, "

        End Select

        SQLCommand = "Select " & strGroupCodeField & strColumn1Field & _
             "EmployeeLicenseTable.SystemID, " & _
             "EmployeeLicenseTable.LicenseNumber, " & _
             "EmployeeLicenseTable.Exempt, " & _
             "EmployeeLicenseTable.Comments, " & _
             "EmployeeMasterTable.EmployeeCode, " & _
             "EmployeeMasterTable.ActiveEmployee, " & _
             "TaxCodeTable.TaxCode, " & _
             "LicenseTypeCodeTable.LicenseTypeCode From EmployeeLicenseTable " & _
             "Inner Join EmployeeMasterTable ON EmployeeLicenseTable.EmployeeID = EmployeeMasterTable.EmployeeID " & _
             "Inner Join TaxCodeTable ON EmployeeLicenseTable.TaxID = TaxCodeTable.TaxID " & _
             "Inner Join LicenseTypeCodeTable ON EmployeeLicenseTable.LicenseTypeID = LicenseTypeCodeTable.LicenseTypeID"

        ' Each condition ends in " AND " so that the range test appended later completes the
        ' expression. SystemID is joined unquoted, as a numeric literal.
        SQLCommand = SQLCommand & " Where " & _
             "(EmployeeLicenseTable.SystemID = " & SystemID & ") AND "

        ' Adds the active-employee test only when ActiveOnly is set.
        If ActiveOnly Then

            SQLCommand = SQLCommand & _
                 " (EmployeeMasterTable.ActiveEmployee = 1) AND "

        End If

        ' Keeps only licenses flagged exempt.
        SQLCommand = SQLCommand & _
             " (EmployeeLicenseTable.Exempt = 1) AND "

        ' The range test uses the column that matches the sort order, and Between includes both
        ' ends. Replace doubles embedded quotes, so a code O'Neil becomes 'O''Neil' inside the SQL
        ' literal.
        Select Case CurrentSortOrder

            Case clsSortOrders.EmployeeCode

                Me.SQLCommand = Me.SQLCommand & "(EmployeeMasterTable.EmployeeCode Between '" & Replace(FirstCode, "'", "''") & "' AND '" & Replace(LastCode, "'", "''") & "') "

            Case clsSortOrders.LicenseTypeCode

                Me.SQLCommand = Me.SQLCommand & "(LicenseTypeCodeTable.LicenseTypeCode Between '" & Replace(FirstCode, "'", "''") & "' AND '" & Replace(LastCode, "'", "''") & "') "

            Case Else

                Me.SQLCommand = Me.SQLCommand & "(TaxCodeTable.TaxCode Between '" & Replace(FirstCode, "'", "''") & "' AND '" & Replace(LastCode, "'", "''") & "') "

        End Select

        ' Sorts on the grouping column first and then on the other two, so rows for each group
        ' arrive next to each other for the grouped layout.
        Select Case CurrentSortOrder

            Case clsSortOrders.LicenseTypeCode

                SQLCommand = SQLCommand & " Order By LicenseTypeCodeTable.LicenseTypeCode, EmployeeMasterTable.EmployeeCode, TaxCodeTable.TaxCode;"

            Case clsSortOrders.TaxCode

                SQLCommand = SQLCommand & " Order By TaxCodeTable.TaxCode, EmployeeMasterTable.EmployeeCode, LicenseTypeCodeTable.LicenseTypeCode;"

            Case Else

                SQLCommand = SQLCommand & " Order By EmployeeMasterTable.EmployeeCode, LicenseTypeCodeTable.LicenseTypeCode, TaxCodeTable.TaxCode;"

        End Select

    End Sub

    ''' <summary>
    ''' The title and header sections are assigned before the base Format_ calls run. The column
    ''' captions are then set on text objects in Section2, which are looked up by name.
    ''' </summary>
    Private Sub FormatLicense01()

        Dim rptText As TextObject

        Me.ReportTitleText = clsReportNames.ExemptEmployeeLicenseReport.ToUpper
        Me.ReportHeader = Me.rptStd.Section1
        Me.PageHeader = Me.rptStd.Section2

        Call Me.Format_ReportHeader()
        Call Me.Format_PageHeader()

        ' With Option Strict Off, this is an implicit cast. A report object with this name that
        ' isn't a TextObject fails at runtime.
        rptText = Me.rptStd.Section2.ReportObjects("rptEmployeeCode")
        rptText.Text = clsCrystalReportColumns.EmployeeCode

        rptText = Me.rptStd.Section2.ReportObjects("rptActive")
        rptText.Text = clsCrystalReportColumns.Active

        rptText = Me.rptStd.Section2.ReportObjects("rptTaxLicense")
        rptText.Text = clsCrystalReportColumns.TaxLicense

        rptText = Me.rptStd.Section2.ReportObjects("rptLicenseNumber")
        rptText.Text = clsCrystalReportColumns.LicenseNumber

        rptText = Me.rptStd.Section2.ReportObjects("rptCount")
        rptText.Text = clsCrystalReportLabels.Count

    End Sub

    ''' <summary>
    ''' Works like FormatLicense01, but on the grouped layout, which adds exempt and group-count
    ''' captions.
    ''' </summary>
    Private Sub FormatLicense02()

        Dim rptText As TextObject

        Me.ReportHeader = Me.rptGroup.Section1
        Me.PageHeader = Me.rptGroup.Section2

        Me.ReportTitleText = clsReportNames.ExemptEmployeeLicenseReport.ToUpper

        Call Me.Format_ReportHeader()
        Call Me.Format_PageHeader()

        ' Swaps the group and column captions the same way the SQL swaps GroupCode and Column1.
        ' The group caption gets a trailing colon, as in "License Code:".
        Select Case CurrentSortOrder

            Case clsSortOrders.LicenseTypeCode

                rptText = Me.rptGroup.Section2.ReportObjects("grpGroupCode")
                rptText.Text = clsCrystalReportColumns.LicenseCode & ":"

                rptText = Me.rptGroup.Section2.ReportObjects("rptTax")
                rptText.Text = clsCrystalReportColumns.TaxCode

            Case clsSortOrders.TaxCode

                rptText = Me.rptGroup.Section2.ReportObjects("grpGroupCode")
                rptText.Text = clsCrystalReportColumns.TaxCode & ":"

                rptText = Me.rptGroup.Section2.ReportObjects("rptTax")
                rptText.Text = clsCrystalReportColumns.LicenseCode

        End Select

        rptText = Me.rptGroup.Section2.ReportObjects("rptEmployeeCode")
        rptText.Text = clsCrystalReportColumns.EmployeeCode

        rptText = Me.rptGroup.Section2.ReportObjects("rptActive")
        rptText.Text = clsCrystalReportColumns.Active

        rptText = Me.rptGroup.Section2.ReportObjects("rptExempt")
        rptText.Text = clsCrystalReportColumns.Exempt

        rptText = Me.rptGroup.Section2.ReportObjects("rptLicenseNumber")
        rptText.Text = clsCrystalReportColumns.LicenseNumber

        ' The grouped layout carries both a per-group count and an overall count label.
        rptText = Me.rptGroup.Section2.ReportObjects("rptGroupCount")
        rptText.Text = clsCrystalReportLabels.Count

        rptText = Me.rptGroup.Section2.ReportObjects("rptCount")
        rptText.Text = clsCrystalReportLabels.Count

    End Sub

    ''' <summary>
    ''' Sets defaults before any caller overrides them: the report type, EmployeeCode order, and
    ''' LastDate as the current date and time.
    ''' </summary>
    Private Sub ExemptReportClass_InitializeClass() Handles Me.InitializeClass

        Me.CurrentTypeReport = clsReportNames.EmployeeExpirationList
        Me.CurrentSortOrder = clsSortOrders.EmployeeCode
        Me.LastDate = Now

    End Sub

End Class
