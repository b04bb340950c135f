' Edits the program's "other" settings: a form transition effect, an idle auto-safe action (lock
' or exit after a time), and the backup folder with auto-cleanup of old backups. On load the form
' can register itself as a tab in a host container form. It then fills the effect list, copies the
' current values from SoftLocationSetting into the controls, and applies localized captions and
' fonts. Saving builds an "[OtherMod]" INI section from the controls, passes it with the settings
' file path to SaveOverlayIni, and then reloads the global settings. Closing removes the tab and
' closes the host once no hosted children remain.
Imports WelmeFen.SysPublicMod
Imports WelmeFen.SysPublicMod.SysFile
Imports WelmeFen.Settings
Imports WelmeFen.SysNetMod
Imports WelmeFen.SysLanguageNet
Public Class SysOther
    '集中空间运行变量
    Friend SpaceFrm
    ''' <summary>
    ''' The caller sets this to 1 before the form loads to make Load and Closing register and
    ''' unregister the form with SpaceFrm; any other value leaves the form standalone and SpaceFrm
    ''' unused.
    ''' </summary>
    Friend toSpace As Integer = 0

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '加窗体到集中空间-开始
        If toSpace = 1 Then
            ' Tag is the key for the tab, and this increment is paired with the decrement in
            ' Form_Closing, so the host's child count tracks the open tabs.
            SpaceFrm.SpaceChildFrmNum = SpaceFrm.SpaceChildFrmNum + 1
            SpaceFrm.AddPageTabItem(Me.Tag, Me.Text)
            SpaceFrm.SelectedPageTabItem(Me.Tag)
        End If
        '加窗体到集中空间-结束
        '加载窗体特效列表
        FormEffectList(txtFrmEffect)
        ' The effect list must be filled first, because LoadSetting selects the combo item whose
        ' value matches the saved FrmEffect; with an empty list nothing would be selected.
        LoadSetting()
        '加载语言
        LoadFrmLanguage()
    End Sub

    '加载语言
    Sub LoadFrmLanguage()
        '保存按钮
        btnSave.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post")
        SetObjFontGUI(btnSave, "/Root/sPbcOpn/FrmCry/Save.Post")
        '退出按钮
        btnExit.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Exit")
        SetObjFontGUI(btnExit, "/Root/sPbcOpn/FrmCry/Save.Exit")

        '窗体特效:::
        LabelFrmEffect.Text = GetLanguageData("Caption", "/Root/sFrm/Config.SysOther/FormEffect")
        SetObjFontGUI(LabelFrmEffect, "/Root/sFrm/Config.SysOther/FormEffect")
        '下拉列表
        SetObjFontGUI(txtFrmEffect, "/Root/sFrm/Config.SysOther/FormEffect")
        '自动安全
        LabelAutoSafe.Text = GetLanguageData("Caption", "/Root/sFrm/Config.SysOther/AutoSafe")
        SetObjFontGUI(LabelAutoSafe, "/Root/sFrm/Config.SysOther/AutoSafe")

        '开始启动自动安全
        txtAutoSafeOpen.Text = GetLanguageData("Caption", "/Root/sFrm/Config.SysOther/AutoSafe/Open")
        SetObjFontGUI(txtAutoSafeOpen, "/Root/sFrm/Config.SysOther/AutoSafe/Open")
        '自动安全时间单位
        txtAutoSafeTimeUnit.Text = GetLanguageData("Caption", "/Root/sFrm/Config.SysOther/AutoSafe/Unit")
        SetObjFontGUI(txtAutoSafeTimeUnit, "/Root/sFrm/Config.SysOther/AutoSafe/Unit")
        '自动安全工作
        AutoSafeLock.Text = GetLanguageData("Caption", "/Root/sFrm/Config.SysOther/AutoSafe/Work/Lock")
        SetObjFontGUI(AutoSafeLock, "/Root/sFrm/Config.SysOther/AutoSafe/Work/Lock")
        AutoSafeExit.Text = GetLanguageData("Caption", "/Root/sFrm/Config.SysOther/AutoSafe/Work/Exit")
        SetObjFontGUI(AutoSafeExit, "/Root/sFrm/Config.SysOther/AutoSafe/Work/Exit")


        '备份目录
        BackupTxt.Text = GetLanguageData("Caption", "/Root/sFrm/Config.SysOther/Backup/Path")
        SetObjFontGUI(BackupTxt, "/Root/sFrm/Config.SysOther/Backup/Path")
        '浏览按钮
        BackupSltLink.Text = GetLanguageData("Caption", "/Root/sFrm/Config.SysOther/Backup/Bwe")
        SetObjFontGUI(BackupSltLink, "/Root/sFrm/Config.SysOther/Backup/Bwe")
        '自动清理N天以前的备份
        AutoDelBackupTxt.Text = GetLanguageData("Caption", "/Root/sFrm/Config.SysOther/Backup/autoDel")
        SetObjFontGUI(AutoDelBackupTxt, "/Root/sFrm/Config.SysOther/Backup/autoDel")
        '自动清理天数文字
        AutoDelDayExp.Text = GetLanguageData("Caption", "/Root/sFrm/Config.SysOther/Backup/autoDelDay")
        SetObjFontGUI(AutoDelDayExp, "/Root/sFrm/Config.SysOther/Backup/autoDelDay")

        '自动安全时间距离
        SetObjFontGUI(txtAutoSafeTime, "/Root/sFrm/Config.SysOther/AutoSafe/Time")
    End Sub

    Private Sub Form_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        '卸载集中空间内的窗体
        If toSpace = 1 Then
            SpaceFrm.DelPageTabItem(Me.Tag)
            ' For example, when the last hosted child closes, the count goes from 1 to 0 and the
            ' host form is closed too.
            SpaceFrm.SpaceChildFrmNum = SysPublic.BitValue(SpaceFrm.SpaceChildFrmNum) - 1
            If SpaceFrm.SpaceChildFrmNum <= 0 Then
                SpaceFrm.Close()
            End If
        End If
    End Sub


    '窗体特效
    Function FormEffectList(ByRef obj As Object)
        ' Each item pairs a localized caption with the value key that SaveData writes out. The
        ' first item has an empty value, so choosing it saves "FrmEffect=" with nothing after it.
        With obj
            .Items.Add(New GwItem(GetLanguageData("Caption", "/Root/sFrm/Config.SysOther/FormEffect/type.1"), "", "", "", ""))
            .Items.Add(New GwItem(GetLanguageData("Caption", "/Root/sFrm/Config.SysOther/FormEffect/type.2"), "fade", "", "", ""))
            .Items.Add(New GwItem(GetLanguageData("Caption", "/Root/sFrm/Config.SysOther/FormEffect/type.3"), "fadein", "", "", ""))
            .Items.Add(New GwItem(GetLanguageData("Caption", "/Root/sFrm/Config.SysOther/FormEffect/type.4"), "fadeout", "", "", ""))
            .Items.Add(New GwItem(GetLanguageData("Caption", "/Root/sFrm/Config.SysOther/FormEffect/type.5"), "size", "", "", ""))
            .Items.Add(New GwItem(GetLanguageData("Caption", "/Root/sFrm/Config.SysOther/FormEffect/type.6"), "sizein", "", "", ""))
            .Items.Add(New GwItem(GetLanguageData("Caption", "/Root/sFrm/Config.SysOther/FormEffect/type.7"), "sizeout", "", "", ""))
        End With
    End Function

    '加载设置
    Sub LoadSetting()
        '窗体特效
        SysNet.comboboxSelect(txtFrmEffect, SoftLocationSetting.FrmEffect, SysPublicNet.GwItemEnum.value)

        '自动安全
        If SoftLocationSetting.AutoSafeOpen = 1 Then
            ' Only a stored value of exactly 1 turns auto-safe on; any other number reads as off.
            txtAutoSafeOpen.Checked = True
        Else
            txtAutoSafeOpen.Checked = False
        End If
        '读取自动安全配置对象
        EnAutoSafeObj()
        '自动安全时间
        txtAutoSafeTime.Value = SoftLocationSetting.AutoSafeTime
        '自动安全工作
        Select Case LCase(SoftLocationSetting.AutoSafeWork)
            ' LCase makes the match case-insensitive. An unknown value leaves both radio buttons
            ' as designed, and a later save then writes "exit" unless Lock is checked.
            Case "lock"
                AutoSafeLock.Checked = True
            Case "exit"
                AutoSafeExit.Checked = True
        End Select

        '数据库类型，非SQLITE时，隐藏备份信息设置
        If SoftDataBase.DBType = "0" Then
            ' The backup panel is shown only when DBType is the string "0"; every other type hides
            ' it.
            Panel4.Visible = True
        Else
            Panel4.Visible = False
        End If

        '备份目录
        BackupPathTxt.Text = SoftLocationSetting.BackupPath
        '自动清理N天以前的备份
        If SoftLocationSetting.AutoDelBackup = 1 Then
            AutoDelBackupTxt.Checked = True
        Else
            AutoDelBackupTxt.Checked = False
        End If
        '自动清理时间设置
        AutoDelDayTxt.Value = SoftLocationSetting.AutoDelBackupDay
    End Sub

    '开启关闭，自动安全元素
    Sub EnAutoSafeObj()
        ' Called on load and whenever the checkbox changes, so the time and action controls are
        ' editable only while auto-safe is on.
        If txtAutoSafeOpen.Checked Then
            txtAutoSafeTime.Enabled = True
            AutoSafeLock.Enabled = True
            AutoSafeExit.Enabled = True
        Else
            txtAutoSafeTime.Enabled = False
            AutoSafeLock.Enabled = False
            AutoSafeExit.Enabled = False
        End If
    End Sub

    '保存数据
    Function SaveData()
        ' Each setting is added as a key=value line ended by CRLF, and the section ends with two
        ' extra line breaks.
        Dim DataString As String = "[OtherMod]" & vbCrLf
        '窗体特效
        Dim FrmEffectType As String = ""
        ' TryCast yields Nothing when no item is selected, and the effect is then saved as an
        ' empty string rather than raising an error.
        Dim FrmEffectTemp As GwItem = TryCast(txtFrmEffect.SelectedItem, GwItem)
        If FrmEffectTemp IsNot Nothing Then
            FrmEffectType = FrmEffectTemp.value
        End If
        DataString += "FrmEffect=" & FrmEffectType & vbCrLf
        '自动安全
        DataString += "AutoSafeOpen=" & IIf(txtAutoSafeOpen.Checked, 1, 0) & vbCrLf
        '自动安全时间
        DataString += "AutoSafeTime=" & txtAutoSafeTime.Value & vbCrLf
        '自动安全工作
        DataString += "AutoSafeWork=" & IIf(AutoSafeLock.Checked, "lock", "exit") & vbCrLf
        '自动清理N天以前的备份
        DataString += "AutoDelBackup=" & IIf(AutoDelBackupTxt.Checked, 1, 0) & vbCrLf
        '自动清理时间设置
        DataString += "AutoDelBackupDay=" & AutoDelDayTxt.Value & vbCrLf
        '备份目录
        DataString += "BackupPath=" & BackupPathTxt.Text & vbCrLf
        '返回设置数据
        Return DataString & vbCrLf & vbCrLf
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The steps run in order: the file is written, the user is told, and then
        ' SoftLocationSettingLoad rereads it so the rest of the program sees the new values.
        SaveOverlayIni(SoftLocationSetting.File.File, SaveData())
        MsgBox(GetLanguageData("text", "/Root/sFrm/Config.SysOther/Msg.Frm/Ok.1"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/Config.SysOther/Msg.Frm/Ok.1"))
        SoftLocationSettingLoad() '重新加载全局设置
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub txtAutoSafeTime_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAutoSafeTime.KeyPress
        ' Key presses in the time field are filtered through the shared numeric check before they
        ' reach the control.
        SysObj.zNumbCheckABS(e, txtAutoSafeTime)
    End Sub

    Private Sub txtAutoSafeOpen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAutoSafeOpen.CheckedChanged
        EnAutoSafeObj()
    End Sub

    Private Sub BackupSltLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BackupSltLink.LinkClicked
        Dim int
        With FolderBrowserDialog1
            ' The dialog opens at the saved backup path, not at the text currently typed in
            ' BackupPathTxt.
            .SelectedPath = SoftLocationSetting.BackupPath
            int = .ShowDialog()
        End With
        ' Cancelling the dialog leaves the path text box unchanged.
        If int = DialogResult.OK Then
            BackupPathTxt.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub
End Class
