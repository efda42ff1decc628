Option Strict Off
Option Explicit On

Imports System.Math

Imports Microsoft.VisualBasic
Imports FuelStringConstants.LabelStringClass
Imports FuelConnection.ConnectionClass
Imports FuelStdReport

Public Class CurrentMeterClass
    Inherits ReportClass

    Private rptUnitMeterList As UNITMETER01
    Private rptUnitMeterByGroup As UNITMETER02
    Private rptUnitMeterBy2Group As UNITMETER06
    Private crTextObject As CrystalDecisions.CrystalReports.Engine.TextObject


    '=========================================================================
    ' Name:  New()
    ' Class constructor
    '=========================================================================
    Sub New()
        MyBase.New()
    End Sub


    '=========================================================================
    ' Name:  CurrentMeterClass_InitializeClass()
    ' Sets the default report level and sort order
    '=========================================================================
    Private Sub CurrentMeterClass_InitializeClass() Handles Me.InitializeClass

        'default fields
        CurrentReportLevel = clsReportFormLabels.Summary
        CurrentSortOrder = clsCrystalReportColumns.UnitID

    End Sub


    '=========================================================================
    ' Name:  CurrentMeterClass_FormatReport()
    ' Formats the report that matches the current sort order
    '=========================================================================
    Private Sub CurrentMeterClass_FormatReport() Handles Me.FormatReport

        Select Case CurrentSortOrder
            Case Is = clsSortOrders.UnitID()
                Format_UnitMeterList()

            Case Is = clsSortOrders.DepartmentLocation, _
                     clsSortOrders.LocationDepartment
                Format_UnitMeterBy2Group()

            Case Else
                Format_UnitMeterByGroup()

        End Select

    End Sub


    '=========================================================================
    ' Name:  Format_UnitMeterList()
    ' Formats the headers of the unit list report
    '=========================================================================
    Private Sub Format_UnitMeterList()

        Dim sMeterType As String = Space(0)

        Select Case CurrentTypeReport
            Case Is = clsReportNames.CurrentOdometerList
                ReportTitleText = clsReportNames.CurrentOdometerList()
                sMeterType = clsCrystalReportColumns.Odometer()

            Case Is = clsReportNames.CurrentHourMeterList
                ReportTitleText = clsReportNames.CurrentHourMeterList()
                sMeterType = clsCrystalReportColumns.HourMeter()

            Case Is = clsReportNames.CurrentOtherMeterList
                ReportTitleText = clsReportNames.CurrentOtherMeterList()
                sMeterType = clsCrystalReportColumns.OtherMeter()

        End Select

        ReportTitleText = ReportTitleText & " " & clsCrystalReportLabels.BY & " " & clsSortOrders.UnitID
        ReportHeader = rptUnitMeterList.Section1
        PageHeader = rptUnitMeterList.Section2
        Format_ReportHeader()
        Format_PageHeader()

        crTextObject = PageHeader.ReportObjects.Item("lblUnitID")
        crTextObject.Text = clsCrystalReportColumns.UnitID()

        crTextObject = PageHeader.ReportObjects.Item("lblActive")
        crTextObject.Text = clsCrystalReportColumns.Active()


        If CurrentReportLevel = clsReportFormLabels.Summary Then

            crTextObject = PageHeader.ReportObjects.Item("lblDepartmentCode")
            crTextObject.Text = clsCrystalReportColumns.Department()

            crTextObject = PageHeader.ReportObjects.Item("lblModelCode")
            crTextObject.Text = clsCrystalReportColumns.ModelCode()


            'Do not show 2nd Group breaks in this case.
            'hide Sections 3
            rptUnitMeterList.ReportDefinition.Sections(3).SectionFormat.EnableSuppress = True

        Else
            crTextObject = PageHeader.ReportObjects.Item("lblDepartmentCode")
            crTextObject.Text = clsCrystalReportColumns.DepartmentLocation()

            crTextObject = PageHeader.ReportObjects.Item("lblModelCode")
            crTextObject.Text = clsCrystalReportColumns.ModelVin()


        End If


        crTextObject = PageHeader.ReportObjects.Item("lblModelYear")
        crTextObject.Text = clsCrystalReportColumns.Year()

        crTextObject = PageHeader.ReportObjects.Item("lblLastMeter")
        crTextObject.Text = clsCrystalReportColumns.LastMeter()

        crTextObject = PageHeader.ReportObjects.Item("rptCount")
        crTextObject.Text = clsCrystalReportLabels.Count()

    End Sub

    '=========================================================================
    ' Name:  Format_UnitMeterByGroup()
    ' Formats the headers of the report grouped by one field
    '=========================================================================
    Private Sub Format_UnitMeterByGroup()

        Dim sGroup As String = Space(0)
        Dim sMeterType As String = Space(0)

        Select Case CurrentTypeReport
            Case Is = clsReportNames.CurrentOdometerList
                ReportTitleText = clsReportNames.CurrentOdometerList()
                sMeterType = clsCrystalReportColumns.Odometer()

            Case Is = clsReportNames.CurrentHourMeterList
                ReportTitleText = clsReportNames.CurrentHourMeterList()
                sMeterType = clsCrystalReportColumns.HourMeter()

            Case Is = clsReportNames.CurrentOtherMeterList
                ReportTitleText = clsReportNames.CurrentOtherMeterList()
                sMeterType = clsCrystalReportColumns.OtherMeter()

        End Select

        Select Case CurrentSortOrder
            Case Is = clsSortOrders.DepartmentCode
                sGroup = clsCrystalReportLabels.Department()
                ReportTitleText = ReportTitleText & " " & clsCrystalReportLabels.BY & " " & clsSortOrders.DepartmentCode

            Case Is = clsSortOrders.EmployeeCode
                sGroup = clsCrystalReportLabels.EmployeeCode()
                ReportTitleText = ReportTitleText & " " & clsCrystalReportLabels.BY & " " & clsSortOrders.EmployeeCode


            Case Is = clsSortOrders.LocationCode
                sGroup = clsCrystalReportLabels.LocationCode()
                ReportTitleText = ReportTitleText & " " & clsCrystalReportLabels.BY & " " & clsSortOrders.LocationCode

            Case Is = clsSortOrders.ManufacturerCode
                sGroup = clsCrystalReportLabels.Manufacturer()
                ReportTitleText = ReportTitleText & " " & clsCrystalReportLabels.BY & " " & clsSortOrders.ManufacturerCode

            Case Is = clsSortOrders.ModelCode
                sGroup = clsCrystalReportLabels.ModelCode()
                ReportTitleText = ReportTitleText & " " & clsCrystalReportLabels.BY & " " & clsSortOrders.ModelCode

            Case Is = clsSortOrders.ModelYear
                sGroup = clsCrystalReportLabels.ModelYear()
                ReportTitleText = ReportTitleText & " " & clsCrystalReportLabels.BY & " " & clsSortOrders.ModelYear

            Case Is = clsSortOrders.TaxCode
                sGroup = clsCrystalReportLabels.TaxCode()
                ReportTitleText = ReportTitleText & " " & clsCrystalReportLabels.BY & " " & clsSortOrders.TaxCode

        End Select

        ReportHeader = rptUnitMeterByGroup.Section1
        PageHeader = rptUnitMeterByGroup.Section2
        Format_ReportHeader()
        Format_PageHeader()

        crTextObject = PageHeader.ReportObjects.Item("lblGroupCode")
        crTextObject.Text = sGroup

        crTextObject = PageHeader.ReportObjects.Item("lblUnitID")
        crTextObject.Text = clsCrystalReportColumns.UnitID()

        crTextObject = PageHeader.ReportObjects.Item("lblActive")
        crTextObject.Text = clsCrystalReportColumns.Active()

        If CurrentReportLevel = clsReportFormLabels.Summary Then

            crTextObject = PageHeader.ReportObjects.Item("lblFieldCode")
            Select Case CurrentSortOrder
                Case Is = clsSortOrders.DepartmentCode
                    crTextObject.Text = clsCrystalReportColumns.EmployeeCode()

                Case Else
                    crTextObject.Text = clsCrystalReportColumns.Department()

            End Select

            crTextObject = PageHeader.ReportObjects.Item("lblModelCode")
            crTextObject.Text = clsCrystalReportColumns.ModelCode()

            'Do not show 2nd Group breaks in this case.
            'hide Sections 4

            rptUnitMeterByGroup.ReportDefinition.Sections(4).SectionFormat.EnableSuppress = True

        Else
            crTextObject = PageHeader.ReportObjects.Item("lblFieldCode")
            Select Case CurrentSortOrder
                Case Is = clsSortOrders.DepartmentCode
                    crTextObject.Text = clsCrystalReportColumns.EmployeeLocation()

                Case Is = clsSortOrders.LocationCode
                    crTextObject.Text = clsCrystalReportColumns.DepartmentEmployee()

                Case Else
                    crTextObject.Text = clsCrystalReportColumns.Department()

            End Select

            crTextObject = PageHeader.ReportObjects.Item("lblModelCode")
            crTextObject.Text = clsCrystalReportColumns.ModelVin()

        End If

        crTextObject = PageHeader.ReportObjects.Item("lblModelYear")
        crTextObject.Text = clsCrystalReportColumns.Year()

        crTextObject = PageHeader.ReportObjects.Item("lblLastMeter")
        crTextObject.Text = clsCrystalReportColumns.LastMeter()

        crTextObject = PageHeader.ReportObjects.Item("rptGroupCount")
        crTextObject.Text = clsCrystalReportLabels.Count()

        crTextObject = PageHeader.ReportObjects.Item("rptCount")
        crTextObject.Text = clsCrystalReportLabels.Count()
    End Sub

    '=========================================================================
    ' Name:  Format_UnitMeterBy2Group()
    ' Formats the headers of the report grouped by two fields
    '=========================================================================
    Private Sub Format_UnitMeterBy2Group()

        Dim sGroup As String = Space(0)
        Dim sGroup1 As String = Space(0)
        Dim sMeterType As String = Space(0)

        Select Case CurrentTypeReport
            Case Is = clsReportNames.CurrentOdometerList
                ReportTitleText = clsReportNames.CurrentOdometerList()
                sMeterType = clsCrystalReportColumns.Odometer()

            Case Is = clsReportNames.CurrentHourMeterList
                ReportTitleText = clsReportNames.CurrentHourMeterList()
                sMeterType = clsCrystalReportColumns.HourMeter()

            Case Is = clsReportNames.CurrentOtherMeterList
                ReportTitleText = clsReportNames.CurrentOtherMeterList()
                sMeterType = clsCrystalReportColumns.OtherMeter()

        End Select

        Select Case CurrentSortOrder
            Case Is = clsSortOrders.DepartmentLocation
                sGroup = clsCrystalReportLabels.Department()
                sGroup1 = clsCrystalReportLabels.LocationCode()
                ReportTitleText = ReportTitleText & " " & clsCrystalReportLabels.BY & " " & clsSortOrders.DepartmentLocation

            Case Is = clsSortOrders.LocationDepartment
                sGroup = clsCrystalReportLabels.LocationCode()
                sGroup1 = clsCrystalReportLabels.Department()
                ReportTitleText = ReportTitleText & " " & clsCrystalReportLabels.BY & " " & clsSortOrders.LocationDepartment


        End Select

        ReportHeader = rptUnitMeterBy2Group.Section1
        PageHeader = rptUnitMeterBy2Group.Section2
        Format_ReportHeader()
        Format_PageHeader()

        crTextObject = PageHeader.ReportObjects.Item("lblGroupCode")
        crTextObject.Text = sGroup

        crTextObject = PageHeader.ReportObjects.Item("lblGroupCode1")
        crTextObject.Text = sGroup1

        crTextObject = PageHeader.ReportObjects.Item("lblUnitID")
        crTextObject.Text = clsCrystalReportColumns.UnitID()

        crTextObject = PageHeader.ReportObjects.Item("lblActive")
        crTextObject.Text = clsCrystalReportColumns.Active()

        If CurrentReportLevel = clsReportFormLabels.Summary Then

            crTextObject = PageHeader.ReportObjects.Item("lblModelCode")
            crTextObject.Text = clsCrystalReportColumns.EmployeeCode()

            crTextObject = PageHeader.ReportObjects.Item("lblModelCode")
            crTextObject.Text = clsCrystalReportColumns.ModelCode()

            'Do not show 2nd Group breaks in this case.
            'hide Sections 5
            rptUnitMeterBy2Group.ReportDefinition.Sections(5).SectionFormat.EnableSuppress = True

        Else
            crTextObject = PageHeader.ReportObjects.Item("lblModelCode")
            crTextObject.Text = clsCrystalReportColumns.ModelVin()

        End If


        crTextObject = PageHeader.ReportObjects.Item("lblModelYear")
        crTextObject.Text = clsCrystalReportColumns.Year()

        crTextObject = PageHeader.ReportObjects.Item("lblLastMeter")
        crTextObject.Text = clsCrystalReportColumns.LastMeter()

        crTextObject = PageHeader.ReportObjects.Item("rptGroupCount")
        crTextObject.Text = clsCrystalReportLabels.Count()

        crTextObject = PageHeader.ReportObjects.Item("rptCount")
        crTextObject.Text = clsCrystalReportLabels.Count()

        crTextObject = PageHeader.ReportObjects.Item("rptCount2")
        crTextObject.Text = clsCrystalReportLabels.Count()

    End Sub

    '=========================================================================
    ' Name:  CurrentMeterClass_GetReport()
    ' Creates the report that matches the current sort order
    '=========================================================================
    Private Sub CurrentMeterClass_GetReport() Handles Me.GetReport


        Select Case CurrentSortOrder

            Case Is = clsSortOrders.UnitID()
                rptUnitMeterList = New UNITMETER01
                crReport = rptUnitMeterList

            Case Is = clsSortOrders.DepartmentLocation, _
                     clsSortOrders.LocationDepartment
                rptUnitMeterBy2Group = New UNITMETER06
                crReport = rptUnitMeterBy2Group


            Case Else
                rptUnitMeterByGroup = New UNITMETER02
                crReport = rptUnitMeterByGroup

        End Select

    End Sub

    '=========================================================================
    ' Name:  CurrentMeterClass_GetSQLCommand()
    ' Builds the SQL command of the report
    '=========================================================================
    Private Sub CurrentMeterClass_GetSQLCommand() Handles MyBase.GetSQLCommand

        Dim sGroup As String = Space(0)
        Dim sField1 As String = Space(0)
        Dim sField2 As String = Space(0)
        Dim sField3 As String = Space(0)
        Dim sLastMeter As String = Space(0)

        Select Case CurrentTypeReport
            Case Is = clsReportNames.CurrentOdometerList
                sLastMeter = "UnitMasterTable.LastOdometer AS LastMeter, "

            Case Is = clsReportNames.CurrentHourMeterList
                sLastMeter = "UnitMasterTable.LastHourMeter AS LastMeter, "

            Case Is = clsReportNames.CurrentOtherMeterList
                sLastMeter = "UnitMasterTable.LastOtherMeter AS LastMeter, "

        End Select


        Select Case CurrentSortOrder

            Case Is = clsSortOrders.DepartmentCode
                sGroup = "DepartmentCodeTable.DepartmentCode AS GroupCode, "
                sField1 = "EmployeeMasterTable.EmployeeCode AS Field1, "
                sField2 = "LocationCodeTable.LocationCode AS Field2, "
                sField3 = "ModelCodeTable.ModelCode AS Field3, "

            Case Is = clsSortOrders.DepartmentLocation
                sGroup = "DepartmentCodeTable.DepartmentCode AS GroupCode, " & _
                    "LocationCodeTable.LocationCode AS GroupCode1, "
                sField1 = "EmployeeMasterTable.EmployeeCode AS Field1, "
                sField3 = "ModelCodeTable.ModelCode AS Field3, "

            Case Is = clsSortOrders.EmployeeCode
                sGroup = "EmployeeMasterTable.EmployeeCode AS GroupCode, "
                sField1 = "DepartmentCodeTable.DepartmentCode AS Field1, "
                sField2 = "LocationCodeTable.LocationCode AS Field2, "
                sField3 = "ModelCodeTable.ModelCode AS Field3, "

            Case Is = clsSortOrders.LocationCode
                sGroup = "LocationCodeTable.LocationCode AS GroupCode, "
                sField1 = "DepartmentCodeTable.DepartmentCode AS Field1, "
                sField2 = "EmployeeMasterTable.EmployeeCode AS Field2, "
                sField3 = "ModelCodeTable.ModelCode AS Field3, "

            Case Is = clsSortOrders.LocationDepartment
                sGroup = "LocationCodeTable.LocationCode AS GroupCode, " & _
                        "DepartmentCodeTable.DepartmentCode AS GroupCode1, "
                sField1 = "EmployeeMasterTable.EmployeeCode AS Field1, "
                sField3 = "ModelCodeTable.ModelCode AS Field3, "

            Case Is = clsSortOrders.ManufacturerCode
                sGroup = "ManufacturerCodeTable.ManufacturerCode AS GroupCode, "
                sField1 = "DepartmentCodeTable.DepartmentCode AS Field1, "
                sField2 = "LocationCodeTable.LocationCode AS Field2, "
                sField3 = "ModelCodeTable.ModelCode AS Field3, "

            Case Is = clsSortOrders.ModelCode
                sGroup = "ModelCodeTable.ModelCode AS GroupCode, "
                sField1 = "DepartmentCodeTable.DepartmentCode AS Field1, "
                sField2 = "LocationCodeTable.LocationCode AS Field2, "
                sField3 = "EmployeeMasterTable.EmployeeCode AS Field3, "

            Case Is = clsSortOrders.ModelYear
                sGroup = "UnitMasterTable.ModelYear AS GroupCode, "
                sField1 = "DepartmentCodeTable.DepartmentCode AS Field1, "
                sField2 = "LocationCodeTable.LocationCode AS Field2, "
                sField3 = "ModelCodeTable.ModelCode AS Field3, "

            Case Is = clsSortOrders.TaxCode
                sGroup = "TaxCodeTable.TaxCode AS GroupCode, "
                sField1 = "DepartmentCodeTable.DepartmentCode AS Field1, "
                sField2 = "LocationCodeTable.LocationCode AS Field2, "
                sField3 = "ModelCodeTable.ModelCode AS Field3, "

        End Select

        SQLCommand = _
            "Select UnitMasterTable.UnitID, " & _
            sGroup & _
            sField1 & _
            sField2 & _
            sField3 & _
            sLastMeter & _
            "UnitMasterTable.UnitCode, UnitMasterTable.Active, " & _
            "UnitMasterTable.VINNumber, UnitMasterTable.LastOdometer, " & _
            "UnitMasterTable.LastHourMeter, UnitMasterTable.LastOtherMeter, " & _
            "UnitStatusCodeTable.UnitStatusCode, " & _
            "ModelCodeTable.ModelCode, UnitMasterTable.ModelYear, DepartmentCodeTable.DepartmentCode, " & _
            "LocationCodeTable.LocationCode, EmployeeMasterTable.EmployeeCode, " & _
            "ManufacturerCodeTable.ManufacturerCode, TaxCodeTable.TaxCode " & _
            "FROM UnitMasterTable " & _
            "INNER JOIN UnitStatusCodeTable ON UnitMasterTable.UnitStatusID = UnitStatusCodeTable.UnitStatusID " & _
            "INNER JOIN DepartmentCodeTable ON UnitMasterTable.DepartmentID = DepartmentCodeTable.DepartmentID " & _
            "INNER JOIN ManufacturerCodeTable ON UnitMasterTable.ManufacturerID = ManufacturerCodeTable.ManufacturerID " & _
            "INNER JOIN ModelCodeTable ON UnitMasterTable.ModelID = ModelCodeTable.ModelID " & _
            "INNER JOIN LocationCodeTable ON UnitMasterTable.LocationID = LocationCodeTable.LocationID " & _
            "INNER JOIN EmployeeMasterTable ON UnitMasterTable.EmployeeID = EmployeeMasterTable.EmployeeID " & _
            "INNER JOIN TaxCodeTable ON UnitMasterTable.TaxID = TaxCodeTable.TaxID "


        'Selection Criteria
        Dim sFirstCode As String = Replace(FirstCode, "'", "''")
        Dim sLastCode As String = Replace(LastCode, "'", "''")

        SQLCommand = SQLCommand & "WHERE " & _
                "(UnitMasterTable.SystemID = " & SystemID & ")  AND "
        Select Case CurrentSortOrder
            Case Is = clsSortOrders.DepartmentCode, clsSortOrders.DepartmentLocation
                SQLCommand = SQLCommand & _
                        "(DepartmentCodeTable.DepartmentCode Between '" & _
                        sFirstCode & "' AND '" & sLastCode & "') "

            Case Is = clsSortOrders.EmployeeCode
                SQLCommand = SQLCommand & _
                        "(EmployeeMasterTable.EmployeeCode Between '" & _
                        sFirstCode & "' AND '" & sLastCode & "') "

            Case Is = clsSortOrders.LocationCode, clsSortOrders.LocationDepartment
                SQLCommand = SQLCommand & _
                "(LocationCodeTable.LocationCode Between '" & _
                sFirstCode & "' AND '" & sLastCode & "') "

            Case Is = clsSortOrders.ManufacturerCode
                SQLCommand = SQLCommand & _
                "(ManufacturerCodeTable.ManufacturerCode Between '" & _
                sFirstCode & "' AND '" & sLastCode & "') "

            Case Is = clsSortOrders.ModelCode
                SQLCommand = SQLCommand & _
                "(ModelCodeTable.ModelCode Between '" & _
                sFirstCode & "' AND '" & sLastCode & "') "

            Case Is = clsSortOrders.ModelYear
                SQLCommand = SQLCommand & _
                "(UnitMasterTable.ModelYear Between '" & _
                sFirstCode & "' AND '" & sLastCode & "') "

            Case Is = clsSortOrders.TaxCode
                SQLCommand = SQLCommand & _
                "(TaxCodeTable.TaxCode Between '" & _
                sFirstCode & "' AND '" & sLastCode & "') "

            Case Else
                SQLCommand = SQLCommand & "(UnitMasterTable.UnitCode Between '" & _
                        sFirstCode & "' AND '" & sLastCode & "') "

        End Select

        If ActiveOnly = True Then
            SQLCommand = SQLCommand & "AND (UnitMasterTable.Active = 1) "
        End If

        Select Case CurrentTypeReport
            Case Is = clsReportNames.CurrentOdometerList
                SQLCommand = SQLCommand & " AND " & _
                    "((UnitMasterTable.LastOdometer > 0) OR ((UnitMasterTable.LastHourMeter = 0) AND (UnitMasterTable.LastOtherMeter = 0))) "

            Case Is = clsReportNames.CurrentHourMeterList
                SQLCommand = SQLCommand & " AND " & _
                            "((UnitMasterTable.LastHourMeter > 0) OR ((UnitMasterTable.LastOdometer = 0) AND (UnitMasterTable.LastOtherMeter = 0))) "

            Case Is = clsReportNames.CurrentOtherMeterList
                SQLCommand = SQLCommand & " AND " & _
                                "((UnitMasterTable.LastOtherMeter > 0) OR ((UnitMasterTable.LastOdometer = 0) AND (UnitMasterTable.LastHourMeter = 0))) "

        End Select

        Select Case CurrentSortOrder

            Case Is = clsSortOrders.DepartmentCode
                SQLCommand = SQLCommand & _
                    "Order By DepartmentCodeTable.DepartmentCode, UnitMasterTable.UnitCode;"

            Case Is = clsSortOrders.DepartmentLocation
                SQLCommand = SQLCommand & _
                    "Order By DepartmentCodeTable.DepartmentCode, " & _
                    "LocationCodeTable.LocationCode, " & _
                    "UnitMasterTable.UnitCode;"

            Case Is = clsSortOrders.EmployeeCode
                SQLCommand = SQLCommand & _
                    "Order By EmployeeMasterTable.EmployeeCode, UnitMasterTable.UnitCode;"

            Case Is = clsSortOrders.LocationCode
                SQLCommand = SQLCommand & _
                    "Order By LocationCodeTable.LocationCode, UnitMasterTable.UnitCode;"

            Case Is = clsSortOrders.LocationDepartment
                SQLCommand = SQLCommand & _
                    "Order By LocationCodeTable.LocationCode, DepartmentCodeTable.DepartmentCode, " & _
                    "UnitMasterTable.UnitCode;"

            Case Is = clsSortOrders.ManufacturerCode
                SQLCommand = SQLCommand & _
                    "Order By ManufacturerCodeTable.ManufacturerCode, UnitMasterTable.UnitCode;"

            Case Is = clsSortOrders.ModelCode
                SQLCommand = SQLCommand & _
                    "Order By ModelCodeTable.ModelCode, UnitMasterTable.UnitCode;"

            Case Is = clsSortOrders.TaxCode
                SQLCommand = SQLCommand & _
                    "Order By TaxCodeTable.TaxCode, UnitMasterTable.UnitCode;"

            Case Else
                SQLCommand = SQLCommand & _
                "Order By UnitMasterTable.UnitCode;"

        End Select

    End Sub

End Class
