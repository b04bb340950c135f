Imports System.ComponentModel
Imports GatherWealthSysPublicNet.SysNetMod
Imports GatherWealthSysPublicNet.SysPublicMod

Public Class AccTypeUpd
    ''' <summary>
    ''' Key of the record being edited; Form_Load shows it, and FrmLoad uses it to pick the row from
    ''' AccType.
    ''' </summary>
    Friend AccTypeKey As String
    Friend FFrmObj As Object
    ''' <summary>
    ''' The host form that holds the page tabs; it is typed as Object, so its members are resolved
    ''' only at run time.
    ''' </summary>
    Friend SpaceFrm As Object
    ''' <summary>
    ''' Registers and selects a tab keyed by this form's Tag, then applies captions and fonts.
    ''' Record fields are filled separately by FrmLoad.
    ''' </summary>
    Private Sub Form_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        txtdataKey.Text = AccTypeKey
        '添加窗体标识
        SpaceFrm.AddPageTabItem(Me.Tag, Me.Text)
        SpaceFrm.SelectedPageTabItem(Me.Tag)
        Call LoadFrmLanguage()
    End Sub

    ''' <summary>
    ''' Each control reads its caption and its font from the same language path, so a label and its
    ''' text box stay consistent.
    ''' </summary>
    Sub LoadFrmLanguage()
        'GroupBoxBase
        GroupBoxBase.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formBase") : SetObjFontGUI(GroupBoxBase, "/Root/sPbcOpn/FrmCry/formBase")
        GroupBoxAes.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formEnc") : SetObjFontGUI(GroupBoxAes, "/Root/sPbcOpn/FrmCry/formEnc")
        LabelsseColumn.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formD") : SetObjFontGUI(LabelsseColumn, "/Root/sPbcOpn/FrmCry/formD")
        ' A text box takes only the font of its label's path and gets no caption.
        SetObjFontGUI(txtsseColumn, "/Root/sPbcOpn/FrmCry/formD")

        btnSave.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post") : SetObjFontGUI(btnSave, "/Root/sPbcOpn/FrmCry/Save.Post")
        btnExit.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Exit") : SetObjFontGUI(btnExit, "/Root/sPbcOpn/FrmCry/Save.Exit")

        '基本信息
        LabelKey.Text = GetLanguageData("Caption", "/Root/sFrm/AccType/Form/SNo") : SetObjFontGUI(LabelKey, "/Root/sFrm/AccType/Form/SNo")
        SetObjFontGUI(txtdataKey, "/Root/sFrm/AccType/Form/SNo")
        LabelTitle.Text = GetLanguageData("Caption", "/Root/sFrm/AccType/Form/title") : SetObjFontGUI(LabelTitle, "/Root/sFrm/AccType/Form/title")
        SetObjFontGUI(txtTitle, "/Root/sFrm/AccType/Form/title")
        LabelRemark.Text = GetLanguageData("Caption", "/Root/sFrm/AccType/Form/remark") : SetObjFontGUI(LabelRemark, "/Root/sFrm/AccType/Form/remark")
        SetObjFontGUI(txtRemark, "/Root/sFrm/AccType/Form/remark")
    End Sub

    ''' <summary>
    ''' Removes this form's tab and lowers the host's child count, for example from 1 to 0, at which
    ''' point the host closes too.
    ''' </summary>
    Private Sub Form_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        '移除窗体标识
        SpaceFrm.DelPageTabItem(Me.Tag)
        '释放资源
        SpaceFrm.SpaceChildFrmNum = SysPublic.BitValue(SpaceFrm.SpaceChildFrmNum) - 1
        ' Using "<= 0" also closes the host if the count has dropped below zero.
        If SpaceFrm.SpaceChildFrmNum <= 0 Then SpaceFrm.Close()
    End Sub

    ''' <summary>
    ''' Returns True only when the query yields an array. If no row matches, it returns the default
    ''' False and leaves the fields unchanged.
    ''' </summary>
    Function FrmLoad() As Boolean
        Dim DataList As String = "Id,RowGUID,PassID,TypeKey,Type,Title,Remark,IsSSE,sseColumn,AddTime,LastTime"
        ' TArr keeps the column order of the SELECT, so ArrIndex maps a column name to its
        ' position. A new column must be added to DataList.
        Dim TArr As Array = Split(DataList, ",")
        ' The filter also uses the logged-in user's PassID, so the row must belong to that user.
        Dim Rs As Object : Rs = GetRsRows("Select " & DataList & " From AccType Where TypeKey='" & SysPublic.SafeRequest(AccTypeKey, 1, 0) & "' And PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' ")
        ' Rs is indexed by (column, row), and only row 0 is read.
        If IsArray(Rs) Then
            textType.Text = Trim(SysPublic.ClearNullValue(Rs(SysPublic.ArrIndex(TArr, "Type"), 0)))
            txtdataKey.Text = Rs(SysPublic.ArrIndex(TArr, "TypeKey"), 0)
            txtTitle.Text = Rs(SysPublic.ArrIndex(TArr, "Title"), 0)
            txtRemark.Text = SysPublic.ClearNullValue(Rs(SysPublic.ArrIndex(TArr, "Remark"), 0))
            Dim intsseOpen As Integer = SysPublic.BitValue(Rs(SysPublic.ArrIndex(TArr, "IsSSE"), 0).ToString)
            Dim strsseColumn As String = SysPublic.ClearNullValue(Rs(SysPublic.ArrIndex(TArr, "sseColumn"), 0))
            ' The stored value is decrypted only when IsSSE is 1 and the column text is not blank.
            If intsseOpen = 1 And Not SysPublic.IsBlank(strsseColumn) Then
                ' If the key check fails, the form closes and FrmLoad returns False before any
                ' decryption.
                If checkDataSeeKey() = False Then Me.Close() : Exit Function
                ' The 256, 256 arguments match the EnData call in btnSave_Click.
                txtsseColumn.Text = SysPublic.FilterStrNull(SysSecret.DeStrKey(256, 256, LoginUser.sseKey, strsseColumn), True, False)
            Else
                txtsseColumn.Text = strsseColumn
            End If
            '更新时间
            ToolStripStatusAddTime.Text = GetLanguageData("Caption", "/Root/sPbcOpn/sData/Add.Time") & Rs(SysPublic.ArrIndex(TArr, "AddTime"), 0) : SetObjFontGUI(ToolStripStatusAddTime, "/Root/sPbcOpn/sData/Add.Time")
            ToolStripStatusUpdTime.Text = GetLanguageData("Caption", "/Root/sPbcOpn/sData/Last.LastTime") & Rs(SysPublic.ArrIndex(TArr, "LastTime"), 0) : SetObjFontGUI(ToolStripStatusUpdTime, "/Root/sPbcOpn/sData/Last.LastTime")
            FrmLoad = True
        End If
    End Function

    ''' <summary>
    ''' Trims the inputs, requires a title, and encrypts sseColumn with the current user settings.
    ''' It then updates the row that matches the key and PassID.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Dim doCdataKey As String = Trim(SysPublic.SafeRequest(txtdataKey.Text, 1, 0))
        Dim doCTitle As String = Trim(SysPublic.SafeRequest(txtTitle.Text, 1, 0))
        ' Remark is the only field passed 1 as the third SafeRequest argument.
        Dim doCRemark As String = Trim(SysPublic.SafeRequest(txtRemark.Text, 1, 1))
        Dim doCsseColumn As String = Trim(SysPublic.SafeRequest(txtsseColumn.Text, 1, 0))
        ' A blank title stops the save before any write and returns focus to the title box.
        If SysPublic.IsBlank(doCTitle) Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccType/Msg/Form.Err.1"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccType/Msg/Form.Err.1")) : txtTitle.Focus() : Exit Sub
        End If
        ' IsSSE is saved from the current LoginUser.sseOpen, not from the loaded value, so saving
        ' can change the record's encryption state.
        Dim sseColumn As String = SysSecret.EnData(LoginUser.sseOpen, 256, 256, LoginUser.sseKey, doCsseColumn)
        ' A nonzero result from PostRsRows counts as success. The key comes from txtdataKey, not
        ' from AccTypeKey.
        If PostRsRows("Update AccType Set Title='" & doCTitle & "',Remark='" & doCRemark & "',IsSSE=" & LoginUser.sseOpen & ",sseColumn='" & sseColumn & "',LastTime='" & Now() & "' Where PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' And TypeKey ='" & doCdataKey & "'") <> 0 Then
            ' The {$Data} placeholder is replaced with the account type's title before the form
            ' closes.
            MsgBox(SysPublic.ReplaceXY(GetLanguageData("text", "/Root/sFrm/AccType/Msg/Save.Ok.Upd"), "{$Data}", AccTypeTitle(textType.Text), 1), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccType/Msg/Save.Ok.Upd")) : Me.Close()
            '记录日志
            LogSaveData("Acc.Type.Update", AccTypeTitle(textType.Text) & ":" & doCTitle, doCdataKey, doCRemark)
        Else
            ' On failure the form stays open, so the user can retry.
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccType/Msg/Save.Err"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccType/Msg/Save.Err"))
        End If
    End Sub

    ''' <summary>
    ''' Closing here runs Form_Closing, which removes the tab.
    ''' </summary>
    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
