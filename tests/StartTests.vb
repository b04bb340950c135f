Public Class StartTests
    <Fact>
    Public Sub StartUpLoadsLanguageSettingsAndDatabase()
        Dim msgs = TestEnv.Answering("", Sub() TestEnv.Init())
        Assert.Equal("", String.Join(";", msgs))
        Assert.False(String.IsNullOrEmpty(SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/File")))
        Assert.Equal(0, CInt(Settings.SoftDataBase.DBType))
        Assert.NotEqual("err", CStr(ConnMod.ConnOpen(1)))
        Assert.Equal("lock", Settings.SoftLocationSetting.AutoSafeWork)
    End Sub
End Class
