' Provides a form whose ManyPageBox holds a TabControl of string-keyed tabs, and registers itself
' as a tab with sFrame in the same way AccCCTSpace does. Load places the TabControl into
' ManyPageBox. Selecting a tab brings the form whose Tag equals that tab's Name to the front, and
' double-clicking, when enabled, closes that form.
Imports CyteVelSysPublicNet.FormClass

Public Class DataSpace
    Public SpaceChildFrmNum As Integer
    '绑定标签控件
    Dim ManyPage As New TabControl


    '多页管理-创建
    Public Sub CreatManyPage()
        With ManyPage
            .Width = ManyPageBox.Width
            .Location = New Point(0, 4)
            ' The setting is read once here, so a later change to DoubleClickCloseFrm does not
            ' affect an existing tab strip. Handlers are attached with AddHandler because ManyPage
            ' is a plain field, not declared WithEvents.
            If UserSoftSettings.DoubleClickCloseFrm = 1 Then AddHandler .DoubleClick, AddressOf ManyPage_DoubleClick
            AddHandler .SelectedIndexChanged, AddressOf ManyPage_SelectedIndexChanged
        End With
        ManyPageBox.Controls.Add(ManyPage)
    End Sub
    '添加Page标签
    Public Sub AddPageTabItem(ByVal eKey As String, ByVal eTitle As String)
        With ManyPage
            ' eKey becomes the tab's Name, which the handlers below pass to SysFrm as a form Tag.
            .TabPages.Add(eKey, eTitle)
        End With
    End Sub
    '删除Page标签
    Public Sub DelPageTabItem(ByVal eKey As String)
        With ManyPage
            .TabPages.RemoveByKey(eKey)
        End With
    End Sub
    '设置选中标签
    Public Sub SelectedPageTabItem(ByVal eKey As String)
        With ManyPage
            ' IndexOfKey gives -1 when no tab carries that key.
            .SelectedIndex = .TabPages.IndexOfKey(eKey)
        End With
    End Sub
    '双击关闭标签
    Private Sub ManyPage_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim eTabControl As TabControl = sender
        Call SysFrm.FrmClose(eTabControl.SelectedTab.Name, checkTypeEnum.Tag)
    End Sub

    '窗体集中管理
    Private Sub ManyPage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Dim eTabControl As TabControl = sender
        ' After the last tab is removed TabCount is 0, so SelectedTab is not used. Resume Next
        ' ignores any error raised while bringing the form forward.
        If eTabControl.TabCount > 0 Then
            SysFrm.FrmBringToFront(eTabControl.SelectedTab.Name, checkTypeEnum.Tag)
        End If
    End Sub

    Private Sub DataSpace_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        sysnet.FormEffect(Me, "out", SoftLocationSetting.FrmEffect)
    End Sub

    Private Sub AccTypeUpdSpace_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        '设置窗体容器
        Me.MdiParent = sFrame
        ' Puts the tab strip into ManyPageBox before this form registers its own tab with sFrame.
        Call CreatManyPage()
        '添加菜单窗体进管理
        sFrame.AddPageTabItem(Me.Tag, Me.Text)
        '窗体加载效果 
        sysnet.FormEffect(Me, "in", SoftLocationSetting.FrmEffect)
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        '删除进管理
        sFrame.DelPageTabItem(Me.Tag)
    End Sub

    Private Sub ManyPageBox_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ManyPageBox.Paint
        With ManyPage
            ' Keeps the tab strip as wide as the box on every repaint. sender is ManyPageBox and
            ' is accessed late-bound.
            .Width = sender.ClientSize.Width
        End With
    End Sub
End Class
