''' <summary>
''' Lists the AccBox rows of the logged-in user in a checkbox ListView and lets the user pick
''' entries to clear. There are two ways to pick: the selected row, through the Enter key or the
''' menu item, or all checked rows, through the button. Both paths build a comma-joined key string
''' and pass it to ConfirmClear. ConfirmClear opens AccBoxClearConfirm with the keys and a reference
''' to ListView1, or shows an error when nothing was picked. ListViewClear removes one item by key
''' from the list it is given. Form_Load only sets layout and captions; loadListView fills the rows.
''' </summary>
Public Class AccBoxClear
    Public toClientUser As clientUserCls = New clientUserCls

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The tab is added under the key CStr(Me.Tag), and Form_Closing removes it with the same
        ' key, so Tag must not change while the form is open.
        Me.MdiParent = sFrame
        sFrame.AddPageTabItem(CStr(Me.Tag), Me.Text)

        ToolStripStatusTitle.Text = Me.Text
        StatusStrip1.ImageList = SysLoad.ImageList16
        ' Starts with no text; loadListView sets the ImageKey to "load" while it runs and clears
        ' it afterwards.
        dataLoadStatus.Text = ""

        With ListView1
            .View = View.Details
            .Dock = DockStyle.Fill
        End With

        SysNet.FormEffect(Me, "in", Settings.SoftLocationSetting.FrmEffect)

        '>>多语处理 Form
        MenuItemClear.Text = GetLanguageData("Caption", "/Root/sFrm/AccBoxClear/Menu/Clear")
        SetObjFontGUI(MenuItemClear, "/Root/sFrm/AccBoxClear/Menu/Clear")

        btnSlt.Text = GetLanguageData("Caption", "/Root/sFrm/AccBoxClear/Form/Btn.Bin")
        SetObjFontGUI(btnSlt, "/Root/sFrm/AccBoxClear/Form/Btn.Bin")
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        SysNet.FormEffect(Me, "out", Settings.SoftLocationSetting.FrmEffect)
        sFrame.DelPageTabItem(CStr(Me.Tag))
    End Sub

    Public Function loadListView()
        dataLoadStatus.ImageKey = "load"
        System.Windows.Forms.Application.DoEvents()

        With ListView1
            ' Clear removes columns as well as items, so columns are re-added on every call and
            ' reloading does not duplicate them.
            .Clear()
            .LabelEdit = False
            .AllowColumnReorder = True
            .CheckBoxes = True
            .FullRowSelect = True
            .GridLines = True
            .ShowItemToolTips = True

            .MultiSelect = False

            ' A 1-pixel-wide, 22-pixel-high image list is assigned only to set the row height.
            Dim mImageList As New ImageList
            mImageList.ImageSize = New Size(1, 22)
            .SmallImageList = mImageList

            '>>多语处理，列标头
            .Columns.Add("HeaderTitle", GetLanguageData("Caption", "/Root/sFrm/AccBox/Grid/Title"), 250, HorizontalAlignment.Left, 0)
            .Columns.Add("HeaderRemark", GetLanguageData("Caption", "/Root/sFrm/AccBox/Grid/Remark"), 250, HorizontalAlignment.Left, 0)
            ' This ShowLastTime check is repeated when subitems are added, which keeps the subitem
            ' count matched to the columns. Both checks must change together.
            If Settings.UserSoftSettings.ShowLastTime = 1 Then
                .Columns.Add("HeaderLastTime", GetLanguageData("t", "/Root/sPbcOpn/sData/Last.LastTime"), 150, HorizontalAlignment.Left, 0)
            End If
            .Columns.Add("HeaderKey", GetLanguageData("Caption", "/Root/sFrm/AccBox/Grid/SNo"), 160, HorizontalAlignment.Left, 0)

            ' The order of this list fixes the first index of getRs. ArrIndex looks up each name
            ' in rsColArr, so fields are read by name rather than by hard-coded position.
            Dim rsColName As String = "Id,RowGUID,PassID,BoxKey,Title,Remark,IsSSE,sseColumn,AddTime,LastTime"
            Dim rsColArr As Object = Split(rsColName, ",")
            Dim getRs As Object = ConnMod.GetRsRows("Select " & rsColName & " From AccBox Where PassId='" & SysPublic.SafeRequest(CStr(Settings.LoginUser.PassID), 1, 0) & "' Order by LastTime Desc")

            If IsArray(getRs) Then
                Dim UMax, X As Object
                Dim ID As Long, BoxKey, Title, Remark, LastTime As String
                ' getRs is indexed as (column, row), so dimension 2 gives the last row: three rows
                ' give UMax 2 and X runs from 0 to 2. A non-array result leaves only the headers.
                UMax = CLng(UBound(getRs, 2))
                For X = 0 To UMax
                    ID = SysPublic.BitValue(getRs(SysPublic.ArrIndex(rsColArr, "Id"), X).ToString)
                    BoxKey = SysPublic.ClearNullValue(getRs(SysPublic.ArrIndex(rsColArr, "BoxKey"), X))
                    Title = SysPublic.ClearNullValue(getRs(SysPublic.ArrIndex(rsColArr, "Title"), X))
                    Remark = SysPublic.xLeft(SysPublic.ClearNullValue(getRs(SysPublic.ArrIndex(rsColArr, "Remark"), X)), 100)
                    LastTime = SysPublic.ClearNullValue(getRs(SysPublic.ArrIndex(rsColArr, "LastTime"), X))

                    ' BoxKey becomes the item key, which the "key" selection helpers and
                    ' RemoveByKey use. Tag keeps the numeric Id.
                    Dim oItem As ListViewItem = .Items.Add(BoxKey, Title, 0)
                    oItem.Tag = ID
                    oItem.ToolTipText = Remark & vbCrLf & vbCrLf & GetLanguageData("Caption", "/Root/sPbcOpn/sData/Last.LastTime") & LastTime

                    oItem.SubItems.Add(Remark)
                    If Settings.UserSoftSettings.ShowLastTime = 1 Then
                        oItem.SubItems.Add(LastTime)
                    End If
                    oItem.SubItems.Add(BoxKey)
                Next
            End If
        End With

        ' The function returns True once the rows are rebuilt.
        loadListView = True
        dataLoadStatus.ImageKey = ""
        System.Windows.Forms.Application.DoEvents()
    End Function

    Private Sub ListViewBook_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyUp
        Dim Control As ListView = sender
        With Control
            ' Enter on a selected row goes down the same path as the Clear menu item.
            If .SelectedItems.Count > 0 Then
                Select Case e.KeyCode
                    Case Keys.Enter
                        Call ListViewSltClear()
                End Select
            End If
        End With
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
    End Sub

    Private Sub MenuItemClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemClear.Click
        Call ListViewSltClear()
    End Sub

    Public Sub ListViewSltClear()
        ' ListViewSlt gathers the selected items, while btnSlt_Click uses ListViewChk for the
        ' checked ones. Both join the keys with ",".
        Dim sltKey As String = Trim(SysPublic.ClearNullValue(SysListView.ListViewSlt(ListView1, "key", ",", "")))
        Call ConfirmClear(sltKey)
    End Sub

    Private Sub btnSlt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSlt.Click
        Dim sltKey As String = Trim(SysPublic.ClearNullValue(SysListView.ListViewChk(ListView1, "key", ",", "")))
        Call ConfirmClear(sltKey)
    End Sub

    Public Sub ConfirmClear(ByVal sltKey As String)
        ' A blank string means nothing was picked, so the message is shown and no dialog opens.
        If SysPublic.IsBlank(sltKey) = False Then
            ' sltKey and reFrmObj are set on the default AccBoxClearConfirm instance before
            ' ShowDialog, so the dialog can read them while it runs.
            With AccBoxClearConfirm
                .sltKey = sltKey
                .reFrmObj = Me.ListView1
                .ShowDialog()
            End With
        Else
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccBoxClear/Msg/Err.Slt"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccBoxClear/Msg/Err.Slt"))
        End If
    End Sub

    Public Sub ListViewClear(ByVal obj As Object, ByVal eKey As String)
        ' Any error raised while resolving or removing the item is ignored, so this method never
        ' raises to its caller.
        On Error Resume Next
        With obj
            .Items.RemoveByKey(SysPublic.PureData(eKey))
        End With
    End Sub
End Class
