Imports CyteVelSysPublicNet
Public Class userReg

    Private Sub ExitFrm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order, and the first failure stops the handler. Each failure shows one
    ''' localized message whose body comes from the "text" entry and whose caption comes from the
    ''' "t" entry. Nothing is read from or written to the database until every input check has
    ''' passed.
    ''' </summary>
    Private Sub btnReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReg.Click
        Dim UserName As String
        Dim PetName As String
        Dim UserMail As String
        Dim PassWord As String
        Dim PwdOk As String
        ' Every field goes through SafeRequest with the same arguments and is then trimmed. So
        ' leading and trailing spaces in a password are dropped before the two passwords are
        ' compared and hashed.
        UserName = Trim(SysPublic.SafeRequest((txtUserName.Text), 1, 0))
        PetName = Trim(SysPublic.SafeRequest((txtPetName.Text), 1, 0))
        UserMail = Trim(SysPublic.SafeRequest((txtEMail.Text), 1, 0))
        PassWord = Trim(SysPublic.SafeRequest((txtPwd.Text), 1, 0))
        PwdOk = Trim(SysPublic.SafeRequest((txtPwd2.Text), 1, 0))
        If SysPublicMod.SysPublic.IsBlank(UserName) Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/UserPass/Msg/Form.Err.5"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/UserPass/Msg/Form.Err.5"))
            txtUserName.Focus()
            Return
        End If
        ' Unlike the other checks, this one does not move focus back to a text box.
        If SysPublic.LetterOrNum(UserName) = False Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/UserPass/Msg/Form.Err.6"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/UserPass/Msg/Form.Err.6"))
            Return
        End If
        'Mail允许为空，如果不为空那么就判断Mail地址是否正确
        If SysPublic.IsBlank(UserMail) = False Then
            If InStr(UserMail, "@") <= 0 Or InStr(UserMail, ".") <= 0 Or InStr(UserMail, "@.") > 0 Or UserMail.Substring(UserMail.Length - 1) = "." Or UserMail.Substring(0, 1) = "@" Then
                MsgBox(GetLanguageData("text", "/Root/sFrm/UserPass/Msg/Form.Err.7"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/UserPass/Msg/Form.Err.7"))
                txtEMail.Focus()
                Return
            End If
        End If
        If SysPublic.IsBlank(PassWord) Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/UserPass/Msg/Form.Err.8"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/UserPass/Msg/Form.Err.8"))
            txtPwd.Focus()
            Return
        End If
        ' Both values were trimmed on input, so "abc " and "abc" count as a match here.
        If PassWord <> PwdOk Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/UserPass/Msg/Form.Err.4"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/UserPass/Msg/Form.Err.4"))
            txtPwd.Focus()
            Return
        End If
        '查询数据库是否已经存在用户
        Dim regPassWord As String
        'PetName 用户昵称是否存在不做检测
        regPassWord = Md5(PassWord, 16)
        '检测用户是否存在
        If CheckData("Select PassID From UserPass Where UserName='" & Replace(UserName, "'", "''") & "'") = 1 Then
            ' This runs only when CheckData returns exactly 1 for the user-name lookup; any other
            ' result lets registration go on. The name's single quotes were doubled so it sits
            ' inside the SQL literal.
            MsgBox(GetLanguageData("text", "/Root/sFrm/UserPass/Msg/Form.Err.9"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/UserPass/Msg/Form.Err.9"))
            txtUserName.Focus()
            Return
        End If
        '生成数据
        Dim newGUID As String
        ' The new PassID is the current maximum plus one. For example, a maximum of 666670 gives
        ' 666671.
        Dim PassID As Long
        Dim regData As Object
        newGUID = SysPublic.getGUID()
        regData = GetRsRows("Select Max(PassID) From UserPass")
        ' If GetRsRows does not return an array, or the maximum is blank (as in an empty table),
        ' numbering starts at 666666.
        If IsArray(regData) Then
            If SysPublic.IsBlank((regData(0, 0)).ToString) = False Then
                PassID = CLng(regData(0, 0)) + 1
            Else
                PassID = 666666
            End If
        Else
            PassID = 666666
        End If

        ' Only the hashed password is stored, never the typed one. Single quotes are doubled in
        ' the user name, mail and pet name. The GUID, id and hash go in as they are, and RegTime
        ' is the current time converted to text by the concatenation.
        Dim getDataStr As String = _
        "Insert Into UserPass " & _
        "(RowGUID,PassID,PassWord,UserName,UserMail,PetName,RegTime)" & _
        "Values('" & _
        newGUID & "','" & _
        PassID & "','" & _
        regPassWord & "','" & _
        Replace(UserName, "'", "''") & "','" & _
        Replace(UserMail, "'", "''") & "','" & _
        Replace(PetName, "'", "''") & "','" & _
        Now & "')"

        ' Any non-zero result from PostRsRows counts as success. On success the form closes and a
        ' "UserPass.Reg" log entry is written with the user name, the new id and the time. On
        ' failure the form stays open with the typed values kept.
        If PostRsRows(getDataStr) <> 0 Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/UserPass/Msg/Save.Ok.Reg"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/UserPass/Msg/Save.Ok.Reg"))
            Me.Close()
            LogSaveData("UserPass.Reg", UserName, PassID, Now)
        Else
            MsgBox(GetLanguageData("text", "/Root/sFrm/UserPass/Msg/Save.Err"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/UserPass/Msg/Save.Err"))
        End If


    End Sub

    ''' <summary>
    ''' This plays the "out" effect from the saved effect setting on every close, including after a
    ''' successful registration and when the exit button is used.
    ''' </summary>
    Private Sub userReg_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SysNet.FormEffect(Me, "out", Settings.SoftLocationSetting.FrmEffect)
    End Sub

    Private Sub userReg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The "in" effect runs before the captions and fonts are loaded.
        SysNet.FormEffect(Me, "in", Settings.SoftLocationSetting.FrmEffect)
        LoadFrmLanguage()
    End Sub

    ''' <summary>
    ''' Each caption and font is looked up by a path under /Root/sFrm/UserPass. Each text box reuses
    ''' its label's path, so it gets the same font as its label. The exit button instead takes its
    ''' caption and font from the /Root/sPbcOpn/FrmCry/Save.Exit entry.
    ''' </summary>
    Sub LoadFrmLanguage()
        Me.Text = GetLanguageData("frmTAdd", "/Root/sFrm/UserPass")

        Me.btnReg.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/btnReg")
        SetObjFontGUI(Me.btnReg, "/Root/sFrm/UserPass/Form/btnReg")

        Me.btnExit.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Exit")
        SetObjFontGUI(Me.btnExit, "/Root/sPbcOpn/FrmCry/Save.Exit")

        Me.GroupBox1.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/Group/G.1")
        SetObjFontGUI(Me.GroupBox1, "/Root/sFrm/UserPass/Form/Group/G.1")

        Me.GroupBox2.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/Group/G.x")
        SetObjFontGUI(Me.GroupBox2, "/Root/sFrm/UserPass/Form/Group/G.x")

        Me.LabelUserName.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/UserName")
        SetObjFontGUI(Me.LabelUserName, "/Root/sFrm/UserPass/Form/UserName")
        SetObjFontGUI(Me.txtUserName, "/Root/sFrm/UserPass/Form/UserName")

        Me.LabelPetName.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/PetName")
        SetObjFontGUI(Me.LabelPetName, "/Root/sFrm/UserPass/Form/PetName")
        SetObjFontGUI(Me.txtPetName, "/Root/sFrm/UserPass/Form/PetName")

        Me.LabelMail.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/Mail")
        SetObjFontGUI(Me.LabelMail, "/Root/sFrm/UserPass/Form/Mail")
        SetObjFontGUI(Me.txtEMail, "/Root/sFrm/UserPass/Form/Mail")

        Me.LabelPwd.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/regPwd")
        SetObjFontGUI(Me.LabelPwd, "/Root/sFrm/UserPass/Form/regPwd")
        SetObjFontGUI(Me.txtPwd, "/Root/sFrm/UserPass/Form/regPwd")

        Me.LabelPwd2.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/regPwd2")
        SetObjFontGUI(Me.LabelPwd2, "/Root/sFrm/UserPass/Form/regPwd2")
        SetObjFontGUI(Me.txtPwd2, "/Root/sFrm/UserPass/Form/regPwd2")
    End Sub
End Class
