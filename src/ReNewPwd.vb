''' <summary>
''' Lets the logged-in user change their password. On load the form plays its entry effect and fills
''' captions and fonts from language data. Save checks the three fields in order, then hashes the
''' old and new entries with Md5 and reads the stored password for LoginUser.PassID. Only when the
''' stored value equals the hashed old entry does it write the new hash and update
''' LoginUser.PassWord, so the session matches the database. Closing the form by any path runs the
''' exit effect.
''' </summary>
Public Class ReNewPwd
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Only this hashed form is compared with the stored password, so the blank check below
        ' re-reads the raw text instead.
        Dim PwdOld As String = Md5(Trim(SysPublic.SafeRequest(txtPwdOld.Text, 1, 0)), 16)
        Dim PwdNew As String = Trim(SysPublic.SafeRequest(txtPwd.Text, 1, 0))
        Dim PwdNew2 As String = Trim(SysPublic.SafeRequest(txtPwd2.Text, 1, 0))
        If SysPublic.IsBlank(Trim(SysPublic.SafeRequest(txtPwdOld.Text, 1, 0))) = True Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/UserPass/Msg/Form.Err.2"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/UserPass/Msg/Form.Err.2"))
            txtPwdOld.Focus()
            Exit Sub
        End If
        If SysPublic.IsBlank(PwdNew) = True Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/UserPass/Msg/Form.Err.3"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/UserPass/Msg/Form.Err.3"))
            txtPwd.Focus()
            Exit Sub
        End If
        ' A mismatch clears only the confirmation box, so the first new-password entry is kept for
        ' another try.
        If PwdNew <> PwdNew2 Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/UserPass/Msg/Form.Err.4"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/UserPass/Msg/Form.Err.4"))
            txtPwd2.Text = ""
            txtPwd2.Focus()
            Exit Sub
        End If
        Dim NewPwd As String = Md5(PwdNew, 16)
        Dim Rs As Object = GetRsRows("Select PassWord From UserPass Where PassID='" & SysPublic.SafeRequest(CStr(LoginUser.PassID), 1, 0) & "' ")
        ' If the query returns no array, for example when no row matches, the handler ends with no
        ' message.
        If IsArray(Rs) = True Then
            Dim Rs2 As Object
            Dim UPassWord As String
            Rs2 = Rs
            ' Element (0, 0) is the first row's first column, which is the single PassWord column
            ' selected.
            UPassWord = Rs2(0, 0)
            ' This works only if the stored password was made by the same Md5 call with 16, or the
            ' old password never matches.
            If UPassWord = PwdOld Then
                ' A nonzero result from PostRsRows counts as success, and zero shows the save
                ' error.
                If PostRsRows("Update UserPass Set PassWord='" & NewPwd & "' Where PassID='" & CStr(LoginUser.PassID) & "'") <> 0 Then
                    MsgBox(GetLanguageData("text", "/Root/sFrm/UserPass/Msg/Save.Ok.Pwd"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/UserPass/Msg/Save.Ok.Pwd"))
                    LoginUser.PassWord = NewPwd
                    Me.Close()
                    ' The log entry is still written, because the handler keeps running after
                    ' Close returns.
                    LogSaveData("Safe.UserPass.ReNewPwd", "Safe.UserPass.ReNewPwd", "", Now)
                Else
                    MsgBox(GetLanguageData("text", "/Root/sFrm/UserPass/Msg/Save.Err"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/UserPass/Msg/Save.Err"))
                End If
            Else
                MsgBox(GetLanguageData("text", "/Root/sFrm/Login/Msg.Frm/Err.3"), MsgBoxStyle.Exclamation, GetLanguageData("t", "/Root/sFrm/Login/Msg.Frm/Err.3"))
                txtPwdOld.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub ReNewPwd_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The exit effect runs for both the Exit button and the Close after a successful save.
        SysNet.FormEffect(Me, "out", SoftLocationSetting.FrmEffect)
    End Sub

    Private Sub ReNewPwd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SysNet.FormEffect(Me, "in", SoftLocationSetting.FrmEffect)
        LoadFrmLanguage()
    End Sub
    ''' <summary>
    ''' This method is public, so it can be called again to refresh captions and fonts after the
    ''' language data changes.
    ''' </summary>
    Public Sub LoadFrmLanguage()
        btnSave.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post")
        SetObjFontGUI(btnSave, "/Root/sPbcOpn/FrmCry/Save.Post")
        btnExit.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Exit")
        SetObjFontGUI(btnExit, "/Root/sPbcOpn/FrmCry/Save.Exit")

        LabelPwd.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/Pwd")
        SetObjFontGUI(LabelPwd, "/Root/sFrm/UserPass/Form/Pwd")
        ' Each text box gets its font from its label's language node, so the label and its input
        ' display alike.
        SetObjFontGUI(txtPwdOld, "/Root/sFrm/UserPass/Form/Pwd")
        LabelPwdNew.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/newPwd")
        SetObjFontGUI(LabelPwdNew, "/Root/sFrm/UserPass/Form/newPwd")
        SetObjFontGUI(txtPwd, "/Root/sFrm/UserPass/Form/newPwd")
        LabelPwdNew2.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/newPwd2")
        SetObjFontGUI(LabelPwdNew2, "/Root/sFrm/UserPass/Form/newPwd2")
        SetObjFontGUI(txtPwd2, "/Root/sFrm/UserPass/Form/newPwd2")
    End Sub
End Class
