Imports GatherWealthSysPublicNet
Imports System.Windows.Forms
''' <summary>
''' Asks the logged-in user for the data-safe password and, when it is right, keeps the decrypted
''' user key in Settings.LoginUser.sseKey. The sFrame form is dimmed while this dialog is open.
''' </summary>
Public Class dataSafeCheck
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        On Error GoTo CheckErr
        Dim sPwd = SysPublic.SafeRequest(txtPwd.Text, 1, 0)
        If SysPublic.IsBlank(sPwd) Then
            MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/dataSafe/Msg/Form.Err.1"), 0, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/dataSafe/Msg/Form.Err.1"))
            txtPwd.Focus()
            Return
        End If
        Dim ArrFeild As Array, StrRs As Object
        ' The same field list drives both the query and the column lookup through ArrIndex, so a
        ' field's position here must match its column in StrRs.
        Dim StrFeild As String = "sseOpen,sseKey,sseCheckKey"
        ArrFeild = Split(StrFeild, ",")
        Dim UserCheck As String, UserKey As String
        StrRs = GetRsRows("Select " & StrFeild & " From UserPass Where PassID='" & SysPublic.SafeRequest(CStr(Settings.LoginUser.PassID), 1, 0) & "' ")
        If IsArray(StrRs) Then
            ' The typed password decrypts sseKey into the user key, which in turn decrypts
            ' sseCheckKey. Both values are read from row 0 of the result.
            UserKey = SysPublic.FilterStrNull(SysSecret.DeStrKey(256, 256, sPwd, StrRs(SysPublic.ArrIndex(ArrFeild, "sseKey"), 0)), True, False)
            UserCheck = SysPublic.FilterStrNull(SysSecret.DeStrKey(256, 256, UserKey, StrRs(SysPublic.ArrIndex(ArrFeild, "sseCheckKey"), 0)), True, False)
            ' Equal text means the chain of decryptions reproduced the user's PassID, which is
            ' taken as proof that the password is right.
            If Trim(UserCheck).ToString = Trim(CStr(Settings.LoginUser.PassID)).ToString Then
                Settings.LoginUser.sseKey = UserKey

                Me.DialogResult = DialogResult.OK
                Me.Dispose()
            Else
                MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/dataSafe/Msg/Form.Err.2"), 0, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/dataSafe/Msg/Form.Err.2"))
                txtPwd.Focus()
                Return
            End If
        End If
        ' Reached after a success, or when no row came back, in which case the form closes without
        ' an OK result. Either way, it restores the opacity set at load.
        sFrame.Opacity = 1
        Me.Close()
        Exit Sub
' Any runtime error in the handler lands here, shows its message and leaves the dialog open for
' another try.
CheckErr:
        MsgBox(Err.Description)
        txtPwd.Focus()
    End Sub

    Private Sub txtPwd_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPwd.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Pressing Enter runs the same check as the button.
                btnCheck.PerformClick()
        End Select
    End Sub

    Private Sub dataSafeCheck_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        sFrame.Opacity = 1
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Dims sFrame while the dialog is shown; FormClosing and the check handler set it back to
        ' 1.
        sFrame.Opacity = 0.8
        LoadFrmLanguage()
    End Sub

    Public Sub LoadFrmLanguage()
        Me.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/dataSafe")
        LabelPwd.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/dataSafe/Form/Pwd")
        SysLanguageNet.SetObjFontGUI(Me.LabelPwd, "/Root/sFrm/dataSafe/Form/Pwd")
        SysLanguageNet.SetObjFontGUI(Me.txtPwd, "/Root/sFrm/dataSafe/Form/Pwd")
        btnCheck.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/dataSafe/Form/btnCheck")
        SysLanguageNet.SetObjFontGUI(Me.btnCheck, "/Root/sFrm/dataSafe/Form/btnCheck")
    End Sub
End Class
