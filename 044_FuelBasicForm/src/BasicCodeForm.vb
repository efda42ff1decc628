' Configures one generic code-table form for several lookup tables, picked by the form's Name.
' GetInitialSettings first runs SpecialInitialization to fill the private table, column, label and
' report strings. It then hands them to a new edit panel and browse grid. CreateDataClass passes
' the same strings to a BasicCodeTable, so a data class built before GetInitialSettings would get
' empty table and column names.
Imports FuelStandard

Public Class BasicCodeForm
    Private clsSortOrders As New FuelStrings.SortOrders
    Private strTableName As String = Space(0)
    Private strIDName As String = Space(0)
    Private strFieldName As String = Space(0)
    Private strSortOrder As String = Space(0)
    Private strLabelCode As String = Space(0)
    Private strReportName As String = Space(0)
    Private strSettingRoot As String = Space(0)

    ''' <summary>
    ''' The sort-order text becomes the table's current sort order. FieldName and IDName also set
    ''' the key names on the base class.
    ''' </summary>
    Private Sub BasicCodeForm_CreateDataClass() Handles Me.CreateDataClass
        Dim clsTable As New BasicCodeTable

        clsTable.TableName = strTableName
        clsTable.FieldName = strFieldName
        clsTable.AddSortOrder = strSortOrder
        clsTable.IDName = strIDName

        DataClass = clsTable
    End Sub

    Private Sub BasicCodeForm_GetInitialSettings() Handles Me.GetInitialSettings
        Dim clsEdit As New BasicCodeEdit
        Dim clsBrowse As New BasicCodeBrowse

        ' Must come first, because the assignments below copy fields that this call fills in.
        SpecialInitialization()

        clsEdit.strFieldName = strFieldName
        clsEdit.strLabelCode = strLabelCode
        clsBrowse.strFieldName = strFieldName
        clsBrowse.strSortOrder = strSortOrder
        clsBrowse.ReportName = strReportName

        SetLevelOneBrowse = clsBrowse
        SetLevelOneEdit = clsEdit
    End Sub

    ''' <summary>
    ''' Each case fills the same set of fields for one table. The sort-order text is the code label
    ''' with colons removed and upper-cased, so a label such as "Tax Code:" becomes "TAX CODE",
    ''' which the browse grid also uses as its column header.
    ''' </summary>
    Private Sub SpecialInitialization()
        Select Case Name
            Case "Department Code Table"
                Text = clsFormNames.DepartmentCodeTable
                strSortOrder = clsFormLabels.DepartmentCode.Replace(":", "").ToUpper
                strLabelCode = clsFormLabels.DepartmentCode
                ' The ID, table and field names go straight into the SQL text built by
                ' BasicCodeTable, so they must match the database names exactly.
                strIDName = "DepartmentID"
                strTableName = "DepartmentCodeTable"
                strFieldName = "DepartmentCode"
                strSettingRoot = "Department"
                strReportName = "Department Code List"
                TutorialText = My.Resources.Tutorial_DepartmentCode
            Case "License Code Table"
                Text = clsFormNames.LicenseTypeCodeTable
                strSortOrder = clsFormLabels.LicenseTypeCode.Replace(":", "").ToUpper
                strLabelCode = clsFormLabels.LicenseTypeCode
                strIDName = "LicenseTypeID"
                strTableName = "LicenseTypeCodeTable"
                strFieldName = "LicenseTypeCode"
                strSettingRoot = "LicenseType"
                strReportName = "License Code List"
                TutorialText = My.Resources.Tutorial_LicenseType
            Case "Manufacturer Code Table"
                Text = clsFormNames.ManufacturerCodeTable
                strSortOrder = clsFormLabels.ManufacturerCode.Replace(":", "").ToUpper
                strLabelCode = clsFormLabels.ManufacturerCode
                strIDName = "ManufacturerID"
                strTableName = "ManufacturerCodeTable"
                strFieldName = "ManufacturerCode"
                strSettingRoot = "Manufacturer"
                strReportName = "Manufacturer Code List"
                TutorialText = My.Resources.Tutorial_Manufacturer
            Case "Tax Code Table"
                Text = clsFormNames.TaxCodeTable
                strSortOrder = clsFormLabels.TaxCode.Replace(":", "").ToUpper
                strLabelCode = clsFormLabels.TaxCode
                strIDName = "TaxID"
                strTableName = "TaxCodeTable"
                strFieldName = "TaxCode"
                strSettingRoot = "Tax"
                strReportName = "Tax Code List"
                TutorialText = My.Resources.Tutorial_TaxCode
            Case "Unit Status Code Table"
                Text = clsFormNames.UnitStatusCodeTable
                strSortOrder = clsFormLabels.UnitStatus.Replace(":", "").ToUpper
                strLabelCode = clsFormLabels.UnitStatus
                strIDName = "UnitStatusID"
                strTableName = "UnitStatusCodeTable"
                strFieldName = "UnitStatusCode"
                strSettingRoot = "UnitStatus"
                strReportName = "Unit Status Code List"
                TutorialText = My.Resources.Tutorial_UnitStatusCode
            ' An unrecognised Name closes the form and leaves the table and column fields empty.
            Case Else
                Close()
        End Select

    End Sub
End Class
