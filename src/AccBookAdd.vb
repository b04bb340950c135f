Imports System.IO

Public Class AccBookAdd
    ''' <summary>
    ''' Book type code, written to the Type column and also used for the confirmation title lookup
    ''' and the log entry.
    ''' </summary>
    Friend dataAccBook As String
    ''' <summary>
    ''' Key of the parent box, written unchanged into the BoxKey column of the new row.
    ''' </summary>
    Friend AccBoxKey As String
    ''' <summary>
    ''' Returns a three-element array: full path, extension with its leading dot (e.g. ".png") and
    ''' file name without extension. If the dialog is cancelled, all three elements stay Nothing.
    ''' </summary>
    Friend Function sltIco()
        Dim aryData(2) As Object
        Dim openFileDlg As New OpenFileDialog
        openFileDlg.DefaultExt = "*.bmp;*.ico;*.gif;*.jpeg;*.jpg;*.png"
        openFileDlg.Filter = "All Image Files(*.bmp;*.ico;*.gif;*.jpeg;*.jpg;*.png)|*.bmp;*.ico;*.gif;*.jpeg;*.jpg;*.png|Windows Bitmap(*.bmp)|*.bmp|Windows Icon(*.ico)|*.ico|Graphics Interchange Format (*.gif)|*.gif|JPEG File Interchange Format (*.jpg)|*.jpg;*.jpeg|Portable Network Graphics (*.png)|*.png"
        If openFileDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim fileName As String = Path.GetFileNameWithoutExtension(openFileDlg.FileName)
            Dim FileExt As String = Path.GetExtension(openFileDlg.FileName)
            Dim FilePath As String = openFileDlg.FileName
            aryData(0) = FilePath
            aryData(1) = FileExt
            aryData(2) = fileName
        End If
        Return aryData
    End Function

    ''' <summary>
    ''' Runs the picker and stores the path in icoPath.Text and the extension in icoPath.Tag. A
    ''' cancelled or blank choice falls back to the default-icon radio, so clicking RadioIcoSelf
    ''' without picking a file does not leave it selected.
    ''' </summary>
    Private Sub sltIcoBin()
        Dim sltData As Array = CType(sltIco(), Array)
        icoPath.Text = sltData(0)
        icoPath.Tag = sltData(1)
        If SysPublic.IsBlank(icoPath.Text) = False Then
            RadioIcoSelf.Checked = True
        Else
            RadioIcoDef.Checked = True
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelbrowse.LinkClicked
        sltIcoBin()
    End Sub

    Private Sub RadioIcoSelf_Click(sender As System.Object, e As System.EventArgs) Handles RadioIcoSelf.Click
        sltIcoBin()
    End Sub

    ''' <summary>
    ''' Works out the icon path first, then validates the title, inserts the row, and copies the
    ''' icon only after the insert succeeds.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Dim icoFullPath As String
        Dim icofile As String = icoPath.Text
        ' The Tag holds the extension as GetExtension gave it (e.g. ".png"), and the result is
        ' later appended after its own "." separator.
        Dim icotag As String = SysPublic.LClearStr(icoPath.Tag, ".")
        Dim icosave As String
        ' A custom icon is used only when the file radio is checked and both the path and the
        ' extension are non-blank; otherwise the row stores "def".
        If (RadioIcoSelf.Checked = True And SysPublic.IsBlank(icofile) = False And SysPublic.IsBlank(icotag) = False) Then
            Dim hashval As String = SysFileHash.FileHash(icofile)
            ' The file is named by its content hash inside the user's Image folder, so picking the
            ' same image twice maps to one stored file.
            icoFullPath = SysPublic.SysFilePath(Application.StartupPath & "\User\DayAccount\" & Settings.LoginUser.PassID & "\Image\") & hashval & "." & icotag
            ' Substring drops the first Len(StartupPath) characters. With StartupPath "C:\App" and
            ' full path "C:\App\User\DayAccount\7\Image\ab.png", this stores
            ' "\User\DayAccount\7\Image\ab.png".
            icosave = icoFullPath.Substring(Len(Application.StartupPath))
        Else
            icosave = "def"
        End If
        Dim Title As String = SysPublic.SafeRequest(txtTitle.Text, 1)
        Dim Remark As String = SysPublic.SafeRequest(txtRemark.Text, 1, 1)
        Dim sseColumn As String = SysPublic.SafeRequest(txtsseColumn.Text, 1)
        ' An empty title aborts the save before anything is written or copied.
        If SysPublic.IsBlank(Title) = True Then
            MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccBox/AccBook/Msg/Form.Err.1"), , SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccBox/AccBook/Msg/Form.Err.1"))
            txtTitle.Focus()
            Exit Sub
        End If
        ' The column text is encrypted with the user's key, and the user's sseOpen value is stored
        ' alongside it as IsSSE.
        Dim sseStr As String = SysSecret.EnData(Settings.LoginUser.sseOpen, 256, 256, Settings.LoginUser.sseKey, sseColumn)
        ' The new BookKey joins four generated pieces. It is returned to no caller and is only
        ' used in the insert and the log entry.
        Dim newKey As String = SysPublic.AutoZmStr(3) & SysPublic.guidToKey(9, 19) & SysPublic.Auto0ToNumbStr(9) & SysPublic.Auto0ToNumbStr(9)
        ' Single quotes in icosave are doubled so the path stays inside its SQL string literal.
        Dim rowsStr = ConnMod.PostRsRows("Insert Into AccBoxBook (RowGUID,PassID,Type,BoxKey,BookKey,Title,IsSSE,sseColumn,IcoPath,Remark,LastTime)" _
                                         & "Values('" & SysPublic.getGUID & "','" & Settings.LoginUser.PassID & "','" & SysPublic.SafeRequest(dataAccBook) & "','" _
                                         & AccBoxKey & "','" & newKey & "','" & Title & "'," & Settings.LoginUser.sseOpen & ",'" & sseStr & "','" & icosave.Replace("'", "''") & "','" _
                                         & Remark & "','" & Now() & "')")
        ' A non-zero affected-row count is treated as success.
        If (rowsStr <> 0) Then
            MsgBox(SysPublic.ReplaceXY(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccBox/AccBook/Msg/Save.Ok.Add"), "{$Data}", MainMod.AccBookTitle(dataAccBook), 1),
                        , SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccBox/AccBook/Msg/Save.Ok.Add"))
            ' icoFullPath is assigned only in the custom-icon branch, so this guard skips the copy
            ' when the default icon was chosen.
            If SysPublic.IsBlank(icoFullPath) = False Then
                ' The copy is skipped when a file with the same hash name already exists.
                If Not SysPublic.FileIsExist(icoFullPath) Then FileCopy(icofile, icoFullPath)
            End If
            ' Clicking resetExit clears the inputs through resetExit_Click. Title, Remark and
            ' newKey were captured in locals beforehand, so the log call below still has them.
            resetExit.PerformClick()
            ConnMod.LogSaveData("Acc.Book.Add", "Acc." & dataAccBook & ".Add:" & Title, newKey, Remark)
        Else
            MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccBox/AccBook/Msg/Save.Err"), , SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccBox/AccBook/Msg/Save.Err"))
        End If
    End Sub

    ''' <summary>
    ''' Clears the text inputs and returns the icon choice to the default radio.
    ''' </summary>
    Private Sub resetExit_Click(sender As System.Object, e As System.EventArgs) Handles resetExit.Click
        txtTitle.Text = ""
        txtRemark.Text = ""
        txtsseColumn.Text = ""
        icoPath.Text = ""
        RadioIcoDef.Checked = True
    End Sub

    ''' <summary>
    ''' The status strip shows the form caption as it is before the language captions are applied.
    ''' </summary>
    Private Sub AccBookAdd_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ToolStripStatusTitle.Text = Me.Text
        LoadFrmLanguage()
    End Sub

    ''' <summary>
    ''' Each control takes its caption and its font from the same language path, so a path edit must
    ''' change both calls.
    ''' </summary>
    Public Sub LoadFrmLanguage()
        GroupBoxBase.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formBase")
        SysLanguageNet.SetObjFontGUI(GroupBoxBase, "/Root/sPbcOpn/FrmCry/formBase")
        GroupBoxAes.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formEnc")
        SysLanguageNet.SetObjFontGUI(GroupBoxAes, "/Root/sPbcOpn/FrmCry/formEnc")

        LabelsseColumn.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formD")
        SysLanguageNet.SetObjFontGUI(LabelsseColumn, "/Root/sPbcOpn/FrmCry/formD")
        SysLanguageNet.SetObjFontGUI(txtsseColumn, "/Root/sPbcOpn/FrmCry/formD")
        btnSave.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post")
        SysLanguageNet.SetObjFontGUI(btnSave, "/Root/sPbcOpn/FrmCry/Save.Post")

        resetExit.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Reset")
        SysLanguageNet.SetObjFontGUI(resetExit, "/Root/sPbcOpn/FrmCry/Save.Reset")
        '名称
        LabelTitle.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/AccBook/Form/title")
        SysLanguageNet.SetObjFontGUI(LabelTitle, "/Root/sFrm/AccBox/AccBook/Form/title")
        SysLanguageNet.SetObjFontGUI(txtTitle, "/Root/sFrm/AccBox/AccBook/Form/title")
        '备注
        LabelRemark.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/AccBook/Form/remark")
        SysLanguageNet.SetObjFontGUI(LabelRemark, "/Root/sFrm/AccBox/AccBook/Form/remark")
        SysLanguageNet.SetObjFontGUI(txtRemark, "/Root/sFrm/AccBox/AccBook/Form/remark")
        '图标
        Labelico.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/AccBook/Form/ico")
        SysLanguageNet.SetObjFontGUI(Labelico, "/Root/sFrm/AccBox/AccBook/Form/ico")
        RadioIcoDef.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/AccBook/Form/ico/default")
        SysLanguageNet.SetObjFontGUI(RadioIcoDef, "/Root/sFrm/AccBox/AccBook/Form/ico/default")
        RadioIcoSelf.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/AccBook/Form/ico/file")
        SysLanguageNet.SetObjFontGUI(RadioIcoSelf, "/Root/sFrm/AccBox/AccBook/Form/ico/file")
        LinkLabelbrowse.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/AccBook/Form/ico/browse")
        SysLanguageNet.SetObjFontGUI(LinkLabelbrowse, "/Root/sFrm/AccBox/AccBook/Form/ico/browse")

    End Sub
End Class
