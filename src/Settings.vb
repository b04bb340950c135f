' Holds the program's global configuration in module-level structure variables and provides the
' loaders that fill them. A bootstrap loader parses an XML settings document into a late-bound DOM
' object, and GetSysSettingsData queries that object. The database loader decrypts a file under
' the startup folder and reads key/value entries out of the decrypted text with ConfigIni. The
' per-user loaders take their text from LoginUser.SoftSetting instead of a file, so LoginUser must
' be filled first; UserSoftFnFileLoad and UserSoftStepLoad reuse the text that
' UserSoftConfigFileLoad stored, so that loader must run before them. Several loaders replace zero
' or blank results with fixed defaults.
Imports SysPublicMod
Imports SysNetMod

Module Settings
    ''' <summary>
    ''' Module-wide holder for a key size, a block size and a password.
    ''' </summary>
    Public AscRijndael As cRijndaelData
    Public Structure cRijndaelData
        Public KeyBits As Long
        Public BlockBits As Long
        Public PassWord As String
    End Structure

    ''' <summary>
    ''' Pairs a path with text; several loaders fill FileWords from another source, such as the user
    ''' record or another structure's text, instead of reading File.
    ''' </summary>
    Public Structure TxtFileType
        Public File As String
        Public FileWords As String
    End Structure

    ''' <summary>
    ''' Filled by SoftBinSettingsFileLoad and queried through GetSysSettingsData; xmlDoc is typed
    ''' Object, so async, loadXML and the other calls on it are resolved at run time.
    ''' </summary>
    Public SoftBinSettings As XmlFileType
    '软件Bin目录下:Settings.xml
    Public Structure XmlFileType
        Public File As String
        Public xmlDoc As Object
    End Structure
    ''' <summary>
    ''' SoftFilePath.BinSettingsXml must already hold the bootstrap path when this runs. On a
    ''' successful parse it is replaced with the startup folder plus the "BinSettings" value under
    ''' /Root/Paths, so later readers of that field see the new path, not the one loaded here.
    ''' </summary>
    Public Sub SoftBinSettingsFileLoad()
        ' With errors resumed, a failing step does not stop the sub; only the loadXML result
        ' decides whether the program exits.
        On Error Resume Next
        '软件设置文件加载
        SoftBinSettings.File = SoftFilePath.BinSettingsXml
        SoftBinSettings.xmlDoc = SysXml.CreateXmlDoc
        SoftBinSettings.xmlDoc.async = False
        ' The file is read as UTF-8 text and parsed from the string, not loaded by path. A False
        ' result shows a critical box and calls ExitApp, and Exit Sub keeps the path update from
        ' running if ExitApp returns.
        If SoftBinSettings.xmlDoc.loadXML(SysFile.ReadStreamFile("utf-8", SoftBinSettings.File)) = False Then
            MsgBox("Err.SysSettings", MsgBoxStyle.Critical, "err")
            ExitApp()
            Exit Sub
        Else
            'Bin下Settings文件
            SoftFilePath.BinSettingsXml = Application.StartupPath & "\" & GetSysSettingsData("BinSettings", "/Root/Paths")
        End If
    End Sub
    ''' <summary>
    ''' Untyped parameters and result; forwards the key and node path to SysXml.GetXmlDocData
    ''' against the loaded document, for example ("BinSettings", "/Root/Paths"), so it depends on
    ''' SoftBinSettingsFileLoad having parsed the document.
    ''' </summary>
    Public Function GetSysSettingsData(gKey, gNode)
        '获取XML数据
        GetSysSettingsData = SysXml.GetXmlDocData(SoftBinSettings.xmlDoc, gKey, gNode)
    End Function


    Public SoftDataBase As DataBaseType
    ''' <summary>
    ''' 数据库配置文件
    ''' </summary>
    Public Structure DataBaseType
        Public DBFile As TxtFileType
        Public DBType As String
        Public DBIP As String
        Public DBPort As String
        Public DBName As String
        Public DBUser As String
        Public DBPwd As String
        Public CursorEnum As Long
    End Structure
    ''' <summary>
    ''' The path is fixed relative to the startup folder. When the file is absent,
    ''' RunBin("/welcome", 0) runs and every database field keeps its previous value.
    ''' </summary>
    Public Sub SoftUserDataBaseFileLoad()
        '数据库文件加载
        SoftDataBase.DBFile.File = Application.StartupPath + "\User\DayAccount\DataBase.dx"
        If FileIsExist(SoftDataBase.DBFile.File) Then
            ' The whole file is decrypted once, and every key below is looked up in that decrypted
            ' text.
            SoftDataBase.DBFile.FileWords = SysNet.AscxDecrypt(GetFileWords(SoftDataBase.DBFile.File))
            ' Unlike the other fields, DBType passes through BitValue and is then stored back into
            ' a string field.
            SoftDataBase.DBType = BitValue(Trim(ConfigIni(SoftDataBase.DBFile.FileWords, "DBType")).ToString)
            SoftDataBase.DBIP = Trim(ConfigIni(SoftDataBase.DBFile.FileWords, "DBIP"))
            SoftDataBase.DBPort = Trim(ConfigIni(SoftDataBase.DBFile.FileWords, "DBPort"))
            SoftDataBase.DBName = Trim(ConfigIni(SoftDataBase.DBFile.FileWords, "DBName"))
            SoftDataBase.DBUser = Trim(ConfigIni(SoftDataBase.DBFile.FileWords, "DBUser"))
            SoftDataBase.DBPwd = Trim(ConfigIni(SoftDataBase.DBFile.FileWords, "DBPwd"))
            ' Set to 3 regardless of the file's contents.
            SoftDataBase.CursorEnum = 3
        Else
            RunBin("/welcome", 0)
        End If

    End Sub


    ''' <summary>
    ''' The signed-in user's record. SoftSetting is the source text for UserSoftConfigFileLoad, and
    ''' PassID forms part of the per-user config paths.
    ''' </summary>
    Public LoginUser As PassType
    Public Structure PassType
        Public GUID As String
        Public PassID As Long
        Public LoginPwd As String
        Public Status As Integer
        Public PassWord As String
        Public UserName As String
        Public UserMail As String

        Public UserMobile As String

        Public sseOpen As Integer
        Public sseKey As String
        Public sseKeycheckPass As Boolean
        Public UserTel As String
        Public UserFax As String
        Public UserQQ As String
        Public UserWangWang As String
        Public sseColumn As String
        Public Sex As Integer
        Public ApiKey As String
        Public PetName As String
        Public IDCardName As String
        Public UserFace As String
        Public Birthday As DateTime
        Public VipGrade As Integer
        Public VipEnd As DateTime
        Public Signature As String
        Public UserMoney As Double
        Public Address As String
        Public SoftSetting As String

        Public RegIp As String
        Public RegTime As DateTime
        Public LastPostTime As DateTime
        Public LoginCount As Long
        Public LoginIp As String
        Public LoginPort As String
        Public LoginTime As DateTime

        Public LastIP As String

        Public LastTime As DateTime
    End Structure

    '软件配置文件
    Public UserSoftSettings As UserSoftSettingsType
    ''' <summary>
    ''' Each flag is read from the user's SoftSetting text by key. The code uses BitTrueValue for
    ''' some keys and BitValue for others, so keep each field's helper when editing.
    ''' </summary>
    Public Structure UserSoftSettingsType
        Public File As TxtFileType
        Public SaveLog As Integer
        Public SaveLoginLog As Integer

        Public AutoLoadData As Integer
        Public MsgErrDescription As Integer
        Public CopyOkMsg As Integer
        Public DoubleClickCloseFrm As Integer
        Public ShowGUID As Integer
        Public AccRowAddDefaultPrint As Integer
        Public AccRowAddDefaultPrintQuietly As Integer
        Public AccRowAddDefaultExt As Integer
        Public AccRowRedHilite As Integer
        Public AccRowZMinus As Integer
        Public ShowLastTime As Integer
        Public ShowAddTime As Integer
        Public PageSize As Integer
        Public DayInterval As Integer
        Public AutoShowWelcome As Integer
        Public AutoAnalyse As Integer
        Public AccRowZeroHilite As Integer

    End Structure
    Public UserSoftConfig As UserSoftConfigType
    ''' <summary>
    ''' File.File is assigned by UserSoftConfigLoad from the user's PassID.
    ''' </summary>
    Public Structure UserSoftConfigType
        Public File As TxtFileType
        Public Fld As UserSoftConfigFldType
    End Structure

    '软件配置文件fn
    Public UserSoftFn As UserSoftFnType
    ''' <summary>
    ''' Feature switches read from the same text as UserSoftSettings; AccWaringNumb is the one
    ''' Decimal value.
    ''' </summary>
    Public Structure UserSoftFnType
        Public File As TxtFileType
        Public UserSoftFnEdition As String
        Public OpenAccBoxBook As Integer
        Public OpenAccBoxChnl As Integer
        Public OpenUser As Integer
        Public OpenCourse As Integer

        Public OpenAccRowYS As Integer
        Public OpenAccRowYZ As Integer
        Public OpenAccRowS As Integer
        Public OpenAccRowZ As Integer
        Public AccWaringNumb As Decimal

    End Structure

    '软件配置文件step
    Public UserSoftStep As UserSoftStepType
    Public Structure UserSoftStepType
        Public File As TxtFileType
        Public StepSltSoftFnEdition As Integer
    End Structure
    ''' <summary>
    ''' Reads no file. It copies UserSoftSettings' text, so it must run after
    ''' UserSoftConfigFileLoad; UserSoftFnFileLoad calls it last for that reason.
    ''' </summary>
    Public Sub UserSoftStepLoad()
        UserSoftStep.File.FileWords = UserSoftSettings.File.FileWords
        UserSoftStep.StepSltSoftFnEdition = CLng(IsNumbStr(BitValue(Trim(ConfigIni(UserSoftStep.File.FileWords, "StepSltSoftFnEdition")))))
    End Sub


    ''' <summary>
    ''' Only File is ever set, by UserSoftPrintSettingLoad, and it gets the same per-user Config.cfg
    ''' path that UserSoftConfigLoad builds.
    ''' </summary>
    Public UserSoftPrintSetting As TxtFileType

    Public SoftLocationSetting As SoftLocationSettingType
    ''' <summary>
    ''' Machine-level options read from SoftLocationSetting.File.File by SoftLocationSettingLoad,
    ''' with defaults applied there.
    ''' </summary>
    Public Structure SoftLocationSettingType
        Public File As TxtFileType
        Public FrmEffect As String
        Public AutoSafeOpen As Integer
        Public AutoSafeTime As Integer
        Public AutoSafeWork As String
        Public AutoDelBackup As Integer
        Public AutoDelBackupDay As Integer
        Public BackupPath As String
    End Structure

    '语言配置
    Public SoftLanguage As LanguageType
    ''' <summary>
    ''' Both fields are declared without a type, so they hold Object values.
    ''' </summary>
    Public Structure LanguageType
        Public StartupPath
        Public DefaultIniPath
    End Structure


    Public Structure AccBoxBookType
        Public BookKey As String
        Public ChnlKey As String

    End Structure


    ''' <summary>
    ''' Member names mirror the AccType_* page keys passed to ShowFldMod.PageFldConfigGet in
    ''' UserSoftConfigLoad.
    ''' </summary>
    Public Structure AccTypeType
        Public InC As String
        Public OutC As String
        Public handler As String
        Public payType As String
        Public Voucher As String

    End Structure


    Public SoftFilePath As SoftFilePathType
    ''' <summary>
    ''' BinSettingsXml has two roles: it holds the bootstrap path before SoftBinSettingsFileLoad
    ''' runs, and that sub then replaces it.
    ''' </summary>
    Public Structure SoftFilePathType
        Public OnlineUpdate As String
        Public OnlineUpdateIni As String
        'BinSettings.xml
        Public BinSettingsXml As String
        '帮助文件
        Public HelpFile As String
    End Structure

    ''' <summary>
    ''' Reuses UserSoftSettings.File.FileWords, so it depends on UserSoftConfigFileLoad running
    ''' first, which UserSoftSettingLoad guarantees. It finishes by calling UserSoftStepLoad on the
    ''' same text.
    ''' </summary>
    Public Sub UserSoftFnFileLoad()
        UserSoftFn.File.FileWords = UserSoftSettings.File.FileWords

        ' ClearNullValue is applied only to the edition string; the switches below go through
        ' BitTrueValue.
        UserSoftFn.UserSoftFnEdition = ClearNullValue(Trim(ConfigIni(UserSoftFn.File.FileWords, "UserSoftFnEdition")))

        UserSoftFn.OpenAccBoxBook = BitTrueValue(Trim(ConfigIni(UserSoftFn.File.FileWords, "OpenAccBoxBook")))
        UserSoftFn.OpenAccBoxChnl = BitTrueValue(Trim(ConfigIni(UserSoftFn.File.FileWords, "OpenAccBoxChnl")))
        UserSoftFn.OpenUser = BitTrueValue(Trim(ConfigIni(UserSoftFn.File.FileWords, "OpenUser")))
        UserSoftFn.OpenCourse = BitTrueValue(Trim(ConfigIni(UserSoftFn.File.FileWords, "OpenCourse")))
        UserSoftFn.OpenAccRowYS = BitTrueValue(Trim(ConfigIni(UserSoftFn.File.FileWords, "OpenAccRowYS")))
        UserSoftFn.OpenAccRowYZ = BitTrueValue(Trim(ConfigIni(UserSoftFn.File.FileWords, "OpenAccRowYZ")))
        UserSoftFn.OpenAccRowS = BitTrueValue(Trim(ConfigIni(UserSoftFn.File.FileWords, "OpenAccRowS")))
        UserSoftFn.OpenAccRowZ = BitTrueValue(Trim(ConfigIni(UserSoftFn.File.FileWords, "OpenAccRowZ")))
        ' Read with BitValue, not BitTrueValue, and stored in a Decimal field.
        UserSoftFn.AccWaringNumb = BitValue(Trim(ConfigIni(UserSoftFn.File.FileWords, "AccWaringNumb")))

        UserSoftStepLoad()
    End Sub

    ''' <summary>
    ''' The source is LoginUser.SoftSetting, so the user record must be loaded first. The text is
    ''' kept in FileWords for UserSoftFnFileLoad and UserSoftStepLoad to reuse.
    ''' </summary>
    Public Sub UserSoftConfigFileLoad()

        UserSoftSettings.File.FileWords = LoginUser.SoftSetting
        UserSoftSettings.SaveLog = BitTrueValue(Trim(ConfigIni(UserSoftSettings.File.FileWords, "SaveLog")))
        UserSoftSettings.SaveLoginLog = BitTrueValue(Trim(ConfigIni(UserSoftSettings.File.FileWords, "SaveLoginLog")))
        UserSoftSettings.AutoLoadData = BitTrueValue(Trim(ConfigIni(UserSoftSettings.File.FileWords, "AutoLoadData")))
        UserSoftSettings.MsgErrDescription = BitValue(Trim(ConfigIni(UserSoftSettings.File.FileWords, "MsgErrDescription")))

        UserSoftSettings.CopyOkMsg = BitValue(Trim(ConfigIni(UserSoftSettings.File.FileWords, "CopyOkMsg")))

        UserSoftSettings.DoubleClickCloseFrm = BitTrueValue(Trim(ConfigIni(UserSoftSettings.File.FileWords, "DoubleClickCloseFrm")))
        UserSoftSettings.ShowGUID = BitValue(Trim(ConfigIni(UserSoftSettings.File.FileWords, "ShowGUID")))
        UserSoftSettings.AccRowAddDefaultPrint = BitValue(Trim(ConfigIni(UserSoftSettings.File.FileWords, "AccRowAddDefaultPrint")))
        UserSoftSettings.AccRowAddDefaultPrintQuietly = BitValue(Trim(ConfigIni(UserSoftSettings.File.FileWords, "AccRowAddDefaultPrintQuietly")))

        UserSoftSettings.AccRowAddDefaultExt = BitValue(Trim(ConfigIni(UserSoftSettings.File.FileWords, "AccRowAddDefaultExt")))
        UserSoftSettings.AccRowRedHilite = BitTrueValue(Trim(ConfigIni(UserSoftSettings.File.FileWords, "AccRowRedHilite")))
        UserSoftSettings.AccRowZMinus = BitValue(Trim(ConfigIni(UserSoftSettings.File.FileWords, "AccRowZMinus")))
        UserSoftSettings.ShowLastTime = BitValue(Trim(ConfigIni(UserSoftSettings.File.FileWords, "ShowLastTime")))
        UserSoftSettings.ShowAddTime = BitValue(Trim(ConfigIni(UserSoftSettings.File.FileWords, "ShowAddTime")))
        UserSoftSettings.PageSize = BitValue(Trim(ConfigIni(UserSoftSettings.File.FileWords, "PageSize")))
        ' A result of 0 becomes 30, so a stored "50" gives 50 rows and a stored "0" gives 30.
        If UserSoftSettings.PageSize = 0 Then
            UserSoftSettings.PageSize = 30
        End If
        UserSoftSettings.DayInterval = BitValue(Trim(ConfigIni(UserSoftSettings.File.FileWords, "DayInterval")))
        ' Same rule as PageSize: a result of 0 becomes 30 days.
        If UserSoftSettings.DayInterval = 0 Then
            UserSoftSettings.DayInterval = 30
        End If

        UserSoftSettings.AutoShowWelcome = BitTrueValue(Trim(ConfigIni(UserSoftSettings.File.FileWords, "AutoShowWelcome")))
        UserSoftSettings.AutoAnalyse = BitTrueValue(Trim(ConfigIni(UserSoftSettings.File.FileWords, "AutoAnalyse")))

        UserSoftSettings.AccRowZeroHilite = BitTrueValue(Trim(ConfigIni(UserSoftSettings.File.FileWords, "AccRowZeroHilite")))

    End Sub

    ''' <summary>
    ''' Reads the file at SoftLocationSetting.File.File, which nothing in this module assigns, so
    ''' the caller must set it before this runs.
    ''' </summary>
    Public Sub SoftLocationSettingLoad()
        SoftLocationSetting.File.FileWords = GetFileWords(SoftLocationSetting.File.File)
        SoftLocationSetting.FrmEffect = ClearNullValue(Trim(ConfigIni(SoftLocationSetting.File.FileWords, "FrmEffect")))
        SoftLocationSetting.AutoSafeOpen = BitValue(IsNumbStr(Trim(ConfigIni(SoftLocationSetting.File.FileWords, "AutoSafeOpen")).ToString))
        Dim RsTime
        ' The fallback auto-lock time comes from the language data and is parsed as a number;
        ' RsTime is declared without a type.
        RsTime = CLng(IsNumbStr(SysLanguageNet.GetLanguageData("Value", "/Root/sFrm/Config.SysOther/AutoSafe/Time").ToString))
        SoftLocationSetting.AutoSafeTime = CLng(IsNumbStr(Trim(ConfigIni(SoftLocationSetting.File.FileWords, "AutoSafeTime")).ToString))
        ' Example: a stored 5 stays 5; a stored 0 with a language value of 15 becomes 15; if both
        ' are 0, the result is 10.
        SoftLocationSetting.AutoSafeTime = IIf(SoftLocationSetting.AutoSafeTime >= 1, SoftLocationSetting.AutoSafeTime, IIf(RsTime > 0, RsTime, 10))
        SoftLocationSetting.AutoSafeWork = ClearNullValue(Trim(ConfigIni(SoftLocationSetting.File.FileWords, "AutoSafeWork")))
        ' A blank or missing value becomes "lock".
        SoftLocationSetting.AutoSafeWork = IIf(IsBlank(SoftLocationSetting.AutoSafeWork.ToString), "lock", SoftLocationSetting.AutoSafeWork)

        SoftLocationSetting.AutoDelBackup = BitValue(IsNumbStr(Trim(ConfigIni(SoftLocationSetting.File.FileWords, "AutoDelBackup")).ToString))
        SoftLocationSetting.AutoDelBackupDay = CLng(IsNumbStr(Trim(ConfigIni(SoftLocationSetting.File.FileWords, "AutoDelBackupDay")).ToString))
        ' Anything below 1 becomes 90; for example, a stored 0 gives 90 days, and a stored 30
        ' stays 30.
        SoftLocationSetting.AutoDelBackupDay = IIf(SoftLocationSetting.AutoDelBackupDay >= 1, SoftLocationSetting.AutoDelBackupDay, 90)

        SoftLocationSetting.BackupPath = ClearNullValue(Trim(ConfigIni(SoftLocationSetting.File.FileWords, "BackupPath")))
        ' A blank path falls back to the Backup folder under the startup folder; that default ends
        ' with a backslash.
        SoftLocationSetting.BackupPath = IIf(IsBlank(SoftLocationSetting.BackupPath.ToString), Application.StartupPath + "\User\DayAccount\All Users\Backup\", SoftLocationSetting.BackupPath)
    End Sub

    ''' <summary>
    ''' The order matters: UserSoftFnFileLoad reads the text that UserSoftConfigFileLoad stores.
    ''' </summary>
    Public Sub UserSoftSettingLoad()
        UserSoftConfigFileLoad()

        UserSoftFnFileLoad()
    End Sub

    ''' <summary>
    ''' The path includes LoginUser.PassID, so the user must be loaded before this runs. Each page
    ''' key is then passed to ShowFldMod.PageFldConfigGet with Nothing as the second argument.
    ''' </summary>
    Public Sub UserSoftConfigLoad()

        UserSoftConfig.File.File = Application.StartupPath & "\User\DayAccount\" & LoginUser.PassID & "\Config.cfg"

        ShowFldMod.PageFldConfigGet("AccAcc", Nothing)
        ShowFldMod.PageFldConfigGet("AccBank", Nothing)
        ShowFldMod.PageFldConfigGet("AccType_InC", Nothing)
        ShowFldMod.PageFldConfigGet("AccType_OutC", Nothing)
        ShowFldMod.PageFldConfigGet("AccType_handler", Nothing)
        ShowFldMod.PageFldConfigGet("AccType_payType", Nothing)
        ShowFldMod.PageFldConfigGet("AccType_voucher", Nothing)

        ShowFldMod.PageFldConfigGet("UserManage", Nothing)
        ShowFldMod.PageFldConfigGet("AccRow", Nothing)
    End Sub

    ''' <summary>
    ''' Builds the same per-user Config.cfg path as UserSoftConfigLoad, based on LoginUser.PassID.
    ''' </summary>
    Public Sub UserSoftPrintSettingLoad()
        UserSoftPrintSetting.File = Application.StartupPath & "\User\DayAccount\" & LoginUser.PassID & "\Config.cfg"
    End Sub
End Module
