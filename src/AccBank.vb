''' <summary>
''' Shows the logged-in user's bank accounts from the AccBank table in a details ListView and drives
''' the actions on them from a context menu. On load, the status bar and menu captions are filled
''' in; loadListView rebuilds the columns and rows, keying each item by BankKey and tagging it with
''' the row Id. The menu handlers read the current selection back out of the list. Deletion uses the
''' Id tags, while the detail, record and analysis views use the keys to name and open child forms,
''' and reuse any form already open with the same Tag. Mouse clicks store the clicked cell's text in
''' SltCellTxt for the copy-cell command.
''' </summary>
Public Class AccBank

    ''' <summary>
    ''' Sets up the status bar and then applies the localized captions; loadListView is not called
    ''' here, so the list stays empty until something else calls it.
    ''' </summary>
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '-
        ToolStripStatusTitle.Text = Me.Text
        ' The status strip takes its images from the shared SysLoad list, which loadListView
        ' relies on for its "load" image key.
        StatusStrip1.ImageList = SysLoad.ImageList16
        dataLoadStatus.Text = ""
        '-
        LoadFrmLanguage()
    End Sub

    ''' <summary>
    ''' Each menu item gets its caption and then its font from one language path, so a new menu item
    ''' needs both calls with the same path.
    ''' </summary>
    Sub LoadFrmLanguage()
        WorkMenuItemRow.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Data.AccRow")
        SetObjFontGUI(WorkMenuItemRow, "/Root/sPbcOpn/Menu/Data.AccRow")
        WorkMenuItemRowAnalyse.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Data.Analyse")
        SetObjFontGUI(WorkMenuItemRowAnalyse, "/Root/sPbcOpn/Menu/Data.Analyse")
        WorkMenuItemInfo.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Data.Details")
        SetObjFontGUI(WorkMenuItemInfo, "/Root/sPbcOpn/Menu/Data.Details")
        WorkMenuBatch.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Batch")
        SetObjFontGUI(WorkMenuBatch, "/Root/sPbcOpn/Menu/Batch")
        WorkMenuItemDel.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Del")
        SetObjFontGUI(WorkMenuItemDel, "/Root/sPbcOpn/Menu/Del")
        WorkMenuItemCopy.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Copy")
        SetObjFontGUI(WorkMenuItemCopy, "/Root/sPbcOpn/Menu/Copy")
        WorkMenuItemCopyCell.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Copy.Cell")
        SetObjFontGUI(WorkMenuItemCopyCell, "/Root/sPbcOpn/Menu/Copy.Cell")
        WorkMenuItemCopyRow.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Copy.List")
        SetObjFontGUI(WorkMenuItemCopyRow, "/Root/sPbcOpn/Menu/Copy.List")
        WorkMenuPrint.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Print")
        SetObjFontGUI(WorkMenuPrint, "/Root/sPbcOpn/Menu/Print")
        WorkMenuPrintPage.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Print.TPage")
        SetObjFontGUI(WorkMenuPrintPage, "/Root/sPbcOpn/Menu/Print.TPage")
        WorkMenuPrintSlt.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Print.Slt")
        SetObjFontGUI(WorkMenuPrintSlt, "/Root/sPbcOpn/Menu/Print.Slt")
        WorkMenuPrintSettings.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Print.Setting")
        SetObjFontGUI(WorkMenuPrintSettings, "/Root/sPbcOpn/Menu/Print.Setting")
        WorkMenuExcel.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/ToExcel")
        SetObjFontGUI(WorkMenuExcel, "/Root/sPbcOpn/Menu/ToExcel")
        WorkMenuExcelPage.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/ToExcel.TPage")
        SetObjFontGUI(WorkMenuExcelPage, "/Root/sPbcOpn/Menu/ToExcel.TPage")
        WorkMenuExcelSlt.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/ToExcel.Slt")
        SetObjFontGUI(WorkMenuExcelSlt, "/Root/sPbcOpn/Menu/ToExcel.Slt")
        WorkMenuPageConfig.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Page.Setting")
        SetObjFontGUI(WorkMenuPageConfig, "/Root/sPbcOpn/Menu/Page.Setting")

    End Sub

    ''' <summary>
    ''' 加载列表
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function loadListView() As Boolean
        ' The "load" image shows while the list is rebuilt and is cleared only after all rows have
        ' been added.
        dataLoadStatus.ImageKey = "load"

        With ListView1
            ' Clear removes the columns as well as the items, so every call rebuilds the headers
            ' from the current field flags.
            .Clear()
            .View = View.Details
            .LabelEdit = False
            .AllowColumnReorder = True '允许拖动
            .CheckBoxes = False
            .FullRowSelect = True '行选定
            .GridLines = True  '显示网格线
            ' Ascending sorting orders items by their Text, which is the Title, so the LastTime
            ' Desc order of the query does not survive in the display.
            .Sorting = Windows.Forms.SortOrder.Ascending '排序

            'ListViewImageList
            Dim ListViewImageList = New ImageList
            ' The image list holds no images; it exists so that its 22-pixel height sets the row
            ' height, and the items' image index 0 only refers into it.
            ListViewImageList.ImageSize = New Size(1, 22) '调整行高
            .SmallImageList = ListViewImageList

            ' Column order here must match the SubItems order in the row loop: each optional
            ' column is added under the same condition as its sub-item, so changing one condition
            ' without the other shifts every later cell into the wrong column.
            Dim AccBankFld As WelmeFen.ShowFldMod.FldAccBankType = Settings.UserSoftConfig.Fld.AccBank
            .Columns.Add("HeaderTitle", GetLanguageData("Caption", "/Root/sFrm/AccBank/Grid/Title"), 250, HorizontalAlignment.Left, 0)
            If AccBankFld.Remark = 1 Then
                .Columns.Add("HeaderRemark", GetLanguageData("Caption", "/Root/sFrm/AccBank/Grid/Remark"), 250, HorizontalAlignment.Left, 0)
            End If
            If AccBankFld.sMoney = 1 Then
                .Columns.Add("HeadersMoney", GetLanguageData("Caption", "/Root/sFrm/AccBank/Grid/sMoney"), 60, HorizontalAlignment.Center, 0)
            End If
            If AccBankFld.zMoney = 1 Then
                .Columns.Add("HeaderzMoney", GetLanguageData("Caption", "/Root/sFrm/AccBank/Grid/zMoney"), 60, HorizontalAlignment.Center, 0)
            End If
            If AccBankFld.IsSSE = 1 Then
                .Columns.Add("HeaderIsSSE", GetLanguageData("Caption", "/Root/sPbcOpn/sData/SSE/IsSSE"), 60, HorizontalAlignment.Center, 0)
            End If
            If AccBankFld.BankKey = 1 Then
                .Columns.Add("HeaderKey", GetLanguageData("Caption", "/Root/sFrm/AccBank/Grid/SNo"), 60, HorizontalAlignment.Center, 0)
            End If
            ' Time and GUID columns need both the global display setting and the per-page field
            ' flag to be 1; VB's And evaluates both sides.
            If Settings.UserSoftSettings.ShowLastTime = 1 And AccBankFld.LastTime = 1 Then
                .Columns.Add("HeaderLastTime", GetLanguageData("t", "/Root/sPbcOpn/sData/Last.LastTime"), 130, HorizontalAlignment.Left, 0)
            End If
            If Settings.UserSoftSettings.ShowAddTime = 1 And AccBankFld.AddTime = 1 Then
                .Columns.Add("HeaderAddTime", GetLanguageData("t", "/Root/sPbcOpn/sData/Add.Time"), 130, HorizontalAlignment.Left, 0)
            End If
            If Settings.UserSoftSettings.ShowGUID = 1 And AccBankFld.GUID = 1 Then
                .Columns.Add("HeaderGUID", "GUID", 200, HorizontalAlignment.Left, "")
            End If

            ' FS lists the same names in the same order as the SELECT, so a field's position in FS
            ' is its index in the row array; for example, Title is 5.
            Dim RsField = "Id,RowGUID,BankKey,PassID,Status,Title,sMoney,zMoney,BankSNo,BankAddress,IsSSE,sseColumn,Remark,AddTime,LastTime"
            Dim FS() As String = Split(RsField, ",")

            ' Only rows whose PassId equals the logged-in user's id are read, newest LastTime
            ' first; rs is indexed as (field, row), and UBound(rs, 2) gives the last row.
            Dim rs As Object = GetRsRows("Select " & RsField & " From AccBank Where PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' order by LastTime Desc")
            ' When the query gives no array, a single placeholder item named Id with text null is
            ' added, with the localized no-data text in the second column.
            If IsArray(rs) Then '有数据
                For i = 0 To UBound(rs, 2)
                    ' Id becomes the item's Tag, and accBankDel later reads it back to build its
                    ' delete query.
                    Dim Id As Long = SysPublic.BitValue(rs(SysPublic.ArrIndex(FS, "Id"), i).ToString)
                    Dim Key As String = SysPublic.ClearNullValue(rs(SysPublic.ArrIndex(FS, "BankKey"), i))
                    Dim Title As String = SysPublic.ClearNullValue(rs(SysPublic.ArrIndex(FS, "Title"), i))
                    Dim Remark As String = SysPublic.xLeft(SysPublic.ClearNullValue(rs(SysPublic.ArrIndex(FS, "Remark"), i)), 100)
                    Dim IsSSE As String = SysPublic.ClearNullValue(rs(SysPublic.ArrIndex(FS, "IsSSE"), i).ToString)
                    Dim sMoney As Double = SysPublic.BitValue(rs(SysPublic.ArrIndex(FS, "sMoney"), i))
                    ' The sign is turned over, so a stored 50 shows as -50 when AccRowZMinus is 1.
                    Dim zMoney As Double = IIf(Settings.UserSoftSettings.AccRowZMinus = 1, -1, 1) * SysPublic.BitValue(rs(SysPublic.ArrIndex(FS, "zMoney"), i))
                    Dim AddTime As String = SysPublic.ClearNullValue(rs(SysPublic.ArrIndex(FS, "AddTime"), i))
                    Dim LastTime As String = SysPublic.ClearNullValue(rs(SysPublic.ArrIndex(FS, "LastTime"), i))
                    Dim RowGUID As String = SysPublic.ClearNullValue(rs(SysPublic.ArrIndex(FS, "RowGUID"), i))

                    ' Key becomes the item's Name, which AccBankInfo uses to look the item up in
                    ' SelectedItems; with duplicate keys, that lookup finds the first match.
                    Dim oneItem As ListViewItem = .Items.Add(Key, Title, 0)
                    oneItem.Tag = Id
                    If AccBankFld.Remark = 1 Then
                        oneItem.SubItems.Add(Remark)
                    End If
                    If AccBankFld.sMoney = 1 Then
                        oneItem.SubItems.Add(sMoney)
                    End If
                    If AccBankFld.zMoney = 1 Then
                        oneItem.SubItems.Add(zMoney)
                    End If
                    If AccBankFld.IsSSE = 1 Then
                        oneItem.SubItems.Add(IsSSETitle(IsSSE))
                    End If
                    If AccBankFld.BankKey = 1 Then
                        oneItem.SubItems.Add(Key)
                    End If
                    If Settings.UserSoftSettings.ShowLastTime = 1 And AccBankFld.LastTime = 1 Then
                        oneItem.SubItems.Add(LastTime)
                    End If
                    If Settings.UserSoftSettings.ShowAddTime = 1 And AccBankFld.AddTime = 1 Then
                        oneItem.SubItems.Add(AddTime)
                    End If
                    If Settings.UserSoftSettings.ShowGUID = 1 And AccBankFld.GUID = 1 Then
                        oneItem.SubItems.Add(RowGUID)
                    End If
                Next
            Else
                Dim oneItem As ListViewItem = .Items.Add("Id", "null", 0)
                oneItem.SubItems.Add(GetLanguageData("text", "/Root/sPbcOpn/sData/noData"))
            End If
        End With

        dataLoadStatus.ImageKey = ""

        ' Always returns True, so a caller cannot use the result to tell an empty list from a
        ' filled one.
        Return True
    End Function

    ''' <summary>
    ''' Double-clicking does the same as the record menu item.
    ''' </summary>
    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        WorkMenuItemRow.PerformClick()
    End Sub


    ''' <summary>
    ''' Keys act only while at least one item is selected: Enter opens the records, and Delete runs
    ''' the same confirmed delete as the menu.
    ''' </summary>
    Private Sub ListView1_KeyUp(sender As Object, e As KeyEventArgs) Handles ListView1.KeyUp
        Dim ThisListView As ListView = sender
        With ThisListView
            If .SelectedItems.Count > 0 Then
                Select Case e.KeyCode
                    Case Keys.Enter '打开详情
                        WorkMenuItemRow.PerformClick()
                    Case Keys.Delete 'Del 删除操作
                        accBankDel()
                End Select
            End If
        End With
    End Sub


    ''' <summary>
    ''' 删除账号
    ''' </summary>
    ''' <remarks></remarks>
    Sub accBankDel()
        ' Reads the selection by tag, so strSlt holds the row Ids joined by commas, for example
        ' 3,7, and is placed directly in the IN list below.
        Dim strSlt = SysListView.ListViewSlt(ListView1, "tag", ",", "")
        If Not SysPublic.IsBlank(strSlt) Then
            ' OkCancel with DefaultButton2 makes Cancel the default, so pressing Enter at the
            ' prompt deletes nothing.
            If MsgBox(GetLanguageData("text", "/Root/sFrm/AccBank/Msg/Del.Confirm"), MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2, GetLanguageData("t", "/Root/sFrm/AccBank/Msg/Del.Confirm")) = MsgBoxResult.Ok Then
                ' The PassId condition limits the delete to the user's own rows; a result of 0
                ' shows the error message and leaves the list unchanged, and the list is changed
                ' only after a non-zero result.
                If PostRsRows("Delete From AccBank Where PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' And id in (" & strSlt & ") ") <> 0 Then
                    With ListView1
                        For Each ThisItem As ListViewItem In .SelectedItems
                            .Items.Remove(ThisItem)
                        Next
                    End With
                    ' The log entry records the same comma-joined Id list that was sent to the
                    ' delete.
                    LogSaveData("Acc.Bank.Del", "Acc.Bank.Del", "", strSlt)
                Else
                    MsgBox(GetLanguageData("text", "/Root/sFrm/AccBank/Msg/Save.Err"), , GetLanguageData("t", "/Root/sFrm/AccBank/Msg/Save.Err"))
                End If
            End If
        End If
        '-
        MenuWork.Hide()
    End Sub

    Private Sub WorkMenuItemInfo_Click(sender As Object, e As EventArgs) Handles WorkMenuItemInfo.Click
        AccBankInfo()
    End Sub

    ''' <summary>
    ''' Opens one edit page per selected key inside a single container form, which is found by the
    ''' Tag Frm_AccBankUpdSpace.
    ''' </summary>
    Sub AccBankInfo()
        '判断选项个数
        Dim strSlt = SysListView.ListViewSlt(ListView1, "key", ",", "")
        If Not SysPublic.IsBlank(strSlt) Then
            '-
            Dim FrmName As String = "Frm_AccBankUpdSpace"
            Dim oneSpace As Object
            ' A container is created and shown under the MDI parent only when none is open;
            ' otherwise the open one is fetched and brought forward, so oneSpace is set in both
            ' branches.
            If Not SysFrm.FrmIsOpen(FrmName, GatherWealthSysPublicNet.FormClass.checkTypeEnum.Tag) Then
                oneSpace = New DataSpace
                With oneSpace
                    .Text = GetLanguageData("frmTUpdate", "/Root/sFrm/AccBank")
                    .Tag = FrmName
                    .MdiParent = sFrame
                    .Show()
                    .BringToFront()
                End With
            Else
                SysFrm.FrmBringToFront(FrmName, GatherWealthSysPublicNet.FormClass.checkTypeEnum.Tag)
                oneSpace = SysFrm.FrmFind(FrmName, GatherWealthSysPublicNet.FormClass.checkTypeEnum.Tag)
            End If
            '-
            Dim ArrKey As Object = Split(strSlt, ",")
            ' Each key gets a child tagged Frm_AccBankUpd_ plus the key, for example
            ' Frm_AccBankUpd_A01; if that child is already open, it is brought forward and its tab
            ' selected rather than opened twice.
            For i = 0 To UBound(ArrKey)
                Dim key As String = Trim(SysPublic.ClearNullValue(ArrKey(i)))
                '-
                Dim FrmNameChild As String = "Frm_AccBankUpd_" & key
                If Not SysFrm.FrmIsOpen(FrmNameChild, GatherWealthSysPublicNet.FormClass.checkTypeEnum.Tag) Then
                    Dim oneAccRowUpd = New AccBankUpd
                    With oneAccRowUpd
                        .TopLevel = False
                        .Dock = DockStyle.Fill '可停靠
                        .AccBankKey = key
                        ' The title comes from the HeaderTitle cell of the selected item whose
                        ' Name equals the key, so it depends on loadListView having set Name to
                        ' BankKey.
                        .Text = ListView1.SelectedItems.Item(key).SubItems(ListView1.Columns.IndexOfKey("HeaderTitle")).Text
                        .Tag = FrmNameChild
                        ' The child keeps a reference to its container, and the container's
                        ' SpaceChildFrmNum goes up by one for every child added here.
                        .SpaceFrm = oneSpace
                        oneSpace.PictureBox1.Controls.Add(oneAccRowUpd)
                        oneSpace.SpaceChildFrmNum = SysPublic.BitValue(oneSpace.SpaceChildFrmNum) + 1
                        '-
                        If .FrmLoad() Then
                            .Show()
                            .BringToFront()
                        End If
                    End With
                Else
                    SysFrm.FrmBringToFront(FrmNameChild, GatherWealthSysPublicNet.FormClass.checkTypeEnum.Tag)
                    ' Selecting the tab by the child's Tag makes an already open page the visible
                    ' one in the container.
                    oneSpace.SelectedPageTabItem(FrmNameChild)
                End If
            Next
        End If
        '-
        MenuWork.Hide()
    End Sub

    '排列
    Private m_SortingColumn As ColumnHeader '排序
    ''' <summary>
    ''' m_SortingColumn is kept on the form between clicks and passed in on every call, giving the
    ''' sort helper the previously sorted column.
    ''' </summary>
    Private Sub ListView1_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListView1.ColumnClick
        ListViewSortOrder(sender, m_SortingColumn, e)
    End Sub

    '账务流水
    Private Sub WorkMenuItemRow_Click(sender As Object, e As EventArgs) Handles WorkMenuItemRow.Click
        '单一银行
        Dim strSlt = SysListView.ListViewSlt(ListView1, "key", ",", "")
        ' Every non-blank selected key opens its own record view.
        Dim ArrKey As String() = Split(strSlt, ",")
        For i = 0 To UBound(ArrKey)
            Dim key As String = Trim(SysPublic.ClearNullValue(ArrKey(i)))
            If Not SysPublic.IsBlank(key) Then
                ' The date window runs from DayInterval days before today up to tomorrow's
                ' midnight; with DayInterval 30 on the 31st, it starts on the 1st. Single quotes
                ' in the key are doubled, so a key like A'1 stays inside its string literal, and
                ' the dates become text in the current culture's format.
                Dim StrSql As String = " AccAccRecord.bankKey = '" & Replace(key, "'", "''") & "'  And (AccAccRecord.AddTime Between '" & DateTime.Now.Date.AddDays(-Settings.UserSoftSettings.DayInterval) & "' And '" & DateTime.Now.Date.AddDays(1) & "') "
                ' The returned object is used at once: its txtBankKey is selected by value to the
                ' same key.
                Dim obj = AccAccRecordGo(StrSql, key)
                '设置数据

                '选择对应银行账号
                SysNet.comboboxSelect(obj.txtBankKey, key, SysPublicNet.GwItemEnum.value)
            End If
        Next
    End Sub

    '账务分析
    Private Sub WorkMenuItemRowAnalyse_Click(sender As Object, e As EventArgs) Handles WorkMenuItemRowAnalyse.Click
        '判断选项个数
        Dim strSlt As String = Trim(SysPublic.ClearNullValue(SysListView.ListViewSlt(ListView1, "key", ",", "")))
        ' Nothing happens when no item is selected.
        If SysPublic.IsBlank(strSlt) Then Exit Sub
        ' Only the first selected key is used, so a selection of A,B opens the analysis for A
        ' alone.
        Dim strKey As Object = Split(strSlt, ",")(0)
        '-
        Dim FrmName As String = "Frm_AccBankItemAnalyse_" & strKey
        ' Each key has at most one analysis form, found by the Tag Frm_AccBankItemAnalyse_ plus
        ' the key.
        If Not SysFrm.FrmIsOpen(FrmName, GatherWealthSysPublicNet.FormClass.checkTypeEnum.Tag) Then
            Dim oneFrm = New AccBankItemAnalyse
            With oneFrm
                .TopLevel = False
                .Dock = DockStyle.Fill '可停靠
                .FormBorderStyle = FormBorderStyle.None
                .bankKey = strKey
                ' The caption is the item's text for that key followed by the localized analysis
                ' suffix.
                .Text = SysListView.ListViewGetData(ListView1, {"Key", Trim(strKey), "", True}, {"text", ""}) & GetLanguageData("Caption", "/Root/sFrm/Analyse")
                .Tag = FrmName
                ' The form is embedded in Panel2 of the SplitContainer on the form found by this
                ' form's ParentForm handle, not in the container that AccBankInfo uses.
                SysFrm.FrmFindHandle(Me.ParentForm.Handle).SplitContainer1.Panel2.Controls.Add(oneFrm)
                .Show()
                .BringToFront()
            End With
        Else
            SysFrm.FrmBringToFront(FrmName, GatherWealthSysPublicNet.FormClass.checkTypeEnum.Tag)
        End If
    End Sub

    '打印
    Private Sub WorkMenuPrintPage_Click(sender As Object, e As EventArgs) Handles WorkMenuPrintPage.Click
        ' Prints every row of the list as a DataTable; the selection variant passes "select"
        ' instead of "all".
        Dim PrintPageRow = SysListView.ListviewToDataTable(ListView1, "all")
        Dim oneData = New GatherWealthSysPublicNet.PrintDataTableClass(PrintPageRow, Application.StartupPath)
        ' Saved print settings under the name AccBank are applied before printing;
        ' WorkMenuPrintSettings edits the same name, so the strings must match.
        PrintDataTableSettingGet(oneData, "AccBank")
        '- 打印
        With oneData
            ' Whether printing skips the dialog comes from the AccRowAddDefaultPrintQuietly
            ' setting.
            .Print(Settings.UserSoftSettings.AccRowAddDefaultPrintQuietly)
        End With
    End Sub
    Private Sub WorkMenuPrintSlt_Click(sender As Object, e As EventArgs) Handles WorkMenuPrintSlt.Click
        ' Same as the whole-page print, but only the selected rows go into the table.
        Dim PrintPageRow = SysListView.ListviewToDataTable(ListView1, "select")
        Dim oneData = New GatherWealthSysPublicNet.PrintDataTableClass(PrintPageRow, Application.StartupPath)
        PrintDataTableSettingGet(oneData, "AccBank")
        '- 打印
        With oneData
            .Print(Settings.UserSoftSettings.AccRowAddDefaultPrintQuietly)
        End With
    End Sub
    Private Sub WorkMenuPrintSettings_Click(sender As Object, e As EventArgs) Handles WorkMenuPrintSettings.Click
        ' Opens the print settings that both print handlers read under the name AccBank.
        PrintDataTableSettingSet(ListView1, "AccBank")
    End Sub

    Private Sub WorkMenuPageConfig_Click(sender As Object, e As EventArgs) Handles WorkMenuPageConfig.Click
        ' Opens the field configuration for the AccBank page, passing this form in.
        PageFldConfigSet("AccBank", Me)
    End Sub

    Private Sub WorkMenuExcelPage_Click(sender As Object, e As EventArgs) Handles WorkMenuExcelPage.Click
        Dim oneClass = New GatherWealthSysPublicNet.DataToExcelClass
        DataToExcelLanguage(oneClass)
        With oneClass
            ' Exports every row; the localized texts are set on the exporter first.
            Dim PrintPageRow As DataTable = SysListView.ListviewToDataTable(ListView1, "all")
            .DataTableToExcel(PrintPageRow)
        End With
    End Sub
    Private Sub WorkMenuExcelSlt_Click(sender As Object, e As EventArgs) Handles WorkMenuExcelSlt.Click
        Dim oneClass = New GatherWealthSysPublicNet.DataToExcelClass
        DataToExcelLanguage(oneClass)
        With oneClass
            ' Exports only the selected rows, with the same localized exporter setup.
            Dim PrintPageRow As DataTable = SysListView.ListviewToDataTable(ListView1, "select")
            .DataTableToExcel(PrintPageRow)
        End With
    End Sub

    ''' <summary>
    ''' Holds the text of the last clicked cell; it stays Nothing until a cell is clicked, and until
    ''' then copy-cell does nothing.
    ''' </summary>
    Dim SltCellTxt '单元格的值
    Private Sub WorkMenuItemCopyCell_Click(sender As Object, e As EventArgs) Handles WorkMenuItemCopyCell.Click
        Dim printTxt As String = SltCellTxt
        If printTxt Is Nothing Then Exit Sub
        Clipboard.SetDataObject(printTxt)
        If Settings.UserSoftSettings.CopyOkMsg = 1 Then
            ' The confirmation shortens text over 100 characters and adds "...", so a
            ' 150-character cell shows its first 100; IIf evaluates both branches, so xLeft runs
            ' even for short text.
            Dim TxtMsg As String = IIf(printTxt.Length > 100, SysPublic.xLeft(printTxt, 100) & "...", printTxt)
            CopyDataMsg(TxtMsg)
        End If
    End Sub
    Private Sub WorkMenuItemCopyRow_Click(sender As Object, e As EventArgs) Handles WorkMenuItemCopyRow.Click
        ' The selected rows are gathered with two spaces and a line holding >>> passed as the
        ' separators.
        Dim ListViewPrintInfo As String = SysListView.ListViewSltRowData(ListView1, Space(2), vbCrLf & ">>>" & vbCrLf)
        Clipboard.SetDataObject(ListViewPrintInfo.ToString)
        If Settings.UserSoftSettings.CopyOkMsg = 1 Then
            Dim TxtMsg As String = IIf(ListViewPrintInfo.Length > 100, SysPublic.xLeft(ListViewPrintInfo, 100) & "...", ListViewPrintInfo)
            CopyDataMsg(TxtMsg)
        End If
    End Sub

    Private Sub ListView1_MouseClick(sender As Object, e As MouseEventArgs) Handles ListView1.MouseClick
        ' A click outside any item makes GetItemAt return Nothing; the failing assignment is then
        ' skipped, and SltCellTxt keeps its previous value.
        On Error Resume Next
        Dim x = e.X
        SltCellTxt = ListView1.GetItemAt(e.X, e.Y).GetSubItemAt(e.X, e.Y).Text
    End Sub

    ''' <summary>
    ''' Same confirmed delete as the Delete key.
    ''' </summary>
    Private Sub WorkMenuItemDel_Click(sender As Object, e As EventArgs) Handles WorkMenuItemDel.Click
        accBankDel()
    End Sub
End Class
