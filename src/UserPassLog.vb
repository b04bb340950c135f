''' <summary>
''' The user's log (UserLog rows written by LogSaveData), newest first, one page at a time.
''' </summary>
Public Class UserPassLog
    Dim m_SortingColumn As ColumnHeader

    Private Sub Form_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = sFrame
        sFrame.AddPageTabItem(Me.Tag, Me.Text)
        Me.txtPageSize.Text = Settings.UserSoftSettings.PageSize
    End Sub
    Private Sub Form_Closing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        sFrame.DelPageTabItem(Me.Tag)
    End Sub

    Function loadListView(ByRef ListViewObj As ListView, Optional ByVal ePage As Integer = 0, Optional ByVal ePageSize As Integer = 0) As Boolean
        If ePageSize = 0 Then ePageSize = Settings.UserSoftSettings.PageSize
        Dim sqlFld As String = "Id,ScPage,Title,LSNo,Txt,AddTime"
        Dim arrField() As String = Split(sqlFld, ",")
        ListViewObj.Items.Clear()
        Dim dataList = DataPageList("UserLog", "Id", sqlFld, ePageSize, ePage, "PassID=" & SysPublic.BitValue(Settings.LoginUser.PassID), "", "Id Desc", 0, 0)
        If IsArray(dataList) Then
            For intI = 0 To UBound(dataList, 2)
                Dim lvItem As ListViewItem = ListViewObj.Items.Add(SysPublic.ClearNullValue(dataList(SysPublic.ArrIndex(arrField, "ScPage"), intI)))
                For Each eFld As String In New String() {"Title", "LSNo", "Txt", "AddTime"}
                    lvItem.SubItems.Add(SysPublic.ClearNullValue(dataList(SysPublic.ArrIndex(arrField, eFld), intI)).ToString)
                Next
            Next
        Else
            ListViewObj.Items.Add(SysLanguageNet.GetLanguageData("text", "/Root/sPbcOpn/sData/noData"))
        End If
        Return True
    End Function

    Private Sub btnSearch_Click(sender As Object, e As System.EventArgs) Handles btnSearch.Click
        Call loadListView(Me.ListView1, SysPublic.BitValue(Me.txtPage.Text) - 1, SysPublic.BitTrueValue(Me.txtPageSize.Text))
    End Sub
    Private Sub ListView1_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        ListviewSorterMod.ListViewSortOrder(sender, m_SortingColumn, e)
    End Sub
    Private Sub txtPage_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPage.KeyPress, txtPageSize.KeyPress
        SysObj.zNumbCheckABS(e, sender)
        If e.KeyChar = ChrW(13) Then Me.btnSearch.PerformClick()
    End Sub
    '上一页
    Private Sub LinkLabelPageP_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelPageP.LinkClicked
        Me.txtPage.Text = IIf(SysPublic.BitValue(Me.txtPage.Text) - 1 < 1, 1, SysPublic.BitValue(Me.txtPage.Text) - 1)
        Me.btnSearch.PerformClick()
    End Sub
    '下一页
    Private Sub LinkLabelPageN_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelPageN.LinkClicked
        Me.txtPage.Text = SysPublic.BitValue(Me.txtPage.Text) + 1
        Me.btnSearch.PerformClick()
    End Sub
End Class
