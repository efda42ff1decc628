''' <summary>
''' Produces an employee listing through a Crystal Reports base class by picking one of four layouts
''' from the sort order (employee, department or location code) and the level (summary or detail).
''' The GetReport handler creates the chosen layout and hands it to crReport. The GetSQLCommand
''' handler builds the matching query. The FormatReport handler writes heading text into the page
''' header of that same layout. The format routines read the layout fields that only GetReport
''' fills, so GetReport must have run with the same sort order and level before FormatReport, or the
''' field it reads is Nothing.
''' </summary>
Public Class EmployeeCodeReportClass
    Inherits FuelStdReport.ReportClass

#Region "Declarations"
    ''' <summary>
    ''' Only one of these four fields is set per run, by GetReport, and the matching FormatEmploy
    ''' routine reads its Section1 and Section2.
    ''' </summary>
    Private rptEmployeeSummary As EMPLOY01
    Private rptEmployeeDetail As EMPLOY02
    Private rptGroupSummary As EMPLOY03
    Private rptGroupDetail As EMPLOY04
#End Region

#Region "Event Handlers"
    ''' <summary>
    ''' Department and location orders share the grouped layouts (EMPLOY03/04), and any other order
    ''' uses the plain employee layouts (EMPLOY01/02). Detail is tested here while GetReport tests
    ''' Summary, so the two handlers pick the same layout only when the level is one of those two
    ''' values.
    ''' </summary>
    Private Sub EmployeeCodeReportClass_FormatReport() Handles MyClass.FormatReport
        Select Case CurrentSortOrder
            Case clsSortOrders.DepartmentCode(), clsSortOrders.LocationCode()
                Select Case CurrentReportLevel
                    Case clsReportFormLabels.Detail()
                        FormatEmploy04()
                    Case Else
                        FormatEmploy03()
                End Select

            Case Else
                Select Case CurrentReportLevel
                    Case clsReportFormLabels.Detail()
                        FormatEmploy02()
                    Case Else
                        FormatEmploy01()
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Each call creates a fresh layout instance. The typed field and crReport then point at that
    ''' one object, so headings set later through the field's sections land in the report held by
    ''' crReport.
    ''' </summary>
    Private Sub EmployeeCodeReportClass_GetReport() Handles MyClass.GetReport
        Select Case CurrentSortOrder
            Case clsSortOrders.DepartmentCode(), clsSortOrders.LocationCode()
                Select Case CurrentReportLevel
                    Case clsReportFormLabels.Summary()
                        rptGroupSummary = New EMPLOY03
                        crReport = rptGroupSummary

                    Case Else
                        rptGroupDetail = New EMPLOY04
                        crReport = rptGroupDetail

                End Select
            Case Else
                Select Case CurrentReportLevel
                    Case clsReportFormLabels.Summary()
                        rptEmployeeSummary = New EMPLOY01
                        crReport = rptEmployeeSummary

                    Case Else
                        rptEmployeeDetail = New EMPLOY02
                        crReport = rptEmployeeDetail

                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Builds the complete query text in SQLCommand from the sort order, FirstCode, LastCode,
    ''' ActiveOnly and ConnectionClass.SystemID.
    ''' </summary>
    Private Sub EmployeeCodeReportClass_GetSQLCommand() Handles MyClass.GetSQLCommand
        Dim sOrderBy As String = Space(0)

        ' Every sort order aliases its grouping field as GroupCode, so all layouts can bind to one
        ' column name. For employee code order, GroupCode simply repeats EmployeeCode.
        Select Case CurrentSortOrder
            Case clsSortOrders.DepartmentCode()
                sOrderBy = "DepartmentCodeTable.DepartmentCode AS GroupCode,  "
            Case clsSortOrders.LocationCode()
                sOrderBy = "LocationCodeTable.LocationCode AS GroupCode,  "
            Case Else
                sOrderBy = "EmployeeMasterTable.EmployeeCode AS GroupCode,  "
        End Select

        ' Both joins are inner joins, so an employee whose DepartmentID or LocationID has no
        ' matching code row is left out of every version of the report. Name is built as
        ' "LastName, FirstName".
        SQLCommand = "Select " & sOrderBy & "EmployeeMasterTable.EmployeeID, EmployeeMasterTable.SystemID, EmployeeMasterTable.EmployeeCode, EmployeeMasterTable.ActiveEmployee, EmployeeMasterTable.EmployeeNumber, EmployeeMasterTable.FirstName, EmployeeMasterTable.MiddleInitial, EmployeeMasterTable.LastName, EmployeeMasterTable.LastName + ', ' + EmployeeMasterTable.FirstName AS Name, EmployeeMasterTable.Title, EmployeeMasterTable.Address, EmployeeMasterTable.City, EmployeeMasterTable.State, EmployeeMasterTable.PostalCode, EmployeeMasterTable.Country, EmployeeMasterTable.EmergencyContact, EmployeeMasterTable.EmergencyPhone, EmployeeMasterTable.HomePhone, EmployeeMasterTable.WorkPhone, EmployeeMasterTable.PhoneExtension, EmployeeMasterTable.CellPhone, EmployeeMasterTable.PagerPhone, EmployeeMasterTable.EMail, EmployeeMasterTable.DepartmentID, EmployeeMasterTable.LocationID, EmployeeMasterTable.SocialSecurityNumber, EmployeeMasterTable.Notes, EmployeeMasterTable.BirthDate, EmployeeMasterTable.DateHired, EmployeeMasterTable.DateTerminated, DepartmentCodeTable.DepartmentCode, LocationCodeTable.LocationCode FROM EmployeeMasterTable Inner Join DepartmentCodeTable ON EmployeeMasterTable.DepartmentID = DepartmentCodeTable.DepartmentID Inner Join LocationCodeTable ON EmployeeMasterTable.LocationID = LocationCodeTable.LocationID "
        ' Limits rows to the current system. The clause ends with AND, so exactly one range
        ' condition must follow, which the Case Else below guarantees.
        SQLCommand = SQLCommand & " Where (EmployeeMasterTable.SystemID = " & ConnectionClass.SystemID & ") AND "
        ' The code range is inclusive and compared as text. With FirstCode "A" and LastCode "C",
        ' "B100" is included but "C100" is not, since it sorts after "C". If FirstCode sorts after
        ' LastCode, no rows come back. Doubling single quotes keeps a code such as O'Neil inside
        ' its literal as 'O''Neil'.
        Select Case CurrentSortOrder
            Case clsSortOrders.DepartmentCode()
                SQLCommand = SQLCommand & "(DepartmentCodeTable.DepartmentCode Between '" & Replace(FirstCode, "'", "''") _
                    & "' AND '" & Replace(LastCode, "'", "''") & "') "

            Case clsSortOrders.LocationCode()
                SQLCommand = SQLCommand & "(LocationCodeTable.LocationCode Between '" & Replace(FirstCode, "'", "''") _
                    & "' AND '" & Replace(LastCode, "'", "''") & "') "

            Case Else
                SQLCommand = SQLCommand & "(EmployeeMasterTable.EmployeeCode Between '" & Replace(FirstCode, "'", "''") _
                    & "' AND '" & Replace(LastCode, "'", "''") & "') "

        End Select

        ' This optional filter starts with its own AND because the range condition above already
        ' closed the Where clause.
        If ActiveOnly = True Then
            SQLCommand = SQLCommand & " AND (EmployeeMasterTable.ActiveEmployee = 1) "
        End If

        ' Grouped orders sort by the group code first and then by employee code, so employees
        ' appear in code order inside each department or location.
        Select Case CurrentSortOrder
            Case clsSortOrders.DepartmentCode()
                SQLCommand = SQLCommand & " Order By DepartmentCodeTable.DepartmentCode, EmployeeMasterTable.EmployeeCode;"

            Case clsSortOrders.LocationCode()
                SQLCommand = SQLCommand & " Order By LocationCodeTable.LocationCode, EmployeeMasterTable.EmployeeCode;"

            Case Else
                SQLCommand = SQLCommand & " Order By EmployeeMasterTable.EmployeeCode;"

        End Select
    End Sub
