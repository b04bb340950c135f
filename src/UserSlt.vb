''' <summary>
''' A dialog form for finding a user in a paged list and returning the chosen row to the caller
''' through userObj. SearchBin turns the search type, the keywords and the precise and encrypted
''' checkboxes into a SQL condition string, and UserManage.loadListView fills ListView1 from it for
''' the page in txtPage at the size in txtPageSize. The paging controls and Enter in the keyword box
''' change txtPage and then click btnSearch, so every reload runs through SearchBin. A double-click,
''' Enter on a selected row or btnSlt calls ReturnUser, which copies that row's cells into userObj
''' and then sets DialogResult to OK.
''' </summary>
Public Class UserSlt
    '定义按哪列排序
    Private m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' Set from outside this class and late-bound, so ReturnUser sets each property by name at run
    ''' time, and the object must expose every property written there.
    ''' </summary>
    Friend userObj As Object
    ''' <summary>
    ''' Public and not called inside this class, so it must be called from outside to fill the
    ''' search types. It preselects index 1, the second entry, so the list needs at least two items.
    ''' </summary>
    Public Sub FormLoad()
        UserManage.SchTypeList(txtSchType)
        txtSchType.SelectedIndex = 1
        txtPageSize.Text = UserSoftSettings.PageSize
    End Sub
    '执行搜索
    Public Sub SearchBin()
        Dim strWhere As String = ""
        Dim KeyWords As String = ""
        Dim SchType As String = ""
        '搜索类型=============================================================
        Dim curItem As GwItem
        ' If the selected item is not a GwItem, SchType stays blank, no condition is built, and
        ' the list loads without a filter.
        curItem = TryCast(txtSchType.Items(txtSchType.SelectedIndex), GwItem)
        If curItem IsNot Nothing Then
            SchType = curItem.value
        End If
        '搜索关键词============================================================
        KeyWords = SysPublic.SafeRequest(Trim(txtKeyWords.Text), 1, 0)
        '初始化SQL条件=========================================================
        strWhere = ""
        ' Both the type and the keywords must be non-blank. Otherwise strWhere stays empty and
        ' loadListView gets no filter.
        If SysPublic.IsBlank(SchType) = False And SysPublic.IsBlank(KeyWords) = False Then
            '拼接字符串
            Dim match As String = IIf(txtIsPrecise.Checked, " = '" & KeyWords & "'", " like '%" & KeyWords & "%'")
            ' LCase makes the column match ignore case, but the SQL is built with SchType as the
            ' user picked it.
            Select Case LCase(SchType)
                ' For these columns each row carries an IsSSE flag, so the condition selects the
                ' encrypted rows or the plain rows, never both.
                Case "stips", "idcardname", "usermail", "usermobile", "usertel", "userfax", "userqq", "userwangwang", "address", "remark"
                    If txtIsEncrypt.Checked = True Then
                        ' If the key check fails, the method leaves before loadListView, so the
                        ' earlier results stay on screen.
                        If checkDataSeeKey() = False Then
                            Exit Sub
                        End If
                        ' An encrypted value can only be compared whole, so the keyword is
                        ' encrypted with the user's key and matched with '='. The precise box is
                        ' then checked to show this. Example: SchType "UserTel" gives " IsSSE=1
                        ' And UserTel = '<encrypted keyword>'".
                        strWhere = " IsSSE=1 And " & SchType & " = '" & SysSecret.EnStrKey(256, 256, LoginUser.sseKey, KeyWords) & "'"
                        txtIsPrecise.Checked = True
                    Else
                        ' Example: keywords "Li" on "IDCardName", not precise, gives " IsSSE=0 And
                        ' IDCardName like '%Li%'".
                        strWhere = " IsSSE=0 And " & SchType & match
                    End If
                Case Else
                    ' Other columns have no IsSSE term, so the match string is used against the
                    ' column as it stands.
                    strWhere = SchType & match
            End Select
        End If
        ' The page box counts from 1 but is passed counting from 0. For example, page "3" is
        ' passed as 2.
        UserManage.loadListView(ListView1, strWhere, SysPublic.BitValue(txtPage.Text) - 1, SysPublic.BitTrueValue(txtPageSize.Text), 0)
    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        SearchBin()
    End Sub

    '点击不同列排序
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' m_SortingColumn is the only state kept between column clicks, and it is handed to
        ' ListViewSortOrder on each click.
        ListViewSortOrder(sender, m_SortingColumn, e)
    End Sub
    '双击返回
    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ListView1.MouseDoubleClick
        ReturnUser()
    End Sub
    Private Sub ListView1_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ListView1.KeyUp
        Dim lsv As ListView = DirectCast(sender, ListView)
        With lsv
            ' Enter returns a user only while a row is selected. Other keys are ignored.
            If .SelectedItems.Count > 0 Then
                Select Case e.KeyCode
                    Case Keys.Enter
                        ReturnUser()
                End Select
            End If
        End With
    End Sub
    Public Sub ReturnUser()

        ' Any line that raises an error is skipped. For example, a column key that is not found
        ' makes IndexOfKey return -1, and reading SubItems(-1) fails. That property keeps its old
        ' value, and DialogResult is still set to OK.
        On Error Resume Next

        ' The selected item's key, used below to index SelectedItems. If it is blank, userObj is
        ' left untouched but the dialog still closes with OK.
        Dim uid As Object = SysListView.ListViewSlt(ListView1, "key", ",", "")

        If SysPublic.IsBlank(uid) = False Then
            With userObj
                .UserID = ListView1.SelectedItems.Item(uid).SubItems(ListView1.Columns.IndexOfKey("HeaderUserID")).Text                   'UserID
                .PetName = ListView1.SelectedItems.Item(uid).SubItems(ListView1.Columns.IndexOfKey("HeaderPetName")).Text            'PetName
                .IDCardName = ListView1.SelectedItems.Item(uid).SubItems(ListView1.Columns.IndexOfKey("HeaderIDCardName")).Text      'IDCardName
                ' Numeric fields go through SysPublic.BitValue, while text fields are copied as
                ' displayed.
                .UnitPrice = SysPublic.BitValue(ListView1.SelectedItems.Item(uid).SubItems(ListView1.Columns.IndexOfKey("HeaderUnitPrice")).Text)      'UnitPrice
                .UserStar = SysPublic.BitValue(ListView1.SelectedItems.Item(uid).SubItems(ListView1.Columns.IndexOfKey("HeaderUserStar")).Text)          'UserStar

                .GUserID = SysPublic.BitValue(ListView1.SelectedItems.Item(uid).SubItems(ListView1.Columns.IndexOfKey("HeaderGUserID")).Text)        'GUserID
                .sTips = ListView1.SelectedItems.Item(uid).SubItems(ListView1.Columns.IndexOfKey("HeadersTips")).Text                    'sTips

                .UserMobile = ListView1.SelectedItems.Item(uid).SubItems(ListView1.Columns.IndexOfKey("HeaderUserMobile")).Text          'UserMobile
                .UserTel = ListView1.SelectedItems.Item(uid).SubItems(ListView1.Columns.IndexOfKey("HeaderUserTel")).Text                'UserTel
                .UserFax = ListView1.SelectedItems.Item(uid).SubItems(ListView1.Columns.IndexOfKey("HeaderUserFax")).Text                'UserFax
                .UserQQ = ListView1.SelectedItems.Item(uid).SubItems(ListView1.Columns.IndexOfKey("HeaderUserQQ")).Text                  'UserQQ
                .UserWangWang = ListView1.SelectedItems.Item(uid).SubItems(ListView1.Columns.IndexOfKey("HeaderUserWangWang")).Text      'UserWangWang
                ' Sex is read from the subitem's Tag, not its Text.
                .Sex = SysPublic.BitValue(ListView1.SelectedItems.Item(uid).SubItems(ListView1.Columns.IndexOfKey("HeaderSex")).tag)   'Sex

                .UserMail = ListView1.SelectedItems.Item(uid).SubItems(ListView1.Columns.IndexOfKey("HeaderUserMail")).Text              'UserMail
                .Address = ListView1.SelectedItems.Item(uid).SubItems(ListView1.Columns.IndexOfKey("HeaderAddress")).Text                'Address
                .Remark = ListView1.SelectedItems.Item(uid).SubItems(ListView1.Columns.IndexOfKey("HeaderRemark")).Text                  'Remark
                .Birthday = ListView1.SelectedItems.Item(uid).SubItems(ListView1.Columns.IndexOfKey("HeaderBirthday")).Text              'Birthday

            End With
        End If
        Me.DialogResult = DialogResult.OK ' ends ShowDialog; under Mono a Hide() here leaves the other windows disabled
    End Sub
    Private Sub txtPage_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPage.KeyPress
        '只能输入数字，小数点，退格键
        SysObj.zNumbCheckABS(e, txtPage)
    End Sub
    Private Sub PicBoxPageFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBoxPageFirst.Click
        ' Jumps to page 1, then reloads through the search button so the current filter is applied
        ' again.
        txtPage.Text = 1
        btnSearch.PerformClick()
    End Sub
    Private Sub LinkLabelPageP_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelPageP.LinkClicked
        PagePre()
    End Sub
    Private Sub PicBoxPageP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBoxPageP.Click
        PagePre()
    End Sub
    Private Sub LinkLabelPageN_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelPageN.LinkClicked
        PageNext()
    End Sub
    Private Sub PicBoxPageLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBoxPageLast.Click
        btnSearch.PerformClick()
    End Sub
    Private Sub PicBoxPageN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBoxPageN.Click
        PageNext()
    End Sub
    '页码切换
    Public Sub PagePre()
        ' The page is clamped at 1. For example, "5" becomes 4, and "1" stays 1.
        txtPage.Text = IIf(SysPublic.BitValue(txtPage.Text) - 1 < 1, 1, SysPublic.BitValue(txtPage.Text) - 1)
        btnSearch.PerformClick()
    End Sub
    Public Sub PageNext()
        ' This step sets no upper bound. For example, "2" becomes 3.
        txtPage.Text = SysPublic.BitValue(txtPage.Text) + 1
        btnSearch.PerformClick()
    End Sub
    Private Sub txtPageSize_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPageSize.KeyPress
        '只能输入数字，小数点，退格键
        SysObj.zNumbCheckABS(e, txtPageSize)
    End Sub
    Private Sub UserSlt_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clears the shared reference to this form before the closing effect runs and the form is
        ' disposed.
        Frm_UserSlt_Handle = Nothing
        SysNet.FormEffect(Me, "out", SoftLocationSetting.FrmEffect)
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' MultiSelect is off, so ReturnUser works with at most one selected row.
    ''' </summary>
    Private Sub UserSlt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With ListView1
            .LabelEdit = False
            .AllowColumnReorder = True
            .CheckBoxes = False
            .FullRowSelect = True
            .GridLines = True
            .MultiSelect = False
        End With
        '窗体特效
        SysNet.FormEffect(Me, "in", SoftLocationSetting.FrmEffect)
        '加载语言包
        LoadFrmLanguage()
    End Sub
    '根据语言包改变界面
    Public Sub LoadFrmLanguage()
        '按钮
        LabelSchType.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/schType")
        ' Each control takes its caption and its font from the same language path. The label and
        ' the type dropdown share one path.
        SetObjFontGUI(LabelSchType, "/Root/sPbcOpn/FrmCry/schType")
        SetObjFontGUI(txtSchType, "/Root/sPbcOpn/FrmCry/schType")
        SetObjFontGUI(txtKeyWords, "/Root/sPbcOpn/FrmCry/schKwd")

        btnSearch.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/schBin")
        SetObjFontGUI(btnSearch, "/Root/sPbcOpn/FrmCry/schBin")
        txtIsPrecise.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/schPie")
        SetObjFontGUI(txtIsPrecise, "/Root/sPbcOpn/FrmCry/schPie")
        txtIsEncrypt.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/schSSE")
        SetObjFontGUI(txtIsEncrypt, "/Root/sPbcOpn/FrmCry/schSSE")
        btnSlt.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/sltReturn")
        SetObjFontGUI(btnSlt, "/Root/sPbcOpn/FrmCry/sltReturn")
        LabelPageSize.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmPage/FrmPage/Page.6")
        SetObjFontGUI(LabelPageSize, "/Root/sPbcOpn/FrmPage/FrmPage/Page.6")
        SetObjFontGUI(txtPageSize, "/Root/sPbcOpn/FrmPage/FrmPage/Page.6")

        LinkLabelPageP.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmPage/FrmPage/Page.1")
        SetObjFontGUI(LinkLabelPageP, "/Root/sPbcOpn/FrmPage/FrmPage/Page.1")
        LinkLabelPageN.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmPage/FrmPage/Page.2")
        SetObjFontGUI(LinkLabelPageN, "/Root/sPbcOpn/FrmPage/FrmPage/Page.2")
        SetObjFontGUI(txtPage, "/Root/sPbcOpn/FrmPage/FrmPage/Page.4")
    End Sub
    Private Sub btnSlt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSlt.Click
        ReturnUser()
    End Sub
    Private Sub txtKeyWords_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKeyWords.KeyPress
        Select Case e.KeyChar
            ' Enter in the keyword box clicks btnSearch, so it runs the same search as the button.
            Case Chr(13) '回车
                btnSearch.PerformClick()
        End Select
    End Sub
End Class
