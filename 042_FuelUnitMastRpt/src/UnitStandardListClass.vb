' Produces the unit master list report in one of four layouts, chosen by the current sort order.
' The GetReport handler creates the matching report object and gives it to the base class as
' crReport. The GetSQLCommand handler builds a query whose columns, range filter and row order
' follow the same sort order. The FormatReport handler then recaptions the page header of the
' object that was created. For every layout, summary and detail runs differ only in some captions
' and in one section that summary runs suppress. Sort order, report level, code range and the
' active-only flag are inherited members, so each handler reads them instead of taking parameters.
Imports FuelStdReport

''' <summary>
''' Relies on the base class to raise GetReport, GetSQLCommand and FormatReport. It also relies on
''' the base to supply CurrentSortOrder, CurrentReportLevel, FirstCode, LastCode and ActiveOnly, and
''' to consume crReport, SQLCommand, ReportTitleText and the header sections set here.
''' </summary>
Public Class UnitStandardListClass
    Inherits FuelStdReport.ReportClass

    ''' <summary>
    ''' Only the field for the current sort order is created, in the GetReport handler; the other
    ''' three stay Nothing for that run. The formatting routine for that sort order reads the
    ''' field's sections, so the two sort-order selections must stay in step or a Nothing reference
    ''' is hit.
    ''' </summary>
    Private rptUnitListByCode As UNIT01
    Private rptUnitListByGroup As UNIT02
    Private rptUnitListByLocationDepartment As UNIT03
    Private rptUnitListByVINNumber As UNIT04

#Region " Report Formatting Routines "
    ' used to determine what fields to display.
    Private Sub UnitStandardListClass_FormatReport() Handles MyBase.FormatReport
        ' The grouping of sort orders must match the one in the GetReport handler, because each
        ' Format routine reads the report object that handler built. UnitID uses UNIT01, and the
        ' two-level DepartmentLocation and LocationDepartment orders use UNIT03. VinNumber and
        ' TagNumber use UNIT04. Every other order, such as ModelCode or TaxCode, falls through to
        ' the single-group UNIT02 layout.
        Select Case CurrentSortOrder
            Case clsSortOrders.UnitID()
                Format_Unit01()
            Case clsSortOrders.DepartmentLocation(), clsSortOrders.LocationDepartment()
                Format_Unit03()
            Case clsSortOrders.VinNumber(), clsSortOrders.TagNumber()
                Format_Unit04()
            Case Else
                Format_Unit02()
        End Select
    End Sub

    ' this format the fields for sort by code
    Private Sub Format_Unit01()
        ' Lays out the plain unit-code list, which has no group header. As in the other Format
        ' routines, the title joins three strings with single spaces: the unit-list name, the "by"
        ' label and the sort-order name.
        Dim TextObject As CrystalDecisions.CrystalReports.Engine.TextObject

        ReportTitleText = clsReportNames.UnitList() & " " & clsCrystalReportLabels.BY() & " " & clsSortOrders.UnitID()

        ' Section1 and Section2 are handed to the base as the report and page headers before the
        ' shared Format calls, because those calls act on whichever sections are currently
        ' assigned.
        ReportHeader = rptUnitListByCode.Section1
        PageHeader = rptUnitListByCode.Section2

        Call Format_ReportHeader()
        Call Format_PageHeader()

        ' Each caption is looked up by object name on the page header and used as a text object.
        ' These names must match objects that exist in the UNIT01 page header.
        TextObject = PageHeader.ReportObjects("lblUnitID")
        TextObject.Text = clsCrystalReportColumns.UnitID()

        TextObject = PageHeader.ReportObjects("lblActive")
        TextObject.Text = clsCrystalReportColumns.Active()

        ' Both levels set the department and model captions. The department caption reads
        ' Department in summary runs and DepartmentLocation in detail runs, and only summary runs
        ' suppress a section.
        If CurrentReportLevel = clsReportFormLabels.Summary() Then
            ' if we are doing a summary report then we don't want to display location and employee codes.
            TextObject = PageHeader.ReportObjects("lblDepartmentCode")
            TextObject.Text = clsCrystalReportColumns.Department()

            TextObject = PageHeader.ReportObjects("lblModelCode")
            TextObject.Text = clsCrystalReportColumns.ModelCode()

            ' Setting EnableSuppress on the section at index 3 of this report's definition keeps
            ' that section from printing for the whole run.
            rptUnitListByCode.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
        Else
            TextObject = PageHeader.ReportObjects("lblDepartmentCode")
            TextObject.Text = clsCrystalReportColumns.DepartmentLocation()

            TextObject = PageHeader.ReportObjects("lblModelCode")
            TextObject.Text = clsCrystalReportColumns.ModelCode()
        End If

        TextObject = PageHeader.ReportObjects("lblModelYear")
        TextObject.Text = clsCrystalReportColumns.Year()

        ' rptCount is a text object that receives the Count label as its caption, not the counted
        ' value.
        TextObject = PageHeader.ReportObjects("rptCount")
        TextObject.Text = clsCrystalReportLabels.Count()
    End Sub

    ' this format the fields for all other sort ascending sort orders.
    Private Sub Format_Unit02()
        Dim TextObject As CrystalDecisions.CrystalReports.Engine.TextObject
        ' Four candidate captions are filled for each sort order. The level check further down
        ' decides which two of them are shown, so all four are prepared up front.
        Dim GroupTitle As String = Space(0)
        Dim Field1Text As String = Space(0)
        Dim Field2Text As String = Space(0)
        Dim Field3Text As String = Space(0)
        Dim Field4Text As String = Space(0)

        ' If a sort order is not listed here, the group title and captions stay empty, and this
        ' routine does not set ReportTitleText for it.
        Select Case CurrentSortOrder
            Case clsSortOrders.DepartmentCode()
                GroupTitle = clsCrystalReportLabels.Department()
                Field1Text = clsCrystalReportColumns.EmployeeCode()
                Field2Text = clsCrystalReportColumns.EmployeeLocation()
                Field3Text = clsCrystalReportColumns.ModelCode()
                Field4Text = clsCrystalReportColumns.ModelVin()
                ReportTitleText = clsReportNames.UnitList() & " " & clsCrystalReportLabels.BY() & " " & clsSortOrders.DepartmentCode()
            Case clsSortOrders.EmployeeCode()
                GroupTitle = clsCrystalReportLabels.EmployeeCode()
                Field1Text = clsCrystalReportColumns.Department()
                Field2Text = clsCrystalReportColumns.DepartmentLocation()
                Field3Text = clsCrystalReportColumns.ModelCode()
                Field4Text = clsCrystalReportColumns.ModelVin()
                ReportTitleText = clsReportNames.UnitList() & " " & clsCrystalReportLabels.BY() & " " & clsSortOrders.EmployeeCode()
            Case clsSortOrders.LocationCode()
                GroupTitle = clsCrystalReportLabels.LocationCode()
                Field1Text = clsCrystalReportColumns.Department()
                Field2Text = clsCrystalReportColumns.DepartmentEmployee()
                Field3Text = clsCrystalReportColumns.ModelCode()
                Field4Text = clsCrystalReportColumns.ModelVin()
                ReportTitleText = clsReportNames.UnitList() & " " & clsCrystalReportLabels.BY() & " " & clsSortOrders.LocationCode()
            Case clsSortOrders.ManufacturerCode()
                GroupTitle = clsCrystalReportLabels.Manufacturer()
                Field1Text = clsCrystalReportColumns.Department()
                Field2Text = clsCrystalReportColumns.DepartmentLocation()
                Field3Text = clsCrystalReportColumns.ModelCode()
                Field4Text = clsCrystalReportColumns.ModelVin()
                ReportTitleText = clsReportNames.UnitList() & " " & clsCrystalReportLabels.BY() & " " & clsSortOrders.ManufacturerCode()
            ' When grouping by model, the model column moves into the group header, so the third
            ' and fourth captions switch to employee columns. This mirrors the SQL, where Field3
            ' becomes the employee code for this order.
            Case clsSortOrders.ModelCode()
                GroupTitle = clsCrystalReportLabels.ModelCode()
                Field1Text = clsCrystalReportColumns.Department()
                Field2Text = clsCrystalReportColumns.DepartmentLocation()
                Field3Text = clsCrystalReportColumns.EmployeeCode()
                Field4Text = clsCrystalReportColumns.EmployeeVIN()
                ReportTitleText = clsReportNames.UnitList() & " " & clsCrystalReportLabels.BY() & " " & clsSortOrders.ModelCode()
            Case clsSortOrders.ModelYear()
                GroupTitle = clsCrystalReportLabels.Year()
                Field1Text = clsCrystalReportColumns.Department()
                Field2Text = clsCrystalReportColumns.DepartmentLocation()
                Field3Text = clsCrystalReportColumns.ModelCode()
                Field4Text = clsCrystalReportColumns.ModelVin()
                ReportTitleText = clsReportNames.UnitList() & " " & clsCrystalReportLabels.BY() & " " & clsSortOrders.ModelYear()
            Case clsSortOrders.TaxCode()
                GroupTitle = clsCrystalReportLabels.TaxCode()
                Field1Text = clsCrystalReportColumns.Department()
                Field2Text = clsCrystalReportColumns.DepartmentLocation()
                Field3Text = clsCrystalReportColumns.ModelCode()
                Field4Text = clsCrystalReportColumns.ModelVin()
                ReportTitleText = clsReportNames.UnitList() & " " & clsCrystalReportLabels.BY() & " " & clsSortOrders.TaxCode()
            Case clsSortOrders.UnitStatusCode()
                GroupTitle = clsCrystalReportLabels.UnitStatus()
                Field1Text = clsCrystalReportColumns.Department()
                Field2Text = clsCrystalReportColumns.DepartmentLocation()
                Field3Text = clsCrystalReportColumns.ModelCode()
                Field4Text = clsCrystalReportColumns.ModelVin()
                ReportTitleText = clsReportNames.UnitList() & " " & clsCrystalReportLabels.BY() & " " & clsSortOrders.UnitStatusCode()
        End Select


        ' UNIT02 is the single-group layout. Its sections must be assigned before the shared
        ' header formatting runs, as in the other routines.
        ReportHeader = rptUnitListByGroup.Section1
        PageHeader = rptUnitListByGroup.Section2

        Call Format_ReportHeader()
        Call Format_PageHeader()

        TextObject = PageHeader.ReportObjects("lblGroupName")
        TextObject.Text = GroupTitle

        TextObject = PageHeader.ReportObjects("lblUnitID")
        TextObject.Text = clsCrystalReportColumns.UnitID()

        TextObject = PageHeader.ReportObjects("lblActive")
        TextObject.Text = clsCrystalReportColumns.Active()

        ' The same two header objects serve both levels. Summary runs caption lblField1 and
        ' lblField3 with Field1Text and Field3Text, and detail runs use Field2Text and Field4Text.
        ' For DepartmentCode, that gives EmployeeCode and ModelCode in summary, and
        ' EmployeeLocation and ModelVin in detail.
        If CurrentReportLevel = clsReportFormLabels.Summary() Then
            ' if we are doing a summary report then we don't want to display location and employee codes.

            TextObject = PageHeader.ReportObjects("lblField1")
            TextObject.Text = Field1Text

            TextObject = PageHeader.ReportObjects("lblField3")
            TextObject.Text = Field3Text

            ' In this layout the suppressed section is at index 4, not 3 as in UNIT01 and UNIT04.
            rptUnitListByGroup.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True
        Else
            TextObject = PageHeader.ReportObjects("lblField1")
            TextObject.Text = Field2Text

            TextObject = PageHeader.ReportObjects("lblField3")
            TextObject.Text = Field4Text
        End If

        TextObject = PageHeader.ReportObjects("lblModelYear")
        TextObject.Text = clsCrystalReportColumns.Year()

        ' The group count and the overall count receive the same Count caption.
        TextObject = PageHeader.ReportObjects("rptGroupCount")
        TextObject.Text = clsCrystalReportLabels.Count()

        TextObject = PageHeader.ReportObjects("rptCount")
        TextObject.Text = clsCrystalReportLabels.Count()
    End Sub

    ' this format the fields for sort by department and sort by location 
    Private Sub Format_Unit03()
        Dim TextObject As CrystalDecisions.CrystalReports.Engine.TextObject
        Dim LocationTitle As String = Space(0) ' holds the title on the first group by
        Dim DepartmentTitle As String = Space(0) ' holds the title on the second group by
        Dim Field1Text As String = Space(0)
        Dim Field2Text As String = Space(0)
        Dim Field3Text As String = Space(0)

        ' The local names follow the location-then-department order, and for DepartmentLocation
        ' their contents are swapped. In both cases lblLocationCode captions the outer group and
        ' lblGroupName the inner one. That matches GroupCode1 and GroupCode2 in the query.
        Select Case CurrentSortOrder
            Case clsSortOrders.DepartmentLocation()
                ReportTitleText = clsReportNames.UnitList() & " " & clsCrystalReportLabels.BY() & " " & clsSortOrders.DepartmentLocation()
                LocationTitle = clsCrystalReportLabels.Department()
                DepartmentTitle = clsCrystalReportLabels.LocationCode()
            Case Else
                ReportTitleText = clsReportNames.UnitList() & " " & clsCrystalReportLabels.BY() & " " & clsSortOrders.LocationDepartment()
                LocationTitle = clsCrystalReportLabels.LocationCode()
                DepartmentTitle = clsCrystalReportLabels.Department()
        End Select

        Field1Text = clsCrystalReportColumns.EmployeeCode()
        Field2Text = clsCrystalReportColumns.ModelCode()
        Field3Text = clsCrystalReportColumns.ModelVin()
        ' UNIT03's own sections become the headers before the shared header formatting runs.
        ReportHeader = rptUnitListByLocationDepartment.Section1
        PageHeader = rptUnitListByLocationDepartment.Section2

        Call Format_ReportHeader()
        Call Format_PageHeader()

        TextObject = PageHeader.ReportObjects("lblLocationCode")
        TextObject.Text = LocationTitle

        TextObject = PageHeader.ReportObjects("lblGroupName")
        TextObject.Text = DepartmentTitle

        TextObject = PageHeader.ReportObjects("lblUnitID")
        TextObject.Text = clsCrystalReportColumns.UnitID()

        TextObject = PageHeader.ReportObjects("lblActive")
        TextObject.Text = clsCrystalReportColumns.Active()

        ' In summary runs, the employee and model captions are set and the section at index 5 is
        ' suppressed. Detail runs only recaption lblModelCode with the ModelVin label and leave
        ' lblEmployeeCode unchanged.
        If CurrentReportLevel = clsReportFormLabels.Summary() Then
            ' if we are doing a summary report then we don't want to display location and employee codes.
            TextObject = PageHeader.ReportObjects("lblEmployeeCode")
            TextObject.Text = clsCrystalReportColumns.EmployeeCode()

            TextObject = PageHeader.ReportObjects("lblModelCode")
            TextObject.Text = clsCrystalReportColumns.ModelCode()

            rptUnitListByLocationDepartment.ReportDefinition.Sections(5).SectionFormat.EnableSuppress = True
        Else
            TextObject = PageHeader.ReportObjects("lblModelCode")
            TextObject.Text = clsCrystalReportColumns.ModelVin()
        End If

        TextObject = PageHeader.ReportObjects("lblModelYear")
        TextObject.Text = clsCrystalReportColumns.Year()

        ' This layout carries two group counts, one per grouping level, plus the overall count.
        ' All three get the Count caption.
        TextObject = PageHeader.ReportObjects("rptGroupCount")
        TextObject.Text = clsCrystalReportLabels.Count()

        TextObject = PageHeader.ReportObjects("rptGroupCount2")
        TextObject.Text = clsCrystalReportLabels.Count()

        TextObject = PageHeader.ReportObjects("rptCount")
        TextObject.Text = clsCrystalReportLabels.Count()
    End Sub

    ' this format the fields for sort by Vin Number and tag number
    Private Sub Format_Unit04()
        Dim TextObject As CrystalDecisions.CrystalReports.Engine.TextObject

        ' FormatReport sends only VinNumber and TagNumber here. VinNumber gets its own title, and
        ' the Else branch therefore covers TagNumber.
        Select Case CurrentSortOrder
            Case clsSortOrders.VinNumber()
                ReportTitleText = clsReportNames.UnitList() & " " & clsCrystalReportLabels.BY() & " " & clsSortOrders.VinNumber()
            Case Else
                ReportTitleText = clsReportNames.UnitList() & " " & clsCrystalReportLabels.BY() & " " & clsSortOrders.TagNumber()
        End Select

        ReportHeader = rptUnitListByVINNumber.Section1
        PageHeader = rptUnitListByVINNumber.Section2

        Call Format_ReportHeader()
        Call Format_PageHeader()

        ' colGroupCode captions the grouping column with the VIN or tag label, using the same
        ' two-way choice as the title.
        Select Case CurrentSortOrder
            Case clsSortOrders.VinNumber()
                TextObject = PageHeader.ReportObjects("colGroupCode")
                TextObject.Text = clsCrystalReportColumns.VINNumber()
            Case Else
                TextObject = PageHeader.ReportObjects("colGroupCode")
                TextObject.Text = clsCrystalReportColumns.TagNumber()
        End Select


        TextObject = PageHeader.ReportObjects("lblUnitID")
        TextObject.Text = clsCrystalReportColumns.UnitID()

        TextObject = PageHeader.ReportObjects("lblActive")
        TextObject.Text = clsCrystalReportColumns.Active()

        ' Summary runs caption department and model and suppress the section at index 3. Detail
        ' runs caption DepartmentLocation, and lblModelCode carries the Model_Year caption.
        If CurrentReportLevel = clsReportFormLabels.Summary() Then
            ' if we are doing a summary report then we don't want to display location and employee codes.
            TextObject = PageHeader.ReportObjects("lblDepartmentCode")
            TextObject.Text = clsCrystalReportColumns.Department()

            TextObject = PageHeader.ReportObjects("lblModelCode")
            TextObject.Text = clsCrystalReportColumns.ModelCode()

            rptUnitListByVINNumber.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True
        Else
            TextObject = PageHeader.ReportObjects("lblDepartmentCode")
            TextObject.Text = clsCrystalReportColumns.DepartmentLocation()

            TextObject = PageHeader.ReportObjects("lblModelCode")
            TextObject.Text = clsCrystalReportColumns.Model_Year()
        End If

        TextObject = PageHeader.ReportObjects("rptCount")
        TextObject.Text = clsCrystalReportLabels.Count()
    End Sub

#End Region

#Region " SQL Routines"
    ''' <summary>
    ''' Creates a fresh report object each time the event fires and hands it to the base through
    ''' crReport. The class field keeps the same object so that the FormatReport handler can reach
    ''' its sections later. The sort-order mapping here must stay identical to the one in the
    ''' FormatReport handler.
    ''' </summary>
    Private Sub UnitStandardListClass_GetReport() Handles Me.GetReport
        Select Case CurrentSortOrder
            Case clsSortOrders.UnitID()
                rptUnitListByCode = New UNIT01
                crReport = rptUnitListByCode
            Case clsSortOrders.DepartmentLocation(), clsSortOrders.LocationDepartment()
                rptUnitListByLocationDepartment = New UNIT03
                crReport = rptUnitListByLocationDepartment
            Case clsSortOrders.VinNumber(), clsSortOrders.TagNumber()
                rptUnitListByVINNumber = New UNIT04
                crReport = rptUnitListByVINNumber
            Case Else
                rptUnitListByGroup = New UNIT02
                crReport = rptUnitListByGroup
        End Select
    End Sub

    Private Sub UnitStandardListClass_GetSQLCommand() Handles Me.GetSQLCommand
        ' Each column fragment below ends with a comma and a space, so the fragments can be
        ' concatenated straight into the select list. A fragment left empty adds nothing to it.
        Dim GroupCode As String = Space(0)
        Dim SubGroupCode As String = Space(0)
        Dim Field1 As String = Space(0)
        Dim Field2 As String = Space(0)
        Dim Field3 As String = Space(0)

        ' Single-level orders alias their group column as GroupCode. The two-level orders produce
        ' GroupCode1 for the outer group and GroupCode2 for the inner one. UnitID has no case
        ' here, so its query carries no group or Field columns at all.
        Select Case CurrentSortOrder
            Case clsSortOrders.DepartmentCode()
                GroupCode = "DepartmentCodeTable.DepartmentCode AS GroupCode, "
                Field1 = "EmployeeMasterTable.EmployeeCode AS Field1, "
                Field2 = "LocationCodeTable.LocationCode AS Field2, "
                Field3 = "ModelCodeTable.ModelCode AS Field3, "
            Case clsSortOrders.DepartmentLocation()
                GroupCode = "DepartmentCodeTable.DepartmentCode AS GroupCode1, "
                SubGroupCode = "LocationCodeTable.LocationCode AS GroupCode2, "
                Field1 = "EmployeeMasterTable.EmployeeCode AS Field1, "
                Field2 = "LocationCodeTable.LocationCode AS Field2, "
                Field3 = "ModelCodeTable.ModelCode AS Field3, "
            Case clsSortOrders.EmployeeCode()
                GroupCode = "EmployeeMasterTable.EmployeeCode AS GroupCode, "
                Field1 = "DepartmentCodeTable.DepartmentCode AS Field1, "
                Field2 = "LocationCodeTable.LocationCode AS Field2, "
                Field3 = "ModelCodeTable.ModelCode AS Field3, "
            Case clsSortOrders.LocationCode()
                GroupCode = "LocationCodeTable.LocationCode AS GroupCode, "
                Field1 = "DepartmentCodeTable.DepartmentCode AS Field1, "
                Field2 = "EmployeeMasterTable.EmployeeCode AS Field2, "
                Field3 = "ModelCodeTable.ModelCode AS Field3, "
            Case clsSortOrders.LocationDepartment()
                GroupCode = "LocationCodeTable.LocationCode AS GroupCode1, "
                SubGroupCode = "DepartmentCodeTable.DepartmentCode AS GroupCode2, "
                Field1 = "EmployeeMasterTable.EmployeeCode AS Field1, "
                Field2 = "LocationCodeTable.LocationCode AS Field2, "
                Field3 = "ModelCodeTable.ModelCode AS Field3, "
            Case clsSortOrders.ManufacturerCode()
                GroupCode = "ManufacturerCodeTable.ManufacturerCode AS GroupCode, "
                Field1 = "DepartmentCodeTable.DepartmentCode AS Field1, "
                Field2 = "LocationCodeTable.LocationCode AS Field2, "
                Field3 = "ModelCodeTable.ModelCode AS Field3, "
            ' With model as the group, Field3 becomes the employee code, matching the caption swap
            ' in Format_Unit02.
            Case clsSortOrders.ModelCode()
                GroupCode = "ModelCodeTable.ModelCode AS GroupCode, "
                Field1 = "DepartmentCodeTable.DepartmentCode AS Field1, "
                Field2 = "LocationCodeTable.LocationCode AS Field2, "
                Field3 = "EmployeeMasterTable.EmployeeCode AS Field3, "
            Case clsSortOrders.ModelYear()
                GroupCode = "UnitMasterTable.ModelYear AS GroupCode, "
                Field1 = "DepartmentCodeTable.DepartmentCode AS Field1, "
                Field2 = "LocationCodeTable.LocationCode AS Field2, "
                Field3 = "ModelCodeTable.ModelCode AS Field3, "
            Case clsSortOrders.TaxCode()
                GroupCode = "TaxCodeTable.TaxCode AS GroupCode, "
                Field1 = "DepartmentCodeTable.DepartmentCode AS Field1, "
                Field2 = "LocationCodeTable.LocationCode AS Field2, "
                Field3 = "ModelCodeTable.ModelCode AS Field3, "
            Case clsSortOrders.UnitStatusCode()
                GroupCode = "UnitStatusCodeTable.UnitStatusCode AS GroupCode, "
                Field1 = "DepartmentCodeTable.DepartmentCode AS Field1, "
                Field2 = "LocationCodeTable.LocationCode AS Field2, "
                Field3 = "ModelCodeTable.ModelCode AS Field3, "
            Case clsSortOrders.VinNumber()
                GroupCode = "UnitMasterTable.VINNumber AS GroupCode, "
                Field1 = "DepartmentCodeTable.DepartmentCode AS Field1, "
                Field2 = "LocationCodeTable.LocationCode AS Field2, "
                Field3 = "ModelCodeTable.ModelCode AS Field3, "
            Case clsSortOrders.TagNumber()
                GroupCode = "UnitMasterTable.TagNumber AS GroupCode, "
                Field1 = "DepartmentCodeTable.DepartmentCode AS Field1, "
                Field2 = "LocationCodeTable.LocationCode AS Field2, "
                Field3 = "ModelCodeTable.ModelCode AS Field3, "
        End Select

        ' The fixed part of the select list always includes the unit columns plus the status,
        ' model, department, location, employee, manufacturer and tax codes, whatever the sort
        ' order. Every join is INNER, so a unit without a matching row in any of the seven lookup
        ' tables is left out of the report.
        SQLCommand = _
            "Select UnitMasterTable.UnitID, " & _
            GroupCode & _
            SubGroupCode & _
            Field1 & _
            Field2 & _
            Field3 & _
            "UnitMasterTable.UnitCode, " & _
            "UnitMasterTable.Active, " & _
            "UnitMasterTable.VINNumber, " & _
            "UnitMasterTable.TagNumber, " & _
            "UnitMasterTable.LastOdometer, " & _
            "UnitMasterTable.LastHourMeter, " & _
            "UnitMasterTable.LastOtherMeter, " & _
            "UnitStatusCodeTable.UnitStatusCode, " & _
            "ModelCodeTable.ModelCode, " & _
            "UnitMasterTable.ModelYear, " & _
            "DepartmentCodeTable.DepartmentCode, " & _
            "LocationCodeTable.LocationCode, " & _
            "EmployeeMasterTable.EmployeeCode, " & _
            "ManufacturerCodeTable.ManufacturerCode, " & _
            "TaxCodeTable.TaxCode " & _
            "FROM UnitMasterTable " & _
            "INNER JOIN UnitStatusCodeTable ON UnitMasterTable.UnitStatusID = UnitStatusCodeTable.UnitStatusID " & _
            "INNER JOIN DepartmentCodeTable ON UnitMasterTable.DepartmentID = DepartmentCodeTable.DepartmentID " & _
            "INNER JOIN ManufacturerCodeTable ON UnitMasterTable.ManufacturerID = ManufacturerCodeTable.ManufacturerID " & _
            "INNER JOIN ModelCodeTable ON UnitMasterTable.ModelID = ModelCodeTable.ModelID " & _
            "INNER JOIN LocationCodeTable ON UnitMasterTable.LocationID = LocationCodeTable.LocationID " & _
            "INNER JOIN EmployeeMasterTable ON UnitMasterTable.EmployeeID = EmployeeMasterTable.EmployeeID " & _
            "INNER JOIN TaxCodeTable ON UnitMasterTable.TaxID = TaxCodeTable.TaxID "

        ' The WHERE clause is left ending in AND. The range Select below always completes it,
        ' because its Case Else catches every order not listed. SystemID is inserted without
        ' quotes.
        SQLCommand = _
            SQLCommand & _
            "WHERE (UnitMasterTable.SystemID = " & ConnectionClass.SystemID & ") AND "

        ' quotes in the code range are doubled so they stay inside the SQL literals.
        Dim SafeFirstCode As String = Replace(FirstCode, "'", "''")
        ' For example, a FirstCode of O'NEIL becomes O''NEIL, which SQL reads back as O'NEIL
        ' inside the quotes.
        Dim SafeLastCode As String = Replace(LastCode, "'", "''")

        ' unit code, department code, employee code, location code, manufacturer code, model code, tax code, and whether to add the active flag.
        Select Case CurrentSortOrder
            ' BETWEEN includes both ends: on a department sort with a range of 100 to 200,
            ' departments 100 and 200 are both listed. The two-level orders filter on their outer
            ' group only, so DepartmentLocation filters on department and LocationDepartment on
            ' location.
            Case clsSortOrders.DepartmentCode(), clsSortOrders.DepartmentLocation()
                SQLCommand = SQLCommand & _
                    "(DepartmentCodeTable.DepartmentCode Between '" & SafeFirstCode & "' AND '" & SafeLastCode & "') "
            Case clsSortOrders.EmployeeCode()
                SQLCommand = SQLCommand & _
                   "(EmployeeMasterTable.EmployeeCode Between '" & SafeFirstCode & "' AND '" & SafeLastCode & "') "
            Case clsSortOrders.LocationCode(), clsSortOrders.LocationDepartment()
                SQLCommand = SQLCommand & _
                    "(LocationCodeTable.LocationCode Between '" & SafeFirstCode & "' AND '" & SafeLastCode & "') "
            Case clsSortOrders.ManufacturerCode()
                SQLCommand = SQLCommand & _
                    "(ManufacturerCodeTable.ManufacturerCode Between '" & SafeFirstCode & "' AND '" & SafeLastCode & "') "
            Case clsSortOrders.ModelCode()
                SQLCommand = SQLCommand & _
                    "(ModelCodeTable.ModelCode Between '" & SafeFirstCode & "' AND '" & SafeLastCode & "') "
            ' The model-year range is passed as quoted literals, in the same form as the code
            ' columns.
            Case clsSortOrders.ModelYear()
                SQLCommand = SQLCommand & _
                    "(UnitMasterTable.ModelYear Between '" & SafeFirstCode & "' AND '" & SafeLastCode & "') "
            Case clsSortOrders.TaxCode()
                SQLCommand = SQLCommand & _
                    "(TaxCodeTable.TaxCode Between '" & SafeFirstCode & "' AND '" & SafeLastCode & "') "
            Case clsSortOrders.VinNumber()
                SQLCommand = SQLCommand & _
                    "(UnitMasterTable.VINNumber Between '" & SafeFirstCode & "' AND '" & SafeLastCode & "') "
            Case clsSortOrders.TagNumber()
                SQLCommand = SQLCommand & _
                    "(UnitMasterTable.TagNumber Between '" & SafeFirstCode & "' AND '" & SafeLastCode & "') "
            Case clsSortOrders.UnitStatusCode()
                SQLCommand = SQLCommand & _
                    "(UnitStatusCodeTable.UnitStatusCode Between '" & SafeFirstCode & "' AND '" & SafeLastCode & "') "
            ' UnitID, and any sort order not listed above, filters on UnitCode.
            Case Else
                SQLCommand = SQLCommand & _
                    "(UnitMasterTable.UnitCode Between '" & SafeFirstCode & "' AND '" & SafeLastCode & "') "
        End Select


        ' The active filter joins the WHERE clause with its own AND after the range condition.
        ' When ActiveOnly is False, every unit in the range is listed whatever its Active flag.
        If ActiveOnly = True Then
            SQLCommand = SQLCommand & _
                "AND (UnitMasterTable.Active = 1) "
        End If

        ' Grouped orders sort by their group columns first and then by UnitCode, so rows come out
        ' grouped by the same columns the GroupCode aliases carry, with units in code order inside
        ' each group. For DepartmentCode with range 100 to 200 and ActiveOnly set, the tail reads:
        ' AND (DepartmentCodeTable.DepartmentCode Between '100' AND '200') AND
        ' (UnitMasterTable.Active = 1) Order By DepartmentCodeTable.DepartmentCode,
        ' UnitMasterTable.UnitCode;
        Select Case CurrentSortOrder
            Case clsSortOrders.DepartmentCode()
                SQLCommand = SQLCommand & _
                    "Order By DepartmentCodeTable.DepartmentCode, UnitMasterTable.UnitCode;"
            ' Two-level orders sort by both group columns in outer-then-inner order. This matches
            ' the GroupCode1 and GroupCode2 aliases set above for the same order.
            Case clsSortOrders.DepartmentLocation()
                SQLCommand = SQLCommand & _
                    "Order By DepartmentCodeTable.DepartmentCode, LocationCodeTable.LocationCode, UnitMasterTable.UnitCode;"
            Case clsSortOrders.EmployeeCode()
                SQLCommand = SQLCommand & _
                    "Order By EmployeeMasterTable.EmployeeCode, UnitMasterTable.UnitCode;"
            Case clsSortOrders.LocationCode()
                SQLCommand = SQLCommand & _
                    "Order By LocationCodeTable.LocationCode, UnitMasterTable.UnitCode;"
            Case clsSortOrders.LocationDepartment()
                SQLCommand = SQLCommand & _
                    "Order By LocationCodeTable.LocationCode, DepartmentCodeTable.DepartmentCode, UnitMasterTable.UnitCode;"
            Case clsSortOrders.ManufacturerCode()
                SQLCommand = SQLCommand & _
                    "Order By ManufacturerCodeTable.ManufacturerCode, UnitMasterTable.UnitCode;"
            Case clsSortOrders.ModelCode()
                SQLCommand = SQLCommand & _
                    "Order By ModelCodeTable.ModelCode, UnitMasterTable.UnitCode;"
            Case clsSortOrders.ModelYear()
                SQLCommand = SQLCommand & _
                    "Order By UnitMasterTable.ModelYear, UnitMasterTable.UnitCode;"
            Case clsSortOrders.TaxCode()
                SQLCommand = SQLCommand & _
                    "Order By TaxCodeTable.TaxCode, UnitMasterTable.UnitCode;"
            Case clsSortOrders.VinNumber()
                SQLCommand = SQLCommand & _
                    "Order By UnitMasterTable.VINNumber, UnitMasterTable.UnitCode;"
            Case clsSortOrders.TagNumber()
                SQLCommand = SQLCommand & _
                    "Order By UnitMasterTable.TagNumber, UnitMasterTable.UnitCode;"
            Case clsSortOrders.UnitStatusCode()
                SQLCommand = SQLCommand & _
                    "Order By UnitStatusCodeTable.UnitStatusCode, UnitMasterTable.UnitCode;"
            ' UnitID sorts by unit code alone, which matches the ungrouped UNIT01 layout. Any sort
            ' order not listed above also ends up here.
            Case Else
                SQLCommand = SQLCommand & _
                    "Order By UnitMasterTable.UnitCode;"
        End Select
    End Sub
#End Region

End Class
