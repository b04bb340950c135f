Imports System.Threading
' The program keeps its state in modules: test classes run one after another.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
''' <summary>
''' Sets the program up as MainMod.mainBin does (crypto parameters, paths, language, Bin settings,
''' local settings) on a fresh copy of the empty database, and answers message boxes.
''' </summary>
Public Module TestEnv
    Private Ready As Boolean = False
    Public ReadOnly Property Root As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    Public Sub Init()
        If Ready Then Return
        Ready = True
        ' The program reads and writes under Application.StartupPath, which under the test host is
        ' the host's folder: lay the data files that the build puts next to the exe there, with a
        ' fresh empty database.
        Dim built As String = AppDomain.CurrentDomain.BaseDirectory
        If Directory.Exists(Path.Combine(Root, "User")) Then Directory.Delete(Path.Combine(Root, "User"), True)
        For Each eDir As String In {"Language", "Bin", "User"}
            FileIO.FileSystem.CopyDirectory(Path.Combine(built, eDir), Path.Combine(Root, eDir), True)
        Next
        MainMod.SoftCultureSet()
        Settings.AscRijndael.KeyBits = 128
        Settings.AscRijndael.BlockBits = 128
        Settings.AscRijndael.PassWord = "YOUR_ENCRYPTION_PASSWORD"
        Settings.SoftFilePath.BinSettingsXml = Root & "\Bin\Settings.xml"
        Settings.SoftLanguage.StartupPath = Root & "\Language\DayAccount\"
        Settings.SoftLanguage.DefaultIniPath = Root & "\Language\DefaultLanguage.ini"
        SysLanguageNet.GetLanguageWords(Settings.SoftLanguage.StartupPath, SysLanguageNet.SoftLanguageDefaultFilePath(), 0)
        Settings.SoftBinSettingsFileLoad()
        ' A local database choice, written as myDataBase saves it.
        Directory.CreateDirectory(Path.Combine(Root, "User", "DayAccount"))
        SysFile.SaveOverlayIni(Root & "\User\DayAccount\DataBase.dx", SysNet.AscxEncrypt("[DataBase]" & vbNewLine & "DBType=0" & vbNewLine))
        Settings.SoftUserDataBaseFileLoad()
        Settings.SoftLocationSetting.File.File = Root & "\User\DayAccount\Setting.dx"
        Settings.SoftLocationSettingLoad()
        ConnMod.ConnOpen(1)
    End Sub

    ''' <summary>Logs in as a new PassID (plain data), with that user's settings and folder.</summary>
    Public Sub LogIn()
        Init()
        ' Init returns at once while another class's Init still runs; it opens the database last.
        SpinWait.SpinUntil(Function() LocalConn.SqliteConn IsNot Nothing, 60000)
        MainMod.SoftCultureSet()
        Settings.LoginUser.PassID = 770000 + New Random().Next(99999)
        Settings.LoginUser.sseOpen = 0
        Directory.CreateDirectory(Application.StartupPath & "\User\DayAccount\" & Settings.LoginUser.PassID)
        Settings.UserSoftSettingLoad()
        Settings.UserSoftConfigLoad()
    End Sub

    ''' <summary>The first column of the first row of a parameterised query (@p0, @p1, …) on the local database.</summary>
    Public Function Exec(ByVal sql As String, ParamArray v() As Object) As Object
        Using cmd As New System.Data.SQLite.SQLiteCommand(sql, LocalConn.SqliteConn)
            For i As Integer = 0 To v.Length - 1 : cmd.Parameters.AddWithValue("@p" & i, v(i)) : Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Runs a form's own (private) event handler as its button does, answering message boxes; returns their texts.</summary>
    Public Function Press(ByVal f As Object, ByVal handler As String, Optional ByVal answer As String = "") As List(Of String)
        Return Answering(answer, Sub() f.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty}))
    End Function

    ''' <summary>Runs body while every message box that opens is answered with the button whose text starts with answer (or the first one).</summary>
    Public Function Answering(ByVal answer As String, ByVal body As Action) As List(Of String)
        Dim seen As New List(Of String)
        Ticking(50, Sub(t)
                        For Each f As Form In Application.OpenForms
                            If f.GetType.Name = "MessageBoxForm" Then
                                seen.Add(f.Text & "|" & AllText(f))
                                Dim btn As Button = Nothing
                                For Each c As Control In f.Controls
                                    If TypeOf c Is Button AndAlso (btn Is Nothing OrElse c.Text.StartsWith(answer)) Then btn = c
                                Next
                                If btn IsNot Nothing Then btn.PerformClick() Else f.Close()
                                Exit For
                            End If
                        Next
                    End Sub, body)
        Return seen
    End Function

    ''' <summary>Runs body while a timer calls tick every interval milliseconds, to answer the windows body opens.</summary>
    Public Sub Ticking(ByVal interval As Integer, ByVal tick As Action(Of System.Windows.Forms.Timer), ByVal body As Action)
        Dim t As New System.Windows.Forms.Timer With {.Interval = interval}
        AddHandler t.Tick, Sub() tick(t)
        t.Start()
        Try
            body()
        Finally
            t.Stop()
        End Try
    End Sub
    Private Function AllText(ByVal f As Control) As String
        Dim s As String = ""
        For Each c As Control In f.Controls
            s &= c.Text & " "
        Next
        Return s
    End Function
End Module
