''' <summary>
''' Sets up a browse screen by handling its own events: one supplies the vendor code report object,
''' the other fills the grid with six columns.
''' </summary>
Public Class VendorCodeBrowse
    Private intVendorID As Integer = 0


    Private Sub VendorCodeBrowse_CreateReportClass() Handles Me.CreateReportClass
        ReportClass = New FuelVendorRpts.VendorCodeReportClass

    End Sub


    Private Sub VendorCodeBrowse_CreateGrid() Handles Me.CreateGrid

        ' The grid shows columns in the order they are added here, so vendor code comes first.
        Me.dataView.Columns.Add(clsColumns.VendorCode(True, False))
        Me.dataView.Columns.Add(clsColumns.Active(True))
        Me.dataView.Columns.Add(clsColumns.VendorName(False))
        Me.dataView.Columns.Add(clsColumns.Phone(False))
        Me.dataView.Columns.Add(clsColumns.Fax(False))
        Me.dataView.Columns.Add(clsColumns.Contact(False, False))


    End Sub

End Class
