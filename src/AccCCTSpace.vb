' Hosts an accounting navigation workspace inside the main MDI frame. A tree of User and Bank
' nodes sits on the left, and SplitContainer1.Panel2 shows the child form that a clicked node
' opens. Load registers the form as a tab with sFrame, removes the User branch when
' UserSoftFn.OpenUser is 0, and applies language captions and fonts. Closing removes that tab
' again under the same Tag. A node click passes the node's Name to AccCCTWorkSpace, which creates
' a child form only when SysFrm.FrmIsOpen finds none with that form's Tag, and otherwise brings
' the existing one forward, reloading list data for the Manage forms.
Imports CyteVelSysPublicNet.FormClass

Public Class AccCCTSpace
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '设置窗体容器
        Me.MdiParent = sFrame
        '添加菜单窗体进管理
        sFrame.AddPageTabItem(Me.Tag, Me.Text)

        '展开节点
        TreeViewWorkNavi.ExpandAll()
        ' Find searches every level of the tree, and First throws if nothing matches. Removing the
        ' node also removes any nodes nested under it, so LoadFrmLanguage below then finds no User
        ' node.
        If UserSoftFn.OpenUser = 0 Then TreeViewWorkNavi.Nodes.Find("User", True).First.Remove()

        sysnet.FormEffect(Me, "in", SoftLocationSetting.FrmEffect)
        '设置语言
        Call LoadFrmLanguage()
    End Sub
    Public Sub LoadFrmLanguage()
        ' Each Find(...).First throws when its node is missing, as happens for User after
        ' Form_Load removes it. Resume Next skips just that statement and carries on with the
        ' remaining entries.
        On Error Resume Next
        '客户方面
        With TreeViewWorkNavi.Nodes
            ' Each entry sets the caption from the language data and then the font, both keyed by
            ' the same path under /Root/sFrm/AccCCT/Menu.
            .Find("User", True).First.Text = GetLanguageData("Caption", "/Root/sFrm/AccCCT/Menu/User")
            SetObjFontGUI2(.Find("User", True).First, "/Root/sFrm/AccCCT/Menu/User")
            .Find("UserAdd", True).First.Text = GetLanguageData("Caption", "/Root/sFrm/AccCCT/Menu/UserAdd")
            SetObjFontGUI2(.Find("UserAdd", True).First, "/Root/sFrm/AccCCT/Menu/UserAdd")
            .Find("UserManage", True).First.Text = GetLanguageData("Caption", "/Root/sFrm/AccCCT/Menu/UserManage")
            SetObjFontGUI2(.Find("UserManage", True).First, "/Root/sFrm/AccCCT/Menu/UserManage")
            '账户 
            .Find("Bank", True).First.Text = GetLanguageData("Caption", "/Root/sFrm/AccCCT/Menu/Bank")
            SetObjFontGUI2(.Find("Bank", True).First, "/Root/sFrm/AccCCT/Menu/Bank")
            .Find("BankAdd", True).First.Text = GetLanguageData("Caption", "/Root/sFrm/AccCCT/Menu/BankAdd")
            SetObjFontGUI2(.Find("BankAdd", True).First, "/Root/sFrm/AccCCT/Menu/BankAdd")
            .Find("BankManage", True).First.Text = GetLanguageData("Caption", "/Root/sFrm/AccCCT/Menu/BankManage")
            SetObjFontGUI2(.Find("BankManage", True).First, "/Root/sFrm/AccCCT/Menu/BankManage")
        End With
    End Sub

    ''' <summary>
    ''' Undoes Form_Load: runs the "out" effect, then removes the tab registered under Me.Tag.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        sysnet.FormEffect(Me, "out", SoftLocationSetting.FrmEffect)
        '删除进管理
        sFrame.DelPageTabItem(Me.Tag)
    End Sub
    ''' <summary>
    ''' Routes a navigation key to its child form. The key is lowercased before comparison, so
    ''' "bankadd" and "BankAdd" both open Frm_AccBankAdd. An unmatched key opens nothing but still
    ''' reaches the node selection at the end. notAutoLoadData only affects a newly created
    ''' UserManage form.
    ''' </summary>
    Public Sub AccCCTWorkSpace(ByVal eKey As String, Optional ByVal notAutoLoadData As Boolean = False)
        '收支账户
        Select Case LCase(eKey)
            Case LCase("Bank")
                Dim newChildFrmKey As String = "Frm_AccBankAnalyse"
                If SysFrm.FrmIsOpen(newChildFrmKey, checkTypeEnum.Tag) = False Then
                    Dim newChildFrm As New AccBankAnalyse()
                    With newChildFrm
                        ' A form must stop being top-level before it can be added to another
                        ' control's Controls collection. Dock Fill then makes it fill the whole
                        ' right panel.
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        ' The Analyse forms are shown borderless, while the Add and Manage forms
                        ' keep their border style.
                        .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                        .Text = GetLanguageData("frmTManage", "/Root/sFrm/AccBank/BankAnalyse")
                        ' The Tag is the key that FrmIsOpen, FrmFind and FrmBringToFront are given
                        ' here, so it must equal newChildFrmKey exactly for the form to be found
                        ' again.
                        .Tag = newChildFrmKey
                        SplitContainer1.Panel2.Controls.Add(newChildFrm)
                        .Show()
                        .BringToFront()
                    End With
                Else
                    ' An already open analysis form is only brought forward, with no reload.
                    SysFrm.FrmBringToFront(newChildFrmKey, checkTypeEnum.Tag)
                End If
            Case LCase("BankAdd")
                Dim newChildFrmKey As String = "Frm_AccBankAdd"
                If SysFrm.FrmIsOpen(newChildFrmKey, checkTypeEnum.Tag) = False Then
                    Dim newChildFrm As New AccBankAdd()
                    With newChildFrm
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .Text = GetLanguageData("frmTAdd", "/Root/sFrm/AccBank")
                        .Tag = newChildFrmKey
                        SplitContainer1.Panel2.Controls.Add(newChildFrm)
                        .Show()
                        .BringToFront()
                    End With
                Else
                    SysFrm.FrmBringToFront(newChildFrmKey, checkTypeEnum.Tag)
                End If
            Case LCase("BankManage")
                Dim newChildFrmKey As String = "Frm_AccBankManage"
                If SysFrm.FrmIsOpen(newChildFrmKey, checkTypeEnum.Tag) = False Then
                    Dim newChildFrm As New AccBank()
                    With newChildFrm
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .Text = GetLanguageData("frmTManage", "/Root/sFrm/AccBank")
                        .Tag = newChildFrmKey
                        SplitContainer1.Panel2.Controls.Add(newChildFrm)
                        .Show()
                        ' loadListView runs after Show, and again through FrmFind on every later
                        ' visit, so the bank list is refreshed each time this node is clicked.
                        .loadListView()
                        .BringToFront()
                    End With
                Else
                    SysFrm.FrmFind(newChildFrmKey, checkTypeEnum.Tag).loadListView()
                    SysFrm.FrmBringToFront(newChildFrmKey, checkTypeEnum.Tag)
                End If

            Case LCase("User")
                Dim newChildFrmKey As String = "Frm_UserAnalyse"
                If SysFrm.FrmIsOpen(newChildFrmKey, checkTypeEnum.Tag) = False Then
                    Dim newChildFrm As New UserAnalyse()
                    With newChildFrm
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                        .Text = GetLanguageData("frmTManage", "/Root/sFrm/AccUser/UserAnalyse")
                        .Tag = newChildFrmKey
                        SplitContainer1.Panel2.Controls.Add(newChildFrm)
                        .Show()
                        .BringToFront()
                    End With
                Else
                    SysFrm.FrmBringToFront(newChildFrmKey, checkTypeEnum.Tag)
                End If
            Case LCase("UserAdd")
                Dim newChildFrmKey As String = "Frm_UserAdd"
                If SysFrm.FrmIsOpen(newChildFrmKey, checkTypeEnum.Tag) = False Then
                    Dim newChildFrm As New UserAdd()
                    With newChildFrm
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .Text = GetLanguageData("frmTAdd", "/Root/sFrm/AccUser")
                        .Tag = newChildFrmKey
                        SplitContainer1.Panel2.Controls.Add(newChildFrm)
                        .Show()
                        .BringToFront()
                    End With
                Else
                    SysFrm.FrmBringToFront(newChildFrmKey, checkTypeEnum.Tag)
                End If
            Case LCase("UserManage")
                Dim newChildFrmKey As String = "Frm_UserManage"
                If SysFrm.FrmIsOpen(newChildFrmKey, checkTypeEnum.Tag) = False Then
                    Dim newChildFrm As New UserManage()
                    With newChildFrm
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .Text = GetLanguageData("frmTManage", "/Root/sFrm/AccUser")
                        .Tag = newChildFrmKey
                        SplitContainer1.Panel2.Controls.Add(newChildFrm)
                        .Show()
                        ' The list loads at creation only when AutoLoadData is 1 and the caller
                        ' passed notAutoLoadData = False. For example, AutoLoadData 0 leaves the
                        ' new form's list empty until a later visit reloads it.
                        If UserSoftSettings.AutoLoadData = 1 And notAutoLoadData = False Then .loadListView(newChildFrm.ListView1, "", 0, 0, 0)
                        .BringToFront()
                    End With
                Else
                    ' An already open UserManage form is reloaded through the one-argument call,
                    ' whatever AutoLoadData or notAutoLoadData say.
                    SysFrm.FrmFind(newChildFrmKey, checkTypeEnum.Tag).loadListView(SysFrm.FrmFind(newChildFrmKey, checkTypeEnum.Tag).ListView1)
                    SysFrm.FrmBringToFront(newChildFrmKey, checkTypeEnum.Tag)
                End If
        End Select
        ' eKey is used here in its original case. The TreeNodeCollection key lookup ignores case
        ' and searches only the top-level nodes.
        TreeViewWorkNavi.SelectedNode = TreeViewWorkNavi.Nodes.Item(eKey) '设置默认节点
    End Sub
    Private Sub TreeViewWorkNavi_BeforeSelect1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeViewWorkNavi.BeforeSelect
        ' Selections made from code, such as assigning SelectedNode, arrive with
        ' TreeViewAction.Unknown and are cancelled. Only user actions by mouse or keyboard change
        ' the highlighted node.
        If e.Action = TreeViewAction.Unknown Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' The node's Name must equal one of the keys handled in AccCCTWorkSpace. False lets UserManage
    ''' auto-load its list when the setting allows.
    ''' </summary>
    Private Sub TreeViewWorkNavi_NodeMouseClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeViewWorkNavi.NodeMouseClick
        '加载控件
        AccCCTWorkSpace(e.Node.Name, False)
    End Sub

    Private Sub TreeViewWorkNavi_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeViewWorkNavi.AfterSelect

    End Sub
End Class
