#Region "Imports"
Imports System.ComponentModel
#End Region

''' <summary>
''' Lets the logged-in user view and edit their own profile inside the main window, reading the
''' initial values from LoginUser and writing changes back to the UserPass table. Load fills the
''' controls and registers a tab, LoadFrmLanguage applies captions and fonts, and Closing removes
''' the tab again, keyed by the form's Tag. The browse link only stages a chosen image in
''' txtUserFace. Save builds one UPDATE statement, and only when it reports affected rows does it
''' copy the image and refresh LoginUser, so the in-memory user matches what was written.
''' </summary>
Public Class myData

#Region "Form Load"
    ''' <summary>
    ''' Tag is the key passed to AddPageTabItem here and to DelPageTabItem on close, so it must stay
    ''' unchanged while the form is open.
    ''' </summary>
    Private Sub myData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.MdiParent = sFrame
        sFrame.AddPageTabItem(Tag, Text)
        txtPassID.Text = LoginUser.PassID
        txtPetName.Text = LoginUser.PetName
        ' A stored birthday of exactly 1599-1-1 is shown as 1753-1-1, which is the earliest date a
        ' WinForms DateTimePicker accepts by default; assigning the older date would throw.
        txtBirthday.Value = IIf(LoginUser.Birthday = CDate("1599-1-1 0:00:00"), "1753-1-1", LoginUser.Birthday)
        ' Values -1, 0 and 1 select the unknown, G and B buttons; any other result leaves all
        ' three unchecked, and Save then writes 0.
        Select Case SysPublic.BitValue(LoginUser.Sex)
            Case -1
                txtSexunknow.Checked = True
            Case 0
                txtSexG.Checked = True
            Case 1
                txtSexB.Checked = True
        End Select
        txtUserFace.Text = LoginUser.UserFace
        ' This hidden copy of the original face path is what Save compares against to tell whether
        ' a new image was picked.
        txtUserFaceOld.Text = LoginUser.UserFace
        txtIDCardName.Text = LoginUser.IDCardName
        txtUserMail.Text = LoginUser.UserMail
        txtUserMobile.Text = LoginUser.UserMobile
        txtUserTel.Text = LoginUser.UserTel
        txtUserFax.Text = LoginUser.UserFax
        txtUserQQ.Text = LoginUser.UserQQ
        txtUserWangWang.Text = LoginUser.UserWangWang
        txtAddress.Text = LoginUser.Address
        txtSignature.Text = LoginUser.Signature

        ToolStripStatusAddTime.Text = LoginUser.RegTime
        ToolStripStatusUpdTime.Text = LoginUser.LastTime

        '显示窗口特效
        SysNet.FormEffect(Me, "in", SoftLocationSetting.FrmEffect)
        '载入语言包
        LoadFrmLanguage()
    End Sub

    ''' <summary>
    ''' Each label takes its caption and font from one language key, and the matching input control
    ''' reuses the same key for its font only; it is public so it can be called again from outside
    ''' the form.
    ''' </summary>
    Public Sub LoadFrmLanguage()
        btnSave.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post")
        SetObjFontGUI(btnSave, "/Root/sPbcOpn/FrmCry/Save.Post")
        btnExit.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Exit")
        SetObjFontGUI(btnExit, "/Root/sPbcOpn/FrmCry/Save.Exit")

        GroupBox1.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/Group/G.1")
        SetObjFontGUI(GroupBox1, "/Root/sFrm/UserPass/Form/Group/G.1")
        GroupBox2.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/Group/G.2")
        SetObjFontGUI(GroupBox2, "/Root/sFrm/UserPass/Form/Group/G.2")
        GroupBox3.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/Group/G.3")
        SetObjFontGUI(GroupBox3, "/Root/sFrm/UserPass/Form/Group/G.3")

        LabelPassID.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/PassID")
        SetObjFontGUI(LabelPassID, "/Root/sFrm/UserPass/Form/PassID")
        SetObjFontGUI(txtPassID, "/Root/sFrm/UserPass/Form/PassID")

        LabelPetName.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/PetName")
        SetObjFontGUI(LabelPetName, "/Root/sFrm/UserPass/Form/PetName")
        SetObjFontGUI(txtPetName, "/Root/sFrm/UserPass/Form/PetName")

        LabelSex.Text = GetLanguageData("Caption", "/Root/sPbcOpn/sData/Sex")
        SetObjFontGUI(LabelSex, "/Root/sPbcOpn/sData/Sex")
        txtSexB.Text = GetLanguageData("Caption", "/Root/sPbcOpn/sData/Sex/b")
        SetObjFontGUI(txtSexB, "/Root/sPbcOpn/sData/Sex/b")
        txtSexG.Text = GetLanguageData("Caption", "/Root/sPbcOpn/sData/Sex/g")
        SetObjFontGUI(txtSexG, "/Root/sPbcOpn/sData/Sex/g")
        txtSexunknow.Text = GetLanguageData("Caption", "/Root/sPbcOpn/sData/Sex/un")
        SetObjFontGUI(txtSexunknow, "/Root/sPbcOpn/sData/Sex/un")

        LabelBirthday.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/Birthday")
        SetObjFontGUI(LabelBirthday, "/Root/sFrm/UserPass/Form/Birthday")
        SetObjFontGUI(txtBirthday, "/Root/sFrm/UserPass/Form/Birthday")

        LabelIDCardName.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/IDCardName")
        SetObjFontGUI(LabelIDCardName, "/Root/sFrm/UserPass/Form/IDCardName")
        SetObjFontGUI(txtIDCardName, "/Root/sFrm/UserPass/Form/IDCardName")

        LabelMail.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/Mail")
        SetObjFontGUI(LabelMail, "/Root/sFrm/UserPass/Form/Mail")
        SetObjFontGUI(txtUserMail, "/Root/sFrm/UserPass/Form/Mail")

        LabelMobile.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/Mobile")
        SetObjFontGUI(LabelMobile, "/Root/sFrm/UserPass/Form/Mobile")
        SetObjFontGUI(txtUserMobile, "/Root/sFrm/UserPass/Form/Mobile")

        LabelTel.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/Tel")
        SetObjFontGUI(LabelTel, "/Root/sFrm/UserPass/Form/Tel")
        SetObjFontGUI(txtUserTel, "/Root/sFrm/UserPass/Form/Tel")

        LabelFax.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/Fax")
        SetObjFontGUI(LabelFax, "/Root/sFrm/UserPass/Form/Fax")
        SetObjFontGUI(txtUserFax, "/Root/sFrm/UserPass/Form/Fax")

        LabelQQ.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/QQ")
        SetObjFontGUI(LabelQQ, "/Root/sFrm/UserPass/Form/QQ")
        SetObjFontGUI(txtUserQQ, "/Root/sFrm/UserPass/Form/QQ")

        LabelWangWang.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/WangWang")
        SetObjFontGUI(LabelWangWang, "/Root/sFrm/UserPass/Form/WangWang")
        SetObjFontGUI(txtUserWangWang, "/Root/sFrm/UserPass/Form/WangWang")

        LabelAddress.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/Address")
        SetObjFontGUI(LabelAddress, "/Root/sFrm/UserPass/Form/Address")
        SetObjFontGUI(txtAddress, "/Root/sFrm/UserPass/Form/Address")

        LabelSignature.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/Signature")
        SetObjFontGUI(LabelSignature, "/Root/sFrm/UserPass/Form/Signature")
        SetObjFontGUI(txtSignature, "/Root/sFrm/UserPass/Form/Signature")

        LabelFace.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/Face")
        SetObjFontGUI(LabelFace, "/Root/sFrm/UserPass/Form/Face")
        SetObjFontGUI(txtUserFace, "/Root/sFrm/UserPass/Form/Face")
        LabelFaceBrowse.Text = GetLanguageData("Caption", "/Root/sFrm/UserPass/Form/Face/Browse")
        SetObjFontGUI(LabelFaceBrowse, "/Root/sFrm/UserPass/Form/Face/Browse")
    End Sub


    ''' <summary>
    ''' Reverses the registration made in Load, so the tab disappears however the form is closed,
    ''' including the Me.Close calls in this file.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        '窗口特效
        SysNet.FormEffect(Me, "out", SoftLocationSetting.FrmEffect)

        sFrame.DelPageTabItem(Tag)
    End Sub

