Imports SysPublicMod
Imports ConnMod
Imports MainMod
Public Class UserUpd

    ''' <summary>
    ''' Key of the AccUser record this form edits. The caller must set it before the form loads.
    ''' FrmLoad uses it to select the row, and SaveUserData uses it in the WHERE clause of the
    ''' update.
    ''' </summary>
    Friend UserID As String
    ''' <summary>
    ''' The host container is untyped, so every call on it is late-bound. It must be assigned before
    ''' Load, because Form_Load and CloseUserUpdSpace call its tab methods and change its
    ''' SpaceChildFrmNum counter.
    ''' </summary>
    Friend SpaceFrm
    ''' <summary>
    ''' ShowUserSltFrm fills this object. userSltView then reads its PetName and UserID to set the
    ''' group-user box.
    ''' </summary>
    Friend clientUserObj As New clientUserCls
    ''' <summary>
    ''' Registers this form as a tab keyed by its Tag, then selects that tab, so Tag must be unique
    ''' within SpaceFrm. The star combo starts at its first entry so it is never blank.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtUserID.Text = UserID
        txtUserStar.SelectedIndex = 0
        SpaceFrm.AddPageTabItem(Me.Tag, Me.Text)
        SpaceFrm.SelectedPageTabItem(Me.Tag)


        ' Captions are applied before LinkLabelRightFit runs, so the fitting acts on the final
        ' translated label text.
        LoadFrmLanguage()
        LinkLabelRightFit(Me)
    End Sub
    ''' <summary>
    ''' Each caption comes from a language-data path. For most fields the same path also sets the
    ''' font of both the label and its input box, so a field's label and box always share font
    ''' settings.
    ''' </summary>
    Public Sub LoadFrmLanguage()
        btnSave.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post")
        SetObjFontGUI(btnSave, "/Root/sPbcOpn/FrmCry/Save.Post")
        btnExit.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Exit")
        SetObjFontGUI(btnExit, "/Root/sPbcOpn/FrmCry/Save.Exit")

        GroupBox1.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Group/G.1")
        SetObjFontGUI(GroupBox1, "/Root/sFrm/AccUser/Form/Group/G.1")
        GroupBox2.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Group/G.2")
        SetObjFontGUI(GroupBox2, "/Root/sFrm/AccUser/Form/Group/G.2")
        GroupBox3.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Group/G.3")
        SetObjFontGUI(GroupBox3, "/Root/sFrm/AccUser/Form/Group/G.3")
        GroupBox4.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Group/G.4")
        SetObjFontGUI(GroupBox4, "/Root/sFrm/AccUser/Form/Group/G.4")

        LabelUserID.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/UserID")
        SetObjFontGUI(LabelUserID, "/Root/sFrm/AccUser/Form/UserID")
        SetObjFontGUI(txtUserID, "/Root/sFrm/AccUser/Form/UserID")
        LabelPetName.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/PetName")
        SetObjFontGUI(LabelPetName, "/Root/sFrm/AccUser/Form/PetName")
        SetObjFontGUI(txtPetName, "/Root/sFrm/AccUser/Form/PetName")

        ' The sex caption and radio buttons read the shared sPbcOpn/sData paths rather than the
        ' AccUser-specific ones used by the other fields.
        LabelSex.Text = GetLanguageData("Caption", "/Root/sPbcOpn/sData/Sex")
        SetObjFontGUI(LabelSex, "/Root/sPbcOpn/sData/Sex")
        txtSexB.Text = GetLanguageData("Caption", "/Root/sPbcOpn/sData/Sex/b")
        SetObjFontGUI(txtSexB, "/Root/sPbcOpn/sData/Sex/b")
        txtSexG.Text = GetLanguageData("Caption", "/Root/sPbcOpn/sData/Sex/g")
        SetObjFontGUI(txtSexG, "/Root/sPbcOpn/sData/Sex/g")
        txtSexunknow.Text = GetLanguageData("Caption", "/Root/sPbcOpn/sData/Sex/un")
        SetObjFontGUI(txtSexunknow, "/Root/sPbcOpn/sData/Sex/un")

        LabelBirthday.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Birthday")
        SetObjFontGUI(LabelBirthday, "/Root/sFrm/AccUser/Form/Birthday")
        SetObjFontGUI(txtBirthday, "/Root/sFrm/AccUser/Form/Birthday")
        LabelStar.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Star")
        SetObjFontGUI(LabelStar, "/Root/sFrm/AccUser/Form/Star")
        SetObjFontGUI(txtUserStar, "/Root/sFrm/AccUser/Form/Star")

        LinkGUserID.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/GUserID")
        SetObjFontGUI(LinkGUserID, "/Root/sFrm/AccUser/Form/GUserID")
        SetObjFontGUI(txtGUserID, "/Root/sFrm/AccUser/Form/GUserID")
        LinkGUserIDBrowse.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/GUserID/Browse")
        SetObjFontGUI(LinkGUserIDBrowse, "/Root/sFrm/AccUser/Form/GUserID/Browse")

        LabelsTips.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/sTips")
        SetObjFontGUI(LabelsTips, "/Root/sFrm/AccUser/Form/sTips")
        SetObjFontGUI(txtsTips, "/Root/sFrm/AccUser/Form/sTips")


        LabelIDCardName.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/IDCardName")
        SetObjFontGUI(LabelIDCardName, "/Root/sFrm/AccUser/Form/IDCardName")
        SetObjFontGUI(txtIDCardName, "/Root/sFrm/AccUser/Form/IDCardName")

        LabelMail.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Mail")
        SetObjFontGUI(LabelMail, "/Root/sFrm/AccUser/Form/Mail")
        SetObjFontGUI(txtUserMail, "/Root/sFrm/AccUser/Form/Mail")

        LabelMobile.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Mobile")
        SetObjFontGUI(LabelMobile, "/Root/sFrm/AccUser/Form/Mobile")
        SetObjFontGUI(txtUserMobile, "/Root/sFrm/AccUser/Form/Mobile")

        LabelTel.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Tel")
        SetObjFontGUI(LabelTel, "/Root/sFrm/AccUser/Form/Tel")
        SetObjFontGUI(txtUserTel, "/Root/sFrm/AccUser/Form/Tel")

        LabelFax.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Fax")
        SetObjFontGUI(LabelFax, "/Root/sFrm/AccUser/Form/Fax")
        SetObjFontGUI(txtUserFax, "/Root/sFrm/AccUser/Form/Fax")

        LabelQQ.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/QQ")
        SetObjFontGUI(LabelQQ, "/Root/sFrm/AccUser/Form/QQ")
        SetObjFontGUI(txtUserQQ, "/Root/sFrm/AccUser/Form/QQ")

        LabelWangWang.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/WangWang")
        SetObjFontGUI(LabelWangWang, "/Root/sFrm/AccUser/Form/WangWang")
        SetObjFontGUI(txtUserWangWang, "/Root/sFrm/AccUser/Form/WangWang")

        LabelAddress.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Address")
        SetObjFontGUI(LabelAddress, "/Root/sFrm/AccUser/Form/Address")
        SetObjFontGUI(txtAddress, "/Root/sFrm/AccUser/Form/Address")
        LabelRemark.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Remark")
        SetObjFontGUI(LabelRemark, "/Root/sFrm/AccUser/Form/Remark")
        SetObjFontGUI(txtRemark, "/Root/sFrm/AccUser/Form/Remark")

        LabelFace.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Face")
        SetObjFontGUI(LabelFace, "/Root/sFrm/AccUser/Form/Face")
        SetObjFontGUI(txtUserFace, "/Root/sFrm/AccUser/Form/Face")
        LabelFaceBrowse.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/Face/Browse")
        SetObjFontGUI(LabelFaceBrowse, "/Root/sFrm/AccUser/Form/Face/Browse")

        LabelUnitPrice.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/UnitPrice")
        SetObjFontGUI(LabelUnitPrice, "/Root/sFrm/AccUser/Form/UnitPrice")
        SetObjFontGUI(txtUnitPrice, "/Root/sFrm/AccUser/Form/UnitPrice")

        LabelSysRemark.Text = GetLanguageData("Caption", "/Root/sFrm/AccUser/Form/SysRemark")
        SetObjFontGUI(LabelSysRemark, "/Root/sFrm/AccUser/Form/SysRemark")
        SetObjFontGUI(txtSysRemark, "/Root/sFrm/AccUser/Form/SysRemark")
    End Sub
    ''' <summary>
    ''' Every way of closing the form passes through here: the exit button, the close after a
    ''' successful save, and the close in FrmLoad. The tab and the counter are therefore released on
    ''' any close.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        CloseUserUpdSpace()
    End Sub
    ''' <summary>
    ''' Removes this form's tab and lowers the host's child count by one. The host itself is closed
    ''' once the count reaches zero or less. For example, with one open child the count drops from 1
    ''' to 0 and SpaceFrm closes. BitValue turns the untyped counter into a number before
    ''' subtracting.
    ''' </summary>
    Public Sub CloseUserUpdSpace()
        With SpaceFrm
            .DelPageTabItem(Me.Tag)
            .SpaceChildFrmNum = SysPublic.BitValue(.SpaceChildFrmNum) - 1
            If .SpaceChildFrmNum <= 0 Then .Close()
        End With

    End Sub
    ''' <summary>
    ''' Loads one AccUser row for UserID under the logged-in PassID and fills the form from it. It
    ''' returns True only when a row was found and shown. It returns False, the default, when there
    ''' is no row or the data-key check fails.
    ''' </summary>
    Function FrmLoad() As Boolean
        ' ColNum holds the same names in SELECT order. Each value below is fetched through
        ' ArrIndex on ColNum, so every name read later must appear in ColStr.
        Dim Ri As Object, ColStr As String = "Id,RowGUID,PassID,UserID,Sex,IsSSE,UserStar,Birthday,PetName,UserFace,sTips,IDCardName,UserMail,UserMobile,UserTel,UserFax,UserQQ,UserWangWang,Address,AddTime,LastTime,GUserID,UnitPrice,Remark,SysRemark"
        Dim ColNum As Array = Split(ColStr, ",")
        ' Filtering on both UserID and the logged-in PassID limits the load to records of the
        ' current account. A result that is not an array is treated as no row, and the form is
        ' left unfilled.
        Ri = GetRsRows("Select " & ColStr & " From AccUser Where UserID='" & SysPublic.SafeRequest(UserID, 1, 0) & "' And PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' ")
        If IsArray(Ri) Then
            txtPetName.Text = Trim(SysPublic.ClearNullValue(Ri(SysPublic.ArrIndex(ColNum, "PetName"), 0)))
            txtUserStar.Text = Trim(SysPublic.ClearNullValue(Ri(SysPublic.ArrIndex(ColNum, "UserStar"), 0).tostring))

            ' Birthday must hold a parsable date, because CDate raises an exception on any other
            ' text.
            txtBirthday.Value = CDate(Trim(SysPublic.ClearNullValue(Ri(SysPublic.ArrIndex(ColNum, "Birthday"), 0))))
            txtUserFace.Text = Trim(SysPublic.ClearNullValue(Ri(SysPublic.ArrIndex(ColNum, "UserFace"), 0)))
            ' The loaded face path is also kept in a hidden box. SaveUserData compares the two
            ' boxes and rewrites the UserFace column only when they differ.
            txtUserFaceOld.Text = Trim(SysPublic.ClearNullValue(Ri(SysPublic.ArrIndex(ColNum, "UserFace"), 0)))
            Dim sTips = Trim(SysPublic.ClearNullValue(Ri(SysPublic.ArrIndex(ColNum, "sTips"), 0)))
            Dim IDCardName = Trim(SysPublic.ClearNullValue(Ri(SysPublic.ArrIndex(ColNum, "IDCardName"), 0)))
            Dim UserMail = Trim(SysPublic.ClearNullValue(Ri(SysPublic.ArrIndex(ColNum, "UserMail"), 0)))
            Dim UserMobile = Trim(SysPublic.ClearNullValue(Ri(SysPublic.ArrIndex(ColNum, "UserMobile"), 0)))
            Dim UserTel = Trim(SysPublic.ClearNullValue(Ri(SysPublic.ArrIndex(ColNum, "UserTel"), 0)))
            Dim UserFax = Trim(SysPublic.ClearNullValue(Ri(SysPublic.ArrIndex(ColNum, "UserFax"), 0)))
            Dim UserQQ = Trim(SysPublic.ClearNullValue(Ri(SysPublic.ArrIndex(ColNum, "UserQQ"), 0)))
            Dim UserWangWang = Trim(SysPublic.ClearNullValue(Ri(SysPublic.ArrIndex(ColNum, "UserWangWang"), 0)))
            Dim Address = Trim(SysPublic.ClearNullValue(Ri(SysPublic.ArrIndex(ColNum, "Address"), 0)))
            Dim Remark = Trim(SysPublic.ClearNullValue(Ri(SysPublic.ArrIndex(ColNum, "Remark"), 0)))
            ' SysRemark is neither trimmed nor decrypted. SaveUserData also stores it without
            ' encryption.
            Dim SysRemark As String = SysPublic.ClearNullValue(Ri(SysPublic.ArrIndex(ColNum, "SysRemark"), 0))

            Dim GUserID As Long = SysPublic.BitValue(Trim(SysPublic.ClearNullValue(Ri(SysPublic.ArrIndex(ColNum, "GUserID"), 0).tostring)).ToString)
            Dim UnitPrice As Double = SysPublic.BitValue(Trim(SysPublic.ClearNullValue(Ri(SysPublic.ArrIndex(ColNum, "UnitPrice"), 0))).ToString)  '可以计算出数字前后空格 
            ' The row's own IsSSE flag, not the user's current setting, decides whether the ten
            ' fields below are decrypted. This lets rows saved under either mode be read.
            Dim sseOpen As Integer = SysPublic.BitValue(Ri(SysPublic.ArrIndex(ColNum, "IsSSE"), 0).ToString) '保存加密状态
            If sseOpen = 1 Then
                ' Decryption runs only when checkDataSeeKey passes. Otherwise the form closes
                ' instead of showing undecrypted text.
                If checkDataSeeKey() = True Then

                    ' DeStrKey takes the same 256, 256 arguments and LoginUser.sseKey that EnData
                    ' uses in SaveUserData. These must stay in step with that call, or saved
                    ' values will not read back.
                    sTips = SysPublic.FilterStrNull(SysNetMod.SysSecret.DeStrKey(256, 256, LoginUser.sseKey, sTips), True, False)
                    IDCardName = SysPublic.FilterStrNull(SysNetMod.SysSecret.DeStrKey(256, 256, LoginUser.sseKey, IDCardName), True, False)
                    UserMail = SysPublic.FilterStrNull(SysNetMod.SysSecret.DeStrKey(256, 256, LoginUser.sseKey, UserMail), True, False)
                    UserMobile = SysPublic.FilterStrNull(SysNetMod.SysSecret.DeStrKey(256, 256, LoginUser.sseKey, UserMobile), True, False)
                    UserTel = SysPublic.FilterStrNull(SysNetMod.SysSecret.DeStrKey(256, 256, LoginUser.sseKey, UserTel), True, False)
                    UserFax = SysPublic.FilterStrNull(SysNetMod.SysSecret.DeStrKey(256, 256, LoginUser.sseKey, UserFax), True, False)
                    UserQQ = SysPublic.FilterStrNull(SysNetMod.SysSecret.DeStrKey(256, 256, LoginUser.sseKey, UserQQ), True, False)
                    UserWangWang = SysPublic.FilterStrNull(SysNetMod.SysSecret.DeStrKey(256, 256, LoginUser.sseKey, UserWangWang), True, False)
                    Address = SysPublic.FilterStrNull(SysNetMod.SysSecret.DeStrKey(256, 256, LoginUser.sseKey, Address), True, False)
                    Remark = SysPublic.FilterStrNull(SysNetMod.SysSecret.DeStrKey(256, 256, LoginUser.sseKey, Remark), True, False)
                Else
                    Me.Close()
                    CloseUserUpdSpace()
                    Exit Function
                End If

            End If
            ' The text boxes are filled only after the optional decryption, so both the plain and
            ' the encrypted paths share these assignments.
            txtsTips.Text = sTips
            txtIDCardName.Text = IDCardName
            txtUserMail.Text = UserMail
            txtUserMobile.Text = UserMobile
            txtUserTel.Text = UserTel
            txtUserFax.Text = UserFax
            txtUserQQ.Text = UserQQ
            txtUserWangWang.Text = UserWangWang
            txtAddress.Text = Address
            txtRemark.Text = Remark
            ' Text and Tag both receive the numeric group ID here. userSltView later replaces Text
            ' with a display name but keeps the ID in Tag. Because SaveUserData reads Tag, the
            ' text shown never reaches the database.
            txtGUserID.Text = GUserID
            txtGUserID.Tag = GUserID '用于储存原ID
            txtUnitPrice.Text = UnitPrice
            txtSysRemark.Text = SysRemark
            ' The sex codes are -1 for unknown, 0 for G and 1 for B, the same mapping SaveUserData
            ' writes. Any other stored value leaves all three radio buttons unchecked.
            Dim Sex As Integer = SysPublic.BitValue(Trim(Ri(SysPublic.ArrIndex(ColNum, "Sex"), 0)))
            Select Case Sex
                Case -1
                    txtSexunknow.Checked = True
                Case 0
                    txtSexG.Checked = True
                Case 1
                    txtSexB.Checked = True
            End Select

            ' The raw AddTime value is appended directly after the translated caption, with no
            ' formatting.
            ToolStripStatusAddTime.Text = GetLanguageData("Caption", "/Root/sPbcOpn/sData/Add.Time") & Ri(SysPublic.ArrIndex(ColNum, "AddTime"), 0)
            SetObjFontGUI(ToolStripStatusAddTime, "/Root/sPbcOpn/sData/Add.Time")
            ToolStripStatusUpdTime.Text = GetLanguageData("Caption", "/Root/sPbcOpn/sData/Last.LastTime") & Ri(SysPublic.ArrIndex(ColNum, "LastTime"), 0)
            SetObjFontGUI(ToolStripStatusUpdTime, "/Root/sPbcOpn/sData/Last.LastTime")

            FrmLoad = True
        End If
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveUserData()
    End Sub
    ''' <summary>
    ''' Gathers the form values, encrypts ten text fields according to the user's current setting,
    ''' checks the pet name, then writes a single UPDATE. On success it copies any new face image,
    ''' closes the form and logs the change. It sets no return value.
    ''' </summary>
    Function SaveUserData()
        Dim UserID As String = Trim(SysPublic.SafeRequest(Me.UserID, 1, 0))
        Dim PetName As String = SysPublic.SafeRequest(txtPetName.Text, 1, 0)
        ' When no radio button is checked, Sex stays 0, the same code as the G button.
        Dim Sex As Integer = 0
        If txtSexB.Checked = True Then
            Sex = 1
        ElseIf txtSexG.Checked = True Then
            Sex = 0
        ElseIf txtSexunknow.Checked = True Then
            Sex = -1
        End If
        Dim Birthday As Date = CDate(SysPublic.SafeRequest(txtBirthday.Value, 1, 0))
        Dim UserStar As Integer = SysPublic.BitValue(SysPublic.SafeRequest(txtUserStar.Text, 1, 0))
        Dim sTips = SysPublic.SafeRequest(txtsTips.Text, 1, 0)
        ' EnData receives LoginUser.sseOpen, and the UPDATE writes that same value to IsSSE. The
        ' next FrmLoad therefore knows whether these fields need decrypting.
        sTips = SysNetMod.SysSecret.EnData(LoginUser.sseOpen, 256, 256, LoginUser.sseKey, sTips)
        Dim IDCardName = SysPublic.SafeRequest(txtIDCardName.Text, 1, 0)
        IDCardName = SysNetMod.SysSecret.EnData(LoginUser.sseOpen, 256, 256, LoginUser.sseKey, IDCardName)
        Dim UserMail = SysPublic.SafeRequest(txtUserMail.Text, 1, 0)
        UserMail = SysNetMod.SysSecret.EnData(LoginUser.sseOpen, 256, 256, LoginUser.sseKey, UserMail)
        Dim UserMobile = SysPublic.SafeRequest(txtUserMobile.Text, 1, 0)
        UserMobile = SysNetMod.SysSecret.EnData(LoginUser.sseOpen, 256, 256, LoginUser.sseKey, UserMobile)
        Dim UserTel = SysPublic.SafeRequest(txtUserTel.Text, 1, 0)
        UserTel = SysNetMod.SysSecret.EnData(LoginUser.sseOpen, 256, 256, LoginUser.sseKey, UserTel)
        Dim UserFax = SysPublic.SafeRequest(txtUserFax.Text, 1, 0)
        UserFax = SysNetMod.SysSecret.EnData(LoginUser.sseOpen, 256, 256, LoginUser.sseKey, UserFax)
        Dim UserQQ = SysPublic.SafeRequest(txtUserQQ.Text, 1, 0)
        UserQQ = SysNetMod.SysSecret.EnData(LoginUser.sseOpen, 256, 256, LoginUser.sseKey, UserQQ)
        Dim UserWangWang = SysPublic.SafeRequest(txtUserWangWang.Text, 1, 0)
        UserWangWang = SysNetMod.SysSecret.EnData(LoginUser.sseOpen, 256, 256, LoginUser.sseKey, UserWangWang)
        Dim Address = SysPublic.SafeRequest(txtAddress.Text, 1, 0)
        Address = SysNetMod.SysSecret.EnData(LoginUser.sseOpen, 256, 256, LoginUser.sseKey, Address)
        Dim Remark = SysPublic.SafeRequest(txtRemark.Text, 1, 0)
        Remark = SysNetMod.SysSecret.EnData(LoginUser.sseOpen, 256, 256, LoginUser.sseKey, Remark)
        Dim SysRemark As String = SysPublic.SafeRequest(txtSysRemark.Text, 1, 0)
        ' The group ID is read from Tag, where FrmLoad or userSltView stored the numeric ID, not
        ' from the displayed Text.
        Dim GUserID As Long = SysPublic.BitValue(SysPublic.SafeRequest(txtGUserID.Tag, 1, 0))
        Dim UnitPrice As Double = SysPublic.BitValue(SysPublic.SafeRequest(txtUnitPrice.Text, 1, 0))
        ' Classsid stays empty unless the face changed, so by default the UPDATE leaves the
        ' UserFace column untouched.
        Dim Classsid As String = ""
        Dim UserFaceName As String = ""
        Dim UserFaceType As String = ""
        Dim UserFaceBaseType As String = ""
        Dim UserFace As String = ""
        Dim UserFaceBin As String = ""
        If txtUserFaceOld.Text <> txtUserFace.Text Then
            UserFaceBin = Me.txtUserFace.Text
            ' The file type comes from the Tag that sltIcoBin set from the picker's second result.
            UserFaceType = SysPublic.LClearStr(txtUserFace.Tag, ".")
            If SysPublic.IsBlank(UserFaceBin) = False And SysPublic.IsBlank(UserFaceType) = False Then
                ' The stored image is named by FileHash computed from the chosen file.
                UserFaceName = SysFileHash.FileHash(UserFaceBin, CType(3, CyteVelSysPublicNet.GetFileHashClass.GwItemEnum))
                ' The target folder is StartupPath\User\DayAccount\<PassID>\Image\, keeping images
                ' separate for each account.
                UserFaceBaseType = SysPublic.SysFilePath(System.Windows.Forms.Application.StartupPath & "\User\DayAccount\" & LoginUser.PassID & "\Image\") & UserFaceName & "." & UserFaceType
                ' Drops the first Len(StartupPath) characters, so the column stores a path
                ' relative to the program folder. For example, with StartupPath "C:\App" (6
                ' characters), "C:\App\User\DayAccount\7\Image\ab.png" becomes
                ' "\User\DayAccount\7\Image\ab.png".
                UserFace = UserFaceBaseType.Substring(Len(System.Windows.Forms.Application.StartupPath))
            Else
                ' A blank selection or blank type writes an empty UserFace, which clears the
                ' picture.
                UserFace = ""
            End If

            Classsid = ",UserFace='" & UserFace & "'"
        End If

        ' This check runs after all encryption and hashing but before anything is written. Exiting
        ' here leaves both the database and the image folder unchanged.
        If SysPublic.IsBlank(PetName) Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccUser/Msg/Form.Err.1"), , GetLanguageData("t", "/Root/sFrm/AccUser/Msg/Form.Err.1"))
            txtPetName.Focus()
            Exit Function
        End If

        ' A nonzero result from PostRsRows counts as success. The WHERE clause uses the same
        ' UserID and PassID pair as FrmLoad, and LastTime is set to the current time.
        If PostRsRows("Update AccUser Set IsSSE=" & LoginUser.sseOpen & ",Sex=" & Sex & ",UserStar=" & UserStar & " ,Birthday='" & Birthday & "',PetName='" & PetName & "',sTips='" & sTips & "',IDCardName='" & IDCardName & "',UserMail='" & UserMail & "',UserMobile='" & UserMobile & "',UserTel='" & UserTel & "',UserFax='" & UserFax & "',UserQQ='" & UserQQ & "',UserWangWang='" & UserWangWang & "', Address='" & Address & "',Remark='" & Remark & "',LastTime='" & Now() & "',GUserID=" & GUserID & ",UnitPrice=" & UnitPrice & ",SysRemark='" & SysRemark & "' " & Classsid & " Where PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' And UserID ='" & UserID & "'") <> 0 Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccUser/Msg/Save.Ok.Upd"), , GetLanguageData("t", "/Root/sFrm/AccUser/Msg/Save.Ok.Upd"))

            ' The image is copied only after the database update succeeds and only when a new face
            ' was chosen, so a failed save leaves no stray file.
            If SysPublic.IsBlank(UserFaceBaseType) = False Then '复制头像文件 ,不存在就执行覆盖
                If SysPublic.FileIsExist(UserFaceBaseType) = False Then FileCopy(UserFaceBin, UserFaceBaseType)
            End If

            ' Closing triggers Form_Closing and so CloseUserUpdSpace. The method still continues
            ' afterwards, so the log entry is written after the form has closed.
            Me.Close()

            LogSaveData("User.Update", PetName, UserID, "")
        Else
            ' On failure the form stays open with its values, so the user can try again.
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccUser/Msg/Save.Err"), , GetLanguageData("t", "/Root/sFrm/AccUser/Msg/Save.Err"))
        End If
    End Function

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' UserAdd.sltIco returns a pair. The first item, the file path, goes into Text and the second,
    ''' the file type, into Tag. SaveUserData later reads both.
    ''' </summary>
    Private Sub sltIcoBin()
        Dim UserAddIco As Array = UserAdd.sltIco()
        txtUserFace.Text = UserAddIco(0)
        txtUserFace.Tag = UserAddIco(1)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelFaceBrowse.LinkClicked
        sltIcoBin()
    End Sub


    Private Sub txtUnitPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUnitPrice.KeyPress
        ' NumbCheck inspects each key press against the unit-price box.
        SysObj.NumbCheck(e, txtUnitPrice)
    End Sub
    ''' <summary>
    ''' Shows the user picker, which fills clientUserObj. The box then shows the chosen PetName
    ''' while Tag keeps the UserID that SaveUserData writes as GUserID.
    ''' </summary>
    Sub userSltView()
        ShowUserSltFrm(clientUserObj)
        txtGUserID.Text = clientUserObj.PetName
        txtGUserID.Tag = clientUserObj.UserID
    End Sub
    Private Sub LinkLabel9_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkGUserIDBrowse.LinkClicked
        userSltView()
    End Sub

    ''' <summary>
    ''' Both the caption link and the browse link open the same picker.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkGUserID.LinkClicked
        userSltView()
    End Sub
End Class
