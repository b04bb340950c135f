''' <summary>
''' Form that edits the database connection settings held in SoftDataBase. The constructor copies
''' the current values into the controls. SaveData validates them, tests the connection for the
''' server option, copies them back, writes them as an INI block passed through SysNet.AscxEncrypt,
''' then reloads them through SoftUserDataBaseFileLoad. OpenFromFrm decides what happens next:
''' "/welcome" goes on to mainBin(1) after saving, and "/config" ends the program when the form
''' closes. When toSpace is 1, the form adds itself as a tab in SpaceFrm on load and removes itself
''' on closing.
''' </summary>
Public Class myDataBase
    ''' <summary>
    ''' Compared only against "/welcome" and "/config"; any other value, including "", makes saving
    ''' and closing do nothing beyond their own form work.
    ''' </summary>
    Public OpenFromFrm As String
    Friend toSpace As Integer = 0 '窗口处于分页空间
    ''' <summary>
    ''' Declared without a type, so members such as SpaceChildFrmNum and AddPageTabItem are resolved
    ''' late, at run time; it is touched only when toSpace is 1.
    ''' </summary>
    Friend SpaceFrm
    Public Function SaveData()
        If RadioBtnSqlServer.Checked = True Then
            SoftDataBase.DBType = 1
            If CheckServerInput() = False Then
                Exit Function
            Else
                '联接测试
                If ConnOpenTest(ServerHost.Text, ServerPort.Text, Me.Database.Text, UserName.Text, PassWord.Text, 0) = False Then
                    Exit Function
                End If
            End If
        Else
            ' The local option skips validation and the connection test, yet the hidden server
            ' fields are still copied and saved as they stand.
            SoftDataBase.DBType = 0
        End If
        SoftDataBase.DBIP = ServerHost.Text
        SoftDataBase.DBPort = ServerPort.Text
        SoftDataBase.DBName = Database.Text
        SoftDataBase.DBUser = UserName.Text
        SoftDataBase.DBPwd = PassWord.Text
        ' Builds text such as "[DataBase]" followed by "DBType=1" and "DBIP=host", one key per
        ' line; values are trimmed in the file, while SoftDataBase keeps them untrimmed.
        Dim confingDat As String = "[DataBase]" & vbNewLine
        confingDat = confingDat & "DBType=" & SoftDataBase.DBType & vbNewLine
        confingDat = confingDat & "DBIP=" & Trim(SoftDataBase.DBIP) & vbNewLine
        confingDat = confingDat & "DBPort=" & Trim(SoftDataBase.DBPort) & vbNewLine
        confingDat = confingDat & "DBName=" & Trim(SoftDataBase.DBName) & vbNewLine
        confingDat = confingDat & "DBUser=" & Trim(SoftDataBase.DBUser) & vbNewLine
        confingDat = confingDat & "DBPwd=" & Trim(SoftDataBase.DBPwd) & vbNewLine
        ' Backslashes become slashes only for the search, and Mid cuts the original path up to and
        ' including the last separator. For example, "data\cfg\db.ini" finds the separator at 9
        ' and gives "data\cfg\"; a path with no separator gives an empty folder.
        SysPublic.SysFilePath(Mid(SoftDataBase.DBFile.File, 1, InStrRev(SysPublic.ReplaceXY(SoftDataBase.DBFile.File, "\", "/", 1), "/", -1))) '建立目录
        SysFile.SaveOverlayIni(SoftDataBase.DBFile.File, SysNet.AscxEncrypt(confingDat))
        ' Runs after the write, so the reload reads the values just saved.
        SoftUserDataBaseFileLoad()
        MsgBox(GetLanguageData("text", "/Root/sFrm/Config.DataBase/Msg.Frm/Ok.1"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/Config.DataBase/Msg.Frm/Ok.1"))
        ' Only a "/welcome" caller gets the form closed after saving; other callers leave it open.
        Select Case OpenFromFrm
            Case "/welcome"
                mainBin(1)
                Me.Close()
        End Select
    End Function
    ''' <summary>
    ''' Uses the same validation and test as saving but stores nothing.
    ''' </summary>
    Private Sub TestConn_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TestConn.LinkClicked
        If CheckServerInput() = False Then
            Exit Sub
        End If
        ConnOpenTest(ServerHost.Text, ServerPort.Text, Me.Database.Text, UserName.Text, PassWord.Text, 1)
    End Sub
    ''' <summary>
    ''' Checks host, then database, then user, stopping at the first blank one and focusing it; port
    ''' and password may be left blank.
    ''' </summary>
    Public Function CheckServerInput() As Boolean
        If SysPublic.IsBlank(Me.ServerHost.Text) = True Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/Config.DataBase/Msg.Frm/Err.1"))
            CheckServerInput = False
            Me.ServerHost.Focus()
        ElseIf SysPublic.IsBlank(Me.Database.Text) = True Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/Config.DataBase/Msg.Frm/Err.2"))
            CheckServerInput = False
            Me.Database.Focus()
        ElseIf SysPublic.IsBlank(Me.UserName.Text) = True Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/Config.DataBase/Msg.Frm/Err.3"))
            CheckServerInput = False
            Me.UserName.Focus()
        Else
            CheckServerInput = True
        End If
    End Function
    ''' <summary>
    ''' Reads SoftDataBase, so the settings must already be loaded before the form is created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        If SoftDataBase.DBType = 1 Then
            Me.RadioBtnSqlServer.Checked = True
            Me.Panel1.Visible = True
        Else
            Me.RadioBtnSqlLocal.Checked = True
            Me.Panel1.Visible = False
        End If
        Me.ServerHost.Text = SoftDataBase.DBIP
        Me.ServerPort.Text = SoftDataBase.DBPort
        Me.Database.Text = SoftDataBase.DBName
        Me.UserName.Text = SoftDataBase.DBUser
        Me.PassWord.Text = SoftDataBase.DBPwd
    End Sub
    Private Sub RadioBtnSqlServer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioBtnSqlServer.CheckedChanged
        Me.Panel1.Visible = True
    End Sub
    Private Sub RadioBtnSqlLocal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioBtnSqlLocal.CheckedChanged
        Me.Panel1.Visible = False
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveData()
    End Sub

    ''' <summary>
    ''' The tab is added before LoadFrmLanguage runs, so its title is the form text as it stood
    ''' before localization; Me.Tag serves as the tab key here and on closing.
    ''' </summary>
    Private Sub myDataBase_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '处于分页空间
        If toSpace = 1 Then
            SpaceFrm.SpaceChildFrmNum = SpaceFrm.SpaceChildFrmNum + 1
            SpaceFrm.AddPageTabItem(Me.Tag, Me.Text)
            SpaceFrm.SelectedPageTabItem(Me.Tag)
        End If
        LoadFrmLanguage()
        '进场效果
        SysNet.FormEffect(Me, "in", SoftLocationSetting.FrmEffect)
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        '处于分页空间
        If toSpace = 1 Then
            SpaceFrm.DelPageTabItem(Me.Tag)
            ' The count is passed through SysPublic.BitValue before the decrement, and the host is
            ' closed once no child forms remain.
            SpaceFrm.SpaceChildFrmNum = SysPublic.BitValue(SpaceFrm.SpaceChildFrmNum) - 1
            If SpaceFrm.SpaceChildFrmNum <= 0 Then
                SpaceFrm.Close()
            End If
        End If
        '离场效果
        SysNet.FormEffect(Me, "out", SoftLocationSetting.FrmEffect)
        ' Runs after the exit effect.
        Select Case OpenFromFrm
            Case "/config"
                ' ExitApp's Application.Exit raises this Closing again; cleared so it exits once.
                OpenFromFrm = ""
                ExitApp()    '退出程序
        End Select
    End Sub
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Both "/config" and "/welcome" end the program on this message, while Closing handles
        ' only "/config"; the message is still passed to the base afterwards.
        If m.Msg = 274 And m.WParam = 61536 Then  '修正右上角关闭
            Select Case OpenFromFrm
                Case "/config", "/welcome"
                    ' ExitApp's Application.Exit raises Closing, which must not run ExitApp again.
                    OpenFromFrm = ""
                    ExitApp()    '退出程序
            End Select
        End If
        MyBase.WndProc(m)
    End Sub

    Sub LoadFrmLanguage()
        ' A failing lookup or font call skips to the next statement, so the remaining captions are
        ' still applied; each input box shares its label's font path.
        On Error Resume Next
        Me.Text = GetLanguageData("Caption", "/Root/sFrm/Config.DataBase")
        LabelServer.Text = GetLanguageData("Caption", "/Root/sFrm/Config.DataBase/LabelServer") : SetObjFontGUI(LabelServer, "/Root/sFrm/Config.DataBase/LabelServer")
        RadioBtnSqlServer.Text = GetLanguageData("Caption", "/Root/sFrm/Config.DataBase/rDB") : SetObjFontGUI(RadioBtnSqlServer, "/Root/sFrm/Config.DataBase/rDB")
        RadioBtnSqlLocal.Text = GetLanguageData("Caption", "/Root/sFrm/Config.DataBase/lDB") : SetObjFontGUI(RadioBtnSqlLocal, "/Root/sFrm/Config.DataBase/lDB")
        LabelSv.Text = GetLanguageData("Caption", "/Root/sFrm/Config.DataBase/Server") : SetObjFontGUI(LabelSv, "/Root/sFrm/Config.DataBase/Server")
        SetObjFontGUI(ServerHost, "/Root/sFrm/Config.DataBase/Server")
        LabelPort.Text = GetLanguageData("Caption", "/Root/sFrm/Config.DataBase/Port") : SetObjFontGUI(LabelPort, "/Root/sFrm/Config.DataBase/Port")
        SetObjFontGUI(ServerPort, "/Root/sFrm/Config.DataBase/Port")
        LabelDBName.Text = GetLanguageData("Caption", "/Root/sFrm/Config.DataBase/DBName") : SetObjFontGUI(LabelDBName, "/Root/sFrm/Config.DataBase/DBName")
        SetObjFontGUI(Database, "/Root/sFrm/Config.DataBase/DBName")

        LabelDBUser.Text = GetLanguageData("Caption", "/Root/sFrm/Config.DataBase/DBUser") : SetObjFontGUI(LabelDBUser, "/Root/sFrm/Config.DataBase/DBUser")
        SetObjFontGUI(UserName, "/Root/sFrm/Config.DataBase/DBUser")
        LabelDBPwd.Text = GetLanguageData("Caption", "/Root/sFrm/Config.DataBase/DBPwd") : SetObjFontGUI(LabelDBPwd, "/Root/sFrm/Config.DataBase/DBPwd")
        SetObjFontGUI(PassWord, "/Root/sFrm/Config.DataBase/DBPwd")
        TestConn.Text = GetLanguageData("Caption", "/Root/sFrm/Config.DataBase/DBtest") : SetObjFontGUI(TestConn, "/Root/sFrm/Config.DataBase/DBtest")
        btnSave.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post") : SetObjFontGUI(btnSave, "/Root/sPbcOpn/FrmCry/Save.Post")
        btnExit.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Exit") : SetObjFontGUI(btnExit, "/Root/sPbcOpn/FrmCry/Save.Exit")
    End Sub
End Class
