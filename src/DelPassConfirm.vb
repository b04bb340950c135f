''' <summary>
''' Confirms deleting a user's stored data, either the login file alone or all of the user's data
''' after a password check. The caller sets User and UserFile before showing the form. Choosing the
''' all-data option shows the password panel. Saving removes the folder that holds UserFile when the
''' password matches, then deletes UserFile and returns DialogResult OK. Exit closes the form
''' without setting a result.
''' </summary>
Public Class DelPassConfirm 
    ''' <summary>
    ''' User is the account name matched against UserPass. UserFile is a path expected to end in
    ''' sdx.dx, and its folder is removed on a full deletion.
    ''' </summary>
    Friend User As String = "", UserFile As String = ""
    Private Sub DelPassConfirm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadFrmLanguage()
    End Sub

    Public Sub LoadFrmLanguage()
        Me.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Login/DelConfirm")
        txtDelUserDataLogin.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Login/DelConfirm/del.login")
        SysLanguageNet.SetObjFontGUI(Me.txtDelUserDataLogin, "/Root/sFrm/Login/DelConfirm/del.login")
        txtDelUserDataAll.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Login/DelConfirm/del.alldata")
        SysLanguageNet.SetObjFontGUI(Me.txtDelUserDataAll, "/Root/sFrm/Login/DelConfirm/del.alldata")
        LabelPwd.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Login/DelConfirm/del.pwd")
        SysLanguageNet.SetObjFontGUI(Me.LabelPwd, "/Root/sFrm/Login/DelConfirm/del.pwd")
        SysLanguageNet.SetObjFontGUI(Me.LabelPwd, "/Root/sFrm/Login/DelConfirm/del.pwd")
        BtnSave.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post")
        SysLanguageNet.SetObjFontGUI(Me.BtnSave, "/Root/sPbcOpn/FrmCry/Save.Post")
        BtnExit.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Exit")
        SysLanguageNet.SetObjFontGUI(Me.BtnExit, "/Root/sPbcOpn/FrmCry/Save.Exit")
    End Sub

    Private Sub txtDelUserDataAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDelUserDataAll.CheckedChanged
        Panel1.Visible = True
        Password.Focus()
    End Sub

    Private Sub txtDelUserDataLogin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDelUserDataLogin.CheckedChanged
        Panel1.Visible = False
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' Errors are skipped line by line here. Err.Clear below resets the error state, so the
        ' check after the folder delete sees only that step's failure.
        On Error Resume Next
        If txtDelUserDataAll.Checked = True Then
            Dim sPwd As String = Trim(SysPublic.SafeRequest(Password.Text, 1, 0))
            If SysPublic.IsBlank(sPwd) Then
                MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/Login/Msg.Frm/Err.5"), 0, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/Login/Msg.Frm/Err.5"))
                Password.Focus()
                Exit Sub
            End If
            Dim strPass As String = Md5(sPwd, 16).ToString
            Dim dfile As String

            ' CheckData must return exactly 1, meaning one UserPass row whose name and hashed
            ' password both match. Any other count is treated as a wrong password.
            Dim bPassOk As Boolean = (ConnMod.CheckData("Select PassID From UserPass Where UserName='" & Trim(SysPublic.SafeRequest(User, 1, 0)) & "' And PassWord='" & strPass & "'") = 1)
            If bPassOk Then
                Err.Clear()
                ' Cuts off the last six characters, the length of sdx.dx, leaving the containing
                ' folder; for example, C:\Data\bob\sdx.dx gives C:\Data\bob\.
                dfile = UserFile.Substring(0, Len(UserFile) - Len("sdx.dx"))
                If IO.Directory.Exists(dfile) Then IO.Directory.Delete(dfile, True)
                ' If the folder could not be removed, the form stays open and UserFile is kept.
                If Err.Number <> 0 Then Exit Sub
            Else
                MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/Login/Msg.Frm/Err.3"), 0, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/Login/Msg.Frm/Err.3"))
                Password.Focus()
                Exit Sub
            End If
        End If
        ' Reached on the login-only option with no password check, and after a successful folder
        ' removal.
        If IO.File.Exists(UserFile) Then IO.File.Delete(UserFile)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
