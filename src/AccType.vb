' Shows the account-type records of one kind (chosen by dataAccType) that belong to the logged-in
' user, and lets the user open, analyse, delete, print, export and copy them. Load only sets the
' status bar and localized menu captions; the list stays empty until a caller runs the public
' loadListView. loadListView builds optional columns from the field configuration for that kind
' and fills rows from the AccType table. Each row's item key is its TypeKey and its Tag is its
' numeric Id: delete works from Tags, while detail, open and analyse work from keys. dataAccType
' must be set before loading or using any menu, because it picks the field set, the SQL filter,
' the lookup column and the settings name.
Imports CyteVelSysPublicNet

Public Class AccType
    Inherits System.Windows.Forms.Form
    '账户类型列表；软件类型  dataAccType：inc,outc,handler,paytype,voucher
    Friend dataAccType As String
    ''' <summary>
    ''' Kept across header clicks and passed to ListViewSortOrder on each click; nothing else in
    ''' this form assigns it.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
#Region "load-form"
    ''' <summary>
    ''' Copies the form caption into the status bar and applies language texts; it does not fill the
    ''' list.
    ''' </summary>
    Private Sub AccType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolStripStatusTitle.Text = Me.Text
        StatusStrip1.ImageList = SysLoad.ImageList16
        dataLoadStatus.Text = ""
        LoadFrmLanguage()
    End Sub
    ''' <summary>
    ''' Each menu item takes its caption and its font from the same language path. The method is
    ''' public, so it can be run again to re-apply texts after a language change.
    ''' </summary>
    Public Sub LoadFrmLanguage()
        WorkMenuItemRow.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Data.AccRow")
        SysLanguageNet.SetObjFontGUI(WorkMenuItemRow, "/Root/sPbcOpn/Menu/Data.AccRow")
        WorkMenuItemRowAnalyse.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Data.Analyse")
        SysLanguageNet.SetObjFontGUI(WorkMenuItemRowAnalyse, "/Root/sPbcOpn/Menu/Data.Analyse")
        WorkMenuItemInfo.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Data.Details")
        SysLanguageNet.SetObjFontGUI(WorkMenuItemInfo, "/Root/sPbcOpn/Menu/Data.Details")
        WorkMenuBatch.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Batch")
        SysLanguageNet.SetObjFontGUI(WorkMenuBatch, "/Root/sPbcOpn/Menu/Batch")
        WorkMenuItemDel.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Del")
        SysLanguageNet.SetObjFontGUI(WorkMenuItemDel, "/Root/sPbcOpn/Menu/Del")
        WorkMenuItemCopy.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Copy")
        SysLanguageNet.SetObjFontGUI(WorkMenuItemCopy, "/Root/sPbcOpn/Menu/Copy")
        WorkMenuItemCopyCell.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Copy.Cell")
        SysLanguageNet.SetObjFontGUI(WorkMenuItemCopyCell, "/Root/sPbcOpn/Menu/Copy.Cell")
        WorkMenuItemCopyRow.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Copy.List")
        SysLanguageNet.SetObjFontGUI(WorkMenuItemCopyRow, "/Root/sPbcOpn/Menu/Copy.List")
        WorkMenuPrint.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Print")
        SysLanguageNet.SetObjFontGUI(WorkMenuPrint, "/Root/sPbcOpn/Menu/Print")
        WorkMenuPrintPage.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Print.TPage")
        SysLanguageNet.SetObjFontGUI(WorkMenuPrintPage, "/Root/sPbcOpn/Menu/Print.TPage")
        WorkMenuPrintSlt.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Print.Slt")
        SysLanguageNet.SetObjFontGUI(WorkMenuPrintSlt, "/Root/sPbcOpn/Menu/Print.Slt")
        WorkMenuPrintSettings.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Print.Setting")
        SysLanguageNet.SetObjFontGUI(WorkMenuPrintSettings, "/Root/sPbcOpn/Menu/Print.Setting")
        WorkMenuExcel.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/ToExcel")
        SysLanguageNet.SetObjFontGUI(WorkMenuExcel, "/Root/sPbcOpn/Menu/ToExcel")
        WorkMenuExcelPage.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/ToExcel.TPage")
        SysLanguageNet.SetObjFontGUI(WorkMenuExcelPage, "/Root/sPbcOpn/Menu/ToExcel.TPage")
        WorkMenuExcelSlt.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/ToExcel.Slt")
        SysLanguageNet.SetObjFontGUI(WorkMenuExcelSlt, "/Root/sPbcOpn/Menu/ToExcel.Slt")
        WorkMenuPageConfig.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Page.Setting")
        SysLanguageNet.SetObjFontGUI(WorkMenuPageConfig, "/Root/sPbcOpn/Menu/Page.Setting")
    End Sub
#End Region

#Region "list-view"
    '列表方式显示 20131219
    Public Function loadListView() As Boolean
        ' The "load" status image is shown while the list is rebuilt and is cleared again just
        ' before returning True.
        dataLoadStatus.ImageKey = "load"

        ' Only the five listed kinds assign acfld; any other dataAccType leaves it unassigned, and
        ' every column flag below is then read from that value.
        Dim acfld As ShowFldMod.FldAccTypeType
        Select Case LCase(dataAccType)
            Case "inc"
                acfld = UserSoftConfig.Fld.AccTypeInC
            Case "outc"
                acfld = UserSoftConfig.Fld.AccTypeOutC
            Case "handler"
                acfld = UserSoftConfig.Fld.AccTypeHandler
            Case "paytype"
                acfld = UserSoftConfig.Fld.AccTypePayType
            Case "voucher"
                acfld = UserSoftConfig.Fld.AccTypeVoucher
        End Select


        With ListView1
            .Clear()
            .View = View.Details
            .LabelEdit = False
            .AllowColumnReorder = True
            .CheckBoxes = False
            .FullRowSelect = True
            .GridLines = True    '设置是否文字和栏目间划线
            .Sorting = SortOrder.Ascending
            ' A 1-pixel-wide, 22-pixel-tall image list only raises the row height to 22 pixels
            ' without showing a visible icon.
            Dim imgList As New ImageList
            imgList.ImageSize = New Size(1, 22)
            .SmallImageList = imgList
            ' The Type column is always first; every other column appears only when its flag is 1.
            ' Columns must be added in the same order as the sub-items below, or cells land under
            ' the wrong headers.
            .Columns.Add("HeaderType", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/Grid/Type"), 60, HorizontalAlignment.Center, 0)
            If acfld.Title = 1 Then
                .Columns.Add("HeaderTitle", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/Grid/Title"), 250, HorizontalAlignment.Left, 0)
            End If
            If acfld.Remark = 1 Then
                .Columns.Add("HeaderRemark", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/Grid/Remark"), 250, HorizontalAlignment.Left, 0)
            End If
            If acfld.IsSSE = 1 Then
                .Columns.Add("HeaderIsSSE", SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/sData/SSE/IsSSE"), 60, HorizontalAlignment.Center, 0)
            End If
            ' The LastTime, AddTime and GUID columns need both the user-wide show setting and the
            ' per-kind field flag.
            If UserSoftSettings.ShowLastTime = 1 And acfld.LastTime = 1 Then
                .Columns.Add("HeaderLastTime", SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Last.LastTime"), 130, HorizontalAlignment.Left, 0)
            End If
            If UserSoftSettings.ShowAddTime = 1 And acfld.AddTime = 1 Then
                .Columns.Add("HeaderAddTime", SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Add.Time"), 130, HorizontalAlignment.Left, 0)
            End If
            If acfld.TypeKey = 1 Then
                .Columns.Add("HeaderKey", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/Grid/SNo"), 200, HorizontalAlignment.Left, "")
            End If
            If UserSoftSettings.ShowGUID = 1 And acfld.GUID = 1 Then
                .Columns.Add("HeaderGUID", SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Guid"), 200, HorizontalAlignment.Left, "")
            End If

            ' The same field string both builds the SELECT and, once split, maps names to
            ' positions through ArrIndex; for example "Title" is at index 5. To add a field, put
            ' it here, then read it by name.
            Dim tFld As String = "Id,RowGUID,PassID,TypeKey,Type,Title,Remark,IsSSE,AddTime,LastTime"
            Dim tArrFld() As String = Split(tFld, ",")
            ' Rows are limited to this kind and to the logged-in user's PassId, newest LastTime
            ' first. Sorting set above still reorders items by their text.
            Dim rowObj As Object = GetRsRows("Select " & tFld & " From AccType Where Type='" & SysPublic.SafeRequest(dataAccType, 1, 0) & "' And PassId='" & SysPublic.SafeRequest(CStr(LoginUser.PassID), 1, 0) & "' order by LastTime Desc")
            If IsArray(rowObj) Then
                Dim tColumnMax As Object
                Dim tRowNum As Object
                ' The result is indexed as (field, row), so the upper bound of dimension 2 is the
                ' last row index: three rows give 2, and the loop runs 0 to 2.
                tColumnMax = UBound(rowObj, 2)
                For tRowNum = 0 To tColumnMax
                    Dim idTmp As Long = SysPublic.BitValue(rowObj(SysPublic.ArrIndex(tArrFld, "Id"), tRowNum).ToString)
                    Dim TypeKey As String = SysPublic.ClearNullValue(rowObj(SysPublic.ArrIndex(tArrFld, "TypeKey"), tRowNum))
                    Dim [Type] As String = SysPublic.ClearNullValue(rowObj(SysPublic.ArrIndex(tArrFld, "Type"), tRowNum))
                    Dim Title As String = SysPublic.ClearNullValue(rowObj(SysPublic.ArrIndex(tArrFld, "Title"), tRowNum))
                    ' Remark is cut to its first 100 characters for display only.
                    Dim Remark As String = SysPublic.xLeft(SysPublic.ClearNullValue(rowObj(SysPublic.ArrIndex(tArrFld, "Remark"), tRowNum)), 100)
                    Dim IsSSE As String = SysPublic.ClearNullValue(rowObj(SysPublic.ArrIndex(tArrFld, "IsSSE"), tRowNum).ToString)
                    Dim AddTime As String = SysPublic.ClearNullValue(rowObj(SysPublic.ArrIndex(tArrFld, "AddTime"), tRowNum))
                    Dim LastTime As String = SysPublic.ClearNullValue(rowObj(SysPublic.ArrIndex(tArrFld, "LastTime"), tRowNum))
                    Dim RowGUID As String = SysPublic.ClearNullValue(rowObj(SysPublic.ArrIndex(tArrFld, "RowGUID"), tRowNum))
                    Dim il As ListViewItem
                    ' The item key is TypeKey, which later lookups such as
                    ' SelectedItems.Item(keyCode) rely on; the visible text is the translated
                    ' Type.
                    il = .Items.Add(TypeKey, AccTypeTitle([Type]), 0)
                    ' The numeric Id is kept in Tag so that delete can build an id list from the
                    ' selection.
                    il.Tag = idTmp
                    If acfld.Title = 1 Then
                        il.SubItems.Add(Title)
                    End If
                    If acfld.Remark = 1 Then
                        il.SubItems.Add(Remark)
                    End If
                    If acfld.IsSSE = 1 Then
                        il.SubItems.Add(IsSSETitle(IsSSE))
                    End If
                    If UserSoftSettings.ShowLastTime = 1 And acfld.LastTime = 1 Then
                        il.SubItems.Add(LastTime)
                    End If
                    If UserSoftSettings.ShowAddTime = 1 And acfld.AddTime = 1 Then
                        il.SubItems.Add(AddTime)
                    End If
                    If acfld.TypeKey = 1 Then
                        il.SubItems.Add(TypeKey)
                    End If
                    If UserSoftSettings.ShowGUID = 1 And acfld.GUID = 1 Then
                        il.SubItems.Add(RowGUID)
                    End If
                Next
            Else
                ' With no rows, a single placeholder item with key "Id" and text "null" is added,
                ' its second cell shows the no-data text, and no Tag is set.
                Dim il As ListViewItem
                il = .Items.Add("Id", "null", 0)
                il.SubItems.Add(SysLanguageNet.GetLanguageData("text", "/Root/sPbcOpn/sData/noData"))
            End If
        End With
        dataLoadStatus.ImageKey = ""
        Return True
    End Function

    'List-键值-键入
    Private Sub ListView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyUp
        ' Keys act only when something is selected: Enter reuses the row-detail menu handler and
        ' Delete goes through the confirmed delete.
        With CType(sender, ListView)
            If .SelectedItems.Count > 0 Then
                Select Case e.KeyCode
                    Case Keys.Enter
                        WorkMenuItemRow.PerformClick()
                    Case Keys.Delete
                        accTypeDel()
                End Select
            End If
        End With
    End Sub
    '删除选定(列表)的记录
    Sub accTypeDel()
        ' ListViewSlt with "tag" joins the Ids of the selected rows with commas, for example
        ' "12,15", which becomes the IN list below.
        Dim tSlt As Object = SysListView.ListViewSlt(ListView1, "tag", ",", "")
        If SysPublic.IsBlank(tSlt) Then Exit Sub
        ' The dialog uses OK/Cancel with Cancel as the default button, so pressing Enter alone
        ' does not delete.
        If MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccType/Msg/Del.Confirm"), MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccType/Msg/Del.Confirm")) = MsgBoxResult.Ok Then
            '确定删除 先删除后续，再删除此行
            If PostRsRows("Delete From AccType Where PassId='" & SysPublic.SafeRequest(CStr(LoginUser.PassID), 1, 0) & "' And id in (" & tSlt & ") ") Then
                With ListView1
                    For Each lvRow As ListViewItem In .SelectedItems
                        .Items.Remove(lvRow) '删除当前项
                    Next lvRow
                End With
                ' The log entry names the kind in its action text and records the comma-separated
                ' Id list.
                LogSaveData("Acc.Type.Del", "Acc.Type." & dataAccType & ".Del", "", tSlt)
            Else
                MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccType/Msg/Save.Err"), 0 + 0, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccType/Msg/Save.Err"))
            End If
        End If
        ' The context menu is hidden whether the delete ran, was cancelled or failed.
        MenuWork.Hide()
    End Sub
    Private Sub WorkMenuItemInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuItemInfo.Click
        accTypeInfo()
    End Sub
    '菜单-详细资料
    Sub accTypeInfo()
        ' Editors are opened by TypeKey (item keys), not by Id.
        Dim tSlt As Object = SysListView.ListViewSlt(ListView1, "key", ",", "")
        If SysPublic.IsBlank(tSlt) Then Exit Sub
        '打开数据对话框
        Dim tFrmKey As String = "Frm_AccTypeUpdSpace"
        ' One host window tagged "Frm_AccTypeUpdSpace" is created once as an MDI child of sFrame
        ' and reused on later calls. It is late-bound, so PictureBox1, SpaceChildFrmNum and
        ' SelectedPageTabItem are resolved at run time.
        Dim FrmTmp As Object
        If SysFrm.FrmIsOpen(tFrmKey, 1) = False Then
            FrmTmp = New DataSpace
            With FrmTmp
                .Text = SysLanguageNet.GetLanguageData("frmTManage", "/Root/sFrm/AccType/UpdSpace")
                .Tag = tFrmKey
                .MdiParent = sFrame
                .Show()
                .BringToFront()
            End With
        Else
            SysFrm.FrmBringToFront(tFrmKey, 1)
            FrmTmp = SysFrm.FrmFind(tFrmKey, 1)
        End If
        Dim pArr() As String = Split(tSlt, ",")   '选择的值
        Dim pNum As Integer
        For pNum = 0 To UBound(pArr)
            Dim keyCode As String = Trim(SysPublic.ClearNullValue(pArr(pNum)))
            ' Each key gets its own editor tagged "Frm_AccTypeUpd_" plus the key, so opening the
            ' same key again brings the existing editor forward and selects its tab.
            Dim tForm As String = "Frm_AccTypeUpd_" & keyCode
            If SysFrm.FrmIsOpen(tForm, 1) = False Then
                Dim updFrm As New AccTypeUpd
                With updFrm
                    .TopLevel = False
                    .Dock = DockStyle.Fill
                    .AccTypeKey = keyCode
                    ' The record title is added to the caption only when the Title column is
                    ' shown; otherwise the caption ends with a bare colon.
                    .Text = Me.Text & ":" & If(ListView1.Columns.IndexOfKey("HeaderTitle") >= 0, ListView1.SelectedItems.Item(keyCode).SubItems.Item(ListView1.Columns.IndexOfKey("HeaderTitle")).Text, "")
                    .Tag = tForm
                    .SpaceFrm = FrmTmp
                    FrmTmp.PictureBox1.Controls.Add(updFrm)
                    ' The host's child counter goes up by one for each editor added; BitValue
                    ' converts the current late-bound value before the addition.
                    FrmTmp.SpaceChildFrmNum = SysPublic.BitValue(FrmTmp.SpaceChildFrmNum) + 1
                    ' The editor is shown only when FrmLoad returns True, but by then it has
                    ' already been added to the host and counted.
                    If .FrmLoad Then
                        .Show()
                        .BringToFront()
                    End If
                End With
            Else
                SysFrm.FrmBringToFront(tForm, 1)
                FrmTmp.SelectedPageTabItem(tForm)
            End If
        Next
        MenuWork.Hide()
    End Sub
    'List标题排序
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' Sorting is done entirely by ListViewSortOrder.
        ListviewSorterMod.ListViewSortOrder(sender, m_SortingColumn, e)
    End Sub
#End Region


#Region "relationInfo"
    '双击行 编辑
    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        ' A double-click does the same as Enter: it opens the records for the selected rows.
        WorkMenuItemRow.PerformClick()
    End Sub
    '行明细
    Private Sub WorkMenuItemRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuItemRow.Click
        ' Maps the kind to the AccAccRecord column to filter on; "inc" and "outc" both use
        ' subjectKey.
        Dim tFld As String = ""
        Select Case LCase(dataAccType)
            Case "inc", "outc"
                tFld = "subjectKey"
            Case "handler"
                tFld = "handlerKey"
            Case "paytype"
                tFld = "payTypeKey"
            Case "voucher"
                tFld = "voucherKey"
        End Select
        Dim tSlt As Object = SysListView.ListViewSlt(ListView1, "key", ",", "")
        Dim pArr() As String = Split(tSlt, ",")   '选择的主科目
        Dim pNum As Integer
        For pNum = 0 To UBound(pArr)
            Dim keyCode As String = Trim(SysPublic.ClearNullValue(pArr(pNum)))
            ' An unknown kind leaves tFld blank and blank keys are skipped, so in those cases
            ' nothing opens.
            If Not SysPublic.IsBlank(tFld) And Not SysPublic.IsBlank(keyCode) Then
                ' The filter matches the key column (single quotes doubled) and AddTime from
                ' DayInterval days before today's midnight up to tomorrow's midnight. For example,
                ' DayInterval 7 covers the last seven days plus all of today.
                Dim accObj As Object = AccAccRecordGo(" AccAccRecord." & tFld & " = '" & Replace(keyCode, "'", "''") & "'  And (AccAccRecord.AddTime Between '" & DateAdd("d", (0 - UserSoftSettings.DayInterval), Date.Now.Date) & "' And '" & DateAdd("d", 1, Date.Now.Date) & "') ", keyCode)
                ' After AccAccRecordGo returns the records window, the matching combo box is set
                ' to the same key so that its filter control agrees with the query.
                Select Case LCase(dataAccType)
                    Case "inc", "outc"
                        SysNet.comboboxSelect(accObj.txtsubjectKey, keyCode, SysPublicNet.GwItemEnum.value)
                    Case "handler"
                        SysNet.comboboxSelect(accObj.txthandlerKey, keyCode, SysPublicNet.GwItemEnum.value)
                    Case "paytype"
                        SysNet.comboboxSelect(accObj.txtpayTypeKey, keyCode, SysPublicNet.GwItemEnum.value)
                    Case "voucher"
                        SysNet.comboboxSelect(accObj.txtvoucherKey, keyCode, SysPublicNet.GwItemEnum.value)
                End Select
                '菜单打开的账务
            End If
        Next
    End Sub
    '账务分析-行明细
    Private Sub WorkMenuItemRowAnalyse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuItemRowAnalyse.Click
        ' Only the first selected key is analysed; any further selections are ignored.
        Dim tSlt As String = Trim(SysPublic.ClearNullValue(SysListView.ListViewSlt(ListView1, "key", ",", "")))
        If SysPublic.IsBlank(tSlt) Then Exit Sub
        Dim keyCode As Object = Split(tSlt, ",")(0)   '第一个
        Dim tForm As String = "Frm_AccTypeItemAnalyse_" & keyCode
        If SysFrm.FrmIsOpen(tForm, 1) = False Then
            Dim updFrm As New AccTypeItemAnalyse
            With updFrm
                .TopLevel = False
                .Dock = DockStyle.Fill
                .FormBorderStyle = FormBorderStyle.None
                .dataAccTypeKey = keyCode
                .dataAccType = dataAccType
                ' The caption takes the record's Title cell, found by item key through
                ' ListViewGetData.
                .Text = Me.Text & " " & SysListView.ListViewGetData(ListView1, {"Key", Trim(keyCode), "", True}, New String() {"subItems", "HeaderTitle"}) & " 账务分析"
                .Tag = tForm
                '选项卡
                CObj(SysFrm.FrmFindHandle(CType(Me.ParentForm.Handle, Long))).SplitContainer1.Panel2.Controls.Add(updFrm)
                .Show()
                .BringToFront()
            End With
        Else
            SysFrm.FrmBringToFront(tForm, 1)
        End If
    End Sub
#End Region

#Region "print"
    '打印-当前页
    Private Sub WorkMenuPrintPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuPrintPage.Click
        ' "all" prints every list row and "select" only the selected ones. Both load the print
        ' layout saved under "AccType_" plus the kind, so each kind keeps its own layout.
        Dim tb As PrintDataTableClass = New PrintDataTableClass(SysListView.ListviewToDataTable(ListView1, "all"), Application.StartupPath)
        PrintDataTableSettingGet(tb, "AccType_" & dataAccType)
        With tb
            ' Whether the print dialog is skipped follows the AccRowAddDefaultPrintQuietly user
            ' setting.
            .Print(UserSoftSettings.AccRowAddDefaultPrintQuietly)
        End With
    End Sub
    '打印-所选
    Private Sub WorkMenuPrintSlt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuPrintSlt.Click
        Dim tb As PrintDataTableClass = New PrintDataTableClass(SysListView.ListviewToDataTable(ListView1, "select"), Application.StartupPath)
        PrintDataTableSettingGet(tb, "AccType_" & dataAccType)
        With tb
            .Print(UserSoftSettings.AccRowAddDefaultPrintQuietly)
        End With
    End Sub
    '打印-设置
    Private Sub WorkMenuPrintSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuPrintSettings.Click
        ' Stores the print layout under the same name that the two print handlers read back.
        PrintDataTableSettingSet(ListView1, "AccType_" & dataAccType)
    End Sub
    '页面设置
    Private Sub WorkMenuPageConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuPageConfig.Click
        ' Page field settings use the same per-kind name, with this form passed to the
        ' configuration dialog.
        PageFldConfigSet("AccType_" & dataAccType, Me)
    End Sub
    '导出EXCEL-当前页
    Private Sub WorkMenuExcelPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuExcelPage.Click
        Dim MyDataToExcel As DataToExcelClass = New DataToExcelClass
        ' Language texts are applied to the exporter before the list is exported.
        DataToExcelLanguage(MyDataToExcel)
        MyDataToExcel.DataTableToExcel(SysListView.ListviewToDataTable(ListView1, "all"))
    End Sub

    '导出EXCEL-所选
    Private Sub WorkMenuExcelSlt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuExcelSlt.Click
        Dim MyDataToExcel As DataToExcelClass = New DataToExcelClass
        DataToExcelLanguage(MyDataToExcel)
        ' Same as the full-page export, but only the selected rows are turned into the table.
        MyDataToExcel.DataTableToExcel(SysListView.ListviewToDataTable(ListView1, "select"))
    End Sub

#End Region


#Region "copy"
    '复制列表
    Dim SltCellTxt As Object
    ''' <summary>
    ''' Copies the cell text captured by the most recent click; before any successful click it is
    ''' Nothing and the handler does nothing.
    ''' </summary>
    Private Sub WorkMenuItemCopyCell_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuItemCopyCell.Click
        Dim mStr As String = SltCellTxt
        If mStr Is Nothing Then Exit Sub
        Clipboard.SetDataObject(mStr)
        If UserSoftSettings.CopyOkMsg = 1 Then
            ' The confirmation shows at most 100 characters: a 250-character cell shows its first
            ' 100 characters followed by "...".
            Dim mStrDis As String = IIf(mStr.Length > 100, SysPublic.xLeft(mStr, 100) & "...", mStr)
            CopyDataMsg(mStrDis)
        End If
    End Sub
    Private Sub WorkMenuItemCopyRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuItemCopyRow.Click
        ' Selected rows are joined with two spaces between cells and a line break, ">>>" and
        ' another line break between rows.
        Dim mStr As String = SysListView.ListViewSltRowData(ListView1, Space(2), vbCrLf & ">>>" & vbCrLf)
        Clipboard.SetDataObject(mStr.ToString())
        If UserSoftSettings.CopyOkMsg = 1 Then
            Dim mStrDis As String = IIf(mStr.Length > 100, SysPublic.xLeft(mStr, 100) & "...", mStr)
            CopyDataMsg(mStrDis)
        End If
    End Sub
    '单击 赋值
    Private Sub ListView1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseClick
        ' A click outside any item makes GetItemAt return Nothing; the error is ignored, so
        ' SltCellTxt keeps its previous value.
        On Error Resume Next
        Dim mPNo As Integer = e.X
        SltCellTxt = ListView1.GetItemAt(e.X, e.Y).GetSubItemAt(e.X, e.Y).Text
    End Sub
#End Region

    ''' <summary>
    ''' The menu delete takes the same confirmed path as the Delete key.
    ''' </summary>
    Private Sub WorkMenuItemDel_Click(sender As Object, e As EventArgs) Handles WorkMenuItemDel.Click
        accTypeDel()
    End Sub

End Class
