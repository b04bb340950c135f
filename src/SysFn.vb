''' <summary>
''' A settings page that shows and edits the edition choice and feature switches held in
''' Settings.UserSoftFn and Settings.UserSoftStep. On load it registers itself as a tab with the
''' host SpaceFrm, fills its controls from the settings, and then applies localized captions and
''' fonts from SysLanguageNet. SaveData turns the control states into a "[FnMod]" key=value text
''' block with 1/0 flags. Picking the Basic radio clears four feature boxes on screen.
''' UserSoftFnFileChange applies the matching edition defaults to Settings, and
''' sFrameUserSoftFnEdition mirrors the edition onto the sFrame status menu items.
''' </summary>
Public Class SysFn
    ''' <summary>
    ''' Declared without a type, so calls on it are late-bound. It must be assigned before the form
    ''' loads, because Form_Load calls its tab methods at once.
    ''' </summary>
    Friend SpaceFrm
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Tag serves as the tab key and Text as its caption; the next line selects the same key,
        ' so the tab is brought forward.
        SpaceFrm.AddPageTabItem(Me.Tag, Me.Text)
        SpaceFrm.SelectedPageTabItem(Me.Tag)
        ' Settings are loaded before language text is applied. The language pass only sets
        ' captions and fonts, so the checked states set here are kept.
        LoadSetting()
        LoadFrmLanguage()
    End Sub
    '加载语言
    Public Sub LoadFrmLanguage()
        ' Each control takes its caption and its font from the same language key, so the two calls
        ' in a pair should keep matching paths.
        LabelFnEdition.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysFn/FnEdition") 'FnEdition
        SysLanguageNet.SetObjFontGUI(LabelFnEdition, "/Root/sFrm/Config.SysFn/FnEdition")
        RadioFnStandard.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/Program/Standard")
        SysLanguageNet.SetObjFontGUI(RadioFnStandard, "/Root/Program/Standard")
        RadioFnBasic.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/Program/Basic")
        SysLanguageNet.SetObjFontGUI(RadioFnBasic, "/Root/Program/Basic")
        '账套内
        LabelOpenAccBox.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysFn/OpenAccBox") 'OpenAccBox
        SysLanguageNet.SetObjFontGUI(LabelOpenAccBox, "/Root/sFrm/Config.SysFn/OpenAccBox")

        txtOpenAccBoxBook.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysFn/OpenAccBox/Book") 'CourseBook
        SysLanguageNet.SetObjFontGUI(txtOpenAccBoxBook, "/Root/sFrm/Config.SysFn/OpenAccBox/Book")
        txtOpenAccBoxChnl.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysFn/OpenAccBox/Cnl") 'Course
        SysLanguageNet.SetObjFontGUI(txtOpenAccBoxChnl, "/Root/sFrm/Config.SysFn/OpenAccBox/Cnl")
        '客户
        LabelOpenUser.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysFn/OpenUser") 'OpenUser
        SysLanguageNet.SetObjFontGUI(LabelOpenUser, "/Root/sFrm/Config.SysFn/OpenUser")
        txtOpenUser.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysFn/OpenUser/Open") 'Open
        SysLanguageNet.SetObjFontGUI(txtOpenUser, "/Root/sFrm/Config.SysFn/OpenUser/Open")
        '通用树形项目
        LabelOpenCourse.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysFn/OpenCourse") 'OpenCourse
        SysLanguageNet.SetObjFontGUI(LabelOpenCourse, "/Root/sFrm/Config.SysFn/OpenCourse")
        txtOpenCourse.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysFn/OpenCourse/Open") 'Open
        SysLanguageNet.SetObjFontGUI(txtOpenCourse, "/Root/sFrm/Config.SysFn/OpenCourse/Open")
        '收支功能
        LabelAccRowIn.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysFn/OpenAccRowIn") 'OpenAccRowIn
        SysLanguageNet.SetObjFontGUI(LabelAccRowIn, "/Root/sFrm/Config.SysFn/OpenAccRowIn")
        'Y 
        GroupBoxAccRowY.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysFn/OpenAccRowIn/RowY") 'RowY 
        SysLanguageNet.SetObjFontGUI(GroupBoxAccRowY, "/Root/sFrm/Config.SysFn/OpenAccRowIn/RowY")
        txtOpenAccRowYS.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysFn/OpenAccRowIn/RowY/YS") 'RowY YS
        SysLanguageNet.SetObjFontGUI(txtOpenAccRowYS, "/Root/sFrm/Config.SysFn/OpenAccRowIn/RowY/YS")
        txtOpenAccRowYZ.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysFn/OpenAccRowIn/RowY/YZ") 'RowY YZ
        SysLanguageNet.SetObjFontGUI(txtOpenAccRowYZ, "/Root/sFrm/Config.SysFn/OpenAccRowIn/RowY/YZ")
        'S
        GroupBoxAccRowS.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysFn/OpenAccRowIn/RowS") ' RowS
        SysLanguageNet.SetObjFontGUI(GroupBoxAccRowS, "/Root/sFrm/Config.SysFn/OpenAccRowIn/RowS")
        txtOpenAccRowS.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysFn/OpenAccRowIn/RowS/S") ' RowS S
        SysLanguageNet.SetObjFontGUI(txtOpenAccRowS, "/Root/sFrm/Config.SysFn/OpenAccRowIn/RowS/S")
        txtOpenAccRowZ.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysFn/OpenAccRowIn/RowS/Z") ' RowS Z
        SysLanguageNet.SetObjFontGUI(txtOpenAccRowZ, "/Root/sFrm/Config.SysFn/OpenAccRowIn/RowS/Z")
        '警告 
        LabelWaringT.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysFn/AccWaring") 'AccWaring
        SysLanguageNet.SetObjFontGUI(LabelWaringT, "/Root/sFrm/Config.SysFn/AccWaring")
        LabelWaringM.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysFn/AccWaring/M") ' AccWaring M
        SysLanguageNet.SetObjFontGUI(LabelWaringM, "/Root/sFrm/Config.SysFn/AccWaring/M")
        ' Only the font is set here because this numeric control shows a value, not a caption.
        SysLanguageNet.SetObjFontGUI(txtAccWaringNumb, "/Root/sFrm/Config.SysFn/AccWaring/N")

        '引导版本
        LabelStep.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysFn/FnStep")
        SysLanguageNet.SetObjFontGUI(LabelStep, "/Root/sFrm/Config.SysFn/FnStep")
        txtStepSltSoftFnEdition.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysFn/FnStep/SltFnEdition")
        SysLanguageNet.SetObjFontGUI(txtStepSltSoftFnEdition, "/Root/sFrm/Config.SysFn/FnStep//SltFnEdition")
    End Sub
    Public Sub LoadSetting()
        '软件版本状态
        Dim FNON As String = LCase(Settings.UserSoftFn.UserSoftFnEdition)
        ' Checking RadioFnBasic raises its CheckedChanged handler, which clears the four feature
        ' boxes. The lines below then restore them from settings, so this line must stay before
        ' them.
        If FNON = "basic" Then RadioFnBasic.Checked = True Else RadioFnStandard.Checked = True
        ' Only a stored value of exactly 1 checks the box. Zero or any other number leaves it
        ' unchecked.
        txtOpenAccBoxBook.Checked = IIf(Settings.UserSoftFn.OpenAccBoxBook = 1, True, False)
        txtOpenAccBoxChnl.Checked = IIf(Settings.UserSoftFn.OpenAccBoxChnl = 1, True, False)
        txtOpenUser.Checked = IIf(Settings.UserSoftFn.OpenUser = 1, True, False)
        txtOpenCourse.Checked = IIf(Settings.UserSoftFn.OpenCourse = 1, True, False)
        txtOpenAccRowYS.Checked = IIf(Settings.UserSoftFn.OpenAccRowYS = 1, True, False)
        txtOpenAccRowYZ.Checked = IIf(Settings.UserSoftFn.OpenAccRowYZ = 1, True, False)
        txtOpenAccRowS.Checked = IIf(Settings.UserSoftFn.OpenAccRowS = 1, True, False)
        txtOpenAccRowZ.Checked = IIf(Settings.UserSoftFn.OpenAccRowZ = 1, True, False)
        ' The warning count is copied straight across, with no 1/0 mapping.
        txtAccWaringNumb.Value = Settings.UserSoftFn.AccWaringNumb
        txtStepSltSoftFnEdition.Checked = IIf(Settings.UserSoftStep.StepSltSoftFnEdition = 1, True, False)
    End Sub
    Public Function SaveData()
        ' At least one of the four row options must stay on. If all are off, the user is warned
        ' and Exit Function leaves the untyped return as Nothing instead of a string.
        If txtOpenAccRowYS.Checked = False And txtOpenAccRowYZ.Checked = False And txtOpenAccRowS.Checked = False And txtOpenAccRowZ.Checked = False Then
            MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/Config.SysFn/Msg.Frm/Err.1"), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/Config.SysFn/Msg.Frm/Err.1"))
            Exit Function
        End If
        Dim UserSoftFnNEW
        If RadioFnBasic.Checked = True Then
            UserSoftFnNEW = "Basic"
        Else
            UserSoftFnNEW = "Standard"
        End If
        '配置list
        Dim Save As String = "[FnMod]" & vbCrLf
        Save &= "UserSoftFnEdition=" & UserSoftFnNEW & vbCrLf
        Save &= "OpenAccBoxBook=" & IIf(txtOpenAccBoxBook.Checked = True, 1, 0) & vbCrLf
        Save &= "OpenAccBoxChnl=" & IIf(txtOpenAccBoxChnl.Checked = True, 1, 0) & vbCrLf
        Save &= "OpenUser=" & IIf(txtOpenUser.Checked = True, 1, 0) & vbCrLf
        Save &= "OpenCourse=" & IIf(txtOpenCourse.Checked = True, 1, 0) & vbCrLf
        Save &= "OpenAccRowYS=" & IIf(txtOpenAccRowYS.Checked = True, 1, 0) & vbCrLf
        Save &= "OpenAccRowYZ=" & IIf(txtOpenAccRowYZ.Checked = True, 1, 0) & vbCrLf
        Save &= "OpenAccRowS=" & IIf(txtOpenAccRowS.Checked = True, 1, 0) & vbCrLf
        Save &= "OpenAccRowZ=" & IIf(txtOpenAccRowZ.Checked = True, 1, 0) & vbCrLf
        ' The raw numeric value is written, matching how LoadSetting reads AccWaringNumb back.
        Save &= "AccWaringNumb=" & txtAccWaringNumb.Value & vbCrLf  '警告
        Save &= "StepSltSoftFnEdition=" & IIf(txtStepSltSoftFnEdition.Checked = True, 1, 0) & vbCrLf
        ' Two blank lines close the block, so text added after it starts apart from this section.
        Save &= vbCrLf & vbCrLf
        Return Save
    End Function
    '版本
    Public Function UserSoftFnEditionT(ByVal eV)
        ' As in LoadSetting, any value that is not "basic" maps to the Standard caption.
        Select Case LCase(eV)
            Case "basic"
                Return SysLanguageNet.GetLanguageData("Caption", "/Root/Program/Basic")
            Case Else
                Return SysLanguageNet.GetLanguageData("Caption", "/Root/Program/Standard")
        End Select
    End Function
    'UserSoftFnEdition
    Public Function sFrameUserSoftFnEdition(ByVal eV)
        ' Keeps the two status-menu items mutually exclusive: exactly one is checked after either
        ' branch. Nothing is returned.
        Select Case LCase(eV)
            Case "basic"
                sFrame.ToolStripStatusEditionStandard.Checked = False
                sFrame.ToolStripStatusEditionBasic.Checked = True
            Case Else
                sFrame.ToolStripStatusEditionStandard.Checked = True
                sFrame.ToolStripStatusEditionBasic.Checked = False
        End Select
    End Function
    ''' <summary>
    ''' Changes only the in-memory Settings. Basic turns the four feature flags off, and any other
    ''' input turns them on. The row flags, warning count and step flag are left as they are.
    ''' </summary>
    Public Sub UserSoftFnFileChange(ByVal eV)
        Select Case LCase(eV)
            Case "basic"
                Settings.UserSoftFn.UserSoftFnEdition = "Basic"
                Settings.UserSoftFn.OpenAccBoxBook = 0
                Settings.UserSoftFn.OpenAccBoxChnl = 0
                Settings.UserSoftFn.OpenUser = 0
                Settings.UserSoftFn.OpenCourse = 0
            Case Else
                Settings.UserSoftFn.UserSoftFnEdition = "Standard"
                Settings.UserSoftFn.OpenAccBoxBook = 1
                Settings.UserSoftFn.OpenAccBoxChnl = 1
                Settings.UserSoftFn.OpenUser = 1
                Settings.UserSoftFn.OpenCourse = 1
        End Select
    End Sub


    ''' <summary>
    ''' CheckedChanged is raised whenever this radio flips, including when LoadSetting sets it. This
    ''' handler always passes "basic".
    ''' </summary>
    Private Sub RadioFnBasic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioFnBasic.CheckedChanged
        UserSoftFnFileClick("basic")
    End Sub

    ''' <summary>
    ''' Only "basic" has a case. Other values do nothing, so moving to Standard does not re-check
    ''' the feature boxes; the user must tick them.
    ''' </summary>
    Public Function UserSoftFnFileClick(ByVal eV)
        Select Case LCase(eV)
            Case "basic"
                txtOpenAccBoxBook.Checked = False
                txtOpenAccBoxChnl.Checked = False
                txtOpenUser.Checked = False
                txtOpenCourse.Checked = False
        End Select
    End Function

    Private Sub RadioFnStandard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioFnStandard.CheckedChanged
        ' "Standard" matches no case in UserSoftFnFileClick, so this call changes nothing.
        UserSoftFnFileClick("Standard")
    End Sub
End Class