#End Region

    ''' <summary>
    ''' With no further settings, the report is the employee-code summary: GetReport builds EMPLOY01
    ''' and the query filters and sorts on EmployeeCode.
    ''' </summary>
    Public Sub New()
        CurrentSortOrder = clsSortOrders.EmployeeCode()
        CurrentReportLevel = clsReportFormLabels.Summary()
    End Sub

#Region "Format Report Sections - Sort Order: Employee Code"
    ''' <summary>
    ''' Points the base ReportHeader and PageHeader at sections 1 and 2 of the summary layout and
    ''' sets the title. It then runs the base header formatting before filling in column headings.
    ''' Each Item name must match a text object in EMPLOY01.
    ''' </summary>
    Private Sub FormatEmploy01()
        ReportHeader = rptEmployeeSummary.Section1
        PageHeader = rptEmployeeSummary.Section2

        ReportTitleText = clsReportNames.SummaryEmployeeList()

        Format_ReportHeader()
        Format_PageHeader()

        ' Each heading is looked up by object name in the page header and its text is replaced.
        ' The same variable is reused for every object.
        Dim oText As CrystalDecisions.CrystalReports.Engine.TextObject

        oText = PageHeader.ReportObjects.Item("rptEmployeeCode")
        oText.Text = clsCrystalReportColumns.EmployeeCode()

        oText = PageHeader.ReportObjects.Item("rptActive")
        oText.Text = clsCrystalReportColumns.Active()

        oText = PageHeader.ReportObjects.Item("rptName")
        oText.Text = clsCrystalReportColumns.EmployeeName()

        oText = PageHeader.ReportObjects.Item("rptEmployeeNumber")
        oText.Text = clsCrystalReportColumns.EmployeeNumber()

        oText = PageHeader.ReportObjects.Item("rptCount")
        oText.Text = clsCrystalReportLabels.Count()

    End Sub

    ''' <summary>
    ''' The detail counterpart of FormatEmploy01 works on EMPLOY02 and fills many more headings.
    ''' Here the employee number heading comes from clsCrystalReportLabels rather than
    ''' clsCrystalReportColumns.
    ''' </summary>
    Private Sub FormatEmploy02()
        ReportHeader = rptEmployeeDetail.Section1
        PageHeader = rptEmployeeDetail.Section2

        ReportTitleText = clsReportNames.DetailEmployeeList()

        Format_ReportHeader()
        Format_PageHeader()

        Dim oText As CrystalDecisions.CrystalReports.Engine.TextObject

        oText = PageHeader.ReportObjects.Item("rptEmployeeCode")
        oText.Text = clsCrystalReportColumns.EmployeeCode()

        oText = PageHeader.ReportObjects.Item("rptActive")
        oText.Text = clsCrystalReportColumns.Active()

        oText = PageHeader.ReportObjects.Item("rptName")
        oText.Text = clsCrystalReportColumns.EmployeeName()

        oText = PageHeader.ReportObjects.Item("rptTitle")
        oText.Text = clsCrystalReportLabels.EmployeeTitle()

        oText = PageHeader.ReportObjects.Item("rptAddress")
        oText.Text = clsCrystalReportLabels.Address()

        oText = PageHeader.ReportObjects.Item("rptCountry")
        oText.Text = clsCrystalReportLabels.Country()

        oText = PageHeader.ReportObjects.Item("rptEmergencyContact")
        oText.Text = clsCrystalReportLabels.EmergencyContact()

        oText = PageHeader.ReportObjects.Item("rptEmergencyNumber")
        oText.Text = clsCrystalReportLabels.EmergencyNumber()

        oText = PageHeader.ReportObjects.Item("rptEmail")
        oText.Text = clsCrystalReportLabels.Email()

        oText = PageHeader.ReportObjects.Item("rptDepartment")
        oText.Text = clsCrystalReportLabels.Department()

        oText = PageHeader.ReportObjects.Item("rptLocation")
        oText.Text = clsCrystalReportLabels.Location()

        ' In the detail layout, this heading text comes from the labels class, unlike the summary
        ' layout.
        oText = PageHeader.ReportObjects.Item("rptEmployeeNumber")
        oText.Text = clsCrystalReportLabels.EmployeeNumber()

        oText = PageHeader.ReportObjects.Item("rptWorkNumber")
        oText.Text = clsCrystalReportLabels.WorkNumber()

        oText = PageHeader.ReportObjects.Item("rptExtension")
        oText.Text = clsCrystalReportLabels.Extension()

        oText = PageHeader.ReportObjects.Item("rptHomeNumber")
        oText.Text = clsCrystalReportLabels.HomeNumber()

        oText = PageHeader.ReportObjects.Item("rptCellNumber")
        oText.Text = clsCrystalReportLabels.CellNumber()

        oText = PageHeader.ReportObjects.Item("rptSocSecNumber")
        oText.Text = clsCrystalReportLabels.SocSecNumber()

        oText = PageHeader.ReportObjects.Item("rptBirthDate")
        oText.Text = clsCrystalReportLabels.BirthDate()

        oText = PageHeader.ReportObjects.Item("rptDateHired")
        oText.Text = clsCrystalReportLabels.DateHired()

        oText = PageHeader.ReportObjects.Item("rptDateTerminated")
        oText.Text = clsCrystalReportLabels.DateTerminated()

        ' The count heading is the last one set, after all the detail field headings.
        oText = PageHeader.ReportObjects.Item("rptCount")
        oText.Text = clsCrystalReportLabels.Count()

    End Sub
