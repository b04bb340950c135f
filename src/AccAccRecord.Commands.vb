' Handles the command side of a record list form: context-menu actions, paging, the extended
' filter panel, copying, printing and Excel export. Detail windows are opened per selected row id
' inside one shared container form, which is found or created by a fixed name, so repeated
' requests focus existing windows instead of duplicating them. The paging handlers only rewrite
' the page box and then click the search button, so each page change runs through SearchBin. The
' print and export handlers build a DataTable from the current page, the selection or all matching
' rows, and pass it to the print or Excel helper.
Partial Public Class AccAccRecord
    Inherits Form

    '行信息
    Public Sub RowInfo(ByVal sltList As String, ByRef eObj As Object, Optional frmTitle As String = "")
        '选择列表
        If SysPublicMod.SysPublic.IsBlank(sltList) Then Exit Sub
        ' This is declared as a late-bound Object, so PictureBox1, SpaceChildFrmNum and
        ' SelectedPageTabItem are resolved at run time, and this code relies on Option Strict
        ' being Off.
        Dim thisSpaceFrm As Object
        Dim frmSpaceName As String = "Frm_AccAccRowUpdSpace"
        ' The container is created once as an MDI child. Later calls bring the open one to the
        ' front and fetch it, so every detail window is added to the same container.
        If SysPublicMod.SysFrm.FrmIsOpen(frmSpaceName, CyteVelSysPublicNet.FormClass.checkTypeEnum.tIsName) = False Then
            thisSpaceFrm = New DataSpace
            With thisSpaceFrm
                .Text = SysLanguageNet.GetLanguageData("frmTUpdate", "/Root/sFrm/AccRow")
                .Tag = frmSpaceName
                .MdiParent = sFrame
                .Show()
                .BringToFront()
            End With
        Else
            SysPublicMod.SysFrm.FrmBringToFront(frmSpaceName, CyteVelSysPublicNet.FormClass.checkTypeEnum.tIsName)
            thisSpaceFrm = SysPublicMod.SysFrm.FrmFind(frmSpaceName, CyteVelSysPublicNet.FormClass.checkTypeEnum.tIsName)
        End If

        ' sltList is comma separated, and each entry is trimmed after ClearNullValue. For example,
        ' "12, 15" yields "12" and "15".
        Dim sList As Object = Split(sltList, ",")
        For i As Integer = 0 To UBound(sList)
            Dim frmTag As String = ""
            Dim iValue As String = Trim(SysPublicMod.SysPublic.ClearNullValue(sList(i)))
            ' A caption is built only when no frmTitle is given and the id is numeric. The grid
            ' row whose id column equals the value supplies the Title cell. For example, id 12
            ' with Title "Cash" gives "(12)Cash". When frmTitle is given, every window opened in
            ' this call gets that same caption.
            If SysPublicMod.SysPublic.IsBlank(frmTitle) AndAlso IsNumeric(iValue) Then
                frmTag = "(" & iValue & ")"
                '关联数据表读取
                frmTag &= eObj.Rows(SysPublicMod.MultiColHeader.MultiColHeaderDgvDataToRowIndex(eObj, "id", iValue)).Cells("Title").Value
            Else
                frmTag = frmTitle
            End If
            ' Entries that are not numeric open nothing.
            If IsNumeric(iValue) Then
                ' The name includes the id, so each record has at most one detail window. Asking
                ' for id 12 again brings "Frm_AccAccRowUpd_12" to the front and selects its tab in
                ' the container.
                Dim frmName As String = "Frm_AccAccRowUpd_" & iValue
                If SysPublicMod.SysFrm.FrmIsOpen(frmName, CyteVelSysPublicNet.FormClass.checkTypeEnum.tIsName) = False Then
                    Dim userFrm As New AccAccRowUpd
                    With userFrm
                        ' A Form must be non-top-level before WinForms lets it be added to another
                        ' control's Controls collection.
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .AccRowID = iValue
                        .Text = frmTag
                        .Tag = frmName
                        .SpaceFrm = thisSpaceFrm
                        .FormBorderStyle = FormBorderStyle.None
                        With thisSpaceFrm
                            .PictureBox1.Controls.Add(userFrm)
                            ' The container keeps a count of hosted children. It is incremented
                            ' only when a new child is added, not when an existing one is focused.
                            .SpaceChildFrmNum = SysPublicMod.SysPublic.BitValue(.SpaceChildFrmNum) + 1
                        End With
                        userFrm.Show()
                        userFrm.BringToFront()
                    End With
                Else
                    SysPublicMod.SysFrm.FrmBringToFront(frmName, CyteVelSysPublicNet.FormClass.checkTypeEnum.tIsName)
                    thisSpaceFrm.SelectedPageTabItem(frmName)
                End If
            End If
        Next
        ' Actions are launched from the work context menu, so it is closed once the windows are
        ' shown.
        MenuWork.Hide()
    End Sub

    Private Sub WorkMenuPageConfig_Click(sender As Object, e As EventArgs) Handles WorkMenuPageConfig.Click
        '页面配置
        ShowFldMod.PageFldConfigSet("AccRow", Me)
    End Sub

    Private Sub WorkMenuItemSYS_Click(sender As Object, e As EventArgs) Handles WorkMenuItemSYS.Click
        AccAccRecordmemo("ys")
    End Sub
    Private Sub WorkMenuItemSYZ_Click(sender As Object, e As EventArgs) Handles WorkMenuItemSYZ.Click
        AccAccRecordmemo("yz")
    End Sub
    Private Sub WorkMenuItemSS_Click(sender As Object, e As EventArgs) Handles WorkMenuItemSS.Click
        AccAccRecordmemo("s")
    End Sub
    Private Sub WorkMenuItemSZ_Click(sender As Object, e As EventArgs) Handles WorkMenuItemSZ.Click
        AccAccRecordmemo("z")
    End Sub

    '关联: a new entry of the given type, linked to the selected rows (their memoSNo gets its SNo)
    Public Sub AccAccRecordmemo(ByVal addRowType As String)
        Dim sltIds As String = SltRowIds()
        ' With no selected rows, nothing is opened.
        If SysPublicMod.SysPublic.IsBlank(sltIds) Then Exit Sub
        Dim strFrmName As String = "Frm_AccBoxSlt_memo"
        ' The selection form is located by its Tag value. An open one receives the new type code
        ' and id list and reloads, so the latest request replaces any earlier one.
        If SysPublicMod.SysFrm.FrmIsOpen(strFrmName, FormClass.checkTypeEnum.Tag) = False Then
            Dim objF As New AccBoxSlt
            With objF
                .Text = SysLanguageNet.GetLanguageData("frmTSlt", "/Root/sFrm/AccBox")
                .Tag = strFrmName
                .memoaddRowType = addRowType
                .memoIdArr = sltIds
                .MdiParent = sFrame
                .Show()
                ' The list is loaded after Show here, and the reuse branch also reloads before
                ' showing.
                .loadListView()
                .BringToFront()
            End With
        Else
            With SysPublicMod.SysFrm.FrmFind(strFrmName, FormClass.checkTypeEnum.Tag)
                .memoaddRowType = addRowType
                .memoIdArr = sltIds
                .loadListView()
                .Show()
                .BringToFront()
            End With
        End If
        MenuWork.Hide()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click '搜索
        SearchBin()
    End Sub
    Private Sub txtKeyWords_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKeyWords.KeyPress
        ' Pressing Enter in the keyword box runs the same search as the button.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then btnSearch.PerformClick() '回车
    End Sub
    Private Sub txtPage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPage.KeyPress
        ' Both page boxes filter their keystrokes through zNumbCheckABS before paging reads them.
        SysObj.zNumbCheckABS(e, Me.txtPage)
    End Sub
    Private Sub txtPageSize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPageSize.KeyPress
        SysObj.zNumbCheckABS(e, Me.txtPageSize)
    End Sub
    Private Sub PicBoxPageFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBoxPageFirst.Click '第一页
        ' Jumping to the first page sets the box to 1 and then searches.
        txtPage.Text = 1
        btnSearch.PerformClick()
    End Sub
    Private Sub LinkLabelPageP_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelPageP.LinkClicked  '上一页
        PagePre()
    End Sub
    Private Sub PicBoxPageP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBoxPageP.Click '上一页
        PagePre()
    End Sub
    Private Sub LinkLabelPageN_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelPageN.LinkClicked    '下一页
        PageNext()
    End Sub
    Private Sub PicBoxPageN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBoxPageN.Click '下一页
        PageNext()
    End Sub
    Private Sub PicBoxPageLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBoxPageLast.Click       '最后一页
        btnSearch.PerformClick()
    End Sub
    Public Sub PagePre()
        ' The page is clamped at 1. Page "1" would become 0, which is below 1, so it stays 1. Page
        ' "5" becomes 4.
        txtPage.Text = IIf(SysPublicMod.SysPublic.BitValue(txtPage.Text) - 1 < 1, 1, SysPublicMod.SysPublic.BitValue(txtPage.Text) - 1)   '上一页
        btnSearch.PerformClick()
    End Sub
    Public Sub PageNext()
        ' No upper bound is applied here, so page 3 becomes 4 whatever the page count.
        txtPage.Text = SysPublicMod.SysPublic.BitValue(txtPage.Text) + 1         '下一页
        btnSearch.PerformClick()
    End Sub

    ''' <summary>
    ''' This always hides the panel, unlike the toggle below. The "vShow" icon marks the hidden
    ''' state, and "vHidden" marks the shown state.
    ''' </summary>
    Public Sub PictureExtHide()
        PictureExt.Image = SysLoad.ImageList12.Images("vShow")
        Me.SchFormExt.Visible = False
    End Sub
    Public Sub PictureExtShowHide()
        If Not Me.SchFormExt.Visible Then
            Me.PictureExt.Image = SysLoad.ImageList12.Images("vHidden")
            Me.SchFormExt.Visible = True
        Else
            Me.PictureExt.Image = SysLoad.ImageList12.Images("vShow")
            Me.SchFormExt.Visible = False
        End If
    End Sub
    Private Sub SchFormBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SchFormBox.Paint
        ' Keeps the extended filter box under the toggle icon, its right edge 30 px right of the
        ' icon, overlapping the search bar by 1 px.
        Me.SchFormExt.Location = New System.Drawing.Point(Me.PictureExt.Location.X - Me.SchFormExt.Width + 30, Me.SchFormBox.Location.Y + Me.SchFormBox.Height - 1)
    End Sub
    Private Sub PictureExt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureExt.Click      '扩展显示
        PictureExtShowHide()
    End Sub
    ''' <summary>
    ''' The close button reuses the toggle. It hides the panel because the panel is visible whenever
    ''' this button can be clicked.
    ''' </summary>
    Private Sub picBoxCloseExLayer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBoxCloseExLayer.Click       '关闭扩展层
        PictureExtShowHide()
    End Sub
    Private Sub picBoxCloseExLayer_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBoxCloseExLayer.MouseEnter        '鼠标进入
        ' Hover feedback swaps between the two close images.
        picBoxCloseExLayer.Image = My.Resources.close2
    End Sub
    Private Sub picBoxCloseExLayer_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBoxCloseExLayer.MouseLeave    '鼠标离开
        picBoxCloseExLayer.Image = My.Resources.close1
    End Sub

    Private Sub WorkMenuRowInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkMenuRowInfo.Click  '详细资料
        ' Opens detail windows for the selected ids, taking captions from the main grid.
        RowInfo(SltRowIds(), MultiColHeaderDgv1)
    End Sub
    Private Sub MenuBtnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBtnReport.Click   '生成报表
        ' The report form name includes this form's Tag, so each list form instance has its own
        ' report window. An open report window is refreshed through loadAccStatData instead of
        ' being recreated.
        Dim strFrmName As String = "Frm_AccAccRowReport" & Me.Tag
        If SysPublicMod.SysFrm.FrmIsOpen(strFrmName, FormClass.checkTypeEnum.Tag) = False Then
            Dim objF As New AccAccRowReport
            With objF
                .fromFrmTag = Me.Tag
                .Text = MenuBtnReport.Text
                .Tag = strFrmName
                .MdiParent = sFrame
                .Show()
                .BringToFront()
            End With
        Else
            With SysPublicMod.SysFrm.FrmFind(strFrmName, FormClass.checkTypeEnum.Tag)
                .loadAccStatData()
                .BringToFront()
            End With
        End If
    End Sub

    Private Sub CopyTxt(ByVal ClipTxt As String)
        ' The confirmation message is shown only when CopyOkMsg is 1. Its preview is capped at 100
        ' characters plus "...", so a 250-character copy shows only its first 100.
        Clipboard.SetDataObject(ClipTxt)
        If UserSoftSettings.CopyOkMsg = 1 Then
            CopyDataMsg(IIf(ClipTxt.Length > 100, SysPublicMod.SysPublic.xLeft(ClipTxt, 100) & "...", ClipTxt))
        End If
    End Sub
    Private Sub WorkMenuItemCopyCell_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuItemCopyCell.Click   '复制当前单元格内容
        ' Nothing is copied when the grid has no current cell.
        If MultiColHeaderDgv1.CurrentCell IsNot Nothing Then CopyTxt(SysPublicMod.SysPublic.ClearNullValue(MultiColHeaderDgv1.CurrentCell.Value))
    End Sub
    Private Sub WorkMenuItemCopyRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkMenuItemCopyRow.Click  '复制所选行内容
        Dim rowTxt As New List(Of String)
        For Each dgvRow As DataGridViewRow In MultiColHeaderDgv1.SelectedRows
            ' Cells are joined with two spaces, and rows are separated by a ">>>" line. For
            ' example, rows A,B and C,D give "A  B", a CRLF, ">>>", a CRLF, then "C  D". Row order
            ' follows the grid's SelectedRows collection.
            rowTxt.Add(String.Join(Space(2), dgvRow.Cells.Cast(Of DataGridViewCell).Select(Function(c) SysPublicMod.SysPublic.ClearNullValue(c.Value))))
        Next
        CopyTxt(String.Join(vbCrLf & ">>>" & vbCrLf, rowTxt))
    End Sub

    Private Sub PrintDt(ByVal ArrayData As DataTable)
        Dim SysPrint As New PrintDataTableClass(ArrayData, Application.StartupPath)
        ' The column and layout settings saved under the "AccRow" key are applied before printing.
        ' The quiet-print flag comes from the user settings.
        Call PrintDataTableSettingGet(SysPrint, "AccRow")
        SysPrint.Print(UserSoftSettings.AccRowAddDefaultPrintQuietly)
    End Sub
    Private Sub ExcelDt(ByVal ArrayData As DataTable)
        Dim SysToExcel As New DataToExcelClass
        ' The exporter's language texts are set before the table is written.
        DataToExcelLanguage(SysToExcel)
        SysToExcel.DataTableToExcel(ArrayData)
    End Sub
    Private Sub WorkMenuPrintPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkMenuPrintPage.Click  '打印当前页
        ' "all" takes every row on the current grid page, "select" takes only the selected rows,
        ' and AllRowsDataTable covers all matching rows.
        PrintDt(MultiColHeaderDgvToDataTable(MultiColHeaderDgv1, "all"))
    End Sub
    Private Sub WorkMenuPrintSlt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkMenuPrintSlt.Click  '打印所选
        PrintDt(MultiColHeaderDgvToDataTable(MultiColHeaderDgv1, "select"))
    End Sub
    Private Sub WorkMenuPrintAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkMenuPrintAll.Click  '打印所有符合条件的
        PrintDt(AllRowsDataTable())
    End Sub
    Private Sub WorkMenuPrintSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkMenuPrintSettings.Click '打印设置
        ' Print settings are edited against this grid and stored under the same "AccRow" key that
        ' PrintDt reads.
        PrintDataTableSettingSet(Me.MultiColHeaderDgv1, "AccRow")
    End Sub
    Private Sub WorkMenuPrintRowDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkMenuPrintRowDetails.Click '所选明细的详单
        For Each dgvRow As DataGridViewRow In MultiColHeaderDgv1.SelectedRows
            ' Rows without a numeric Id are skipped. The report caption is prefixed with the row's
            ' mType value only when the grid has that column.
            If IsNumeric(dgvRow.Cells("Id").Value) Then
                ' PrintLocalReport throws its no-printer / no-data message.
                Try
                    AccRowDPrint(dgvRow.Cells("Id").Value, If(MultiColHeaderDgv1.Columns.Contains("mType"), dgvRow.Cells("mType").Value, "") & SysLanguageNet.GetLanguageData("ReportT", "/Root/sFrm/AccRow"))
                Catch ex As Exception
                    ' The first failure stops the loop, so the same printer or data message is not
                    ' repeated for every selected row.
                    MsgBox(ex.Message, MsgBoxStyle.OkOnly) : Exit For
                End Try
            End If
        Next
    End Sub
    Private Sub WorkMenuExcelPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkMenuExcelPage.Click  '导出当前页
        ' Excel export mirrors the three print scopes: current page, selection and all matching
        ' rows.
        ExcelDt(MultiColHeaderDgvToDataTable(MultiColHeaderDgv1, "all"))
    End Sub
    Private Sub WorkMenuExcelSlt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkMenuExcelSlt.Click  '导出所选
        ExcelDt(MultiColHeaderDgvToDataTable(MultiColHeaderDgv1, "select"))
    End Sub
    Private Sub WorkMenuExcelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkMenuExcelAll.Click  '导出所有符合条件的
        ExcelDt(AllRowsDataTable())
    End Sub
End Class
