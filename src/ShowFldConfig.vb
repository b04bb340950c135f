' Shows a dialog that lists fields in a details ListView, one row per field, with a title, a
' two-state value and a tip. The value cell is edited by laying the ShowFldV combo box over it.
' FrmLoad must run before any InsertListViewT call, because rows are filled by looking up the
' column keys it creates. A double-click stores the clicked cell in SltCell, and the combo's
' LostFocus handler writes the choice back to that cell. Save writes each row's hidden tags to the
' INI section named by iPage, then calls PageFldConfigSaveToDB and UserSoftConfigLoad and closes
' the dialog.
Imports SysPublicMod

Public Class ShowFldConfig
    ''' <summary>
    ''' Cell last double-clicked; it is set by ListViewT_DoubleClick and read by ShowFldV_LostFocus.
    ''' </summary>
    Private SltCell
    ''' <summary>
    ''' INI section name used for every key written on save, so the caller must set it before Save
    ''' is pressed.
    ''' </summary>
    Friend iPage As String = ""
    Friend Sub FrmLoad()
        ShowListViewTabHead()
        ShowFldVAddItem(ShowFldV)
        SetObjFontGUI(ShowFldV, "/Root/sFrm/ShowFldConf/FrmCry/tV")
        btnSave.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post")
        SetObjFontGUI(btnSave, "/Root/sPbcOpn/FrmCry/Save.Post")
        btnExit.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Exit")
        SetObjFontGUI(btnExit, "/Root/sPbcOpn/FrmCry/Save.Exit")
        Me.Text = GetLanguageData("Caption", "/Root/sFrm/ShowFldConf")
    End Sub
    Function ShowListViewTabHead(Optional IsShowCheckBox As Boolean = False)
        With ListViewT

            .Clear()
            .View = System.Windows.Forms.View.Details
            .LabelEdit = False
            .AllowColumnReorder = True
            .CheckBoxes = False
            .FullRowSelect = True
            .GridLines = True
            .ShowItemToolTips = True
            Dim imageListSmall As New ImageList
            ' A 1x23 image list shows no images but makes each row 23 pixels tall.
            imageListSmall.ImageSize = New Size(1, 23)
            .SmallImageList = imageListSmall


            ' InsertListViewT and btnSave_Click find cells through these column keys with
            ' IndexOfKey, so renaming a key breaks both.
            .Columns.Add("HeaderId", GetLanguageData("t", "/Root/sFrm/ShowFldConf/FrmCry/tId"), 50, HorizontalAlignment.Left, "")  '列表头名
            .Columns.Add("HeaderTitle", GetLanguageData("t", "/Root/sFrm/ShowFldConf/FrmCry/tTitle"), 200, HorizontalAlignment.Left, "")  '列表头名
            .Columns.Add("HeadertV", GetLanguageData("t", "/Root/sFrm/ShowFldConf/FrmCry/tV"), 150, HorizontalAlignment.Left, "")  '列表头名
            .Columns.Add("HeadertTip", GetLanguageData("t", "/Root/sFrm/ShowFldConf/FrmCry/tTip"), 280, HorizontalAlignment.Left, "") '列表头名

            .Visible = True

        End With
    End Function

    Public Sub InsertListViewT(Title As String, TitleV As String, Tv As String, tVV As String, Optional tTip As String = "", Optional tTipV As String = "")
        ' When no display text is given, it is derived from the value: "0" or "1" gives the
        ' matching localized label, and any other value gives no text.
        If IsBlank(Tv) Then Tv = ShowFldVSltFieldV(tVV)
        With ListViewT
            ' Row numbers start at 1, so the third row gets key "Id3" and tag 3.
            Dim i As Integer = .Items.Count + 1
            Dim item As ListViewItem = .Items.Add("Id" & i, i.ToString, 0)
            item.Tag = i
            ' Pads the item with blank subitems so every column index can be assigned; index 0 is
            ' the item's own text, which HeaderId then sets to the same number.
            For j As Integer = 0 To .Columns.Count
                item.SubItems.Add("")
            Next

            item.SubItems(.Columns.IndexOfKey("HeaderId")).Text = i
            item.SubItems(.Columns.IndexOfKey("HeaderTitle")).Text = Title
            item.SubItems(.Columns.IndexOfKey("HeaderTitle")).Tag = TitleV
            ' Without this the bold font set on the value cell would be ignored.
            item.UseItemStyleForSubItems = False
            item.SubItems(.Columns.IndexOfKey("HeadertV")).Font = New Font(Me.Font, FontStyle.Bold)
            ' The names "rtV" and "tTip" are what the double-click handler selects on.
            item.SubItems(.Columns.IndexOfKey("HeadertV")).Name = "rtV"
            item.SubItems(.Columns.IndexOfKey("HeadertV")).Text = Tv
            item.SubItems(.Columns.IndexOfKey("HeadertV")).Tag = tVV
            item.SubItems(.Columns.IndexOfKey("HeadertTip")).Name = "tTip"
            item.SubItems(.Columns.IndexOfKey("HeadertTip")).Text = tTip
            item.SubItems(.Columns.IndexOfKey("HeadertTip")).Tag = tTipV
        End With
    End Sub

    Private Sub ListViewT_DoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ListViewT.MouseDoubleClick
        With ListViewT
            SltCell = .GetItemAt(e.X, e.Y).GetSubItemAt(e.X, e.Y)
            ' The combo is shifted 1 pixel right and 3 pixels down inside the cell.
            Dim OfsY = 1 : Dim OfsX = 3
            Select Case SltCell.Name
                Case "rtV"
                    With ShowFldV
                        ' A tag of "1" preselects the second combo entry (value 1), and anything
                        ' else preselects the first.
                        Select Case LCase(SltCell.Tag)
                            Case "1"
                                ShowFldV.SelectedIndex = 1
                            Case Else
                                ShowFldV.SelectedIndex = 0
                        End Select

                        .Location = New System.Drawing.Point(SltCell.Bounds.Left + OfsY, SltCell.Bounds.Top + OfsX)
                        .Width = SltCell.Bounds.Width
                        .Visible = True : .BringToFront() : .Focus()
                    End With
                Case "tTip"
                    ' A non-empty tip cell opens the main frame's configuration menu.
                    If Not IsBlank(SltCell.text.ToString) Then
                        sFrame.HeadMenuManageConfig.PerformClick()
                    End If
            End Select
        End With
    End Sub

    Private Sub ShowFldV_LostFocus() Handles ShowFldV.LostFocus
        ' If the combo text is blank, the cell stays unchanged and the combo stays visible. With
        ' no selection, iTag stays 0 and the cell gets the "0" label.
        If Not IsBlank(ShowFldV.Text) Then
            Dim iTag As Integer = 0
            If ShowFldV.SelectedIndex >= 0 Then
                Dim objItem As GwItem = TryCast(ShowFldV.Items(ShowFldV.SelectedIndex), GwItem)
                If objItem IsNot Nothing Then iTag = objItem.value
            End If

            With ListViewT
                SltCell.Text = ShowFldVSltFieldV(iTag)
                SltCell.Tag = iTag
            End With
            ShowFldV.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' The item order matters: index 0 holds value 0 and index 1 holds value 1, matching the
    ''' SelectedIndex choices in the double-click handler.
    ''' </summary>
    Sub ShowFldVAddItem(ByRef eObj)
        With eObj
            .Items.Add(New GwItem(GetLanguageData("V0", "/Root/sFrm/ShowFldConf/FrmCry/tV"), 0, "", "", ""))
            .Items.Add(New GwItem(GetLanguageData("V1", "/Root/sFrm/ShowFldConf/FrmCry/tV"), 1, "", "", ""))
        End With
    End Sub
    ''' <summary>
    ''' Returns Nothing for any value other than "0" or "1".
    ''' </summary>
    Function ShowFldVSltFieldV(Str)
        Select Case LCase(Str)
            Case "0"
                ShowFldVSltFieldV = GetLanguageData("V0", "/Root/sFrm/ShowFldConf/FrmCry/tV")
            Case "1"
                ShowFldVSltFieldV = GetLanguageData("V1", "/Root/sFrm/ShowFldConf/FrmCry/tV")
        End Select
    End Function

    Sub ShowFldSetPageInfo(iPage As String, ItemName As String, ItemV As String)
        SysIni.WriteINI(iPage, ItemName, ItemV, UserSoftConfig.File.File)
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        ' Answering No returns before anything is written.
        Dim sAgree = MsgBox(GetLanguageData("text", "/Root/sFrm/ShowFldConf/Msg.Frm/Confirm.1") & vbCrLf, MsgBoxStyle.YesNo, GetLanguageData("t", "/Root/sFrm/ShowFldConf/Msg.Frm/Confirm.1"))
        If sAgree = MsgBoxResult.No Then Exit Sub

        With ListViewT
            Dim i
            For i = 0 To .Items.Count - 1
                ' The key is the title's tag and the value is the value cell's tag, not the texts
                ' shown.
                ShowFldSetPageInfo(iPage, .Items.Item(i).SubItems(.Columns.IndexOfKey("HeaderTitle")).Tag, .Items.Item(i).SubItems(.Columns.IndexOfKey("HeadertV")).Tag)
            Next
        End With
        '修改数据后
        PageFldConfigSaveToDB()
        UserSoftConfigLoad()

        MsgBox(GetLanguageData("text", "/Root/sFrm/ShowFldConf/Msg.Frm/Save.Ok"), , GetLanguageData("t", "/Root/sFrm/ShowFldConf/Msg.Frm/Save.Ok"))
        ' Closed, not hidden: Mono keeps a hidden modal dialog's loop running. Closing disposes it.
        Me.Close()

    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The form is disposed on every close, including Exit, so each showing needs a new instance.
    ''' </summary>
    Private Sub ShowFldConfig_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' All setup is done in FrmLoad, which the caller invokes, so this handler is empty.
    ''' </summary>
    Private Sub ShowFldConfig_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