#End Region

#Region "Format Report Sections - Sort Order:Department Code, Location Code"
    ''' <summary>
    ''' The grouped summary layout differs from FormatEmploy01 by a group label heading and a second
    ''' count heading.
    ''' </summary>
    Private Sub FormatEmploy03()
        Dim sTitle As String = Space(0)

        ReportHeader = rptGroupSummary.Section1
        PageHeader = rptGroupSummary.Section2

        ReportTitleText = clsReportNames.SummaryEmployeeList()

        Format_ReportHeader()
        Format_PageHeader()

        ' Any order other than DepartmentCode gets the Location label. FormatReport calls this
        ' routine only for department or location order, so in practice that means location.
        If CurrentSortOrder = clsSortOrders.DepartmentCode() Then
            sTitle = clsCrystalReportLabels.Department()
        Else
            sTitle = clsCrystalReportLabels.Location()
        End If
        Dim oText As CrystalDecisions.CrystalReports.Engine.TextObject

        ' The group label heading names whichever field the rows are grouped by.
        oText = PageHeader.ReportObjects.Item("rptGroupLabel")
        oText.Text = sTitle

        oText = PageHeader.ReportObjects.Item("rptEmployeeCode")
        oText.Text = clsCrystalReportColumns.EmployeeCode()

        oText = PageHeader.ReportObjects.Item("rptActive")
        oText.Text = clsCrystalReportColumns.Active()

        oText = PageHeader.ReportObjects.Item("rptName")
        oText.Text = clsCrystalReportColumns.EmployeeName()

        oText = PageHeader.ReportObjects.Item("rptEmployeeNumber")
        oText.Text = clsCrystalReportColumns.EmployeeNumber()

        oText = PageHeader.ReportObjects.Item("rptCount")
        oText.Text = clsCrystalReportLabels.Count()

        ' The group count and the overall count both use the same Count label.
        oText = PageHeader.ReportObjects.Item("rptGroupCount")
        oText.Text = clsCrystalReportLabels.Count()

    End Sub

    ''' <summary>
    ''' The grouped detail layout combines the FormatEmploy02 headings with the group label and
    ''' group count of FormatEmploy03, all applied to EMPLOY04.
    ''' </summary>
    Private Sub FormatEmploy04()
        Dim sTitle As String = Space(0)

        ReportHeader = rptGroupDetail.Section1
        PageHeader = rptGroupDetail.Section2

        ReportTitleText = clsReportNames.DetailEmployeeList()

        Format_ReportHeader()
        Format_PageHeader()

        ' As in FormatEmploy03, only department order gets the Department label; location order
        ' falls to the Else branch.
        If CurrentSortOrder = clsSortOrders.DepartmentCode() Then
            sTitle = clsCrystalReportLabels.Department()
        Else
            sTitle = clsCrystalReportLabels.Location()
        End If

        Dim oText As CrystalDecisions.CrystalReports.Engine.TextObject

        oText = PageHeader.ReportObjects.Item("rptGroupLabel")
        oText.Text = sTitle

        oText = PageHeader.ReportObjects.Item("rptEmployeeCode")
        oText.Text = clsCrystalReportColumns.EmployeeCode()

        oText = PageHeader.ReportObjects.Item("rptActive")
        oText.Text = clsCrystalReportColumns.Active()

        oText = PageHeader.ReportObjects.Item("rptName")
        oText.Text = clsCrystalReportColumns.EmployeeName()

        oText = PageHeader.ReportObjects.Item("rptTitle")
        oText.Text = clsCrystalReportLabels.EmployeeTitle()

        oText = PageHeader.ReportObjects.Item("rptAddress")
        oText.Text = clsCrystalReportLabels.Address()

        oText = PageHeader.ReportObjects.Item("rptCountry")
        oText.Text = clsCrystalReportLabels.Country()

        oText = PageHeader.ReportObjects.Item("rptEmergencyContact")
        oText.Text = clsCrystalReportLabels.EmergencyContact()

        oText = PageHeader.ReportObjects.Item("rptEmergencyNumber")
        oText.Text = clsCrystalReportLabels.EmergencyNumber()

        oText = PageHeader.ReportObjects.Item("rptEmail")
        oText.Text = clsCrystalReportLabels.Email()

        oText = PageHeader.ReportObjects.Item("rptDepartment")
        oText.Text = clsCrystalReportLabels.Department()

        oText = PageHeader.ReportObjects.Item("rptLocation")
        oText.Text = clsCrystalReportLabels.Location()

        oText = PageHeader.ReportObjects.Item("rptEmployeeNumber")
        oText.Text = clsCrystalReportLabels.EmployeeNumber()

        oText = PageHeader.ReportObjects.Item("rptWorkNumber")
        oText.Text = clsCrystalReportLabels.WorkNumber()

        oText = PageHeader.ReportObjects.Item("rptExtension")
        oText.Text = clsCrystalReportLabels.Extension()

        oText = PageHeader.ReportObjects.Item("rptHomeNumber")
        oText.Text = clsCrystalReportLabels.HomeNumber()

        oText = PageHeader.ReportObjects.Item("rptCellNumber")
        oText.Text = clsCrystalReportLabels.CellNumber()

        oText = PageHeader.ReportObjects.Item("rptSocSecNumber")
        oText.Text = clsCrystalReportLabels.SocSecNumber()

        oText = PageHeader.ReportObjects.Item("rptBirthDate")
        oText.Text = clsCrystalReportLabels.BirthDate()

        oText = PageHeader.ReportObjects.Item("rptDateHired")
        oText.Text = clsCrystalReportLabels.DateHired()

        oText = PageHeader.ReportObjects.Item("rptDateTerminated")
        oText.Text = clsCrystalReportLabels.DateTerminated()

        ' Both count headings get the same label text. The group count is set before the overall
        ' count here, the reverse of FormatEmploy03, which does not affect the result.
        oText = PageHeader.ReportObjects.Item("rptGroupCount")
        oText.Text = clsCrystalReportLabels.Count()

        oText = PageHeader.ReportObjects.Item("rptCount")
        oText.Text = clsCrystalReportLabels.Count()

    End Sub
#End Region

End Class
