Imports SysPublicMod.SysPublic
Imports SysNetMod.SysSecret
Imports ConnMod

Public Class AccTypeAdd
    ''' <summary>
    ''' Account type this form adds; it is stored in the Type column and passed to AccTypeTitle for
    ''' the success message and the log, so the caller must set it before Save is used.
    ''' </summary>
    Friend dataAccType As String
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim saveTitle, saveTypeKey, saveremark, sseColumn, saveStrEnData As String
        saveTitle = SafeRequest(txtTitle.Text, 1)
        saveremark = SafeRequest(txtRemark.Text, 1, 1)
        sseColumn = SafeRequest(txtsseColumn.Text, 1)

        ' A blank title stops the save before anything is encrypted or inserted, and focus goes
        ' back to the title box so the user can fix it.
        If IsBlank(saveTitle) = True Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccType/Msg/Form.Err.1"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccType/Msg/Form.Err.1"))
            txtTitle.Focus()
            Exit Sub
        End If

        '数据加密
        saveStrEnData = CStr(SysSecret.EnData(LoginUser.sseOpen, 256, 256, LoginUser.sseKey, sseColumn))

        ' The key is built by joining the results of three generator calls, with the last one
        ' called twice; the same value is inserted and then written to the log.
        saveTypeKey = CStr(AutoZmStr(3) & guidToKey(9, 19) & Auto0ToNumbStr(9) & Auto0ToNumbStr(9))

        ' The sseColumn field holds the encrypted text, not what was typed, and IsSSE records
        ' LoginUser.sseOpen; LastTime comes from CStr(Now), so its format follows the current
        ' culture.
        Dim sqlStr As String = "Insert Into AccType (RowGUID,PassID,TypeKey,Type,Title,Remark,IsSSE,sseColumn,LastTime)" _
                            & "Values('" & getGUID() & "','" & LoginUser.PassID & "','" & saveTypeKey _
                            & "','" & dataAccType _
                            & "','" & saveTitle _
                            & "','" & saveremark _
                            & "','" & LoginUser.sseOpen _
                            & "','" & saveStrEnData _
                            & "','" & CStr(Now) & "')"
        ' Any nonzero result from PostRsRows counts as success; zero shows the error message and
        ' keeps the typed values.
        If PostRsRows(sqlStr) <> 0 Then
            MsgBox(ReplaceXY(GetLanguageData("text", "/Root/sFrm/AccType/Msg/Save.Ok.Add"), "{$Data}", AccTypeTitle(dataAccType), 1), , GetLanguageData("t", "/Root/sFrm/AccType/Msg/Save.Ok.Add"))
            ' This clears the inputs for the next entry; the log call below still works because it
            ' uses the local copies taken before clearing.
            resetExit.PerformClick()
            LogSaveData("Acc.Type.Add", AccTypeTitle(dataAccType) & ":" & saveTitle, saveTypeKey, saveremark)
        Else
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccType/Msg/Save.Err"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccType/Msg/Save.Err"))
        End If
    End Sub

    Private Sub AccTypeAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.ToolStripStatusTitle.Text = Me.Text
        LoadFrmLanguage()
    End Sub

    ''' <summary>
    ''' Each label and its text box use the same language path, so the box gets the same font as its
    ''' caption.
    ''' </summary>
    Sub LoadFrmLanguage()
        GroupBoxBase.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formBase")
        SetObjFontGUI(GroupBoxBase, "/Root/sPbcOpn/FrmCry/formBase")
        GroupBoxAes.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formEnc")
        SetObjFontGUI(GroupBoxAes, "/Root/sPbcOpn/FrmCry/formEnc")

        LabelsseColumn.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formD")
        SetObjFontGUI(LabelsseColumn, "/Root/sPbcOpn/FrmCry/formD")
        SetObjFontGUI(txtsseColumn, "/Root/sPbcOpn/FrmCry/formD")

        btnSave.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post")
        SetObjFontGUI(btnSave, "/Root/sPbcOpn/FrmCry/Save.Post")
        resetExit.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Reset")
        SetObjFontGUI(resetExit, "/Root/sPbcOpn/FrmCry/Save.Reset")

        LabelTitle.Text = GetLanguageData("Caption", "/Root/sFrm/AccType/Form/title")
        SetObjFontGUI(LabelTitle, "/Root/sFrm/AccType/Form/title")
        SetObjFontGUI(txtTitle, "/Root/sFrm/AccType/Form/title")
        LabelRemark.Text = GetLanguageData("Caption", "/Root/sFrm/AccType/Form/remark")
        SetObjFontGUI(LabelRemark, "/Root/sFrm/AccType/Form/remark")
        SetObjFontGUI(txtRemark, "/Root/sFrm/AccType/Form/remark")

    End Sub

    ''' <summary>
    ''' The save button also calls this after a successful insert.
    ''' </summary>
    Private Sub resetExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles resetExit.Click
        txtTitle.Text = ""
        txtRemark.Text = ""
        txtsseColumn.Text = ""
    End Sub
End Class
