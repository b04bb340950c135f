''' <summary>
''' Lets the user pick a record type from a tree and then opens an add form for that type. On load,
''' nodes are removed according to the UserSoftFn switches, and the remaining nodes get their icons
''' and language captions. A double-click or the button calls AccAccNewAddBin, which maps the
''' selected node to a short type code. That method then hosts the add form either in an AccBox
''' window found or created by AccBoxKey, or in the caller's form held in AccAccRowSpaceFrm, and
''' closes the picker. The caller must set the four Friend fields before the picker is shown.
''' </summary>
Public Class AccAccType
    ''' <summary>
    ''' 新建方式，"new" 表示在新的账务箱窗口中新建
    ''' </summary>
    ''' <remarks></remarks>
    Friend AccAccRowAddSpace As String
    ''' <summary>
    ''' 调用选择器的窗口，此变量用于返回值
    ''' </summary>
    ''' <remarks></remarks>
    Friend AccAccRowSpaceFrm As Object
    ''' <summary>
    ''' 账务箱主题
    ''' </summary>
    ''' <remarks></remarks>
    Friend AccBoxTitle As String
    ''' <summary>
    ''' 账务箱的标识
    ''' </summary>
    ''' <remarks></remarks>
    Friend AccBoxKey As String
    ''' <summary>
    ''' Created once per picker and passed as it is to whichever add form this picker opens.
    ''' </summary>
    Private clientUserTemp As New clientUserCls
    Private Sub AccAccType_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The closing effect runs first, and then the form is disposed, so a closed picker cannot
        ' be shown again.
        SysNet.FormEffect(Me, "out", SoftLocationSetting.FrmEffect)
        Me.Dispose()
    End Sub

    Private Sub AccAccType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me.TreeView1
            .ImageList = SysLoad.ImageList16
            .Nodes("accRowY").ImageKey = "folderClose"
            .Nodes("accRowY").SelectedImageKey = "folderOpen"
            .Nodes("accRowSZ").ImageKey = "folderClose"
            .Nodes("accRowSZ").SelectedImageKey = "folderOpen"
            ' Sets the tree-wide default image, so every node without its own key shows "file";
            ' only the two group nodes keep the folder icons.
            .ImageKey = "file"
            .SelectedImageKey = "file"
        End With
        With Me.TreeView1
            '有关账务的设置、开关
            If UserSoftFn.OpenAccRowYS = 0 Then .Nodes.Find("accRowYs", True).First.Remove()
            If UserSoftFn.OpenAccRowYZ = 0 Then .Nodes.Find("accRowYz", True).First.Remove()
            If UserSoftFn.OpenAccRowS = 0 Then .Nodes.Find("accRowS", True).First.Remove()
            If UserSoftFn.OpenAccRowZ = 0 Then .Nodes.Find("accRowZ", True).First.Remove()
            If UserSoftFn.OpenAccRowYS = 0 And UserSoftFn.OpenAccRowYZ = 0 Then .Nodes.Find("accRowY", True).First.Remove()
            If UserSoftFn.OpenAccRowS = 0 And UserSoftFn.OpenAccRowZ = 0 Then .Nodes.Find("accRowSZ", True).First.Remove()
            .ExpandAll()
        End With
        ' The effect runs before the captions are set, so captions are applied to the tree left
        ' after the removals above.
        SysNet.FormEffect(Me, "in", SoftLocationSetting.FrmEffect)
        LoadFrmLanguage()
    End Sub
    ''' <summary>
    ''' Each node is looked up only when its switch is 1. A switch of 0 removed that node during
    ''' Load, so no lookup hits a missing node. A value other than 0 or 1 keeps the node but leaves
    ''' its designer caption.
    ''' </summary>
    Public Sub LoadFrmLanguage()
        Me.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType")
        With Me.TreeView1
            If UserSoftFn.OpenAccRowYS = 1 Or UserSoftFn.OpenAccRowYZ = 1 Then
                .Nodes.Find("accRowY", True).First.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.y")
                SysLanguageNet.SetObjFontGUI2(.Nodes.Find("accRowY", True).First, "/Root/sFrm/Acc.mType/mType.y")
            End If
            If UserSoftFn.OpenAccRowYS = 1 Then
                .Nodes.Find("accRowYs", True).First.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.y/mType.y.1")
                SysLanguageNet.SetObjFontGUI2(.Nodes.Find("accRowYs", True).First, "/Root/sFrm/Acc.mType/mType.y/mType.y.1")
            End If
            If UserSoftFn.OpenAccRowYZ = 1 Then
                .Nodes.Find("accRowYz", True).First.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.y/mType.y.2")
                SysLanguageNet.SetObjFontGUI2(.Nodes.Find("accRowYz", True).First, "/Root/sFrm/Acc.mType/mType.y/mType.y.2")
            End If
            If UserSoftFn.OpenAccRowS = 1 Or UserSoftFn.OpenAccRowZ = 1 Then
                .Nodes.Find("accRowSZ", True).First.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.s")
                SysLanguageNet.SetObjFontGUI2(.Nodes.Find("accRowSZ", True).First, "/Root/sFrm/Acc.mType/mType.s")
            End If
            If UserSoftFn.OpenAccRowS = 1 Then
                .Nodes.Find("accRowS", True).First.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.s/mType.s.1")
                SysLanguageNet.SetObjFontGUI2(.Nodes.Find("accRowS", True).First, "/Root/sFrm/Acc.mType/mType.s/mType.s.1")
            End If
            If UserSoftFn.OpenAccRowZ = 1 Then
                .Nodes.Find("accRowZ", True).First.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.s/mType.s.2")
                SysLanguageNet.SetObjFontGUI2(.Nodes.Find("accRowZ", True).First, "/Root/sFrm/Acc.mType/mType.s/mType.s.2")
            End If
        End With
        Me.btnSlt.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/sltReturn")
        SysLanguageNet.SetObjFontGUI(Me.btnSlt, "/Root/sPbcOpn/FrmCry/sltReturn")
    End Sub
    ''' <summary>
    ''' 在特殊窗口中中新建
    ''' </summary>
    ''' <param name="spaceFrm">承载新建窗口的窗口</param>
    ''' <remarks></remarks>
    Sub AccAccNewAdd(ByRef spaceFrm As Object, ByVal AccBoxKey As String, ByVal addRowType As String, ByVal clientUserObj As clientUserCls, Optional ByVal memoIdArr As String = "")
        ' The key joins the box key and the type, so each box holds at most one add form per type;
        ' a repeat request only brings the existing form to the front.
        Dim strFrmID As String = "Frm_AccAccRowAdd_" & AccBoxKey & "_" & addRowType
        If SysFrm.FrmIsOpen(strFrmID, GatherWealthSysPublicNet.FormClass.checkTypeEnum.checkIdsOpenFrm) = False Then
            Dim o As New AccAccRowAdd
            With o
                ' TopLevel must be False before a Form can be added as a child control; it then
                ' fills Panel2. spaceFrm is late-bound and must expose SplitContainer1.Panel2.
                .TopLevel = False
                .Dock = DockStyle.Fill
                .memoIdArr = memoIdArr
                .clientUserObj = clientUserObj
                .AccBoxKey = AccBoxKey
                .AccAccRowType = addRowType
                ' The {$Data} placeholder in the language template is replaced with the text
                ' AccAccRowTypeT returns for the type code.
                .Text = SysPublic.ReplaceXY(SysLanguageNet.GetLanguageData("frmTAdd", "/Root/sFrm/AccRow"), "{$Data}", AccAccRowTypeT(addRowType), 1)
                .Tag = strFrmID
                spaceFrm.SplitContainer1.Panel2.Controls.Add(o)
                .Show()
                .BringToFront()
            End With
        Else
            SysFrm.FrmBringToFront(strFrmID, GatherWealthSysPublicNet.FormClass.checkTypeEnum.checkIdsOpenFrm)
        End If
    End Sub
    ''' <summary>
    ''' 在特定容器中，新建-空间资料
    ''' </summary>
    ''' <remarks></remarks>
    Sub AccAccNewAddSpace(ByVal AccBoxKey As String, ByVal addRowType As String, ByVal clientUserObj As clientUserCls, Optional ByVal memoIdArr As String = "")
        Dim strFrmID As String
        ' A blank AccBoxKey opens nothing.
        If Not SysPublic.IsBlank(AccBoxKey) Then
            ' The ID is "Frm_AccBox" followed directly by the key, so the key "12" gives
            ' "Frm_AccBox12".
            strFrmID = "Frm_AccBox" & AccBoxKey
            If SysFrm.FrmIsOpen(strFrmID, GatherWealthSysPublicNet.FormClass.checkTypeEnum.checkIdsOpenFrm) = False Then
                Dim o As New AccBox
                With o
                    .Text = AccBoxTitle
                    .Tag = strFrmID
                    .AccBoxKey = AccBoxKey
                    .MdiParent = sFrame
                    .Show()
                    .BringToFront()
                End With
                ' The new AccBox is shown first and then passed as the host, so the add form lands
                ' in its panel.
                AccAccNewAdd(o, AccBoxKey, addRowType, clientUserObj, memoIdArr)
            Else
                ' For an existing box, FrmFind returns the open window, which becomes the host.
                ' The box is raised after the add form is placed.
                AccAccNewAdd(SysFrm.FrmFind(strFrmID, GatherWealthSysPublicNet.FormClass.checkTypeEnum.checkIdsOpenFrm), AccBoxKey, addRowType, clientUserObj, memoIdArr)
                SysFrm.FrmBringToFront(strFrmID, GatherWealthSysPublicNet.FormClass.checkTypeEnum.checkIdsOpenFrm)
            End If
        End If
    End Sub
    ''' <summary>
    ''' 执行，添加数据的过程
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AccAccNewAddBin()
        Dim addRowType As String
        Dim strAddRowType As String = SysPublic.ClearNullValue(Me.TreeView1.SelectedNode.Name)
        ' The match ignores case. A node named "accRowYz" gives "yz". The group nodes accRowY and
        ' accRowSZ fall to Case Else, which exits without closing, so the user can pick again.
        Select Case LCase(strAddRowType)
            Case LCase("accRowYs") : addRowType = "ys"
            Case LCase("accRowYz") : addRowType = "yz"
            Case LCase("accRowS") : addRowType = "s"
            Case LCase("accRowZ") : addRowType = "z"
            Case Else : Exit Sub
        End Select
        ' "new", in any case, routes through AccBoxKey to an AccBox window; any other value uses
        ' AccAccRowSpaceFrm as the host.
        Select Case LCase(AccAccRowAddSpace)
            Case "new"
                AccAccNewAddSpace(AccBoxKey, addRowType, clientUserTemp)
            Case Else
                AccAccNewAdd(AccAccRowSpaceFrm, AccBoxKey, addRowType, clientUserTemp)
        End Select
        ' Closing raises FormClosing, which plays the exit effect and disposes the picker.
        Me.Close()
    End Sub

    ''' <summary>
    ''' A double-click confirms the selected node, the same as the button.
    ''' </summary>
    Private Sub TreeView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.DoubleClick
        AccAccNewAddBin()
    End Sub

    Private Sub btnSlt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSlt.Click
        AccAccNewAddBin()
    End Sub
End Class
