Imports FuelSoftKey

Public Class SoftwareKeyTests
    <Fact>
    Public Sub MalformedKeyIsRefusedAndCleared()
        Dim settings = TableScreen.Settings(GetType(ValidateKey))
        Dim strSaved = settings("SoftwareKey")
        Try
            Dim clsKey As New ValidateKey
            clsKey.ChangeKey("NOT-A-KEY")
            Assert.False(clsKey.ValidKey)
            Assert.False(clsKey.BasicSystem)
            settings.Reload()
            Assert.Equal("", CStr(settings("SoftwareKey")))
        Finally
            settings("SoftwareKey") = strSaved
            settings.Save()
        End Try
    End Sub
End Class
