''' <summary>Preferences, column settings, data encryption, login password, profile, idle auto-safe and backup, with
''' the rules they rest on. Each test registers and logs in its own user.</summary>
Public Class SafetyTests
    ''' <summary>The program's default form instances (My.Forms).</summary>
    Private Shared ReadOnly Property Frm As WelmeFen.My.MyProject.MyForms
        Get
            ' These are the shared default instances, so a form reached through Frm keeps its
            ' state between tests.
            Return WelmeFen.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>How a message box from the given language node begins in what Answering reports (its title).</summary>
    Private Shared Function Box(ByVal path As String) As String
        ' Answering reports each message box as its title followed by "|", so this prefix is
        ' matched with StartsWith.
        Return SysLanguageNet.GetLanguageData("t", path) & "|"
    End Function

    ''' <summary>Registers a new user with the given password and logs in as Login does; returns the user name.</summary>
    Private Shared Function LogIn(ByVal pwd As String) As String
        TestEnv.Init()
        ' Waits up to 60 seconds for the SQLite connection; SpinUntil's False on timeout is
        ' ignored.
        Threading.SpinWait.SpinUntil(Function() LocalConn.SqliteConn IsNot Nothing, 60000)
        MainMod.SoftCultureSet()
        ' The name is "s" followed by 12 hex digits, new for each test.
        Dim name As String = "s" & Guid.NewGuid().ToString("N").Substring(0, 12)
        Using f As New userReg
            f.txtUserName.Text = name : f.txtPwd.Text = pwd : f.txtPwd2.Text = pwd
            Press(f, "btnReg_Click")
        End Using
        ' The tests treat 1 from CheckLogin as an accepted login and 0 as a refusal.
        Assert.Equal(1, CheckLogin(name, pwd))
        Settings.UserSoftSettingLoad()
        Settings.UserSoftConfigLoad()
        Return name
    End Function

    Private Shared Function CheckLogin(ByVal name As String, ByVal pwd As String) As Integer
        Dim r As Integer
        ' Any message box raised during the login check is answered with "".
        TestEnv.Answering("", Sub() r = New MemberLogin().CheckLogin(name, pwd))
        Return r
    End Function

    Private Shared Function UserPass(ByVal col As String) As String
        ' Returns the first column of the first row for the logged-in user's PassID, with
        ' ClearNullValue applied.
        Return SysPublic.ClearNullValue(ConnMod.GetRsRows("Select " & col & " From UserPass Where PassID='" & Settings.LoginUser.PassID & "'")(0, 0))
    End Function

    <Fact>
    Public Sub PreferencesSaveTheSettingsTextAndTakeEffect()
        LogIn("pw1")
        Dim dx As String = Settings.SoftLocationSetting.File.File
        ' The location settings file's text is kept and written back in Finally; if the file did
        ' not exist, nothing is restored.
        Dim kept As String = If(File.Exists(dx), File.ReadAllText(dx), Nothing)
        Try
            Press(Frm.sFrame, "HeadMenuManageConfig_Click")
            Dim sys As SysSetting = SysFrm.FrmFind("Frm_sysSetting"), fn As SysFn = SysFrm.FrmFind("Frm_SysFn"), other As SysOther = SysFrm.FrmFind("Frm_SysOther")
            sys.txtPageSize.Text = "17" : fn.txtOpenUser.Checked = False : other.txtAutoSafeTime.Value = 7 : other.AutoSafeExit.Checked = True
            ' With all four OpenAccRow boxes cleared, the save is expected to be refused with
            ' SysFn's Err.1 and to leave SoftSetting unchanged. Checking the S box at 247 lets it
            ' pass.
            fn.txtOpenAccRowYS.Checked = False : fn.txtOpenAccRowYZ.Checked = False : fn.txtOpenAccRowS.Checked = False : fn.txtOpenAccRowZ.Checked = False
            Dim before As String = UserPass("SoftSetting")
            Assert.StartsWith(Box("/Root/sFrm/Config.SysFn/Msg.Frm/Err.1"), Press(Frm.ConfigSpace, "BtnSave_Click").Single())
            Assert.Equal(before, UserPass("SoftSetting"))                    ' refused: nothing written
            fn.txtOpenAccRowS.Checked = True
            Assert.StartsWith(Box("/Root/sFrm/Config.Space/Msg.Frm/Ok.1"), Press(Frm.ConfigSpace, "BtnSave_Click").Single())
            Frm.ConfigSpace.Close()
        Finally
            If kept IsNot Nothing Then File.WriteAllText(dx, kept)
        End Try
        ' The stored SoftSetting decrypts to ini-style text that ConfigIni reads key by key.
        Dim words As String = SysNet.AscxDecrypt(UserPass("SoftSetting"))    ' stored encrypted, read back whole
        Assert.Equal("17", SysFile.ConfigIni(words, "PageSize"))
        Assert.Equal("0", SysFile.ConfigIni(words, "OpenAccRowZ"))
        ' The settings in memory are expected to match without a reload: PageSize 17 and OpenUser
        ' 0, with the client menu hidden.
        Assert.Equal(17, CInt(Settings.UserSoftSettings.PageSize))
        Assert.Equal(0, CInt(Settings.UserSoftFn.OpenUser))
        Assert.False(Frm.sFrame.HeadMenuClient.Available)
        Assert.Equal(7, CInt(Settings.SoftLocationSetting.AutoSafeTime))
        ' Checking AutoSafeExit is expected to give the work value "exit".
        Assert.Equal("exit", Settings.SoftLocationSetting.AutoSafeWork)
    End Sub

    <Fact>
    Public Sub ColumnSettingsAreWrittenToConfigCfgAndShapeTheList()
        LogIn("pw1")
        ' Polls every 100 ms for a visible column dialog opened by the call at 277, and handles it
        ' once.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim d As ShowFldConfig = Application.OpenForms.OfType(Of ShowFldConfig).FirstOrDefault(Function(x) x.Visible)
                               If d Is Nothing Then Return
                               t.Stop()
                               For Each it As ListViewItem In d.ListViewT.Items
                                   ' The row whose second cell tag is "Mobile" gets 0 in its third
                                   ' cell tag, which reads back as 0 for Mobile at 278, while Tel
                                   ' keeps 1.
                                   If it.SubItems(1).Tag = "Mobile" Then it.SubItems(2).Tag = 0
                               Next
                               Press(d, "btnSave_Click", "Y")
                           End Sub
        t.Start()
        TestEnv.Answering("Y", Sub() ShowFldMod.PageFldConfigSet("UserManage"))
        ' The section name is spelled "PageFld_UserMange", and the default of -1 tells a missing
        ' key apart from 0.
        Assert.Equal(0, SysIni.GetINI("PageFld_UserMange", "Mobile", -1, Settings.UserSoftConfig.File.File))
        Assert.Equal(1, SysIni.GetINI("PageFld_UserMange", "Tel", -1, Settings.UserSoftConfig.File.File))
        Using f As New UserManage
            f.loadListView(f.ListView1)
            Assert.False(f.ListView1.Columns.ContainsKey("HeaderUserMobile"))
            Assert.True(f.ListView1.Columns.ContainsKey("HeaderUserTel"))
        End Using
    End Sub

    <Fact>
    Public Sub DataEncryptionWrapsOneKeyRefusesAWrongPasswordAndKeepsTheKeyOnChange()
        Dim name As String = LogIn("pw1")
        Using f As New dataSafe
            f.txtsseOpen.Checked = True : f.txtPwd.Text = "key1" : f.txtPwd2.Text = "key1"
            Assert.StartsWith(Box("/Root/sFrm/dataSafe/Msg/Save.Ok"), Press(f, "btnSave_Click").Single())
        End Using
        ' The stored sseKey differs from the key held in memory, so the plain key is not what is
        ' saved.
        Dim key As String = Settings.LoginUser.sseKey
        Assert.Equal("1", UserPass("sseOpen"))
        Assert.NotEqual(key, UserPass("sseKey"))
        ' At the next login the key is unlocked through dataSafeCheck: a wrong password is refused.
        Dim t As New Timer With {.Interval = 100}, tries As Integer = 0, afterWrong As String = Nothing
        AddHandler t.Tick, Sub()
                               Dim d As dataSafeCheck = Application.OpenForms.OfType(Of dataSafeCheck).FirstOrDefault(Function(x) x.Visible)
                               If d Is Nothing Then Return
                               t.Stop()
                               tries += 1
                               d.txtPwd.Text = If(tries = 1, "nope", "key1")
                               Press(d, "btnCheck_Click")
                               If tries = 1 Then afterWrong = Settings.LoginUser.sseKey & "|" & d.Visible
                               ' The timer restarts to catch the same box again after the wrong
                               ' password.
                               t.Start()
                           End Sub
        t.Start()
        ' Clearing the key means the login can only get it back through the check box.
        Settings.LoginUser.sseKey = ""
        Assert.Equal(1, CheckLogin(name, "pw1"))
        t.Stop()
        Assert.Equal(2, tries)
        Assert.Equal("|True", afterWrong)                                    ' refused: no key, the box stays
        Assert.Equal(key, Settings.LoginUser.sseKey)
        ' Changing the data password needs the old one and keeps the same data key.
        Using f As New dataSafe
            f.txtsseOpen.Checked = True : f.txtPwdOld.Text = "bad" : f.txtPwd.Text = "key2" : f.txtPwd2.Text = "key2"
            ' A wrong old password gives Form.Err.2, and the right one at 320 saves.
            Assert.StartsWith(Box("/Root/sFrm/dataSafe/Msg/Form.Err.2"), Press(f, "btnSave_Click").Single())
            f.txtPwdOld.Text = "key1"
            Assert.StartsWith(Box("/Root/sFrm/dataSafe/Msg/Save.Ok"), Press(f, "btnSave_Click").Single())
        End Using
        ' The stored sseKey decrypts with the new password to the unchanged data key, and
        ' sseCheckKey decrypts with that key to the user's PassID.
        Assert.Equal(key, SysPublic.FilterStrNull(SysSecret.DeStrKey(256, 256, "key2", UserPass("sseKey"))))
        Assert.Equal(CStr(Settings.LoginUser.PassID), SysPublic.FilterStrNull(SysSecret.DeStrKey(256, 256, key, UserPass("sseCheckKey"))))
    End Sub

    <Fact>
    Public Sub AesRoundTripsTextAndAWrongKeyDoesNotGiveItBack()
        ' A COM object created by ProgID; its methods are late-bound calls.
        Dim aes = CreateObject("CyteVelAESRijndael.SecretClass")
        Dim c As String = aes.EnStrKey(256, 256, "k1", "13912345678 电话")
        Assert.NotEqual("13912345678 电话", c)
        Assert.Equal("13912345678 电话", SysPublic.FilterStrNull(aes.DeStrKey(256, 256, "k1", c)))
        Assert.NotEqual("13912345678 电话", SysPublic.FilterStrNull(aes.DeStrKey(256, 256, "k2", c)))
        ' Empty text also round-trips to "".
        Assert.Equal("", SysPublic.FilterStrNull(aes.DeStrKey(256, 256, "k1", aes.EnStrKey(256, 256, "k1", ""))))
    End Sub

    <Fact>
    Public Sub NewLoginPasswordNeedsTheOldOneAndIsWhatTheLockChecksUse()
        Dim name As String = LogIn("pw1")
        Using f As New ReNewPwd
            f.txtPwdOld.Text = "wrong" : f.txtPwd.Text = "pw2" : f.txtPwd2.Text = "pw2"
            Assert.StartsWith(Box("/Root/sFrm/Login/Msg.Frm/Err.3"), Press(f, "btnSave_Click").Single())
            f.txtPwdOld.Text = "pw1"
            Assert.StartsWith(Box("/Root/sFrm/UserPass/Msg/Save.Ok.Pwd"), Press(f, "btnSave_Click").Single())
        End Using
        ' The stored password is SysNetMod.Md5 of the new password.
        Assert.Equal(SysNetMod.Md5("pw2", 16), UserPass("PassWord"))
        ' Both lock checks must refuse the old password with the same LockSafe Err.2 message and
        ' accept the new one with DialogResult.OK.
        For Each check As Form In {New LockSafeCheck, New SafeLoginPwd}
            Dim entry As TextBox = check.Controls.Find("txtPwd", True).Single()
            entry.Text = "pw1"
            Assert.StartsWith(Box("/Root/sFrm/LockSafe/Msg/Form.Err.2"), Press(check, "btnCheck_Click").Single())
            entry.Text = "pw2"
            Press(check, "btnCheck_Click")
            Assert.Equal(DialogResult.OK, check.DialogResult)
        Next
        Assert.Equal(0, CheckLogin(name, "pw1"))
        Assert.Equal(1, CheckLogin(name, "pw2"))
    End Sub

    <Fact>
    Public Sub ProfileSavesTheFieldsAndAvatarAndTheBirthdayComesBackAtLogin()
        Dim name As String = LogIn("pw1")
        Dim face As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        Using b As New Drawing.Bitmap(4, 4) : b.Save(face, Drawing.Imaging.ImageFormat.Png) : End Using
        Using f As New myData
            f.txtPetName.Text = "Me" : f.txtSexB.Checked = True : f.txtBirthday.Value = New Date(1990, 5, 6)
            f.txtUserMail.Text = "me@x.cn" : f.txtUserFace.Text = face : f.txtUserFace.Tag = ".png"
            Assert.StartsWith(Box("/Root/sFrm/UserPass/Msg/Save.Ok.Upd"), Press(f, "btnSave_Click").Single())
        End Using
        Assert.Equal("me@x.cn", UserPass("UserMail"))
        Assert.Equal("1", UserPass("Sex"))
        Assert.True(File.Exists(Application.StartupPath & UserPass("UserFace")))
        Assert.Equal(1, CheckLogin(name, "pw1"))
        Assert.Equal(New Date(1990, 5, 6), Settings.LoginUser.Birthday)
    End Sub

    <Fact>
    Public Sub AutoSafeCountsIdleSecondsAndInputResetsThem()
        ' Only TestEnv.Init runs, with no user logged in. The two auto-safe values are kept and
        ' put back at 392.
        TestEnv.Init()
        Dim keep = (Settings.SoftLocationSetting.AutoSafeOpen, Settings.SoftLocationSetting.AutoSafeTime)
        Using f As New autoSafe
            Dim idle = GetType(autoSafe).GetField("IdleSeconds", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Settings.SoftLocationSetting.AutoSafeOpen = 1 : Settings.SoftLocationSetting.AutoSafeTime = 2
            idle.SetValue(f, 30)
            ' 0x0F is WM_PAINT. It is not input, so the idle count stays at 30 and False leaves
            ' the message to be handled normally.
            Assert.False(f.PreFilterMessage(Message.Create(IntPtr.Zero, &HF, IntPtr.Zero, IntPtr.Zero)))    ' a paint is no input
            Assert.Equal(30, idle.GetValue(f))
            ' 0x100 is WM_KEYDOWN, which is input, so the idle count drops to 0.
            f.PreFilterMessage(Message.Create(IntPtr.Zero, &H100, IntPtr.Zero, IntPtr.Zero))                ' a key press
            Assert.Equal(0, idle.GetValue(f))
            idle.SetValue(f, 30)
            Press(f, "Timer1_Tick")                                                                         ' the main window is not shown: no count
            ' With AutoSafeTime at 2, the status reads 0 idle out of 120.
            Assert.Equal("0/120", Frm.sFrame.ToolStripStatusAutoSafe.Text)
        End Using
        Settings.SoftLocationSetting.AutoSafeOpen = keep.Item1 : Settings.SoftLocationSetting.AutoSafeTime = keep.Item2
    End Sub

    <Fact>
    Public Sub BackupListsRestoresDeletesTheTickedAndOldBackupsAgeOut()
        LogIn("pw1")
        ' Splitting on both separators gives the file name from either path style.
        Dim Leaf = Function(x As String) x.Split("/"c, "\"c).Last()
        Dim marker As String = "s" & Guid.NewGuid().ToString("N").Substring(0, 12)
        Using f As New Backup
            Press(f, "headBackup_Click")
            ' The backup taken as newest is the last one by file name, whose name must carry 14
            ' digits.
            Dim made As ListViewItem = f.ListView1.Items.Cast(Of ListViewItem).OrderBy(Function(i) Leaf(i.Text)).Last()
            Assert.Matches("^database_\d{14}\.bak$", Leaf(made.Text))
            ' Restore a backup that holds one more user: it shows in the reopened database.
            Using c As New Data.SQLite.SQLiteConnection("Data Source=" & made.Text.Replace("\", "/")), cmd As New Data.SQLite.SQLiteCommand("Insert Into UserPass(UserName) Values(@n)", c)
                c.Open() : cmd.Parameters.AddWithValue("@n", marker) : cmd.ExecuteNonQuery()
            End Using
            ' Reading Handle creates the window, so the selection below is kept.
            Assert.NotEqual(IntPtr.Zero, f.ListView1.Handle)                  ' Mono keeps no selection without a window
            made.Selected = True
            ' Answering "Y" confirms the restore, and two message boxes are expected.
            Assert.Equal(2, Press(f, "WorkMenuRestore_Click", "Y").Count)
            ' GetRsRows gives an array when the marker user is found, so the restored database
            ' holds it.
            Assert.True(IsArray(ConnMod.GetRsRows("Select UserName From UserPass Where UserName='" & marker & "'")))
            ' Delete the ticked row.
            Dim gone As String = made.Text
            ' Deletion acts on checked rows, and the row must leave both the disk and the list.
            made.Checked = True
            Press(f, "DelBtn_Click", "Y")
            Assert.False(File.Exists(gone))
            Assert.DoesNotContain(f.ListView1.Items.Cast(Of ListViewItem), Function(i) i.Text = gone)
        End Using
        ' Auto-clean deletes backups older than AutoDelBackupDay, in subfolders too, and keeps the rest.
        Dim folder As String = Path.Combine(Settings.SoftLocationSetting.BackupPath, marker)
        Directory.CreateDirectory(folder)
        Dim young As String = Path.Combine(folder, "database_1.bak"), old As String = Path.Combine(folder, "database_2.bak")
        File.WriteAllText(young, "") : File.WriteAllText(old, "")
        ' young is dated AutoDelBackupDay - 1 days back and old AutoDelBackupDay + 1; with 30,
        ' that is 29 and 31 days.
        File.SetLastWriteTime(young, Now.AddDays(1 - Settings.SoftLocationSetting.AutoDelBackupDay))
        File.SetLastWriteTime(old, Now.AddDays(-1 - Settings.SoftLocationSetting.AutoDelBackupDay))
        ' Cleaning starts at the backup root and must reach the marker subfolder.
        Frm.Backup.DelFiles(Settings.SoftLocationSetting.BackupPath)
        Assert.True(File.Exists(young))
        Assert.False(File.Exists(old))
        ' Removes the test's subfolder and the young file still in it.
        Directory.Delete(folder, True)
    End Sub
End Class
