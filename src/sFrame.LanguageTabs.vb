' Localizes the main MDI window and keeps a tab strip in step with its open child windows.
' LoadFrmLanguage reads each caption from language data, addressed by an attribute name and a node
' path, and for menu items applies a font from the same path. The tab methods treat a string key
' as the link between a tab and a child form: AddPageTabItem stores the key as the tab's Name, the
' click handlers hand that Name to SysFrm, and MdiChildActivate looks the tab up again from the
' active child's Tag. CreatMdiPage has to run before the tab methods, because it sizes, wires and
' hosts the MdiPage control.
Imports GatherWealthSysPublicNet

Partial Public Class sFrame
    Inherits Form

    ''' <summary>
    ''' Sets the window caption, every menu item, the toolbar buttons and the status labels from the
    ''' current language data. Calling it again reassigns each text. Menu items take both their text
    ''' and their font from one node, so changing a caption's path means changing both calls of the
    ''' pair.
    ''' </summary>
    Sub LoadFrmLanguage()
        ' Any failing lookup or assignment is skipped and the next line still runs, so one missing
        ' language entry cannot stop the rest of the window from being localized. A control whose
        ' lookup raised an error keeps the text it already had.
        On Error Resume Next
        ' The form caption comes from the frame's own node, and all menu paths below extend this
        ' node with /Menu/.
        Me.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame")

        ' Each menu item uses the same pair of calls: its text from the "Caption" attribute of its
        ' node, then SetObjFontGUI on that control with the identical path.
        HeadMenuFile.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/File")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuFile, "/Root/sSys/sFrame/Menu/File")
        HeadMenuNewAccount.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/NewAccount")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuNewAccount, "/Root/sSys/sFrame/Menu/NewAccount")

        HeadMenuHideLock.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/Lock")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuHideLock, "/Root/sSys/sFrame/Menu/Lock")
        HeadMenuHideSFrame.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/NotifyIcon")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuHideSFrame, "/Root/sSys/sFrame/Menu/NotifyIcon")
        HeadMenuUserChange.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/UserChange")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuUserChange, "/Root/sSys/sFrame/Menu/UserChange")

        HeadMenuExit.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/Exit")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuExit, "/Root/sSys/sFrame/Menu/Exit")
        ' Group items such as this one are parents whose Add, Manage and Clear entries follow.
        ' Each child reads its own node, so a group and its children can be renamed independently.
        HeadMenuAccBoxGroup.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccBox")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccBoxGroup, "/Root/sSys/sFrame/Menu/AccBox")
        HeadMenuAccBoxAdd.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccBoxAdd")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccBoxAdd, "/Root/sSys/sFrame/Menu/AccBoxAdd")
        HeadMenuAccBox.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccBoxManage")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccBox, "/Root/sSys/sFrame/Menu/AccBoxManage")
        HeadMenuAccBoxClear.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccBoxClear")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccBoxClear, "/Root/sSys/sFrame/Menu/AccBoxClear")
        HeadMenuPublic.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/GE")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuPublic, "/Root/sSys/sFrame/Menu/GE")
        ' Control names and node names do not always match. This Course group reads the AccCue
        ' nodes, so the path for a new item has to be taken from the language data, not worked out
        ' from the control's name.
        HeadMenuAccCourseGroup.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccCueGroup")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccCourseGroup, "/Root/sSys/sFrame/Menu/AccCueGroup")
        HeadMenuAccCourseAdd.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccCueAdd")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccCourseAdd, "/Root/sSys/sFrame/Menu/AccCueAdd")
        HeadMenuAccCourse.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccCueManage")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccCourse, "/Root/sSys/sFrame/Menu/AccCueManage")
        HeadMenuAccBank.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccBankGroup")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccBank, "/Root/sSys/sFrame/Menu/AccBankGroup")
        HeadMenuAccBankAdd.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccBankAdd")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccBankAdd, "/Root/sSys/sFrame/Menu/AccBankAdd")
        HeadMenuAccBankManage.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccBankManage")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccBankManage, "/Root/sSys/sFrame/Menu/AccBankManage")
        HeadMenuAccTypeInC.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccTypeInCGroup")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccTypeInC, "/Root/sSys/sFrame/Menu/AccTypeInCGroup")
        HeadMenuAccTypeInCAdd.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccTypeInCAdd")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccTypeInCAdd, "/Root/sSys/sFrame/Menu/AccTypeInCAdd")
        HeadMenuAccTypeInCManage.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccTypeInCManage")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccTypeInCManage, "/Root/sSys/sFrame/Menu/AccTypeInCManage")
        HeadMenuAccTypeOutC.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccTypeOutCGroup")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccTypeOutC, "/Root/sSys/sFrame/Menu/AccTypeOutCGroup")
        HeadMenuAccTypeOutCAdd.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccTypeOutCAdd")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccTypeOutCAdd, "/Root/sSys/sFrame/Menu/AccTypeOutCAdd")
        HeadMenuAccTypeOutCManage.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccTypeOutCManage")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccTypeOutCManage, "/Root/sSys/sFrame/Menu/AccTypeOutCManage")
        HeadMenuAccTypeHandler.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccHandlerGroup")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccTypeHandler, "/Root/sSys/sFrame/Menu/AccHandlerGroup")
        HeadMenuAccTypeHandlerAdd.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccHandlerAdd")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccTypeHandlerAdd, "/Root/sSys/sFrame/Menu/AccHandlerAdd")
        HeadMenuAccTypeHandlerManage.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccHandlerManage")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccTypeHandlerManage, "/Root/sSys/sFrame/Menu/AccHandlerManage")
        HeadMenuAccTypepayType.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccpayTypeGroup")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccTypepayType, "/Root/sSys/sFrame/Menu/AccpayTypeGroup")
        HeadMenuAccTypepayTypeAdd.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccpayTypeAdd")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccTypepayTypeAdd, "/Root/sSys/sFrame/Menu/AccpayTypeAdd")
        HeadMenuAccTypepayTypeManage.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccpayTypeManage")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccTypepayTypeManage, "/Root/sSys/sFrame/Menu/AccpayTypeManage")
        HeadMenuAccTypeVoucher.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccVoucherGroup")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccTypeVoucher, "/Root/sSys/sFrame/Menu/AccVoucherGroup")
        HeadMenuAccTypeVoucherAdd.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccVoucherAdd")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccTypeVoucherAdd, "/Root/sSys/sFrame/Menu/AccVoucherAdd")
        HeadMenuAccTypeVoucherManage.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccVoucherManage")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccTypeVoucherManage, "/Root/sSys/sFrame/Menu/AccVoucherManage")

        ' The Client menu and its two children read the AccUser nodes, another place where the
        ' control name and the node name differ.
        HeadMenuClient.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccUser")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuClient, "/Root/sSys/sFrame/Menu/AccUser")
        HeadMenuClientAdd.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccUserAdd")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuClientAdd, "/Root/sSys/sFrame/Menu/AccUserAdd")
        HeadMenuClientManage.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AccUserManage")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuClientManage, "/Root/sSys/sFrame/Menu/AccUserManage")


        ' The Manage group reads Manage, ManageAcc and ManageAccRow. Its children are named
        ' Acc…Manage in the code but Manage… in the data.
        HeadMenuManage.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/Manage")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuManage, "/Root/sSys/sFrame/Menu/Manage")
        HeadMenuAccAccManage.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/ManageAcc")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccAccManage, "/Root/sSys/sFrame/Menu/ManageAcc")
        HeadMenuAccAccRowManage.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/ManageAccRow")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuAccAccRowManage, "/Root/sSys/sFrame/Menu/ManageAccRow")


        HeadMenuSummary.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/Summary")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuSummary, "/Root/sSys/sFrame/Menu/Summary")
        HeadMenuUserPassLog.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/PassLog")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuUserPassLog, "/Root/sSys/sFrame/Menu/PassLog")
        HeadMenuManageConfig.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/UserConfig")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuManageConfig, "/Root/sSys/sFrame/Menu/UserConfig")
        ' The Safe group's entries read mixed node names (SafeData, PassPwd, PassData, AutoSafe,
        ' dataBackup), so each entry's path must be copied exactly as the data spells it.
        HeadMenuSafe.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/Safe")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuSafe, "/Root/sSys/sFrame/Menu/Safe")
        HeadMenuSafeDataSafe.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/SafeData")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuSafeDataSafe, "/Root/sSys/sFrame/Menu/SafeData")
        HeadMenuSafeLoginPwd.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/PassPwd")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuSafeLoginPwd, "/Root/sSys/sFrame/Menu/PassPwd")
        HeadMenuSafeMyData.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/PassData")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuSafeMyData, "/Root/sSys/sFrame/Menu/PassData")
        HeadMenuSafeAutoSafe.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/AutoSafe")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuSafeAutoSafe, "/Root/sSys/sFrame/Menu/AutoSafe")
        HeadMenuSafeBackup.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/dataBackup")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuSafeBackup, "/Root/sSys/sFrame/Menu/dataBackup")

        ' View and Window items keep their designer names (…ToolStripMenuItem) but read View… and
        ' Window… nodes, in the same text-plus-font pattern.
        ViewMenu.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/View")
        Call SysLanguageNet.SetObjFontGUI(ViewMenu, "/Root/sSys/sFrame/Menu/View")
        ToolBarToolStripMenuItem.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/ViewTools")
        Call SysLanguageNet.SetObjFontGUI(ToolBarToolStripMenuItem, "/Root/sSys/sFrame/Menu/ViewTools")
        StatusBarToolStripMenuItem.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/ViewStatus")
        Call SysLanguageNet.SetObjFontGUI(StatusBarToolStripMenuItem, "/Root/sSys/sFrame/Menu/ViewStatus")
        WindowsMenu.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/Window")
        Call SysLanguageNet.SetObjFontGUI(WindowsMenu, "/Root/sSys/sFrame/Menu/Window")
        CascadeToolStripMenuItem.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/WindowCascade")
        Call SysLanguageNet.SetObjFontGUI(CascadeToolStripMenuItem, "/Root/sSys/sFrame/Menu/WindowCascade")
        TileVerticalToolStripMenuItem.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/WindowTileVertical")
        Call SysLanguageNet.SetObjFontGUI(TileVerticalToolStripMenuItem, "/Root/sSys/sFrame/Menu/WindowTileVertical")
        TileHorizontalToolStripMenuItem.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/WindowTileHorizontal")
        Call SysLanguageNet.SetObjFontGUI(TileHorizontalToolStripMenuItem, "/Root/sSys/sFrame/Menu/WindowTileHorizontal")
        ArrangeIconsToolStripMenuItem.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/WindowArrangeIcons")
        Call SysLanguageNet.SetObjFontGUI(ArrangeIconsToolStripMenuItem, "/Root/sSys/sFrame/Menu/WindowArrangeIcons")
        CloseAllToolStripMenuItem.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/WindowCloseAll")
        Call SysLanguageNet.SetObjFontGUI(CloseAllToolStripMenuItem, "/Root/sSys/sFrame/Menu/WindowCloseAll")
        ' The Language menu is relabelled like any other item. Its children are not set here.
        HeadMenuLanguage.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/Language")
        Call SysLanguageNet.SetObjFontGUI(HeadMenuLanguage, "/Root/sSys/sFrame/Menu/Language")
        HelpMenu.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/Help")
        Call SysLanguageNet.SetObjFontGUI(HelpMenu, "/Root/sSys/sFrame/Menu/Help")
        HelpMenuSoftWelcome.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/SoftWelcome")
        Call SysLanguageNet.SetObjFontGUI(HelpMenuSoftWelcome, "/Root/sSys/sFrame/Menu/SoftWelcome")

        HelpMenuHelpLocal.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/HelpLocal")
        Call SysLanguageNet.SetObjFontGUI(HelpMenuHelpLocal, "/Root/sSys/sFrame/Menu/HelpLocal")
        HelpMenuHelpOnline.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/HelpOnline")
        Call SysLanguageNet.SetObjFontGUI(HelpMenuHelpOnline, "/Root/sSys/sFrame/Menu/HelpOnline")

        HelpMenuOnlineUpdate.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/OnlineUpd")
        Call SysLanguageNet.SetObjFontGUI(HelpMenuOnlineUpdate, "/Root/sSys/sFrame/Menu/OnlineUpd")
        HelpMenuHomePage.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/HomePage")
        Call SysLanguageNet.SetObjFontGUI(HelpMenuHomePage, "/Root/sSys/sFrame/Menu/HomePage")
        HelpMenuComment.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/Comment")
        Call SysLanguageNet.SetObjFontGUI(HelpMenuComment, "/Root/sSys/sFrame/Menu/Comment")
        AboutToolStripMenuItem.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sSys/sFrame/Menu/About")
        Call SysLanguageNet.SetObjFontGUI(AboutToolStripMenuItem, "/Root/sSys/sFrame/Menu/About")

        ' Toolbar buttons use a different scheme: all of them read one shared ToolBtn node, and
        ' the attribute name (ToolNewAcc, ToolUserManage, …) picks the button's text. No
        ' SetObjFontGUI call is made for them, so they keep their existing fonts.
        ToolNewAccAcc.Text = SysLanguageNet.GetLanguageData("ToolNewAcc", "/Root/sSys/sFrame/ToolBtn")

        ToolUserManage.Text = SysLanguageNet.GetLanguageData("ToolUserManage", "/Root/sSys/sFrame/ToolBtn")

        ToolAccAccManage.Text = SysLanguageNet.GetLanguageData("ToolAccManage", "/Root/sSys/sFrame/ToolBtn")
        ToolAccAccRowManage.Text = SysLanguageNet.GetLanguageData("ToolAccRowManage", "/Root/sSys/sFrame/ToolBtn")
        ToolUserPassLog.Text = SysLanguageNet.GetLanguageData("ToolPassLog", "/Root/sSys/sFrame/ToolBtn")

        ' The print button also reads from the shared ToolBtn node, through the ToolPrintWindow
        ' attribute.
        PrintToolStripButton.Text = SysLanguageNet.GetLanguageData("ToolPrintWindow", "/Root/sSys/sFrame/ToolBtn")

        ' Both edition labels are filled from nodes under /Root/Program, not under the frame's
        ' node. Which label is shown is not decided here.
        ToolStripStatusEditionStandard.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/Program/Standard")
        ToolStripStatusEditionBasic.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/Program/Basic")
        ' This label reads attribute "t" instead of "Caption", from a node under /Root/sFrm. Both
        ' the attribute and the path must match the data exactly for the text to load.
        ToolStripStatusWaring.Text = SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccWaring")
    End Sub

    ''' <summary>
    ''' Prepares the MdiPage tab control and puts it inside MdiPageBox. Its width is copied from the
    ''' host once, at this point. Handlers are attached on every call, so calling this twice would
    ''' run each tab handler twice per click.
    ''' </summary>
    Sub CreatMdiPage()
        With MdiPage
            '设置大小
            .Width = MdiPageBox.Width
            '-设置位置
            .Location = New System.Drawing.Point(0, 4)
            '添加事件
            If UserSoftSettings.DoubleClickCloseFrm = 1 Then AddHandler MdiPage.DoubleClick, AddressOf MdiPage_DoubleClick
            ' Click is always wired. Double-click-to-close is wired only when the user setting
            ' equals 1, and the setting is read only here, when the control is created.
            AddHandler MdiPage.Click, AddressOf MdiPage_Click

            '添加控件
            MdiPageBox.Controls.Add(MdiPage)
        End With
    End Sub

    '新增窗体TabPage
    Sub AddPageTabItem(ByVal eKey As String, ByVal eTitle As String)
        ' Adds a tab for a child form. eKey becomes the tab's Name, which the click handlers pass
        ' to SysFrm and which IndexOfKey and RemoveByKey search. eTitle is only the visible text,
        ' so the key must be the same one the child form carries in its Tag.
        With MdiPage
            ' The strip is shown again on every add, because DelPageTabItem hides it once the last
            ' tab is gone.
            .Visible = True
            .TabPages.Add(eKey, eTitle)
        End With
    End Sub

    '删除窗体TabPage
    Sub DelPageTabItem(ByVal eKey As String)
        ' Removes the tab whose Name equals eKey. A key with no matching tab removes nothing, and
        ' the visibility step below still runs.
        With MdiPage
            .TabPages.RemoveByKey(eKey)

            ' Visibility follows the count: with two tabs, removing one leaves 1 and the strip
            ' stays shown; removing the last leaves 0 and the strip is hidden, so no empty bar
            ' remains.
            If .TabCount > 0 Then
                .Visible = True
            Else
                .Visible = False
            End If

        End With
    End Sub

    '选择PageTab时事件
    Sub SelectedPageTabItem(ByVal eKey As String)
        ' Selects the tab matching eKey by position, so the order of tabs does not need to match
        ' the order of child windows.
        With MdiPage
            ' IndexOfKey returns the tab's position among TabPages, or -1 when no tab has that
            ' Name.
            .SelectedIndex = .TabPages.IndexOfKey(eKey)
        End With
    End Sub

    ''' <summary>
    ''' Double-clicking closes the form belonging to the selected tab. FrmClose receives the tab's
    ''' Name with byKey, so SysFrm finds the form by the same key that AddPageTabItem stored.
    ''' </summary>
    Private Sub MdiPage_DoubleClick(sender As Object, e As EventArgs)
        ' The handlers are attached only to MdiPage, so sender is that TabControl. DirectCast
        ' would throw for any other type.
        With DirectCast(sender, TabControl)
            ' Checking the count first ensures SelectedTab is set before its Name is read.
            If .TabCount > 0 Then
                ' This handler has no error trap, so an error raised while closing reaches the
                ' caller, unlike in the single-click handler below.
                Dim nKey As String = .SelectedTab.Name
                Call SysFrm.FrmClose(nKey, FormClass.checkTypeEnum.byKey)
            End If
        End With
    End Sub

    ''' <summary>
    ''' A single click brings the selected tab's form to the front, again passing the tab Name as
    ''' the key, with byKey.
    ''' </summary>
    Private Sub MdiPage_Click(sender As Object, e As EventArgs)
        ' Any error from reading the tab or from FrmBringToFront is skipped, so a click on a tab
        ' whose form cannot be found does nothing visible.
        On Error Resume Next

        With DirectCast(sender, TabControl)
            If .TabCount > 0 Then
                Call SysFrm.FrmBringToFront(.SelectedTab.Name, FormClass.checkTypeEnum.byKey)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Keeps the tab strip in step when focus moves between child windows by any means, not only by
    ''' tab clicks.
    ''' </summary>
    Private Sub sFrame_MdiChildActivate(sender As Object, e As EventArgs) Handles Me.MdiChildActivate
        ' The active child's Tag, converted to a string, is used as the tab key, so every child
        ' form needs a Tag equal to the key given to AddPageTabItem. When no child is active, no
        ' tab is selected.
        If Me.ActiveMdiChild IsNot Nothing Then Call SelectedPageTabItem(CStr(Me.ActiveMdiChild.Tag))
    End Sub

End Class
