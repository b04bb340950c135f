Imports PrintDataTable = GatherWealthSysPublicNet.PrintDataTableClass
Imports FormCla = GatherWealthSysPublicNet.FormClass


''' <summary>
''' Form that lists the logged-in user's AccUser records one page at a time in ListView1. From it
''' the user can search, delete, copy, print and export the records, and open the details, ledger,
''' analysis and new-entry windows for the selected rows. Rows are identified in two ways: the
''' ListViewItem key holds UserID and the Tag holds the record Id, and the handlers below depend on
''' which one they read.
''' </summary>
Public Class UserManage
    ''' <summary>
    ''' Header last used for sorting. The form never assigns it itself; it is kept between clicks
    ''' and handed to ListviewSorterMod.ListViewSortOrder each time a column header is clicked.
    ''' </summary>
    Dim m_SortingColumn As ColumnHeader

    ''' <summary>
    ''' Text of the cell last clicked in ListView1, written by ListView1_MouseClick and read by the
    ''' copy-cell handler. It stays Nothing until a cell has been clicked, and in that case
    ''' copy-cell does nothing.
    ''' </summary>
    Dim SltCellTxt As Object

    ''' <summary>
    ''' Load only prepares the controls and the language. It does not call loadListView, so the list
    ''' stays empty until a search, a paging click or Enter in the keyword box runs SearchBin.
    ''' </summary>
    Private Sub Form_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.ToolStripStatusTitle.Text = Me.Text

        ' The list must be filled before SelectedIndex is set, because index 1 exists only after
        ' SchTypeList has added its entries. In the order SchTypeList uses, index 1 is the PetName
        ' entry, so that becomes the default search field.
        Call SchTypeList(Me.txtSchType)
        Me.txtSchType.SelectedIndex = 1

        '分页大小
        Me.txtPageSize.Text = Settings.UserSoftSettings.PageSize

        '系统显示列表的图标 16x16
        Me.StatusStrip1.ImageList = SysLoad.ImageList16
        ' Only the text is cleared here; loadListView later switches this label's ImageKey between
        ' "load" and blank to show progress.
        Me.dataLoadStatus.Text = ""

        ' Captions and fonts are applied after the search list is built. Each control takes its
        ' caption and its font from the same language path, so the two stay consistent.
        Call LoadFrmLanguage()
    End Sub

    '加载窗体语言
    Sub LoadFrmLanguage()
        '搜索
        Me.LabelSchType.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/schType")
        ' The search-type combo and the keyword box take only a font here. The combo's entries
        ' carry their own captions from SchTypeList, and the keyword box holds user input.
        SysLanguageNet.SetObjFontGUI(Me.LabelSchType, "/Root/sPbcOpn/FrmCry/schType")
        SysLanguageNet.SetObjFontGUI(Me.txtSchType, "/Root/sPbcOpn/FrmCry/schType")
        SysLanguageNet.SetObjFontGUI(Me.txtKeyWords, "/Root/sPbcOpn/FrmCry/schKwd")
        Me.btnSearch.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/schBin")
        SysLanguageNet.SetObjFontGUI(Me.btnSearch, "/Root/sPbcOpn/FrmCry/schBin")
        '精确搜索
        Me.txtIsPrecise.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/schPie")
        SysLanguageNet.SetObjFontGUI(Me.txtIsPrecise, "/Root/sPbcOpn/FrmCry/schPie")
        '搜索加密内容
        Me.txtIsEncrypt.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/schSSE")
        SysLanguageNet.SetObjFontGUI(Me.txtIsEncrypt, "/Root/sPbcOpn/FrmCry/schSSE")


        'menu
        Me.WorkMenuItemRow.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Data.AccRow")
        ' Each menu item takes its caption through GetLanguageData("Caption", path) and then its
        ' font through SetObjFontGUI with the same path. A new menu item must repeat both calls
        ' with one shared path.
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuItemRow, "/Root/sPbcOpn/Menu/Data.AccRow")
        Me.WorkMenuItemRowAnalyse.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Data.Analyse")
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuItemRowAnalyse, "/Root/sPbcOpn/Menu/Data.Analyse")
        Me.WorkMenuItemInfo.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Data.Details")
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuItemInfo, "/Root/sPbcOpn/Menu/Data.Details")
        Me.WorkMenuBatch.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Batch") '批量管理
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuBatch, "/Root/sPbcOpn/Menu/Batch")
        Me.WorkMenuItemDel.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Del")
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuItemDel, "/Root/sPbcOpn/Menu/Del")
        'Copy
        Me.WorkMenuItemCopy.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Copy")
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuItemCopy, "/Root/sPbcOpn/Menu/Copy")
        Me.WorkMenuItemCopyCell.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Copy.Cell")
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuItemCopyCell, "/Root/sPbcOpn/Menu/Copy.Cell")
        Me.WorkMenuItemCopyRow.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Copy.List")
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuItemCopyRow, "/Root/sPbcOpn/Menu/Copy.List")
        Me.WorkMenuPrint.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Print")
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuPrint, "/Root/sPbcOpn/Menu/Print")
        Me.WorkMenuPrintPage.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Print.TPage")
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuPrintPage, "/Root/sPbcOpn/Menu/Print.TPage")
        Me.WorkMenuPrintSlt.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Print.Slt")
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuPrintSlt, "/Root/sPbcOpn/Menu/Print.Slt")
        Me.WorkMenuPrintAll.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Print.AllPage")
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuPrintAll, "/Root/sPbcOpn/Menu/Print.AllPage")
        Me.WorkMenuPrintSettings.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Print.Setting")
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuPrintSettings, "/Root/sPbcOpn/Menu/Print.Setting")
        Me.WorkMenuExcel.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/ToExcel")
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuExcel, "/Root/sPbcOpn/Menu/ToExcel")
        Me.WorkMenuExcelPage.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/ToExcel.TPage")
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuExcelPage, "/Root/sPbcOpn/Menu/ToExcel.TPage")
        Me.WorkMenuExcelSlt.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/ToExcel.Slt")
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuExcelSlt, "/Root/sPbcOpn/Menu/ToExcel.Slt")
        Me.WorkMenuExcelAll.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/ToExcel.AllPage")
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuExcelAll, "/Root/sPbcOpn/Menu/ToExcel.AllPage")
        Me.WorkMenuPageConfig.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Page.Setting")
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuPageConfig, "/Root/sPbcOpn/Menu/Page.Setting")

        '添加账务
        Me.WorkMenuAddRow.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/Menu/AddAccRow")
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuAddRow, "/Root/sPbcOpn/Menu/AddAccRow")
        ' The four add-entry items read their captions from the entry-type paths under
        ' /Root/sFrm/Acc.mType rather than from the menu paths. The menu therefore shows the same
        ' labels as the entry types, and the type codes passed by their click handlers match these
        ' four items.
        Me.WorkMenuAddRowYS.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.y/mType.y.1")
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuAddRowYS, "/Root/sFrm/Acc.mType/mType.y/mType.y.1")
        Me.WorkMenuAddRowYZ.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.y/mType.y.2")
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuAddRowYZ, "/Root/sFrm/Acc.mType/mType.y/mType.y.2")
        Me.WorkMenuAddRowS.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.s/mType.s.1")
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuAddRowS, "/Root/sFrm/Acc.mType/mType.s/mType.s.1")
        Me.WorkMenuAddRowZ.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.s/mType.s.2")
        SysLanguageNet.SetObjFontGUI(Me.WorkMenuAddRowZ, "/Root/sFrm/Acc.mType/mType.s/mType.s.2")

        '分页控件语言
        Me.LabelPageSize.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmPage/FrmPage/Page.6")
        ' The page-size box uses the label's language path for its font, so the label and the
        ' number it describes look alike.
        SysLanguageNet.SetObjFontGUI(Me.LabelPageSize, "/Root/sPbcOpn/FrmPage/FrmPage/Page.6")
        SysLanguageNet.SetObjFontGUI(Me.txtPageSize, "/Root/sPbcOpn/FrmPage/FrmPage/Page.6")

        Me.LinkLabelPageP.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmPage/FrmPage/Page.1")
        SysLanguageNet.SetObjFontGUI(Me.LinkLabelPageP, "/Root/sPbcOpn/FrmPage/FrmPage/Page.1")
        Me.LinkLabelPageN.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmPage/FrmPage/Page.2")
        SysLanguageNet.SetObjFontGUI(Me.LinkLabelPageN, "/Root/sPbcOpn/FrmPage/FrmPage/Page.2")
        ' The page-number box gets only a font, because its text is the current page number that
        ' the paging handlers read and write.
        SysLanguageNet.SetObjFontGUI(Me.txtPage, "/Root/sPbcOpn/FrmPage/FrmPage/Page.4")
    End Sub

    ''' <summary>
    ''' Adds one GwItem per searchable field to the Items collection of any combo-like object, using
    ''' late binding through Object. The second argument of each GwItem is a column name from
    ''' loadListView's field list, and SearchBin puts it into the filter text. The order of the Add
    ''' calls sets the indexes, and Form_Load relies on index 1. The function returns no value.
    ''' </summary>
    Function SchTypeList(ByRef obj As Object)
        With obj
            ''序列 
            .Items.Add(New GwItem(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/UserID"), "UserID", "", "", ""))
            .Items.Add(New GwItem(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/PetName"), "PetName", "", "", ""))
            .Items.Add(New GwItem(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/sTips"), "sTips", "", "", ""))
            .Items.Add(New GwItem(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/IDCardName"), "IDCardName", "", "", ""))
            ' The caption key (Mail) and the column name (UserMail) differ here and in the entries
            ' that follow. The column name is what SearchBin lower-cases and compares against its
            ' list of encrypted fields.
            .Items.Add(New GwItem(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Mail"), "UserMail", "", "", ""))
            .Items.Add(New GwItem(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Mobile"), "UserMobile", "", "", ""))
            .Items.Add(New GwItem(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Tel"), "UserTel", "", "", ""))
            .Items.Add(New GwItem(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Fax"), "UserFax", "", "", ""))
            .Items.Add(New GwItem(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/QQ"), "UserQQ", "", "", ""))
            .Items.Add(New GwItem(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/WangWang"), "UserWangWang", "", "", ""))
            .Items.Add(New GwItem(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Address"), "Address", "", "", ""))
            .Items.Add(New GwItem(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Remark"), "Remark", "", "", ""))
            .Items.Add(New GwItem(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Star"), "UserStar", "", "", ""))
            .Items.Add(New GwItem(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Birthday"), "Birthday", "", "", ""))
            .Items.Add(New GwItem(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Sex"), "Sex", "", "", ""))
            .Items.Add(New GwItem(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/SysRemark"), "SysRemark", "", "", ""))
        End With
    End Function

    ''' <summary>
    ''' Rebuilds ListView1, or another list passed in, from scratch: first the columns from the
    ''' field flags, then one page of rows from DataPageList. ePage is zero-based; SearchBin passes
    ''' the 1-based page box minus one. QTrem is an extra condition joined to the owner filter.
    ''' toViewListView is only passed through to DataPageList. Every path ends by returning True.
    ''' </summary>
    Function loadListView(ByRef ListViewObj As ListView, Optional ByVal QTrem As String = "", Optional ByVal ePage As Integer = 0, Optional ByVal ePageSize As Integer = 0, Optional ByVal toViewListView As Integer = 0) As Boolean
        ' A page size of 0 means "use the configured default", so callers may omit it.
        If ePageSize = 0 Then ePageSize = IIf(ePageSize = 0, Settings.UserSoftSettings.PageSize, ePageSize)
        Me.dataLoadStatus.ImageKey = "load" '开始加载

        ' A blank condition leaves only the owner filter; otherwise " And " is placed in front of
        ' it. For example, "PetName like '%ab%'" becomes " And PetName like '%ab%'", and the where
        ' text becomes "PassId='…' And PetName like '%ab%'".
        QTrem = IIf(SysPublic.IsBlank(QTrem), "", " And " & QTrem)

        With ListViewObj
            ' Clear removes the columns as well as the rows. That is why the columns are rebuilt
            ' below on every call, and why a change to the field flags shows up on the next load.
            .Clear()                   '清除于ListView控件相关的所有资料
            .View = View.Details       '对ListView控件进行明细设置
            .LabelEdit = False         '设置标题是否可编辑
            .AllowColumnReorder = True '可以对ListView表头进行顺序反转
            .CheckBoxes = False        '指定每行前是否有复选框 
            .FullRowSelect = True      '指定是否选定了所有行 
            .GridLines = True          '设置是否显示网格线 

            ' A new 23x23 image list is created on each load. Face pictures are added to it later
            ' under keys of the form "img"&UserID.
            Dim img As New ImageList
            img.ImageSize = New Size(23, 23)
            .SmallImageList = img

            ' Each flag in nowUserMange equal to 1 adds one column. The same flags are checked
            ' again when the rows are filled, and the two checks must stay identical so that
            ' IndexOfKey finds the column.
            Dim nowUserMange As ShowFldMod.FldUserType = Settings.UserSoftConfig.Fld.UserMange
            ' The photo column is always added first, with width 0 when faces are switched off.
            ' Column 0 is where the item itself shows, with its image and its empty text, so it
            ' has to exist even when it is hidden.
            .Columns.Add("HeaderPhoto", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Face"), IIf(nowUserMange.Photo = 1, 25, 0), HorizontalAlignment.Center, "")


            '开始列序
            If nowUserMange.UserID = 1 Then
                ' The order of these Add calls sets the order the columns appear in. Cells are
                ' later placed through IndexOfKey, so the fill code does not need to follow this
                ' order.
                .Columns.Add("HeaderUserID", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/UserID"), 60, HorizontalAlignment.Left, "")
            End If
            If nowUserMange.PetName = 1 Then
                .Columns.Add("HeaderPetName", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/PetName"), 150, HorizontalAlignment.Left, "")
            End If
            If nowUserMange.Tips = 1 Then
                .Columns.Add("HeadersTips", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/sTips"), 200, HorizontalAlignment.Left, "")
            End If
            If nowUserMange.IDCardName = 1 Then
                .Columns.Add("HeaderIDCardName", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/IDCardName"), 150, HorizontalAlignment.Left, "")
            End If
            If nowUserMange.Mobile = 1 Then
                .Columns.Add("HeaderUserMobile", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Mobile"), 100, HorizontalAlignment.Left, "")
            End If
            If nowUserMange.Tel = 1 Then
                .Columns.Add("HeaderUserTel", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Tel"), 100, HorizontalAlignment.Left, "")
            End If
            If nowUserMange.Fax = 1 Then
                .Columns.Add("HeaderUserFax", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Fax"), 100, HorizontalAlignment.Left, "")
            End If
            If nowUserMange.QQ = 1 Then
                .Columns.Add("HeaderUserQQ", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/QQ"), 100, HorizontalAlignment.Left, "")
            End If
            If nowUserMange.WangWang = 1 Then
                .Columns.Add("HeaderUserWangWang", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/WangWang"), 100, HorizontalAlignment.Left, "")
            End If
            If nowUserMange.UserStar = 1 Then
                .Columns.Add("HeaderUserStar", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Star"), 40, HorizontalAlignment.Left, "")
            End If
            If nowUserMange.Sex = 1 Then
                .Columns.Add("HeaderSex", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Sex"), 40, HorizontalAlignment.Left, "")
            End If
            If nowUserMange.eMail = 1 Then
                .Columns.Add("HeaderUserMail", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Mail"), 120, HorizontalAlignment.Left, "")
            End If
            If nowUserMange.Address = 1 Then
                .Columns.Add("HeaderAddress", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Address"), 200, HorizontalAlignment.Left, "")
            End If
            If nowUserMange.Remark = 1 Then
                .Columns.Add("HeaderRemark", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Remark"), 200, HorizontalAlignment.Left, "")
            End If
            If nowUserMange.Birthday = 1 Then
                .Columns.Add("HeaderBirthday", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Birthday"), 80, HorizontalAlignment.Left, "")
            End If
            If Settings.UserSoftSettings.ShowLastTime = 1 And nowUserMange.LastTime = 1 Then
                ' This column needs both the global ShowLastTime setting and this form's LastTime
                ' flag. The fill step tests the same pair, and it would fail to find the column if
                ' only one of the two tests changed.
                .Columns.Add("HeaderLastTime", SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Last.LastTime"), 120, HorizontalAlignment.Left, "") '最后交易时间
            End If
            If Settings.UserSoftSettings.ShowAddTime = 1 And nowUserMange.AddTime = 1 Then
                .Columns.Add("HeaderAddTime", SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Add.Time"), 120, HorizontalAlignment.Left, "")
            End If
            If nowUserMange.GUserID = 1 Then
                .Columns.Add("HeaderGUserID", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/GUserID"), 80, HorizontalAlignment.Left, "")
            End If
            If nowUserMange.UnitPrice = 1 Then
                .Columns.Add("HeaderUnitPrice", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/UnitPrice"), 80, HorizontalAlignment.Left, "")
            End If
            If nowUserMange.SysRemark = 1 Then
                .Columns.Add("HeaderSysRemark", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/SysRemark"), 200, HorizontalAlignment.Left, "")
            End If
            If nowUserMange.IsSSE = 1 Then
                .Columns.Add("HeaderIsSSE", SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/sData/SSE/IsSSE"), 60, HorizontalAlignment.Center, 0)
            End If

            ' Like LastTime and AddTime, the GUID column depends on a global setting and a
            ' per-form flag together.
            If Settings.UserSoftSettings.ShowGUID = 1 And nowUserMange.GUID = 1 Then
                .Columns.Add("HeaderGUID", SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Guid"), 200, HorizontalAlignment.Left, "")
            End If

            ' The list serves both as the column list sent to DataPageList and as a lookup table.
            ' ArrIndex turns a field name into its position in the first dimension of dataList. A
            ' new field must be added to this string before it can be read below.
            Dim sqlFld As String = "Id,RowGUID,GUserID,PassID,UserID,Sex,IsSSE,UserStar,Birthday,PetName,UserFace,sTips,IDCardName,UserMail,UserMobile,UserTel,UserFax,UserQQ,UserWangWang,Address,UnitPrice,AddTime,LastTime,Remark,SysRemark"
            Dim arrField() As String = Split(sqlFld, ",")
            'api分页原生态读取。
            Dim dataList = DataPageList("AccUser", "UserID", sqlFld, ePageSize, SysPublic.BitValue(ePage), "PassId='" & SysPublic.SafeRequest(Settings.LoginUser.PassID, 1, 0) & "'" & QTrem, "", "LastTime Desc", 0, toViewListView)
            ' The result is used as a two-dimensional array indexed [field, row]. Any result that
            ' is not an array takes the "no data" branch at the end.
            If IsArray(dataList) Then
                ' UBound over dimension 2 gives the last row index. For example, a page of 20 rows
                ' gives 19, and the loop runs from 0 to 19.
                Dim ubx = UBound(dataList, 2)
                Dim intI = 0
                For intI = 0 To ubx Step 1

                    Dim accId As Long
                    ' The record Id is later stored in the row's Tag, and UserDel builds its
                    ' delete list from these Tags.
                    accId = SysPublic.BitValue(dataList(SysPublic.ArrIndex(arrField, "Id"), intI).ToString)

                    Dim temp_IsSSE As Integer
                    temp_IsSSE = SysPublic.BitValue(dataList(SysPublic.ArrIndex(arrField, "IsSSE"), intI).ToString)

                    Dim UserID As String
                    ' UserID becomes the item key. It is what ListViewSlt returns for "key", and
                    ' it is what Items.Item(...) looks up in the detail, ledger, analysis and
                    ' new-entry handlers.
                    UserID = SysPublic.BitValue(dataList(SysPublic.ArrIndex(arrField, "UserID"), intI).ToString)

                    Dim sex As Integer
                    sex = SysPublic.BitValue(dataList(SysPublic.ArrIndex(arrField, "Sex"), intI).ToString)

                    Dim UserStar As Integer
                    UserStar = SysPublic.BitValue(dataList(SysPublic.ArrIndex(arrField, "UserStar"), intI).ToString)

                    Dim temp_Birthday As String
                    ' Text fields pass through ClearNullValue, while Id, IsSSE, UserID, Sex and
                    ' UserStar pass through BitValue.
                    temp_Birthday = SysPublic.ClearNullValue(dataList(SysPublic.ArrIndex(arrField, "Birthday"), intI))

                    Dim PetName As String
                    PetName = SysPublic.ClearNullValue(dataList(SysPublic.ArrIndex(arrField, "PetName"), intI))

                    Dim temp_UserFace As String
                    temp_UserFace = SysPublic.ClearNullValue(dataList(SysPublic.ArrIndex(arrField, "UserFace"), intI))

                    Dim temp_sTips As String
                    temp_sTips = SysPublic.ClearNullValue(dataList(SysPublic.ArrIndex(arrField, "sTips"), intI))

                    Dim IDCardName As String
                    IDCardName = SysPublic.ClearNullValue(dataList(SysPublic.ArrIndex(arrField, "IDCardName"), intI))

                    Dim temp_UserMail As String
                    temp_UserMail = SysPublic.ClearNullValue(dataList(SysPublic.ArrIndex(arrField, "UserMail"), intI))

                    Dim temp_UserMobile As String
                    temp_UserMobile = SysPublic.ClearNullValue(dataList(SysPublic.ArrIndex(arrField, "UserMobile"), intI))

                    Dim temp_UserTel As String
                    temp_UserTel = SysPublic.ClearNullValue(dataList(SysPublic.ArrIndex(arrField, "UserTel"), intI))

                    Dim temp_UserFax As String
                    temp_UserFax = SysPublic.ClearNullValue(dataList(SysPublic.ArrIndex(arrField, "UserFax"), intI))

                    Dim temp_UserQQ As String
                    temp_UserQQ = SysPublic.ClearNullValue(dataList(SysPublic.ArrIndex(arrField, "UserQQ"), intI))

                    Dim temp_UserWangWang As String
                    temp_UserWangWang = SysPublic.ClearNullValue(dataList(SysPublic.ArrIndex(arrField, "UserWangWang"), intI))

                    Dim temp_Address As String
                    temp_Address = SysPublic.ClearNullValue(dataList(SysPublic.ArrIndex(arrField, "Address"), intI))

                    Dim temp_Remark As String
                    temp_Remark = SysPublic.ClearNullValue(dataList(SysPublic.ArrIndex(arrField, "Remark"), intI))

                    Dim temp_AddTime As String
                    temp_AddTime = SysPublic.ClearNullValue(dataList(SysPublic.ArrIndex(arrField, "AddTime"), intI))

                    Dim temp_LastTime As String
                    temp_LastTime = SysPublic.ClearNullValue(dataList(SysPublic.ArrIndex(arrField, "LastTime"), intI))

                    Dim temp_GUserID As String
                    temp_GUserID = SysPublic.ClearNullValue(dataList(SysPublic.ArrIndex(arrField, "GUserID"), intI).ToString)

                    Dim temp_UnitPrice As String
                    temp_UnitPrice = SysPublic.ClearNullValue(dataList(SysPublic.ArrIndex(arrField, "UnitPrice"), intI))

                    Dim temp_SysRemark As String
                    temp_SysRemark = SysPublic.ClearNullValue(dataList(SysPublic.ArrIndex(arrField, "SysRemark"), intI))

                    ' RowGUID is read under that name but shown in the "HeaderGUID" column.
                    Dim temp_GUID As String = SysPublic.ClearNullValue(dataList(SysPublic.ArrIndex(arrField, "RowGUID"), intI))
                    ' This overload takes the key, the text and the image index. The key is UserID
                    ' and the text is blank, so column 0 shows only the face image.
                    Dim lvItem = .Items.Add(UserID, "", 0) '添加行
                    ' UserDel reads the Id from the Tag, so the delete works on primary keys, not
                    ' on UserIDs.
                    lvItem.Tag = accId '关联ID

                    Dim jjx = 0
                    ' This adds Columns.Count + 1 empty cells. Together with the item's own first
                    ' cell, that covers every column index, so the SubItems(IndexOfKey(...))
                    ' assignments below never go out of range.
                    For jjx = 0 To .Columns.Count
                        lvItem.SubItems.Add("")
                    Next

                    '加密字段反解密
                    If temp_IsSSE = 1 Then
                        ' Rows marked IsSSE = 1 are decrypted only when checkDataSeeKey returns
                        ' True. Otherwise the stored text is shown unchanged. The ten fields
                        ' decrypted here are the same ten that SearchBin treats as encrypted, and
                        ' the two lists must be kept in step.
                        If MainMod.checkDataSeeKey() = True Then
                            ' Each value is decrypted with the logged-in user's sseKey and then
                            ' passed through FilterStrNull before it is displayed.
                            temp_sTips = SysPublic.FilterStrNull(SysSecret.DeStrKey(256, 256, Settings.LoginUser.sseKey, temp_sTips), True, False)
                            IDCardName = SysPublic.FilterStrNull(SysSecret.DeStrKey(256, 256, Settings.LoginUser.sseKey, IDCardName), True, False)
                            temp_UserMail = SysPublic.FilterStrNull(SysSecret.DeStrKey(256, 256, Settings.LoginUser.sseKey, temp_UserMail), True, False)
                            temp_UserMobile = SysPublic.FilterStrNull(SysSecret.DeStrKey(256, 256, Settings.LoginUser.sseKey, temp_UserMobile), True, False)
                            temp_UserTel = SysPublic.FilterStrNull(SysSecret.DeStrKey(256, 256, Settings.LoginUser.sseKey, temp_UserTel), True, False)
                            temp_UserFax = SysPublic.FilterStrNull(SysSecret.DeStrKey(256, 256, Settings.LoginUser.sseKey, temp_UserFax), True, False)
                            temp_UserQQ = SysPublic.FilterStrNull(SysSecret.DeStrKey(256, 256, Settings.LoginUser.sseKey, temp_UserQQ), True, False)
                            temp_UserWangWang = SysPublic.FilterStrNull(SysSecret.DeStrKey(256, 256, Settings.LoginUser.sseKey, temp_UserWangWang), True, False)
                            temp_Address = SysPublic.FilterStrNull(SysSecret.DeStrKey(256, 256, Settings.LoginUser.sseKey, temp_Address), True, False)
                            temp_Remark = SysPublic.FilterStrNull(SysSecret.DeStrKey(256, 256, Settings.LoginUser.sseKey, temp_Remark), True, False)
                        End If
                    End If
                    If nowUserMange.UserID = 1 Then
                        lvItem.SubItems(.Columns.IndexOfKey("HeaderUserID")).Text = UserID
                    End If
                    If nowUserMange.Sex = 1 Then
                        ' The cell shows SexT's text for the code, and the raw code is kept in the
                        ' cell's Tag so it can still be read as a number.
                        lvItem.SubItems(.Columns.IndexOfKey("HeaderSex")).Text = MainMod.SexT(sex)
                        lvItem.SubItems(.Columns.IndexOfKey("HeaderSex")).Tag = sex
                    End If

                    If nowUserMange.UserStar = 1 Then
                        lvItem.SubItems(.Columns.IndexOfKey("HeaderUserStar")).Text = UserStar
                    End If
                    If nowUserMange.PetName = 1 Then
                        lvItem.SubItems(.Columns.IndexOfKey("HeaderPetName")).Text = PetName
                    End If
                    If nowUserMange.Tips = 1 Then
                        lvItem.SubItems(.Columns.IndexOfKey("HeadersTips")).Text = temp_sTips
                    End If
                    If nowUserMange.IDCardName = 1 Then
                        lvItem.SubItems(.Columns.IndexOfKey("HeaderIDCardName")).Text = IDCardName
                    End If
                    If nowUserMange.eMail = 1 Then
                        lvItem.SubItems(.Columns.IndexOfKey("HeaderUserMail")).Text = temp_UserMail
                    End If
                    If nowUserMange.Mobile = 1 Then
                        lvItem.SubItems(.Columns.IndexOfKey("HeaderUserMobile")).Text = temp_UserMobile
                    End If
                    If nowUserMange.Tel = 1 Then
                        lvItem.SubItems(.Columns.IndexOfKey("HeaderUserTel")).Text = temp_UserTel
                    End If
                    If nowUserMange.Fax = 1 Then
                        lvItem.SubItems(.Columns.IndexOfKey("HeaderUserFax")).Text = temp_UserFax
                    End If
                    If nowUserMange.QQ = 1 Then
                        lvItem.SubItems(.Columns.IndexOfKey("HeaderUserQQ")).Text = temp_UserQQ
                    End If
                    If nowUserMange.WangWang = 1 Then
                        lvItem.SubItems(.Columns.IndexOfKey("HeaderUserWangWang")).Text = temp_UserWangWang
                    End If
                    If nowUserMange.Address = 1 Then
                        lvItem.SubItems(.Columns.IndexOfKey("HeaderAddress")).Text = temp_Address
                    End If
                    If nowUserMange.Remark = 1 Then
                        lvItem.SubItems(.Columns.IndexOfKey("HeaderRemark")).Text = temp_Remark
                    End If
                    If nowUserMange.Birthday = 1 Then
                        lvItem.SubItems(.Columns.IndexOfKey("HeaderBirthday")).Text = temp_Birthday
                    End If
                    If Settings.UserSoftSettings.ShowLastTime = 1 And nowUserMange.LastTime = 1 Then
                        lvItem.SubItems(.Columns.IndexOfKey("HeaderLastTime")).Text = temp_LastTime
                    End If
                    If Settings.UserSoftSettings.ShowAddTime = 1 And nowUserMange.AddTime = 1 Then
                        lvItem.SubItems(.Columns.IndexOfKey("HeaderAddTime")).Text = temp_AddTime
                    End If
                    If nowUserMange.GUserID = 1 Then
                        lvItem.SubItems(.Columns.IndexOfKey("HeaderGUserID")).Text = temp_GUserID
                    End If
                    If nowUserMange.UnitPrice = 1 Then
                        lvItem.SubItems(.Columns.IndexOfKey("HeaderUnitPrice")).Text = temp_UnitPrice
                    End If
                    If nowUserMange.SysRemark = 1 Then
                        lvItem.SubItems(.Columns.IndexOfKey("HeaderSysRemark")).Text = temp_SysRemark
                    End If
                    If nowUserMange.IsSSE = 1 Then
                        ' The raw 0/1 flag is turned into display text by IsSSETitle.
                        lvItem.SubItems(.Columns.IndexOfKey("HeaderIsSSE")).Text = MainMod.IsSSETitle(temp_IsSSE)
                    End If
                    If Settings.UserSoftSettings.ShowGUID = 1 And nowUserMange.GUID = 1 Then
                        lvItem.SubItems(.Columns.IndexOfKey("HeaderGUID")).Text = temp_GUID
                    End If


                    ' An empty face value or "def" leaves the row without an image key. Any other
                    ' value is treated as a path appended directly to StartupPath, so a stored
                    ' value must begin with a path separator to form a valid path.
                    Select Case LCase(temp_UserFace)

                        Case "", "def" '加载默认图片
                            lvItem.ImageKey = ""
                        Case Else
                            ' From here to the end of the method, a failing statement is skipped.
                            ' An unreadable or invalid image file therefore leaves that row
                            ' without a picture instead of stopping the load.
                            On Error Resume Next
                            Dim isFaceFile As String '文件名
                            isFaceFile = Application.StartupPath & temp_UserFace
                            If SysPublic.FileIsExist(CObj(isFaceFile)) = True Then '文件存在
                                ' The file is read into memory first and the Image is built from a
                                ' MemoryStream, so the image does not hold the file open the way
                                ' Image.FromFile does.
                                Dim bigimg As Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(isFaceFile)))
                                ' The image key is built from UserID, the same value as the row
                                ' key, so each row points at its own picture in this load's image
                                ' list.
                                img.Images.Add("img" & UserID, bigimg)
                                lvItem.ImageKey = "img" & UserID
                            End If
                    End Select

                Next
            Else
                Dim strLvItem As ListViewItem
                ' Placeholder row for an empty result. Its key is the literal "Id" and its Tag is
                ' unset, and the "no data" text sits in the second column.
                strLvItem = .Items.Add("Id", "null", 0)
                strLvItem.SubItems.Add(SysLanguageNet.GetLanguageData("text", "/Root/sPbcOpn/sData/noData"))
            End If

        End With

        ' Clears the "load" icon set at the start, which marks the end of loading.
        Me.dataLoadStatus.ImageKey = ""
        Return True
    End Function

    ''' <summary>
    ''' Keys act only when at least one row is selected. Enter does the same as double-click (opens
    ''' the ledger), and Delete runs the same path as the Delete menu item.
    ''' </summary>
    Private Sub ListView1_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyUp
        Dim mLv As ListView
        mLv = CType(sender, ListView)
        With mLv
            If .SelectedItems.Count > 0 Then
                Select Case e.KeyCode
                    Case Keys.Enter
                        Me.WorkMenuItemRow.PerformClick()
                    Case Keys.Delete
                        Call UserDel()
                End Select
            End If
        End With
    End Sub

    ''' <summary>
    ''' Deletes the selected records. ListViewSlt with "tag" joins the Ids, so selecting Ids 5 and 9
    ''' gives "5,9" and the statement "... And id in (5,9)". Cancel is the default button. The rows
    ''' leave the list, and the log is written, only when PostRsRows returns a non-zero result;
    ''' otherwise an error message is shown.
    ''' </summary>
    Sub UserDel()
        '执行删除操作
        Dim v = SysListView.ListViewSlt(Me.ListView1, "tag", ",", "")
        If SysPublic.IsBlank(v) = False AndAlso MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccUser/Msg/Del.Confirm"), vbOKCancel + vbDefaultButton2, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccUser/Msg/Del.Confirm")) = vbOK Then
            ' The PassId condition means a delete can only touch records that belong to the
            ' logged-in user, whatever Ids were collected.
            If PostRsRows("Delete From AccUser Where PassId='" & SysPublic.SafeRequest(Settings.LoginUser.PassID, 1, 0) & "' And id in (" & v & ") ") <> 0 Then
                With ListView1
                    For Each mItem As ListViewItem In .SelectedItems
                        .Items.Remove(mItem)
                    Next
                End With
                ' The log entry receives the same comma-separated Id list that was used in the
                ' delete.
                Call LogSaveData("User.Del", "User.Del", "", v)
            Else
                MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccUser/Msg/Save.Err"), , SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccUser/Msg/Save.Err"))
            End If
        End If
        ' The context menu is hidden whether or not anything was deleted.
        Me.MenuWork.Hide()
    End Sub


    '详细资料
    Private Sub WorkMenuItemInfo_Click(sender As Object, e As EventArgs) Handles WorkMenuItemInfo.Click
        Call UserInfo()
    End Sub

    '用户详细资料
    Sub UserInfo()
        ' Passes the keys (UserIDs) of the selected rows, comma-joined and trimmed, and uses
        ' ListView1 as the source of the window titles.
        Call ShowUserInfo(Trim(SysPublic.ClearNullValue(SysListView.ListViewSlt(Me.ListView1, "key", ",", ""))), Me.ListView1)
    End Sub

    '显示用户详细资料
    Public Sub ShowUserInfo(ByVal sltList As String, ByRef eObj As Object, Optional ByVal frmTitle As String = "")
        ' Makes sure one host window tagged "Frm_UserUpdSpace" exists, creating it as an MDI child
        ' of sFrame if needed. It then embeds one UserUpd per UserID into the host's PictureBox1,
        ' or selects that user's tab if it is already open. A blank list does nothing except hide
        ' the menu.
        If SysPublic.IsBlank(sltList) = False Then
            Dim ssform As String = "Frm_UserUpdSpace"
            Dim frmObj As Object
            ' Windows are found by their Tag string, not by their type. The Tag set on the new
            ' host must equal ssform, or the next call would create a second host.
            If SysFrm.FrmIsOpen(ssform, FormCla.checkTypeEnum.Tag) = False Then
                frmObj = New DataSpace()
                With frmObj
                    .Text = SysLanguageNet.GetLanguageData("frmTUpdate", "/Root/sFrm/AccUser")
                    .Tag = ssform
                    .MdiParent = sFrame
                    .Show()
                    .BringToFront()
                End With
            Else
                SysFrm.FrmBringToFront(ssform, FormCla.checkTypeEnum.Tag)
                frmObj = SysFrm.FrmFind(ssform, FormCla.checkTypeEnum.Tag)
            End If

            Dim sltList1 = Split(sltList, ",")
            Dim i As Integer
            Dim tagFormUnID As String
            Dim tagFormUnTitle As String
            Dim tagFormFile As String
            For i = 0 To UBound(sltList1)
                tagFormUnTitle = ""
                tagFormUnID = Trim(SysPublic.ClearNullValue(sltList1(i)))
                If SysPublic.IsBlank(frmTitle) = True Then '窗体标题
                    ' When no title is given, the title is built from the PetName and UserID cells
                    ' of the selected row whose key is this UserID. For example, "Alpha" and
                    ' "1001" give "Alpha(1001)". This needs eObj to have both columns and to have
                    ' the row selected.
                    tagFormUnTitle = eObj.SelectedItems.Item(tagFormUnID).SubItems(eObj.Columns.IndexOfKey("HeaderPetName")).Text & "(" & eObj.SelectedItems.Item(tagFormUnID).SubItems(eObj.Columns.IndexOfKey("HeaderUserID")).Text & ")"
                Else
                    tagFormUnTitle = frmTitle
                End If
                '子窗体
                tagFormFile = "Frm_UserUpd_" & tagFormUnID

                Dim DUserForm As UserUpd
                ' The tag "Frm_UserUpd_" plus the UserID limits each user to one details window
                ' inside the host.
                If SysFrm.FrmIsOpen(tagFormFile, FormCla.checkTypeEnum.Tag) = False Then  '判断子窗体是否打开
                    DUserForm = New UserUpd
                    With DUserForm
                        .TopLevel = False '将子窗体设置成非顶级控件
                        .Dock = DockStyle.Fill '设置窗体充满整个父窗体

                        ' UserID and SpaceFrm are set before the form is added to the host, so the
                        ' child already knows its record and its container when it is shown.
                        .UserID = tagFormUnID
                        .Text = tagFormUnTitle
                        .Tag = tagFormFile
                        .SpaceFrm = frmObj
                        frmObj.PictureBox1.Controls.Add(DUserForm)
                        ' The host keeps a count of embedded children, which is raised by one for
                        ' each new details window.
                        frmObj.SpaceChildFrmNum = SysPublic.BitValue(frmObj.SpaceChildFrmNum) + 1
                        '窗体允许的时候,才打开
                        If .FrmLoad Then
                            .Show()
                            .BringToFront()
                        End If
                    End With

                Else
                    Call SysFrm.FrmBringToFront(tagFormFile, FormCla.checkTypeEnum.Tag)
                    ' For a user who is already open, the existing child is brought forward and
                    ' its tab in the host is selected, and no second form is made.
                    frmObj.SelectedPageTabItem(tagFormFile)
                End If
            Next
        End If
        Me.MenuWork.Hide()
    End Sub

    ''' <summary>
    ''' 标题排序
    ''' </summary>
    Private Sub ListView1_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick

        ' Sorting is handed to ListViewSortOrder together with the remembered column, which lets
        ' it tell a repeat click on the same header from a click on a new one.
        ListviewSorterMod.ListViewSortOrder(sender, m_SortingColumn, e)

    End Sub

    ''' <summary>
    ''' 双击
    ''' </summary>
    Private Sub ListView1_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        ' Double-clicking a row opens its ledger through the same menu handler that Enter uses.
        Me.WorkMenuItemRow.PerformClick()
    End Sub

    '搜索
    Private Sub btnSearch_Click(sender As Object, e As System.EventArgs) Handles btnSearch.Click
        Me.SearchBin()
    End Sub

    '搜索
    Sub SearchBin(Optional ByRef lv As ListView = Nothing, Optional ByVal toViewListView As Integer = 0)
        Dim sType As String = ""
        ' If the selected entry is not a GwItem, sType stays blank and the search runs with no
        ' field filter.
        Dim vItem = TryCast(Me.txtSchType.Items(Me.txtSchType.SelectedIndex), GwItem)
        If vItem IsNot Nothing Then
            sType = vItem.value
        End If

        ' The keyword is trimmed and passed through SafeRequest before it is placed between
        ' quotes.
        Dim sKey As String = SysPublic.SafeRequest(Trim(Me.txtKeyWords.Text), 1, 0)

        Dim QS As String = ""
        ' A condition is built only when both the field and the keyword are non-blank. Otherwise
        ' QS stays "", and the list shows every record the user owns.
        If SysPublic.IsBlank(sType) = False And SysPublic.IsBlank(sKey) = False Then
            ' Precise matching gives " = 'kw'"; otherwise the text is " like '%kw%'". For example,
            ' field PetName with keyword "ab", not precise, gives "PetName like '%ab%'".
            Dim match As String = IIf(Me.txtIsPrecise.Checked, " = '" & sKey & "'", " like '%" & sKey & "%'")
            Select Case LCase(sType)
                '加密字段
                Case "stips", "idcardname", "usermail", "usermobile", "usertel", "userfax", "userqq", "userwangwang", "address", "remark"
                    ' Encrypted values can only be matched whole, so the keyword is encrypted with
                    ' the same key and compared with "=", and the search is limited to IsSSE=1
                    ' rows. With the box unchecked the search is limited to IsSSE=0 rows, so plain
                    ' searches on these fields never return encrypted rows.
                    If Me.txtIsEncrypt.Checked = True Then
                        ' With no usable key the method exits before loadListView, and the list
                        ' keeps its current contents.
                        If MainMod.checkDataSeeKey() = False Then Exit Sub
                        QS = " IsSSE=1 And " & sType & " = '" & SysSecret.EnStrKey(256, 256, Settings.LoginUser.sseKey, sKey) & "'" '加密 精确匹配
                        ' The checkbox stays checked after this search, so later searches on
                        ' fields that are not encrypted also use "=" until the user clears it.
                        Me.txtIsPrecise.Checked = True '强制精确匹配加密搜索,不然搜索不出来
                    Else
                        QS = " IsSSE=0 And " & sType & match
                    End If
                Case Else
                    ' Fields outside the encrypted list are matched the same way on every row,
                    ' encrypted or not.
                    QS = sType & match
            End Select
        End If

        Dim l As Object
        ' With no list passed in, the search fills this form's ListView1.
        If lv Is Nothing Then
            l = Me.ListView1
        Else : l = lv
        End If
        ' The page box counts from 1 and loadListView counts from 0, so page "3" is requested as
        ' ePage 2. The page size is read through BitTrueValue.
        Call loadListView(l, QS, SysPublic.BitValue(Me.txtPage.Text) - 1, SysPublic.BitTrueValue(Me.txtPageSize.Text), toViewListView)
    End Sub

    Private Sub txtPage_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPage.KeyPress
        ' Typing in the page box is filtered by SysObj.zNumbCheckABS; the page-size box uses the
        ' same filter.
        SysObj.zNumbCheckABS(e, Me.txtPage)
    End Sub

    '点击"首页"
    Private Sub PicBoxPageFirst_Click(sender As Object, e As System.EventArgs) Handles PicBoxPageFirst.Click
        ' Sets the page to 1 and reruns the search through the Search button, so the current field
        ' and keyword still apply.
        Me.txtPage.Text = 1
        Me.btnSearch.PerformClick()
    End Sub

    '上一页
    Private Sub LinkLabelPageP_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelPageP.LinkClicked
        ' The link and the picture for the previous page both call PagePre, so the two behave the
        ' same.
        Call PagePre()
    End Sub

    '上一页
    Private Sub PicBoxPageP_Click(sender As Object, e As System.EventArgs) Handles PicBoxPageP.Click
        Call PagePre()
    End Sub

    ''下一页
    Private Sub LinkLabelPageN_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelPageN.LinkClicked
        ' The link and the picture for the next page both call PageNext.
        Call PageNext()
    End Sub

    '点击"尾页"
    Private Sub PicBoxPageLast_Click(sender As Object, e As System.EventArgs) Handles PicBoxPageLast.Click
        Me.btnSearch.PerformClick()
    End Sub

    '下一页
    Private Sub PicBoxPageN_Click(sender As Object, e As System.EventArgs) Handles PicBoxPageN.Click
        Call PageNext()
    End Sub

    '上一页
    Sub PagePre()
        ' Moves back one page but not below 1. For example, "5" becomes 4, and "1" stays 1 because
        ' 0 < 1.
        Me.txtPage.Text = IIf(SysPublic.BitValue(Me.txtPage.Text) - 1 < 1, 1, SysPublic.BitValue(Me.txtPage.Text) - 1)
        Me.btnSearch.PerformClick()
    End Sub

    '下一页
    Sub PageNext()
        ' Moves forward one page with no upper limit checked here. What a page past the end shows
        ' depends on what DataPageList returns for it.
        Me.txtPage.Text = SysPublic.BitValue(Me.txtPage.Text) + 1
        ' Each page move goes through the Search button, so paging always reapplies the current
        ' search conditions.
        Me.btnSearch.PerformClick()
    End Sub

    '搜索分页
    Private Sub txtPageSize_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPageSize.KeyPress
        SysObj.zNumbCheckABS(e, Me.txtPageSize)
    End Sub

    '关键词搜索.回车
    Private Sub txtKeyWords_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtKeyWords.KeyPress
        Select Case e.KeyChar
            ' Enter in the keyword box runs the same search as the Search button.
            Case ChrW(13) ''回车
                Me.btnSearch.PerformClick()
        End Select
    End Sub

    '账务明细
    Private Sub WorkMenuItemRow_Click(sender As Object, e As EventArgs) Handles WorkMenuItemRow.Click
        ' Opens one ledger window per selected UserID. Each window is limited to that user and to
        ' AddTime from today's midnight minus DayInterval days up to tomorrow's midnight, so
        ' today's entries are included. With DayInterval 30 the range spans 31 calendar days. The
        ' dates go into the condition through Date's default string conversion.
        Dim v = SysListView.ListViewSlt(Me.ListView1, "key", ",", "")
        Dim lv = Split(v, ",")
        Dim i As Integer
        Dim tagField As String
        For i = 0 To UBound(lv)
            tagField = Trim(SysPublic.ClearNullValue(lv(i)))
            If Not SysPublic.IsBlank(tagField) Then
                Dim DUserForm = MainMod.AccAccRecordGo(" AccAccRecord.UserID = '" & tagField & "' And (AccAccRecord.AddTime Between '" & Date.Now.Date.AddDays(-Settings.UserSoftSettings.DayInterval) & "' And '" & Date.Now.Date.AddDays(1) & "') ", tagField)
                ' After opening, the ledger window's search field is set to the entry whose value
                ' is "UserID" and its keyword box to the same UserID, so a search there stays on
                ' this user.
                SysNet.comboboxSelect(DUserForm.txtSchType, "UserID", SysPublicNet.GwItemEnum.value)
                DUserForm.txtKeyWords.text = tagField
            End If
        Next

    End Sub

    '账务分析
    Private Sub WorkMenuItemRowAnalyse_Click(sender As Object, e As EventArgs) Handles WorkMenuItemRowAnalyse.Click
        Dim v = SysListView.ListViewSlt(Me.ListView1, "key", ",", "")
        ' The comma added before splitting makes sure element 0 exists, so only the first selected
        ' key is used. With no selection it is blank, and nothing opens.
        Dim lv = Split(v & ",", ",")(0)
        If SysPublic.IsBlank(lv) = False Then
            ' The title comes from the row's PetName cell. The host is the window found through
            ' the parent form's handle, and "AccCCTSpace" is passed as the space key.
            Call UserItemAnalyse(lv, "AccCCTSpace", SysFrm.FrmFindHandle(Me.ParentForm.Handle), Me.ListView1.Items.Item(lv).SubItems.Item(Me.ListView1.Columns.IndexOfKey("HeaderPetName")).Text)
        End If
    End Sub

    '账务列表分析
    Public Sub UserItemAnalyse(ByVal UserID As String, ByVal SpaceKey As String, ByRef ParentForm As Object, Optional ByVal frmTitle As String = "")
        ' A blank UserID returns at once, and no window is created.
        If SysPublic.IsBlank(UserID) = True Then Exit Sub

        ' The tag combines the space key and the UserID, so each user gets one analysis window per
        ' space. Repeat requests bring that window forward.
        Dim ssform As String = "Frm_UserItemAnalyse_" & SpaceKey & "_" & UserID

        If SysFrm.FrmIsOpen(ssform, FormCla.checkTypeEnum.Tag) = False Then
            Dim it As New UserItemAnalyse
            With it
                .UserID = UserID
                ' The title is the given title, then the UserID in brackets, then the caption; for
                ' example, "Alpha (1001) " followed by the caption text.
                .Text = frmTitle & " (" & UserID & ") " & SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Analyse") '钱包账务分析
                .Tag = ssform
                ' With a space key, the form is embedded without a border into the parent's
                ' SplitContainer1.Panel2, which therefore must exist. With a blank key, it is
                ' shown as its own top-level window.
                If SysPublic.IsBlank(SpaceKey) = False Then
                    .TopLevel = False '将子窗体设置成非顶级控件
                    .Dock = DockStyle.Fill '设置窗体充满整个父窗体
                    .FormBorderStyle = Windows.Forms.FormBorderStyle.None '没有边框

                    ParentForm.SplitContainer1.Panel2.Controls.Add(it)  '在父窗体中显示子窗体
                End If
                .Show()
                .BringToFront()
            End With
        Else
            SysFrm.FrmBringToFront(ssform, FormCla.checkTypeEnum.Tag)
        End If
    End Sub

    '打印当前页
    Private Sub WorkMenuPrintPage_Click(sender As Object, e As System.EventArgs) Handles WorkMenuPrintPage.Click
        ' Prints every row currently loaded, meaning this page only. The print layout is read
        ' under the key "UserManage", the same key that the print settings handler saves under.
        Dim dt As New PrintDataTable(SysListView.ListviewToDataTable(Me.ListView1, "all"), Application.StartupPath)
        Call MainMod.PrintDataTableSettingGet(dt, "UserManage")
        With dt
            ' Whether the dialog is skipped is decided by the AccRowAddDefaultPrintQuietly setting
            ' that is passed to Print.
            .Print(Settings.UserSoftSettings.AccRowAddDefaultPrintQuietly)
        End With
    End Sub

    '打印所选
    Private Sub WorkMenuPrintSlt_Click(sender As Object, e As System.EventArgs) Handles WorkMenuPrintSlt.Click
        ' Same as printing the page, but only the selected rows are converted to the table.
        Dim dt As New PrintDataTable(SysListView.ListviewToDataTable(Me.ListView1, "select"), Application.StartupPath)
        Call MainMod.PrintDataTableSettingGet(dt, "UserManage")
        With dt
            .Print(Settings.UserSoftSettings.AccRowAddDefaultPrintQuietly)
        End With
    End Sub

    '打印设置
    Private Sub WorkMenuPrintSettings_Click(sender As Object, e As System.EventArgs) Handles WorkMenuPrintSettings.Click
        ' Print settings are saved under "UserManage", the key both print handlers read back.
        Call MainMod.PrintDataTableSettingSet(Me.ListView1, "UserManage")
    End Sub

    '页面设置
    Private Sub WorkMenuPageConfig_Click(sender As Object, e As EventArgs) Handles WorkMenuPageConfig.Click
        ' Opens the field configuration for "UserManage" with this form passed in.
        ShowFldMod.PageFldConfigSet("UserManage", Me)
    End Sub

    '导出当前页
    Private Sub WorkMenuExcelPage_Click(sender As Object, e As System.EventArgs) Handles WorkMenuExcelPage.Click
        Dim xlsNew As New CyteVelSysPublicNet.DataToExcelClass
        ' The export's language is set before the data is written.
        Call MainMod.DataToExcelLanguage(xlsNew)
        ' Exports every row currently loaded, meaning this page; the export-selected handler
        ' passes "select" instead.
        xlsNew.DataTableToExcel(SysListView.ListviewToDataTable(Me.ListView1, "all"))
    End Sub

    '导出所选
    Private Sub WorkMenuExcelSlt_Click(sender As Object, e As System.EventArgs) Handles WorkMenuExcelSlt.Click
        Dim xlsNew As New CyteVelSysPublicNet.DataToExcelClass
        Call MainMod.DataToExcelLanguage(xlsNew)
        xlsNew.DataTableToExcel(SysListView.ListviewToDataTable(Me.ListView1, "select"))
    End Sub

    ''' <summary>
    ''' Reruns the current search, with its field, keyword, page and page size, into another list,
    ''' passing toViewListView = 1 through to DataPageList.
    ''' </summary>
    Public Sub DataToViewListView(ByRef mLv As ListView)
        Call SearchBin(mLv, 1)
    End Sub

    '打印所有
    Private Sub WorkMenuPrintAll_Click(sender As Object, e As System.EventArgs) Handles WorkMenuPrintAll.Click
        ' Print all: gets the view form from MainMod, fills its ListView1 through
        ' DataToViewListView, clicks its print button, then disposes it. Because the form is
        ' disposed right after the click, the printing must finish inside that click.
        Dim frmObj = MainMod.ViewListViewFrm()

        Call DataToViewListView(frmObj.ListView1)
        frmObj.BtnPrint.PerformClick()
        frmObj.Dispose()
    End Sub

    '导出所有
    Private Sub WorkMenuExcelAll_Click(sender As Object, e As System.EventArgs) Handles WorkMenuExcelAll.Click
        ' Export all follows the same sequence as print all, but clicks the view form's export
        ' button instead.
        Dim frmObj = MainMod.ViewListViewFrm()

        Call DataToViewListView(frmObj.ListView1)
        frmObj.BtnToExcel.PerformClick()
        frmObj.Dispose()
    End Sub

    '选择此格
    Private Sub WorkMenuItemCopyCell_Click(sender As Object, e As System.EventArgs) Handles WorkMenuItemCopyCell.Click
        Dim GetString As String = SltCellTxt
        ' Nothing has been clicked yet, so nothing is copied.
        If GetString Is Nothing Then Exit Sub
        System.Windows.Forms.Clipboard.SetDataObject(GetString)
        If Settings.UserSoftSettings.CopyOkMsg = 1 Then
            ' The confirmation shows at most 100 characters. For example, a 150-character cell is
            ' shown as its first 100 characters followed by "...".
            Dim xText As String = IIf(GetString.Length > 100, SysPublic.xLeft(GetString, 100) & "...", GetString)
            MainMod.CopyDataMsg(xText)
        End If
    End Sub

    '选择行
    Private Sub WorkMenuItemCopyRow_Click(sender As Object, e As System.EventArgs) Handles WorkMenuItemCopyRow.Click
        ' Rows are copied with two spaces between cells and a line holding ">>>" between rows.
        Dim t = SysListView.ListViewSltRowData(ListView1, Space(2), vbCrLf & ">>>" & vbCrLf)
        Dim GetString As String
        GetString = t
        System.Windows.Forms.Clipboard.SetDataObject(GetString.ToString)
        ' The confirmation text is cut to 100 characters plus "..." in the same way as for a
        ' single cell.
        If Settings.UserSoftSettings.CopyOkMsg = 1 Then
            Dim xText As String = IIf(GetString.Length > 100, SysPublic.xLeft(GetString, 100) & "...", GetString)
            MainMod.CopyDataMsg(xText)
        End If
    End Sub

    '鼠标单击
    Private Sub ListView1_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseClick
        ' A click on empty space makes GetItemAt return Nothing, and the assignment then fails.
        ' With errors skipped, SltCellTxt keeps its previous value rather than being cleared.
        On Error Resume Next
        Dim x As Integer = e.X
        ' GetSubItemAt picks the cell under the pointer, so right-clicking a cell before choosing
        ' copy-cell selects that cell's text.
        SltCellTxt = Me.ListView1.GetItemAt(e.X, e.Y).GetSubItemAt(e.X, e.Y).Text  ''获取所选单元格的文本

    End Sub

    '删除
    Private Sub WorkMenuItemDel_Click(sender As Object, e As System.EventArgs) Handles WorkMenuItemDel.Click
        '执行删除操作
        Call UserDel()
    End Sub


    '打开账务界面
    Private Sub OpenAccBoxSlt(addType As Object)
        ' Uses only the first selected UserID. It fills a clientUserCls with the UserID, the
        ' PetName cell and the UnitPrice cell passed through IsNumbStr, then passes it with the
        ' type code to toUserAccBoxSlt. The PetName and UnitPrice columns must be present for the
        ' lookups to work.
        Dim v = SysListView.ListViewSlt(Me.ListView1, "key", ",", "")
        Dim lv = Split(v & ",", ",")(0)
        If SysPublic.IsBlank(lv) = False Then
            Dim UserIDCardName As New clientUserCls
            Dim userList = Me.ListView1.Items.Item(lv)
            With UserIDCardName
                .UserID = lv
                .PetName = userList.SubItems.Item(Me.ListView1.Columns.IndexOfKey("HeaderPetName")).Text
                .UnitPrice = SysPublic.IsNumbStr(userList.SubItems.Item(Me.ListView1.Columns.IndexOfKey("HeaderUnitPrice")).Text) '单价
            End With
            Call MainMod.toUserAccBoxSlt(addType, UserIDCardName)
        End If
    End Sub

    '添加账务-应收
    Private Sub WorkMenuAddRowYS_Click(sender As Object, e As EventArgs) Handles WorkMenuAddRowYS.Click
        ' The four add-entry handlers differ only in the type code string they pass to
        ' OpenAccBoxSlt.
        Call OpenAccBoxSlt("ys")
    End Sub

    '添加账务-应支
    Private Sub WorkMenuAddRowYZ_Click(sender As Object, e As EventArgs) Handles WorkMenuAddRowYZ.Click
        Call OpenAccBoxSlt("yz")
    End Sub

    '添加账务-收入
    Private Sub WorkMenuAddRowS_Click(sender As Object, e As EventArgs) Handles WorkMenuAddRowS.Click
        Call OpenAccBoxSlt("s")
    End Sub

    '添加账务-支出
    Private Sub WorkMenuAddRowZ_Click(sender As Object, e As EventArgs) Handles WorkMenuAddRowZ.Click
        Call OpenAccBoxSlt("z")
    End Sub

End Class
