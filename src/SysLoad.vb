''' <summary>
''' Hidden startup form that hosts the tray icon and its context menu. AppRun localizes the menu,
''' starts FrmLoad on a background thread for the daily update check, then opens the form chosen by
''' the command-line switch and closes the LoadSoft splash. Tray menu items and icon double-clicks
''' first show sFrame when a user is logged in, then act on it. MenuWork refuses to open without a
''' login, and closing this form exits the application.
''' </summary>
Public Class SysLoad

    Public Sub AppRun(ByVal ComStrOpen)
        Call LoadFrmLanguage()
        ' FrmLoad runs alongside the form opening below, so the update check does not hold up
        ' startup.
        Dim Thread As New System.Threading.Thread(AddressOf FrmLoad)
        Thread.Start()

        ' The switch is compared in lower case, so "/CONFIG" matches "/config". Any other value,
        ' including an empty one, goes to Case Else.
        Select Case LCase(ComStrOpen)
            Case "/welcome"
                With myDataBase
                    .OpenFromFrm = "/welcome"
                    .Show()
                End With
            Case "/config"
                With myDataBase
                    .OpenFromFrm = "/config"
                    .Show()
                End With
            Case "/exit"
                Call ExitApp()
            Case Else
                ' When ConnOpen(1) reports "err", the database config form opens instead of Login.
                If ConnOpen(1) = "err" Then
                    myDataBase.OpenFromFrm = "/config"
                    myDataBase.Show()
                Else
                    Login.Show()
                End If
        End Select

        ' The splash is closed only after the next form has been shown.
        LoadSoft.Close()
        LoadSoft.Dispose()
    End Sub

    Private Sub SysLoad_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        NotifyIcon1.Dispose()
    End Sub

    Private Sub SysLoad_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The tray icon is hidden before ExitApp runs so it does not linger in the notification
        ' area.
        NotifyIcon1.Visible = False
        Call ExitApp()
    End Sub

    Private Sub SysLoad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form stays hidden because it only hosts the tray icon and menu.
        Me.Hide()
    End Sub

    Public Sub FrmLoad()
        ' FlagTemp set to True means the update check should run.
        Dim FlagTemp As Object = False
        If SysPublic.FileIsExist(SoftFilePath.OnlineUpdateIni) = True Then
            Dim AskTime As Date
            ' The check runs at most once per calendar day. A stored time from 23:59 yesterday
            ' against 00:01 now gives a DateDiff of 1, so the check runs. A missing or unparsable
            ' value also lets it run.
            If Date.TryParse(CStr(SysFile.ConfigIni(SysFile.GetFileWords(SoftFilePath.OnlineUpdateIni), _
                        "SoftSettingsUpdateAskTime")), AskTime) AndAlso DateDiff("d", AskTime, Now()) = 0 Then
                FlagTemp = False
            Else
                FlagTemp = True
            End If
        Else
            FlagTemp = True
        End If
        If FlagTemp = True Then
            Dim AutoUp As New UpdateSettingsCls
            AutoUp.UpdateXml("hiddenerr", False, False, False, 1, "HiddenErr")
            ' The ask time is stored after UpdateXml returns, so the next launch on the same day
            ' skips the check.
            SysFile.SaveOverlayIni(SoftFilePath.OnlineUpdateIni, "SoftSettingsUpdateAskTime=" & Now())
        End If
    End Sub

    Sub LoadFrmLanguage()
        ' A failing lookup or font call skips only that line, and the remaining captions are still
        ' set.
        On Error Resume Next

        '-----------------菜单-----------------
        MenuItemHF.Text = GetLanguageData("Caption", "/Root/sSys/SysLoad/Menu/Restore")
        SetObjFontGUI(MenuItemHF, "/Root/sSys/SysLoad/Menu/Restore")
        MenuItemMin.Text = GetLanguageData("Caption", "/Root/sSys/SysLoad/Menu/Minimize")
        SetObjFontGUI(MenuItemMin, "/Root/sSys/SysLoad/Menu/Minimize")
        MenuItemMax.Text = GetLanguageData("Caption", "/Root/sSys/SysLoad/Menu/Maximize")
        SetObjFontGUI(MenuItemMax, "/Root/sSys/SysLoad/Menu/Maximize")
        MenuItemOnlineUpdate.Text = GetLanguageData("Caption", "/Root/sSys/SysLoad/Menu/OnlineUp")
        SetObjFontGUI(MenuItemOnlineUpdate, "/Root/sSys/SysLoad/Menu/OnlineUp")
        HeadMenuHideLock.Text = GetLanguageData("Caption", "/Root/sSys/SysLoad/Menu/Lock")
        SetObjFontGUI(HeadMenuHideLock, "/Root/sSys/SysLoad/Menu/Lock")
        MenuItemEnd.Text = GetLanguageData("Caption", "/Root/sSys/SysLoad/Menu/Exit")
        SetObjFontGUI(MenuItemEnd, "/Root/sSys/SysLoad/Menu/Exit")
    End Sub

    Private Sub MenuItemHF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemHF.Click
        Call CheckLoginShowsFrame()
        sFrame.WindowState = FormWindowState.Normal
    End Sub

    Private Sub MenuItemMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemMin.Click
        Call CheckLoginShowsFrame()
        sFrame.WindowState = FormWindowState.Minimized
    End Sub

    Public Sub MenuItemMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemMax.Click
        Call CheckLoginShowsFrame()
        sFrame.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub MenuItemOnlineUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemOnlineUpdate.Click
        Call CheckLoginShowsFrame()
        sFrame.HelpMenuOnlineUpdate.PerformClick()
    End Sub

    Private Sub MenuItemEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemEnd.Click
        Call CheckLoginShowsFrame()
        sFrame.HeadMenuExit.PerformClick()
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Call CheckLoginShowsFrame()
        sFrame.WindowState = FormWindowState.Maximized
    End Sub

    Public Sub CheckLoginShowsFrame()
        ' Without a login, sFrame is not shown, but callers still go on to act on it.
        If UserIsLogin() Then sFrame.Show()
    End Sub

    Private Sub MenuWork_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MenuWork.Opening
        ' Cancelling the Opening event keeps the tray menu closed until a user is logged in.
        If UserIsLogin() = False Then e.Cancel = True
    End Sub

    Private Sub HeadMenuHideLock_Click(sender As System.Object, e As System.EventArgs) Handles HeadMenuHideLock.Click
        ' Simulates a click on sFrame's item of the same name so that its handler does the
        ' locking.
        sFrame.HeadMenuHideLock.PerformClick()
    End Sub
End Class
