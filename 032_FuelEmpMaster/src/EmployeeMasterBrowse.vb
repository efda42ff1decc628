' Sets up an employee master browse on top of MainBrowseControl by handling its events. It fills
' the grid with employee columns, supplies the report class, and picks the filter criteria type
' whenever the sort order changes.
Imports FuelEmpMastRpts
Imports FuelStdMainBrowse
Imports FuelStandardClass
Imports FuelStandard
Imports FuelStdBrowseCtrl
Imports FuelStdReport

Partial Public Class EmployeeMasterBrowse
    Inherits MainBrowseControl

#Region "**  Constructor/Destructor"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    Private Sub EmployeeMasterBrowse_CreateGrid() Handles Me.CreateGrid

        ' Columns show in the grid in the order they are added here.
        With Me.dataView
            .Columns.Add(clsColumns.EmployeeCode(True, False))
            .Columns.Add(clsColumns.ActiveEmployee(True))
            .Columns.Add(clsColumns.Name(False))
            .Columns.Add(clsColumns.DepartmentCode(False))
            .Columns.Add(clsColumns.LocationCode(False, False))
            .Columns.Add(clsColumns.WorkPhone(False))
            .Columns.Add(clsColumns.PhoneExtension(False))
            .Columns.Add(clsColumns.HomePhone(False))
        End With


    End Sub

    Private Sub EmployeeMasterBrowse_CreateReportClass() Handles Me.CreateReportClass

        ' Each CreateReportClass event replaces ReportClass with a fresh EmployeeCodeReportClass
        ' instance.
        Me.ReportClass = New EmployeeCodeReportClass

    End Sub

    Private Sub EmployeeMasterBrowse_SortOrderChanged(ByVal value As String) Handles Me.SortOrderChanged
        Select Case value
            ' Only the birth date sort gets a date range criteria; every other sort value falls to
            ' no criteria.
            Case clsSortOrders.BirthDate()
                Me.TypeCriteria = BrowseTypeCriteria.m_DateCriteria_DateRange
            Case Else
                Me.TypeCriteria = BrowseTypeCriteria.m_NoCriteria
        End Select

    End Sub
End Class
