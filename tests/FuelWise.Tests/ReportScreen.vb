Imports CrystalDecisions.CrystalReports.Engine
Imports FuelConnection

''' <summary>
''' Shared steps of the report tests: sign on to the stand-in's [DEFAULT] company, enter rows, open
''' a report form as MainForm.CreateNewReportForm does, choose options on its controls, click
''' Preview and read what the new report viewer shows.
''' </summary>
Friend Module ReportScreen

    ''' <summary>Runs an INSERT taking @p0, @p1, ... and returns the new row's identity.</summary>
    Function Insert(conn As ConnectionClass, sql As String, ParamArray values() As Object) As Integer
        Return CInt(conn.SQLConnection.Scalar(sql & "; SELECT SCOPE_IDENTITY();", values))
    End Function

    ''' <summary>Returns the report the viewer opened by Preview shows, and its rows.</summary>
    Function Preview(conn As ConnectionClass, frm As FuelStdReport.StandardReport, formName As String,
                     choose As Action(Of Control.ControlCollection), ByRef rows As DataTable) As ReportDocument
        Dim open = Application.OpenForms.OfType(Of FuelStdReport.ReportViewer)().ToList()
        frm.Name = formName
        frm.ConnectionClass = conn
        frm.Show()
        Try
            choose(frm.Controls)
            CType(frm.Controls("ToolStrip1"), ToolStrip).Items("btnPreview").PerformClick()
            Dim viewer = Application.OpenForms.OfType(Of FuelStdReport.ReportViewer)().Except(open).Single()
            Dim engineViewer = viewer.Controls.OfType(Of CrystalDecisions.Windows.Forms.CrystalReportViewer)().Single()
            rows = CType(engineViewer.Controls.OfType(Of DataGridView)().Single().DataSource, DataTable)
            Dim report = viewer.CrystalReport
            viewer.Close()
            Return report
        Finally
            frm.Close()
        End Try
    End Function

    ''' <summary>The text of a page header (section 1) object.</summary>
    Function Header(report As ReportDocument, name As String) As String
        Return report.ReportDefinition.Sections(1).ReportObjects(name).Text
    End Function

    Function Column(rows As DataTable, name As String) As String()
        Return rows.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(name)).Trim).ToArray()
    End Function

End Module
