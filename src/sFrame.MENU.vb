' Partial main MDI window that handles the menu commands for exiting, showing or hiding the
' toolbar and status bar, and arranging or closing child windows. It also overrides the window
' procedure to turn one system message into a three-way exit prompt. Its Load handler builds the
' tab strip and menus, applies feature switches from Settings, and starts the status-bar news on
' another thread. It then creates the autoSafe form once without showing it. Exit runs through
' ExitBackUp from both the menu and the prompt.
Partial Public Class sFrame
    Inherits System.Windows.Forms.Form

#Region "主菜单"
    '========================================================================================================================================
    '
    '                                                               主菜单
    '
    '========================================================================================================================================

    '-- 功能菜单
#Region "系统功能"
    '-- 工具菜单-Windows-Layout
    '--  帮助菜单-退出系统
    Private Sub HeadMenuExit_Click(sender As Object, e As EventArgs) Handles HeadMenuExit.Click
        ' The second button (Cancel) is the default, so pressing Enter does not exit; only OK
        ' reaches ExitBackUp.
        If MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sPbcOpn/Msg/Program/Exit"), vbOKCancel + vbDefaultButton2, SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/Msg/Program/Exit")) = vbOK Then
            ExitBackUp()
        End If
    End Sub

    Private Sub ToolBarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolBarToolStripMenuItem.Click
        ' The toolbar's visibility follows the item's Checked state as read inside the click
        ' handler.
        MdiTools.Visible = ToolBarToolStripMenuItem.Checked
    End Sub

    Private Sub StatusBarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatusBarToolStripMenuItem.Click
        StatusStrip.Visible = StatusBarToolStripMenuItem.Checked
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseAllToolStripMenuItem.Click
        Dim ChildForm As Form
        ' Each open MDI child is asked to close in turn; a child that cancels its own closing
        ' stays open.
        For Each ChildForm In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub

    '-- 窗体的煽动样式
    ' 屏蔽了窗体的大小获取
    '  如果单击关闭按钮会出现提示框，和添加对话框
#Region "窗体的煽动样式"
    Protected Overrides Sub WndProc(ByRef m As Message)
        ' When CloseBoxKept returns True, the message is dropped here and never reaches the base
        ' window procedure.
        If CloseBoxKept(m, Me) Then Exit Sub
        ' Only a message matching both the code and the WParam value gets the prompt; every other
        ' message passes straight to MyBase.WndProc.
        If m.Msg = 274 And m.WParam = New IntPtr(61536) Then
            ' Yes runs ExitBackUp and then lets the message fall through to default handling. No
            ' hides the frame through the hide menu item's own click handler. Cancel, the default
            ' third button, only calls CloseBoxKeep. No and Cancel both swallow the message.
            Select Case MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sPbcOpn/Msg/Program/sltExit"), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.DefaultButton3, SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/Msg/Program/sltExit"))
                Case MsgBoxResult.Yes
                    ExitBackUp()
                Case MsgBoxResult.No
                    HeadMenuHideSFrame.PerformClick()
                    CloseBoxKeep(Me)
                    Exit Sub
                Case Else
                    CloseBoxKeep(Me)
                    Exit Sub
            End Select
        End If
        ' Reached by unmatched messages and by the Yes branch.
        MyBase.WndProc(m)
    End Sub
#End Region

    Private Sub sFrame_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Tag = "sFrame"
        '-- 初始化窗体
        CreatMdiPage()
        ' The tab page is built at startup but kept hidden.
        MdiPage.Visible = False
        ' Mono activates a child picked from the 窗口 list, or clicked, through its MdiClient, which
        ' raises the child's Activated but not MdiChildActivate: both keep the tab strip in step.
        AddHandler Controls.OfType(Of MdiClient)().First().ControlAdded, Sub(s, ce) AddHandler DirectCast(ce.Control, Form).Activated, AddressOf sFrame_MdiChildActivate

        CreatToolsMenuAccBox()
        '-- 初始化菜单语言
        MenuLanguageLoad()

        '-- 功能 - 模块 - 加载
        LoadSoftFn()

        LoadFrmLanguage()

        '-- 加载状态条的新闻滚动
        Me.ToolStripStatusAd.Text = ""
        ' LoadNews runs on a separate thread, so Load does not wait for the news source; the
        ' status text is cleared first.
        Dim MyThread As New Threading.Thread(AddressOf LoadNews)
        MyThread.Start()

        '-- 启动后加载需要的预加载的窗体
        With My.Forms.autoSafe
            ' The form is shown and hidden at once, with zero size, zero opacity and no border.
            ' This creates it and runs its startup code without it appearing.
            .Tag = "Frm_autoSafe"
            .Size = New Size(0, 0)
            .Opacity = False
            .FormBorderStyle = 0
            .Show()
            .Hide()
        End With

    End Sub

    ''' <summary>
    ''' A setting of 0 hides the related menu and tool items, and any other value shows them. The
    ''' backup items appear only when DBType is the string "0". This does the same work when called
    ''' again after the settings change.
    ''' </summary>
    Public Function LoadSoftFn()

        '-- 默认关闭不可用的功能
        If Settings.UserSoftFn.OpenCourse = 0 Then
            HeadMenuAccCourseGroup.Visible = False
        Else
            HeadMenuAccCourseGroup.Visible = True
        End If

        If Settings.UserSoftFn.OpenUser = 0 Then
            HeadMenuClient.Visible = False
            ToolUserManage.Visible = False
            ToolAccAccManage.Visible = False
        Else
            HeadMenuClient.Visible = True
            ToolUserManage.Visible = True
            ToolAccAccManage.Visible = True
        End If

        If Settings.SoftDataBase.DBType = "0" Then
            Me.ToolStripMenuItem14.Visible = True
            Me.HeadMenuSafeBackup.Visible = True
        Else
            Me.HeadMenuSafeBackup.Visible = False
            Me.ToolStripMenuItem14.Visible = False
        End If

    End Function

    Public Sub LoadNews()
        ' Sends the rolling news from the configured list to ToolStripStatusAd, passing 20 as the
        ' last argument.
        SoftNews.NewsRolling(ToolStripStatusAd, Settings.GetSysSettingsData("url", "/Root/News/RollingList"), 20)
    End Sub

#End Region

#End Region

End Class
