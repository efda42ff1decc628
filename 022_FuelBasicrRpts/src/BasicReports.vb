' Prints one of five code tables (department, license type, manufacturer, tax, unit status) as a
' list of codes with their Active flag. The form's Name chooses the table. InitializeForm creates
' a BasicRptClass, gives it the connection and the form name, and loads the two code lists, whose
' change handlers copy the chosen range and the active-only flag into the report class.
' BasicRptClass answers events from its ReportClass base to build the BASIC01 document, the SQL
' text and the header text. GetReportFields sets the table, column and title state that both
' GetSQLCommand and FormatReport read, and only GetSQLCommand calls it.
Imports FuelStrings
Imports FuelStdReport

Public Class BasicReport
    ''' <summary>
    ''' The two list texts become the inclusive lower and upper bounds of the SQL Between clause.
    ''' </summary>
    Private Sub listFirstCode_SelectedCodeChanged() Handles listFirstCode.SelectedCodeChanged
        rptClass.FirstCode = listFirstCode.Text
    End Sub

    Private Sub listLastCode_SelectedCodeChanged() Handles listLastCode.SelectedCodeChanged
        rptClass.LastCode = listLastCode.Text
    End Sub

    Private Sub chkActive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkActive.CheckedChanged
        rptClass.ActiveOnly = chkActive.Checked
    End Sub

    Private Sub BasicReport_InitializeForm() Handles Me.InitializeForm
        Dim strTitle As String = Space(0)

        rptClass = New BasicRptClass
        rptClass.ConnectionClass = ConnectionClass
        rptClass.FormName = Name
        ' An unrecognised Name closes the form, but the rest of this handler still runs and loads
        ' the lists with an empty title.
        Select Case Name
            Case "Department Code List"
                Me.Text = clsFormNames.DepartmentCodeList
                strTitle = "Department Code Table"
            Case "License Code List"
                Me.Text = clsFormNames.LicenseTypeCodeList
                strTitle = "License Code Table"
            Case "Manufacturer Code List"
                Me.Text = clsFormNames.ManufacturerCodeList
                strTitle = "Manufacturer Code Table"
            Case "Tax Code List"
                Me.Text = clsFormNames.TaxCodeList
                strTitle = "Tax Code Table"
            Case "Unit Status Code List"
                Me.Text = clsFormNames.UnitStatusCodeList
                strTitle = "Unit Status Code Table"
            Case Else
                Me.Close()
        End Select

        lblActiveOnly.Text = clsReportFormLabels.ActiveOnly
        lblFirstCode.Text = clsReportFormLabels.FirstCode
        lblLastCode.Text = clsReportFormLabels.LastCode

        ' Both lists load the same table, and the first is sent to MoveFirst and the last to
        ' MoveLast to set the starting bounds of the range.
        listFirstCode.InitializeListBox(ConnectionClass, strTitle, "")
        listFirstCode.MoveFirst()
        listLastCode.InitializeListBox(ConnectionClass, strTitle, "")
        listLastCode.MoveLast()

        chkActive.ValidValue = True
    End Sub
End Class

Public Class BasicRptClass
    Inherits ReportClass
    ''' <summary>
    ''' InitializeClass assigns this field, and GetReport replaces it with the instance given to
    ''' crReport, which is the one FormatReport later edits.
    ''' </summary>
    Private localReport As BASIC01

    ''' <summary>
    ''' These stay empty until GetReportFields runs.
    ''' </summary>
    Private strFieldName As String = Space(0)
    Private strTableName As String = Space(0)
    Private strColumn1 As String = Space(0)
    Private strColumn2 As String = Space(0)

    ''' <summary>
    ''' Text objects are found by name in the page-header section, and CType throws if a named
    ''' object is not a TextObject.
    ''' </summary>
    Private Sub BasicRptClass_FormatReport() Handles Me.FormatReport
        ReportHeader = localReport.Section1                     'Report Header
        PageHeader = localReport.Section2                       'Page Header

        ReportTitleText = ReportTitle.ToUpper

        'Criteria
        Dim ReportObject As CrystalDecisions.CrystalReports.Engine.TextObject = CType(localReport.Section2.ReportObjects("Criteria2"), CrystalDecisions.CrystalReports.Engine.TextObject)
        If ActiveOnly = True Then
            ReportObject.Text = clsCrystalReportLabels.ActiveOnlyYes
        Else
            ReportObject.Text = clsCrystalReportLabels.ActiveOnlyNo
        End If

        ' Called only after ReportHeader, PageHeader and ReportTitleText have been assigned above.
        Format_ReportHeader()
        Format_PageHeader()

        'Column Headers
        ReportObject = CType(localReport.Section2.ReportObjects("Column1"), CrystalDecisions.CrystalReports.Engine.TextObject)
        ReportObject.Text = strColumn1
        ReportObject = CType(localReport.Section2.ReportObjects("Column2"), CrystalDecisions.CrystalReports.Engine.TextObject)
        ReportObject.Text = strColumn2
        ReportObject = CType(localReport.Section2.ReportObjects("rptCount"), CrystalDecisions.CrystalReports.Engine.TextObject)
        ReportObject.Text = clsCrystalReportLabels.Count

    End Sub

    ''' <summary>
    ''' Each request gets a new BASIC01, shared with the base class through crReport.
    ''' </summary>
    Private Sub BasicRptClass_GetReport() Handles Me.GetReport
        localReport = New BASIC01
        crReport = localReport
    End Sub

    Private Sub BasicRptClass_GetSQLCommand() Handles Me.GetSQLCommand
        GetReportFields()

        ' For "Tax Code List" with bounds A and O'B, this yields Select TaxCode AS Code, Active
        ' From TaxCodeTable Where (TaxCode Between 'A' AND 'O''B'). A bound of Nothing becomes an
        ' empty string, and each quote is doubled so it stays inside the literal. Field and table
        ' names come only from the fixed cases in GetReportFields.
        SQLCommand = "Select " & strFieldName & " AS Code, Active From " & strTableName & " Where (" & strFieldName & " Between '" & If(FirstCode, "").Replace("'", "''") & "' AND '" & If(LastCode, "").Replace("'", "''") & "') "
        ' Rows count as active only when Active equals 1.
        If ActiveOnly = True Then SQLCommand = SQLCommand & " AND (Active = 1) "

        'Rest of SQL Common Sort By and ;
        SQLCommand = SQLCommand & " Order By " & strFieldName & ";"
    End Sub

    ''' <summary>
    ''' Each case sets the column, table, title and both headers for one form name, and a name with
    ''' no matching case leaves the previous values in place. Headers take a form label, drop its
    ''' colons and change it to upper case, so a label such as "Tax Code:" becomes "TAX CODE".
    ''' </summary>
    Private Sub GetReportFields()
        Select Case FormName
            'Department Code List
            Case "Department Code List"
                strFieldName = "DepartmentCode"
                strTableName = "DepartmentCodeTable"
                ReportTitle = clsFormNames.DepartmentCodeList
                strColumn1 = clsFormLabels.DepartmentCode.Replace(":", "").ToUpper
                strColumn2 = clsFormLabels.Active.Replace(":", "").ToUpper
                'License Code List
            Case "License Code List"
                strFieldName = "LicenseTypeCode"
                strTableName = "LicenseTypeCodeTable"
                ReportTitle = clsFormNames.LicenseTypeCodeList
                strColumn1 = clsFormLabels.LicenseTypeCode.Replace(":", "").ToUpper
                strColumn2 = clsFormLabels.Active.Replace(":", "").ToUpper
                'Manufacturer Code List
            Case "Manufacturer Code List"
                strFieldName = "ManufacturerCode"
                strTableName = "ManufacturerCodeTable"
                ReportTitle = clsFormNames.ManufacturerCodeList
                strColumn1 = clsFormLabels.ManufacturerCode.Replace(":", "").ToUpper
                strColumn2 = clsFormLabels.Active.Replace(":", "").ToUpper
                'Tax Code List
            Case "Tax Code List"
                strFieldName = "TaxCode"
                strTableName = "TaxCodeTable"
                ReportTitle = clsFormNames.TaxCodeList
                strColumn1 = clsFormLabels.TaxCode.Replace(":", "").ToUpper
                strColumn2 = clsFormLabels.Active.Replace(":", "").ToUpper
                'Unit Status Code List
            Case "Unit Status Code List"
                strFieldName = "UnitStatusCode"
                strTableName = "UnitStatusCodeTable"
                ReportTitle = clsFormNames.UnitStatusCodeList
                strColumn1 = clsFormLabels.UnitStatus.Replace(":", "").ToUpper
                strColumn2 = clsFormLabels.Active.Replace(":", "").ToUpper
        End Select
    End Sub

    ''' <summary>
    ''' Gives localReport an instance before any GetReport event occurs.
    ''' </summary>
    Private Sub BasicRptClass_InitializeClass() Handles Me.InitializeClass
        localReport = New BASIC01
    End Sub
End Class
