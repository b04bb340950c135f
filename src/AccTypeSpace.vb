' Hosts a navigation tree beside a panel, and opens add, manage or analysis forms inside that
' panel for income, expense, handler, payment-type and voucher data. On load the form joins the
' main frame sFrame as an MDI child, registers a page tab, expands the tree and localizes every
' node caption. On closing it removes that tab. A node click passes the node's Name to
' AccWorkSpace. AccWorkSpace builds a key from that name and either reuses the child form already
' tagged with the key or creates one and docks it into SplitContainer1.Panel2.
Imports CyteVelSysPublicNet


Public Class AccTypeSpace
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The MDI parent is set first, before the tab is registered in the main frame.
        MdiParent = sFrame
        ' The tab is keyed by this form's Tag. Form_Closing removes it with the same Tag, so the
        ' Tag must not change while the form is open.
        sFrame.AddPageTabItem(Me.Tag, Me.Text)

        ' Expanding every node up front keeps the Add and Manage child nodes visible and clickable
        ' without first opening their parents.
        Me.TreeViewWorkNavi.ExpandAll()

        '打开动画
        SysNet.FormEffect(Me, "in", Settings.SoftLocationSetting.FrmEffect)


        ' Captions are localized after the open effect, so the tree first appears with its
        ' designer text.
        Call LoadFrmLanguage()

    End Sub

    ''' <summary>
    ''' Localizes each navigation node by its Name. Each node takes its text from the "Caption"
    ''' entry under /Root/sFrm/AccType/Menu/&lt;Name&gt;, and its font from the same path. These
    ''' Names are the keys that AccWorkSpace receives on a click, so renaming a node here means
    ''' renaming it there too.
    ''' </summary>
    Sub LoadFrmLanguage()
        ' If a Name is not found, Find returns an empty array and the (0) index raises an error.
        ' Resume Next skips that statement and carries on, so a missing node only leaves its own
        ' caption or font unchanged.
        On Error Resume Next

        Dim tvn As TreeNodeCollection = Me.TreeViewWorkNavi.Nodes

        With tvn
            ' Find searches all levels of the tree (second argument True) and takes the first
            ' match. A duplicated Name would localize only the first node that has it.
            .Find("InC", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/Menu/InC")
            Call SysLanguageNet.SetObjFontGUI2(.Find("InC", True)(0), "/Root/sFrm/AccType/Menu/InC")

            .Find("InCAdd", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/Menu/InCAdd")
            Call SysLanguageNet.SetObjFontGUI2(.Find("InCAdd", True)(0), "/Root/sFrm/AccType/Menu/InCAdd")

            .Find("InCManage", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/Menu/InCManage")
            Call SysLanguageNet.SetObjFontGUI2(.Find("InCManage", True)(0), "/Root/sFrm/AccType/Menu/InCManage")

            .Find("OutC", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/Menu/OutC")
            Call SysLanguageNet.SetObjFontGUI2(.Find("OutC", True)(0), "/Root/sFrm/AccType/Menu/OutC")

            .Find("OutCAdd", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/Menu/OutCAdd")
            Call SysLanguageNet.SetObjFontGUI2(.Find("OutCAdd", True)(0), "/Root/sFrm/AccType/Menu/OutCAdd")

            .Find("OutCManage", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/Menu/OutCManage")
            Call SysLanguageNet.SetObjFontGUI2(.Find("OutCManage", True)(0), "/Root/sFrm/AccType/Menu/OutCManage")

            .Find("Handler", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/Menu/Handler")
            Call SysLanguageNet.SetObjFontGUI2(.Find("Handler", True)(0), "/Root/sFrm/AccType/Menu/Handler")

            .Find("HandlerAdd", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/Menu/HandlerAdd")
            Call SysLanguageNet.SetObjFontGUI2(.Find("HandlerAdd", True)(0), "/Root/sFrm/AccType/Menu/HandlerAdd")

            .Find("HandlerManage", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/Menu/HandlerManage")
            Call SysLanguageNet.SetObjFontGUI2(.Find("HandlerManage", True)(0), "/Root/sFrm/AccType/Menu/HandlerManage")

            .Find("payType", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/Menu/payType")
            Call SysLanguageNet.SetObjFontGUI2(.Find("payType", True)(0), "/Root/sFrm/AccType/Menu/payType")

            .Find("payTypeAdd", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/Menu/payTypeAdd")
            Call SysLanguageNet.SetObjFontGUI2(.Find("payTypeAdd", True)(0), "/Root/sFrm/AccType/Menu/payTypeAdd")

            .Find("payTypeManage", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/Menu/payTypeManage")
            Call SysLanguageNet.SetObjFontGUI2(.Find("payTypeManage", True)(0), "/Root/sFrm/AccType/Menu/payTypeManage")

            .Find("Voucher", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/Menu/Voucher")
            Call SysLanguageNet.SetObjFontGUI2(.Find("Voucher", True)(0), "/Root/sFrm/AccType/Menu/Voucher")

            .Find("VoucherAdd", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/Menu/VoucherAdd")
            Call SysLanguageNet.SetObjFontGUI2(.Find("VoucherAdd", True)(0), "/Root/sFrm/AccType/Menu/VoucherAdd")

            .Find("VoucherManage", True)(0).Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/Menu/VoucherManage")
            Call SysLanguageNet.SetObjFontGUI2(.Find("VoucherManage", True)(0), "/Root/sFrm/AccType/Menu/VoucherManage")
        End With

    End Sub

    ''' <summary>
    ''' Runs on the Closing event, so the close effect plays before the form goes away. The tab is
    ''' removed with the same Tag that Form_Load used to add it.
    ''' </summary>
    Private Sub Form_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        '关闭动画
        SysNet.FormEffect(Me, "out", Settings.SoftLocationSetting.FrmEffect)

        sFrame.DelPageTabItem(Me.Tag)
    End Sub

    '界面切换, eKey帐户类型的英文
    Sub AccWorkSpace(eKey As String)
        Dim frmkey As String
        ' Both sides go through LCase, so any casing of a known key selects the same branch. Every
        ' other key falls to Case Else.
        Select Case LCase(eKey)

            Case LCase("InCAdd")
                '打开收入科目新增窗口
                frmkey = "Frm_AccTypeAdd_" & eKey
                ' Open forms are found by their Tag. Each new form gets frmkey as its Tag below,
                ' so a later click finds it instead of stacking a second copy.
                If SysFrm.FrmIsOpen(frmkey, FormClass.checkTypeEnum.Tag) = False Then
                    Dim tfrmA As New AccTypeAdd
                    With tfrmA
                        ' A Form must stop being top-level before it can be added to another
                        ' control's Controls collection. WinForms throws otherwise.
                        .TopLevel = False

                        ' Every hosted form fills Panel2, so the forms overlap and only the one
                        ' brought to front is visible.
                        .Dock = DockStyle.Fill

                        ' dataAccType tells the add form which kind of record it creates. The Add
                        ' and Manage branches pass "InC", "OutC", "Handler", "payType" and
                        ' "Voucher", matching the tree node names.
                        .dataAccType = "InC"
                        ' The title comes from the localized "frmTAdd" template. Its "{$Data}"
                        ' placeholder is replaced by the type caption: type.1 for income, then
                        ' type.2 to type.5 for expense, handler, payment type and voucher.
                        .Text = SysPublic.ReplaceXY(SysLanguageNet.GetLanguageData("frmTAdd", "/Root/sFrm/AccType/frmT"), "{$Data}", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/TypeT/type.1"), 1)
                        .Tag = frmkey
                        SplitContainer1.Panel2.Controls.Add(tfrmA)

                        ' Show is followed by BringToFront, because a newly added control can sit
                        ' behind forms already docked in Panel2.
                        .Show()
                        .BringToFront()
                    End With
                Else
                    ' An add form that is already open is only raised, so any input typed into it
                    ' is kept.
                    SysFrm.FrmBringToFront(frmkey, FormClass.checkTypeEnum.Tag)
                End If


            Case LCase("InCManage")
                '打开收入科目管理窗口
                frmkey = "Frm_AccTypeManage_" & eKey
                If SysFrm.FrmIsOpen(frmkey, FormClass.checkTypeEnum.Tag) = False Then
                    ' Manage branches create an AccType form, not an AccTypeAdd, and differ from
                    ' the add branches by loading a list.
                    Dim tfrmM As New AccType
                    With tfrmM
                        .TopLevel = False

                        .Dock = DockStyle.Fill

                        .dataAccType = "InC"
                        .Text = SysPublic.ReplaceXY(SysLanguageNet.GetLanguageData("frmTManage", "/Root/sFrm/AccType/frmT"), "{$Data}", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/TypeT/type.1"), 1)
                        .Tag = frmkey
                        SplitContainer1.Panel2.Controls.Add(tfrmM)

                        .Show()
                        ' The list is loaded after Show, once the form is part of Panel2 and
                        ' visible.
                        .loadListView()
                        .BringToFront()
                    End With
                Else
                    ' On reuse the existing manage form reloads its list before it is raised.
                    ' Records added through the matching add form then appear without reopening
                    ' it.
                    SysFrm.FrmFind(frmkey, FormClass.checkTypeEnum.Tag).loadListView()
                    SysFrm.FrmBringToFront(frmkey, FormClass.checkTypeEnum.Tag)
                End If

            Case LCase("OutCAdd")
                '打开支出科目新增窗口
                frmkey = "Frm_AccTypeAdd_" & eKey
                If SysFrm.FrmIsOpen(frmkey, FormClass.checkTypeEnum.Tag) = False Then
                    Dim tfrmA As New AccTypeAdd
                    With tfrmA
                        .TopLevel = False

                        .Dock = DockStyle.Fill

                        .dataAccType = "OutC"
                        ' Same title template as the income branch, with the expense caption
                        ' type.2 in place of type.1.
                        .Text = SysPublic.ReplaceXY(SysLanguageNet.GetLanguageData("frmTAdd", "/Root/sFrm/AccType/frmT"), "{$Data}", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/TypeT/type.2"), 1)
                        .Tag = frmkey
                        SplitContainer1.Panel2.Controls.Add(tfrmA)

                        .Show()
                        .BringToFront()
                    End With
                Else
                    SysFrm.FrmBringToFront(frmkey, FormClass.checkTypeEnum.Tag)
                End If


            Case LCase("OutCManage")
                '打开支出科目管理窗口
                frmkey = "Frm_AccTypeManage_" & eKey
                If SysFrm.FrmIsOpen(frmkey, FormClass.checkTypeEnum.Tag) = False Then
                    Dim tfrmM As New AccType
                    With tfrmM
                        .TopLevel = False

                        .Dock = DockStyle.Fill

                        .dataAccType = "OutC"
                        .Text = SysPublic.ReplaceXY(SysLanguageNet.GetLanguageData("frmTManage", "/Root/sFrm/AccType/frmT"), "{$Data}", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/TypeT/type.2"), 1)
                        .Tag = frmkey
                        SplitContainer1.Panel2.Controls.Add(tfrmM)

                        .Show()
                        .loadListView()
                        .BringToFront()
                    End With
                Else
                    ' Reloads the expense list on every repeat click, just as the income branch
                    ' does.
                    SysFrm.FrmFind(frmkey, FormClass.checkTypeEnum.Tag).loadListView()
                    SysFrm.FrmBringToFront(frmkey, FormClass.checkTypeEnum.Tag)
                End If

            Case LCase("HandlerAdd")
                '打开经手人新增窗口
                frmkey = "Frm_AccTypeAdd_" & eKey
                If SysFrm.FrmIsOpen(frmkey, FormClass.checkTypeEnum.Tag) = False Then
                    Dim tfrmA As New AccTypeAdd
                    With tfrmA
                        .TopLevel = False

                        .Dock = DockStyle.Fill

                        .dataAccType = "Handler"
                        ' Handler forms use caption type.3 for the title placeholder.
                        .Text = SysPublic.ReplaceXY(SysLanguageNet.GetLanguageData("frmTAdd", "/Root/sFrm/AccType/frmT"), "{$Data}", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/TypeT/type.3"), 1)
                        .Tag = frmkey
                        SplitContainer1.Panel2.Controls.Add(tfrmA)

                        .Show()
                        .BringToFront()
                    End With
                Else
                    SysFrm.FrmBringToFront(frmkey, FormClass.checkTypeEnum.Tag)
                End If


            Case LCase("HandlerManage")
                '打开经手人管理窗口
                frmkey = "Frm_AccTypeManage_" & eKey
                If SysFrm.FrmIsOpen(frmkey, FormClass.checkTypeEnum.Tag) = False Then
                    Dim tfrmM As New AccType
                    With tfrmM
                        .TopLevel = False

                        .Dock = DockStyle.Fill

                        .dataAccType = "Handler"
                        ' The manage title uses the "frmTManage" template with the same type.3
                        ' caption.
                        .Text = SysPublic.ReplaceXY(SysLanguageNet.GetLanguageData("frmTManage", "/Root/sFrm/AccType/frmT"), "{$Data}", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/TypeT/type.3"), 1)
                        .Tag = frmkey
                        SplitContainer1.Panel2.Controls.Add(tfrmM)

                        .Show()
                        .loadListView()
                        .BringToFront()
                    End With
                Else
                    SysFrm.FrmFind(frmkey, FormClass.checkTypeEnum.Tag).loadListView()
                    SysFrm.FrmBringToFront(frmkey, FormClass.checkTypeEnum.Tag)
                End If

            Case LCase("payTypeAdd")
                '打开收款方式 新增窗口
                frmkey = "Frm_AccTypeAdd_" & eKey
                If SysFrm.FrmIsOpen(frmkey, FormClass.checkTypeEnum.Tag) = False Then
                    Dim tfrmA As New AccTypeAdd
                    With tfrmA
                        .TopLevel = False

                        .Dock = DockStyle.Fill

                        .dataAccType = "payType"
                        ' Payment-type forms use caption type.4.
                        .Text = SysPublic.ReplaceXY(SysLanguageNet.GetLanguageData("frmTAdd", "/Root/sFrm/AccType/frmT"), "{$Data}", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/TypeT/type.4"), 1)
                        .Tag = frmkey
                        SplitContainer1.Panel2.Controls.Add(tfrmA)

                        .Show()
                        .BringToFront()
                    End With
                Else
                    SysFrm.FrmBringToFront(frmkey, FormClass.checkTypeEnum.Tag)
                End If


            Case LCase("payTypeManage")
                '打开收款方式管理窗口
                frmkey = "Frm_AccTypeManage_" & eKey
                If SysFrm.FrmIsOpen(frmkey, FormClass.checkTypeEnum.Tag) = False Then
                    Dim tfrmM As New AccType
                    With tfrmM
                        .TopLevel = False

                        .Dock = DockStyle.Fill

                        .dataAccType = "payType"
                        ' The manage title for payment types also uses type.4.
                        .Text = SysPublic.ReplaceXY(SysLanguageNet.GetLanguageData("frmTManage", "/Root/sFrm/AccType/frmT"), "{$Data}", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/TypeT/type.4"), 1)
                        .Tag = frmkey
                        SplitContainer1.Panel2.Controls.Add(tfrmM)

                        .Show()
                        .loadListView()
                        .BringToFront()
                    End With
                Else
                    SysFrm.FrmFind(frmkey, FormClass.checkTypeEnum.Tag).loadListView()
                    SysFrm.FrmBringToFront(frmkey, FormClass.checkTypeEnum.Tag)
                End If

            Case LCase("VoucherAdd")
                '打开凭证新增窗口
                frmkey = "Frm_AccTypeAdd_" & eKey
                If SysFrm.FrmIsOpen(frmkey, FormClass.checkTypeEnum.Tag) = False Then
                    Dim tfrmA As New AccTypeAdd
                    With tfrmA
                        .TopLevel = False

                        .Dock = DockStyle.Fill

                        .dataAccType = "Voucher"
                        ' Voucher forms use caption type.5.
                        .Text = SysPublic.ReplaceXY(SysLanguageNet.GetLanguageData("frmTAdd", "/Root/sFrm/AccType/frmT"), "{$Data}", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/TypeT/type.5"), 1)
                        .Tag = frmkey
                        SplitContainer1.Panel2.Controls.Add(tfrmA)

                        .Show()
                        .BringToFront()
                    End With
                Else
                    SysFrm.FrmBringToFront(frmkey, FormClass.checkTypeEnum.Tag)
                End If


            Case LCase("VoucherManage")
                '打开凭证管理窗口
                frmkey = "Frm_AccTypeManage_" & eKey
                If SysFrm.FrmIsOpen(frmkey, FormClass.checkTypeEnum.Tag) = False Then
                    Dim tfrmM As New AccType
                    With tfrmM
                        .TopLevel = False

                        .Dock = DockStyle.Fill

                        .dataAccType = "Voucher"
                        ' The manage title for vouchers also uses type.5.
                        .Text = SysPublic.ReplaceXY(SysLanguageNet.GetLanguageData("frmTManage", "/Root/sFrm/AccType/frmT"), "{$Data}", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/TypeT/type.5"), 1)
                        .Tag = frmkey
                        SplitContainer1.Panel2.Controls.Add(tfrmM)

                        .Show()
                        .loadListView()
                        .BringToFront()
                    End With
                Else
                    SysFrm.FrmFind(frmkey, FormClass.checkTypeEnum.Tag).loadListView()
                    SysFrm.FrmBringToFront(frmkey, FormClass.checkTypeEnum.Tag)
                End If

            ' Any other key lands here, including the parent nodes "InC", "OutC", "Handler",
            ' "payType" and "Voucher". Each distinct key gets its own analysis form, such as
            ' "Frm_AccTypeAnalyse_InC".
            Case Else
                frmkey = "Frm_AccTypeAnalyse_" & eKey
                If SysFrm.FrmIsOpen(frmkey, FormClass.checkTypeEnum.Tag) = False Then
                    Dim tfrmM As New AccTypeAnalyse
                    With tfrmM
                        .TopLevel = False

                        .Dock = DockStyle.Fill
                        ' Only the analysis form has its border removed. The add and manage forms
                        ' keep whatever border style they were designed with.
                        .FormBorderStyle = Windows.Forms.FormBorderStyle.None

                        ' The raw key is passed unchanged. Clicking the "Handler" parent node
                        ' gives the analysis form dataAccType "Handler".
                        .dataAccType = eKey
                        ' The analysis title has no type placeholder, so every analysis form shows
                        ' the same localized caption.
                        .Text = SysLanguageNet.GetLanguageData("frmTManage", "/Root/sFrm/AccType/TypeAnalyse")
                        .Tag = frmkey
                        SplitContainer1.Panel2.Controls.Add(tfrmM)

                        .Show()
                        .BringToFront()
                    End With
                Else
                    ' A reopened analysis form is only raised. It is not told to reload anything.
                    SysFrm.FrmBringToFront(frmkey, FormClass.checkTypeEnum.Tag)
                End If

        End Select

        Me.TreeViewWorkNavi.SelectedNode = Me.TreeViewWorkNavi.Nodes(eKey)
    End Sub
    ''' <summary>
    ''' Selections that do not come from a mouse click or a key press are cancelled. This covers
    ''' selections raised from code and the automatic selection a TreeView makes when it gains
    ''' focus, so the highlight moves only through user input.
    ''' </summary>
    Private Sub TreeViewWorkNavi_BeforeSelect1(sender As Object, e As TreeViewCancelEventArgs) Handles TreeViewWorkNavi.BeforeSelect
        If e.Action = TreeViewAction.Unknown Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Fires for a click with any mouse button, including a click on the node that is already
    ''' selected. Clicking a Manage node again therefore reloads its list.
    ''' </summary>
    Private Sub TreeViewWorkNavi_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeViewWorkNavi.NodeMouseClick
        Call AccWorkSpace(e.Node.Name)
    End Sub
End Class