#End Region

#Region "btnExit Click"
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
#End Region

    Private Sub LabelFaceBrowse_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelFaceBrowse.LinkClicked
        ' Element 0 of the returned array is the image path and element 1 goes into the Tag; a
        ' blank path, for example a cancelled choice, leaves both untouched.
        Dim UserAddIco As Array = UserAdd.sltIco()
        If SysPublic.IsBlank(UserAddIco(0)) Then Exit Sub
        txtUserFace.Text = UserAddIco(0)
        ' Save later reads this Tag to get the extension for the copied file.
        txtUserFace.Tag = UserAddIco(1)
    End Sub

#Region "btnSave Click"
    ''' <summary>
    ''' Reads every field through SafeRequest, works out the new face path, requires a nickname,
    ''' then runs a single UPDATE keyed on the user's PassID.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim PetName As String = SysPublic.SafeRequest(txtPetName.Text, 1, 0)
        Dim Sex As Integer = 0
        If txtSexB.Checked = True Then
            ' B is stored as Convert.ToInt32(True) = 1 and G as 0, matching the values Load maps
            ' back to those buttons; unknown is -1.
            Sex = Convert.ToInt32(True)
        ElseIf txtSexG.Checked = True Then
            Sex = Convert.ToInt32(False)
        ElseIf txtSexunknow.Checked = True Then
            Sex = -1
        End If

        Dim Birthday As DateTime = SysPublic.SafeRequest(txtBirthday.Value, 1, 0)
        Dim IDCardName As String = SysPublic.SafeRequest(txtIDCardName.Text, 1, 0)
        Dim UserMail As String = SysPublic.SafeRequest(txtUserMail.Text, 1, 0)
        Dim UserMobile As String = SysPublic.SafeRequest(txtUserMobile.Text, 1, 0)
        Dim UserTel As String = SysPublic.SafeRequest(txtUserTel.Text, 1, 0)
        Dim UserFax As String = SysPublic.SafeRequest(txtUserFax.Text, 1, 0)
        Dim UserQQ As String = SysPublic.SafeRequest(txtUserQQ.Text, 1, 0)
        Dim UserWangWang As String = SysPublic.SafeRequest(txtUserWangWang.Text, 1, 0)
        Dim Address As String = SysPublic.SafeRequest(txtAddress.Text, 1, 0)
        ' The signature is cut to 250 characters before it is saved and before it is copied into
        ' LoginUser.
        Dim Signature As String = SysPublic.xLeft(SysPublic.SafeRequest(txtSignature.Text, 1, 0), 250)

        Dim UserFace As String = SysPublic.SafeRequest(txtUserFace.Text, 1, 0)
        Dim UserFaceOld As String = SysPublic.SafeRequest(txtUserFaceOld.Text, 1, 0)
        '更新UserFace
        Dim strUpdateSaveSQL As String = ""
        Dim file_oldpath As String = ""
        Dim file_newpath As String = ""
        Dim file_nameto As String = ""
        Dim file_hash As String = ""
        Dim file_path As String = ""
        ' The face column is added to the UPDATE only when the path differs from the one loaded,
        ' so an unchanged image is neither hashed nor copied.
        If txtUserFaceOld.Text <> txtUserFace.Text Then
            file_oldpath = txtUserFace.Text
            file_nameto = SysPublic.LClearStr(txtUserFace.Tag, ".")
            If Not SysPublic.IsBlank(file_oldpath) And Not SysPublic.IsBlank(file_nameto) Then
                file_hash = SysFileHash.FileHash(file_oldpath, CyteVelSysPublicNet.GetFileHashClass.GwItemEnum.MD5)
                ' The target name is the MD5 of the file contents plus the extension, so picking
                ' the same image twice gives the same name and the copy below is skipped.
                file_newpath = SysPublic.SysFilePath(Application.StartupPath & "\User\DayAccount\" & LoginUser.PassID & "\Image\") & file_hash & "." & file_nameto
                ' Drops as many leading characters as StartupPath has, so with StartupPath
                ' "C:\App" the stored value becomes "\User\DayAccount\…" relative to the
                ' application folder.
                file_path = file_newpath.Substring(Len(Application.StartupPath))
            Else
                file_path = ""
            End If
            ' If either the path or the extension is blank, file_path stays empty and the face
            ' column is cleared.
            strUpdateSaveSQL = ",UserFace='" & file_path.Replace("'", "''") & "'"
            UserFace = file_path
        End If

        ' The image has already been hashed by this point, but nothing is written or copied yet,
        ' so an empty nickname aborts without side effects.
        If SysPublic.IsBlank(PetName) Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/UserPass/Msg/Form.Err.1"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/UserPass/Msg/Form.Err.1"))
            txtPetName.Focus()
            Exit Sub
        End If

        'SQL
        If PostRsRows("Update UserPass Set PetName='" & PetName & "',Sex =" & Sex & ", Birthday='" & Birthday & "',IDCardName='" & IDCardName & "',UserMail='" & UserMail & "',UserMobile='" & UserMobile & "',UserTel='" & UserTel & "',UserFax='" & UserFax & "',UserQQ='" & UserQQ & "',UserWangWang='" & UserWangWang & "',Address='" & Address & "',Signature='" & Signature & "',LastTime='" & Now() & "' " & strUpdateSaveSQL & " Where PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' ") <> 0 Then

            ' A nonzero result from PostRsRows counts as success; zero rows takes the error branch
            ' and leaves LoginUser and the files unchanged.
            MsgBox(GetLanguageData("text", "/Root/sFrm/UserPass/Msg/Save.Ok.Upd"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/UserPass/Msg/Save.Ok.Upd"))

            ' The copy runs only after the database accepted the new path, and it is skipped when
            ' a file with that hash name already exists.
            If Not SysPublic.IsBlank(file_newpath) AndAlso Not SysPublic.FileIsExist(file_newpath) Then
                FileCopy(file_oldpath, file_newpath)
            End If

            ' The status bar text is rebuilt right after PetName changes so the main window shows
            ' the new nickname.
            LoginUser.PetName = PetName
            sFrame.ToolStripStatusUserInfo.Text = LoginUser.PetName & "(" & LoginUser.UserName & "/" & LoginUser.PassID & ")"
            LoginUser.Birthday = Birthday
            LoginUser.Sex = Sex
            LoginUser.UserFace = UserFace
            LoginUser.IDCardName = IDCardName
            LoginUser.UserMail = UserMail
            LoginUser.UserMobile = UserMobile
            LoginUser.UserTel = UserTel
            LoginUser.UserFax = UserFax
            LoginUser.UserQQ = UserQQ
            LoginUser.UserWangWang = UserWangWang
            LoginUser.Address = Address
            LoginUser.Signature = Signature
            LoginUser.LastTime = Now()
            LoginUser.LastPostTime = Now()

            ' Closing fires the Closing handler, which removes the tab, but the method keeps
            ' running, so the log entry is still written afterwards.
            Me.Close()
            LogSaveData("UserPass.Update", PetName, LoginUser.PassID, "")
        Else
            ' The form stays open on failure so the user can retry without losing their edits.
            MsgBox(GetLanguageData("text", "/Root/sFrm/UserPass/Msg/Save.Err"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/UserPass/Msg/Save.Err"))
        End If
    End Sub
#End Region

End Class
