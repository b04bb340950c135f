''' <summary>
''' Starts the application and holds the shared helpers its forms call. Main turns on visual styles
''' and calls mainBin, which fixes the date culture, sets file and language paths, loads settings
''' and the user database, and animates the splash form's progress bar. It then hands the lowercased
''' first segment of the command line to RunBin, which starts the hidden SysLoad form and a message
''' loop without a main form. The other members turn stored codes into localized captions, open or
''' reuse forms found by their Tag, fill list controls, build SQL fragments for the two database
''' types, print one record and exit with an optional database backup. The module fields
''' Frm_UserSlt_Handle and CloseBoxKeptFrms carry state between calls.
''' </summary>
Module MainMod
    ''' <summary>
    ''' Stays blank until ShowUserSltFrm first runs; after that it holds the UserSlt handle as text
    ''' and only serves as a marker that the dialog has been set up.
    ''' </summary>
    Public Frm_UserSlt_Handle = ""
    Sub Main()
        Application.EnableVisualStyles() '启用可视样式，避免弹出窗体时还需要点一下
        Application.DoEvents() '强制处理工作队列中的所有Windows消息从而保证窗体在显示前已完成所有的绘制工作，而不会出现闪烁现象
        mainBin()
    End Sub
    ''' <summary>
    ''' runType 0 is the normal start from Main: the command line reaches SysLoad.AppRun and a
    ''' message loop is started. Any other value passes an empty command to AppRun and starts no
    ''' loop, so the call returns to a caller that already runs one.
    ''' </summary>
    Public Sub mainBin(Optional ByVal runType As Integer = 0)
        ' This runs first so every date formatted or parsed later on this thread uses the fixed
        ' patterns.
        SoftCultureSet()
        LoadSoft.ProgressBar.Visible = False
        LoadSoft.lblVersion.Text = "Please Wait"
        LoadSoft.Show()
        Application.DoEvents()
        ' Command() returns everything after the program path as one string, or an empty string
        ' when nothing was passed.
        Dim Cul As String = Command() '获取程序启动 输入的 值
        Dim strSPYX
        ' Appending the separator makes sure Split returns at least two elements, so index 0
        ' exists even for an empty command line. Example: "Open|||x" becomes "Open|||x|||" and
        ' splits to "Open", "x", "".
        strSPYX = Split(Cul & "|||", "|||")
        ' Only the first segment is used, lowercased, so later matching on it ignores case; the
        ' other segments are ignored here.
        Dim strWD = LCase(strSPYX(0))
        '=================================================================================
        AscRijndael.KeyBits = 128
        AscRijndael.BlockBits = 128
        AscRijndael.PassWord = "YOUR_ENCRYPTION_PASSWORD"
        ' The paths are assigned before the loads that follow, and the language folder and default
        ' file are set before GetLanguageWords reads them.
        SoftFilePath.OnlineUpdate = Application.StartupPath & "\OnlineUpdate.exe"
        SoftFilePath.OnlineUpdateIni = Application.StartupPath & "\Bin\Update.ini"
        SoftFilePath.BinSettingsXml = Application.StartupPath & "\Bin\Settings.xml"
        SoftFilePath.HelpFile = Application.StartupPath & "\help.chm"
        SoftLanguage.StartupPath = Application.StartupPath & "\Language\DayAccount\"
        SoftLanguage.DefaultIniPath = Application.StartupPath & "\Language\DefaultLanguage.ini"
        GetLanguageWords(SoftLanguage.StartupPath, SoftLanguageDefaultFilePath(), 0)
        SoftBinSettingsFileLoad()
        SoftUserDataBaseFileLoad()
        ' The location settings path is assigned just before SoftLocationSettingLoad, which runs
        ' only after the database file load.
        SoftLocationSetting.File.File = Application.StartupPath & "\User\DayAccount\Setting.dx"
        SoftLocationSettingLoad()
        ' The splash form is localized only after the language words are loaded, then repainted so
        ' the new text shows before the progress loop.
        LoadSoft.LoadFrmLanguage()
        LoadSoft.Refresh()

        '=================================================================================
        LoadSoft.ProgressBar.Visible = True
        LoadSoft.ProgressBar.Maximum = 50
        LoadSoft.LoadMsg.Text = GetLanguageData("text", "/Root/sSys/SoftLoding/Msg/Msg.1")
        For I = 0 To 40
            LoadSoft.ProgressBar.Value = I
            LoadSoft.ProgressBar.Refresh()
            If I = "30" Then
                LoadSoft.LoadMsg.Text = GetLanguageData("text", "/Root/sSys/SoftLoding/Msg/Msg.2")
            End If
            Application.DoEvents()
        Next
        LoadSoft.LoadMsg.Text = GetLanguageData("text", "/Root/sSys/SoftLoding/Msg/Msg.3")
        For I = 41 To 46
            LoadSoft.ProgressBar.Value = I
            LoadSoft.ProgressBar.Refresh()
            Application.DoEvents()
        Next
        Application.DoEvents()
        ' strWD is the lowercased first segment of the command line.
        RunBin(strWD, runType)
    End Sub
    ''' <summary>
    ''' Dates go into the local database as text in the culture's short date and long time
    ''' patterns (Now() joined into SQL, ToShortDateString...). Zero-padded year/month/day and a
    ''' 24-hour time make that text sort as the dates do, so Between, >= and Order By on AccDay,
    ''' AddTime and LastTime give the right rows: 2026/09/30 09:05:00 &lt; 2026/10/01 10:00:00.
    ''' </summary>
    Public Sub SoftCultureSet()
        ' The current culture is cloned and the clone is modified, because the object
        ' CurrentCulture returns can be read-only and cannot take new patterns.
        Dim eCul As System.Globalization.CultureInfo = CType(System.Globalization.CultureInfo.CurrentCulture.Clone(), System.Globalization.CultureInfo)
        eCul.DateTimeFormat.ShortDatePattern = "yyyy/MM/dd"
        eCul.DateTimeFormat.LongTimePattern = "HH:mm:ss"
        ' Only the calling thread gets the new culture; threads started elsewhere keep their own.
        System.Threading.Thread.CurrentThread.CurrentCulture = eCul
    End Sub
    ''' <summary>
    ''' Mono neither draws nor hit-tests the text of a right-aligned LinkLabel that is wider than
    ''' its text: such labels under eObj are sized to their text with the right edge kept.
    ''' </summary>
    Public Sub LinkLabelRightFit(ByVal eObj As Control)
        ' Type.GetType("Mono.Runtime") finds a type only when running on Mono, so on the .NET
        ' Framework the method returns at once and changes nothing.
        If Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        For Each eCtl As Control In eObj.Controls
            Dim eLink As LinkLabel = TryCast(eCtl, LinkLabel)
            ' Labels that already size themselves are skipped. The test on the name matches
            ' TopRight, MiddleRight and BottomRight of ContentAlignment.
            If eLink IsNot Nothing AndAlso Not eLink.AutoSize AndAlso eLink.TextAlign.ToString.EndsWith("Right") Then
                ' The right edge and vertical middle are read before AutoSize changes the size, so
                ' the label can be put back around them.
                Dim eRight As Integer = eLink.Right, eMiddle As Integer = eLink.Top + eLink.Height \ 2
                eLink.AutoSize = True
                ' Example: Right 200, Top 10, Height 20 gives a middle of 20; if AutoSize makes it
                ' 60 by 13, the label moves to (140, 14), keeping both the right edge and the
                ' middle.
                eLink.Location = New Point(eRight - eLink.Width, eMiddle - eLink.Height \ 2)
            End If
            ' Every child is visited, link or not, so labels inside panels and group boxes at any
            ' depth are handled.
            LinkLabelRightFit(eCtl)
        Next
    End Sub
    ''' <summary>
    ''' Mono turns the window manager's close into SC_CLOSE followed by WM_CLOSE (16): a form that
    ''' stays open on SC_CLOSE calls CloseBoxKeep, and its WndProc drops that WM_CLOSE when
    ''' CloseBoxKept says so.
    ''' </summary>
    Private ReadOnly CloseBoxKeptFrms As New List(Of Form)
    Public Sub CloseBoxKeep(ByVal eFrm As Form)
        ' BeginInvoke needs a window handle, so a form without one is not recorded and its later
        ' close message goes through.
        If Not eFrm.IsHandleCreated Then Exit Sub
        CloseBoxKeptFrms.Add(eFrm)
        ' The removal is queued behind the messages already waiting, so the entry lasts only until
        ' the WM_CLOSE that follows SC_CLOSE has been handled; if none comes, the entry is still
        ' cleared.
        eFrm.BeginInvoke(Sub() CloseBoxKeptFrms.Remove(eFrm))
    End Sub
    Public Function CloseBoxKept(ByVal m As Message, ByVal eFrm As Form) As Boolean
        ' List.Remove returns True only when the form was listed, so each CloseBoxKeep call
        ' swallows at most one WM_CLOSE. AndAlso keeps other messages from removing the entry.
        Return m.Msg = 16 AndAlso CloseBoxKeptFrms.Remove(eFrm)
    End Function
    Public Sub RunBin(ByVal ComStrOpen As String, Optional ByVal runType As Integer = 0)
        ' SysLoad is made invisible with zero size, zero opacity and no border, while its Tag lets
        ' the SysFrm lookups find it.
        With SysLoad
            .Tag = "Frm_SysLoad"
            .Size = New System.Drawing.Size(0, 0) '设置窗体大小
            .Opacity = 0 '透明
            .FormBorderStyle = Windows.Forms.FormBorderStyle.None '使窗体透明
            ' IIf evaluates both branches, which is harmless here since both are plain strings.
            .AppRun(IIf(runType = 0, ComStrOpen, ""))
            If runType = 0 Then
                ' Application.Run with no form keeps the message loop running until
                ' Application.Exit or ExitThread, as ExitApp calls, since closing a form does not
                ' end it.
                Application.Run()
            End If
        End With
    End Sub
    Public Sub ExitApp()
        ' The tray icon is hidden first so it does not linger in the notification area after the
        ' process ends.
        SysLoad.NotifyIcon1.Visible = False
        SysLoad.Close()
        SysLoad.Dispose()
        Application.Exit()
        ' Exit and ExitThread only ask the loop to stop; End then stops the process at once, so no
        ' code after an ExitApp call runs.
        Application.ExitThread()
        End
    End Sub
    Public Sub ExitBackUp()
        ' The backup offer is made only for database type "0"; with any other type, or when the
        ' user declines, the program exits without copying.
        If SoftDataBase.DBType = "0" Then
            If MsgBox(GetLanguageData("text", "/Root/sPbcOpn/Msg/Backup.Bin"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, GetLanguageData("t", "/Root/sPbcOpn/Msg/Backup.Bin")) = MsgBoxResult.Yes Then
                BackupBin()
                ' Old backups are cleaned only when auto-delete is set to "1", and only after the
                ' new backup exists.
                If SoftLocationSetting.AutoDelBackup = "1" Then
                    Backup.DelFiles(SoftLocationSetting.BackupPath)
                End If
            End If
        End If
        ExitApp()
    End Sub
    Public Sub BackupBin()
        ' The target name carries a time stamp, and the copy overwrites an existing file, so two
        ' backups with the same stamp leave only the later one.
        ' File.Copy keeps the database's write time, which Mono also gives as the creation time that
        ' the backup list and the auto-clean read, so the copy is stamped with the time it was made.
        Dim BackupFile As String = SysPublic.SysFilePath(SoftLocationSetting.BackupPath) + "\database_" + SysPublic.DateTimeSNoStrTwo() + ".bak"
        IO.File.Copy(LocalConn.UserDataBaseFile(), BackupFile, True)
        IO.File.SetLastWriteTime(BackupFile, Now)
    End Sub
    Public Function checkDataSeeKey() As Boolean
        ' A passed check is kept in LoginUser.sseKeycheckPass, so the dialog appears only until
        ' the first success; a cancelled dialog clears the flag and returns False.
        If LoginUser.sseKeycheckPass = False Then
            If dataSafeCheck.ShowDialog = Windows.Forms.DialogResult.OK Then
                checkDataSeeKey = True
                LoginUser.sseKeycheckPass = True
            Else
                checkDataSeeKey = False
                LoginUser.sseKeycheckPass = False
            End If
        Else
            checkDataSeeKey = True
        End If
    End Function
    ''' <summary>
    ''' Unlike checkDataSeeKey, nothing is remembered, so the dialog appears on every call.
    ''' </summary>
    Public Function checkDataLock() As Boolean
        If LockSafeCheck.ShowDialog = Windows.Forms.DialogResult.OK Then
            checkDataLock = True
        Else
            checkDataLock = False
        End If
    End Function
    ''' <summary>
    ''' With isLoop True, a failed first dialog is shown once more and its result is returned; the
    ''' inner call passes False, so there are at most two tries.
    ''' </summary>
    Public Function CheckLoginPwd(Optional ByVal isLoop As Boolean = False) As Boolean
        If SafeLoginPwd.ShowDialog = Windows.Forms.DialogResult.OK Then
            CheckLoginPwd = True
        Else
            CheckLoginPwd = False
            If isLoop = True Then
                CheckLoginPwd = CheckLoginPwd(False)
            End If
        End If
    End Function
    '转Title
    Public Function IsSSETitle(ByVal eKey As String) As String
        ' Matching is exact: "1" and "0" get localized captions, and any other value, including an
        ' empty one, is returned unchanged.
        Select Case eKey
            Case "1"
                IsSSETitle = GetLanguageData("Caption", "/Root/sPbcOpn/sData/SSE/Yes")
            Case "0"
                IsSSETitle = GetLanguageData("Caption", "/Root/sPbcOpn/sData/SSE/No")
            Case Else
                IsSSETitle = eKey
        End Select
    End Function
    Public Function AccTypeTitle(ByVal eKey As String) As String
        ' Both sides are lowercased, so the match ignores case; example "outc" gets the type.2
        ' caption. An unknown key comes back as given.
        Select Case LCase(eKey)
            Case LCase("InC")
                AccTypeTitle = GetLanguageData("Caption", "/Root/sFrm/AccType/TypeT/type.1")
            Case LCase("OutC")
                AccTypeTitle = GetLanguageData("Caption", "/Root/sFrm/AccType/TypeT/type.2")
            Case LCase("Handler")
                AccTypeTitle = GetLanguageData("Caption", "/Root/sFrm/AccType/TypeT/type.3")
            Case LCase("payType")
                AccTypeTitle = GetLanguageData("Caption", "/Root/sFrm/AccType/TypeT/type.4")
            Case LCase("Voucher")
                AccTypeTitle = GetLanguageData("Caption", "/Root/sFrm/AccType/TypeT/type.5")
            Case Else
                AccTypeTitle = eKey
        End Select
    End Function
    Public Function AccBookTitle(ByVal eKey As String) As String
        ' Case is ignored as in AccTypeTitle, and an unknown key is returned unchanged.
        Select Case LCase(eKey)
            Case LCase("Book")
                AccBookTitle = GetLanguageData("Caption", "/Root/sFrm/AccBox/AccBook/TypeT/type.1")
            Case LCase("Chnnl")
                AccBookTitle = GetLanguageData("Caption", "/Root/sFrm/AccBox/AccBook/TypeT/type.2")
            Case Else
                AccBookTitle = eKey
        End Select
    End Function
    Public Function AccAccRowTypeT(ByVal eType As String) As String
        ' The four codes match the values mTypeSltList puts in its items, so a stored code shows
        ' the same caption as in the selection list.
        Select Case LCase(eType)
            Case LCase("ys")
                AccAccRowTypeT = GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.y/mType.y.1")
            Case LCase("yz")
                AccAccRowTypeT = GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.y/mType.y.2")
            Case LCase("s")
                AccAccRowTypeT = GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.s/mType.s.1")
            Case LCase("z")
                AccAccRowTypeT = GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.s/mType.s.2")
            Case Else
                AccAccRowTypeT = eType
        End Select
    End Function
    Public Sub ShowUserSltFrm(ByRef uObj As Object)
        ' The first call creates the dialog's handle by reading Handle, stores it as the marker,
        ' then loads and searches once before showing.
        If SysPublic.IsBlank(Frm_UserSlt_Handle) Then
            With UserSlt
                Frm_UserSlt_Handle = .Handle.ToString
                .Text = GetLanguageData("frmTSlt", "/Root/sFrm/AccUser")
                .userObj = uObj
                .FormLoad()
                .SearchBin()
                .ShowDialog()
            End With
        Else
            ' Later calls only swap the target object and show the dialog again, so it keeps the
            ' list from its first search.
            With UserSlt
                .userObj = uObj
                .ShowDialog()
            End With
        End If
    End Sub
    Public Function AccRowmTypeTitle(ByVal mType As String)
        Dim resultT
        resultT = AccAccRowTypeT(mType)
        Return resultT
    End Function
    Public Function txtBoxKeyList(ByRef obj As Object)
        Dim b_Fields As String
        Dim b_Arr, b_Count, b_I, b_BoxKey, b_Title
        ' The all-boxes entry always comes first, even when the user has no boxes.
        obj.Items.Add(New GwItem(GetLanguageData("t", "/Root/sPbcOpn/sData/BoxRoot"), "all", "all", "", ""))
        b_Fields = "Id,BoxKey,Title"
        b_Arr = Split(b_Fields, ",")
        ' Only the logged-in user's boxes are read, most recently changed first; PassID goes
        ' through SafeRequest before it is joined into the SQL.
        b_Count = GetRsRows("Select " & b_Fields & " From AccBox Where PassID='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' order by LastTime Desc")
        ' GetRsRows gives a two-dimensional array indexed by field then row, and no array when
        ' there are no rows, in which case only the first entry remains.
        If IsArray(b_Count) Then
            For b_I = 0 To UBound(b_Count, 2)
                ' ArrIndex finds a field's position in b_Fields, so that list must stay in the
                ' same order as the select list built from it.
                b_BoxKey = b_Count(SysPublic.ArrIndex(b_Arr, "BoxKey"), b_I)
                b_Title = b_Count(SysPublic.ArrIndex(b_Arr, "Title"), b_I)
                obj.Items.Add(New GwItem(b_Title, b_BoxKey, b_BoxKey, "", ""))
            Next
        End If
    End Function
    Public Sub LoadDataPic(ByRef eObj As PictureBox, Optional ByVal imageKey As String = "")
        With eObj
            ' A blank key clears the picture box; any other key is looked up in SysLoad's 16-pixel
            ' image list.
            If SysPublic.IsBlank(imageKey) Then
                .Image = Nothing
            Else
                .Image = SysLoad.ImageList16.Images.Item(imageKey)
            End If
        End With
    End Sub
    Public Function AccAccRecordGo(Optional ByVal QTrem As String = "", Optional ByVal QKey As String = "")
        Dim resultF
        ' Windows are found by Tag, so each QKey gets its own record window, and a second call
        ' with the same QKey reuses it.
        Dim strFrmName As String = "Frm_AccAccRecord" & QKey
        If SysFrm.FrmIsOpen(strFrmName, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag) = False Then
            Dim objF As New AccAccRecord
            With objF
                .Text = GetLanguageData("frmTManage", "/Root/sFrm/AccRow")
                .Tag = strFrmName
                .MdiParent = sFrame
                .Show()
                ' The default range runs from DayInterval days before today to the start of
                ' tomorrow, so all of today is included. Example: with DayInterval 30 the list
                ' covers the last 30 days plus today. The values are set only after Show.
                .DateTimeBegin.Value = Date.Now.Date.AddDays(-UserSoftSettings.DayInterval)
                .DateTimeEnd.Value = Date.Now.Date.AddDays(1)
                .LoadDBList(QTrem, 0, 0)
                .BringToFront()
            End With
            resultF = objF
        Else
            ' For an open window the date range is reset the same way and the list is reloaded
            ' with the new filter, using LoadDBList's defaults for the other arguments.
            resultF = SysFrm.FrmFind(strFrmName, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag)
            With resultF
                .Show()
                .DateTimeBegin.Value = Date.Now.Date.AddDays(-UserSoftSettings.DayInterval)
                .DateTimeEnd.Value = Date.Now.Date.AddDays(1)
                .LoadDBList(QTrem)
                .BringToFront()
            End With
        End If
        Return resultF
    End Function
    Public Function AccAccRecordGoToSpace(ByRef spaceObj As Object, ByVal eKey As String, Optional ByVal QTrem As String = "")
        Dim resultF
        ' The Tag includes eKey, so each host gets its own embedded list and a repeated call finds
        ' it again.
        Dim strFrmName As String = "Frm_AccAccRecord_toSpace_" & eKey
        If SysFrm.FrmIsOpen(strFrmName, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag) = False Then
            Dim objF As New AccAccRecord
            With objF
                ' TopLevel must be False before the form is added to another control's Controls;
                ' WinForms refuses to nest a top-level form.
                .TopLevel = False
                .Dock = DockStyle.Fill
                .toSpace = 1
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Text = GetLanguageData("frmTManage", "/Root/sFrm/AccRow")
                .Tag = strFrmName
                ' Adding to the host before Show lets the form fill the host as it first appears.
                spaceObj.Controls.Add(objF)
                .Show()
                .DateTimeBegin.Value = Date.Now.Date.AddDays(-UserSoftSettings.DayInterval)
                .DateTimeEnd.Value = Date.Now.Date.AddDays(1)
                .LoadDBList(QTrem, 0, 0)
                .BringToFront()
            End With
            resultF = objF
        Else
            ' An embedded list that already exists is only brought to the front; QTrem is not
            ' applied and nothing is reloaded.
            resultF = SysFrm.FrmFind(strFrmName, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag)
            With resultF
                .BringToFront()
            End With
        End If
        Return resultF
    End Function
    Public Function AccAccGoToSpace(ByRef spaceObj As Object, ByVal eKey As String, Optional ByVal QTrem As String = "")
        Dim resultF
        ' Same pattern as AccAccRecordGoToSpace, with the Tag keyed by eKey.
        Dim strFrmName As String = "Frm_AccAcc_toSpace_" & eKey
        If SysFrm.FrmIsOpen(strFrmName, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag) = False Then
            Dim objF As New AccAcc
            With objF
                .TopLevel = False
                .Dock = DockStyle.Fill
                .toSpace = 1
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Text = GetLanguageData("frmTManage", "/Root/sFrm/AccAcc")
                .Tag = strFrmName
                spaceObj.Controls.Add(objF)
                .Show()
                ' The list is filled once, right after the form is shown; a later call for the
                ' same eKey does not refresh it.
                .loadListView(.ListView1, QTrem, "", "", 0, 0, 0)
                .BringToFront()
            End With
            resultF = objF
        Else
            ' The existing form is raised without reloading, so a new QTrem has no effect.
            resultF = SysFrm.FrmFind(strFrmName, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag)
            With resultF
                .BringToFront()
            End With
        End If
        Return resultF
    End Function
    Public Function SummaryShow()
        ' One summary window at most: it opens as a separate window, not an MDI child, and a
        ' second call brings the open one forward. The function returns nothing.
        Dim strFrmName As String = "Frm_Summary"
        If SysFrm.FrmIsOpen(strFrmName, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag) = False Then
            Dim objF As New Summary
            With objF
                .Text = GetLanguageData("frmTManage", "/Root/sFrm/Summary")
                .Tag = strFrmName
                .Show()
                .BringToFront()
            End With
        Else
            SysFrm.FrmBringToFront(strFrmName, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag)
        End If
    End Function
    Public Function GwItemKeyToTitle(ByRef eObj As Object, ByVal eType As GwItemEnum, ByVal eKey As String)
        ' A blank key ends the function with no value set, so the caller gets Nothing rather than
        ' the key.
        If SysPublic.IsBlank(eKey) Then
            Exit Function
        End If
        Dim retV As String = ""
        Dim Item1 As GwItem
        ' Items that are not GwItem are skipped; the loop stops at the first item whose chosen
        ' field equals eKey and takes that item's text.
        For fCount = 0 To eObj.Items.Count - 1
            Item1 = TryCast(eObj.Items.Item(fCount), GwItem)
            If Item1 IsNot Nothing Then
                Select Case eType
                    Case GwItemEnum.key
                        If Item1.key = eKey Then
                            retV = Item1.text
                            Exit For
                        End If
                    Case GwItemEnum.name
                        If Item1.name = eKey Then
                            retV = Item1.text
                            Exit For
                        End If
                    Case GwItemEnum.tag
                        If Item1.tag = eKey Then
                            retV = Item1.text
                            Exit For
                        End If
                    Case GwItemEnum.text
                        If Item1.text = eKey Then
                            retV = Item1.text
                            Exit For
                        End If
                    Case GwItemEnum.value
                        If Item1.value = eKey Then
                            retV = Item1.text
                            Exit For
                        End If
                End Select
            End If
        Next
        ' With no match, or a match whose text is blank, eKey itself is returned. Example: eKey
        ' "q" with no item keyed "q" gives back "q".
        Return IIf(SysPublic.IsBlank(retV), eKey, retV)
    End Function
    ''' <summary>
    ''' Up to five entries are added in a fixed order; the all entry carries an empty code, and the
    ''' others carry s, z, ys and yz, which AccAccRowTypeT turns back into captions.
    ''' </summary>
    Public Function mTypeSltList(ByRef obj As Object, Optional ByVal showAll As Boolean = True, Optional ByVal showS As Boolean = True, Optional ByVal showZ As Boolean = True, Optional ByVal showYs As Boolean = True, Optional ByVal showYz As Boolean = True)
        If showAll = True Then
            obj.Items.Add(New GwItem(GetLanguageData("t", "/Root/sFrm/Acc.mType"), "", "", "", ""))
        End If
        If showS = True Then
            obj.Items.Add(New GwItem(GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.s/mType.s.1"), "s", "", "", ""))
        End If
        If showZ = True Then
            obj.Items.Add(New GwItem(GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.s/mType.s.2"), "z", "", "", ""))
        End If
        If showYs = True Then
            obj.Items.Add(New GwItem(GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.y/mType.y.1"), "ys", "", "", ""))
        End If
        If showYz = True Then
            obj.Items.Add(New GwItem(GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.y/mType.y.2"), "yz", "", "", ""))
        End If
    End Function
    ''' <summary>
    ''' Only one instance exists; the new form is shown at zero opacity, so it stays invisible until
    ''' its opacity is raised, and an open one is returned as it is.
    ''' </summary>
    Public Function ViewListViewFrm()
        Dim resultF
        Dim strFrmName As String = "Frm_ViewListView"
        If SysFrm.FrmIsOpen(strFrmName, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag) = False Then
            Dim objF As New ViewListView
            With objF
                .Opacity = 0 '透明
                .Text = GetLanguageData("frmTManage", "/Root/sFrm/ViewListView")
                .Tag = strFrmName
                .Show()
            End With
            resultF = objF
        Else
            resultF = SysFrm.FrmFind(strFrmName, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag)
        End If
        Return resultF
    End Function

    ''' <summary>
    ''' Builds a DataTable whose columns are the localized titles of the grid columns, with rows
    ''' from the whole grid or only the selected rows.
    ''' </summary>
    Public Function MultiColHeaderDgvToDataTable(ByRef eObj As gwMultiColHeaderDgv.myMultiColHeaderDgv.MultiColHeaderDgv, Optional ByVal ItemsType As String = "all") 'DaraGridView转DataTable
        Dim dt_RowCells As DataTable = New DataTable '存储单元格标题  
        Dim dr_RowCells As DataRow
        Dim dc_ColumnCellTitle As DataColumn
        With eObj
            ' Every column is typed Object, so cell values go in without conversion.
            For ColumnCount = 0 To .ColumnCount - 1 '给表加列  
                dc_ColumnCellTitle = New DataColumn
                dc_ColumnCellTitle.DataType = System.Type.GetType("System.Object")
                dc_ColumnCellTitle.ColumnName = AccRowColumnsTitle(.Columns(ColumnCount).Name)
                ' A column whose title is blank gets no DataTable column. Two grid columns that
                ' map to the same title would make Columns.Add throw, since DataTable column names
                ' must be unique.
                If Not SysPublic.IsBlank(dc_ColumnCellTitle.ColumnName) Then
                    dt_RowCells.Columns.Add(dc_ColumnCellTitle)
                End If
            Next
            '给表加行(具体的值)  
            Select Case LCase(ItemsType)
                ' ItemsType is lowercased; "all" takes every grid row, "select" or "slt" only the
                ' selected ones, and any other value gives a table with columns but no rows.
                Case "all"
                    For RowsCount = 0 To .RowCount - 1
                        dr_RowCells = dt_RowCells.NewRow


                        For ColumnCount = 0 To .Columns.Count - 1
                            ' Blank cells are left unset, so they stay DBNull in the table; other
                            ' values are trimmed before storing.
                            If Not SysPublic.IsBlank(.Rows(RowsCount).Cells(ColumnCount).Value) Then
                                dr_RowCells.Item(AccRowColumnsTitle(.Columns(ColumnCount).Name.Trim)) = .Rows(RowsCount).Cells(ColumnCount).Value.Trim.ToString
                            End If
                        Next
                        dt_RowCells.Rows.Add(dr_RowCells)
                    Next
                ' SelectedRows lists rows in the order the grid keeps for its selection, which
                ' need not match the order on screen.
                Case "select", "slt"
                    For RowsCount = 0 To .SelectedRows.Count - 1
                        dr_RowCells = dt_RowCells.NewRow

                        For ColumnCount = 0 To .Columns.Count - 1
                            If Not SysPublic.IsBlank(.SelectedRows(RowsCount).Cells(ColumnCount).Value) Then
                                dr_RowCells.Item(AccRowColumnsTitle(.Columns(ColumnCount).Name.Trim)) = .SelectedRows(RowsCount).Cells(ColumnCount).Value.Trim.ToString
                            End If
                        Next
                        dt_RowCells.Rows.Add(dr_RowCells)
                    Next
            End Select
        End With
        Return dt_RowCells
    End Function
    Public Function mRedTitle(ByVal mRed As Integer, Optional ByVal s As Boolean = True)
        ' Zero gives the Type.1 text, or an empty string when s is False; any other value gives
        ' Type.2. AccRowDPrint passes False, so a zero mark prints blank.
        Return IIf(mRed = 0, IIf(s = False, "", GetLanguageData("t", "/Root/sPbcOpn/sData/mRed/Type.1")), GetLanguageData("t", "/Root/sPbcOpn/sData/mRed/Type.2"))
    End Function
    '行名称
    Public Function AccRowColumnsTitle(ByVal eV As String)
        ' Case is ignored, and a name with no entry comes back unchanged, so unknown columns still
        ' get a usable header.
        Select Case LCase(eV)
            Case LCase("Id")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/ID")
            Case LCase("mRed")
                Return GetLanguageData("t", "/Root/sPbcOpn/sData/mRed")
            Case LCase("SNo")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Base/SNo")
            Case LCase("mType")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/AccType")
            Case LCase("AccDay")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/AccDay/Day")
            Case LCase("AccTime")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/AccDay/Time")
            Case LCase("UserID")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/User/UserID")
            Case LCase("UserTitle")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/User/UserName")
            Case LCase("AccBox")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Box/AccBox")
            Case LCase("AccBoxBook")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Box/BookCnl/Book")
            Case LCase("AccBoxCnl")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Box/BookCnl/Cnl")
            Case LCase("AccCue")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Cue")
            Case LCase("AccSubject")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Subject")
            Case LCase("AccHandler")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Handler")
            Case LCase("AccBank")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/pay/Bank")
            Case LCase("bankMoneyHis")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/pay/Bank/MoneyHis")
            Case LCase("AccpayType")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/pay/payType")
            Case LCase("AccVoucher")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/pay/Voucher")
            Case LCase("AccMemoSNo")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/pay/MemoSNo")
            Case LCase("AccEMoney")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Money")
            Case LCase("AccEMoneyHis")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Money/eMoneyHis")
            Case LCase("AccYMoneyHis")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Money/MoneyHisY")
            Case LCase("Title")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Title")
            Case LCase("Explain")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Explain")
            Case LCase("Exp")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/ExplainEx")
            Case LCase("Exp1")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/ExplainEx/Exp1")
            Case LCase("Exp2")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/ExplainEx/Exp2")
            Case LCase("Exp3")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/ExplainEx/Exp3")
            Case LCase("AddTime")
                Return GetLanguageData("t", "/Root/sPbcOpn/sData/Add.Time")
            Case LCase("AddIp")
                Return GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Base/Ip")
            Case LCase("GUID")
                Return GetLanguageData("t", "/Root/sPbcOpn/sData/Guid")
            Case Else
                Return eV
        End Select

    End Function

    Public Function SexT(ByVal Sex As String)
        ' Only "1", "0" and "-1" have captions; any other value matches no case and the function
        ' returns Nothing.
        Select Case Sex
            Case "1"
                Return GetLanguageData("Caption", "/Root/sPbcOpn/sData/Sex/b")
            Case "0"
                Return GetLanguageData("Caption", "/Root/sPbcOpn/sData/Sex/g")
            Case "-1"
                Return GetLanguageData("Caption", "/Root/sPbcOpn/sData/Sex/un")
        End Select
    End Function
    Public Function AccRowDPrint(ByVal Id As Integer, Optional ByVal ReportTitle As String = "", Optional ByVal ReportHead As String = "", Optional ByVal ReportBottom As String = "", Optional ByVal ReportLeft As String = "", Optional ByVal ReportRight As String = "")
        Dim p_Arr, p_Count
        ' This one list is both the select list and the lookup table for ArrIndex, so every name
        ' read below must appear here in exactly this form.
        Dim eV = "AccBox.Title,AccBoxBook.Title,AccBoxCnl.Title,AccCourse.Title,AccBank.Title,subject.Title,handler.Title,payType.Title,voucher.Title,AccAccRecord.Id,AccAccRecord.RowGUID,AccAccRecord.SNo,AccAccRecord.UserID,AccAccRecord.UserTitle,AccAccRecord.mRed,AccAccRecord.AccDay,AccAccRecord.AccTime,AccAccRecord.BoxKey,AccAccRecord.BookKey,AccAccRecord.CnlKey,AccAccRecord.cueKey,AccAccRecord.subjectKey,AccAccRecord.handlerKey,AccAccRecord.payTypeKey,AccAccRecord.voucherKey,AccAccRecord.BankKey,AccAccRecord.mType,AccAccRecord.eMoney,AccAccRecord.eMoneyHis,AccAccRecord.Title,AccAccRecord.Explain,AccAccRecord.Exp1,AccAccRecord.Exp2,AccAccRecord.Exp3,AccAccRecord.memoSNo,AccAccRecord.AddTime"
        p_Arr = Split(eV, ",")
        Dim eStrSql As String
        ' The record Id and the user's PassID sit in the inner join's condition, so only that
        ' user's record with a matching box can come back. The Id is an Integer, so it is joined
        ' as is.
        eStrSql = "Select " & eV & " From ((AccAccRecord Inner Join AccBox On AccAccRecord.BoxKey=AccBox.BoxKey And AccAccRecord.Id=" & Id & " And AccAccRecord.PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "') Left Join AccBoxBook On AccAccRecord.BookKey=AccBoxBook.BookKey) Left Join AccBoxBook as AccBoxCnl On AccAccRecord.CnlKey=AccBoxCnl.BookKey"
        ' The remaining lookups are left joins, so a missing course, bank or type gives null
        ' titles, which ClearNullValue turns into empty text, instead of dropping the record.
        eStrSql = eStrSql & " Left Join AccCourse On AccAccRecord.cueKey=AccCourse.cueKey "
        eStrSql = eStrSql & " Left Join AccBank On AccAccRecord.bankKey=AccBank.BankKey "
        eStrSql = eStrSql & " Left Join AccType as subject On AccAccRecord.subjectKey=subject.TypeKey "
        eStrSql = eStrSql & " Left Join AccType as handler On AccAccRecord.handlerKey=handler.TypeKey "
        eStrSql = eStrSql & " Left Join AccType as payType On AccAccRecord.payTypeKey=payType.TypeKey "
        eStrSql = eStrSql & " Left Join AccType as voucher On AccAccRecord.voucherKey=voucher.TypeKey "
        ' Only row 0 of the result is used; when no row matches, GetRsRows gives no array and
        ' nothing is printed.
        p_Count = GetRsRows(eStrSql)
        If IsArray(p_Count) Then
            Dim AccRowContentPrint_T As New AccRowContentPrint
            With AccRowContentPrint_T
                .ReportHead = ReportHead
                .ReportBottom = ReportBottom
                .ReportLeft = ReportLeft
                .ReportRight = ReportRight
                .ReportTitle = ReportTitle
                .ID = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "AccAccRecord.ID"), 0).ToString)
                .SNo = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "AccAccRecord.SNo"), 0))
                .UserID = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "AccAccRecord.UserID"), 0).ToString)
                .UserTitle = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "AccAccRecord.UserTitle"), 0))
                ' BitValue turns the stored flag into a number for mRedTitle; with s False, an
                ' unmarked record prints an empty field.
                .mRed = mRedTitle(SysPublic.BitValue(p_Count(SysPublic.ArrIndex(p_Arr, "AccAccRecord.mRed"), 0).ToString), False)
                .AccDay = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "AccAccRecord.AccDay"), 0))
                ' The time is parsed back to a date and written with the HH:mm:ss long time
                ' pattern from SoftCultureSet, for example "08:05:09".
                .AccTime = CDate(SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "AccAccRecord.AccTime"), 0))).ToLongTimeString
                .AccBox = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "AccBox.Title"), 0))
                .AccboxBook = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "AccBoxBook.Title"), 0))
                .AccBoxCnl = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "AccBoxCnl.Title"), 0))
                .AccCue = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "AccCourse.Title"), 0))
                .AccSubject = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "subject.Title"), 0))
                .AccHandler = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "handler.Title"), 0))
                .AccpayType = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "payType.Title"), 0))
                .AccVoucher = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "voucher.Title"), 0))
                .AccBank = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "AccBank.Title"), 0))
                .AccmType = AccRowmTypeTitle(SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "AccAccRecord.mType"), 0)))
                ' The amount is printed as stored, followed by the fixed unit text.
                .AcceMoney = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "AccAccRecord.eMoney"), 0)) & " 元"
                .Title = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "AccAccRecord.Title"), 0))
                .Exp = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "AccAccRecord.Explain"), 0))
                .Exp1 = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "AccAccRecord.Exp1"), 0))
                .Exp2 = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "AccAccRecord.Exp2"), 0))
                .Exp3 = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "AccAccRecord.Exp3"), 0))
                .memoSNo = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "AccAccRecord.memoSNo"), 0))
                .AddTime = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "AccAccRecord.AddTime"), 0).ToString)
                .Guid = SysPublic.ClearNullValue(p_Count(SysPublic.ArrIndex(p_Arr, "AccAccRecord.RowGUID"), 0))

                ' Print runs only after every field is filled.
                .Print()
            End With
        End If

    End Function
    Public Function UserIsLogin()
        ' A user counts as logged in when PassID is not blank and not 0.
        If SysPublic.IsBlank(LoginUser.PassID) = False And LoginUser.PassID <> 0 Then
            Return True
        End If
        Return False
    End Function
    '语言化Excel
    Public Function DataToExcelLanguage(ByRef Obj As Object)
        ' The target is late-bound: it only needs the four language properties, filled from the
        ' language data and the user's error description setting.
        With Obj
            .LanguageDialogSaveToTitle = GetLanguageData("DialogTitle", "/Root/sPbcOpn/ToExcel")
            .LanguageMsgOk = GetLanguageData("MsgOk", "/Root/sPbcOpn/ToExcel")
            .LanguageMsgErr = GetLanguageData("MsgErr", "/Root/sPbcOpn/ToExcel")
            .LanguageMsgErrDescription = UserSoftSettings.MsgErrDescription
        End With
    End Function
    '语言化本地报表窗体打印
    Public Function PrintLocalReportLanguage(ByRef Obj As Object)
        ' Late-bound like DataToExcelLanguage; the two message texts come from the
        ' PrintLocalReport section.
        With Obj
            .MsgErrNoDefaultPrinter = GetLanguageData("NoDefaultPrinter", "/Root/sPbcOpn/PrintLocalReport")
            .ErrMsgNoData = GetLanguageData("NoData", "/Root/sPbcOpn/PrintLocalReport")
        End With
    End Function
    '语言化输入打印窗体
    Public Function PrintDataTableSettingGet(ByRef Obj As Object, ByVal ePage As String)
        ' The language texts are set before PrintSettingBin runs, and that call's result is
        ' returned with the printer settings file passed along.
        With Obj
            .LanguageErrPrintSetting = GetLanguageData("ErrPrintSetting", "/Root/sPbcOpn/PrintDataTable")
            .LanguagePageTxt = GetLanguageData("PageTxt", "/Root/sPbcOpn/PrintDataTable")
            Return .PrintSettingBin(Obj, ePage, UserSoftPrintSetting.File)
        End With
    End Function
    Public Function PrintDataTableSettingSet(ByRef Obj As Object, ByVal ePage As String)
        Return SysNetMod.PrintPageSetup.PrintSettingSetFun(ePage)
    End Function
    Public Sub CopyDataMsg(ByVal MsgStr)
        ' The message text has a {$Data} placeholder that is replaced by MsgStr before the box is
        ' shown.
        MsgBox(SysPublic.ReplaceXY(GetLanguageData("text", "/Root/sPbcOpn/Msg/Copy.Data"), "{$Data}", MsgStr, 1), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sPbcOpn/Msg/Copy.Data"))
    End Sub
    Public Function FormatTopSql(ByVal TopN As Integer, ByVal strSql As String)
        ' strSql must contain the {$TopN} placeholder. Type "0" drops it and appends a limit; type
        ' "1" puts Top N in its place. Example with "Select {$TopN} * From T" and 5: "Select  *
        ' From T limit 0,5" or "Select  Top 5 * From T". Any other type returns Nothing.
        Select Case SoftDataBase.DBType
            Case "0"
                Return SysPublic.ReplaceXY(strSql, "{$TopN}", "", 1) & " limit 0," & TopN
            Case "1"
                Return SysPublic.ReplaceXY(strSql, "{$TopN}", (" Top " & TopN).ToString, 1)
        End Select
    End Function
    '处理查询日期
    Public Function FormatSqlDateTime(ByVal eV)
        ' For type "0", Format with "Short Date" uses the current short date pattern set by
        ' SoftCultureSet, so a date of 7 March 2026 becomes "2026/03/07" and sorts as text. Type
        ' "1" gets the value unchanged, and any other type returns Nothing.
        Select Case SoftDataBase.DBType
            Case "0"
                Return Format(eV, "Short Date")
            Case "1"
                Return eV
        End Select
    End Function
    Public Sub toUserAccBoxSlt(ByVal addRowType As String, ByVal toClientUser As clientUserCls)
        ' A blank addRowType does nothing; otherwise one box-selection MDI child is opened or
        ' reused for this task.
        If Not SysPublic.IsBlank(addRowType) Then
            Dim strFrmName As String = "Frm_AccBoxSlt_toUser"
            If SysFrm.FrmIsOpen(strFrmName, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag) = False Then
                Dim objF As New AccBoxSlt
                With objF
                    .Text = GetLanguageData("frmTSlt", "/Root/sFrm/AccBox")
                    .Tag = strFrmName
                    .memoaddRowType = addRowType
                    .toClientUser = toClientUser
                    .MdiParent = sFrame
                    .Show()
                    .loadListView()
                    .BringToFront()
                End With
            Else
                ' The open form gets the new values and reloads its list before it is shown again,
                ' so it never shows the previous user's boxes.
                With SysFrm.FrmFind(strFrmName, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag)
                    .memoaddRowType = addRowType
                    .toClientUser = toClientUser
                    .loadListView()
                    .Show()
                    .BringToFront()
                End With
            End If
        End If
    End Sub
    Public Sub AccWaringBin(ByVal AccType As String)
        Dim strFrmName As String = "Frm_AccWaring"
        If SysFrm.FrmIsOpen(strFrmName, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag) = False Then
            Dim objF As New AccWaring
            With objF
                Dim AccWaringRs As Boolean
                .Text = GetLanguageData("Caption", "/Root/sFrm/AccWaring")
                .Tag = strFrmName
                AccWaringRs = False
                ' Only "UserAcc" is recognised, case-insensitively; for any other type the result
                ' stays False and the no-data message appears.
                Select Case LCase(AccType)
                    Case LCase("UserAcc")
                        ' A row qualifies when ysMoney minus sMoney, or yzMoney minus zMoney,
                        ' exceeds AccWaringNumb. Example: with 100, ysMoney 500 and sMoney 350
                        ' give 150, so the row is listed.
                        AccWaringRs = .loadListView(.ListView1, " (AccAcc.ysMoney - AccAcc.sMoney>" & UserSoftFn.AccWaringNumb & " Or " & "AccAcc.yzMoney - AccAcc.zMoney>" & UserSoftFn.AccWaringNumb & ") ", "", "", "AccAcc.nowYsMoney Desc,AccAcc.nowYzMoney Desc", 0, 0, 0)
                End Select
                ' The form is shown only when the load found rows; it opens at zero opacity.
                If AccWaringRs = True Then
                    .Opacity = 0 '透明
                    .Show()
                    .BringToFront()
                Else
                    ' With no rows the new form is never shown, and only the message box appears.
                    MsgBox(GetLanguageData("text", "/Root/sFrm/AccWaring/Msg/Data.Not"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccWaring/Msg/Data.Not"))
                End If
            End With
        Else
            SysFrm.FrmBringToFront(strFrmName, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag)
        End If
    End Sub
End Module
