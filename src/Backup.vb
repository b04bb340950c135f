''' <summary>
''' Lists every .bak file under the configured backup folder and its subfolders in a sortable
''' two-column grid, and lets the user delete, copy or restore those backups. Loading attaches the
''' form to the main MDI frame as a tab, applies language captions and fills the grid. Creating a
''' backup and deleting backups both end by rebuilding the grid through loadListView, so the list
''' matches the disk. Restore copies the chosen backup over the user's database file while that
''' database is closed. DelFiles walks the same folder tree and removes backups by age.
''' </summary>
Public Class Backup
    ''' <summary>
    ''' Held by the form between clicks and handed to the shared sorter on each column click,
    ''' together with the clicked column's event data.
    ''' </summary>
    Dim m_SortingColumn As ColumnHeader
    Private Sub ListView1_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        ListviewSorterMod.ListViewSortOrder(sender, m_SortingColumn, e)
    End Sub
    Private Sub Backup_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call SysNet.FormEffect(Me, "out", SoftLocationSetting.FrmEffect)
        ' The tab is removed with the same Tag key that Backup_Load used to add it.
        sFrame.DelPageTabItem(Me.Tag)
    End Sub

    Private Sub Backup_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = sFrame
        sFrame.AddPageTabItem(Me.Tag, Me.Text)
        Call LoadFrmLanguage()
        Call loadListView()
    End Sub
    Sub LoadFrmLanguage()
        ' A missing language entry or font setting skips only the failing line, so the remaining
        ' controls still get their captions. Each control takes its caption and its font from the
        ' same language path.
        On Error Resume Next
        Me.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Backup")
        WorkMenuDel.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Backup/Menu/Del")
        Call SysLanguageNet.SetObjFontGUI(WorkMenuDel, "/Root/sFrm/Backup/Menu/Del")
        WorkMenuRestore.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Backup/Menu/Restore")
        Call SysLanguageNet.SetObjFontGUI(WorkMenuRestore, "/Root/sFrm/Backup/Menu/Restore")
        WorkMenuCopy.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Backup/Menu/Copy")
        Call SysLanguageNet.SetObjFontGUI(WorkMenuCopy, "/Root/sFrm/Backup/Menu/Copy")
        DelBtn.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Backup/Form/Btn.Del")
        Call SysLanguageNet.SetObjFontGUI(DelBtn, "/Root/sFrm/Backup/Form/Btn.Del")
        headBackup.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Backup/Form/Btn.Backup")
        Call SysLanguageNet.SetObjFontGUI(headBackup, "/Root/sFrm/Backup/Form/Btn.Backup")
    End Sub
    Function loadListView()
        ' Pumps pending messages before and after the rebuild so the form repaints while the file
        ' tree is scanned.
        Application.DoEvents()
        Dim imagelist1 As New ImageList
        With ListView1
            ' Clear also removes the columns, which is why both columns are added again on every
            ' reload.
            .Clear()
            .LabelEdit = False
            .AllowColumnReorder = True
            .CheckBoxes = True
            .FullRowSelect = True
            .GridLines = True
            .ShowItemToolTips = True     '鼠标移动上去显示全部文本
            .MultiSelect = False
            ' The image list holds no images; its 25-pixel height makes each row 25 pixels tall.
            imagelist1.ImageSize = New Size(1, 25) '决定行高度
            .SmallImageList = imagelist1    '声明一个没有图片的图片列表，给它设置行高
            .Columns.Add("HeaderTitle", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Backup/Grid/Title"), 550, HorizontalAlignment.Left, 0) '标题
            .Columns.Add("HeadercTime", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Backup/Grid/cTime"), 160, HorizontalAlignment.Left, 0) '标题
        End With
        Call GetAllFiles(SoftLocationSetting.BackupPath, ListView1)
        ' The untyped Function always returns True; callers here ignore the value.
        loadListView = True
        Application.DoEvents()
    End Function
    ''' <summary>
    ''' Recursive walk. Only DirectoryNotFoundException is swallowed, so a missing backup folder
    ''' leaves the grid empty, while other IO errors reach the caller.
    ''' </summary>
    Private Sub GetAllFiles(ByVal strDirect As String, ByRef lv As ListView)
        If strDirect Is Nothing Then Return
        Dim dir As New System.IO.DirectoryInfo(strDirect)
        Try
            '搜索该目录及子目录中符合条件的文件名
            For Each filInfo As System.IO.FileInfo In dir.GetFiles("*.bak")
                ' This overload takes key, text and image index, so the first column shows the
                ' file's full path. The delete, copy and restore handlers read that path back from
                ' the HeaderTitle column.
                With lv.Items.Add("", filInfo.FullName, 0) '有图片，图片索引为0
                    .SubItems.Add(filInfo.CreationTime.ToString)
                End With
            Next
            '递归搜索子目录中NextDir的子目录
            For Each nextDir As System.IO.DirectoryInfo In dir.GetDirectories()
                GetAllFiles(nextDir.FullName, lv)
            Next
        Catch ex As System.IO.DirectoryNotFoundException
        End Try
    End Sub

    Private Sub headBackup_Click(sender As System.Object, e As System.EventArgs) Handles headBackup.Click
        Call BackupBin()
        MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/Backup/Msg/Backup.Ok"), MsgBoxStyle.OkOnly, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/Backup/Msg/Backup.Ok"))
        Call loadListView()
    End Sub

    Private Sub WorkMenuDel_Click(sender As System.Object, e As System.EventArgs) Handles WorkMenuDel.Click
        Dim x() As String '选择的多行数据
        Dim obj As Object, i As Integer, str001 As String
        ' The chosen paths arrive as one string joined with "$$$$$$". Empty pieces are skipped
        ' below, and a single confirmation covers all of them.
        obj = SysListView.ListViewSlt(ListView1, "subItems", "$$$$$$", "HeaderTitle")
        x = Split(obj, "$$$$$$")
        If MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sPbcOpn/Msg/Del"), MsgBoxStyle.YesNo, SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/Msg/Del")) = vbYes Then
            For i = 0 To UBound(x)
                str001 = Trim(SysPublic.ClearNullValue(x(i)))
                If SysPublic.IsBlank(str001) = False Then
                    Call System.IO.File.Delete(str001)
                End If
            Next
            ' Rebuilt only after a Yes, so deleted files drop out of the grid.
            Call loadListView()
        End If
    End Sub

    Private Sub DelBtn_Click(sender As System.Object, e As System.EventArgs) Handles DelBtn.Click
        Dim x() As String '选择的多行数据
        Dim obj As Object, i As Integer, str001 As String
        ' The same flow as the context-menu delete, except that the paths come from ListViewChk
        ' rather than ListViewSlt.
        obj = SysListView.ListViewChk(ListView1, "subItems", "$$$$$$", "HeaderTitle")
        x = Split(obj, "$$$$$$")
        If MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sPbcOpn/Msg/Del"), MsgBoxStyle.YesNo, SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/Msg/Del")) = vbYes Then
            For i = 0 To UBound(x)
                str001 = Trim(SysPublic.ClearNullValue(x(i)))
                If SysPublic.IsBlank(str001) = False Then
                    Call System.IO.File.Delete(str001)
                End If
            Next
            Call loadListView()
        End If
    End Sub

    Private Sub WorkMenuCopy_Click(sender As System.Object, e As System.EventArgs) Handles WorkMenuCopy.Click
        ' Any failing copy is skipped and the loop goes on with the next file. The final message
        ' is shown however many files were copied.
        On Error Resume Next
        FolderBrowserDialog1.SelectedPath = SoftLocationSetting.BackupPath
        Dim str001 As Object = FolderBrowserDialog1.ShowDialog()
        If (str001 = Windows.Forms.DialogResult.OK) Then
            Dim strPath As String = FolderBrowserDialog1.SelectedPath
            Dim x() As String '选择的多行数据
            Dim obj As Object, i As Integer, str002 As String, str003 As String
            obj = SysListView.ListViewSlt(ListView1, "subItems", "$$$$$$", "HeaderTitle")
            x = Split(obj, "$$$$$$")
            For i = 0 To UBound(x)
                str002 = Trim(SysPublic.ClearNullValue(x(i)))
                str003 = System.IO.Path.GetFileName(str002)
                If SysPublic.IsBlank(str002) = False Then
                    ' Target is the chosen folder plus the source file name. For example,
                    ' D:\bk\a.bak copied to E:\out becomes E:\out\a.bak. The user is asked before
                    ' an existing file is overwritten.
                    If System.IO.File.Exists(strPath & "\" & str003) Then
                        ' Replace starts at position 1 with count -1, so every "{$File.Path}" in
                        ' the message is replaced, matched without regard to case.
                        If MsgBox(Replace(SysLanguageNet.GetLanguageData("text", "/Root/sPbcOpn/Msg/File.Exists"), "{$File.Path}", strPath & "\" & str003, 1, -1, CompareMethod.Text), MsgBoxStyle.YesNo, SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/Msg/File.Exists")) = vbYes Then '文件是否已经存在
                            Call System.IO.File.Copy(str002, strPath & "\" & str003, True)
                        End If
                    Else
                        Call System.IO.File.Copy(str002, strPath & "\" & str003, True)
                    End If
                End If
            Next
            MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sPbcOpn/Msg/Copy.Files"), MsgBoxStyle.OkOnly, SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/Msg/Copy.Files")) '復制
        End If
    End Sub

    Private Sub WorkMenuRestore_Click(sender As System.Object, e As System.EventArgs) Handles WorkMenuRestore.Click
        Dim x() As String, str001 As String '选择的多行数据
        Dim obj As Object
        obj = SysListView.ListViewSlt(ListView1, "subItems", "$$$$$$", "HeaderTitle")
        x = Split(obj, "$$$$$$")
        ' Only the first chosen path is restored. An empty choice gives a single empty piece after
        ' Split, which exits here.
        str001 = Trim(SysPublic.ClearNullValue(x(0)))
        If SysPublic.IsBlank(str001) Then Exit Sub
        If MsgBox(Replace(SysLanguageNet.GetLanguageData("text", "/Root/sPbcOpn/Msg/Backup.Restore"), "{$File.Path}", str001, 1, -1, CompareMethod.Text), MsgBoxStyle.YesNo, SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/Msg/Backup.Restore")) = vbYes Then
            ' The data file is closed before the copy because it cannot be overwritten while open,
            ' and it is reopened after the copy and the message, or after a failed copy. Keep this order.
            Call SqliteRsInfoCloseDataBase()
            Try
                ' Overwrites the database file in place. If the copy throws, the Finally block
                ' still reopens the database, and the exception then leaves this handler.
                Call System.IO.File.Copy(str001, UserDataBaseFile(), True)
                MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sPbcOpn/Msg/Restore.Ok"), MsgBoxStyle.OkOnly, SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/Msg/Restore.Ok"))
            Finally
                Call SqliteRsInfoOpenDataBase()
            End Try
        End If
    End Sub

    Sub DelFiles(ByVal strDirect As String)
        If strDirect Is Nothing Then Return
        Dim dir As New System.IO.DirectoryInfo(strDirect)
        Try
            For Each filInfo As System.IO.FileInfo In dir.GetFiles("*.bak")
                ' DateDiff with "d" counts calendar-day boundaries, not 24-hour spans. A file
                ' created at 23:00 yesterday and checked at 01:00 today gives 1. With
                ' AutoDelBackupDay at 0, every file created today or earlier is deleted.
                If DateDiff("d", filInfo.CreationTime, Now) >= SoftLocationSetting.AutoDelBackupDay Then
                    System.IO.File.Delete(filInfo.FullName)
                End If
            Next
            ' Subfolders are pruned by the same rule. A missing folder ends the walk quietly, as
            ' in GetAllFiles.
            For Each nextDir As System.IO.DirectoryInfo In dir.GetDirectories()
                DelFiles(nextDir.FullName)
            Next
        Catch ex As System.IO.DirectoryNotFoundException
        End Try
    End Sub
End Class
