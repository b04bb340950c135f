Imports CyteVelSysPublicNet
''' <summary>
''' Login window that signs a user in and hands over to the main frame sFrame. At load it localizes
''' its captions, fills the user and password boxes from the default account's files, and lists
''' every account with a saved sdx.dx file under User\DayAccount. Credentials live in two encrypted
''' INI-style files: ddx.dx holds the default PassID, and each PassID folder's sdx.dx holds
''' AutoLogin, User and Pwd. On a successful check it loads settings, runs the edition dialog, fills
''' sFrame's status bar and shows sFrame before closing itself. Login_Closeing depends on sFrame
''' already being open at that point.
''' </summary>
Public Class Login

    '确认密码
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim User
        Dim NewPwd
        '检索数据库传送参数是否有效
        User = SysPublicMod.SysPublic.SafeRequest(username.Text, 1, 0)
        NewPwd = SysPublicMod.SysPublic.SafeRequest(Password.Text, 1, 0)
        '检索参数结束


        If SysPublicMod.SysPublic.IsBlank(User) Then
            ' The message text and its title come from the same language node, read with the keys
            ' "text" and "t".
            MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/Login/Msg.Frm/Err.1"), MsgBoxStyle.Exclamation, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/Login/Msg.Frm/Err.1"))
            username.Focus()
        Else
            '验证登录
            Dim MemberLogin As New MemberLogin
            Dim CheckLoginResult As Integer
            ' Only a result of 1 continues; any other value leaves the form open and shows nothing
            ' here.
            CheckLoginResult = MemberLogin.CheckLogin(User, NewPwd)
            If CheckLoginResult = 1 Then
                '载入软件设置
                Settings.UserSoftSettingLoad()
                Settings.UserSoftConfigLoad()
                Settings.UserSoftPrintSettingLoad()
                '载入软件设置结束
                UserSoftFnEditionDialog()
                Me.Hide()
                With sFrame
                    .ToolStripStatusEdition.Text = SysFn.UserSoftFnEditionT(Settings.UserSoftFn.UserSoftFnEdition)
                    ' The status bar reads e.g. "Admin(admin/7)" for pet name Admin, user admin
                    ' and PassID 7. The database label reads e.g. "dbhost:1433/acct".
                    .ToolStripStatusUserInfo.Text = Settings.LoginUser.PetName & "(" & Settings.LoginUser.UserName & "/" & Settings.LoginUser.PassID & ")"
                    .ToolStripStatusDB.Text = Settings.SoftDataBase.DBIP & ":" & Settings.SoftDataBase.DBPort & "/" & Settings.SoftDataBase.DBName
                End With
                SysFn.sFrameUserSoftFnEdition(Settings.UserSoftFn.UserSoftFnEdition)
                sFrame.Show()
                ' sFrame is shown before this Close on purpose. Login_Closeing ends the whole
                ' process when it finds no open sFrame.
                Me.Close()
                ' Both flags are compared with 1, so any other stored value turns the welcome page
                ' or the login log off.
                If Settings.UserSoftSettings.AutoShowWelcome = 1 Then sFrame.HelpMenuSoftWelcome.PerformClick() '软件欢迎
                If Settings.UserSoftSettings.SaveLoginLog = 1 Then ConnMod.LogSaveData("User.Login", "UserLogin", User, "") '保存登录日志
            End If
        End If
    End Sub

    '版本选择载入对话框
    '需要版本选择返回true 不需要返回 false
    Public Function UserSoftFnEditionDialog()
        ' Only when this step flag is 0 is the dialog shown. Otherwise no return value is
        ' assigned.
        If Settings.UserSoftStep.StepSltSoftFnEdition = 0 Then
            If UserSoftFnEdition.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                UserSoftFnEditionDialog = True
            Else
                ' Any result other than OK shows the dialog again by calling itself, so it repeats
                ' until OK. The outer calls then return False.
                UserSoftFnEditionDialog()
                UserSoftFnEditionDialog = False
            End If
        End If
    End Function

    '软件启动时的时候载入程序默认用户ID
    Public Function LoadDefLoginUserPassID()
        '获取默认用户ID
        Dim DefUserIniWords As String
        ' ddx.dx is decoded in two layers, the AscxDecrypt of the whole file and then DecryptMyStr
        ' of the value. Its "User" key holds the default PassID, not a user name.
        DefUserIniWords = SysNetMod.SysNet.AscxDecrypt(SysPublicMod.SysFile.GetFileWords(Application.StartupPath & "\User\DayAccount\ddx.dx"))
        LoadDefLoginUserPassID = Trim(EnDecrypt.DecryptMyStr(SysPublicMod.SysFile.ConfigIni(DefUserIniWords, "User")))
    End Function

    '软件启动时的时候载入程序默认用户名密码
    Public Sub LoadDefLoginUserPwd()
        '[User]
        'AutoLogin=加密
        'User=名称
        'Pwd=密码
        Dim PassID As String = LoadDefLoginUserPassID()
        ' A blank PassID, such as when ddx.dx is missing or empty, leaves the boxes untouched.
        If SysPublicMod.SysPublic.IsBlank(PassID) = False Then
            Dim DefUserIniWords
            '获取默认用户
            Dim DefUserIniChain As String = Application.StartupPath & "\User\DayAccount\" & PassID & "\sdx.dx" '默认用户文件
            DefUserIniWords = SysNetMod.SysNet.AscxDecrypt(SysPublicMod.SysFile.GetFileWords(DefUserIniChain))
            ' AutoLogin was stored from the checkbox's CheckState and is turned back into a bit
            ' here for Checked.
            IsAutoLogin.Checked = SysPublicMod.SysPublic.BitValue(Trim(EnDecrypt.DecryptMyStr(SysPublicMod.SysFile.ConfigIni(DefUserIniWords, "AutoLogin"))))
            username.Text = Trim(EnDecrypt.DecryptMyStr(SysPublicMod.SysFile.ConfigIni(DefUserIniWords, "User")))
            Password.Text = Trim(EnDecrypt.DecryptMyStr(SysPublicMod.SysFile.ConfigIni(DefUserIniWords, "Pwd")))
            UserFile.Text = DefUserIniChain
        End If
    End Sub

    '保存登录用户和密码
    Public Sub SaveLoginUserPwd(ByVal PassID)
        ' Writes mirror LoadDefLoginUserPwd: ddx.dx gets the PassID under [defUser], and the
        ' PassID folder's sdx.dx gets the credentials.
        If SysPublicMod.SysPublic.IsBlank(PassID) = False Then
            Dim UserIniStr As String
            Dim DefUserIniStr As String = "[defUser]" & vbNewLine
            DefUserIniStr = DefUserIniStr & "User=" & EnDecrypt.EncryptMyStr(Trim(PassID)) & vbNewLine
            If IsAutoLogin.Checked Then
                UserIniStr = "[User]" & vbNewLine
                UserIniStr = UserIniStr & "AutoLogin=" & EnDecrypt.EncryptMyStr(Trim(IsAutoLogin.CheckState)) & vbNewLine
                UserIniStr = UserIniStr & "User=" & EnDecrypt.EncryptMyStr(Trim(username.Text)) & vbNewLine
                UserIniStr = UserIniStr & "Pwd=" & EnDecrypt.EncryptMyStr(Trim(Password.Text)) & vbNewLine
            Else
                ' With auto-login off the user file is still overwritten, with an empty string, so
                ' saved credentials for that PassID are cleared.
                UserIniStr = ""
            End If
            '记录默认用户设置
            SysPublicMod.SysFile.SaveOverlayIni(Application.StartupPath & "\User\DayAccount\ddx.dx", SysNetMod.SysNet.AscxEncrypt(DefUserIniStr))
            '记录默认用户设置结束
            '保存用户设置
            SysPublicMod.SysFile.SaveOverlayIni(Application.StartupPath & "\User\DayAccount\" & PassID & "\sdx.dx", SysNetMod.SysNet.AscxEncrypt(UserIniStr))
            '保存用户设置结束
        End If
    End Sub

    ''' <summary>
    ''' Cancel exits the application only when no main frame is open. Otherwise it just closes this
    ''' window and leaves sFrame running.
    ''' </summary>
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        If Not SysPublicMod.SysFrm.FrmIsOpen("sFrame", FormClass.checkTypeEnum.Name) Then
            ' ExitApp's Application.Exit raises Closing, which must not End inside it.
            RemoveHandler Me.FormClosing, AddressOf Login_Closeing
            MainMod.ExitApp()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub Login_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Captions are set before the saved user is loaded and before the list is filled, so later
        ' steps only touch the box contents.
        LoadFrmLanguage()
        LinkLabelRightFit(Me)
        LoadDefLoginUserPwd()
        With LinkLabDataBase
            .BackColor = Color.Transparent
            ' Setting the form as parent lets the transparent back color show the form's
            ' background behind the link.
            .Parent = Me
        End With
        LoadUserList()
    End Sub

    '载入语言设置
    Public Sub LoadFrmLanguage()
        ' A failed lookup skips only that line, so the rest of the form is still localized.
        On Error Resume Next
        Me.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Login")
        UsernameLabel.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Login/LabelUser")
        SysLanguageNet.SetObjFontGUI(UsernameLabel, "/Root/sFrm/Login/LabelUser")
        SysLanguageNet.SetObjFontGUI(username, "/Root/sFrm/Login/LabelUser")
        PasswordLabel.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Login/LabelPsw")
        SysLanguageNet.SetObjFontGUI(PasswordLabel, "/Root/sFrm/Login/LabelPsw")
        SysLanguageNet.SetObjFontGUI(Password, "/Root/sFrm/Login/LabelPsw")
        IsAutoLogin.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Login/AutoLogin")
        SysLanguageNet.SetObjFontGUI(IsAutoLogin, "/Root/sFrm/Login/AutoLogin")
        reg.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Login/Reg")
        SysLanguageNet.SetObjFontGUI(reg, "/Root/sFrm/Login/Reg")
        OK.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Login/PostBtn")
        SysLanguageNet.SetObjFontGUI(OK, "/Root/sFrm/Login/PostBtn")
        Cancel.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Login/PostCancel")
        SysLanguageNet.SetObjFontGUI(Cancel, "/Root/sFrm/Login/PostCancel")
        LinkLabDataBase.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Login/SoftSettings")
        SysLanguageNet.SetObjFontGUI(LinkLabDataBase, "/Root/sFrm/Login/SoftSettings")
        MenuItemDelUser.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Del")
        SysLanguageNet.SetObjFontGUI(MenuItemDelUser, "/Root/sPbcOpn/Menu/Del")
    End Sub

    '用户注册
    Private Sub reg_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles reg.LinkClicked
        userReg.Show()
    End Sub

    Private Sub Login_Closeing(sender As Object, e As System.EventArgs) Handles Me.FormClosing
        If Not SysPublicMod.SysFrm.FrmIsOpen("sFrame", FormClass.checkTypeEnum.Name) Then
            End
        Else
            SysNetMod.SysNet.FormEffect(Me, "out", Settings.SoftLocationSetting.FrmEffect)
        End If
    End Sub

    '显示数据库设置
    Private Sub LogoPictureBox_Click(sender As Object, e As System.EventArgs) Handles LogoPictureBox.Click
        ShowDBLoaSetting()
    End Sub

    '显示数据库设置
    Private Sub LinkLabDataBase_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabDataBase.LinkClicked
        ShowDBLoaSetting()
    End Sub

    '显示数据库设置
    Public Sub ShowDBLoaSetting()
        With SettingSpace
            .Show()
            .AccWorkSpace("myDataBase")
            .AccWorkSpace("SysOther")
            .SelectedPageTabItem("Frm_myDataBase")
        End With
    End Sub

    '载入用户列表
    Public Sub LoadUserList()
        Dim l As Integer
        ' AllDirectories is needed because each account's sdx.dx sits in its own PassID subfolder.
        Dim files() As String = System.IO.Directory.GetFiles(Application.StartupPath & "/User/DayAccount/", "sdx.dx", IO.SearchOption.AllDirectories)
        If files.Length > 0 Then
            For l = 0 To files.Length - 1
                Dim file = files(l)
                Dim DefUserIniWords, DefUserName, DefUserPwd As String
                DefUserIniWords = SysNetMod.SysNet.AscxDecrypt(SysPublicMod.SysFile.GetFileWords(file))
                DefUserName = Trim(EnDecrypt.DecryptMyStr(SysPublicMod.SysFile.ConfigIni(DefUserIniWords, "User")))
                DefUserPwd = Trim(EnDecrypt.DecryptMyStr(SysPublicMod.SysFile.ConfigIni(DefUserIniWords, "Pwd")))
                ' Files whose decoded User is blank are skipped. The file path is passed to each
                ' GwItem, and SelectionChangeCommitted later reads the item's tag as that path.
                If SysPublicMod.SysPublic.IsBlank(DefUserName) = False Then username.Items.Add(New GwItem(DefUserName, DefUserName, file, "", ""))
            Next
        End If
    End Sub

    '新的用户改变 自动更改密码
    Private Sub username_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles username.SelectionChangeCommitted
        ' TryCast yields Nothing for any item that is not a GwItem, so the path stays blank and
        ' the password is left as it is.
        Dim SltUsernameT As GwItem = TryCast(username.Items(username.SelectedIndex), GwItem) '获取当前用户的文件地址
        Dim SltUserFilePath As String = ""
        If SltUsernameT IsNot Nothing Then SltUserFilePath = SltUsernameT.tag
        If SysPublicMod.SysPublic.IsBlank(SltUserFilePath) = False Then
            Dim UserIniWords As String
            UserIniWords = SysNetMod.SysNet.AscxDecrypt(SysPublicMod.SysFile.GetFileWords(SltUserFilePath))
            ' Only the password and file path are updated; the combo box already shows the chosen
            ' name.
            Password.Text = Trim(EnDecrypt.DecryptMyStr(SysPublicMod.SysFile.ConfigIni(UserIniWords, "Pwd")))
            UserFile.Text = SltUserFilePath
        End If
    End Sub

    '删除用户
    Private Sub MenuItemDelUser_Click(sender As Object, e As System.EventArgs) Handles MenuItemDelUser.Click
        ' Both the file path and a user name must be present. UserFile is only set by
        ' LoadDefLoginUserPwd or by choosing a listed user.
        If Not SysPublicMod.SysPublic.IsBlank(UserFile.Text) And Not SysPublicMod.SysPublic.IsBlank(username.Text) Then
            With DelPassConfirm
                .User = username.Text
                .UserFile = UserFile.Text
            End With
            If DelPassConfirm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                username.Text = ""
                Password.Text = ""
                ' The list must be cleared before LoadUserList, which only appends, or every
                ' account would appear twice.
                username.Items.Clear()
                LoadUserList()
            End If
        End If
    End Sub

    Private Sub PictureBox1_MouseEnter(sender As Object, e As System.EventArgs) Handles PictureBox1.MouseEnter
        PictureBox1.Image = My.Resources.close2
    End Sub

    Private Sub PictureBox1_MouseLeave(sender As Object, e As System.EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.Image = My.Resources.close1
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As System.EventArgs) Handles PictureBox1.Click
        ' The close picture shares the delete-user menu item's handler, with the same checks and
        ' confirmation.
        MenuItemDelUser.PerformClick()
    End Sub

End Class
