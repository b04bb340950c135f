' Shows the logged-in user's account books or channels for one box as icons in a ListView and lets
' the user open records, details or delete for the selected items. The caller sets dataAccBook and
' AccBoxKey and then calls loadListView, because Form_Load only sets up the view and the captions.
' Each item is keyed by its BookKey and tagged with its row Id. Delete works from the tags, while
' the details and record actions work from the keys.
Imports Microsoft.Win32

Public Class AccBook
    ''' <summary>
    ''' Kind of entry shown, matched case-insensitively against "book" or "chnnl". It drives the
    ''' Type filter, the default icon, the record column and the log action name.
    ''' </summary>
    Friend dataAccBook As String
    ''' <summary>
    ''' Box filter for the query. Like dataAccBook, it must be set before loadListView runs.
    ''' </summary>
    Friend AccBoxKey As String
    Private Sub AccBook_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolStripStatusTitle.Text = Me.Text
        StatusStrip1.ImageList = SysLoad.ImageList16
        dataLoadStatus.Text = ""

        With ListViewBook
            .SmallImageList = ImageList1
            .LargeImageList = ImageList1
            .View = View.LargeIcon '设置大图标的显示方式
            .Dock = DockStyle.Fill
        End With

        LoadFrmLanguage()
    End Sub
    ''' <summary>
    ''' Public so it can be run again to relabel the three menu items. Each item takes its caption
    ''' and its font from the same language path.
    ''' </summary>
    Public Sub LoadFrmLanguage()
        WorkMenuItemRow.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Data.AccRow")
        SysLanguageNet.SetObjFontGUI(WorkMenuItemRow, "/Root/sPbcOpn/Menu/Data.AccRow")
        WorkMenuItemInfo.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Data.Details")
        SysLanguageNet.SetObjFontGUI(WorkMenuItemInfo, "/Root/sPbcOpn/Menu/Data.Details")
        WorkMenuItemDel.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Del")
        SysLanguageNet.SetObjFontGUI(WorkMenuItemDel, "/Root/sPbcOpn/Menu/Del")
    End Sub
    ''' <summary>
    ''' Rebuilds the icon list and the items from AccBoxBook rows that match the type, box and user,
    ''' newest LastTime first. It always returns True once it finishes.
    ''' </summary>
    Public Function loadListView()
        dataLoadStatus.ImageKey = "load"

        ' Clearing drops any custom icons from the last load, so the two base keys are added again
        ' before items refer to them.
        With ImageList1
            .Images.Clear()
            .Images.Add("book", SysLoad.ImageList96.Images("book1"))
            .Images.Add("portfolio", SysLoad.ImageList96.Images("portfolio"))
        End With

        Dim DirPath As String
        With ListViewBook
            .Clear()
            .LabelEdit = False
            .AllowColumnReorder = True
            .CheckBoxes = False
            .FullRowSelect = True
            .GridLines = True '表格线
            .ShowItemToolTips = True

            ' FldArr keeps the order of SelectFld, so ArrIndex maps a field name to its index in
            ' the first dimension of rs.
            Dim SelectFld As String = "Id,RowGUID,PassID,BoxKey,BookKey,Type,Title,IcoPath,Remark,IsSSE,AddTime,LastTime"
            Dim FldArr() As String = Split(SelectFld, ",")

            Dim rs, LoopII, LoopI
            rs = GetRsRows("Select " & SelectFld & " From AccBoxBook Where Type='" & SysPublic.SafeRequest(dataAccBook, 1, 0) & "' And BoxKey='" & SysPublic.SafeRequest(AccBoxKey, 1, 0) & "' And PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' order by LastTime Desc")
            Dim instr, key, AccKey, cnlKey As String
            Dim intId As Long
            ' rs is read as a two-dimensional array with fields first and rows second. A non-array
            ' result falls to the placeholder item below.
            If IsArray(rs) Then
                ' For example, with 3 rows UBound(rs, 2) is 2, so the loop runs over rows 0 to 2.
                LoopII = UBound(rs, 2)
                For LoopI = 0 To LoopII
                    intId = CLng(SysPublic.BitValue(rs(SysPublic.ArrIndex(FldArr, "Id"), LoopI).ToString))
                    key = SysPublic.ClearNullValue(rs(SysPublic.ArrIndex(FldArr, "BookKey"), LoopI))

                    AccKey = SysPublic.ClearNullValue(rs(SysPublic.ArrIndex(FldArr, "Type"), LoopI))
                    instr = SysPublic.ClearNullValue(rs(SysPublic.ArrIndex(FldArr, "Title"), LoopI))
                    cnlKey = SysPublic.ClearNullValue(rs(SysPublic.ArrIndex(FldArr, "IcoPath"), LoopI))
                    Dim Remark As String = SysPublic.xLeft(SysPublic.ClearNullValue(rs(SysPublic.ArrIndex(FldArr, "Remark"), LoopI)), 100)
                    Dim lastdate As String = SysPublic.ClearNullValue(rs(SysPublic.ArrIndex(FldArr, "LastTime"), LoopI))

                    ' The key is the BookKey that accBookInfo and WorkMenuItemRow read back. The
                    ' Id tag is what accBookDel deletes by. Index 0 is replaced when an ImageKey
                    ' is set below.
                    Dim Item As ListViewItem = .Items.Add(key, instr, 0)
                    Item.Tag = intId
                    Item.ToolTipText = Remark & vbCrLf & vbCrLf & SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/sData/Last.LastTime") & lastdate
                    ' SubItems(1) holds the title, which accBookInfo reads for the child form's
                    ' caption.
                    Item.SubItems.Add(instr)

                    ' An empty or "def" IcoPath gives the built-in icon for the type, and any
                    ' other type gets no ImageKey. Any other value is treated as a file path.
                    Select Case LCase(cnlKey)
                        Case "", "def"
                            Select Case LCase(dataAccBook)
                                Case "book"
                                    Item.ImageKey = "book"
                                Case "chnnl"
                                    Item.ImageKey = "portfolio"
                            End Select
                        Case Else
                            On Error Resume Next
                            ' cnlKey is appended straight to StartupPath, so a stored path such as
                            ' "\ico\a.png" needs its leading separator.
                            DirPath = Application.StartupPath & cnlKey
                            If SysPublic.FileIsExist(DirPath) Then
                                Dim img As Image
                                img = Image.FromFile(DirPath.Replace("\", IO.Path.DirectorySeparatorChar))
                                ' The image is stored under the item's own key, so the ImageKey
                                ' set next finds it.
                                ImageList1.Images.Add(key, img)
                                Item.ImageKey = key
                            End If
                    End Select
                Next
            Else
                ' Placeholder with key "Id" and no tag, so it supplies no Id to delete.
                Dim item As ListViewItem
                item = .Items.Add("Id", "null", 0)
                item.SubItems.Add(SysLanguageNet.GetLanguageData("text", "/Root/sPbcOpn/sData/noData"))
            End If
        End With
        ' An empty ImageKey clears the "load" icon set at the start, marking the load as done.
        dataLoadStatus.ImageKey = ""

        loadListView = True
    End Function

    ''' <summary>
    ''' Keys act only when something is selected. Enter does the same as the Row menu item, and
    ''' Delete does the same as the delete item.
    ''' </summary>
    Private Sub ListViewBook_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListViewBook.KeyUp
        Dim mList As ListView = sender
        With mList
            If .SelectedItems.Count > 0 Then
                Select Case e.KeyCode
                    Case Keys.Enter
                        WorkMenuItemRow.PerformClick()
                    Case Keys.Delete
                        accBookDel()
                End Select
            End If
        End With
    End Sub

    Private Sub WorkMenuItemDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuItemDel.Click
        accBookDel()
    End Sub
    ''' <summary>
    ''' Takes the selected Ids from the item tags and asks for confirmation, with Cancel as the
    ''' default button. It then deletes and removes the selected items only when the affected count
    ''' is non-zero, and logs the Ids.
    ''' </summary>
    Public Sub accBookDel()
        Dim strIn As Object = SysListView.ListViewSlt(ListViewBook, "tag", ",", "")
        If Not SysPublic.IsBlank(strIn) Then
            If MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccBox/AccBook/Msg/Del.Confirm"), MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccBox/AccBook/Msg/Del.Confirm")) = MsgBoxResult.Ok Then
                Dim sqlDel As String
                ' strIn becomes the IN list, and the PassId condition limits the delete to the
                ' current user's rows.
                sqlDel = "Delete From AccBoxBook Where PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' And id in (" & strIn & ") "
                Dim i As Integer
                i = PostRsRows(sqlDel)
                If i <> 0 Then
                    With ListViewBook
                        Dim item As ListViewItem
                        For Each item In .SelectedItems
                            .Items.Remove(item)
                        Next
                    End With
                    ' The action name follows dataAccBook, for example "Acc.book.Del".
                    LogSaveData("Acc.Book.Del", "Acc." & dataAccBook & ".Del", "", strIn)
                Else
                    MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccBox/AccBook/Msg/Save.Err"), MsgBoxStyle.OkOnly, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccBox/AccBook/Msg/Save.Err"))
                End If
            End If
        End If
        ' Runs on every path, including cancel and an empty selection.
        MenuWork.Hide()
    End Sub

    Private Sub WorkMenuItemInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuItemInfo.Click
        accBookInfo()
    End Sub
    ''' <summary>
    ''' Reuses one DataSpace host tagged Frm_AccBookUpdSpace, creating it only if none is open. Each
    ''' selected key gets its own AccBookUpd embedded in the host's PictureBox1, and a key that is
    ''' already open is brought forward instead of duplicated.
    ''' </summary>
    Public Sub accBookInfo()
        Dim strIn As Object = SysListView.ListViewSlt(ListViewBook, "key", ",", "")
        If Not SysPublic.IsBlank(strIn) Then

            Dim FrmBool As String = "Frm_AccBookUpdSpace"
            Dim spaceFrm
            If Not SysFrm.FrmIsOpen(FrmBool, GatherWealthSysPublicNet.FormClass.checkTypeEnum.Tag) Then
                spaceFrm = New DataSpace
                With spaceFrm
                    .Text = SysLanguageNet.GetLanguageData("frmTManage", "/Root/sFrm/AccBox/AccBook/UpdSpace")
                    .Tag = FrmBool
                    .MdiParent = sFrame
                    .Show()
                    .BringToFront()
                End With
            Else
                SysFrm.FrmBringToFront(FrmBool, GatherWealthSysPublicNet.FormClass.checkTypeEnum.Tag)
                spaceFrm = SysFrm.FrmFind(FrmBool, GatherWealthSysPublicNet.FormClass.checkTypeEnum.Tag)
            End If

            Dim strArrTmp
            Dim LoopI As Integer
            Dim FrmData As AccBookUpd
            Dim AccKey, FrmTag As String

            strArrTmp = Split(strIn, ",")
            For LoopI = 0 To UBound(strArrTmp)
                AccKey = Trim(SysPublic.ClearNullValue(strArrTmp(LoopI)))
                ' For example, key "k1" gives "Frm_AccBookUpd_k1". FrmIsOpen finds an open copy by
                ' this tag.
                FrmTag = "Frm_AccBookUpd_" & AccKey

                If Not SysFrm.FrmIsOpen(FrmTag, GatherWealthSysPublicNet.FormClass.checkTypeEnum.Tag) Then
                    FrmData = New AccBookUpd
                    With FrmData
                        .TopLevel = False '将子窗体设置成非顶级控件
                        .Dock = DockStyle.Fill
                        .AccBookKey = AccKey '把操作对象数组传送到操作页面
                        .dataAccBook = dataAccBook
                        ' SelectedItems(AccKey) looks the item up by key, which works because
                        ' loadListView added each item under its BookKey.
                        .Text = Me.Text & ":" & ListViewBook.SelectedItems(AccKey).SubItems(1).Text
                        .Tag = FrmTag
                        .SpaceFrm = spaceFrm
                        With spaceFrm
                            .PictureBox1.Controls.Add(FrmData) '将子窗体放置到父窗体Panel控件内
                            ' Counts the children in the host. BitValue reads the current count
                            ' before 1 is added.
                            .SpaceChildFrmNum = SysPublic.BitValue(.SpaceChildFrmNum) + 1
                        End With

                        ' The child is shown only when FrmLoad returns True. Otherwise it stays
                        ' added to the host, unshown.
                        If .FrmLoad Then
                            .Show()
                            .BringToFront()
                        End If
                    End With
                Else
                    SysFrm.FrmBringToFront(FrmTag, GatherWealthSysPublicNet.FormClass.checkTypeEnum.Tag)
                    spaceFrm.SelectedPageTabItem(FrmTag)
                End If
            Next
        End If

        MenuWork.Hide()
    End Sub

    Private Sub ListViewBook_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListViewBook.MouseDoubleClick
        WorkMenuItemRow.PerformClick()
    End Sub

    ''' <summary>
    ''' jtr picks the record column that matches the type. For each selected non-blank key it calls
    ''' AccAccRecordGo with a filter on that column and an AddTime window, then sets the matching
    ''' term on the returned object.
    ''' </summary>
    Private Sub WorkMenuItemRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuItemRow.Click
        Dim jtr As String = ""
        Select Case LCase(dataAccBook)
            Case "book"
                jtr = "BookKey"
            Case "chnnl"
                jtr = "CnlKey"
        End Select

        Dim str As Object = SysListView.ListViewSlt(ListViewBook, "key", ",", "")
        Dim strArr() As String, LoopI As Integer
        strArr = Split(str, ",")


        For LoopI = 0 To UBound(strArr)
            Dim intId As String = Trim(SysPublic.ClearNullValue(strArr(LoopI)))
            If Not SysPublic.IsBlank(intId) Then
                ' With DayInterval 7 on day D, the window runs from midnight of D-7 to midnight of
                ' D+1, so it covers the last seven days and today.
                Dim accRes As Object = MainMod.AccAccRecordGo(" AccAccRecord." & jtr & " = '" & intId & "'  And (AccAccRecord.AddTime Between '" & DateTime.Now.Date.AddDays(-UserSoftSettings.DayInterval) & "' And '" & DateTime.Now.Date.AddDays(1) & "') ", intId)

                Select Case LCase(dataAccBook)
                    Case "book"
                        ' Only the term that matches jtr is set, either RowBookKeyTrem or
                        ' RowCnlKeyTrem.
                        accRes.RowBookKeyTrem = " AccAccRecord.BookKey = '" & intId & "' "
                    Case "chnnl"
                        accRes.RowCnlKeyTrem = " AccAccRecord.CnlKey = '" & intId & "' "
                End Select
            End If
        Next

    End Sub
End Class
