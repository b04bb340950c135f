''' <summary>
''' Edits one account box record belonging to the logged-in user, selected by `PassID` and box key.
''' A caller sets `AccBoxKey` and calls `FrmLoad`, which reads the row and fills the fields; the
''' encrypted column is decrypted first when the row is flagged. `btnSave_Click` checks the title,
''' encrypts the secret text with the user's current settings and updates the same row. On success
''' it updates the tools menu, closes the form and logs the change. Captions and fonts come from
''' language paths when the form loads.
''' </summary>
Public Class AccBoxUpd
    '传入数据
    Friend AccBoxKey As String

    ''' <summary>
    ''' Saves only when the title is non-blank, so an empty title returns focus to the title box and
    ''' writes nothing.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        ' The key comes back from the read-only text box that `FrmLoad` filled from `AccBoxKey`,
        ' so the update targets the row that was loaded.
        Dim upBoxKey As String = SysPublicMod.SysPublic.SafeRequest(txtAccBoxKey.Text, 1, 0)

        Dim t As String = SysPublicMod.SysPublic.SafeRequest(txtTitle.Text, 1, 0)        '名称
        Dim r As String = SysPublicMod.SysPublic.SafeRequest(txtRemark.Text, 1, 1)    '简介
        Dim s As String = SysPublicMod.SysPublic.SafeRequest(txtsseColumn.Text, 1, 0)    '加密信息
        '-----------------------------------------------------------------
        '验证数据
        '-----------------------------------------------------------------
        '1.空
        If SysPublicMod.SysPublic.IsBlank(t) Then
            ' Message text and caption come from the same language path, read with the keys "text"
            ' and "t".
            MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccBox/Msg/Form.Err.1"), vbOKOnly, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccBox/Msg/Form.Err.1")) '不得为空：名称
            txtTitle.Focus()
            Exit Sub
        End If

        '2.强加密处理
        Dim sseColumn As String = SysNetMod.SysSecret.EnData(Settings.LoginUser.sseOpen, 256, 256, Settings.LoginUser.sseKey, s)

        '-----------------------------------------------------------------
        '储存
        '-----------------------------------------------------------------
        If ConnMod.PostRsRows("Update AccBox Set Title='" & t & "',IsSSE=" & Settings.LoginUser.sseOpen & ",sseColumn='" & sseColumn & "',Remark='" & r & "',LastTime='" & Now() & "' Where PassId='" & Settings.LoginUser.PassID & "' And BoxKey='" & upBoxKey & "'") <> 0 Then
            ' A nonzero result from `PostRsRows` counts as success; zero, such as no row matching
            ' both `PassId` and `BoxKey`, falls to the error message.
            MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccBox/Msg/Save.Ok.Upd"), vbOKOnly, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccBox/Msg/Save.Ok.Upd"))

            '修改菜单--------------------
            sFrame.UpdateToolsMenuAccBox(upBoxKey, t)
            '--------------------修改菜单

            '关闭
            Me.Close()
            ' `Close` does not end the handler, so the log entry is still written after the form
            ' closes.
            ConnMod.LogSaveData("Acc.Box.Update", t, upBoxKey, r)
        Else
            MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccBox/Msg/Save.Err"), vbOKOnly, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccBox/Msg/Save.Err"))
        End If


    End Sub

    Private Sub btnExit_Click(sender As Object, e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Must run after `AccBoxKey` is set. It returns `True` only when every field was filled; with
    ''' no matching row, or a failed key check, it returns `Nothing`.
    ''' </summary>
    Public Function FrmLoad()
        txtAccBoxKey.Text = AccBoxKey

        '---------------------------------------------------------
        '	取数据
        '---------------------------------------------------------
        Dim RsArr As Array
        Dim Rs_Obj As Object
        ' One list serves both as the SELECT columns and, once split, as the lookup for
        ' `ArrIndex`, so the name order fixes each column index.
        Dim fldArr As String = "Id,RowGUID,PassID,BoxKey,Title,IsSSE,sseColumn,Remark,AddTime,LastTime"
        RsArr = Split(fldArr, ",")
        Dim IsSSE As Integer
        Dim sseColumn As String

        ' The result is indexed as (column, row), and row 0 is the first match.
        Rs_Obj = ConnMod.GetRsRows("Select " & fldArr & " From AccBox Where PassId='" & SysPublicMod.SysPublic.SafeRequest(Settings.LoginUser.PassID, 1, 0) & "' And BoxKey='" & AccBoxKey & "'  ")
        ' A non-array result means no matching row, so the form stays empty.
        If IsArray(Rs_Obj) <> True Then
            Exit Function
        End If

        txtTitle.Text = Rs_Obj(SysPublicMod.SysPublic.ArrIndex(RsArr, "Title"), 0)
        txtRemark.Text = SysPublicMod.SysPublic.ClearNullValue(Rs_Obj(SysPublicMod.SysPublic.ArrIndex(RsArr, "Remark"), 0))
        IsSSE = SysPublicMod.SysPublic.BitValue(Rs_Obj(SysPublicMod.SysPublic.ArrIndex(RsArr, "IsSSE"), 0).ToString)
        sseColumn = SysPublicMod.SysPublic.ClearNullValue(Rs_Obj(SysPublicMod.SysPublic.ArrIndex(RsArr, "sseColumn"), 0))

        ' Decrypts only when the flag is 1 and the stored text is non-blank; otherwise the stored
        ' value is shown as plain text.
        If IsSSE = 1 And SysPublicMod.SysPublic.IsBlank(sseColumn) = False Then '是否加密
            ' If the key check fails, the form closes before any secret text is shown.
            If checkDataSeeKey() = False Then
                Me.Close()
                Exit Function
            End If
            ' Decryption uses the same 256, 256 sizes and user key that `EnData` uses on save.
            txtsseColumn.Text = SysPublicMod.SysPublic.FilterStrNull(SysNetMod.SysSecret.DeStrKey(256, 256, Settings.LoginUser.sseKey, sseColumn), True, False)
        Else
            txtsseColumn.Text = sseColumn
        End If

        ' The status text is the language caption followed by the stored time, with nothing
        ' between them.
        ToolStripStatusAddTime.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/sData/Add.Time") & Rs_Obj(SysPublicMod.SysPublic.ArrIndex(RsArr, "AddTime"), 0)
        SysLanguageNet.SetObjFontGUI(ToolStripStatusAddTime, "/Root/sPbcOpn/sData/Add.Time")

        ToolStripStatusUpdTime.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/sData/Last.LastTime") & Rs_Obj(SysPublicMod.SysPublic.ArrIndex(RsArr, "LastTime"), 0)
        SysLanguageNet.SetObjFontGUI(ToolStripStatusUpdTime, "/Root/sPbcOpn/sData/Last.LastTime")

        FrmLoad = True
    End Function

    '语言支持--------------------------------------------------------------------
    Private Sub AccBoxUpd_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Captions and fonts are set on load, independent of whether `FrmLoad` has run.
        Me.LoadFrmLanguage()
    End Sub

    ''' <summary>
    ''' Each control takes its caption and font from the same language path, so changing one path
    ''' changes both.
    ''' </summary>
    Public Sub LoadFrmLanguage()
        GroupBoxBase.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formBase")
        SysLanguageNet.SetObjFontGUI(GroupBoxBase, "/Root/sPbcOpn/FrmCry/formBase")
        '
        GroupBoxAes.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formEnc")
        SysLanguageNet.SetObjFontGUI(GroupBoxAes, "/Root/sPbcOpn/FrmCry/formEnc")
        '
        LabelsseColumn.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formD")
        SysLanguageNet.SetObjFontGUI(LabelsseColumn, "/Root/sPbcOpn/FrmCry/formD")

        ' The text box gets only the font of its label's path and keeps its content.
        SysLanguageNet.SetObjFontGUI(txtsseColumn, "/Root/sPbcOpn/FrmCry/formD")
        '
        btnSave.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post")
        SysLanguageNet.SetObjFontGUI(btnSave, "/Root/sPbcOpn/FrmCry/Save.Post")
        '
        btnExit.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Exit")
        SysLanguageNet.SetObjFontGUI(btnExit, "/Root/sPbcOpn/FrmCry/Save.Exit")
        '
        LabelKey.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/Form/SNo")
        SysLanguageNet.SetObjFontGUI(LabelKey, "/Root/sFrm/AccBox/Form/SNo")
        SysLanguageNet.SetObjFontGUI(txtAccBoxKey, "/Root/sFrm/AccBox/Form/SNo")

        '
        LabelTitle.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/Form/title")
        SysLanguageNet.SetObjFontGUI(LabelTitle, "/Root/sFrm/AccBox/Form/title")
        SysLanguageNet.SetObjFontGUI(txtTitle, "/Root/sFrm/AccBox/Form/title")
        '
        LabelRemark.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/Form/remark")
        SysLanguageNet.SetObjFontGUI(LabelRemark, "/Root/sFrm/AccBox/Form/remark")
        SysLanguageNet.SetObjFontGUI(txtRemark, "/Root/sFrm/AccBox/Form/remark")
    End Sub
End Class
