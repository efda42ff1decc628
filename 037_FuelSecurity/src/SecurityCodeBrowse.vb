''' <summary>
''' Browse grid of the users of the company, with the security list as its report. The report lists
''' the permissions of one user: the selected row's SecurityID goes to FilterNumber1.
''' </summary>
Public Class SecurityCodeBrowse

    Private Sub SecurityCodeBrowse_CreateGrid() Handles Me.CreateGrid
        dataView.Columns.Add(clsColumns.UserName(True))
        dataView.Columns.Add(clsColumns.SecurityID(False))
    End Sub

    Private Sub SecurityCodeBrowse_CreateReportClass() Handles Me.CreateReportClass
        ReportClass = New SecurityReportClass
    End Sub

    Private Sub SecurityCodeBrowse_GetReportCriteria() Handles Me.GetReportCriteria
        If Not IsNothing(clsData.CurrentRow) Then
            ReportClass.FilterNumber1 = CDbl(clsData.CurrentRow("SecurityID"))
        End If
    End Sub

End Class
