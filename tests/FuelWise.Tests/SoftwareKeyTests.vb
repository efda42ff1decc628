Imports FuelSoftKey

Public Class SoftwareKeyTests
    <Fact>
    Public Sub MalformedKeyIsRefusedAndCleared()
        ' KeepSetting puts the earlier SoftwareKey back and saves it after the steps run, so the
        ' key this test clears does not stay in the user's settings file.
        TableScreen.KeepSetting(GetType(ValidateKey), "SoftwareKey", Sub(settings)
                                                                           Dim clsKey As New ValidateKey
                                                                           clsKey.ChangeKey("NOT-A-KEY")
                                                                           Assert.False(clsKey.ValidKey)
                                                                           Assert.False(clsKey.BasicSystem)
                                                                           ' Reload rereads the saved settings, so the next
                                                                           ' check proves that the empty key was saved, not
                                                                           ' only set in memory.
                                                                           settings.Reload()
                                                                           Assert.Equal("", CStr(settings("SoftwareKey")))
                                                                       End Sub)
    End Sub
End Class
