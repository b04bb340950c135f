''' <summary>
''' An MDI child form that serves as the workspace for one account set, identified by AccBoxKey. A
''' navigation tree opens child forms that are docked inside SplitContainer1.Panel2. On load it
''' registers a page tab with sFrame, fills its lookup combo boxes from the database for this set
''' and the logged-in user, removes tree branches for features switched off in settings, and then
''' applies localized captions. Node clicks go to AccWorkSpace, which either builds a child form
''' tagged with a key-specific name or brings the already-open one to the front. AccBoxKey must be
''' assigned before the form loads, because both the lookup queries and the child-form tags read it.
''' </summary>
Public Class AccBox
    ''' <summary>
    ''' Key of the account set this workspace serves. It is copied into each child form or space
    ''' opened from here and used in the BoxKey filters of the queries.
    ''' </summary>
    Friend AccBoxKey As String

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MdiParent = sFrame
        sFrame.AddPageTabItem(Tag, Me.Text)
        TreeViewWorkNavi.ExpandAll()
        Panel1.Visible = False

        ' The lookup lists are loaded before any tree pruning, so their content does not depend on
        ' which features are turned on.
        loadKeyListAll()
        ' A flag value of 0 removes the whole branch, children included. First() requires the
        ' named node to exist in the tree, so this pruning can run only once per form instance.
        If Settings.UserSoftFn.OpenAccBoxBook = 0 Then     'openType账本
            Me.TreeViewWorkNavi.Nodes.Find("AccBookBook", True).First().Remove()
        End If
        If Settings.UserSoftFn.OpenAccBoxChnl = 0 Then     'openType频道
            Me.TreeViewWorkNavi.Nodes.Find("AccBookChnnl", True).First().Remove()
        End If
        If Settings.UserSoftFn.OpenUser = 0 Then    '未开启用户系统
            Me.TreeViewWorkNavi.Nodes.Find("AccAccManage", True).First().Remove()
        End If

        ' Captions are applied after pruning. Nodes removed above are no longer found there, which
        ' is why LoadFrmLanguage relies on On Error Resume Next.
        LoadFrmLanguage()
        SysNet.FormEffect(Me, "in", Settings.SoftLocationSetting.FrmEffect)
    End Sub

#Region "LoadFrmLanguage 窗体语言初始化"
    Public Sub LoadFrmLanguage()
        ' Find on a removed node returns an empty array, so indexing it with (0) raises an error.
        ' Skipping that statement lets the remaining captions and fonts still be applied.
        On Error Resume Next

        With Me.TreeViewWorkNavi.Nodes
            .Find("AccBoxAnalyse", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/Menu/Analyse")
            SysLanguageNet.SetObjFontGUI2(.Find("AccBoxAnalyse", True)(0), "/Root/sFrm/AccBox/Menu/Analyse")
            .Find("AccBoxUpd", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/Menu/Info")    '账套信息
            SysLanguageNet.SetObjFontGUI2(.Find("AccBoxUpd", True)(0), "/Root/sFrm/AccBox/Menu/Info")

            .Find("AccAccManage", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/Menu/Manage")   '客户
            SysLanguageNet.SetObjFontGUI2(.Find("AccAccManage", True)(0), "/Root/sFrm/AccBox/Menu/Manage")
            .Find("AccAcc", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/Menu/Acc")     '账务
            SysLanguageNet.SetObjFontGUI2(.Find("AccAcc", True)(0), "/Root/sFrm/AccBox/Menu/Acc")
            .Find("AccAccAdd", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/Menu/AccAdd")   '新增
            SysLanguageNet.SetObjFontGUI2(.Find("AccAccAdd", True)(0), "/Root/sFrm/AccBox/Menu/AccAdd")
            .Find("AccAccRecord", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/Menu/AccRecord")    '账务明细
            SysLanguageNet.SetObjFontGUI2(.Find("AccAccRecord", True)(0), "/Root/sFrm/AccBox/Menu/AccRecord")

            .Find("AccBookBook", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/Menu/Book") '账本
            SysLanguageNet.SetObjFontGUI2(.Find("AccBookBook", True)(0), "/Root/sFrm/AccBox/Menu/Book")
            .Find("AccBookBookAdd", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/Menu/BookAdd")  '新增
            SysLanguageNet.SetObjFontGUI2(.Find("AccBookBookAdd", True)(0), "/Root/sFrm/AccBox/Menu/BookAdd")
            .Find("AccBookBookManage", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/Menu/BookManage")    '管理
            SysLanguageNet.SetObjFontGUI2(.Find("AccBookBookManage", True)(0), "/Root/sFrm/AccBox/Menu/BookManage")
            .Find("AccBookChnnl", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/Menu/Chnnl") '频道
            SysLanguageNet.SetObjFontGUI2(.Find("AccBookChnnl", True)(0), "/Root/sFrm/AccBox/Menu/Chnnl")
            .Find("AccBookChnnlAdd", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/Menu/ChnnlAdd") '新增
            SysLanguageNet.SetObjFontGUI2(.Find("AccBookChnnlAdd", True)(0), "/Root/sFrm/AccBox/Menu/ChnnlAdd")
            .Find("AccBookChnnlManage", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/Menu/ChnnlManage") '管理
            SysLanguageNet.SetObjFontGUI2(.Find("AccBookChnnlManage", True)(0), "/Root/sFrm/AccBox/Menu/ChnnlManage")
        End With
    End Sub
#End Region

    Private Sub Form_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        SysNet.FormEffect(Me, "out", Settings.SoftLocationSetting.FrmEffect)
        ' Removes the page tab by the same Tag that Form_Load used to add it.
        sFrame.DelPageTabItem(Me.Tag)
    End Sub

    ''' <summary>
    ''' Dispatch ignores case because both eKey and each label are lowered with LCase, so
    ''' "accboxupd" and "AccBoxUpd" reach the same branch. Branch node names such as "AccAcc",
    ''' "AccBookBook" or "AccBookChnnl" match no case and do nothing.
    ''' </summary>
    Public Sub AccWorkSpace(ByVal eKey As String)
        Select Case LCase(eKey)
            Case LCase("AccBoxAnalyse")
                ' With AccBoxKey "B7" the tag becomes "Frm_AccBoxAnalyse_B7". Each account set
                ' therefore gets its own analysis form, while a repeat click for the same set only
                ' brings the open one forward.
                Dim FrmTag As String = "Frm_AccBoxAnalyse_" & AccBoxKey
                If SysFrm.FrmIsOpen(FrmTag, 1) = False Then
                    Dim Frm As New AccBoxAnalyse
                    With Frm
                        ' A form must not be top-level before it can be added to a panel's
                        ' Controls collection and docked there as a child.
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .FormBorderStyle = FormBorderStyle.None
                        .AccBoxKey = Me.AccBoxKey
                        .Text = SysLanguageNet.GetLanguageData("frmTManage", "/Root/sFrm/AccBox/AccBoxAnalyse")
                        .Tag = FrmTag
                        SplitContainer1.Panel2.Controls.Add(Frm)
                        .Show()
                        .BringToFront()
                    End With
                Else
                    SysFrm.FrmBringToFront(FrmTag, 1)
                End If

            Case LCase("AccBoxUpd")
                Dim FrmTag As String = "Frm_AccBoxUpd_" & AccBoxKey
                If SysFrm.FrmIsOpen(FrmTag, 1) = False Then
                    Dim Frm As New AccBoxUpd
                    With Frm
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .AccBoxKey = Me.AccBoxKey
                        .Text = SysLanguageNet.GetLanguageData("frmTUpdate", "/Root/sFrm/AccBox")
                        .Tag = FrmTag
                        SplitContainer1.Panel2.Controls.Add(Frm)
                        ' The update form is shown and raised only when FrmLoad reports True.
                        If .FrmLoad() = True Then
                            .Show()
                            .BringToFront()
                        End If
                    End With
                Else
                    SysFrm.FrmBringToFront(FrmTag, 1)
                End If

            Case LCase("AccAccManage")
                ' The key is passed through SafeRequest before being embedded in the filter. The
                ' combo box on the returned space is then set to the same key, so its selection
                ' matches the filter.
                Dim mspace = MainMod.AccAccGoToSpace(SplitContainer1.Panel2, Me.AccBoxKey, "AccAcc.BoxKey='" & SysPublic.SafeRequest(Me.AccBoxKey, 1, 0) & "'")
                SysNet.comboboxSelect(mspace.txtBoxKey, Me.AccBoxKey, SysPublicNet.GwItemEnum.value)

            Case LCase("AccBookBookAdd")
                Dim FrmTag As String = "Frm_AccBookBookAdd_" & AccBoxKey
                If SysFrm.FrmIsOpen(FrmTag, 1) = False Then
                    Dim Frm As New AccBookAdd
                    With Frm
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        ' The same AccBookAdd and AccBook classes serve both kinds of record.
                        ' "Book" here and "Chnnl" in the channel branches select the kind, and the
                        ' type.1 or type.2 caption is substituted for {$Data} in the title.
                        .dataAccBook = "Book"
                        .AccBoxKey = Me.AccBoxKey
                        .Text = SysPublic.ReplaceXY(SysLanguageNet.GetLanguageData("frmTAdd", "/Root/sFrm/AccBox/AccBook/frmT"), "{$Data}", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/AccBook/TypeT/type.1"), 1)
                        .Tag = FrmTag
                        SplitContainer1.Panel2.Controls.Add(Frm)
                        .Show()
                        .BringToFront()
                    End With
                Else
                    SysFrm.FrmBringToFront(FrmTag, 1)
                End If

            Case LCase("AccBookBookManage")
                Dim FrmTag As String = "Frm_AccBookBookManage_" & AccBoxKey
                If SysFrm.FrmIsOpen(FrmTag, 1) = False Then
                    Dim Frm As New AccBook
                    With Frm
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .dataAccBook = "Book"
                        .AccBoxKey = Me.AccBoxKey
                        .Text = SysPublic.ReplaceXY(SysLanguageNet.GetLanguageData("frmTManage", "/Root/sFrm/AccBox/AccBook/frmT"), "{$Data}", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/AccBook/TypeT/type.1"), 1)
                        .Tag = FrmTag
                        SplitContainer1.Panel2.Controls.Add(Frm)
                        .Show()
                        ' The list is loaded after Show. When the form is already open, it is
                        ' reloaded before being brought forward, so it reflects records added
                        ' since it was first opened.
                        .loadListView()
                        .BringToFront()
                    End With
                Else
                    SysFrm.FrmFind(FrmTag, 1).loadListView()
                    SysFrm.FrmBringToFront(FrmTag, 1)
                End If
            Case LCase("AccBookChnnlAdd")
                Dim FrmTag As String = "Frm_AccBookChnnlAdd_" & AccBoxKey
                If SysFrm.FrmIsOpen(FrmTag, 1) = False Then
                    Dim Frm As New AccBookAdd
                    With Frm
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .dataAccBook = "Chnnl"
                        .AccBoxKey = Me.AccBoxKey
                        .Text = SysPublic.ReplaceXY(SysLanguageNet.GetLanguageData("frmTAdd", "/Root/sFrm/AccBox/AccBook/frmT"), "{$Data}", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/AccBook/TypeT/type.2"), 1)
                        .Tag = FrmTag
                        SplitContainer1.Panel2.Controls.Add(Frm)
                        .Show()
                        .BringToFront()
                    End With
                Else
                    SysFrm.FrmBringToFront(FrmTag, 1)
                End If

            Case LCase("AccBookChnnlManage")
                Dim FrmTag As String = "Frm_AccBookChnnlManage_" & AccBoxKey
                If SysFrm.FrmIsOpen(FrmTag, 1) = False Then
                    Dim Frm As New AccBook
                    With Frm
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .dataAccBook = "Chnnl"
                        .AccBoxKey = Me.AccBoxKey
                        .Text = SysPublic.ReplaceXY(SysLanguageNet.GetLanguageData("frmTManage", "/Root/sFrm/AccBox/AccBook/frmT"), "{$Data}", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/AccBook/TypeT/type.2"), 1)
                        .Tag = FrmTag
                        SplitContainer1.Panel2.Controls.Add(Frm)
                        .Show()
                        .loadListView()
                        .BringToFront()
                    End With
                Else
                    SysFrm.FrmFind(FrmTag, 1).loadListView()
                    SysFrm.FrmBringToFront(FrmTag, 1)
                End If

            Case LCase("AccAccAdd")
                ' This tag carries no AccBoxKey, so only one type dialog exists across all
                ' workspaces. It is the default AccAccType instance, shown modally, and receives
                ' this form as AccAccRowSpaceFrm.
                Dim FrmTag As String = "Frm_AccAccType"
                If SysFrm.FrmIsOpen(FrmTag, 1) = False Then
                    With AccAccType
                        .Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType")
                        .Tag = FrmTag
                        .AccBoxKey = Me.AccBoxKey
                        .AccAccRowSpaceFrm = Me
                        .ShowDialog()
                    End With
                Else
                    SysFrm.FrmBringToFront(FrmTag, 1)
                End If

            Case LCase("AccAccRecord")
                ' The record filter covers midnight DayInterval days ago up to midnight tomorrow.
                ' For example, with DayInterval 7 on the 10th, it covers the 3rd 00:00 through the
                ' 11th 00:00, which includes all of today. The dates are concatenated as text in
                ' the current culture's format.
                Dim mspace = MainMod.AccAccRecordGoToSpace(SplitContainer1.Panel2, Me.AccBoxKey, " AccAccRecord.BoxKey='" & SysPublic.SafeRequest(Me.AccBoxKey, 1, 0) & "'  And (AccAccRecord.AddTime Between '" & DateTime.Now.Date.AddDays(-Settings.UserSoftSettings.DayInterval) & "' And '" & DateTime.Now.Date.AddDays(1) & "') ")
                SysNet.comboboxSelect(mspace.txtBoxKey, Me.AccBoxKey, SysPublicNet.GwItemEnum.value)

        End Select

    End Sub

    Private Sub TreeViewWorkNavi_BeforeSelect1(sender As Object, e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeViewWorkNavi.BeforeSelect
        ' Selections that come from neither mouse nor keyboard, such as setting SelectedNode from
        ' code, report Unknown and are cancelled.
        If e.Action = TreeViewAction.Unknown Then e.Cancel = True
    End Sub

    Private Sub TreeViewWorkNavi_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeViewWorkNavi.NodeMouseClick
        ' NodeMouseClick is used because clicking the node that is already selected does not raise
        ' AfterSelect. This way every click reopens the form or brings it forward.
        AccWorkSpace(e.Node.Name)
    End Sub

#Region "Function"
    ''' <summary>
    ''' SltField replaces {$SltField} in the query. The result is indexed column-first, as
    ''' aRs(column,row), so UBound(aRs,2) is the last row index. Column 0 is the key and column 1
    ''' the title. For example, "BookKey,Title" with a row ("K1","Cash") adds GwItem("Cash","K1").
    ''' When the result is not an array, nothing is added. eObj is late-bound and only needs an
    ''' Items.Add member.
    ''' </summary>
    Public Sub loadKeyList(ByVal SqlStr As String, ByVal SltField As String, ByRef eObj As Object)
        Dim aRs = GetRsRows(SysPublic.ReplaceXY(SqlStr, "{$SltField}", SltField, 1))
        If IsArray(aRs) Then
            For i = 0 To UBound(aRs, 2)
                Dim s1 As String = SysPublic.ClearNullValue(aRs(0, i))
                Dim s2 As String = SysPublic.ClearNullValue(aRs(1, i))
                eObj.Items.Add(New GwItem(s2, s1, "", "", ""))
            Next
        End If
    End Sub

    Public Sub loadKeyListAll()
        ' A root item with value "root" goes in first, and LoadCueTree then appends the entries
        ' below root into the same combo box.
        txtcueKey.Items.Add(New GwItem(SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Root"), "root", 0, "", "")) '填充树，将根添加入
        AccCourseAdd.LoadCueTree("root", txtcueKey)

        '账本
        loadKeyList("Select {$SltField} From AccBoxBook Where Type='Book' And BoxKey='" & SysPublic.SafeRequest(AccBoxKey, 1, 0) & "' And PassId='" & SysPublic.SafeRequest(Settings.LoginUser.PassID, 1, 0) & "' order by LastTime Desc", _
                    "BookKey,Title", txtBookKey)
        '频道
        loadKeyList("Select {$SltField} From AccBoxBook Where Type='Chnnl' And BoxKey='" & SysPublic.SafeRequest(AccBoxKey, 1, 0) & "' And PassId='" & SysPublic.SafeRequest(Settings.LoginUser.PassID, 1, 0) & "' order by LastTime Desc", _
                    "BookKey,Title", txtCnlKey)

        '科目
        loadKeyList("Select {$SltField} From AccType Where Type='InC' And PassId='" & SysPublic.SafeRequest(Settings.LoginUser.PassID, 1, 0) & "' order by LastTime Desc", _
                    "TypeKey,Title", txtsubjectKeyIn)
        ' Income (InC) and expense (OutC) subjects go into separate combo boxes. Every list is
        ' ordered by LastTime descending, so the most recently used entries come first.
        loadKeyList("Select {$SltField} From AccType Where Type='OutC' And PassId='" & SysPublic.SafeRequest(Settings.LoginUser.PassID, 1, 0) & "' order by LastTime Desc", _
                    "TypeKey,Title", txtsubjectKeyOut)

        '经办人
        loadKeyList("Select {$SltField} From AccType Where Type='Handler' And PassId='" & SysPublic.SafeRequest(Settings.LoginUser.PassID, 1, 0) & "' order by LastTime Desc", _
                    "TypeKey,Title", txthandlerKey)

        '方式
        loadKeyList("Select {$SltField} From AccType Where Type='payType' And PassId='" & SysPublic.SafeRequest(Settings.LoginUser.PassID, 1, 0) & "' order by LastTime Desc", _
                    "TypeKey,Title", txtpayTypeKey)

        '票种
        loadKeyList("Select {$SltField} From AccType Where Type='Voucher' And PassId='" & SysPublic.SafeRequest(Settings.LoginUser.PassID, 1, 0) & "' order by LastTime Desc", _
                    "TypeKey,Title", txtvoucherKey)

        '银行
        loadKeyList("Select {$SltField} From AccBank Where  PassId='" & SysPublic.SafeRequest(Settings.LoginUser.PassID, 1, 0) & "' order by LastTime Desc", _
                    "BankKey,Title", txtBankKey)
    End Sub

#End Region

    ''' <summary>
    ''' Left empty; navigation is driven by NodeMouseClick.
    ''' </summary>
    Private Sub TreeViewWorkNavi_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeViewWorkNavi.AfterSelect

    End Sub

End Class
