''' <summary>
''' Shows the logged-in user's AccCourse records as a tree and acts on the selected node from menu
''' items. The tree is built by recursive queries: each row's FcueKey names its parent, starting
''' from the literal key "root". The view-details item embeds an AccCourseUpd editor in one shared
''' DataSpace container. The add item opens an AccCourseAdd dialog for a child. The delete item
''' removes a leaf row and its node, and the row item opens account records filtered by the node's
''' key. The form's Tag is the key for its page tab in sFrame: Load registers it and Closing removes
''' it, so Tag must not change in between.
''' </summary>
Public Class AccCourse

#Region "公共"
    Private Sub AccCourse_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SysNet.FormEffect(Me, "out", SoftLocationSetting.FrmEffect)   '窗体效果
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = sFrame
        sFrame.AddPageTabItem(Me.Tag, Me.Text)
        ' Top-level rows are those whose FcueKey is the literal string "root". Each of their
        ' children is loaded by the recursion inside LoadCueTree.
        LoadCueTree("root", TreeView1)
        TreeView1.ExpandAll() '展开树
        SysNet.FormEffect(Me, "in", SoftLocationSetting.FrmEffect)    '窗体效果
        LoadFrmLanguage() '多国语言
    End Sub

    '多国语言
    Sub LoadFrmLanguage()
        MenuItemRow.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Data.AccRow")
        SysLanguageNet.SetObjFontGUI(MenuItemRow, "/Root/sPbcOpn/Menu/Data.AccRow")  '菜单
        MenuItemInfo.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Data.Details")
        SysLanguageNet.SetObjFontGUI(MenuItemInfo, "/Root/sPbcOpn/Menu/Data.Details")
        MenuItemAdd.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccCue/rMenu/addSon")
        SysLanguageNet.SetObjFontGUI(MenuItemAdd, "/Root/sFrm/AccCue/rMenu/addSon")
        MenuItemInfoDel.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Del")
        SysLanguageNet.SetObjFontGUI(MenuItemInfoDel, "/Root/sPbcOpn/Menu/Del")
    End Sub

    '加载树
    Sub LoadCueTree(ByVal FKey As String, ByRef eObj As Object)
        ' Row values are read by column name through ArrIndex on this list, so the list may be
        ' reordered as long as the names stay the same.
        Dim colName As String = "cueKey,FcueKey,Layer,Title"
        Dim ArrCol() = Split(colName, ",")
        ' The result is indexed (column, row), so UBound on dimension 2 gives the last row. When
        ' the result is not an array, no nodes are added at this level and the recursion stops.
        ' Both values pass through SafeRequest before being joined into the SQL.
        Dim colObj As Object = ConnMod.GetRsRows("Select " & colName & " From AccCourse Where FcueKey='" & SysPublic.SafeRequest(FKey, 1, 0) & "' And PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "'")

        If IsArray(colObj) Then
            For i = 0 To UBound(colObj, 2)
                Dim Layer As Long = SysPublic.BitValue(colObj(SysPublic.ArrIndex(ArrCol, "Layer"), i).ToString)  '获取值
                Dim cueKey As String = SysPublic.ClearNullValue(colObj(SysPublic.ArrIndex(ArrCol, "cueKey"), i))  '排除空值
                Dim Title As String = SysPublic.ClearNullValue(colObj(SysPublic.ArrIndex(ArrCol, "Title"), i))  '排除空值
                Dim tNode As TreeNode = New TreeNode() '声名一个结点
                With tNode
                    .Text = Title
                    ' Setting Name to cueKey lets eObj.Nodes(cueKey) on the following line find
                    ' the node just added; that node becomes the parent for the recursive call.
                    ' For example, row A under "root" is added, then LoadCueTree("A", node A) adds
                    ' the rows whose FcueKey is "A".
                    .Name = cueKey
                    .Tag = Layer
                End With
                eObj.Nodes.Add(tNode)
                ' The keys must form a tree: a row whose parent chain leads back to itself would
                ' make this call recurse without end.
                LoadCueTree(cueKey, eObj.Nodes(cueKey))
            Next
        End If
    End Sub

    Private Sub Form_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        sFrame.DelPageTabItem(Me.Tag)
    End Sub

    '菜单:查看资料 
    Private Sub MenuItemInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemInfo.Click
        With TreeView1
            If .SelectedNode Is Nothing Then
                MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccCue/Msg/Form.Err.1"), MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccCue/Msg/Form.Err.1"))
            Else
                ItemShowInfo()
            End If
        End With
    End Sub
    Private Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        ' A WinForms TreeView does not move the selection on a right-click, so selecting here
        ' makes the context menu act on the node that was clicked.
        TreeView1.SelectedNode = e.Node
    End Sub

    '菜单:删除
    Private Sub MenuItemInfoDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemInfoDel.Click
        With TreeView1
            If .SelectedNode Is Nothing Then
                MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccCue/Msg/Form.Err.1"), MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccCue/Msg/Form.Err.1"))
            ' GetNodeCount(True) counts all descendants, so any node with children is refused.
            ' This stops a parent row from being deleted while child rows still name it as
            ' FcueKey.
            ElseIf .SelectedNode.GetNodeCount(True) > 0 Then
                MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccCue/Msg/Form.Err.2"), MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccCue/Msg/Form.Err.2"))
            Else
                Dim tmpName = SysPublic.ClearNullValue(.SelectedNode.Name)
                ' DefaultButton2 makes Cancel the default choice in the confirmation box.
                If MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccCue/Msg/Del.Confirm"), MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccCue/Msg/Del.Confirm")) = MsgBoxResult.Ok Then
                    ' The tree node is removed and the log written only when PostRsRows returns a
                    ' nonzero result.
                    If PostRsRows("Delete From AccCourse Where PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' And cueKey='" & SysPublic.SafeRequest(tmpName, 1, 0) & "'") <> 0 Then '删除SQL
                        .SelectedNode.Remove()
                        LogSaveData("Acc.Course.Del", "Acc.Course.Del", "", tmpName) '操作记录
                    End If
                End If
            End If
        End With
    End Sub

    '菜单:增加子节点
    Private Sub MenuItemAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemAdd.Click
        With TreeView1
            If .SelectedNode Is Nothing Then
                MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccCue/Msg/Form.Err.1"), MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccCue/Msg/Form.Err.1"))
            Else
                Dim TreeName As String = SysPublic.ClearNullValue(.SelectedNode.Name)
                Dim FrmName As String = "Frm_AccCourseAdd"
                ' The fixed form name allows one add dialog at a time; if one is already open, it
                ' is brought to the front instead.
                If SysFrm.FrmIsOpen(FrmName) = False Then
                    Dim frmObj As New AccCourseAdd
                    With frmObj
                        .FromObj = TreeView1
                        .Text = SysLanguageNet.GetLanguageData("frmTAdd", "/Root/sFrm/AccCue")
                        .Tag = FrmName
                        ' The add form receives the tree and the selected node's key as the parent
                        ' of the new record.
                        .sltKeyFrom = TreeName
                        .ShowDialog()
                    End With
                Else
                    SysFrm.FrmBringToFront(FrmName)
                End If
            End If
        End With
    End Sub

    '显示详细资料
    Sub ItemShowInfo()
        Dim tmpName As String = SysPublic.ClearNullValue(TreeView1.SelectedNode.Name)
        ' A node with a blank key opens nothing.
        If Not SysPublic.IsBlank(tmpName) Then
            Dim SpaceFrm As Object
            Dim SpaceName As String = "Frm_AccCourseSpace"
            ' All editors share one DataSpace container under a fixed name. It is created as an
            ' MDI child on first use, and later it is found by that name.
            If SysFrm.FrmIsOpen(SpaceName) = False Then
                SpaceFrm = New DataSpace
                With SpaceFrm
                    .Text = SysLanguageNet.GetLanguageData("frmTUpdate", "/Root/sFrm/AccCue")
                    .Tag = SpaceName
                    .MdiParent = sFrame
                    .Show()
                    .BringToFront()
                End With
            Else
                SysFrm.FrmBringToFront(SpaceName)
                SpaceFrm = SysFrm.FrmFind(SpaceName)
            End If
            ' Including the key in the name gives each record at most one editor, so key A1 gives
            ' "Frm_AccCourseUpd_A1". Opening that record again brings the existing editor and its
            ' tab to the front.
            Dim FrmName As String = "Frm_AccCourseUpd_" & tmpName
            If SysFrm.FrmIsOpen(FrmName) = False Then
                Dim frmObj As New AccCourseUpd
                With frmObj
                    ' A Form must have TopLevel set to False before it can be added to another
                    ' control's Controls collection.
                    .TopLevel = False
                    .Dock = DockStyle.Fill
                    .cueKey = tmpName
                    .Text = TreeView1.SelectedNode.Text
                    .Tag = FrmName
                    .FFrmObj = TreeView1
                    .SpaceFrm = SpaceFrm
                    With SpaceFrm
                        .PictureBox1.Controls.Add(frmObj)
                        ' The container's count of embedded editors goes up by one for each editor
                        ' added.
                        .SpaceChildFrmNum = SysPublic.BitValue(.SpaceChildFrmNum) + 1
                    End With
                    ' The editor is shown only when its FrmLoad reports success.
                    If .FrmLoad() Then
                        .Show()
                        .BringToFront()
                    End If
                End With
            Else
                SysFrm.FrmBringToFront(FrmName)
                SpaceFrm.SelectedPageTabItem(FrmName)
            End If
        End If
    End Sub
#End Region

#Region "事件"
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

    End Sub

    '菜单: 显示账户操作
    Private Sub MenuItemRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemRow.Click
        With TreeView1
            If .SelectedNode Is Nothing Then
                MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccCue/Msg/Form.Err.1"), MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccCue/Msg/Form.Err.1"))
            Else
                Dim tmpName = SysPublic.ClearNullValue(.SelectedNode.Name)
                ' The filter keeps this key's records whose AddTime lies from midnight DayInterval
                ' days ago up to midnight tonight. With DayInterval 7, that is the past seven days
                ' plus all of today. The dates are written into the SQL as text in the default
                ' string format.
                Dim t = MainMod.AccAccRecordGo(" cueKey='" & SysPublic.SafeRequest(tmpName, 1, 0) & "' " & " And (AccAccRecord.AddTime Between '" & Date.Now.Date.AddDays(-UserSoftSettings.DayInterval) & "' And '" & Date.Now.Date.AddDays(1) & "') ", "")
                ' Presets the cueKey combo on the returned form to this node's key, matching on
                ' the item value.
                SysNet.comboboxSelect(t.txtcueKey, tmpName, SysPublicNet.GwItemEnum.value)
            End If
        End With
    End Sub

#End Region
End Class
