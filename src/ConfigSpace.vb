''' <summary>
''' Hosts the configuration child forms inside PictureBoxFrm, with an optional tab strip in
''' ConfigPageBox whose page keys double as child form tags. Form_Load builds the tab strip, plays
''' the entry effect and loads captions. AccWorkSpace embeds each child form once, tagging it so
''' that SysFrm calls given checkTypeEnum.Tag can later find or raise it by that tag. BtnSave_Click
''' gathers SaveData from the children found by tag, stores two of the results as settings and one
''' as an ini overlay, then reloads the configuration and the address bar.
''' </summary>
Public Class ConfigSpace
    Public SpaceChildFrmNum As Integer
    ''' <summary>
    ''' Created with the form. Page keys added here should match child form tags, because tab
    ''' selection passes the selected page's Name to FrmBringToFront as a tag.
    ''' </summary>
    Dim ConfigPage As New TabControl

    ''' <summary>
    ''' Sizes the strip to ConfigPageBox's width at the moment of the call, so a later resize of the
    ''' box is not followed.
    ''' </summary>
    Public Sub CreatConfigPage()
        With ConfigPage
            .Width = ConfigPageBox.Width
            .Location = New Point(0, 4)
            AddHandler .SelectedIndexChanged, AddressOf ConfigPage_SelectedIndexChanged
        End With
        ConfigPageBox.Controls.Add(ConfigPage)
    End Sub
    Public Sub AddPageTabItem(ByVal eKey As String, ByVal eTitle As String)
        With ConfigPage
            .TabPages.Add(eKey, eTitle)
        End With
    End Sub
    Public Sub SelectedPageTabItem(ByVal eKey As String)
        With ConfigPage
            .SelectedIndex = .TabPages.IndexOfKey(eKey)
        End With
    End Sub
    Public Sub DelPageTabItem(ByVal eKey As String)
        With ConfigPage
            ' A missing key removes nothing. The strip is hidden once its last page is gone and
            ' shown again while any page remains.
            .TabPages.RemoveByKey(eKey)
            If .TabCount > 0 Then
                .Visible = True
            Else
                .Visible = False
            End If
        End With
    End Sub

    Private Sub ConfigPage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Any error raised while reading the selected tab or raising its form is ignored, so
        ' switching tabs never interrupts the user.
        On Error Resume Next
        With CType(sender, TabControl)
            If .TabCount > 0 Then
                '提到最上层
                SysFrm.FrmBringToFront(.SelectedTab.Name, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag)
            End If
        End With
    End Sub

    Private Sub ConfigSpace_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SysNet.FormEffect(Me, "out", SoftLocationSetting.FrmEffect)
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The tab strip must exist before the entry effect and the caption loading run.
        CreatConfigPage()
        SysNet.FormEffect(Me, "in", SoftLocationSetting.FrmEffect)
        LoadFrmLanguage()
    End Sub
    Public Sub LoadFrmLanguage()
        '内页框架
        Me.Text = GetLanguageData("Caption", "/Root/sFrm/Config.Space")
        Me.BtnSave.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post")
        SetObjFontGUI(Me.BtnSave, "/Root/sPbcOpn/FrmCry/Save.Post")
        Me.Cancel.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Exit")
        SetObjFontGUI(Me.Cancel, "/Root/sPbcOpn/FrmCry/Save.Exit")
    End Sub
    '加载子窗体
    Public Sub AccWorkSpace(ByVal eKey As String)
        Dim ChildFrm1 As String, ChildFrmTmp1 As SysSetting, ChildFrmTmp2 As SysFn, ChildFrmTmp3 As SysOther
        Select Case LCase(eKey)
            Case LCase("sysSetting")
                ChildFrm1 = "Frm_sysSetting"
                If SysFrm.FrmIsOpen(ChildFrm1, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag) = False Then
                    ChildFrmTmp1 = New SysSetting
                    With ChildFrmTmp1
                        ' A Form can only be added to another control's Controls after TopLevel is
                        ' turned off. It then fills PictureBoxFrm without a border.
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                        .Text = GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting")
                        ' This tag is the identity that the FrmIsOpen, FrmFind and FrmBringToFront
                        ' calls use to locate this child later.
                        .Tag = ChildFrm1
                        .SpaceFrm = Me
                        Me.PictureBoxFrm.Controls.Add(ChildFrmTmp1)
                        .Show()
                        .BringToFront()
                    End With
                Else
                    SysFrm.FrmBringToFront(ChildFrm1, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag)
                End If
            Case LCase("SysFn")
                ChildFrm1 = "Frm_SysFn"
                If SysFrm.FrmIsOpen(ChildFrm1, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag) = False Then
                    ChildFrmTmp2 = New SysFn
                    With ChildFrmTmp2
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                        .Text = GetLanguageData("Caption", "/Root/sFrm/Config.SysFn")
                        .Tag = ChildFrm1
                        .SpaceFrm = Me
                        Me.PictureBoxFrm.Controls.Add(ChildFrmTmp2)
                        .Show()
                        .BringToFront()
                    End With
                Else
                    SysFrm.FrmBringToFront(ChildFrm1, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag)
                End If
            Case LCase("SysOther")
                ChildFrm1 = "Frm_SysOther"
                If SysFrm.FrmIsOpen(ChildFrm1, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag) = False Then
                    ChildFrmTmp3 = New SysOther
                    With ChildFrmTmp3
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                        .Text = GetLanguageData("Caption", "/Root/sFrm/Config.SysOther")
                        .Tag = ChildFrm1
                        ' Only the SysOther branch sets toSpace to 1 and hides Panel3.
                        .toSpace = 1
                        .SpaceFrm = Me
                        .Panel3.Visible = False
                        Me.PictureBoxFrm.Controls.Add(ChildFrmTmp3)
                        .Show()
                        .BringToFront()
                    End With
                Else
                    SysFrm.FrmBringToFront(ChildFrm1, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag)
                End If
        End Select
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim vSysSetting, vSysFn
        Dim TmpSql As String
        ' Both results are checked before anything is written, so a blank result from either form
        ' aborts the save with no change made.
        vSysSetting = SysFrm.FrmFind("Frm_sysSetting", CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag).SaveData()
        vSysFn = SysFrm.FrmFind("Frm_sysFn", CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag).SaveData()
        If SysPublic.IsBlank(vSysSetting) = True Then Exit Sub
        If SysPublic.IsBlank(vSysFn) = True Then Exit Sub
        ' The two texts are joined as settings text followed by function text, with no separator
        ' added between them.
        TmpSql = ""
        TmpSql = TmpSql & vSysSetting
        TmpSql = TmpSql & vSysFn
        '保存
        SaveUserPassSoftSetting(TmpSql)
        '用软件地址Ini文件 覆盖默认配置
        SysFile.SaveOverlayIni(SoftLocationSetting.File.File, SysFrm.FrmFind("Frm_SysOther", CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag).SaveData())
        '重新获取配置
        SoftLocationSettingLoad()
        '重新加载地址栏
        sFrame.LoadSoftFn()
        MsgBox(GetLanguageData("text", "/Root/sFrm/Config.Space/Msg.Frm/Ok.1"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/Config.Space/Msg.Frm/Ok.1"))
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ' Centres PanelBtn horizontally on each paint. For example, a Panel1 width of 400 and a
        ' PanelBtn width of 120 give x = 200 - 60 = 140.
        Me.PanelBtn.Location = New Point((Me.Panel1.Width / 2) - (Me.PanelBtn.Width / 2), 0)
    End Sub
End Class
