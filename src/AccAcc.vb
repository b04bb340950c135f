' Shows the logged-in user's account rows, joined with their user and box records, one page at a
' time, with search, paging, page totals and row actions. SearchBin turns the search controls into
' SQL condition fragments and hands them to loadListView. loadListView rebuilds the columns from
' feature and field flags, fetches a page through DataPageList, and fills one ListView item per
' row plus an optional totals row. The paging buttons and Enter in the keyword box only adjust
' txtPage and click btnSearch, so every refresh goes through that one path. Menu handlers read the
' selected item's key, Tag or named subitems to open record, info, remark and add-row forms, or to
' print and export. The toSpace flag decides whether the form lives as an MDI tab or embedded in
' another window.
Imports CyteVelSysPublicNet
Imports WelmeFen.ConnMod
Imports WelmeFen.MainMod
Imports WelmeFen.SysNetMod
Imports WelmeFen.ShowFldMod
Public Class AccAcc
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Column state handed to ListViewSortOrder on each header click; nothing else in this class
    ''' reads or sets it.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' Placement mode. 0 makes Load attach the form to sFrame as an MDI child with a tab and play
    ''' the in/out effects. 1 skips all of that and makes the record and analysis actions target the
    ''' parent window's split panel instead.
    ''' </summary>
    Friend toSpace As Integer = 0
    ''' <summary>
    ''' Box key that ShowAccAccRecord uses to filter AccAccRecord rows and to preselect the box on
    ''' the opened form; it is never assigned in this class, so callers must set it before that
    ''' action runs.
    ''' </summary>
    Friend AccBoxKey As String
    ''' <summary>
    ''' Declared without a type, so it holds Object. ListView1_MouseClick fills it with the clicked
    ''' cell's text, and it stays Nothing until a click lands on a cell, which is what
    ''' WorkMenuItemCopyCell checks.
    ''' </summary>
    Private SltCellTxt                                                         '选择单元格文本
    ''' <summary>
    ''' MdiParent must be assigned before the tab item is added under Me.Tag; Form_Closing removes
    ''' the tab under the same Tag, and only when toSpace is still 0.
    ''' </summary>
    Private Sub AccAcc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If toSpace = 0 Then
            Me.MdiParent = sFrame
            sFrame.AddPageTabItem(Me.Tag, Me.Text)
        End If
        ' The close picture is re-parented onto SchFormExt, so it moves with the extension panel
        ' and disappears whenever PictureExtHide hides that panel.
        With Me.picBoxCloseExLayer                             '关闭按钮扩展层
            .Image = My.Resources.close1
            .BackColor = Color.Transparent
            .Parent = SchFormExt
        End With
        PictureExtHide()                                       '隐藏展开层
        With Me.ListView1
            .LabelEdit = False          '内容不可编辑
            .AllowColumnReorder = True   '头可自由排序是否可以任意排列列-车
            .CheckBoxes = False          '选择框    
            .FullRowSelect = True        '是否可以选择行 
            .GridLines = True            '表格是否可见 
            .MultiSelect = False         '是否可以选择多行 
        End With
        ' SchTypeList must run before SelectedIndex is set; index 1 selects the second entry it
        ' adds, the PetName item.
        SchTypeList(Me.txtSchType)                                  '搜索条件
        Me.txtSchType.SelectedIndex = 1                             '默认为账号搜索
        ' The page size box starts from the saved setting; loadListView falls back to the same
        ' setting when it receives 0.
        Me.txtPageSize.Text = UserSoftSettings.PageSize             '默认显示行数设置
        ' SearchBin treats an entry of this combo whose tag is "all" as no box filter.
        txtBoxKeyList(Me.txtBoxKey)
        Me.txtBoxKey.SelectedIndex = 0
         ' The opening effect belongs to the MDI tab mode only, matching the closing effect in
         ' Form_Closing.
         If toSpace = 0 Then
            SysNet.FormEffect(Me,"in", SoftLocationSetting.FrmEffect)
         End If
        LoadFrmLanguage()
    End Sub

    ''' <summary>
    ''' Each captioned control gets its Text from GetLanguageData and its font from SetObjFontGUI,
    ''' both from the same language path. Input controls such as txtSchType, txtKeyWords, txtBoxKey,
    ''' txtPageSize and txtPage get only the font, so their content is left alone. The method only
    ''' assigns Text and fonts, so calling it again simply reapplies them.
    ''' </summary>
    Public Sub LoadFrmLanguage()                                              '语言
        Me.LabelSchType.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/schType")
        SetObjFontGUI(Me.LabelSchType, "/Root/sPbcOpn/FrmCry/schType")
        SetObjFontGUI(Me.txtSchType, "/Root/sPbcOpn/FrmCry/schType")
        SetObjFontGUI(Me.txtKeyWords, "/Root/sPbcOpn/FrmCry/schKwd")
        Me.btnSearch.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/schBin")
        SetObjFontGUI(Me.btnSearch, "/Root/sPbcOpn/FrmCry/schBin")
        Me.LabelBoxKey.Text = GetLanguageData("Caption", "/Root/sFrm/AccBox/myBase")
        SetObjFontGUI(Me.LabelBoxKey, "/Root/sFrm/AccBox/myBase")
        SetObjFontGUI(Me.txtBoxKey, "/Root/sFrm/AccBox/myBase")
        Me.LabelFW.Text = GetLanguageData("Caption", "/Root/sFrm/AccAcc/Form/DataW")
        SetObjFontGUI(Me.LabelFW, "/Root/sFrm/AccAcc/Form/DataW")
        ' SearchBin reads these three options back: when All is checked there is no money filter,
        ' otherwise YS or YZ adds a remaining-amount condition.
        Me.txtSchMoneyAll.Text = GetLanguageData("Caption", "/Root/sFrm/AccAcc/Form/DataW/All")
        SetObjFontGUI(Me.txtSchMoneyAll, "/Root/sFrm/AccAcc/Form/DataW/All")
        Me.txtSchMoneyYS.Text = GetLanguageData("Caption", "/Root/sFrm/AccAcc/Form/DataW/YS")
        SetObjFontGUI(Me.txtSchMoneyYS, "/Root/sFrm/AccAcc/Form/DataW/YS")
        Me.txtSchMoneyYZ.Text = GetLanguageData("Caption", "/Root/sFrm/AccAcc/Form/DataW/YZ")
        SetObjFontGUI(Me.txtSchMoneyYZ, "/Root/sFrm/AccAcc/Form/DataW/YZ")
        ' In loadListView this checkbox decides whether the bold totals row is appended after the
        ' data rows.
        Me.txtIsShowSumLine.Text = GetLanguageData("Caption", "/Root/sFrm/AccAcc/Form/ShowSum")
        SetObjFontGUI(Me.txtIsShowSumLine, "/Root/sFrm/AccAcc/Form/ShowSum")

        Me.WorkMenuItemRow.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Data.AccRow")
        SetObjFontGUI(Me.WorkMenuItemRow, "/Root/sPbcOpn/Menu/Data.AccRow")
        Me.WorkMenuItemRowAnalyse.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Data.Analyse")
        SetObjFontGUI(Me.WorkMenuItemRowAnalyse, "/Root/sPbcOpn/Menu/Data.Analyse")
        Me.WorkMenuItemInfo.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Data.Details")
        SetObjFontGUI(Me.WorkMenuItemInfo, "/Root/sPbcOpn/Menu/Data.Details")
        Me.WorkMenuItemCopy.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Copy")
        SetObjFontGUI(Me.WorkMenuItemCopy, "/Root/sPbcOpn/Menu/Copy")
        Me.WorkMenuItemCopyCell.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Copy.Cell")
        SetObjFontGUI(Me.WorkMenuItemCopyCell, "/Root/sPbcOpn/Menu/Copy.Cell")
        Me.WorkMenuItemCopyRow.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Copy.List")
        SetObjFontGUI(Me.WorkMenuItemCopyRow, "/Root/sPbcOpn/Menu/Copy.List")
        Me.WorkMenuPrint.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Print")
        SetObjFontGUI(Me.WorkMenuPrint, "/Root/sPbcOpn/Menu/Print")
        Me.WorkMenuPrintPage.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Print.TPage")
        SetObjFontGUI(Me.WorkMenuPrintPage, "/Root/sPbcOpn/Menu/Print.TPage")
        Me.WorkMenuPrintSlt.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Print.Slt")
        SetObjFontGUI(Me.WorkMenuPrintSlt, "/Root/sPbcOpn/Menu/Print.Slt")
        Me.WorkMenuPrintAll.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Print.AllPage")
        SetObjFontGUI(Me.WorkMenuPrintAll, "/Root/sPbcOpn/Menu/Print.AllPage")
        Me.WorkMenuPrintSettings.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Print.Setting")
        SetObjFontGUI(Me.WorkMenuPrintSettings, "/Root/sPbcOpn/Menu/Print.Setting")

        Me.WorkMenuExcel.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/ToExcel")
        SetObjFontGUI(Me.WorkMenuExcel, "/Root/sPbcOpn/Menu/ToExcel")
        Me.WorkMenuExcelPage.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/ToExcel.TPage")
        SetObjFontGUI(Me.WorkMenuExcelPage, "/Root/sPbcOpn/Menu/ToExcel.TPage")
        Me.WorkMenuExcelSlt.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/ToExcel.Slt")
        SetObjFontGUI(Me.WorkMenuExcelSlt, "/Root/sPbcOpn/Menu/ToExcel.Slt")
        Me.WorkMenuExcelAll.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/ToExcel.AllPage")
        SetObjFontGUI(Me.WorkMenuExcelAll, "/Root/sPbcOpn/Menu/ToExcel.AllPage")
        Me.WorkMenuPageConfig.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/Page.Setting")
        SetObjFontGUI(Me.WorkMenuPageConfig, "/Root/sPbcOpn/Menu/Page.Setting")

        ' loadListView also shows or hides this item according to the Remark field flag, so this
        ' caption may be set on a hidden item.
        Me.WorkMenuItemExp.Text = GetLanguageData("Caption", "/Root/sFrm/AccAcc/Menu/Exp")
        SetObjFontGUI(Me.WorkMenuItemExp, "/Root/sFrm/AccAcc/Menu/Exp")

        ' The four add-row items map to the type strings ys, yz, s and z that are passed to
        ' OpenAccBoxSlt.
        Me.WorkMenuAddRow.Text = GetLanguageData("Caption", "/Root/sPbcOpn/Menu/AddAccRow")
        SetObjFontGUI(Me.WorkMenuAddRow, "/Root/sPbcOpn/Menu/AddAccRow")
        Me.WorkMenuAddRowYS.Text = GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.y/mType.y.1")
        SetObjFontGUI(Me.WorkMenuAddRowYS, "/Root/sFrm/Acc.mType/mType.y/mType.y.1")
        Me.WorkMenuAddRowYZ.Text = GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.y/mType.y.2")
        SetObjFontGUI(Me.WorkMenuAddRowYZ, "/Root/sFrm/Acc.mType/mType.y/mType.y.2")
        Me.WorkMenuAddRowS.Text = GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.s/mType.s.1")
        SetObjFontGUI(Me.WorkMenuAddRowS, "/Root/sFrm/Acc.mType/mType.s/mType.s.1")
        Me.WorkMenuAddRowZ.Text = GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.s/mType.s.2")
        SetObjFontGUI(Me.WorkMenuAddRowZ, "/Root/sFrm/Acc.mType/mType.s/mType.s.2")

        ' The previous and next links call PagePre and PageNext, which rewrite txtPage before
        ' searching.
        Me.LabelPageSize.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmPage/FrmPage/Page.6")
        SetObjFontGUI(Me.LabelPageSize, "/Root/sPbcOpn/FrmPage/FrmPage/Page.6")
        SetObjFontGUI(Me.txtPageSize, "/Root/sPbcOpn/FrmPage/FrmPage/Page.6")
        Me.LinkLabelPageP.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmPage/FrmPage/Page.1")
        SetObjFontGUI(Me.LinkLabelPageP, "/Root/sPbcOpn/FrmPage/FrmPage/Page.1")
        Me.LinkLabelPageN.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmPage/FrmPage/Page.2")
        SetObjFontGUI(Me.LinkLabelPageN, "/Root/sPbcOpn/FrmPage/FrmPage/Page.2")
        SetObjFontGUI(Me.txtPage, "/Root/sPbcOpn/FrmPage/FrmPage/Page.4")
    End Sub
    
    ''' <summary>
    ''' Mirrors Load: the tab is removed and the out effect played only when the form was opened as
    ''' an MDI tab (toSpace 0).
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
         If toSpace = 0 Then
             sFrame.DelPageTabItem(Me.Tag)
             SysNet.FormEffect(Me, "out", SoftLocationSetting.FrmEffect)
         End If
    End Sub

    ''' <summary>
    ''' Each keystroke in the page box goes through SysObj.zNumbCheckABS together with the box
    ''' itself, the same check applied to txtPageSize.
    ''' </summary>
    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPage.KeyPress
        SysObj.zNumbCheckABS(e, Me.txtPage)
    End Sub
    ''' <summary>
    ''' Resets to page 1 and reruns the search through btnSearch, so the current filters are kept.
    ''' </summary>
    Private Sub PicBoxPageFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBoxPageFirst.Click '第一页
        txtPage.Text = 1
        btnSearch.PerformClick()
    End Sub
    Private Sub LinkLabelPageP_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelPageP.LinkClicked  '上一页
        PagePre()
    End Sub
    Private Sub PicBoxPageP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBoxPageP.Click '上一页
        PagePre()
    End Sub
    Private Sub LinkLabelPageN_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelPageN.LinkClicked    '下一页
        PageNext()
    End Sub
    ''' <summary>
    ''' Clicks btnSearch with txtPage left as it is, so the page reloaded is whatever number the box
    ''' holds.
    ''' </summary>
    Private Sub PicBoxPageLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBoxPageLast.Click       '最后一页
        btnSearch.PerformClick()
    End Sub
    Private Sub PicBoxPageN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBoxPageN.Click '下一页
        PageNext()
    End Sub
    ''' <summary>
    ''' Decrements the page number but never below 1. "3" becomes 2, while "1" gives 0, which fails
    ''' the test and is replaced by 1; the search then reloads with the new value.
    ''' </summary>
    Public Sub PagePre()
        txtPage.Text = IIf(SysPublic.BitValue(txtPage.Text) - 1 < 1, 1, SysPublic.BitValue(txtPage.Text) - 1)   '上一页
        btnSearch.PerformClick()
    End Sub
    ''' <summary>
    ''' No upper bound is checked here: "3" becomes 4, and the search runs for that page.
    ''' </summary>
    Public Sub PageNext()
        txtPage.Text = SysPublic.BitValue(txtPage.Text) + 1         '下一页
        btnSearch.PerformClick()
    End Sub
    Private Sub txtPageSize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPageSize.KeyPress
        SysObj.zNumbCheckABS(e, Me.txtPageSize)
    End Sub
    

    ''' <summary>
    ''' Fills a search-type combo with five GwItem entries whose second argument (UserID, PetName,
    ''' UserStar, Birthday, Sex) is the value SearchBin reads back and appends after "AccUser.".
    ''' Captions come from the language file. The function is declared without a return type, so it
    ''' returns Nothing, and obj is late-bound.
    ''' </summary>
    Public Function SchTypeList(ByRef obj)
        With obj
            .Items.Add(New GwItem(GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/UserID"), "UserID", "", "", ""))
            .Items.Add(New GwItem(GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/PetName"), "PetName", "", "", ""))
            .Items.Add(New GwItem(GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Star"), "UserStar", "", "", ""))
            .Items.Add(New GwItem(GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Birthday"), "Birthday", "", "", ""))
            .Items.Add(New GwItem(GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Sex"), "Sex", "", "", ""))
        End With
    End Function
    '搜索
    Public Sub SearchBin(Optional ByRef lv As ListView = Nothing, Optional ByVal toViewListView As Integer = 0)
        ' Builds the condition strings from the search controls and passes them, with the page
        ' values, to loadListView. OnTrem1 collects the keyword and money conditions, OnTrem2
        ' holds the box condition, and QTrem stays empty. lv defaults to ListView1; toViewListView
        ' goes straight through to DataPageList, and DataToViewListView passes 1 when filling an
        ' external list.
        Dim schTypeTxt As String = "", schTxt As String, OnTrem3 As String
        Dim OnTrem1 As String, OnTrem2 As String, QTrem As String
        ' Reading the selected type needs a valid SelectedIndex, which Load provides by selecting
        ' index 1; an entry that is not a GwItem leaves schTypeTxt empty and drops the keyword
        ' condition.
        Dim boxKey As GwItem = TryCast(txtSchType.Items(txtSchType.SelectedIndex), GwItem), schBoxKey As GwItem, schBoxKeyText As String
        If Not boxKey Is Nothing Then
            schTypeTxt = boxKey.value
        End If
        ' The keyword is trimmed and passed through SafeRequest before it is placed inside the
        ' LIKE pattern.
        schTxt = SysPublic.SafeRequest(Trim(txtKeyWords.Text), 1, 0)
        OnTrem1 = ""
        OnTrem2 = ""
        QTrem = ""
        ' Both a column and a keyword are required. For example, type UserID with keyword "abc"
        ' gives AccUser.UserID like '%abc%', while a blank keyword adds no user condition at all.
        If Not SysPublic.IsBlank(schTypeTxt) And Not SysPublic.IsBlank(schTxt) Then
            OnTrem1 = "AccUser." + schTypeTxt + " like '%" + schTxt + "%'"
        End If
        schBoxKeyText = ""

        schBoxKey = TryCast(txtBoxKey.Items(txtBoxKey.SelectedIndex), GwItem)
        If Not schBoxKey Is Nothing Then
            schBoxKeyText = schBoxKey.tag
        End If
        ' A tag of "all" becomes an empty string, so no box condition is added.
        schBoxKeyText = IIf(schBoxKeyText = "all", "", schBoxKeyText)
        ' Single quotes are doubled so the box key stays inside its SQL string literal; a'b
        ' becomes 'a''b'.
        If Not SysPublic.IsBlank(schBoxKeyText) Then OnTrem2 = "AccBox.BoxKey='" + Replace(schBoxKeyText, "'", "''") + "'"
        OnTrem3 = ""
        ' When All is checked no money condition is added. Otherwise YS is tested first, so if
        ' both YS and YZ were checked only ysMoney-sMoney>0 would be used.
        If Not txtSchMoneyAll.Checked Then
            If txtSchMoneyYS.Checked Then
                OnTrem3 = "AccAcc.ysMoney-AccAcc.sMoney>0"
            ElseIf txtSchMoneyYZ.Checked Then
                OnTrem3 = "AccAcc.yzMoney-AccAcc.zMoney>0"
            End If
        End If
        ' Joins the keyword and money conditions with And. Keyword "abc" plus YS gives
        ' AccUser.UserID like '%abc%' And AccAcc.ysMoney-AccAcc.sMoney>0; with no keyword only the
        ' money condition remains, and with no money condition OnTrem1 is unchanged.
        OnTrem1 = IIf(SysPublic.IsBlank(OnTrem3), OnTrem1, IIf(SysPublic.IsBlank(OnTrem1), "", OnTrem1 + " And ") & OnTrem3)
        Dim objTemp As Object
        ' Nothing means the form's own list; otherwise the caller's ListView is filled, which is
        ' how the print-all and export-all paths reuse this query.
        objTemp = IIf(lv Is Nothing, ListView1, lv)
        ' txtPage is one-based for the user and is converted to a zero-based index here, so page 1
        ' is sent as 0.
        loadListView(objTemp, OnTrem1, OnTrem2, QTrem, SysPublic.BitValue(Me.txtPage.Text) - 1, SysPublic.BitTrueValue(Me.txtPageSize.Text), toViewListView)
        ' The extension panel is closed after every search, whichever control triggered it.
        PictureExtHide()
    End Sub
    ''' <summary>
    ''' Puts the panel into its hidden state together with the vShow icon, the same pair
    ''' PictureExtShowHide uses, so the next toggle opens it.
    ''' </summary>
    Public Sub PictureExtHide()
        PictureExt.Image = SysLoad.ImageList12.Images("vShow")
        Me.SchFormExt.Visible = False
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click '搜索
        SearchBin()
    End Sub

    ''' <summary>
    ''' Rebuilds ListViewObj from scratch: columns from the feature and field flags, then one item
    ''' per row of the requested page, then an optional totals row. Both condition fragments are
    ''' spliced into the joins' ON clauses, so callers pass bare conditions without a leading And.
    ''' Column keys are the lookup for every cell, and because HeaderID is the first column, column
    ''' index n equals SubItems index n. The function always returns True.
    ''' </summary>
    Public Function loadListView(ByRef ListViewObj As ListView, Optional ByVal OnTrem1 As String = "", Optional ByVal OnTrem2 As String = "", Optional ByVal QTrem As String = "", Optional ByVal ePage As Integer = 0, Optional ByVal ePageSize As Integer = 0, Optional ByVal toViewListView As Integer = 0) As Boolean
        ' A page size of 0 means the user's saved default.
        ePageSize = IIf(ePageSize = 0, UserSoftSettings.PageSize, ePageSize)
        ' Non-blank fragments get a leading " And " so they can follow the existing ON conditions;
        ' blank ones add nothing.
        OnTrem1 = IIf(SysPublic.IsBlank(OnTrem1), "", " And " + OnTrem1)
        OnTrem2 = IIf(SysPublic.IsBlank(OnTrem2), "", " And " + OnTrem2)
        Dim rsAccAcc As Object
        Dim rsTrems As String, sqlTrems As String
        Dim rsId As Long, rsUserID As String, rsBoxTitle As String, rsUserTitle As String, rsBoxKey As String
        Dim rsMoneyYS As Double, rsMoneyYZ As Double, rsMoneyS As Double, rsMoneyZ As Double
        Dim rsIsSSE As Integer, rsGUID As String
        Dim rsUserMail As String, rsUserMobile As String, rsUserTel As String, rsUserFax As String, rsUserQQ As String, rsUserUserWangWang As String, rsUserUserUserStar As String, rsUserSex
        Dim rsRemark As String, rsAddTime As String, rsLastTime As String, rsUserTips As String, rsIDCardName As String, rsAddress As String, rsUnitPrice As String

        Dim MoneyYS As Double, MoneyYZ As Double, MoneyS As Double, MoneyZ As Double
        Dim i As Long, SumLine As ListViewItem
        Dim aryItem, LvItem As ListViewItem
        Dim pCol, lvColCount As Integer
        Dim AccAccFld As FldAccAccType

        ' Shows the loading picture for the whole fetch; the same call with an empty state near
        ' the end clears it.
        LoadDataPic(PicLoadData, "load")
        With ListViewObj
            ' Clear removes columns as well as items, which is why every column is added again
            ' below on each call.
            .Clear()
            .View = View.Details         '显示表格细线
            .LabelEdit = False          '内容不可编辑
            .AllowColumnReorder = True   '头可自由排序是否可以任意排列列-车
            .CheckBoxes = False          '选择框    
            .FullRowSelect = True        '是否可以选择行 
            .GridLines = True            '表格是否可见 
            ' The 3x23 image list is attached only for its height. In Details view the ListView
            ' row height follows the small image height, so rows become 23 pixels tall.
            Dim SmallImageList As New System.Windows.Forms.ImageList
            SmallImageList.ImageSize = New Size(3, 23)
            .SmallImageList = SmallImageList
            ' The field configuration decides the optional columns. The Remark flag also controls
            ' whether the Exp menu entry is visible, since that action works on the remark column.
            AccAccFld = UserSoftConfig.Fld.AccAcc
            If AccAccFld.Remark = 1 Then
                Me.WorkMenuItemExp.Visible = True
            Else
                Me.WorkMenuItemExp.Visible = False
            End If
            ' These four columns are always present. The fill code, WorkMenuItemExp and
            ' OpenAccBoxSlt find their cells by these keys, so the keys must not change.
            .Columns.Add("HeaderID", GetLanguageData("t", "/Root/sPbcOpn/sData/ID"), 50, HorizontalAlignment.Left, "")                               'ID
            .Columns.Add("HeaderBoxTitle", GetLanguageData("Caption", "/Root/sFrm/AccAcc/Grid/Box"), 120, HorizontalAlignment.Left, "")                 '账套名称
            .Columns.Add("HeaderPetName", GetLanguageData("Caption", "/Root/sFrm/AccAcc/Grid/UserName"), 150, HorizontalAlignment.Left, "")              '账号昵称
            .Columns.Add("HeaderUserID", GetLanguageData("Caption", "/Root/sFrm/AccAcc/Grid/UserID"), 100, HorizontalAlignment.Left, "")                '账号
            
            ' Each money column appears only when its OpenAccRow flag is 1, and the same flag
            ' later gates both filling the cell and adding to the page total.
            If UserSoftFn.OpenAccRowS = 1 Then
                .Columns.Add("HeadersMoney", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccAcc/Grid/sMoney"), 60, HorizontalAlignment.Left, "")    '收入
            End If
            If UserSoftFn.OpenAccRowZ = 1 Then
                .Columns.Add("HeaderzMoney", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccAcc/Grid/zMoney"), 60, HorizontalAlignment.Left, "")    '支出
            End If
            If UserSoftFn.OpenAccRowYS = 1 Then
                .Columns.Add("HeaderXysMoney", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccAcc/Grid/XysMoney"), 60, HorizontalAlignment.Left, "")    '应收
            End If
            If UserSoftFn.OpenAccRowYZ = 1 Then
                .Columns.Add("HeaderXyzMoney", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccAcc/Grid/XyzMoney"), 60, HorizontalAlignment.Left, "")    '应支
            End If
            If AccAccFld.Remark = 1 Then
                .Columns.Add("HeaderRemark", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccAcc/Grid/Remark"), 250, HorizontalAlignment.Left, "")       '备注
            End If
            If AccAccFld.User.Tips = 1 Then
                .Columns.Add("HeadersTips", GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/sTips"), 200, HorizontalAlignment.Left, "")                     'account tips
            End If
            If AccAccFld.User.IDCardName = 1 Then
                .Columns.Add("HeaderIDCardName", GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/IDCardName"), 150, HorizontalAlignment.Left, "")                     '身份证登记姓名
            End If
                If AccAccFld.User.Mobile = 1 Then
                    .Columns.Add("HeaderUserMobile", GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Mobile"), 100, HorizontalAlignment.Left, "")                 '手机
                End If
                If AccAccFld.User.Tel = 1 Then
                    .Columns.Add("HeaderUserTel", GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Tel"), 100, HorizontalAlignment.Left, "")                         '电话
                End If
                If AccAccFld.User.Fax = 1 Then
                    .Columns.Add("HeaderUserFax", GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Fax"), 100, HorizontalAlignment.Left, "")                         '传真
                End If
                If AccAccFld.User.QQ = 1 Then
                    .Columns.Add("HeaderUserQQ", GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/QQ"), 100, HorizontalAlignment.Left, "")                           'QQ
                End If
                If AccAccFld.User.WangWang = 1 Then
                    .Columns.Add("HeaderUserWangWang", GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/WangWang"), 100, HorizontalAlignment.Left, "")         'WangWang
                End If
                If AccAccFld.User.UserStar = 1 Then
                    .Columns.Add("HeaderUserStar", GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Star"), 40, HorizontalAlignment.Left, "")                         'Star
                End If
                If AccAccFld.User.Sex = 1 Then
                    .Columns.Add("HeaderSex", GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Sex"), 40, HorizontalAlignment.Left, "")                         '性别
                End If
                If AccAccFld.User.eMail = 1 Then
                    .Columns.Add("HeaderUserMail", GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Mail"), 150, HorizontalAlignment.Left, "")                         '邮箱
                End If

                If AccAccFld.User.Address = 1 Then
                    .Columns.Add("HeaderAddress", GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Address"), 200, HorizontalAlignment.Left, "")                 '地址
                End If
                    ' The IsSSE column is centred and shows the title from MainMod.IsSSETitle
                    ' rather than the raw flag.
                    If AccAccFld.User.IsSSE = 1 Then
                    .Columns.Add("HeaderIsSSE", GetLanguageData("Caption", "/Root/sPbcOpn/sData/SSE/IsSSE"), 60, HorizontalAlignment.Center, 0)                            'IsSSE
                End If
                If AccAccFld.User.UnitPrice = 1 Then
                    .Columns.Add("HeaderUnitPrice", GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/UnitPrice"), 80, HorizontalAlignment.Left, "")                 '单价
                End If
                ' Time and GUID columns need both the global show setting and the field flag set
                ' to 1. The fill code repeats the same pairs, so a cell is written only when its
                ' column exists.
                If UserSoftSettings.ShowLastTime = 1 And AccAccFld.LastTime = 1 Then
                    .Columns.Add("HeaderLastTime", GetLanguageData("t", "/Root/sPbcOpn/sData/Last.LastTime"), 130, HorizontalAlignment.Left, "")                  '修改时间
                End If
                If UserSoftSettings.ShowAddTime = 1 And AccAccFld.AddTime = 1 Then
                    .Columns.Add("HeaderAddTime", GetLanguageData("t", "/Root/sPbcOpn/sData/Add.Time"), 130, HorizontalAlignment.Left, "")   '添加时间
                End If
                If UserSoftSettings.ShowGUID = 1 And AccAccFld.GUID = 1 Then                                                                                        '显示本条记录的ID
                    .Columns.Add("HeaderGUID", GetLanguageData("t", "/Root/sPbcOpn/sData/ID"), 200, HorizontalAlignment.Left, "")                           '标示
                End If
            '当设置了分页模式时搜索数据使用以下代码循环出数据
            Dim FieldsList As String
            ' This string is both the select list and the lookup table. DataPageList returns a
            ' two-dimensional array whose first index follows a field's position in this list and
            ' whose second index is the row; ArrIndex finds that position by name. A new field
            ' must be added here under the exact name used in the ArrIndex lookups.
            FieldsList = "AccBox.Title,AccUser.PetName,AccAcc.Id,AccAcc.RowGUID,AccAcc.BoxKey,AccAcc.UserID,AccAcc.PassID,AccAcc.Status,AccAcc.ysMoney,AccAcc.yzMoney,AccAcc.sMoney,AccAcc.zMoney,AccAcc.AddIP,AccAcc.AddTime,AccAcc.LastTime,AccAcc.Remark,AccUser.IsSSE,AccUser.sTips,AccUser.IDCardName,AccUser.UserMail,AccUser.UserMobile,AccUser.UserTel,AccUser.UserFax,AccUser.UserQQ,AccUser.UserWangWang,AccUser.Address,AccUser.UnitPrice"
            Dim ArrFieldsList
            ArrFieldsList = Split(FieldsList, ",")
            ' The first join's ON clause restricts rows to the logged-in PassID and carries
            ' OnTrem1; the second join carries OnTrem2. With inner joins these conditions filter
            ' the result. Pages are keyed by AccAcc.Id and ordered by LastTime descending, newest
            ' first.
            rsAccAcc = DataPageList("((AccAcc inner join AccUser On AccAcc.UserID=AccUser.UserID And AccAcc.PassId='" + SysPublic.SafeRequest(LoginUser.PassID, 1, 0) + "' " + OnTrem1 + ") inner join AccBox On AccBox.BoxKey=AccAcc.BoxKey " + OnTrem2 + " )", "AccAcc.Id", FieldsList, ePageSize, SysPublic.BitValue(ePage), QTrem, "", "AccAcc.LastTime Desc", 0, toViewListView)
            ' A result that is not an array means no rows, which leads to the placeholder item in
            ' the Else branch.
            If IsArray(rsAccAcc) Then
                ' cn is the last row index, so a page of 20 rows gives 19 and a single row gives
                ' 0.
                Dim cn = UBound(rsAccAcc, 2)
                ' The totals cover only the rows of this page, not the whole result.
                MoneyS = 0 : MoneyZ = 0
                MoneyYS = 0 : MoneyYZ = 0
                For i = 0 To cn
                    With SysPublic
                        ' Numbers go through BitValue and text through ClearNullValue, so database
                        ' nulls become usable values before display.
                        rsId = CType(.BitValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccAcc.Id"), i).ToString), Long)
                        rsBoxTitle = .ClearNullValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccBox.Title"), i))
                        rsUserID = .ClearNullValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccAcc.UserID"), i).ToString)
                        rsMoneyS = CType(.BitValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccAcc.sMoney"), i)), Double)
                        rsMoneyZ = CType(.BitValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccAcc.zMoney"), i)), Double)
                        rsMoneyYS = CType(.BitValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccAcc.ysMoney"), i)), Double)
                        rsMoneyYZ = CType(.BitValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccAcc.yzMoney"), i)), Double)
                        rsRemark = .ClearNullValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccAcc.Remark"), i).ToString)
                        rsAddTime = .ClearNullValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccAcc.AddTime"), i))
                        rsLastTime = .ClearNullValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccAcc.LastTime"), i))
                        rsUserTitle = .ClearNullValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccUser.PetName"), i))
                        rsIsSSE = CType(.BitValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccUser.IsSSE"), i).ToString), Integer)
                        rsUserTips = .ClearNullValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccUser.sTips"), i))
                        rsIDCardName = .ClearNullValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccUser.IDCardName"), i))
                        rsUserMail = .ClearNullValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccUser.UserMail"), i))
                        rsUserMobile = .ClearNullValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccUser.UserMobile"), i))
                        rsUserTel = .ClearNullValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccUser.UserTel"), i))
                        rsUserFax = .ClearNullValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccUser.UserFax"), i))
                        rsUserQQ = .ClearNullValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccUser.UserQQ"), i))
                        rsUserUserWangWang = .ClearNullValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccUser.UserWangWang"), i))
                        rsAddress = .ClearNullValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccUser.Address"), i))
                         rsUnitPrice = .ClearNullValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccUser.UnitPrice"), i))
                        ' The nine contact fields are passed through SysSecret.DeStrKey with the
                        ' login's sseKey only when the row is flagged IsSSE and checkDataSeeKey()
                        ' returns True; otherwise the stored text is shown unchanged. Remark, pet
                        ' name and unit price are never passed through it.
                        If rsIsSSE = 1 AndAlso checkDataSeeKey() Then                   'IsSSE且密钥符合才解密相关敏感内容
                            rsUserTips = .FilterStrNull(SysSecret.DeStrKey(256, 256, LoginUser.sseKey, rsUserTips), True, False)
                            rsIDCardName = .FilterStrNull(SysSecret.DeStrKey(256, 256, LoginUser.sseKey, rsIDCardName), True, False)
                            rsUserMail = .FilterStrNull(SysSecret.DeStrKey(256, 256, LoginUser.sseKey, rsUserMail), True, False)
                            rsUserMobile = .FilterStrNull(SysSecret.DeStrKey(256, 256, LoginUser.sseKey, rsUserMobile), True, False)
                            rsUserTel = .FilterStrNull(SysSecret.DeStrKey(256, 256, LoginUser.sseKey, rsUserTel), True, False)
                            rsUserFax = .FilterStrNull(SysSecret.DeStrKey(256, 256, LoginUser.sseKey, rsUserFax), True, False)
                            rsUserQQ = .FilterStrNull(SysSecret.DeStrKey(256, 256, LoginUser.sseKey, rsUserQQ), True, False)
                            rsUserUserWangWang = .FilterStrNull(SysSecret.DeStrKey(256, 256, LoginUser.sseKey, rsUserUserWangWang), True, False)
                            rsAddress = .FilterStrNull(SysSecret.DeStrKey(256, 256, LoginUser.sseKey, rsAddress), True, False)
                        End If
                        rsGUID = .BitValue(rsAccAcc(.ArrIndex(ArrFieldsList, "AccAcc.RowGUID"), i))
                    End With


                    ' The item key is "Id" plus the row id, for example Id42; WorkMenuItemExp and
                    ' OpenAccBoxSlt find rows by that key, while Tag holds the bare id for
                    ' Tag-based selection.
                    aryItem = .Items.Add("Id" & rsId, rsId.ToString, 0)
                    aryItem.Tag = rsId
                    ' Adds Columns.Count+1 blank subitems after the item's own text, so every
                    ' column index has a subitem to write into before the keyed assignments below.
                    For pCol = 0 To .Columns.Count
                        aryItem.SubItems.Add("")
                    Next
                    ' IndexOfKey compares keys without regard to case, so HeaderId finds the
                    ' HeaderID column, which is subitem 0.
                    aryItem.SubItems(.Columns.IndexOfKey("HeaderId")).Text = rsId
                    aryItem.SubItems(.Columns.IndexOfKey("HeaderBoxTitle")).Text = rsBoxTitle  '账套名称
                    aryItem.SubItems(.Columns.IndexOfKey("HeaderPetName")).Text = rsUserTitle    '账号昵称
                    aryItem.SubItems(.Columns.IndexOfKey("HeaderUserID")).Text = rsUserID   '账号
                    ' In a single-line If, everything after the colon belongs to the Then part, so
                    ' a total is only accumulated when its column is shown.
                    If UserSoftFn.OpenAccRowS = 1 Then aryItem.SubItems(.Columns.IndexOfKey("HeadersMoney")).Text = rsMoneyS: MoneyS = MoneyS + rsMoneyS            '开放倒入导出时才加入小计
                    ' Only the displayed value is negated. With AccRowZMinus set, a zMoney of 20
                    ' shows as -20, while MoneyZ still adds +20 and the sign is applied again on
                    ' the totals row.
                    If UserSoftFn.OpenAccRowZ = 1 Then aryItem.SubItems(.Columns.IndexOfKey("HeaderzMoney")).Text = IIf(UserSoftSettings.AccRowZMinus = 1, -1, 1) * rsMoneyZ: MoneyZ = MoneyZ + rsMoneyZ
                    ' The YS and YZ columns show the remaining amount. For example, ysMoney 100
                    ' with sMoney 30 shows 70, and the page total adds that 70 rather than the raw
                    ' ysMoney.
                    If UserSoftFn.OpenAccRowYS = 1 Then aryItem.SubItems(.Columns.IndexOfKey("HeaderXysMoney")).Text = rsMoneyYS - rsMoneyS: MoneyYS = MoneyYS + (rsMoneyYS - rsMoneyS)
                    If UserSoftFn.OpenAccRowYZ = 1 Then aryItem.SubItems(.Columns.IndexOfKey("HeaderXyzMoney")).Text = rsMoneyYZ - rsMoneyZ: MoneyYZ = MoneyYZ + (rsMoneyYZ - rsMoneyZ)
                    If AccAccFld.Remark = 1 Then aryItem.SubItems(.Columns.IndexOfKey("HeaderRemark")).Text = rsRemark                      '备注
                    If AccAccFld.User.Tips = 1 Then aryItem.SubItems(.Columns.IndexOfKey("HeadersTips")).Text = rsUserTips                      'account tips
                    If AccAccFld.User.IDCardName = 1 Then aryItem.SubItems(.Columns.IndexOfKey("HeaderIDCardName")).Text = rsIDCardName                      '身份证登记姓名
                     If AccAccFld.User.eMail = 1 Then aryItem.SubItems(.Columns.IndexOfKey("HeaderUserMail")).Text = rsUserMail                      '邮箱
                        If AccAccFld.User.Mobile = 1 Then aryItem.SubItems(.Columns.IndexOfKey("HeaderUserMobile")).Text = rsUserMobile           '手机
                        If AccAccFld.User.Tel = 1 Then aryItem.SubItems(.Columns.IndexOfKey("HeaderUserTel")).Text = rsUserTel                   '电话
                        If AccAccFld.User.Fax = 1 Then aryItem.SubItems(.Columns.IndexOfKey("HeaderUserFax")).Text = rsUserFax                   '传真
                        If AccAccFld.User.QQ = 1 Then aryItem.SubItems(.Columns.IndexOfKey("HeaderUserQQ")).Text = rsUserQQ                      'QQ
                        If AccAccFld.User.WangWang = 1 Then aryItem.SubItems(.Columns.IndexOfKey("HeaderUserWangWang")).Text = rsUserUserWangWang '旺旺
                    If AccAccFld.User.Address = 1 Then aryItem.SubItems(.Columns.IndexOfKey("HeaderAddress")).Text = rsAddress                 '地址
                    If AccAccFld.User.IsSSE = 1 Then aryItem.SubItems(.Columns.IndexOfKey("HeaderIsSSE")).Text = MainMod.IsSSETitle(rsIsSSE)           'IsSSE 
                    If AccAccFld.User.UnitPrice = 1 Then aryItem.SubItems(.Columns.IndexOfKey("HeaderUnitPrice")).Text = rsUnitPrice    '单价
                     If UserSoftSettings.ShowAddTime = 1 And AccAccFld.AddTime = 1 Then aryItem.SubItems(.Columns.IndexOfKey("HeaderAddTime")).Text = rsAddTime '添加时间
                     If UserSoftSettings.ShowLastTime = 1 And AccAccFld.LastTime = 1 Then aryItem.SubItems(.Columns.IndexOfKey("HeaderLastTime")).Text = rsLastTime    '修改时间
                        If UserSoftSettings.ShowGUID = 1 And AccAccFld.GUID = 1 Then aryItem.SubItems(.Columns.IndexOfKey("HeaderGUID")).Text = rsGUID                                                                              'guid
                    Next
                    ' The totals row is appended after the last data row with key sys_itemsumline
                    ' and an empty Tag, so Tag-based actions such as WorkMenuItemExp find nothing
                    ' on it.
                    If txtIsShowSumLine.Checked Then
                        SumLine = .Items.Add("sys_itemsumline", "", 0)
                        SumLine.Tag = ""
                        ' Needed for the per-cell BackColor and Font below to take effect; with
                        ' item style on, the subitems would use the item's look.
                        SumLine.UseItemStyleForSubItems = False
                        For pCol = 0 To .Columns.Count
                            SumLine.SubItems.Add("")
                        Next
                        ' Each totals cell is filled only if its column exists, which keeps
                        ' IndexOfKey from being asked for a key that was never added.
                        If UserSoftFn.OpenAccRowS = 1 Then
                            With SumLine.SubItems(.Columns.IndexOfKey("HeadersMoney"))
                                .Text = MoneyS
                                .BackColor = Color.AntiqueWhite
                                .Font = New System.Drawing.Font(.Font.FontFamily, .Font.Size, FontStyle.Bold)
                            End With
                        End If
                        If UserSoftFn.OpenAccRowZ = 1 Then
                            With SumLine.SubItems(.Columns.IndexOfKey("HeaderzMoney"))
                                ' Applies the same sign rule as the data rows: with AccRowZMinus
                                ' set, a page total of 50 shows as -50.
                                .Text = IIf(UserSoftSettings.AccRowZMinus = 1, -1, 1) * MoneyZ
                                .BackColor = Color.AntiqueWhite
                                .Font = New System.Drawing.Font(.Font.FontFamily, .Font.Size, FontStyle.Bold)
                            End With
                        End If
                        If UserSoftFn.OpenAccRowYS = 1 Then
                            With SumLine.SubItems(.Columns.IndexOfKey("HeaderXysMoney"))
                                .Text = MoneyYS
                                .BackColor = Color.AntiqueWhite
                                .Font = New System.Drawing.Font(.Font.FontFamily, .Font.Size, FontStyle.Bold)
                            End With
                        End If
                        If UserSoftFn.OpenAccRowYZ = 1 Then
                            With SumLine.SubItems(.Columns.IndexOfKey("HeaderXyzMoney"))
                                .Text = MoneyYZ
                                .BackColor = Color.AntiqueWhite
                                .Font = New System.Drawing.Font(.Font.FontFamily, .Font.Size, FontStyle.Bold)
                            End With
                        End If
                    End If
            Else
                ' Placeholder when nothing came back: key Id, text null, and the no-data message
                ' in subitem 1, which falls under the second column.
                LvItem = .Items.Add("Id", "null", 0)
                LvItem.SubItems.Add(GetLanguageData("text", "/Root/sPbcOpn/sData/noData"))
            End If
        End With

        ' Clears the loading picture after either branch; the function then always reports True.
        LoadDataPic(PicLoadData, "")
        Return True
    End Function
    Private Sub PictureExt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureExt.Click      '扩展显示
        PictureExtShowHide()
    End Sub
    ''' <summary>
    ''' Enter in the keyword box runs the same search as the button.
    ''' </summary>
    Private Sub txtKeyWords_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKeyWords.KeyPress
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Enter) '回车
                btnSearch.PerformClick()
        End Select
    End Sub
    ''' <summary>
    ''' Enter opens the record view only when an item is selected; other keys are ignored.
    ''' </summary>
    Private Sub ListView1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyUp   '键值
        Dim Lv As ListView = sender
        With Lv
            If .SelectedItems.Count > 0 Then
                Select Case e.KeyCode
                    Case Keys.Enter '回车
                        ShowAccAccRecord()
                End Select
            End If
        End With
    End Sub
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick       '双击显示账务记录
        ShowAccAccRecord()
    End Sub

    ''' <summary>
    ''' Takes the HeaderUserID text of the selection and uses the first value. The record form opens
    ''' with a filter on AccBoxKey and an AddTime range. Its box, keyword and search type are then
    ''' set and its search button clicked, so that search runs with those values.
    ''' </summary>
    Public Sub ShowAccAccRecord()
        Dim ItemTxt As String
        Dim frmObj
        Dim LvText
        LvText = SysListView.ListViewSlt(ListView1, "subItems", ",", "HeaderUserID")
        ItemTxt = Trim(SysPublic.ClearNullValue(LvText))
        If Not SysPublic.IsBlank(ItemTxt) Then
            Dim SelectItemTxt = Split(ItemTxt, ",")(0)
            If toSpace = 1 Then
                With SysFrm.FrmFindHandle(Me.ParentForm.Handle)
                    ' In embedded mode the record form is placed in Panel2 of the SplitContainer
                    ' on the window found from the parent form's handle.
                    frmObj = MainMod.AccAccRecordGoToSpace(.SplitContainer1.Panel2, AccBoxKey, "AccAccRecord.BoxKey='" + Replace(AccBoxKey, "'", "''") + "' And (AccAccRecord.AddTime Between '" + CStr(Date.Now.Date.AddDays(-UserSoftSettings.DayInterval)) + "' And '" + CStr(Date.Now.Date.AddDays(1)) + "') ")
                End With
            Else
                ' The range runs from DayInterval days before today's midnight to tomorrow's
                ' midnight, so with DayInterval 30 it covers the previous 30 days plus all of
                ' today.
                frmObj = MainMod.AccAccRecordGo(" AccAccRecord.BoxKey='" + Replace(AccBoxKey, "'", "''") + "'  And (AccAccRecord.AddTime Between '" + CStr(Date.Now.Date.AddDays(-UserSoftSettings.DayInterval)) + "' And '" + CStr(Date.Now.Date.AddDays(1)) + "') ", AccBoxKey)
            End If
            With SysNet
                ' The box is matched by GwItem value, and the type by the value UserID, mirroring
                ' the entries SchTypeList adds.
                .comboboxSelect(frmObj.txtBoxKey, AccBoxKey, SysPublicNet.GwItemEnum.value)  '传递搜索内容
            End With
            frmObj.txtKeyWords.text = SelectItemTxt  '传递搜索内容
            With SysNet
                .comboboxSelect(frmObj.txtSchType, "UserID", SysPublicNet.GwItemEnum.value)  '传递搜索类型
            End With
            '传递后搜索
            frmObj.btnSearch.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Opens a record form for each selected user id, filtered by that UserID over the same
    ''' DayInterval window, and fills its search type and keyword. Unlike ShowAccAccRecord it does
    ''' not click the form's search button, so the form shows what the filter given at opening
    ''' selects.
    ''' </summary>
    Private Sub WorkMenuItemRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuItemRow.Click        '用户账务
        Dim ItemTxt As String, ItemTxtArr() As String, ItemIndex As Integer
        Dim frmObj
        Dim LvText = SysListView.ListViewSlt(ListView1, "subItems", ",", "HeaderUserID")
        ItemTxt = Trim(SysPublic.ClearNullValue(LvText))
        ItemTxtArr = Split(ItemTxt, ",")
        ' With MultiSelect off the list normally holds one id; blank entries from the split are
        ' skipped.
        For ItemIndex = 0 To UBound(ItemTxtArr)
            Dim ItemVal As String
            ItemVal = Trim(SysPublic.ClearNullValue(ItemTxtArr(ItemIndex)))
            If Not SysPublic.IsBlank(ItemVal) Then
                frmObj = MainMod.AccAccRecordGo(" AccAccRecord.UserID = '" + Replace(ItemVal, "'", "''") + "' And (AccAccRecord.AddTime Between '" + CStr(Date.Now.Date.AddDays(-UserSoftSettings.DayInterval)) + "' And '" + CStr(Date.Now.Date.AddDays(1)) + "') ", ItemVal)
                With SysNet
                    .comboboxSelect(frmObj.txtSchType, "UserID", SysPublicNet.GwItemEnum.value)  '传递搜索类型
                End With
                frmObj.txtKeyWords.text = ItemVal        '传递搜索内容
            End If
        Next
    End Sub
    ''' <summary>
    ''' Passes the selected user id and pet name, both read by column key, along with ListView1.
    ''' </summary>
    Private Sub WorkMenuItemInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkMenuItemInfo.Click  '用户信息
        UserManage.ShowUserInfo(Trim(SysPublic.ClearNullValue(SysListView.ListViewSlt(ListView1, "subItems", ",", "HeaderUserID"))), ListView1, Trim(SysPublic.ClearNullValue(SysListView.ListViewSlt(ListView1, "subItems", ",", "HeaderPetName"))))
    End Sub

    ''' <summary>
    ''' Passes AccAccSpace as the mode in embedded mode and an empty string otherwise, together with
    ''' the window found from the parent form's handle.
    ''' </summary>
    Private Sub WorkMenuItemRowAnalyse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuItemRowAnalyse.Click
        UserManage.UserItemAnalyse(Trim(SysPublic.ClearNullValue(SysListView.ListViewSlt(ListView1, "subItems", ",", "HeaderUserID"))), IIf(toSpace = 1, "AccAccSpace", ""), SysFrm.FrmFindHandle(Me.ParentForm.Handle), Trim(SysPublic.ClearNullValue(SysListView.ListViewSlt(ListView1, "subItems", ",", "HeaderPetName"))))
    End Sub
    ''' <summary>
    ''' Positions the panel so its right edge ends 30 pixels right of the toggle picture's left
    ''' edge, and its top overlaps the search box's bottom by one pixel. A picture at X 500 with a
    ''' 300-wide panel puts the panel at X 230. Visibility and the icon are then flipped together.
    ''' </summary>
    Public Sub PictureExtShowHide()
        Me.SchFormExt.Location = New System.Drawing.Point(Me.PictureExt.Location.X - Me.SchFormExt.Width + 30, Me.SchFormBox.Location.Y + Me.SchFormBox.Height - 1)
        If Not Me.SchFormExt.Visible Then
            Me.PictureExt.Image = SysLoad.ImageList12.Images("vHidden")
            Me.SchFormExt.Visible = True
        Else
            Me.PictureExt.Image = SysLoad.ImageList12.Images("vShow")
            Me.SchFormExt.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Uses the same toggle; since this picture is only reachable while the panel shows, the click
    ''' hides it.
    ''' </summary>
    Private Sub picBoxCloseExLayer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBoxCloseExLayer.Click       '关闭扩展层
       PictureExtShowHide()
    End Sub
    ''' <summary>
    ''' Hovering swaps between close1 and close2; Load sets close1 as the resting image.
    ''' </summary>
    Private Sub picBoxCloseExLayer_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBoxCloseExLayer.MouseEnter        '鼠标进入
        picBoxCloseExLayer.Image = My.Resources.close2
    End Sub
    Private Sub picBoxCloseExLayer_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBoxCloseExLayer.MouseLeave    '鼠标离开
        picBoxCloseExLayer.Image = My.Resources.close1
    End Sub

    ''' <summary>
    ''' Prints what ListView1 currently holds, so only the loaded page is covered; printing every
    ''' matching row goes through WorkMenuPrintAll instead.
    ''' </summary>
    Private Sub WorkMenuPrintPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkMenuPrintPage.Click
        Dim ArrayData As DataTable = SysListView.ListviewToDataTable(ListView1, "all")
        Dim SysPrint As New PrintDataTableClass(ArrayData, Application.StartupPath)
        Call PrintDataTableSettingGet(SysPrint, "AccAcc")
        With SysPrint
            .Print(UserSoftSettings.AccRowAddDefaultPrintQuietly)
        End With
    End Sub
    ''' <summary>
    ''' Same as page printing, but only the selection is converted to the table.
    ''' </summary>
    Private Sub WorkMenuPrintSlt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuPrintSlt.Click  '打印所选单元格 
        Dim ArrayData As DataTable = SysListView.ListviewToDataTable(ListView1, "select")
        Dim SysPrint As New PrintDataTableClass(ArrayData, Application.StartupPath)
        Call PrintDataTableSettingGet(SysPrint, "AccAcc")
        With SysPrint
            .Print(UserSoftSettings.AccRowAddDefaultPrintQuietly)
        End With
    End Sub
    ''' <summary>
    ''' Both print handlers read back the settings stored under the same AccAcc name used here.
    ''' </summary>
    Private Sub WorkMenuPrintSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuPrintSettings.Click '打印设置
        PrintDataTableSettingSet(Me.ListView1, "AccAcc")
    End Sub
    ''' <summary>
    ''' PageFldConfigSet receives this form under the AccAcc name, while loadListView reads its
    ''' field flags from UserSoftConfig.Fld.AccAcc.
    ''' </summary>
    Private Sub WorkMenuPageConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuPageConfig.Click     '页面设置
        PageFldConfigSet("AccAcc", Me)
    End Sub
    ''' <summary>
    ''' DataToExcelLanguage is applied to the exporter before the conversion, then the rows of the
    ''' current page are exported.
    ''' </summary>
    Private Sub WorkMenuExcelPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkMenuExcelPage.Click  '导出当前页
        Dim SysToExcel As New DataToExcelClass
        DataToExcelLanguage(SysToExcel)
        With SysToExcel
            Dim ArrayData As DataTable = SysListView.ListviewToDataTable(ListView1, "all")
            .DataTableToExcel(ArrayData)
        End With
    End Sub
    Private Sub WorkMenuExcelSlt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkMenuExcelSlt.Click  '导出所选单元格
        Dim SysToExcel As New DataToExcelClass
        DataToExcelLanguage(SysToExcel)
        With SysToExcel
            Dim ArrayData As DataTable = SysListView.ListviewToDataTable(ListView1, "select")
            .DataTableToExcel(ArrayData)
        End With
    End Sub
    ''' <summary>
    ''' Reruns the current search into another ListView with toViewListView set to 1; the print-all
    ''' and export-all handlers call it to fill their temporary window.
    ''' </summary>
    Public Sub DataToViewListView(ByRef mLv As ListView)              '输出整理后的数据到ListView 获得符合条件的所有数据
        SearchBin(mLv, 1)
    End Sub
    ''' <summary>
    ''' Builds a temporary list window, fills it through DataToViewListView and clicks its print
    ''' button. PerformClick runs that handler synchronously, so Dispose only happens after it
    ''' returns.
    ''' </summary>
    Private Sub WorkMenuPrintAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuPrintAll.Click       '打印所有符合条件的
        Dim myViewListViewFrm
        myViewListViewFrm = MainMod.ViewListViewFrm()
        DataToViewListView(myViewListViewFrm.ListView1)
        myViewListViewFrm.BtnPrint.PerformClick()
        myViewListViewFrm.Dispose()
    End Sub

    ''' <summary>
    ''' Same sequence as WorkMenuPrintAll, but it clicks the window's export button.
    ''' </summary>
    Private Sub WorkMenuExcelAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuExcelAll.Click  ' 导出所有符合条件的
        Dim myViewListViewFrm
        myViewListViewFrm = MainMod.ViewListViewFrm()
        DataToViewListView(myViewListViewFrm.ListView1)
        myViewListViewFrm.BtnToExcel.PerformClick()
        myViewListViewFrm.Dispose()
    End Sub

    ''' <summary>
    ''' Copies the last clicked cell; if no cell has been clicked yet, SltCellTxt is Nothing and
    ''' nothing happens. The optional message shows at most 100 characters plus "...", so a
    ''' 150-character text shows only its first 100.
    ''' </summary>
    Private Sub WorkMenuItemCopyCell_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuItemCopyCell.Click   '复制当前单元格内容
        Dim ClipTxt As String = SltCellTxt
        If ClipTxt Is Nothing Then Exit Sub
        Clipboard.SetDataObject(ClipTxt)
        If UserSoftSettings.CopyOkMsg = 1 Then
            Dim txtShows As String
            txtShows = IIf(ClipTxt.Length > 100, SysPublic.xLeft(ClipTxt, 100) & "...", ClipTxt)
            CopyDataMsg(txtShows)
        End If
    End Sub
    Private Sub WorkMenuItemCopyRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuItemCopyRow.Click  '复制所选行内容
        ' The selected rows are fetched with two spaces and a >>> line passed as the separators.
        Dim ClipTxt As String = SysListView.ListViewSltRowData(ListView1, Space(2), vbCrLf & ">>>" & vbCrLf)
        Clipboard.SetDataObject(ClipTxt.ToString)
        If UserSoftSettings.CopyOkMsg = 1 Then
            Dim txtShows As String
            txtShows = IIf(ClipTxt.Length > 100, SysPublic.xLeft(ClipTxt, 100) & "...", ClipTxt)
            CopyDataMsg(txtShows)
        End If
    End Sub
    ''' <summary>
    ''' On Error Resume Next covers clicks on empty space, where GetItemAt returns Nothing; the
    ''' assignment is then skipped and the previous cell text is kept.
    ''' </summary>
    Private Sub ListView1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseClick
        '选择单元格
        On Error Resume Next
        Dim xPoint = e.X
        SltCellTxt = ListView1.GetItemAt(e.X, e.Y).GetSubItemAt(e.X, e.Y).Text
    End Sub
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick    '头部排序
        ListViewSortOrder(sender, Me.m_SortingColumn, e)
    End Sub

    ''' <summary>
    ''' Opens the remark editor for the first selected row, found through its Tag id, and only when
    ''' the Remark field flag is on. One form per row is kept by setting its Tag to Frm_AccAccInfo_
    ''' plus the id; a second request brings that form to the front instead of opening a copy.
    ''' </summary>
    Private Sub WorkMenuItemExp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuItemExp.Click
        Dim itemKey As String, mItem As Object, isOpenExp As FldAccAccType
        Dim ItemTxtArr() As String
        Dim ItemTxt As String = Trim(SysPublic.ClearNullValue(SysListView.ListViewSlt(ListView1, "Tag", ",", "")))
        If Not SysPublic.IsBlank(ItemTxt) Then
            ItemTxtArr = Split(ItemTxt, ",")
            mItem = Trim(ItemTxtArr(0))
            isOpenExp = UserSoftConfig.Fld.AccAcc
            If Not SysPublic.IsBlank(mItem) And isOpenExp.Remark = 1 Then
                itemKey = "Id" & mItem
                Dim frmName As String = "Frm_AccAccInfo_" & mItem
                If Not SysFrm.FrmIsOpen(frmName, FormClass.checkTypeEnum.Tag) Then
                    Dim buf As New AccAccInfo
                    With buf
                        .Tag = frmName
                        .fromFrm = Me
                        .Id = mItem
                        .ItemKey = itemKey
                        ' The titles and the remark text are read from the row looked up by key Id
                        ' plus the id, under the same column keys loadListView assigned.
                        .BoxTitle = ListView1.Items(itemKey).SubItems(ListView1.Columns.IndexOfKey("HeaderBoxTitle")).Text
                        .UserTitle = ListView1.Items(itemKey).SubItems(ListView1.Columns.IndexOfKey("HeaderPetName")).Text
                        .txtExp.Text = ListView1.Items(itemKey).SubItems(ListView1.Columns.IndexOfKey("HeaderRemark")).Text
                        .Show()
                        .BringToFront()
                    End With
                Else
                    SysFrm.FrmBringToFront(frmName, FormClass.checkTypeEnum.Tag)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a clientUserCls from the first selected row's user id, pet name and, when that column
    ''' is enabled, unit price, then hands it with the type string to MainMod.toUserAccBoxSlt.
    ''' Appending a comma before the split guarantees index 0 exists even with no selection; it is
    ''' then empty and nothing happens.
    ''' </summary>
    Private Sub OpenAccBoxSlt(ByVal addType)
        Dim ItemTxt As Object, LvText As Object, ItemTxtArr As String(), ItemIndex As Integer
        LvText = SysListView.ListViewSlt(ListView1, "key", ",", "")
        ItemTxtArr = Split(LvText & ",", ",")
        ItemTxt = ItemTxtArr(0)
        If Not SysPublic.IsBlank(ItemTxt) Then
            Dim clientUserObj = New clientUserCls
            With clientUserObj
                .UserID = SysPublic.BitValue(ListView1.Items(ItemTxt).SubItems(ListView1.Columns.IndexOfKey("HeaderUserID")).Text)
                .PetName = ListView1.Items(ItemTxt).SubItems(ListView1.Columns.IndexOfKey("HeaderPetName")).Text
                ' The unit price cell is read only when the UnitPrice column was added; otherwise
                ' no column with that key exists.
                If UserSoftConfig.Fld.AccAcc.User.UnitPrice = 1 Then
                    .UnitPrice = SysPublic.IsNumbStr(ListView1.Items(ItemTxt).SubItems(ListView1.Columns.IndexOfKey("HeaderUnitPrice")).Text)
                End If
            End With
            MainMod.toUserAccBoxSlt(addType, clientUserObj)
        End If
    End Sub
    ''' <summary>
    ''' The four add-row handlers differ only in the type string passed: ys, yz, s or z.
    ''' </summary>
    Private Sub WorkMenuAddRowYS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuAddRowYS.Click   '新增账务应收
        OpenAccBoxSlt("ys")
    End Sub
    Private Sub WorkMenuAddRowYZ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuAddRowYZ.Click '新增账务应支
        OpenAccBoxSlt("yz")
    End Sub
    Private Sub WorkMenuAddRowS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuAddRowS.Click '新增账务收入
        OpenAccBoxSlt("s")
    End Sub
    Private Sub WorkMenuAddRowZ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuAddRowZ.Click  '新增账务支出
        OpenAccBoxSlt("z")
    End Sub
End Class
