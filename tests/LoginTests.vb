''' <summary>First run, register, log in, remembered logins, the edition chooser, backup on exit, the language
''' menu, the daily settings check, and the rules they rest on. Each test registers its own user.</summary>
Public Class LoginTests
    Private Shared Sub Ready()
        TestEnv.Init()
        Threading.SpinWait.SpinUntil(Function() LocalConn.SqliteConn IsNot Nothing, 60000)
    End Sub

    ''' <summary>Runs body, answering each message box with its first button; returns the boxes' texts.</summary>
    Private Shared Function Boxes(ByVal body As Action) As List(Of String)
        ' Every 50 ms a tick looks for a form whose type is MessageBoxForm, reads its private
        ' msgbox_text and clicks its first button.
        Dim seen As New List(Of String)
        TestEnv.Ticking(50, Sub(t)
                                For Each f As Form In Application.OpenForms
                                    If f.GetType.Name = "MessageBoxForm" Then
                                        seen.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                        f.Controls.OfType(Of Button).First().PerformClick()
                                        ' Clicking closes the box and so changes
                                        ' Application.OpenForms, which must not be enumerated
                                        ' after that; at most one box is handled per tick.
                                        Exit For
                                    End If
                                Next
                            End Sub, body)
        Return seen
    End Function

    ''' <summary>Runs a form's own (private) event handler, as its button or menu item does.</summary>
    Private Shared Function Press(ByVal f As Object, ByVal handler As String, Optional ByVal sender As Object = Nothing) As List(Of String)
        ' Runs the private handler by reflection inside Boxes, so the result is the texts of the
        ' boxes it raised.
        Return Boxes(Sub() f.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {sender, EventArgs.Empty}))
    End Function

    Private Shared Function Register(ByVal name As String, ByVal pwd As String, Optional ByVal pwd2 As String = Nothing, Optional ByVal mail As String = "") As List(Of String)
        Using f As New userReg
            ' When pwd2 is Nothing, the confirmation field gets the same password.
            f.txtUserName.Text = name : f.txtEMail.Text = mail : f.txtPwd.Text = pwd : f.txtPwd2.Text = If(pwd2, pwd)
            Return Press(f, "btnReg_Click")
        End Using
    End Function

    Private Shared Function NewName() As String
        ' "u" plus 12 hex digits gives each test a new name without quotes or spaces, which
        ' matters because Register's check concatenates it into SQL.
        Return "u" & Guid.NewGuid().ToString("N").Substring(0, 12)
    End Function

    Private Shared Function Msg(ByVal path As String) As String
        Return SysLanguageNet.GetLanguageData("text", path)
    End Function

    Private Shared Function CheckLogin(ByVal name As String, ByVal pwd As String, ByRef result As Integer) As List(Of String)
        Dim r As Integer
        ' A ByRef parameter cannot be used inside a VB lambda, so the result goes through local r
        ' first.
        Dim seen = Boxes(Sub() r = New MemberLogin().CheckLogin(name, pwd))
        result = r
        Return seen
    End Function

    <Fact>
    Public Sub FirstRunSavesTheLocalDatabaseChoiceAndReadsItBack()
        Ready()
        Dim dx As String = Application.StartupPath & "\User\DayAccount\DataBase.dx"
        ' A ciphered file holding DBType=0 and a marker is written first; once the save is done
        ' the marker must be gone, so the file is rewritten, not merged.
        SysFile.SaveOverlayIni(dx, SysNet.AscxEncrypt("[DataBase]" & vbNewLine & "DBType=0" & vbNewLine & "DBIP=marker" & vbNewLine))
        Using f As New myDataBase
            f.RadioBtnSqlLocal.Checked = True
            Assert.Equal(Msg("/Root/sFrm/Config.DataBase/Msg.Frm/Ok.1"), Boxes(Sub() f.SaveData()).Single())
        End Using
        Dim words As String = SysNet.AscxDecrypt(SysFile.GetFileWords(dx))
        Assert.Equal("0", SysFile.ConfigIni(words, "DBType"))
        Assert.DoesNotContain("marker", words)
        ' The in-memory settings hold the choice just saved.
        Assert.Equal(0, CInt(Settings.SoftDataBase.DBType))
    End Sub

    <Fact>
    Public Sub RegisterRefusesBadEntriesAndInsertsTheUser()
        Ready()
        Dim name As String = NewName()
        ' Each bad input gets its own message, in this order: empty name, name with a space, bad
        ' e-mail, empty password, passwords that differ. Then a valid registration, then a repeat
        ' of a taken name.
        Assert.Equal(Msg("/Root/sFrm/UserPass/Msg/Form.Err.5"), Register("", "pw1").Single())
        Assert.Equal(Msg("/Root/sFrm/UserPass/Msg/Form.Err.6"), Register("a b", "pw1").Single())
        Assert.Equal(Msg("/Root/sFrm/UserPass/Msg/Form.Err.7"), Register(name, "pw1", , "bad").Single())
        Assert.Equal(Msg("/Root/sFrm/UserPass/Msg/Form.Err.8"), Register(name, "").Single())
        Assert.Equal(Msg("/Root/sFrm/UserPass/Msg/Form.Err.4"), Register(name, "pw1", "pw2").Single())
        Assert.Equal(Msg("/Root/sFrm/UserPass/Msg/Save.Ok.Reg"), Register(name, "pw1", , "a@b.cn").Single())
        Dim row = ConnMod.GetRsRows("Select PassID,PassWord,UserMail From UserPass Where UserName='" & name & "'")
        ' New PassIDs start at 666666.
        Assert.True(CLng(row(0, 0)) >= 666666)
        ' The password is stored as Md5("pw1",16), the same value IniSqlMd5AndRijndaelRules
        ' checks.
        Assert.Equal("6d04289354dcf161", row(1, 0))
        Assert.Equal("a@b.cn", row(2, 0))
        Assert.Equal(Msg("/Root/sFrm/UserPass/Msg/Form.Err.9"), Register(name, "x").Single())
    End Sub

    <Fact>
    Public Sub CheckLoginAcceptsTheRightPasswordOnly()
        Ready()
        Dim name As String = NewName(), r As Integer
        Register(name, "pw1")
        ' A wrong password and an unknown user each give their own message and result 0.
        Assert.Equal(Msg("/Root/sFrm/Login/Msg.Frm/Err.2"), CheckLogin(name, "wrong", r).Single())
        Assert.Equal(0, r)
        Assert.Equal(Msg("/Root/sFrm/Login/Msg.Frm/Err.4"), CheckLogin(NewName(), "pw1", r).Single())
        Assert.Equal(0, r)
        ' The right password shows no box, returns 1, sets LoginUser and makes the user's folder.
        Assert.Empty(CheckLogin(name, "pw1", r))
        Assert.Equal(1, r)
        Assert.Equal(name, Settings.LoginUser.UserName)
        Assert.True(Directory.Exists(Application.StartupPath & "\User\DayAccount\" & Settings.LoginUser.PassID))
    End Sub

    <Fact>
    Public Sub RememberedLoginIsWrittenReadBackAndForgotten()
        Ready()
        Dim name As String = NewName(), r As Integer
        Register(name, "pw1")
        CheckLogin(name, "pw1", r)
        Dim userDir As String = Application.StartupPath & "\User\DayAccount\" & Settings.LoginUser.PassID
        Using f As New Login
            f.IsAutoLogin.Checked = True : f.username.Text = name : f.Password.Text = "pw1"
            ' Saving with auto-login checked writes sdx.dx in the user's folder; the next lines
            ' read name, password and the flag back from it.
            f.SaveLoginUserPwd(Settings.LoginUser.PassID)
        End Using
        Assert.True(File.Exists(userDir & "\sdx.dx"))
        Using f As New Login
            f.LoadDefLoginUserPwd()
            Assert.Equal(name, f.username.Text)
            Assert.Equal("pw1", f.Password.Text)
            Assert.True(f.IsAutoLogin.Checked)
            f.LoadUserList()
            Assert.Contains(name, f.username.Items.Cast(Of Object).Select(Function(i) i.ToString()))
        End Using
        Using d As New DelPassConfirm With {.User = name, .UserFile = userDir & "\sdx.dx"}
            d.txtDelUserDataAll.Checked = True : d.Password.Text = "wrong"
            ' A wrong password in the delete confirmation is refused and keeps the file.
            Assert.Equal(Msg("/Root/sFrm/Login/Msg.Frm/Err.3"), Press(d, "BtnSave_Click").Single())
            Assert.True(File.Exists(userDir & "\sdx.dx"))
            d.Password.Text = "pw1"
            ' The right password with "delete all data" removes the whole user folder.
            Press(d, "BtnSave_Click")
        End Using
        Assert.False(Directory.Exists(userDir))
    End Sub

    <Fact>
    Public Sub EditionChosenOnFirstLoginIsSavedSoTheNextLoginDoesNotAsk()
        Ready()
        Dim name As String = NewName(), r As Integer
        Register(name, "pw1")
        CheckLogin(name, "pw1", r)
        Settings.UserSoftSettingLoad()
        ' A user who has just registered has not chosen an edition, so the step is 0.
        Assert.Equal(0, Settings.UserSoftStep.StepSltSoftFnEdition)
        Using f As New UserSoftFnEdition
            f.RadioFnBasic.Checked = True
            Press(f, "OK_Click")
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        ' SoftSetting is emptied before the second login, so the checks below read what that login
        ' and UserSoftSettingLoad produce.
        Settings.LoginUser.SoftSetting = ""
        CheckLogin(name, "pw1", r)
        Settings.UserSoftSettingLoad()
        Assert.Equal(1, Settings.UserSoftStep.StepSltSoftFnEdition)
        Assert.Equal("Basic", Settings.UserSoftFn.UserSoftFnEdition)
        ' After choosing Basic, the step is 1, the edition is Basic and OpenUser is 0.
        Assert.Equal(0, CInt(Settings.UserSoftFn.OpenUser))
    End Sub

    <Fact>
    Public Sub BackupOnExitCopiesTheDatabaseIntoTheBackupFolder()
        Ready()
        Dim folder As String = SysPublic.SysFilePath(Settings.SoftLocationSetting.BackupPath)
        Dim before As Integer = Directory.GetFiles(folder, "database_*.bak").Length
        ' The wait of over a second gives this backup a time apart from any backup made just
        ' before, so the count grows by exactly one.
        Threading.Thread.Sleep(1100)
        ' A database untouched for longer than the auto-clean age: its backup carries the time it was made.
        File.SetLastWriteTime(LocalConn.UserDataBaseFile(), Now.AddDays(-1 - Settings.SoftLocationSetting.AutoDelBackupDay))
        MainMod.BackupBin()
        Dim made = Directory.GetFiles(folder, "database_*.bak")
        Assert.Equal(before + 1, made.Length)
        ' Backup names sort in time order, so the last one by name is the newest.
        Dim newest As String = made.OrderBy(Function(x) Path.GetFileName(x)).Last()
        Assert.Equal(New FileInfo(LocalConn.UserDataBaseFile()).Length, New FileInfo(newest).Length)
        ' Auto-clean keeps the new backup even though the database's write time is past the age
        ' limit, because the backup carries the time it was made.
        WelmeFen.My.MyProject.Forms.Backup.DelFiles(folder)
        Assert.True(File.Exists(newest))
    End Sub

    <Fact>
    Public Sub LanguageMenuListsTheFilesAndSavesThePick()
        Ready()
        Using f As New sFrame
            f.MenuLanguageLoad()
            Dim item As ToolStripMenuItem = f.HeadMenuLanguage.DropDownItems.OfType(Of ToolStripMenuItem).First(Function(i) CStr(i.Tag) = "CN.Language")
            ' The menu item is passed as sender, as a click on it does.
            Press(f, "MenuLanguageClick", item)
            Assert.True(item.Checked)
        End Using
        ' The pick is written as the default file's only line.
        Assert.Equal("LanguageFile=CN.Language", File.ReadAllText(Settings.SoftLanguage.DefaultIniPath).Trim())
    End Sub

    <Fact>
    Public Sub BrokenTemporaryLanguageUpdateKeepsTheLanguageInUse()
        Ready()
        Dim before As String = Msg("/Root/sFrm/AccRow/Msg/Save.Ok.Add")
        Using f As New EditLanguage
            f.LanguageTxt.Text = "<Root><broken"
            ' Assert.Contains on the list of box texts needs one box whose text is exactly
            ' Err.LanguagePackage.
            Assert.Contains("Err.LanguagePackage", Press(f, "BtnReNew_Click"))     ' 临时更新 > Yes
        End Using
        Assert.Equal(before, Msg("/Root/sFrm/AccRow/Msg/Save.Ok.Add"))
    End Sub

    <Fact>
    Public Sub DailySettingsCheckIsSkippedWhenAlreadyAskedToday()
        Ready()
        Settings.SoftFilePath.OnlineUpdateIni = Application.StartupPath & "\Bin\Update.ini"
        ' The ask time, 5 s ago, becomes text in the current culture; the file must come out of
        ' FrmLoad unchanged.
        Dim asked As String = "SoftSettingsUpdateAskTime=" & Now.AddSeconds(-5)
        SysFile.SaveOverlayIni(Settings.SoftFilePath.OnlineUpdateIni, asked)
        Using s As New SysLoad
            s.FrmLoad()
        End Using
        Assert.Equal(asked, SysFile.GetFileWords(Settings.SoftFilePath.OnlineUpdateIni).Trim())
    End Sub

    <Fact>
    Public Sub TrayMenuWaitsForLoginAndRestoresTheHiddenMainWindow()
        Ready()
        Dim tray As SysLoad = WelmeFen.My.MyProject.Forms.SysLoad, main As sFrame = WelmeFen.My.MyProject.Forms.sFrame
        Dim opening = Function()
                          Dim e As New ComponentModel.CancelEventArgs
                          ' MenuWork_Opening is invoked by reflection, and its CancelEventArgs
                          ' reports whether the tray menu would open.
                          tray.GetType().GetMethod("MenuWork_Opening", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tray, {Nothing, e})
                          Return e.Cancel
                      End Function
        Settings.LoginUser.PassID = 0
        ' With PassID 0 the menu is cancelled; any logged-in PassID lets it open.
        Assert.True(opening())
        Settings.LoginUser.PassID = 770000 + New Random().Next(99999)
        Assert.False(opening())
        Boxes(Sub() main.Show())
        Press(main, "HeadMenuHideSFrame_Click")
        Assert.False(main.Visible)
        ' The tray item shows the hidden main window again in Normal state.
        Press(tray, "MenuItemHF_Click")
        Assert.True(main.Visible)
        Assert.Equal(FormWindowState.Normal, main.WindowState)
        main.Hide()
    End Sub

    <Fact>
    Public Sub CloseBoxRefusalKeepsTheMainAndLockWindowsThroughMonosFollowingClose()
        Ready()
        Using main As New sFrame
            Boxes(Sub() main.Show())
            Dim send = Sub(msg As Integer, wParam As Integer)
                           ' WndProc is protected, so each message is handed to it by reflection,
                           ' built on the window's own handle.
                           main.GetType().GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, {Message.Create(main.Handle, msg, New IntPtr(wParam), IntPtr.Zero)})
                       End Sub
            ' The window manager's close arrives under Mono as SC_CLOSE and then WM_CLOSE.
            Dim seen = TestEnv.Answering("Cancel", Sub()
                                                       ' 274 carrying 61536 is the SC_CLOSE part and 16 the
                                                       ' WM_CLOSE part. Cancelling the single exit prompt
                                                       ' must keep the window open and visible.
                                                       send(274, 61536)
                                                       send(16, 0)
                                                   End Sub)
            Assert.Equal(SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/Msg/Program/sltExit"), seen.Single().Split("|"c)(0))
            Assert.False(main.IsDisposed)
            Assert.True(main.Visible)
        End Using
        Using lock As New LockSafeCheck     ' the lock window's close box: No keeps it, and the program locked
            Boxes(Sub() lock.Show())
            TestEnv.Answering("No", Sub()
                                        ' The same two messages, as anonymous pairs, are sent to
                                        ' the lock window, and "No" keeps it open.
                                        For Each wm In {New With {.m = 274, .w = 61536}, New With {.m = 16, .w = 0}}
                                            lock.GetType().GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lock, {Message.Create(lock.Handle, wm.m, New IntPtr(wm.w), IntPtr.Zero)})
                                        Next
                                    End Sub)
            Assert.False(lock.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub NewsTickerShowsTheFeedsHeadlineWithItsLink()
        Ready()
        Dim feed As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xml")
        ' A local feed file holds two headlines, each with its url.
        File.WriteAllText(feed, "<Root><News><Rolling><Item text=""One"" url=""http://one/"" /><Item text=""Two"" url=""http://two/"" /></Rolling></News></Root>")
        Dim label As New ToolStripStatusLabel
        Dim news As New newsCls
        news.NewsRolling(label, New Uri(feed).AbsoluteUri, 0)   ' 0 s: the first headline once
        ' The headline is filled in after NewsRolling returns, so the test polls up to 5 s for the
        ' first url in the label's Tag.
        Assert.True(Threading.SpinWait.SpinUntil(Function() CStr(label.Tag) = "http://one/", 5000))
        Assert.Equal("One", label.Text)
    End Sub

    <Fact>
    Public Sub IniSqlMd5AndRijndaelRules()
        Ready()
        Dim ini As String = "[User]" & vbNewLine & "AutoLogin=1" & vbNewLine & "User=abc" & vbNewLine
        Assert.Equal("abc", SysFile.ConfigIni(ini, "User"))
        ' A key missing from the ini text reads as "".
        Assert.Equal("", SysFile.ConfigIni(ini, "Pwd"))
        ' A single quote is doubled for SQL.
        Assert.Equal("O''Brien", SysPublic.SafeRequest("O'Brien", 1, 0))
        Assert.Equal("6d04289354dcf161", SysNetMod.Md5("pw1", 16))
        Dim secret As String = SysNet.AscxEncrypt(ini)
        Assert.DoesNotContain("abc", secret)
        ' The ciphered text hides the plain values and deciphers back to the exact input.
        Assert.Equal(ini, SysNet.AscxDecrypt(secret))
    End Sub
End Class
