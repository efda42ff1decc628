''' <summary>
''' Browse grid of the users of the company, with the security list as its report.
''' </summary>
Public Class SecurityCodeBrowse

    Private Sub SecurityCodeBrowse_CreateGrid() Handles Me.CreateGrid
        dataView.Columns.Add(clsColumns.UserName(True))
    End Sub

    Private Sub SecurityCodeBrowse_CreateReportClass() Handles Me.CreateReportClass
        ReportClass = New SecurityReportClass
    End Sub

End Class
