' Hosts a child window of sFrame where language text can be edited, applied to the running
' interface or saved to a file. Loading makes it an MDI child with its own tab and sets its button
' captions, and closing fades it out and removes that tab.
Imports System.ComponentModel
Imports GatherWealthSysPublicNet
Public Class EditLanguage
    Private Sub EditLanguage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = sFrame
        ' Me.Tag keys the tab, and Form_Closing removes it by the same tag.
        sFrame.AddPageTabItem(Me.Tag, Me.Text)

        Call LoadFrmLanguage()
    End Sub
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        SysNet.FormEffect(Me, "out", SoftLocationSetting.FrmEffect)    '渐隐渐现效果
        sFrame.DelPageTabItem(Me.Tag)
    End Sub

    Public Sub LoadFrmLanguage()
        ' If a lookup or font call fails, execution goes on to the next statement, so the other
        ' caption is still set.
        On Error Resume Next
        Me.BtnSave.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/LanguageEdit/Form/Btn.Save")
        Call SysLanguageNet.SetObjFontGUI(Me.BtnSave, "/Root/sFrm/LanguageEdit/Form/Btn.Save")

        Me.BtnReNew.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/LanguageEdit/Form/Btn.ReNew")
        Call SysLanguageNet.SetObjFontGUI(Me.BtnReNew, "/Root/sFrm/LanguageEdit/Form/Btn.ReNew")
    End Sub

    Private Sub BtnReNew_Click(sender As Object, e As EventArgs) Handles BtnReNew.Click
        ' Only Yes converts the edited text and relabels the main frame. No changes nothing.
        If MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/LanguageEdit/Msg/ReNew.Cfm"), MsgBoxStyle.YesNo, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/LanguageEdit/Msg/ReNew.Cfm")) = vbYes Then
            Call SysLanguageNet.LanguageWordToXmlDoc(Me.LanguageTxt.Text)
            sFrame.LoadFrmLanguage()
        End If
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        With Me.SaveFileDialog1
            .InitialDirectory = SoftLanguage.StartupPath
            .Filter = "Language files (*.Language)|*.Language|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Save"
        End With

        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim LanguageFileName As String
            LanguageFileName = SaveFileDialog1.FileName
            ' Writes the editor text as UTF-8 to the chosen path. Cancelling the dialog writes
            ' nothing.
            Call SysPublicMod.SysFile.SaveStreamFile("utf-8", LanguageFileName, Me.LanguageTxt.Text)
        End If


    End Sub

    Private Sub SplitContainer1_Panel1_Paint(sender As Object, e As PaintEventArgs) Handles SplitContainer1.Panel1.Paint

    End Sub
End Class
