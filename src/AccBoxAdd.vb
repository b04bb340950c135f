Imports System.ComponentModel
Imports SysPublicMod
Imports SysNetMod

''' <summary>
''' Inserts a new AccBox record from a title, a remark and content text, encrypting the content with
''' the logged-in user's settings and pairing it with a freshly built box key. Captions and fonts
''' come from language data at load. When toDialog is 0, load registers the form as an MDI child
''' with a page tab in sFrame and closing removes that tab. After a successful insert, sFrame's
''' AccBox tools menu is rebuilt, then the form closes and logs.
''' </summary>
Public Class AccBoxAdd

    ''' <summary>
    ''' Zero makes the form an MDI tab of sFrame; any other value skips both tab registration and
    ''' tab removal, so it must be set before the form loads.
    ''' </summary>
    Friend toDialog As Integer = 0

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If toDialog = 0 Then
            Me.MdiParent = sFrame
            sFrame.AddPageTabItem(Me.Tag, Me.Text)
        End If
        LoadFrmLanguage()
    End Sub

    Sub LoadFrmLanguage()
        GroupBoxBase.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formBase") '基本信息
        SetObjFontGUI(GroupBoxBase, "/Root/sPbcOpn/FrmCry/formBase")
        GroupBoxAes.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formEnc") '数据加密
        SetObjFontGUI(GroupBoxAes, "/Root/sPbcOpn/FrmCry/formEnc")
        LabelsseColumn.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formD") '加密内容
        SetObjFontGUI(LabelsseColumn, "/Root/sPbcOpn/FrmCry/formD")
        SetObjFontGUI(txtsseColumn, "/Root/sPbcOpn/FrmCry/formD")

        btnSave.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post") '保存
        SetObjFontGUI(btnSave, "/Root/sPbcOpn/FrmCry/Save.Post")
        btnExit.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Exit") '退出
        SetObjFontGUI(btnExit, "/Root/sPbcOpn/FrmCry/Save.Exit")

        LabelTitle.Text = GetLanguageData("Caption", "/Root/sFrm/AccBox/Form/title") '名称：
        SetObjFontGUI(LabelTitle, "/Root/sFrm/AccBox/Form/title")
        SetObjFontGUI(txtTitle, "/Root/sFrm/AccBox/Form/title")

        LabelRemark.Text = GetLanguageData("Caption", "/Root/sFrm/AccBox/Form/remark") '备注：
        SetObjFontGUI(LabelRemark, "/Root/sFrm/AccBox/Form/remark")
        SetObjFontGUI(txtRemark, "/Root/sFrm/AccBox/Form/remark")

        ToolStripStatusTip.Text = GetLanguageData("text", "/Root/sFrm/AccBox/Form/Tip") '小提示
        SetObjFontGUI(ToolStripStatusTip, "/Root/sFrm/AccBox/Form/Tip")
        ' The translated tip is copied into the tooltip so the full text still shows on hover.
        ToolStripStatusTip.ToolTipText = ToolStripStatusTip.Text
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If toDialog = 0 Then
            sFrame.DelPageTabItem(Me.Tag)
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim sTitle As String = SafeRequest(txtTitle.Text, 1, 0), sRemark As String = SafeRequest(txtRemark.Text, 1, 1), sseColumn As String = SafeRequest(txtsseColumn.Text, 1, 0)
        Dim sBoxKey As String
        Dim sIsSSE As String
        Dim sseColumnS As String

        ' Only the title is required; remark and content may be empty.
        If IsBlank(sTitle) Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccBox/Msg/Form.Err.1"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccBox/Msg/Form.Err.1"))
            Me.txtTitle.Focus()
            Exit Sub
        End If

        ' The content is encrypted with the user's sseOpen flag and sseKey, and the same sseOpen
        ' value is written unquoted into IsSSE, so the row records which setting applied.
        sseColumnS = SysSecret.EnData(LoginUser.sseOpen, 256, 256, LoginUser.sseKey, sseColumn)

        ' The key joins four generated pieces: AutoZmStr(3), a guidToKey(9, 19) slice and two
        ' Auto0ToNumbStr(9) parts.
        sBoxKey = AutoZmStr(3) & guidToKey(9, 19) & Auto0ToNumbStr(9) & Auto0ToNumbStr(9)

        Dim sSQL As String
        ' PassID ties the row to the current login, and LastTime takes Now() as text in the
        ' current culture's format.
        sSQL = "Insert Into AccBox (RowGUID,PassID,BoxKey,Title,IsSSE,sseColumn,Remark,LastTime)" & _
               "Values('" & getGUID() & "','" & LoginUser.PassID & "','" & sBoxKey & "','" & _
                sTitle & "'," & LoginUser.sseOpen & ",'" & sseColumnS & "','" & _
                sRemark & "','" & Now() & "')"
        ' A nonzero result counts as success; zero shows the save error and leaves the form open
        ' so the user can try again.
        If PostRsRows(sSQL) <> 0 Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccBox/Msg/Save.Ok.Add"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccBox/Msg/Save.Ok.Add"))
            '清除、重新加载主菜单账套定义
            sFrame.ClearToolsMenuAccBox()
            sFrame.CreatToolsMenuAccBox()
            Me.Close()
            ' Logging runs after Close but uses local variables, so it still has the title, key
            ' and remark.
            LogSaveData("Acc.Box.Add", sTitle, sBoxKey, sRemark)
        Else
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccBox/Msg/Save.Err"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccBox/Msg/Save.Err"))
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub


End Class
