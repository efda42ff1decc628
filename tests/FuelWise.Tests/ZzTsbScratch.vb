Public Class ZzTsbScratch
    <Fact>
    Public Sub Probe()
        Dim f As New FuelSecurity.Security
        f.Show()
        Application.DoEvents()
        Dim r = f.Text & "|" & String.Join(",", f.Controls.Cast(Of Control).Select(Function(c) c.Text))
        f.Close()
        IO.File.WriteAllText("/tmp/probe.txt", r)
    End Sub
End Class
