''' <summary>
''' Dialog that edits the Remark of one AccAcc record. The caller sets Id, ItemKey, BoxTitle,
''' UserTitle and fromFrm before showing it. On load, captions and fonts come from SysLanguageNet,
''' and both titles go into the window caption. Save passes the text through SafeRequest into an
''' UPDATE. On success it copies the text into the caller's ListView row, logs the change and
''' closes.
''' </summary>
Public Class AccAccInfo
    Public Id As String
    Public ItemKey As String
    Public BoxTitle As String
    Public UserTitle As String
    ''' <summary>
    ''' Late-bound; it needs a ListView1 with an item keyed ItemKey and a column keyed HeaderRemark.
    ''' </summary>
    Public fromFrm As Object
    Private Sub AccAccInfo_Load(sender As Object, e As EventArgs) Handles Me.Load
        LoadFrmLanguage()
    End Sub
    Public Sub LoadFrmLanguage()
        ' For example, BoxTitle "A" and UserTitle "B" give "<caption>(A:B)".
        Me.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccAccInfo") & "(" & BoxTitle & ":" & UserTitle & ")"
        LabelExp.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccAccInfo/Form/Exp")

        SysLanguageNet.SetObjFontGUI(LabelExp, "/Root/sFrm/AccAccInfo/Form/Exp")
        SysLanguageNet.SetObjFontGUI(txtExp, "/Root/sFrm/AccAccInfo/Form/Exp")


        btnSave.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post")
        SysLanguageNet.SetObjFontGUI(btnSave, "/Root/sPbcOpn/FrmCry/Save.Post")

        resetExit.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Reset")
        SysLanguageNet.SetObjFontGUI(resetExit, "/Root/sPbcOpn/FrmCry/Save.Reset")
    End Sub
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim strExp As String = SysPublicMod.SysPublic.SafeRequest(txtExp.Text, 1, 0)
        ' A nonzero return counts as success; zero, as when Id matches no row, shows the error and
        ' keeps the form open.
        If ConnMod.PostRsRows("Update AccAcc Set Remark ='" & strExp & "' Where Id='" & SysPublicMod.SysPublic.SafeRequest(Id, 1, 0) & "' ") <> 0 Then
            MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sPbcOpn/Msg/Save.Ok"), MsgBoxStyle.OkOnly, SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/Msg/Save.Ok"))

            ' Shows the unfiltered text, not strExp.
            fromFrm.ListView1.Items(ItemKey).SubItems.Item(fromFrm.ListView1.Columns.IndexOfKey("HeaderRemark")).Text = txtExp.Text
            ConnMod.LogSaveData("Acc.Acc.Exp", BoxTitle & ":" & UserTitle, Id, txtExp.Text)
            Me.Close()
        Else
            MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sPbcOpn/sData/Save.Data.Err"), MsgBoxStyle.OkOnly, SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Save.Data.Err"))
        End If
    End Sub
    ' As in the other edit form, AccAccRowUpd, 重置 leaves without saving.
    Private Sub resetExit_Click(sender As Object, e As EventArgs) Handles resetExit.Click
        Me.Close()
    End Sub

End Class
