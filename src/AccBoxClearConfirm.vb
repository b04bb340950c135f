''' <summary>
''' Confirmation dialog that deletes the logged-in user's accounting data for one or more
''' account-set keys, and can also delete the sets themselves. The caller fills sltKey and reFrmObj
''' before showing it, and on load every caption and font is read from the language file. After a
''' Yes answer, each key's rows are deleted from the tables filtered by PassId and BoxKey. When the
''' base option is checked, the set's AccBox row and its list entry on the caller's form are also
''' removed, and the main-menu set items are rebuilt once after the loop.
''' </summary>
Public Class AccBoxClearConfirm
    ''' <summary>
    ''' The caller's form, passed to AccBoxClear.ListViewClear so each deleted set's list entry is
    ''' removed. It is only used when the base option is checked.
    ''' </summary>
    Public reFrmObj As Object
    Public sltKey As String
    Private Sub AccBoxClearConfirm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call LoadFrmLanguage()
    End Sub
    Public Sub LoadFrmLanguage()
        ' Each control's caption and font are read from the same language node, so both come from
        ' the same entry.
        Me.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBoxClearCfm")
        LabelExp.Text = SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccBoxClearCfm/Form/Exp")
        Call SysLanguageNet.SetObjFontGUI(LabelExp, "/Root/sFrm/AccBoxClearCfm/Form/Exp")
        Me.delAccBoxData.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBoxClearCfm/Form/Clear.Data")
        Call SysLanguageNet.SetObjFontGUI(Me.delAccBoxData, "/Root/sFrm/AccBoxClearCfm/Form/Clear.Data")
        Me.delAccBoxBase.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBoxClearCfm/Form/Clear.Base")
        Call SysLanguageNet.SetObjFontGUI(Me.delAccBoxBase, "/Root/sFrm/AccBoxClearCfm/Form/Clear.Base")
        BtnBin.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBoxClearCfm/Form/Btn.Bin")
        Call SysLanguageNet.SetObjFontGUI(BtnBin, "/Root/sFrm/AccBoxClearCfm/Form/Btn.Bin")
        BtnCancel.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBoxClearCfm/Form/Btn.Cancel")
        Call SysLanguageNet.SetObjFontGUI(BtnCancel, "/Root/sFrm/AccBoxClearCfm/Form/Btn.Cancel")
    End Sub
    Private Sub BtnBin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBin.Click
        ' Nothing is deleted unless the user answers Yes. Answering No leaves the dialog open with
        ' the choices unchanged.
        If MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccBoxClearCfm/Msg/Clear.Cfm"), MsgBoxStyle.YesNo, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccBoxClearCfm/Msg/Clear.Cfm")) = MsgBoxResult.Yes Then
            BtnBin.Enabled = True
            Me.Hide()
            Dim sList() As String
            Dim sKey As String
            ' sltKey holds comma-separated set keys, as AccBoxClear joins them: "K1,K2" gives two passes.
            sList = Split(sltKey, ",")
            For i As Integer = 0 To UBound(sList)
                ' Trim drops spaces around each item, so "K1, K2" yields the key "K2" rather than
                ' " K2".
                sKey = Trim(sList(i))
                If delAccBoxData.Checked Then
                    '清除数据
                    ConnMod.PostRsRows("Delete From AccAccRecord Where PassId='" & SysPublicMod.SysPublic.SafeRequest(CStr(Settings.LoginUser.PassID), 1, 0) & "' And BoxKey='" & SysPublicMod.SysPublic.SafeRequest(sKey, 1, 0) & "' ")
                    ConnMod.PostRsRows("Delete From AccAcc Where PassId='" & SysPublicMod.SysPublic.SafeRequest(CStr(Settings.LoginUser.PassID), 1, 0) & "' And BoxKey='" & SysPublicMod.SysPublic.SafeRequest(sKey, 1, 0) & "' ")
                    ConnMod.PostRsRows("Delete From AccBoxBook Where PassId='" & SysPublicMod.SysPublic.SafeRequest(CStr(Settings.LoginUser.PassID), 1, 0) & "' And BoxKey='" & SysPublicMod.SysPublic.SafeRequest(sKey, 1, 0) & "' ")
                End If
                If delAccBoxBase.Checked Then
                    '删除账套
                    ConnMod.PostRsRows("Delete From AccBox Where PassId='" & SysPublicMod.SysPublic.SafeRequest(CStr(Settings.LoginUser.PassID), 1, 0) & "' And BoxKey='" & SysPublicMod.SysPublic.SafeRequest(sKey, 1, 0) & "' ")
                    ' The list entry is removed only after its AccBox row has been deleted.
                    Call AccBoxClear.ListViewClear(reFrmObj, sKey)
                End If
            Next
            ' The menu is rebuilt once, after all keys are processed, so deleting three sets
            ' refreshes it once.
            If delAccBoxBase.Checked Then
                '清除、重新加载主菜单账套定义
                sFrame.ClearToolsMenuAccBox()
                sFrame.CreatToolsMenuAccBox()
            End If
            MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccBoxClearCfm/Msg/Clear.Ok"), MsgBoxStyle.OkOnly, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccBoxClearCfm/Msg/Clear.Ok"))
            Me.Close()
        End If
    End Sub

    Private Sub delAccBoxBase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delAccBoxBase.CheckedChanged
        ' Deleting a set always deletes its data. Checking the base option ticks and locks the
        ' data option, and unchecking base also unticks and unlocks it.
        If delAccBoxBase.Checked = True Then
            '清除账套内数据
            delAccBoxData.Checked = True
            delAccBoxData.Enabled = False
        Else
            delAccBoxData.Checked = False
            delAccBoxData.Enabled = True
        End If
    End Sub

    Private Sub delAccBoxData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delAccBoxData.CheckedChanged

    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Cancel closes the dialog without running any delete.
        Me.Close()
    End Sub
End Class
