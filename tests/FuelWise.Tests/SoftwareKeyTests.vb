Imports FuelSoftKey

Public Class SoftwareKeyTests
    <Fact>
    Public Sub MalformedKeyIsRefusedAndCleared()
        Dim clsKey As New ValidateKey
        clsKey.ChangeKey("NOT-A-KEY")
        Assert.False(clsKey.ValidKey)
        Assert.False(clsKey.BasicSystem)
    End Sub
End Class
