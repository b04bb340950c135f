' Builds the main window's menus, toolbar and status-bar actions, and handles their clicks by
' opening child forms. Most handlers follow one pattern: put a fixed name in the child's Tag, then
' ask FrmIsOpen whether a form with that Tag exists. If none exists, the handler creates the form,
' titles it from the language data, parents it to this window and shows it; otherwise
' FrmBringToFront raises the existing one. The account-box items come from the AccBox table for
' LoginUser, and the language items come from the *.Language files. Both kinds of item are added
' to a drop-down and to an m_items_ list, and their Click handlers read the item's Tag. Many
' toolbar buttons and menu items simply PerformClick another item, so each action's real work
' lives in one handler.
Imports CyteVelSysPublicNet

Partial Public Class sFrame
    Inherits System.Windows.Forms.Form

    ''用户0级目录
    '读取自己已经添加的0级用户目录
    Public Sub CreatToolsMenuAccBox()
        '从数据库中读取当前用户
        Dim eFieldStr As String : eFieldStr = "Id,RowGUID,PassID,BoxKey,Title"
        ' eFieldList holds the same column names in query order, so ArrIndex can turn a name into
        ' its row position in Rs; a new column needs only a change to eFieldStr.
        Dim eFieldList As Array : eFieldList = Split(eFieldStr, ",")

        ' The PassID passes through SafeRequest before it is joined into the query, and rows come
        ' back newest LastTime first, which sets the order of the menu items.
        Dim Rs : Rs = GetRsRows("Select " & eFieldStr & " From AccBox" & " Where PassID='" & SafeRequest(LoginUser.PassID, 1, 0) & "'" & " order by LastTime Desc")
        ' When GetRsRows returns no array, no items are added and the drop-down keeps whatever it
        ' already held.
        If IsArray(Rs) = False Then 'IsArray(Rs) = -1 说明数据已经读完了
            Exit Sub
        End If

        Dim eRowID As Object
        Dim eColKey As String
        Dim eColTitle As String
        Dim ToolsMenuAccBox As ToolStripMenuItem 'SysFrame.ToolStripMenuItem
        ''读取主体数据到列表中
        For eRowID = 0 To UBound(Rs, 2)
            ' Rs is indexed (column, row), as UBound(Rs, 2) in the loop shows, so the column index
            ' comes first and eRowID second.
            eColKey = Rs(ArrIndex(eFieldList, "BoxKey"), eRowID) : eColTitle = Rs(ArrIndex(eFieldList, "Title"), eRowID)
            ToolsMenuAccBox = New ToolStripMenuItem
            With ToolsMenuAccBox
                .Text = eColTitle
                ' UpdateToolsMenuAccBox finds the item by this exact Name through IndexOfKey, so
                ' both methods must build it as "MenuAccBox" plus the key.
                .Name = "MenuAccBox" & eColKey
                ' The Tag keeps the bare key, which ToolsMenuAccBoxClick reads to decide which box
                ' to open.
                .Tag = eColKey
                AddHandler .Click, AddressOf ToolsMenuAccBoxClick
            End With
            ' Nothing here removes earlier items, so each call appends a full new set to both the
            ' drop-down and m_items_ToolsMenuAccBox.
            Me.HeadMenuAccBox.DropDownItems.Add(ToolsMenuAccBox)
            Me.m_items_ToolsMenuAccBox.Add(ToolsMenuAccBox)
        Next eRowID
    End Sub
    '清空自己已经添加的0级用户目录
    Public Sub ClearToolsMenuAccBox()
        ' Only the drop-down is emptied; the m_items_ToolsMenuAccBox list keeps its entries.
        Me.HeadMenuAccBox.DropDownItems.Clear()
    End Sub
    '刷新自己已经添加的0级用户目录
    Public Sub UpdateToolsMenuAccBox(ByVal eKey As String, ByVal eTitle As String)
        With Me.HeadMenuAccBox.DropDownItems
            ' eKey must match an item built by CreatToolsMenuAccBox: if no match exists,
            ' IndexOfKey returns -1 and Item(-1) throws.
            .Item(.IndexOfKey("MenuAccBox" & eKey)).Text = eTitle
        End With
    End Sub
    '点击快捷按钮之后
    Private Sub ToolsMenuAccBoxClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim ToolsMenuAccBox : ToolsMenuAccBox = CType(sender, ToolStripMenuItem)
        Dim eKey As String : eKey = ToolsMenuAccBox.Tag
        ' Each key gets its own window name, for example key "7" gives "Frm_AccBox7", so different
        ' boxes open side by side while a second click on the same box only raises its window.
        Dim eFrmName As String : eFrmName = "Frm_AccBox" & eKey
        If FrmIsOpen(eFrmName, FormClass.checkTypeEnum.Tag) = False Then
            With New AccBox
                .Text = ToolsMenuAccBox.Text
                .Tag = eFrmName
                .AccBoxKey = eKey '初次加载窗口的时候，先将对应的记录加载进来
                ' AccBoxKey is set before AccWorkSpace runs, so the workspace opens with this
                ' box's records.
                .AccWorkSpace("AccBoxAnalyse")
                .MdiParent = Me
                .Show()
                .BringToFront()
            End With
        Else
            FrmBringToFront(eFrmName, FormClass.checkTypeEnum.Tag)
        End If
    End Sub

    ''' <summary>
    ''' Closes this window and replaces LoginUser with a fresh PassType, so nothing of the previous
    ''' user remains, before the login form is shown again.
    ''' </summary>
    Private Sub HeadMenuUserChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuUserChange.Click
        '重新登录系统
        Me.Close()

        '· 重登到登录页面中
        LoginUser = New PassType
        Login.Show()
        Login.Focus()
    End Sub
    '添加0级记账本目录
    Private Sub HeadMenuAccBoxAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuAccBoxAdd.Click
        Dim eFrmName As String : eFrmName = "Frm_AccBoxAdd"
        If FrmIsOpen(eFrmName, FormClass.checkTypeEnum.Tag) = False Then
            With New AccBoxAdd
                .Text = GetLanguageData("frmTAdd", "/Root/sFrm/AccBox")
                .Tag = eFrmName
                .MdiParent = Me
                .Show()
                .BringToFront()
            End With
        Else
            FrmBringToFront(eFrmName, FormClass.checkTypeEnum.Tag)
        End If
    End Sub
    '记账课程表的添加
    Private Sub HeadMenuAccCourseAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuAccCourseAdd.Click
        ' This form is shown modally with ShowDialog and has no MdiParent, so the handler waits
        ' here until the dialog closes.
        Dim eFrmName As String : eFrmName = "Frm_AccCourseAdd"
        If FrmIsOpen(eFrmName, FormClass.checkTypeEnum.Tag) = False Then
            With New AccCourseAdd
                .Text = GetLanguageData("frmTAdd", "/Root/sFrm/AccCue")
                .Tag = eFrmName
                .ShowDialog()
            End With
        Else
            FrmBringToFront(eFrmName, FormClass.checkTypeEnum.Tag)
        End If
    End Sub
    '上课列表
    Private Sub HeadMenuAccCourse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuAccCourse.Click
        Dim eFrmName As String : eFrmName = "Frm_AccCourse"
        If FrmIsOpen(eFrmName, FormClass.checkTypeEnum.Tag) = False Then
            With New AccCourse
                .Text = GetLanguageData("frmTManage", "/Root/sFrm/AccCue")
                .Tag = eFrmName
                .MdiParent = Me
                .Show()
                .BringToFront()
            End With
        Else
            FrmBringToFront(eFrmName, FormClass.checkTypeEnum.Tag)
        End If
    End Sub
    '系统分类系列属性的维护链接
    Public Sub HeadMenuAccType(ByVal eKey As String)
        Dim eFrmName As String : eFrmName = "Frm_AccTypeManage"
        If FrmIsOpen(eFrmName, FormClass.checkTypeEnum.Tag) = False Then
            With New AccTypeSpace
                .Text = GetLanguageData("Caption", "/Root/sFrm/AccType") ' "记账会计科目管理"
                .Tag = eFrmName
                .MdiParent = Me
                .Show()
                '打开指定的页面
                .AccWorkSpace(eKey)
                '设置当前窗口的活动性
                .BringToFront()
            End With
        Else
            ' The AccWorkSpace call on FrmFind's result is resolved at run time, so the form
            ' registered under this Tag must have that method.
            FrmFind(eFrmName, FormClass.checkTypeEnum.Tag).AccWorkSpace(eKey)
            FrmBringToFront(eFrmName, FormClass.checkTypeEnum.Tag)
        End If
    End Sub

    ''' <summary>
    ''' The ten handlers that follow differ only in the key they pass: an Add and a Manage page each
    ''' for InC, OutC, Handler, payType and Voucher.
    ''' </summary>
    Private Sub HeadMenuAccTypeInCAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuAccTypeInCAdd.Click
        HeadMenuAccType("InCAdd")
    End Sub
    Private Sub HeadMenuAccTypeInCManage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuAccTypeInCManage.Click
        HeadMenuAccType("InCManage")
    End Sub
    Private Sub HeadMenuAccTypeOutCAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuAccTypeOutCAdd.Click
        HeadMenuAccType("OutCAdd")
    End Sub
    Private Sub HeadMenuAccTypeOutCManage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuAccTypeOutCManage.Click
        HeadMenuAccType("OutCManage")
    End Sub
    Private Sub HeadMenuAccTypeHandlerAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuAccTypeHandlerAdd.Click
        HeadMenuAccType("HandlerAdd")
    End Sub
    Private Sub HeadMenuAccTypeHandlerManage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuAccTypeHandlerManage.Click
        HeadMenuAccType("HandlerManage")
    End Sub
    Private Sub HeadMenuAccTypepayTypeAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuAccTypepayTypeAdd.Click
        HeadMenuAccType("payTypeAdd")
    End Sub
    Private Sub HeadMenuAccTypepayTypeManage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuAccTypepayTypeManage.Click
        HeadMenuAccType("payTypeManage")
    End Sub
    Private Sub HeadMenuAccTypeVoucherAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuAccTypeVoucherAdd.Click
        HeadMenuAccType("VoucherAdd")
    End Sub
    Private Sub HeadMenuAccTypeVoucherManage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuAccTypeVoucherManage.Click
        HeadMenuAccType("VoucherManage")
    End Sub


    ''' <summary>
    ''' Contacts and bank cards share the single AccCCTSpace window through AccCCTSpaceBin, each
    ''' handler choosing its page by key.
    ''' </summary>
    Private Sub HeadMenuClientAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuClientAdd.Click
        '添加联系人
        AccCCTSpaceBin("UserAdd", False)
    End Sub
    Private Sub HeadMenuClientManage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuClientManage.Click
        '联系人管理
        AccCCTSpaceBin("UserManage", False)
    End Sub
    '录入新一笔账
    Private Sub ToolNewAccAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolNewAccAcc.Click
        Dim eFrmName As String : eFrmName = "Frm_AccBoxSlt"
        If FrmIsOpen(eFrmName, FormClass.checkTypeEnum.Tag) = False Then
            With New AccBoxSlt
                .Text = GetLanguageData("frmTSlt", "/Root/sFrm/AccBox")
                .Tag = eFrmName
                ' Empty values mean no preset box and no preset operation, so the selector opens
                ' in its plain state.
                .memoIdArr = ""     '设置直接插入时的账本ID默认值
                .memoaddRowType = ""    '设置直接添加或者减少的时候的操作类型，时间推移 MoveTime，添加一笔数据 AddRow
                .MdiParent = Me
                .Show()
                .BringToFront()
                ' loadListView runs after Show, and it runs again whenever the window is already
                ' open, so the list is re-read on every click.
                .loadListView()
            End With
        Else
            FrmFind(eFrmName, FormClass.checkTypeEnum.Tag).loadListView()
            FrmBringToFront(eFrmName, FormClass.checkTypeEnum.Tag)
        End If
    End Sub
    '用户管理
    Private Sub ToolUserManage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolUserManage.Click
        ' The toolbar button reuses the menu handler, so both always open the same page.
        Me.HeadMenuClientManage.PerformClick()
    End Sub
    '账户往来管理
    Private Sub ToolAccAccRowManage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolAccAccRowManage.Click
        Me.HeadMenuAccAccRowManage.PerformClick()
    End Sub
    '添加银行卡
    Private Sub HeadMenuAccBankAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuAccBankAdd.Click
        AccCCTSpaceBin("BankAdd", False)
    End Sub
    '管理银行卡
    Private Sub HeadMenuAccBankManage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuAccBankManage.Click
        AccCCTSpaceBin("BankManage", False)
    End Sub
    ''' <summary>
    ''' notAutoLoadData reaches AccCCTWorkSpace only when a new window is created; an open window
    ''' gets the one-argument call, which uses that method's own default.
    ''' </summary>
    Public Sub AccCCTSpaceBin(ByVal eKey As String, Optional ByVal notAutoLoadData As Boolean = False)
        '用户系列属性的维护链接
        Dim eFrmName As String : eFrmName = "Frm_AccCCTSpace"
        If FrmIsOpen(eFrmName, FormClass.checkTypeEnum.Tag) = False Then
            With New AccCCTSpace
                .Text = GetLanguageData("Caption", "/Root/sFrm/AccCCT") ' "记账会计科目管理"
                .Tag = eFrmName
                .MdiParent = Me
                .Show()
                '打开指定的页面
                .AccCCTWorkSpace(eKey, notAutoLoadData)
                '设置当前窗口的活动性
                .BringToFront()
            End With
        Else
            FrmFind(eFrmName, FormClass.checkTypeEnum.Tag).AccCCTWorkSpace(eKey)
            FrmBringToFront(eFrmName, FormClass.checkTypeEnum.Tag)
        End If
    End Sub
    '软件说明链接
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        About.ShowDialog()
    End Sub
    Private Sub HeadMenuUserPassLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuUserPassLog.Click
        Dim eFrmName As String : eFrmName = "Frm_UserPassLog"
        If FrmIsOpen(eFrmName, FormClass.checkTypeEnum.Tag) = False Then
            With New UserPassLog
                .Text = GetLanguageData("frmTManage", "/Root/sFrm/PassLog")
                .Tag = eFrmName
                .MdiParent = Me
                .Show()
                ' With AutoLoadData equal to 1, the form's search button is clicked once right
                ' after Show, so the list fills at once; any other value leaves it empty until the
                ' user searches.
                If UserSoftSettings.AutoLoadData = 1 Then
                    .btnSearch.PerformClick()
                End If
                .BringToFront()
            End With
        Else
            FrmBringToFront(eFrmName, FormClass.checkTypeEnum.Tag)
        End If
    End Sub
    '账户往来管理
    Private Sub HeadMenuAccAccRowManage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuAccAccRowManage.Click
        Dim eFrmName As String : eFrmName = "Frm_AccAccRecord"
        If FrmIsOpen(eFrmName, FormClass.checkTypeEnum.Tag) = False Then
            With New AccAccRecord
                .Text = GetLanguageData("frmTManage", "/Root/sFrm/AccRow")
                .Tag = eFrmName
                .MdiParent = Me
                .Show()
                If UserSoftSettings.AutoLoadData = 1 Then
                    .btnSearch.PerformClick()
                End If
                .BringToFront()
            End With
        Else
            FrmBringToFront(eFrmName, FormClass.checkTypeEnum.Tag)
        End If
    End Sub
    '账户管理
    Private Sub HeadMenuAccAccManage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuAccAccManage.Click
        Dim eFrmName As String : eFrmName = "Frm_AccAcc"
        If FrmIsOpen(eFrmName, FormClass.checkTypeEnum.Tag) = False Then
            With New AccAcc
                .Text = GetLanguageData("frmTManage", "/Root/sFrm/AccAcc") ' "账户管理"
                .Tag = eFrmName
                .MdiParent = Me
                .Show()
                If UserSoftSettings.AutoLoadData = 1 Then
                    .btnSearch.PerformClick()
                End If
                .BringToFront()
            End With
        Else
            FrmBringToFront(eFrmName, FormClass.checkTypeEnum.Tag)
        End If
    End Sub

    Private Sub ToolAccAccManage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolAccAccManage.Click
        Me.HeadMenuAccAccManage.PerformClick()
    End Sub
    '用户登录日志
    Private Sub ToolUserPassLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolUserPassLog.Click
        Me.HeadMenuUserPassLog.PerformClick()
    End Sub
    '财富总结管理
    Private Sub HeadMenuSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuSummary.Click
        ' Summary is the shared default instance, parented and shown on every click with no Tag
        ' check, so repeated clicks reuse one window.
        Summary.MdiParent = Me
        Summary.Show()
        Summary.Focus()
    End Sub
    '传印按钮
    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        ' Any error from here on is skipped and the next statement runs, so a print that cannot
        ' happen ends without a message.
        On Error Resume Next
        Dim eMargins As System.Drawing.Printing.Margins
        With Me.PrintForm1
            eMargins = New System.Drawing.Printing.Margins
            With eMargins
                ' Margins are in hundredths of an inch, so 12 on each side is 0.12 inch.
                .Left = 12 : .Right = 12 : .Top = 12 : .Bottom = 12
            End With
            .PrinterSettings.DefaultPageSettings.Margins = eMargins
        End With
        ' Only the active child window is printed; when no child is active, Form is Nothing and
        ' the resulting error is absorbed by the resume statement.
        Me.PrintForm1.Form = ActiveMdiChild
        Me.PrintForm1.Print()
    End Sub
    '资源保险--数据保险
    Private Sub HeadMenuSafeDataSafe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuSafeDataSafe.Click
        Dim eFrmName As String : eFrmName = "Frm_dataSafe"
        If FrmIsOpen(eFrmName, FormClass.checkTypeEnum.Tag) = False Then
            With New dataSafe
                .Text = GetLanguageData("frmTManage", "/Root/sFrm/dataSafe") ' "数据管理"
                .Tag = eFrmName
                .ShowDialog()
            End With
        Else
            FrmBringToFront(eFrmName, FormClass.checkTypeEnum.Tag)
        End If
    End Sub
    '首选项参数设置
    Private Sub HeadMenuManageConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuManageConfig.Click
        ' ConfigSpace is a shared instance; its three pages are loaded in order, then sysSetting
        ' is selected as the starting tab.
        With ConfigSpace
            .Show()
            .AccWorkSpace("sysSetting")
            .AccWorkSpace("sysFn")
            .AccWorkSpace("SysOther")
            .SelectedPageTabItem("Frm_sysSetting")
            .Focus()
        End With
    End Sub
    '获取最新的软件更新点击事件
    Private Sub HelpMenuOnlineUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenuOnlineUpdate.Click
        ' The argument joins the edition, the flag "showerr" and SysLoad's window handle as a
        ' 32-bit number, separated by "|||".
        xCommand(SoftFilePath.OnlineUpdate, SoftEdition() & "|||showerr|||" & SysLoad.Handle.ToInt32())
    End Sub
    '访问程序的主页
    Private Sub HelpMenuHomePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenuHomePage.Click
        On Error Resume Next
        ' The address is read from the system settings and opened with the shell's default
        ' handler; a missing or bad address is skipped silently.
        System.Diagnostics.Process.Start(GetSysSettingsData("url", "/Root/WServer/SoftPage"))
    End Sub
    '访问在线帮助
    Private Sub HelpMenuHelpOnline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenuHelpOnline.Click
        On Error Resume Next
        System.Diagnostics.Process.Start(GetSysSettingsData("url", "/Root/WServer/HelpPage"))
    End Sub
    '访问赐教点击事件
    Private Sub HelpMenuComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenuComment.Click
        On Error Resume Next
        System.Diagnostics.Process.Start(GetSysSettingsData("url", "/Root/WServer/CommentPage"))
    End Sub
    '修改帐户密码
    Private Sub HeadMenuSafeLoginPwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuSafeLoginPwd.Click
        ' The shared ReNewPwd instance is shown modally and then disposed, so the next access to
        ' it creates a fresh form with empty fields.
        With ReNewPwd
            .ShowDialog()
            .Dispose()
        End With

    End Sub
    '修改个人资料
    Private Sub HeadMenuSafeMyData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuSafeMyData.Click
        Dim eFrmName As String : eFrmName = "Frm_myData"
        If FrmIsOpen(eFrmName, FormClass.checkTypeEnum.Tag) = False Then
            With New myData
                .Text = GetLanguageData("frmTUpdate", "/Root/sFrm/UserPass")
                .Tag = eFrmName
                .MdiParent = Me
                .Show()
                .BringToFront()
            End With
        Else
            FrmBringToFront(eFrmName, FormClass.checkTypeEnum.Tag)
        End If
    End Sub
    '界面语言的读取秀员加载
    Public Sub MenuLanguageLoad()
        Dim I As Integer

        Dim eFileDir() As String
        ' Only files ending in .Language directly in the language folder are listed; subfolders
        ' are not searched.
        eFileDir = IO.Directory.GetFiles(SoftLanguage.StartupPath, "*.Language") ' 取文件夹下的所有文件名(含路径)
        If eFileDir.Length > 0 Then
            For I = 0 To eFileDir.Length - 1
                Dim eLanguageFileLast As String : eLanguageFileLast = IO.Path.GetFileName(eFileDir(I))
                Dim LanguageInfo As Object = CreateXmlDoc()
                LanguageInfo.async = False

                '装载菜单
                If LanguageInfo.loadXML(ReadStreamFile("utf-8", SoftLanguage.StartupPath + eLanguageFileLast)) = True Then
                    Dim eMenuLanguageItem As New ToolStripMenuItem
                    With eMenuLanguageItem
                        ' The menu label comes from the /Root/Language entry inside the file, not
                        ' from the file name.
                        .Text = GetXmlDocData(LanguageInfo, "text", "/Root/Language")
                        .Name = "MenuLanguage_" & eLanguageFileLast
                        .Tag = eLanguageFileLast
                        ' The comparison ignores case, so the current language is ticked even if
                        ' its saved name differs in case from the file on disk.
                        If LCase(SoftLanguageDefaultFilePath()) = LCase(eLanguageFileLast) Then
                            .Checked = True
                        End If
                        AddHandler .Click, AddressOf MenuLanguageClick
                    End With
                    Me.HeadMenuLanguage.DropDownItems.Add(eMenuLanguageItem)
                    Me.m_items_MenuLanguage.Add(eMenuLanguageItem)
                End If
            Next
        End If

        ' The separator and the edit item are added even when no language file is found.
        Dim eLanguageFrom As New ToolStripSeparator
        Me.HeadMenuLanguage.DropDownItems.Add(eLanguageFrom)

        Dim eLanguageAddMenu As New ToolStripMenuItem
        With eLanguageAddMenu
            .Text = GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/Language.Edit") ' "编辑语言文件"
            .Image = My.Resources.photo_icon
            .Name = "MenuLanguage_Edit_Sys"
            AddHandler .Click, AddressOf MenuLanguageClick2
        End With
        Me.HeadMenuLanguage.DropDownItems.Add(eLanguageAddMenu)
    End Sub
    '切换语言
    Private Sub MenuLanguageClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim Menu_Language As Object = CType(sender, ToolStripMenuItem)
        Dim eLanguageFile As String = Menu_Language.Tag

        ' The choice is written to the ini before the words are loaded, so it is kept for the next
        ' start.
        SaveOverlayIni(SoftLanguage.DefaultIniPath, "LanguageFile=" & eLanguageFile)
        GetLanguageWords(SoftLanguage.StartupPath, eLanguageFile, 0)

        ' Every menu item in the drop-down is unticked, including the edit item, and only the
        ' clicked one is ticked again after LoadFrmLanguage has run.
        For Each m_item As Object In Me.HeadMenuLanguage.DropDownItems
            If TypeOf (m_item) Is ToolStripMenuItem Then
                m_item.Checked = False
            End If
        Next
        '重新加载菜单，以加载窗口新语言
        LoadFrmLanguage()

        Menu_Language.Checked = True
    End Sub
    '编辑语言
    Private Sub MenuLanguageClick2(ByVal sender As Object, ByVal e As EventArgs)
        Dim eFrmName As String : eFrmName = "Frm_EditLanguage"
        If FrmIsOpen(eFrmName, FormClass.checkTypeEnum.Tag) = False Then
            With New EditLanguage
                .Text = GetLanguageData("Caption", "/Root/sFrm/LanguageEdit") ' "语言编辑"
                .Tag = eFrmName
                ' The editor opens with the current language file's path and its loaded words
                ' already filled in.
                .LanguageFile.Text = LanguageFilePath.ToString()
                .LanguageTxt.Text = LanguageFileWord.ToString
                .MdiParent = Me
                .Show()
            End With
        Else
            FrmBringToFront(eFrmName, FormClass.checkTypeEnum.Tag)
        End If
    End Sub


    Private Sub HeadMenuHideLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuHideLock.Click
        LocksFrame()
    End Sub
    ''' <summary>
    ''' Keeps asking checkDataLock until it returns True, retrying in a loop.
    ''' MenuItemMax is clicked only after it returns True.
    ''' </summary>
    Public Sub LocksFrame()
        Do While checkDataLock() = False
        Loop
        SysLoad.MenuItemMax.PerformClick()
    End Sub
    Private Sub HeadMenuHideSFrame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuHideSFrame.Click
        ' The window is hidden rather than closed, so it and its child windows stay alive until it
        ' is shown again.
        Me.WindowState = FormWindowState.Minimized
        Me.Hide()
    End Sub
    '在线访问点击事件
    Private Sub ToolStripStatusAd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusAd.Click
        On Error Resume Next
        ' The status label's Tag holds the address to open; a blank Tag does nothing.
        Dim eUrl As String : eUrl = Me.ToolStripStatusAd.Tag
        If IsBlank(eUrl) = False Then
            Process.Start(eUrl)
        End If
    End Sub


    Private Sub HeadMenuNewAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuNewAccount.Click
        ToolNewAccAcc.PerformClick()
    End Sub
    '点击自动保险
    Private Sub ToolStripStatusAutoSafe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusAutoSafe.Click

        ' The config handler selects the sysSetting tab first, and the next line then moves the
        ' selection to the SysOther tab.
        Me.HeadMenuManageConfig.PerformClick()
        '定位到自动保险时间设置
        ConfigSpace.SelectedPageTabItem("Frm_SysOther")
    End Sub
    Private Sub HeadMenuSafeAutoSafe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadMenuSafeAutoSafe.Click
        Me.ToolStripStatusAutoSafe.PerformClick()
    End Sub
    '包含的软件模块功能(标准版)
    Private Sub ToolStripStatusEditionStandard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusEditionStandard.Click
        ' The edition file is switched first, then the frame is updated from
        ' UserSoftFn.UserSoftFnEdition and LoadSoftFn reapplies the features, so the status text
        ' below shows the edition that was just loaded.
        With SysFn
            .UserSoftFnFileChange("Standard")
            .sFrameUserSoftFnEdition(UserSoftFn.UserSoftFnEdition)
        End With

        LoadSoftFn()
        Me.ToolStripStatusEdition.Text = SysFn.UserSoftFnEditionT(UserSoftFn.UserSoftFnEdition) '当前温版本
    End Sub
    '基础版本
    Private Sub ToolStripStatusEditionBasic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusEditionBasic.Click
        ' Same steps as the Standard handler, with "Basic" as the edition key.
        With SysFn
            .UserSoftFnFileChange("Basic")
            .sFrameUserSoftFnEdition(UserSoftFn.UserSoftFnEdition)
        End With

        LoadSoftFn()
        Me.ToolStripStatusEdition.Text = SysFn.UserSoftFnEditionT(UserSoftFn.UserSoftFnEdition) '当前温版本
    End Sub
    '软件欢迎屏
    Private Sub HelpMenuSoftWelcome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenuSoftWelcome.Click
        ' Children join the main window before Show: a child that joins only in its Load gets its window
        ' made anew inside that Load under Mono, which runs Load twice, leaves a dead window behind and
        ' hangs when a child is maximised. Its Load then sets the same parent again, which does nothing.
        Welcome.MdiParent = Me
        Welcome.Show()
        Welcome.Focus()
    End Sub
    '帮助链接,访问本地帮助
    Private Sub HelpMenuHelpLocal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenuHelpLocal.Click
        ' Opens the local help file, with this window as the parent of the help viewer.
        Help.ShowHelp(Me, SoftFilePath.HelpFile)
    End Sub
End Class
