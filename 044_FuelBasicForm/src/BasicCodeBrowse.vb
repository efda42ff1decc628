''' <summary>
''' Supplies the browse grid and report object for one code table: a code column headed by the
''' sort-order text, an active column beside it, and a report object labelled with strReportName.
''' </summary>
Public Class BasicCodeBrowse
    Private intAssemblyID As Integer = 0
    Public strFieldName As String = Space(0)
    Public strSortOrder As String = Space(0)
    Public strReportName As String = Space(0)

    Private Sub BasicCodeBrowse_CreateGrid() Handles Me.CreateGrid
        Dim clsDGVColumn As New DataGridViewTextBoxColumn

        With clsDGVColumn
            .DataPropertyName = strFieldName
            .HeaderText = strSortOrder
            ' Freezing keeps the code column in view while the grid scrolls sideways.
            .Frozen = True
            .ReadOnly = True
            .Width = 220
            .MinimumWidth = 110
        End With

        dataView.Columns.Add(clsDGVColumn)
        dataView.Columns.Add(clsColumns.Active(False))
    End Sub

    Private Sub BasicCodeBrowse_CreateReportClass() Handles Me.CreateReportClass
        Dim clsRptClass As New FuelBasicrRpts.BasicRptClass

        clsRptClass.FormName = strReportName

        ReportClass = clsRptClass
    End Sub

End Class
