' Click handlers for the menus and status bar of the MDI parent form sFrame. The backup and
' account-box-clear handlers open their forms as MDI children, and the clear handler first
' requires a password check and keeps only one tagged window open.
Imports WelmeFen.SysLanguageNet
Imports WelmeFen.SysEncryptionNet
Imports WelmeFen.SysPublicMod
Imports CyteVelSysPublicNet
Imports System.Drawing
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.Reporting.WinForms

Partial Public Class sFrame
    Inherits System.Windows.Forms.Form

#Region " - - - - 菜单 - - - - "

#Region "- - System"

#Region "- - 数据"

    Private Sub HeadMenuSafeBackup_Click(sender As Object, e As EventArgs) Handles HeadMenuSafeBackup.Click
        ' My.Forms returns the default instance, so repeated clicks show the same Backup form
        ' instead of a new copy.
        Dim frm As Backup = My.Forms.Backup
        frm.MdiParent = Me
        frm.Show()
        frm.Focus()
        frm = Nothing
    End Sub

#End Region

#Region "- - 维护"

    Private Sub HeadMenuAccBoxClear_Click(sender As Object, e As EventArgs) Handles HeadMenuAccBoxClear.Click
        ' Nothing opens when CheckLoginPwd(False) returns False.
        If CheckLoginPwd(False) = False Then Exit Sub

        Dim tag As String = "Frm_AccBoxClear"
        ' The Tag string identifies the open window, so a second click brings that window forward
        ' instead of opening another.
        If Not SysFrm.FrmIsOpen(tag, FormClass.checkTypeEnum.Tag) Then
            Dim frm As New AccBoxClear
            With frm
                .Text = GetLanguageData("Caption", "/Root/sFrm/AccBoxClear")
                .Tag = tag
                .MdiParent = Me
                .Show()
                .loadListView()
            End With
        Else
            SysFrm.FrmBringToFront(tag, FormClass.checkTypeEnum.Tag)
        End If
    End Sub

#End Region

#End Region

#End Region

#Region " - - - - 状态栏 - - - - "

    Private Sub ToolStripStatusWaring_Click(sender As Object, e As EventArgs) Handles ToolStripStatusWaring.Click
        AccWaringBin("UserAcc")
    End Sub

#End Region

End Class
