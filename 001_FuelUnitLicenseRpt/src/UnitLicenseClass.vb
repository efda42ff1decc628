' Configures a fuel unit license report on top of the shared base report class by handling four
' events it raises. InitializeClass sets the defaults. GetReport creates one of two report
' definitions depending on the sort order. GetSQLCommand builds the query whose column aliases the
' definitions display. FormatReport then sets the title, header sections and column captions on
' the definition that was created. FormatReport reads the same field that GetReport filled for the
' current sort order, so the two must agree on which sort orders map to which definition.
Imports CrystalDecisions.CrystalReports.Engine
Imports FuelStrings.clsStringLiterals

Public Class UnitLicenseClass
    Inherits FuelStdReport.ReportClass

#Region "Global Report Variables"
    ''' <summary>
    ''' Only one of these two definitions is created per run, chosen by sort order in GetReport. The
    ''' other stays Nothing, so every use of them below is guarded by the same sort order test.
    ''' </summary>
    Private rptUnitLicense As UNITLIC01
    Private rptUnitLicenseByGroup As UNITLIC02
#End Region

    ''' <summary>
    ''' The title is built as report name, a space, the BY label and the sort order. For example,
    ''' LicenseList sorted by TaxCode yields LicenseList &amp; " " &amp; BY &amp; TaxCode. Any
    ''' report type other than LicenseList gets the expiration list name, and any sort order other
    ''' than the two code sorts is titled by UnitID.
    ''' </summary>
    Private Sub UnitLicenseClass_FormatReport() Handles Me.FormatReport
        ' Set report to the correct selected report section display
        Select Case CurrentTypeReport
            Case clsReportNames.LicenseList
                Select Case CurrentSortOrder
                    Case clsSortOrders.LicenseTypeCode
                        Me.ReportTitleText = clsReportNames.LicenseList & _
                            " " & clsCrystalReportLabels.BY & clsSortOrders.LicenseTypeCode
                    Case clsSortOrders.TaxCode
                        Me.ReportTitleText = clsReportNames.LicenseList & _
                            " " & clsCrystalReportLabels.BY & clsSortOrders.TaxCode
                    Case Else
                        Me.ReportTitleText = clsReportNames.LicenseList & _
                            " " & clsCrystalReportLabels.BY & clsSortOrders.UnitID
                End Select
            Case Else
                Select Case CurrentSortOrder
                    Case clsSortOrders.LicenseTypeCode
                        Me.ReportTitleText = clsReportNames.LicenseExpirationList & _
                            " " & clsCrystalReportLabels.BY & clsSortOrders.LicenseTypeCode
                    Case clsSortOrders.TaxCode
                        Me.ReportTitleText = clsReportNames.LicenseExpirationList & _
                            " " & clsCrystalReportLabels.BY & clsSortOrders.TaxCode
                    Case Else
                        Me.ReportTitleText = clsReportNames.LicenseExpirationList & _
                            " " & clsCrystalReportLabels.BY & clsSortOrders.UnitID
                End Select
        End Select

        ' The header sections must point at the definition GetReport actually created, because all
        ' the ReportObjects lookups below read Me.PageHeader.
        Select Case CurrentSortOrder
            Case clsSortOrders.LicenseTypeCode, clsSortOrders.TaxCode
                Me.ReportHeader = Me.rptUnitLicenseByGroup.Section1
                Me.PageHeader = rptUnitLicenseByGroup.Section2
            Case Else
                Me.ReportHeader = Me.rptUnitLicense.Section1
                Me.PageHeader = Me.rptUnitLicense.Section2
        End Select

        Format_ReportHeader()
        Format_PageHeader()

        ' Display the Date Criteria if we are displaying the License Expiration report
        Select Case CurrentTypeReport
            ' Only the expiration list shows the cutoff date. It is the same LastDate that
            ' GetSQLCommand uses as the inclusive upper bound on ExpirationDate.
            Case clsReportNames.LicenseExpirationList
                Dim aTextObject As CrystalDecisions.CrystalReports.Engine.TextObject
                aTextObject = Me.PageHeader.ReportObjects("txtDateCriteria")
                aTextObject.Text = clsReportFormLabels.ExpirationDate.ToUpper & _
                    "  " & CDate(Me.LastDate).ToShortDateString
        End Select

        ' Captions are found by object name and assigned as TextObject. Each name must exist as a
        ' text object in the page header of whichever definition is in use, or the lookup or cast
        ' fails at run time.
        Dim txtObject As CrystalDecisions.CrystalReports.Engine.TextObject
        txtObject = Me.PageHeader.ReportObjects("lblLicenseNumber")
        txtObject.Text = clsCrystalReportColumns.LicenseNumber
        txtObject = Me.PageHeader.ReportObjects("lblAmount")
        txtObject.Text = clsCrystalReportColumns.Amount
        txtObject = Me.PageHeader.ReportObjects("rptCount")
        txtObject.Text = clsCrystalReportLabels.Count

        ' Format report body if we are using Summary Report Level

        If CurrentReportLevel = clsReportFormLabels.Summary Then
            Select Case CurrentSortOrder
                Case clsSortOrders.UnitID
                    Me.rptUnitLicense.ReportDefinition.Sections(4). _
                        SectionFormat.EnableSuppress = True
                Case Else
                    Me.rptUnitLicenseByGroup.ReportDefinition.Sections(4). _
                        SectionFormat.EnableSuppress = True
            End Select
        End If

        ' Format fields
        Select Case CurrentSortOrder
            ' In the grouped layouts the group caption names the sort key and Field1 shows the
            ' other code. This matches the GroupCode and Field1 aliases selected in GetSQLCommand.
            Case clsSortOrders.LicenseTypeCode
                txtObject = Me.PageHeader.ReportObjects("lblGroupLabel")
                txtObject.Text = clsCrystalReportLabels.LicenseTypeCode
                txtObject = Me.PageHeader.ReportObjects("lblUnitID")
                txtObject.Text = clsCrystalReportColumns.UnitID
                txtObject = Me.PageHeader.ReportObjects("lblActive")
                txtObject.Text = clsCrystalReportColumns.Active
                txtObject = Me.PageHeader.ReportObjects("lblField1")
                txtObject.Text = clsCrystalReportColumns.TaxCode
                txtObject = Me.PageHeader.ReportObjects("lblExpirationDate")
                txtObject.Text = clsCrystalReportColumns.Expiration
                txtObject = Me.PageHeader.ReportObjects("lblGroupCount")
                txtObject.Text = clsCrystalReportLabels.Count
            Case clsSortOrders.TaxCode
                txtObject = Me.PageHeader.ReportObjects("lblGroupLabel")
                txtObject.Text = clsCrystalReportLabels.TaxCode
                txtObject = Me.PageHeader.ReportObjects("lblField1")
                txtObject.Text = clsCrystalReportColumns.LicenseTypeCode
                txtObject = Me.PageHeader.ReportObjects("lblUnitID")
                txtObject.Text = clsCrystalReportColumns.UnitID
                txtObject = Me.PageHeader.ReportObjects("lblActive")
                txtObject.Text = clsCrystalReportColumns.Active
                txtObject = Me.PageHeader.ReportObjects("lblExpirationDate")
                txtObject.Text = clsCrystalReportColumns.Expiration
                txtObject = Me.PageHeader.ReportObjects("lblGroupCount")
                txtObject.Text = clsCrystalReportLabels.Count
            ' The unit layout has no group or Field1 captions. Instead it shows license type and
            ' tax code in their own columns plus the unit status.
            Case Else
                txtObject = Me.PageHeader.ReportObjects("lblUnitID")
                txtObject.Text = clsCrystalReportLabels.UnitID
                txtObject = Me.PageHeader.ReportObjects("lblUnitStatusCode")
                txtObject.Text = clsCrystalReportLabels.UnitStatus
                txtObject = Me.PageHeader.ReportObjects("lblLicenseTypeCode")
                txtObject.Text = clsCrystalReportColumns.LicenseTypeCode
                txtObject = Me.PageHeader.ReportObjects("lblTaxCode")
                txtObject.Text = clsCrystalReportColumns.TaxCode
                txtObject = Me.PageHeader.ReportObjects("lblActive")
                txtObject.Text = clsCrystalReportLabels.Active
                txtObject = Me.PageHeader.ReportObjects("lblExpirationDate")
                txtObject.Text = clsCrystalReportColumns.Expiration
        End Select

    End Sub

    ''' <summary>
    ''' Creates a new definition on every call and hands it to the base class through crReport.
    ''' UnitID uses the flat layout and every other sort order uses the grouped one.
    ''' </summary>
    Private Sub UnitLicenseClass_GetReport() Handles Me.GetReport
        Select Case CurrentSortOrder
            Case clsSortOrders.UnitID

                Me.rptUnitLicense = New UNITLIC01
                crReport = Me.rptUnitLicense
            Case Else
                Me.rptUnitLicenseByGroup = New UNITLIC02
                crReport = Me.rptUnitLicenseByGroup
        End Select
    End Sub

    Private Sub UnitLicenseClass_GetSQLCommand() Handles Me.GetSQLCommand
        ' Both fragments start empty. aField stays empty for the unit sort, so that query has no
        ' Field1 column.
        Dim aGroupLabel As String = Space(0)
        Dim aField As String = Space(0)
        ' Build SQL Statement
        ' Format the Group Code Label for the selected sort order.
        Select Case CurrentSortOrder
            Case clsSortOrders.LicenseTypeCode
                aGroupLabel = "[LicenseTypeCodeTable].[LicenseTypeCode] as GroupCode, "
                aField = "[TaxCodeTable].[TaxCode] as Field1, "
            Case clsSortOrders.TaxCode
                aGroupLabel = "[TaxCodeTable].[TaxCode] as GroupCode, "
                aField = "[LicenseTypeCodeTable].[LicenseTypeCode] as Field1, "
            Case Else
                aGroupLabel = "[UnitMasterTable].[UnitCode] as GroupCode, "
        End Select

        ' The group and field fragments each end with a comma because they sit in front of the
        ' fixed column list. GroupCode is always the first column, even when it just repeats
        ' UnitCode.
        SQLCommand = "SELECT " & _
        aGroupLabel & _
        aField & _
        "[UnitLicenseTable].[UnitLicenseID], " & _
        "[UnitLicenseTable].[SystemID], " & _
        "[UnitLicenseTable].[UnitID], " & _
        "[UnitMasterTable].[UnitCode], " & _
        "[UnitMasterTable].[Active], " & _
        "[UnitStatusCodeTable].[UnitStatusCode], " & _
        "[UnitLicenseTable].[TaxID], " & _
        "[TaxCodeTable].[TaxCode], " & _
        "[UnitLicenseTable].[LicenseTypeID], " & _
        "[LicenseTypeCodeTable].[LicenseTypeCode], " & _
        "[UnitLicenseTable].[Notes], " & _
        "[UnitLicenseTable].[LicenseNumber], " & _
        "[UnitLicenseTable].[ExpirationDate], " & _
        "[UnitLicenseTable].[Amount] " & _
        "FROM [UnitLicenseTable] " & _
        "INNER JOIN [UnitMasterTable] ON [UnitLicenseTable].[UnitID] = [UnitMasterTable].[UnitID] " & _
        "INNER JOIN [TaxCodeTable] ON [UnitLicenseTable].[TaxID] = [TaxCodeTable].[TaxID] " & _
        "INNER JOIN [LicenseTypeCodeTable] ON [UnitLicenseTable].[LicenseTypeID] = [LicenseTypeCodeTable].[LicenseTypeID] " & _
        "INNER JOIN [UnitStatusCodeTable] ON [UnitMasterTable].[UnitStatusID] = [UnitStatusCodeTable].[UnitStatusID] "

        ' Rows are limited to units of the current system. The value is concatenated straight into
        ' the text.
        SQLCommand &= "WHERE (UnitMasterTable.SystemID = " & ConnectionClass.SystemID & ") "

        If ActiveOnly = True Then
            SQLCommand &= "AND (UnitMasterTable.Active = 1) "
        End If

        ' Every report type other than LicenseList keeps only licenses expiring on or before
        ' LastDate, inclusive.
        If CurrentTypeReport <> clsReportNames.LicenseList Then
            SQLCommand &= "AND ([UnitLicenseTable].[ExpirationDate] < = '" & Me.LastDate.ToString & "')  "
        End If

        ' Between is inclusive at both ends, and single quotes in the codes are doubled so they
        ' stay inside the literal. For example, FirstCode O'Neil becomes 'O''Neil'. Me.SQLCommand
        ' and SQLCommand are the same member, so the range clause is appended before Order By. The
        ' sort key comes first, then the unit code, then the remaining code.
        Select Case CurrentSortOrder
            Case clsSortOrders.LicenseTypeCode
                Me.SQLCommand = SQLCommand & "AND ([LicenseTypeCodeTable].[LicenseTypeCode] Between '" & Replace(FirstCode, "'", "''") & "' AND '" & Replace(LastCode, "'", "''") & "') "
                SQLCommand = SQLCommand & "Order By " & _
                        "[LicenseTypeCodeTable].[LicenseTypeCode], " & _
                        "UnitMasterTable.UnitCode, " & _
                        "[TaxCodeTable].[TaxCode];"
            Case clsSortOrders.TaxCode
                Me.SQLCommand = SQLCommand & "AND ([TaxCodeTable].[TaxCode] Between '" & Replace(FirstCode, "'", "''") & "' AND '" & Replace(LastCode, "'", "''") & "') "
                SQLCommand = SQLCommand & "Order By " & _
                        "[TaxCodeTable].[TaxCode], " & _
                        "UnitMasterTable.UnitCode, " & _
                        "[LicenseTypeCodeTable].[LicenseTypeCode];"
            Case Else
                Me.SQLCommand = SQLCommand & "AND (UnitMasterTable.UnitCode Between '" & Replace(FirstCode, "'", "''") & "' AND '" & Replace(LastCode, "'", "''") & "') "
                SQLCommand = SQLCommand & "Order By " & _
                        "UnitMasterTable.UnitCode, " & _
                        "[LicenseTypeCodeTable].[LicenseTypeCode], " & _
                        "[TaxCodeTable].[TaxCode];"
        End Select

    End Sub

    ''' <summary>
    ''' Defaults give a summary expiration list grouped by license type, with a cutoff one month
    ''' from now. DateAdd clamps to the month's last day, so 31 January becomes the last day of
    ''' February.
    ''' </summary>
    Private Sub UnitLicenseClass_InitializeClass() Handles Me.InitializeClass
        CurrentReportLevel = clsReportFormLabels.Summary
        CurrentSortOrder = clsSortOrders.LicenseTypeCode
        CurrentTypeReport = clsReportNames.LicenseExpirationList
        LastDate = DateAdd(DateInterval.Month, 1, Now)
    End Sub

    ''' <summary>
    ''' Only runs the base constructor. The report-specific setup happens in the event handlers
    ''' above.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
End Class
