''' <summary>
''' A form that lets the logged-in user turn strong data encryption on or off and set or change the
''' password that protects their data key. On load it reads the user's sseOpen, sseKey and
''' sseCheckKey columns from UserPass. It shows the old-password group only when a key already
''' exists. On save it re-reads the same row and takes one of two paths. If a key exists, the old
''' password must unlock it, and the same key is then re-encrypted under the new password. Otherwise
''' a fresh key is generated and stored. Both paths write the key and a check string, then copy the
''' plaintext key and the sseOpen flag into LoginUser for the rest of the session.
''' </summary>
Public Class dataSafe

    ''' <summary>
    ''' Plays the "out" transition using the same FrmEffect setting that Form_Load uses for "in".
    ''' </summary>
    Private Sub dataSafe_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SysNet.FormEffect(Me, "out", SoftLocationSetting.FrmEffect)
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strRows As String = "sseOpen,sseKey,sseCheckKey"
        Dim Rows() As String = Split(strRows, ",")
        ' Rows lists the selected columns in order, so ArrIndex can map a column name to its first
        ' index in objData; the second index 0 is the first returned row.
        Dim Sql As String = "Select " & strRows & " From UserPass Where PassID='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' "
        Dim objData As Object = GetRsRows(Sql)

        ' When no row comes back, the checkbox and group boxes keep their designer defaults.
        If IsArray(objData) = True Then
            Dim sseOpen As Integer = SysPublic.BitValue(objData(SysPublic.ArrIndex(Rows, "sseOpen"), 0).ToString)
            Dim sseKey As String = Trim(SysPublic.ClearNullValue(objData(SysPublic.ArrIndex(Rows, "sseKey"), 0).ToString))
            Dim sseCheckKey As String = Trim(SysPublic.ClearNullValue(objData(SysPublic.ArrIndex(Rows, "sseCheckKey"), 0).ToString))

            ' Assigns the integer from BitValue to a Boolean property, so any nonzero value checks
            ' the box.
            txtsseOpen.Checked = sseOpen

            '原密钥是否存在
            If SysPublic.IsBlank(sseKey) = False And SysPublic.IsBlank(sseCheckKey) = False Then
                GroupBoxOldPwd.Visible = True
            Else
                GroupBoxOldPwd.Visible = False
                GroupBoxNewPwd.Text = GetLanguageData("Caption2", "/Root/sFrm/dataSafe/FrmCry/Group/G.3")
            End If
        End If

        SysNet.FormEffect(Me, "in", SoftLocationSetting.FrmEffect)  '最后调用
        LoadFrmLanguage()
    End Sub

    ''' <summary>
    ''' Each control's caption and font are read from the same language path; this is public, so it
    ''' can be run again to re-apply text and fonts.
    ''' </summary>
    Public Sub LoadFrmLanguage()
        Me.Text = GetLanguageData("frmTManage", "/Root/sFrm/dataSafe")
        GroupBox1.Text = GetLanguageData("Caption", "/Root/sFrm/dataSafe/FrmCry/Group/G.1") : SetObjFontGUI(GroupBox1, "/Root/sFrm/dataSafe/FrmCry/Group/G.1")
        GroupBoxOldPwd.Text = GetLanguageData("Caption", "/Root/sFrm/dataSafe/FrmCry/Group/G.2") : SetObjFontGUI(GroupBoxOldPwd, "/Root/sFrm/dataSafe/FrmCry/Group/G.2")
        GroupBoxNewPwd.Text = GetLanguageData("Caption", "/Root/sFrm/dataSafe/FrmCry/Group/G.3") : SetObjFontGUI(GroupBoxNewPwd, "/Root/sFrm/dataSafe/FrmCry/Group/G.3")

        btnSave.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post") : SetObjFontGUI(btnSave, "/Root/sPbcOpn/FrmCry/Save.Post")
        btnExit.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Exit") : SetObjFontGUI(btnExit, "/Root/sPbcOpn/FrmCry/Save.Exit")


        Labelsse.Text = GetLanguageData("Caption", "/Root/sFrm/dataSafe/FrmCry/SSE") : SetObjFontGUI(Labelsse, "/Root/sFrm/dataSafe/FrmCry/SSE")
        txtsseOpen.Text = GetLanguageData("Caption", "/Root/sFrm/dataSafe/FrmCry/Open") : SetObjFontGUI(txtsseOpen, "/Root/sFrm/dataSafe/FrmCry/Open")
        LabelPwdOld.Text = GetLanguageData("Caption", "/Root/sFrm/dataSafe/FrmCry/oldPwd") : SetObjFontGUI(LabelPwdOld, "/Root/sFrm/dataSafe/FrmCry/oldPwd") : SetObjFontGUI(txtPwdOld, "/Root/sFrm/dataSafe/FrmCry/oldPwd")
        LabelPwd.Text = GetLanguageData("Caption", "/Root/sFrm/dataSafe/FrmCry/Pwd") : SetObjFontGUI(LabelPwd, "/Root/sFrm/dataSafe/FrmCry/Pwd") : SetObjFontGUI(txtPwd, "/Root/sFrm/dataSafe/FrmCry/Pwd")
        LabelPwd2.Text = GetLanguageData("Caption", "/Root/sFrm/dataSafe/FrmCry/Pwd2") : SetObjFontGUI(LabelPwd2, "/Root/sFrm/dataSafe/FrmCry/Pwd2") : SetObjFontGUI(txtPwd2, "/Root/sFrm/dataSafe/FrmCry/Pwd2")

        LinkLabelRemind.Text = GetLanguageData("Caption", "/Root/sFrm/dataSafe/FrmCry/Remind/t") : SetObjFontGUI(LinkLabelRemind, "/Root/sFrm/dataSafe/FrmCry/Remind/t")
        LabelRemind.Text = GetLanguageData("text", "/Root/sFrm/dataSafe/FrmCry/Remind/txt") : SetObjFontGUI(LabelRemind, "/Root/sFrm/dataSafe/FrmCry/Remind/txt")
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Nothing is validated or saved unless SysSecret.CreatSysMod returns True.
        If SysSecret.CreatSysMod = False Then
            Exit Sub
        End If

        ' The checkbox state is passed through BitValue to get the integer that goes into the
        ' sseOpen column.
        Dim sseOpen As Integer = SysPublic.BitValue(Trim(SysPublic.SafeRequest(txtsseOpen.CheckState, 1, 0)))
        Dim pwdOld As String = Trim(SysPublic.SafeRequest(txtPwdOld.Text, 1, 0))
        Dim pwdNow As String = Trim(SysPublic.SafeRequest(txtPwd.Text, 1, 0))
        Dim pwdNow2 As String = Trim(SysPublic.SafeRequest(txtPwd2.Text, 1, 0))

        ' Only the new password is required here, because the old password matters only on the
        ' path where a key already exists.
        If SysPublic.IsBlank(pwdNow) = True Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/dataSafe/Msg/Form.Err.3"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/dataSafe/Msg/Form.Err.3"))
            txtPwd.Focus()
            Exit Sub
        End If

        If pwdNow <> pwdNow2 Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/dataSafe/Msg/Form.Err.4"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/dataSafe/Msg/Form.Err.4"))
            txtPwd.Focus()
            Exit Sub
        End If

        Dim strRows As String = "sseOpen,sseKey,sseCheckKey"
        Dim Rows() As String = Split(strRows, ",")
        ' The row is read again at save time rather than reusing the load-time values, so the
        ' branch follows what is stored now.
        Dim Sql As String = "Select " & strRows & " From UserPass Where PassID='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' "
        Dim objData As Object = GetRsRows(Sql)

        ' If no row is found, the click ends silently with no message.
        If IsArray(objData) = True Then
            Dim sseKey As String = Trim(SysPublic.ClearNullValue(objData(SysPublic.ArrIndex(Rows, "sseKey"), 0)))
            Dim sseCheckKey As String = Trim(SysPublic.ClearNullValue(objData(SysPublic.ArrIndex(Rows, "sseCheckKey"), 0)))

            '原密钥是否存在
            If SysPublic.IsBlank(sseKey) = False And SysPublic.IsBlank(sseCheckKey) = False Then
                ' Decrypting the stored sseKey with the typed old password recovers the data key;
                ' a wrong password gives an unusable sKey rather than an error here.
                Dim sKey As String = SysPublic.FilterStrNull(SysSecret.DeStrKey(256, 256, pwdOld, sseKey), True, False)
                '用数据密钥解密校验串
                Dim deKeyCheck As String = SysPublic.FilterStrNull(SysSecret.DeStrKey(256, 256, sKey, sseCheckKey), True, False)

                ' sseCheckKey holds PassID encrypted with the data key, so it decrypts back to
                ' PassID only when sKey is right; this comparison is the only check of the old
                ' password.
                If Trim(deKeyCheck).ToString = Trim(CType(LoginUser.PassID, String)).ToString Then
                    ' The same data key is re-wrapped under the new password, so anything
                    ' encrypted with sKey stays readable; only the wrapping changes.
                    Dim saveKey As String = SysSecret.EnStrKey(256, 256, pwdNow, sKey)
                    Dim saveCheckKey As String = SysSecret.EnStrKey(256, 256, sKey, LoginUser.PassID)

                    ' Any nonzero result from PostRsRows counts as success. Only then is the
                    ' session updated, with the plaintext key and sseKeycheckPass set to True, so
                    ' later code can use the key without asking again.
                    If PostRsRows("Update UserPass Set sseOpen=" & sseOpen & ",sseKey='" & saveKey & "',sseCheckKey='" & saveCheckKey & "' Where PassID='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "'") <> 0 Then
                        MsgBox(GetLanguageData("text", "/Root/sFrm/dataSafe/Msg/Save.Ok"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/dataSafe/Msg/Save.Ok"))
                        LoginUser.sseOpen = sseOpen
                        LoginUser.sseKey = sKey
                        LoginUser.sseKeycheckPass = True
                        ' Close runs before the log entry, and the handler still goes on to call
                        ' LogSaveData afterwards.
                        Me.Close()
                        LogSaveData("Safe.Data", "Safe.Data.Update", "", Now) ' 日志点记录 ,修改密钥
                    Else
                        MsgBox(GetLanguageData("text", "/Root/sFrm/dataSafe/Msg/Save.Err"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/dataSafe/Msg/Save.Err"))
                        Exit Sub
                    End If
                Else
                    ' A failed check leaves the database and session untouched and returns focus
                    ' to the old-password box.
                    MsgBox(GetLanguageData("text", "/Root/sFrm/dataSafe/Msg/Form.Err.2"), MsgBoxStyle.Exclamation, GetLanguageData("t", "/Root/sFrm/dataSafe/Msg/Form.Err.2"))
                    txtPwdOld.Focus()
                    Exit Sub
                End If
            Else
                ' A first-time key is built from AutoZmStr(5), the GUID with hyphens removed, and
                ' three Auto0ToNumbStr(9) pieces joined in that order.
                Dim newKey As String = SysPublic.AutoZmStr(5) & Trim(SysPublic.getGUID).ToString.Replace("-", "") & SysPublic.Auto0ToNumbStr(9) & SysPublic.Auto0ToNumbStr(9) & SysPublic.Auto0ToNumbStr(9)
                ' Stored in the same layout as the change path: the key is encrypted under the
                ' password, and PassID is encrypted under the key. A later change can therefore
                ' verify the old password the same way.
                Dim saveKey As String = SysSecret.EnStrKey(256, 256, pwdNow, newKey)
                Dim saveCheckKey As String = SysSecret.EnStrKey(256, 256, newKey, LoginUser.PassID)

                If PostRsRows("Update UserPass Set sseOpen=" & sseOpen & ",sseKey='" & saveKey & "',sseCheckKey='" & saveCheckKey & "' Where PassID='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "'") <> 0 Then
                    MsgBox(GetLanguageData("text", "/Root/sFrm/dataSafe/Msg/Save.Ok"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/dataSafe/Msg/Save.Ok"))
                    LoginUser.sseOpen = sseOpen
                    LoginUser.sseKey = newKey
                    LoginUser.sseKeycheckPass = True
                    Me.Close()
                    LogSaveData("Safe.Data", "Safe.Data.Open", "", Now) ' 日志点记录 , 开启强加密
                Else
                    MsgBox(GetLanguageData("text", "/Root/sFrm/dataSafe/Msg/Save.Err"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/dataSafe/Msg/Save.Err"))
                    Exit Sub
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only turning the option on is gated by CreatSysMod, which reverts the tick when it returns
    ''' False; unticking is never blocked.
    ''' </summary>
    Private Sub txtsseOpen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsseOpen.CheckedChanged
        If txtsseOpen.Checked = True Then '开启强加密
            If SysSecret.CreatSysMod = False Then
                txtsseOpen.Checked = False
            End If
        End If
    End Sub

End Class
