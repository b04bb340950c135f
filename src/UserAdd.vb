Imports CyteVelSysPublicNet
''' <summary>
''' Collects a new user's profile, encrypts most of its text fields with the logged-in user's
''' settings, inserts one AccUser row, and then copies an optional face image into the logged-in
''' PassID's image folder. Input comes from the controls, and output goes to the database, the file
''' system and the save log.
''' </summary>
Public Class UserAdd

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' userSltView reads PetName and UserID from this object after ShowUserSltFrm returns. The name
    ''' becomes txtGUserID's visible text, and the ID goes into its Tag, which is what SaveUserData
    ''' reads.
    ''' </summary>
    Friend clientUserObj As New clientUserCls

    ''' <summary>
    ''' The star combo is set to its first item so SaveUserData always has star text to convert.
    ''' LinkLabelRightFit runs last, after LoadFrmLanguage has replaced every caption.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolStripStatusTitle.Text = Me.Text
        txtUserStar.SelectedIndex = 0
        Call LoadFrmLanguage()
        LinkLabelRightFit(Me)
    End Sub
    ''' <summary>
    ''' Each label, group box or button takes its caption from the "Caption" value of a language
    ''' path and its font from SetObjFontGUI on that same path. Input boxes get only the font, using
    ''' their label's path, so a label and its box always share one font. The two buttons reuse
    ''' shared paths under sPbcOpn rather than form-specific ones.
    ''' </summary>
    Sub LoadFrmLanguage()
        btnReg.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post")
        SysLanguageNet.SetObjFontGUI(btnReg, "/Root/sPbcOpn/FrmCry/Save.Post")
        btnExit.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Exit")
        SysLanguageNet.SetObjFontGUI(btnExit, "/Root/sPbcOpn/FrmCry/Save.Exit")

        GroupBox1.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Group/G.1")
        SysLanguageNet.SetObjFontGUI(GroupBox1, "/Root/sFrm/AccUser/Form/Group/G.1")
        GroupBox2.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Group/G.2")
        SysLanguageNet.SetObjFontGUI(GroupBox2, "/Root/sFrm/AccUser/Form/Group/G.2")
        GroupBox3.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Group/G.3")
        SysLanguageNet.SetObjFontGUI(GroupBox3, "/Root/sFrm/AccUser/Form/Group/G.3")
        GroupBox4.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Group/G.4")
        SysLanguageNet.SetObjFontGUI(GroupBox4, "/Root/sFrm/AccUser/Form/Group/G.4")

        LabelPetName.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/PetName")
        SysLanguageNet.SetObjFontGUI(LabelPetName, "/Root/sFrm/AccUser/Form/PetName")
        SysLanguageNet.SetObjFontGUI(txtPetName, "/Root/sFrm/AccUser/Form/PetName")
        LabelSex.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/sData/Sex")
        SysLanguageNet.SetObjFontGUI(LabelSex, "/Root/sPbcOpn/sData/Sex")
        txtSexB.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/sData/Sex/b")
        SysLanguageNet.SetObjFontGUI(txtSexB, "/Root/sPbcOpn/sData/Sex/b")
        txtSexG.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/sData/Sex/g")
        SysLanguageNet.SetObjFontGUI(txtSexG, "/Root/sPbcOpn/sData/Sex/g")
        txtSexunknow.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/sData/Sex/un")
        SysLanguageNet.SetObjFontGUI(txtSexunknow, "/Root/sPbcOpn/sData/Sex/un")
        LabelBirthday.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Birthday")
        SysLanguageNet.SetObjFontGUI(LabelBirthday, "/Root/sFrm/AccUser/Form/Birthday")
        SysLanguageNet.SetObjFontGUI(txtBirthday, "/Root/sFrm/AccUser/Form/Birthday")
        LabelStar.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Star")
        SysLanguageNet.SetObjFontGUI(LabelStar, "/Root/sFrm/AccUser/Form/Star")
        SysLanguageNet.SetObjFontGUI(txtUserStar, "/Root/sFrm/AccUser/Form/Star")
        LinkGUserID.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/GUserID")
        SysLanguageNet.SetObjFontGUI(LinkGUserID, "/Root/sFrm/AccUser/Form/GUserID")
        SysLanguageNet.SetObjFontGUI(txtGUserID, "/Root/sFrm/AccUser/Form/GUserID")
        LinkGUserIDBrowse.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/GUserID/Browse")
        SysLanguageNet.SetObjFontGUI(LinkGUserIDBrowse, "/Root/sFrm/AccUser/Form/GUserID/Browse")
        LabelsTips.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/sTips")
        SysLanguageNet.SetObjFontGUI(LabelsTips, "/Root/sFrm/AccUser/Form/sTips")
        SysLanguageNet.SetObjFontGUI(txtsTips, "/Root/sFrm/AccUser/Form/sTips")
        LabelIDCardName.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/IDCardName")
        SysLanguageNet.SetObjFontGUI(LabelIDCardName, "/Root/sFrm/AccUser/Form/IDCardName")
        SysLanguageNet.SetObjFontGUI(txtIDCardName, "/Root/sFrm/AccUser/Form/IDCardName")
        LabelMail.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Mail")
        SysLanguageNet.SetObjFontGUI(LabelMail, "/Root/sFrm/AccUser/Form/Mail")
        SysLanguageNet.SetObjFontGUI(txtUserMail, "/Root/sFrm/AccUser/Form/Mail")
        LabelMobile.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Mobile")
        SysLanguageNet.SetObjFontGUI(LabelMobile, "/Root/sFrm/AccUser/Form/Mobile")
        SysLanguageNet.SetObjFontGUI(txtUserMobile, "/Root/sFrm/AccUser/Form/Mobile")
        LabelTel.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Tel")
        SysLanguageNet.SetObjFontGUI(LabelTel, "/Root/sFrm/AccUser/Form/Tel")
        SysLanguageNet.SetObjFontGUI(txtUserTel, "/Root/sFrm/AccUser/Form/Tel")
        LabelFax.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Fax")
        SysLanguageNet.SetObjFontGUI(LabelFax, "/Root/sFrm/AccUser/Form/Fax")
        SysLanguageNet.SetObjFontGUI(txtUserFax, "/Root/sFrm/AccUser/Form/Fax")
        LabelQQ.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/QQ")
        SysLanguageNet.SetObjFontGUI(LabelQQ, "/Root/sFrm/AccUser/Form/QQ")
        SysLanguageNet.SetObjFontGUI(txtUserQQ, "/Root/sFrm/AccUser/Form/QQ")
        LabelWangWang.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/WangWang")
        SysLanguageNet.SetObjFontGUI(LabelWangWang, "/Root/sFrm/AccUser/Form/WangWang")
        SysLanguageNet.SetObjFontGUI(txtUserWangWang, "/Root/sFrm/AccUser/Form/WangWang")
        LabelAddress.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Address")
        SysLanguageNet.SetObjFontGUI(LabelAddress, "/Root/sFrm/AccUser/Form/Address")
        SysLanguageNet.SetObjFontGUI(txtAddress, "/Root/sFrm/AccUser/Form/Address")
        LabelRemark.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Remark")
        SysLanguageNet.SetObjFontGUI(LabelRemark, "/Root/sFrm/AccUser/Form/Remark")
        SysLanguageNet.SetObjFontGUI(txtRemark, "/Root/sFrm/AccUser/Form/Remark")
        LabelFace.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Face")
        SysLanguageNet.SetObjFontGUI(LabelFace, "/Root/sFrm/AccUser/Form/Face")
        SysLanguageNet.SetObjFontGUI(txtUserFace, "/Root/sFrm/AccUser/Form/Face")
        LabelFaceBrowse.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Face/Browse")
        SysLanguageNet.SetObjFontGUI(LabelFaceBrowse, "/Root/sFrm/AccUser/Form/Face/Browse")
        LabelUnitPrice.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/UnitPrice")
        SysLanguageNet.SetObjFontGUI(LabelUnitPrice, "/Root/sFrm/AccUser/Form/UnitPrice")
        SysLanguageNet.SetObjFontGUI(txtUnitPrice, "/Root/sFrm/AccUser/Form/UnitPrice")
        LabelSysRemark.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/SysRemark")
        SysLanguageNet.SetObjFontGUI(LabelSysRemark, "/Root/sFrm/AccUser/Form/SysRemark")
        SysLanguageNet.SetObjFontGUI(txtSysRemark, "/Root/sFrm/AccUser/Form/SysRemark")

    End Sub

    ''' <summary>
    ''' Returns a three-slot Object array (indexes 0 to 2): full path, extension with its leading
    ''' dot, and file name without extension. If the dialog is cancelled, all three slots stay
    ''' Nothing, and callers test slot 0 to detect that. The dialog is disposed on both paths before
    ''' returning.
    ''' </summary>
    Friend Function sltIco()
        Dim ResObj(2)
        Dim OpenFileDialog1 As New OpenFileDialog
        OpenFileDialog1.DefaultExt = "*.bmp;*.ico;*.gif;*.jpeg;*.jpg;*.png"
        ' The filter is a list of description|pattern pairs. The first pair joins all six
        ' patterns, so it is the filter shown when the dialog opens.
        OpenFileDialog1.Filter = "All Image Files(*.bmp;*.ico;*.gif;*.jpeg;*.jpg;*.png)|*.bmp;*.ico;*.gif;*.jpeg;*.jpg;*.png|Windows Bitmap(*.bmp)|*.bmp|Windows Icon(*.ico)|*.ico|Graphics Interchange Format (*.gif)|*.gif|JPEG File Interchange Format (*.jpg)|*.jpg;*.jpeg|Portable Network Graphics (*.png)|*.png"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim destFileName As String = System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
            Dim Extension As String = System.IO.Path.GetExtension(OpenFileDialog1.FileName)
            Dim FileFullName As String = OpenFileDialog1.FileName

            ' For example, picking C:\pics\me.png yields ("C:\pics\me.png", ".png", "me").
            ResObj(0) = FileFullName
            ResObj(1) = Extension
            ResObj(2) = destFileName

        End If
        OpenFileDialog1.Dispose()
        Return ResObj
    End Function
    ''' <summary>
    ''' Stores the full path as the visible text and the dotted extension in the Tag. SaveUserData
    ''' later passes that Tag through LClearStr with "." before building the stored name. A
    ''' cancelled dialog leaves any earlier selection untouched.
    ''' </summary>
    Private Sub sltIcoBin()
        Dim ResArray As Array = sltIco()
        If ResArray(0) IsNot Nothing Then
            txtUserFace.Text = ResArray(0)
            txtUserFace.Tag = ResArray(1)
        End If
    End Sub

    ''' <summary>
    ''' Runs only after btnReg_Click has handled the duplicate-name question. Steps: validate the
    ''' pet name, read and encrypt the fields, choose the face target path, compute the next UserID,
    ''' insert the row, copy the image, close the form and write the log. Nothing is written to the
    ''' database or disk until the insert succeeds.
    ''' </summary>
    Friend Function SaveUserData()
        Dim sInputPetName As String = SysPublic.SafeRequest(txtPetName.Text, 1, 0)
        ' A blank pet name stops the whole save: the message is shown, focus returns to the box,
        ' and no ID is computed.
        If SysPublic.IsBlank(sInputPetName) Then
            MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccUser/Msg/Form.Err.1"), MsgBoxStyle.OkOnly, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccUser/Msg/Form.Err.1"))
            txtPetName.Focus()
        Else
            ' The boy option maps to 1, girl to 0 and unknown to -1. If no option is checked, the
            ' value stays 0, the same as girl.
            Dim sInputSex As Integer = 0
            If txtSexB.Checked = True Then
                sInputSex = 1
            ElseIf txtSexG.Checked = True Then
                sInputSex = 0
            ElseIf txtSexunknow.Checked = True Then
                sInputSex = -1
            End If

            Dim sInputBirthday As Date = SysPublic.SafeRequest(txtBirthday.Value, 1, 0)

            ' The selected star text is converted through BitValue to an integer before being
            ' inserted unquoted.
            Dim sInputUserStar As Integer = SysPublic.BitValue(SysPublic.SafeRequest(txtUserStar.Text, 1, 0))

            Dim sInputsTips As String = SysPublic.SafeRequest(txtsTips.Text, 1, 0)
            ' The tips, ID card name, mail, mobile, tel, fax, QQ, WangWang, address and remark
            ' fields all go through the same EnData call, using the login user's sseOpen and
            ' sseKey with the fixed arguments 256 and 256. The same sseOpen value is written to
            ' the IsSSE column of the row. PetName, SysRemark, birthday and the numeric fields are
            ' stored without this step.
            sInputsTips = SysSecret.EnData(Settings.LoginUser.sseOpen, 256, 256, Settings.LoginUser.sseKey, sInputsTips)

            Dim sInputIDCardName As String = SysPublic.SafeRequest(txtIDCardName.Text, 1, 0)
            sInputIDCardName = SysSecret.EnData(Settings.LoginUser.sseOpen, 256, 256, Settings.LoginUser.sseKey, sInputIDCardName)

            Dim sInputUserMail As String = SysPublic.SafeRequest(txtUserMail.Text, 1, 0)
            sInputUserMail = SysSecret.EnData(Settings.LoginUser.sseOpen, 256, 256, Settings.LoginUser.sseKey, sInputUserMail)

            Dim sInputUserMobile As String = SysPublic.SafeRequest(txtUserMobile.Text, 1, 0)
            sInputUserMobile = SysSecret.EnData(Settings.LoginUser.sseOpen, 256, 256, Settings.LoginUser.sseKey, sInputUserMobile)

            Dim sInputUserTel As String = SysPublic.SafeRequest(txtUserTel.Text, 1, 0)
            sInputUserTel = SysSecret.EnData(Settings.LoginUser.sseOpen, 256, 256, Settings.LoginUser.sseKey, sInputUserTel)

            Dim sInputUserFax As String = SysPublic.SafeRequest(txtUserFax.Text, 1, 0)
            sInputUserFax = SysSecret.EnData(Settings.LoginUser.sseOpen, 256, 256, Settings.LoginUser.sseKey, sInputUserFax)

            Dim sInputUserQQ As String = SysPublic.SafeRequest(txtUserQQ.Text, 1, 0)
            sInputUserQQ = SysSecret.EnData(Settings.LoginUser.sseOpen, 256, 256, Settings.LoginUser.sseKey, sInputUserQQ)

            Dim sInputUserWangWang As String = SysPublic.SafeRequest(txtUserWangWang.Text, 1, 0)
            sInputUserWangWang = SysSecret.EnData(Settings.LoginUser.sseOpen, 256, 256, Settings.LoginUser.sseKey, sInputUserWangWang)

            Dim sInputAddress As String = SysPublic.SafeRequest(txtAddress.Text, 1, 0)
            sInputAddress = SysSecret.EnData(Settings.LoginUser.sseOpen, 256, 256, Settings.LoginUser.sseKey, sInputAddress)

            Dim sInputRemark As String = SysPublic.SafeRequest(txtRemark.Text, 1, 0)
            sInputRemark = SysSecret.EnData(Settings.LoginUser.sseOpen, 256, 256, Settings.LoginUser.sseKey, sInputRemark)
            Dim sInputSysRemark As String = SysPublic.SafeRequest(txtSysRemark.Text, 1, 0)

            ' GUserID comes from the Tag set by userSltView, not from the displayed name, so
            ' typing in the box alone does not change the stored value.
            Dim sInputGUserID As Long = SysPublic.BitValue(SysPublic.SafeRequest(txtGUserID.Tag, 1, 0))
            ' Unit price keystrokes are already filtered by NumbCheck in txtUnitPrice_KeyPress;
            ' BitValue converts the remaining text.
            Dim sInputUnitPrice As Double = SysPublic.BitValue(SysPublic.SafeRequest(txtUnitPrice.Text, 1, 0))

            Dim sInputFaceFileName As String = SysPublic.SafeRequest(txtUserFace.Text, 1, 0)
            Dim sInputFaceExt As String = SysPublic.LClearStr(txtUserFace.Tag, ".")
            Dim sInputFaceFileHash As String
            Dim sInputFaceFile As String
            Dim sInputFaceRes As String

            ' A face is saved only when both the path and the extension are present. The target
            ' name is the FileHash result (HashFileName mode) plus the extension, inside
            ' User\DayAccount\<PassID>\Image\ under the startup folder.
            If SysPublic.IsBlank(sInputFaceFileName) = False And SysPublic.IsBlank(sInputFaceExt) = False Then
                sInputFaceFileHash = SysFileHash.FileHash(sInputFaceFileName, GetFileHashClass.GwItemEnum.HashFileName)
                sInputFaceFile = SysPublic.SysFilePath(Application.StartupPath & "\User\DayAccount\" & Settings.LoginUser.PassID & "\Image\") & sInputFaceFileHash & "." & sInputFaceExt
                ' Stores the path relative to the startup folder. For example, with StartupPath
                ' "C:\App" (6 characters) and a target of
                ' "C:\App\User\DayAccount\12\Image\abc.png", Substring(6) gives
                ' "\User\DayAccount\12\Image\abc.png".
                sInputFaceRes = sInputFaceFile.Substring(Len(Application.StartupPath))
            Else
                ' With no face, an empty string is inserted and sInputFaceFile stays unset, so the
                ' copy step after the insert is skipped.
                sInputFaceRes = ""
            End If

            Dim sUserID
            ' The maximum is taken over AccUser and AccAccRecord together, so the new ID is above
            ' every UserID in either table. For example, a highest value of 666700 in AccAccRecord
            ' gives 666701, even if AccUser's own maximum is lower.
            sUserID = GetRsRows("Select Max(UserID) From (Select UserID From AccUser Union All Select UserID From AccAccRecord) T")
            Dim sNewUserID As Long
            If IsArray(sUserID) Then
                ' When both tables are empty, MAX yields a blank cell. That case, like a non-array
                ' result, starts numbering at 666666.
                If SysPublic.IsBlank(sUserID(0, 0).ToString) = False Then
                    sNewUserID = CLng(sUserID(0, 0)) + 1
                Else
                    sNewUserID = 666666
                End If
            Else
                sNewUserID = 666666
            End If
            ' Values follow the column list in order. Text columns are wrapped in single quotes
            ' and numeric ones are not. Birthday and LastTime (Now) are inserted as their string
            ' forms from concatenation. RowGUID is newly generated for each save, and PassID ties
            ' the row to the logged-in user.
            Dim transferStr As String = "Insert Into AccUser (RowGUID,PassID,UserID,Sex,IsSSE,UserStar,Birthday,PetName,UserFace,sTips,IDCardName,UserMail,UserMobile,UserTel,UserFax,UserQQ,UserWangWang,Address,Remark,LastTime,GUserID,UnitPrice,SysRemark)" & _
            "Values('" & SysPublic.getGUID & "','" & Settings.LoginUser.PassID & "'," & sNewUserID & "," & sInputSex & ",'" & Settings.LoginUser.sseOpen & "'," & sInputUserStar & ",'" & sInputBirthday & "','" & sInputPetName & "','" & sInputFaceRes & "','" & sInputsTips & "','" & sInputIDCardName & "','" & sInputUserMail & "','" & sInputUserMobile & "','" & sInputUserTel & "','" & sInputUserFax & "','" & sInputUserQQ & "','" & sInputUserWangWang & "','" & sInputAddress & "','" & sInputRemark & "','" & Now() & "'," & sInputGUserID & "," & sInputUnitPrice & ",'" & sInputSysRemark & "')"
            ' A non-zero result from PostRsRows is treated as a successful insert. Any other
            ' result shows the save error and leaves the form open with its input intact.
            If PostRsRows(transferStr) <> 0 Then
                MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccUser/Msg/Save.Ok.Add"), MsgBoxStyle.OkOnly, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccUser/Msg/Save.Ok.Add"))
                ' The image is copied only after the row exists. If a file with the same hashed
                ' name is already in the folder, it is kept rather than overwritten.
                If SysPublic.IsBlank(sInputFaceFile) = False Then
                    If Not SysPublic.FileIsExist(sInputFaceFile) Then
                        FileCopy(sInputFaceFileName, sInputFaceFile)
                    End If
                End If
                ' The form is closed through the exit button before the log entry is written. The
                ' "User.Add" entry records the pet name and the new UserID.
                btnExit.PerformClick()
                LogSaveData("User.Add", sInputPetName, sNewUserID, "")
            Else
                MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccUser/Msg/Save.Err"), MsgBoxStyle.OkOnly, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccUser/Msg/Save.Err"))
            End If
        End If
    End Function

    ''' <summary>
    ''' First checks whether this PassID already has a user with the same pet name. If CheckData
    ''' returns 1, a confirmation appears with the second button (Cancel) as default, and saving
    ''' goes ahead only on OK. Any other CheckData result saves straight away.
    ''' </summary>
    Private Sub btnReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReg.Click
        Dim chkData As String = "Select UserID From AccUser Where PassID=" & Settings.LoginUser.PassID & " And PetName='" & SysPublic.SafeRequest(txtPetName.Text, 1, 0) & "'"
        If CheckData(chkData) = 1 Then
            If MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccUser/Msg/Form.Err.2"), MsgBoxStyle.OkCancel + MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccUser/Msg/Form.Err.2")) = MsgBoxResult.Ok Then
                Call SaveUserData()
            End If
        Else
            Call SaveUserData()
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelFaceBrowse.LinkClicked
        Call sltIcoBin()
    End Sub

    ''' <summary>
    ''' NumbCheck receives every keypress in the unit price box, so what it allows decides what
    ''' BitValue later sees.
    ''' </summary>
    Private Sub txtUnitPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUnitPrice.KeyPress
        SysObj.NumbCheck(e, txtUnitPrice)
    End Sub

    ''' <summary>
    ''' This browse link and the GUserID link below both open the same selector.
    ''' </summary>
    Private Sub LinkLabel9_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkGUserIDBrowse.LinkClicked
        Call userSltView()
    End Sub
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkGUserID.LinkClicked
        Call userSltView()
    End Sub
    ''' <summary>
    ''' After the selector returns, the name is shown in the box and the UserID is kept in its Tag
    ''' for SaveUserData.
    ''' </summary>
    Sub userSltView()
        MainMod.ShowUserSltFrm(clientUserObj)
        txtGUserID.Text = clientUserObj.PetName
        txtGUserID.Tag = clientUserObj.UserID
    End Sub

End Class
