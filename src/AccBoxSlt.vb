' Lists the logged-in user's account boxes from the AccBox table, newest LastTime first, and opens
' an AccAccType form for the box the user picks. Double-click, Enter and the select button all
' lead to newAccAccType. loadListView builds the columns and rows; when the user has no boxes it
' shows the AccBoxAdd dialog modally and reloads once rows exist. The public fields memoIdArr,
' memoaddRowType and toClientUser are never assigned in this form, yet they decide which of three
' ways newAccAccType opens AccAccType.
Imports CyteVelSysPublicNet
Imports CyteVelSysPublicNet.ConnClass


Public Class AccBoxSlt

    ''' <summary>
    ''' When non-blank and the client-user branch does not apply, newAccAccType passes it to
    ''' AccAccNewAddSpace with a "join" title; when blank, the shared AccAccType instance opens in
    ''' "new" mode instead.
    ''' </summary>
    Public memoIdArr As String
    Public memoaddRowType As String '行类型
    ''' <summary>
    ''' The first branch of newAccAccType needs its UserID to be neither blank nor 0, and
    ''' memoaddRowType to be non-blank.
    ''' </summary>
    Public toClientUser As New clientUserCls

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The tab is keyed by Me.Tag and Form_Closing removes it by the same Tag, so Tag must be
        ' set before loading and must not change while open.
        Me.MdiParent = sFrame
        sFrame.AddPageTabItem(Me.Tag, Me.Text)
        '状态栏
        ToolStripStatusTitle.Text = Me.Text
        StatusStrip1.ImageList = SysLoad.ImageList16
        dataLoadStatus.Text = ""
 
        '列表设置
        With ListView1
            .View = View.Details
            .Dock = DockStyle.Fill
        End With
 

        '动画
        SysNet.FormEffect(Me, "in", Settings.SoftLocationSetting.FrmEffect)

        btnSlt.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/sltReturn")
        '字体
        SysLanguageNet.SetObjFontGUI(btnSlt, "/Root/sPbcOpn/FrmCry/sltReturn") '设置按钮的GUI
    End Sub

    Private Sub Form_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        SysNet.FormEffect(Me, "out", Settings.SoftLocationSetting.FrmEffect)
        sFrame.DelPageTabItem(Me.Tag)
    End Sub

    ''' <summary>
    ''' Returns True once it finishes, including after a nested reload; Clear at the top drops
    ''' columns too, so each call rebuilds the whole layout.
    ''' </summary>
    Function loadListView()
        dataLoadStatus.ImageKey = "load"
        '强制刷新
        Application.DoEvents()
        '读取分类
        With ListView1
            .Clear() '清除所有项目和列
            .LabelEdit = False '禁止编辑
            .AllowColumnReorder = True
            .CheckBoxes = False
            .FullRowSelect = True
            .GridLines = True
            .ShowItemToolTips = True
            .MultiSelect = False

            'Icon
            Dim NewImgList As New ImageList
            ' No images are ever added; the list holds only to make each row 22 pixels tall.
            NewImgList.ImageSize = New Size(1, 22) '实际宽和高xy被忽略
            .SmallImageList = NewImgList

            .Columns.Add("HeaderTitle", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/Grid/Title"), 250, HorizontalAlignment.Left, 0) 'ID,名称,key
            .Columns.Add("HeaderRemark", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/Grid/Remark"), 250, HorizontalAlignment.Left, 0) 
            ' Whether this column exists must match the SubItems added per row below, or the later
            ' columns shift.
            If Settings.UserSoftSettings.ShowLastTime = 1 Then
                .Columns.Add("HeaderLastTime", SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Last.LastTime"), 150, HorizontalAlignment.Left, 0) '首
            End If
            .Columns.Add("HeaderKey", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/Grid/SNo"), 160, HorizontalAlignment.Left, 0) 'ID,名称,key

            ' Values are read by looking up field names in ArrChoiceSplit, so reordering this list
            ' is harmless but renaming a field means changing both places.
            Dim ArrChoiceField As String = "Id,RowGUID,PassID,BoxKey,Title,Remark,IsSSE,sseColumn,AddTime,LastTime"
            Dim ArrChoiceSplit As Array = Split(ArrChoiceField, ",")

            ' PassID goes through SafeRequest because it is concatenated straight into the SQL
            ' text.
            Dim TSQL As String = "Select " & ArrChoiceField & " From AccBox Where " _
                & "PassId='" & SysPublic.SafeRequest(Settings.LoginUser.PassID, 1, 0) _
                & "' Order by LastTime Desc"
            Dim myRows As Object = GetRsRows(TSQL)
            If IsArray(myRows) Then
                Dim i
                ' myRows is indexed (field, row), so the second dimension counts rows: three boxes
                ' give UBound 2 and the loop runs 0 to 2.
                For i = 0 To UBound(myRows, 2)
                    Dim nowID As Long = SysPublic.BitValue(myRows(SysPublic.ArrIndex(ArrChoiceSplit, "Id"), i).ToString)
                    Dim nowKey As String = SysPublic.ClearNullValue(myRows(SysPublic.ArrIndex(ArrChoiceSplit, "BoxKey"), i))
                    Dim nowTitle As String = SysPublic.ClearNullValue(myRows(SysPublic.ArrIndex(ArrChoiceSplit, "Title"), i))
                    Dim nowRemark As String = SysPublic.xLeft(SysPublic.ClearNullValue(myRows(SysPublic.ArrIndex(ArrChoiceSplit, "Remark"), i)), 100)
                    Dim nowLastTime As String = SysPublic.ClearNullValue(myRows(SysPublic.ArrIndex(ArrChoiceSplit, "LastTime"), i))

                    ' The item key is BoxKey, which newAccAccType uses to find this item again via
                    ' ListView1.Items(key).
                    Dim lvi = .Items.Add(nowKey, nowTitle, 0) 'name icon
                    lvi.Tag = nowID

                    lvi.ToolTipText = nowRemark & vbCrLf & vbCrLf & SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/sData/Last.LastTime") & nowLastTime

                    lvi.SubItems.Add(nowRemark)
                    If Settings.UserSoftSettings.ShowLastTime = 1 Then
                        lvi.SubItems.Add(nowLastTime) 'sub1 
                    End If
                    ' The key column always comes last, whether or not LastTime is shown.
                    lvi.SubItems.Add(nowKey) '排序 key
 
                Next i
            Else
                Dim NowFrmName As String = "Frm_AccBoxAdd"
                If SysFrm.FrmIsOpen(NowFrmName, FormClass.checkTypeEnum.Tag) = False Then
                    Dim cltAdd As New AccBoxAdd
                    With cltAdd
                        .Text = SysLanguageNet.GetLanguageData("frmTAdd", "/Root/sFrm/AccBox")
                        .Tag = NowFrmName
                        .toDialog = 1 '模式对话框
                        .ShowDialog()
                    End With
                Else
                    Dim NowFrmOjb = SysFrm.FrmFind(NowFrmName, FormClass.checkTypeEnum.Tag)
                    ' If the add form is already visible it is only brought to front, so the query
                    ' below runs at once rather than after the user adds a box.
                    If NowFrmOjb.Visible Then
                        SysFrm.FrmBringToFront(NowFrmName, FormClass.checkTypeEnum.Tag)
                    Else
                        NowFrmOjb.toDialog = 1 '是模式对话框
                        NowFrmOjb.ShowDialog()
                    End If
                End If
                ' The list loads again only if the user now has books.
                If IsArray(GetRsRows(TSQL)) Then
                    loadListView() '重新加载
                End If
            End If
        End With

        loadListView = True

        dataLoadStatus.ImageKey = ""
        '强制刷新
        Application.DoEvents()
    End Function

    Private Sub ListViewBook_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyUp
        Dim TheObjectView As ListView = DirectCast(sender, ListView)
        With TheObjectView
            '按回车键
            If .SelectedItems.Count > 0 Then
                Select Case e.KeyCode
                    Case Keys.Enter
                        newAccAccType()
                End Select
            End If
        End With

    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        newAccAccType()
    End Sub

    Sub newAccAccType()
        ' Blank when nothing is selected, so a double-click on empty space or Enter without a
        ' selection does nothing.
        Dim nowSelKey As String = Trim(SysPublic.ClearNullValue(SysListView.ListViewSlt(ListView1, "key", ",", "")))
        If SysPublic.IsBlank(nowSelKey) Then
            Exit Sub
        End If

        If SysPublic.IsBlank(toClientUser.UserID) = False And toClientUser.UserID <> 0 And SysPublic.IsBlank(memoaddRowType) = False Then
            '添加到已选中的列表中
            Dim cFrm As New AccAccType
            With cFrm
                .Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType")
                .AccBoxTitle = ListView1.Items(nowSelKey).SubItems(ListView1.Columns.Item("HeaderTitle").Index).Text
                .AccAccNewAddSpace(nowSelKey, memoaddRowType, toClientUser, memoIdArr)
            End With
        ElseIf SysPublic.IsBlank(memoIdArr) Then
            Dim NowFrmName As String = "Frm_AccAccType"
            If SysFrm.FrmIsOpen(NowFrmName, FormClass.checkTypeEnum.Tag) = False Then
                ' My.Forms gives one shared default instance, so a second request while it is open
                ' only brings it to front instead of opening a new one.
                With My.Forms.AccAccType
                    .Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType")
                    .Tag = NowFrmName

                    .AccBoxTitle = ListView1.Items(nowSelKey).SubItems(ListView1.Columns.Item("HeaderTitle").Index).Text
                    .AccBoxKey = nowSelKey
                    .AccAccRowAddSpace = "new"

                    .ShowDialog()
                End With
            Else
                SysFrm.FrmBringToFront(NowFrmName, FormClass.checkTypeEnum.Tag)
            End If
        Else
            '添加到已选中的列表中
            Dim cFrm As New AccAccType
            With cFrm
                .Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType")
                ' The "join" prefix on the title is the only visible difference from the first
                ' branch; both call AccAccNewAddSpace with the same arguments.
                .AccBoxTitle = SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccBox/FrmCry/join") & ListView1.Items(nowSelKey).SubItems(ListView1.Columns.Item("HeaderTitle").Index).Text
                .AccAccNewAddSpace(nowSelKey, memoaddRowType, toClientUser, memoIdArr)
            End With
        End If

    End Sub

    Private Sub btnSlt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSlt.Click
        newAccAccType()
    End Sub


End Class
