''' <summary>
''' Edits one AccBoxBook row for the logged-in user inside a tabbed host form. FrmLoad reads the row
''' by AccBookKey and PassId, so AccBookKey must be set before it runs. It fills the fields,
''' decrypts sseColumn when the row is flagged and checkDataSeeKey passes, and keeps the shown icon
''' path in txtIcoPathOld. Form_Load adds a tab on SpaceFrm, and Form_Closing removes it and closes
''' the host when its child count reaches zero. btnSave_Click writes the fields back, encrypting
''' sseColumn and changing the icon path only when needed, then copies a custom icon into the user's
''' Image folder under its MD5 hash.
''' </summary>
Public Class AccBookUpd
    ''' <summary>
    ''' dataAccBook appears only in the log text written after a save; AccBookKey is the BookKey
    ''' that FrmLoad queries and Form_Load shows.
    ''' </summary>
    Friend dataAccBook, AccBookKey As String
    ''' <summary>
    ''' Late-bound host form. It must provide AddPageTabItem, SelectedPageTabItem, DelPageTabItem,
    ''' SpaceChildFrmNum and Close, and it must be set before the form loads.
    ''' </summary>
    Friend SpaceFrm
    '加载图标数据
    Private Sub sltIcoBin()
        ' Element 0 is the picked file path. Element 1 goes into Tag, and btnSave_Click turns it
        ' into the icon file's extension.
        Dim icoData As Array

        icoData = AccBookAdd.sltIco
        txtIcoPath.Text = icoData(0)
        txtIcoPath.Tag = icoData(1)
        ' A blank path, as when the picker returns nothing, switches back to the default icon
        ' radio.
        If Not SysPublic.IsBlank(txtIcoPath.Text) Then
            RadioIcoSelf.Checked = True
        Else
            RadioIcoDef.Checked = True
        End If
    End Sub
    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelbrowse.LinkClicked
        sltIcoBin()
    End Sub
    ''' <summary>
    ''' Checking the custom radio opens the picker at once, so a custom choice always comes through
    ''' sltIcoBin.
    ''' </summary>
    Private Sub RadioIcoSelf_Click(sender As System.Object, e As System.EventArgs) Handles RadioIcoSelf.Click
        sltIcoBin()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim UpdIco As String = ""
        Dim sseColumn As String

        Dim fileIco As String = ""
        Dim fileIcoHs As String = ""
        Dim fileIcoRel As String = ""
        Dim fileIcoAbs As String = ""
        Dim title, remark, RowGUID, tag As String

        ' txtIcoPathOld holds the path shown at load, so the IcoPath column is rewritten only when
        ' the displayed path has changed or 系统默认 is picked. Otherwise UpdIco stays empty and the
        ' stored icon is kept.
        If txtIcoPathOld.Text <> txtIcoPath.Text Or RadioIcoDef.Checked Then
            fileIco = txtIcoPath.Text
            ' fileIcoRel first holds the extension taken from Tag. It is later reused for the
            ' stored relative path.
            fileIcoRel = SysPublic.LClearStr(txtIcoPath.Tag, ".")
            If RadioIcoSelf.Checked And (Not SysPublic.IsBlank(fileIco)) And (Not SysPublic.IsBlank(fileIcoRel)) Then
                fileIcoHs = SysFileHash.FileHash(fileIco, CyteVelSysPublicNet.GetFileHashClass.GwItemEnum.MD5)
                ' For hash abc and extension png, this gives
                ' StartupPath\User\DayAccount\<PassID>\Image\abc.png, so identical images share
                ' one file.
                fileIcoAbs = SysPublic.SysFilePath(Application.StartupPath & "\User\DayAccount\" & LoginUser.PassID & "\Image\") & fileIcoHs & "." & fileIcoRel
                ' Removing the StartupPath prefix stores a path such as
                ' \User\DayAccount\...\abc.png, relative to the application folder.
                fileIcoRel = fileIcoAbs.Substring(Len(Application.StartupPath))
            Else
                ' "def" is the marker that FrmLoad maps back to the default radio. It is also
                ' stored when the custom radio is checked but the path or extension is blank.
                fileIcoRel = "def"
            End If
            UpdIco = ",IcoPath='" & SysPublic.SafeRequest(fileIcoRel, 1, 0) & "'"
        End If

        ' txtdataKey holds the BookKey, so RowGUID is matched against BookKey, not RowGUID.
        RowGUID = Trim(SysPublic.SafeRequest(txtdataKey.Text, 1, 0))
        title = Trim(SysPublic.SafeRequest(txtTitle.Text, 1, 0))
        remark = Trim(SysPublic.SafeRequest(txtRemark.Text, 1, 1))
        tag = Trim(SysPublic.SafeRequest(txtsseColumn.Text, 1, 0))

        ' The check runs after SafeRequest and Trim, so a title of only spaces is rejected.
        If SysPublic.IsBlank(title) Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccBox/AccBook/Msg/Form.Err.1"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccBox/AccBook/Msg/Form.Err.1"))
            txtTitle.Focus()
            Exit Sub
        End If
        '加密字段
        sseColumn = SysSecret.EnData(LoginUser.sseOpen, 256, 256, LoginUser.sseKey, tag)

        Dim SQL As String
        ' IsSSE follows the current LoginUser.sseOpen, so the row flag tracks how sseColumn was
        ' just encrypted. UpdIco is empty when the icon is unchanged.
        SQL = "Update AccBoxBook Set Title='" & title & "',Remark='" & remark & "',IsSSE=" & LoginUser.sseOpen & ",sseColumn='" & sseColumn & "',LastTime='" & Now() & "' " & UpdIco
        SQL = SQL & " Where PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' And BookKey ='" & RowGUID & "'"
        ' A nonzero result counts as success. Zero, such as when no row matches BookKey and
        ' PassId, shows the error and leaves the form open.
        If PostRsRows(SQL) <> 0 Then
            '更新信息成功！
            MsgBox(SysPublic.ReplaceXY(GetLanguageData("text", "/Root/sFrm/AccBox/AccBook/Msg/Save.Ok.Upd"), "{$Data}", AccBookTitle(textType.Text), 1), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccBox/AccBook/Msg/Save.Ok.Upd"))
            ' The icon is copied only after the update succeeds, and only if the hashed target is
            ' missing; an existing file with the same hash is kept.
            If SysPublic.IsBlank(fileIcoAbs) = False Then
                If Not SysPublic.FileIsExist(fileIcoAbs) Then
                    FileCopy(fileIco, fileIcoAbs)
                End If
            End If
            ' Closing runs Form_Closing and its tab cleanup before the log line below executes.
            Me.Close()
            '记录日志
            LogSaveData("Acc.Book.Update", "Acc." & dataAccBook & ".Update:" & title, RowGUID, remark)
        Else
            '更新信息失败！
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccBox/AccBook/Msg/Save.Err"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccBox/AccBook/Msg/Save.Err"))
        End If

    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The key shows even before FrmLoad runs; FrmLoad later overwrites it from the row.
        txtdataKey.Text = AccBookKey
        '添加选项卡
        SpaceFrm.AddPageTabItem(Me.Tag, Me.Text)
        ' Me.Tag identifies the tab, and Form_Closing uses the same Tag to remove it.
        SpaceFrm.SelectedPageTabItem(Me.Tag)
    End Sub
    Private Sub Form_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim Frm
        Frm = SpaceFrm
        '删除选项卡
        Frm.DelPageTabItem(Me.Tag)
        ' BitValue makes the count numeric. For example, a count of 1 becomes 0, and the host
        ' closes below.
        Frm.SpaceChildFrmNum = SysPublic.BitValue(Frm.SpaceChildFrmNum) - 1
        If Frm.SpaceChildFrmNum <= 0 Then
            Frm.Close()
        End If
        Frm = Nothing
    End Sub
    ''' <summary>
    ''' Returns True only when the row is found. A missing row, or a failed checkDataSeeKey that
    ''' closes the form, leaves it False. The language text is still applied on a missing row.
    ''' </summary>
    Public Function FrmLoad() As Boolean
        Dim Rs
        Dim rsArr As Array
        Dim fldsSql As String
        Dim rsIcoPath As String
        Dim rsIsSSE As Integer
        Dim rsSSEColumn As String

        ' rsArr keeps the column names in query order, so ArrIndex maps a name to its index in
        ' Rs(column, row). Only row 0 is read.
        fldsSql = "Id,RowGUID,PassID,BookKey,Type,Title,IcoPath,Remark,IsSSE,sseColumn,AddTime,LastTime"
        rsArr = Split(fldsSql, ",")
        Rs = GetRsRows("Select " & fldsSql & " From AccBoxBook Where BookKey='" & SysPublic.SafeRequest(AccBookKey, 1, 0) & "' And PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' ")

        If IsArray(Rs) Then
            textType.Text = Trim(SysPublic.ClearNullValue(Rs(SysPublic.ArrIndex(rsArr, "Type"), 0).ToString))
            txtdataKey.Text = Rs(SysPublic.ArrIndex(rsArr, "BookKey"), 0)
            txtTitle.Text = Rs(SysPublic.ArrIndex(rsArr, "Title"), 0)
            txtRemark.Text = SysPublic.ClearNullValue(Rs(SysPublic.ArrIndex(rsArr, "Remark"), 0))
            rsIsSSE = SysPublic.BitValue(Rs(SysPublic.ArrIndex(rsArr, "IsSSE"), 0).ToString)
            rsSSEColumn = SysPublic.ClearNullValue(Rs(SysPublic.ArrIndex(rsArr, "sseColumn"), 0))
            ' The value is decrypted only when the flag is 1 and it is non-blank; otherwise it is
            ' shown as stored.
            If rsIsSSE = 1 And (Not SysPublic.IsBlank(rsSSEColumn)) Then
                If Not checkDataSeeKey() Then
                    Me.Close()
                    Exit Function
                End If
                txtsseColumn.Text = SysPublic.FilterStrNull(SysSecret.DeStrKey(256, 256, LoginUser.sseKey, rsSSEColumn), True, False)
            Else
                txtsseColumn.Text = rsSSEColumn
            End If

            ToolStripStatusAddTime.Text = GetLanguageData("Caption", "/Root/sPbcOpn/sData/Add.Time") & Rs(SysPublic.ArrIndex(rsArr, "AddTime"), 0)
            SetObjFontGUI(ToolStripStatusAddTime, "/Root/sPbcOpn/sData/Add.Time")
            ToolStripStatusUpdTime.Text = GetLanguageData("Caption", "/Root/sPbcOpn/sData/Last.LastTime") & Rs(SysPublic.ArrIndex(rsArr, "LastTime"), 0)
            SetObjFontGUI(ToolStripStatusUpdTime, "/Root/sPbcOpn/sData/Last.LastTime")

            rsIcoPath = SysPublic.ClearNullValue(Rs(SysPublic.ArrIndex(rsArr, "IcoPath"), 0))
            ' The match ignores case, so an empty value, "def" or "DEF" all select the default
            ' icon.
            Select Case LCase(rsIcoPath)
                Case "", "def"
                    RadioIcoDef.Checked = True
                    txtIcoPath.Text = ""
                Case Else
                    RadioIcoSelf.Checked = True
                    txtIcoPath.Text = rsIcoPath
            End Select
            ' This is the baseline that btnSave_Click compares against to decide whether IcoPath
            ' is rewritten.
            txtIcoPathOld.Text = txtIcoPath.Text


            FrmLoad = True
        End If
        LoadFrmLanguage()
    End Function
    ''' <summary>
    ''' Each caption and font comes from language data by key path. A label and its text box share
    ''' the same key.
    ''' </summary>
    Public Sub LoadFrmLanguage()
        GroupBoxBase.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formBase") : SetObjFontGUI(GroupBoxBase, "/Root/sPbcOpn/FrmCry/formBase")
        GroupBoxAes.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formEnc") : SetObjFontGUI(GroupBoxAes, "/Root/sPbcOpn/FrmCry/formEnc")

        LabelsseColumn.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formD") : SetObjFontGUI(LabelsseColumn, "/Root/sPbcOpn/FrmCry/formD") : SetObjFontGUI(txtsseColumn, "/Root/sPbcOpn/FrmCry/formD")

        btnSave.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post") : SetObjFontGUI(btnSave, "/Root/sPbcOpn/FrmCry/Save.Post")
        btnExit.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Exit") : SetObjFontGUI(btnExit, "/Root/sPbcOpn/FrmCry/Save.Exit")

        LabelKey.Text = GetLanguageData("Caption", "/Root/sFrm/AccBox/AccBook/Form/SNo") : SetObjFontGUI(LabelKey, "/Root/sFrm/AccBox/AccBook/Form/SNo") : SetObjFontGUI(txtdataKey, "/Root/sFrm/AccBox/AccBook/Form/SNo")
        LabelTitle.Text = GetLanguageData("Caption", "/Root/sFrm/AccBox/AccBook/Form/title") : SetObjFontGUI(LabelTitle, "/Root/sFrm/AccBox/AccBook/Form/title") : SetObjFontGUI(txtTitle, "/Root/sFrm/AccBox/AccBook/Form/title")
        LabelRemark.Text = GetLanguageData("Caption", "/Root/sFrm/AccBox/AccBook/Form/remark") : SetObjFontGUI(LabelRemark, "/Root/sFrm/AccBox/AccBook/Form/remark") : SetObjFontGUI(txtRemark, "/Root/sFrm/AccBox/AccBook/Form/remark")
        Labelico.Text = GetLanguageData("Caption", "/Root/sFrm/AccBox/AccBook/Form/ico") : SetObjFontGUI(Labelico, "/Root/sFrm/AccBox/AccBook/Form/ico")
        RadioIcoDef.Text = GetLanguageData("Caption", "/Root/sFrm/AccBox/AccBook/Form/ico/default") : SetObjFontGUI(RadioIcoDef, "/Root/sFrm/AccBox/AccBook/Form/ico/default")
        RadioIcoSelf.Text = GetLanguageData("Caption", "/Root/sFrm/AccBox/AccBook/Form/ico/file") : SetObjFontGUI(RadioIcoSelf, "/Root/sFrm/AccBox/AccBook/Form/ico/file")
        LinkLabelbrowse.Text = GetLanguageData("Caption", "/Root/sFrm/AccBox/AccBook/Form/ico/browse") : SetObjFontGUI(LinkLabelbrowse, "/Root/sFrm/AccBox/AccBook/Form/ico/browse")
    End Sub
    ''' <summary>
    ''' Closes without saving. Form_Closing still removes the tab.
    ''' </summary>
    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
