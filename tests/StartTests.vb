''' <summary>
''' Runs the program's start-up loading on the shipped files. The language file must give the File
''' menu caption, Bin and location settings must load with AutoSafeTime at least 1, and the local
''' database must open.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartUpLoadsLanguageAndSettings()
        TestEnv.Init()
        ' The same loading steps MainMod.mainBin runs, on the files the build ships.
        SysLanguageNet.GetLanguageWords(Settings.SoftLanguage.StartupPath, SysLanguageNet.SoftLanguageDefaultFilePath(), 0)
        Assert.Equal("文件", SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/File").Trim().Substring(0, 2))
        Settings.SoftBinSettingsFileLoad()
        Settings.SoftLocationSettingLoad()
        Assert.True(Settings.SoftLocationSetting.AutoSafeTime >= 1)
        Assert.NotEqual("err", CStr(ConnMod.ConnOpen(1)))
    End Sub
End Class
