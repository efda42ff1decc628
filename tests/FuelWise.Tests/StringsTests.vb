Imports System.Reflection
Imports FuelStrings

Public Class StringsTests

    ' The String members a wrapper class declares, with their values.
    Private Shared Function Values(ByVal obj As Object) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)
        For Each m As MethodInfo In obj.GetType().GetMethods(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
            If m.ReturnType Is GetType(String) AndAlso m.GetParameters().Length = 0 Then
                d(m.Name) = CStr(m.Invoke(obj, Nothing))
            End If
        Next
        Return d
    End Function

    <Fact>
    Public Sub ValuesTheCodeComparesWithMatch()
        Dim rn As New ReportNames
        ' 016 UnitLicenseBrowse sets this literal as the report type; 001 UnitLicenseClass selects
        ' the report with Case LicenseExpirationList.
        Assert.Equal("VEHICLE LICENSE EXPIRATION REPORT", rn.LicenseExpirationList)

        Dim rfl As New ReportFormLabels
        Assert.Equal(3, {rfl.Summary, rfl.Detail, rfl.Totals}.Distinct().Count())

        ' 035 RemindersForm toggles each detail link on its text.
        Dim fl As New FormLabels
        Assert.NotEqual(fl.ShowDetailLabel, fl.HideDetailMessage)

        ' Sort orders and report names are combo items and Select Case keys: each must be distinct,
        ' non-empty and an upper-case caption.
        Dim names = Values(rn)
        names.Remove("Tutorial_Text")
        For Each d In {Values(New SortOrders), names}
            Assert.Equal(d.Count, d.Values.Distinct().Count())
            For Each kv In d
                Assert.True(kv.Value.Trim() <> "" AndAlso kv.Value = kv.Value.ToUpper, kv.Key & " = " & kv.Value)
            Next
        Next
    End Sub

End Class
