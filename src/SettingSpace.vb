' Hosts configuration child forms inside the PictureBoxFrm panel and keeps a tab strip, built on
' load, for switching between them. AccWorkSpace opens a child form for a key, or brings it
' forward if a form with that tag is already open. The tab strip links to these forms only by
' name: selecting a tab brings forward the form whose Tag equals the tab's key. Each embedded
' child receives a reference to this form through SpaceFrm.
Imports System.Windows.Forms

Public Class SettingSpace
    Public SpaceChildFrmNum As Integer
    Dim ConfigPage As New TabControl
#Region "窗体方法"
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = GetLanguageData("Caption", "/Root/sFrm/Setting.Space")
        ' Builds the tab strip and attaches its selection handler; Load runs once per form, so the
        ' handler is attached only once.
        CreatConfigPage()
        SysNet.FormEffect(Me, "in", Settings.SoftLocationSetting.FrmEffect)
    End Sub
    Private Sub ConfigSpace_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SysNet.FormEffect(Me, "out", Settings.SoftLocationSetting.FrmEffect)
    End Sub
#End Region
    Sub CreatConfigPage()
        With ConfigPage
            .Width = ConfigPageBox.Width
            .Location = New Point(0, 4)
            AddHandler .SelectedIndexChanged, AddressOf ConfigPage_SelectedIndexChanged
        End With
        ConfigPageBox.Controls.Add(ConfigPage)
    End Sub
    Sub AddPageTabItem(eKey As String, eTitle As String)
        With ConfigPage
            .TabPages.Add(eKey, eTitle)
        End With
    End Sub
    Sub SelectedPageTabItem(eKey As String)
        ' IndexOfKey returns -1 when no tab has this key.
        ConfigPage.SelectedIndex = ConfigPage.TabPages.IndexOfKey(eKey)
    End Sub
    Sub DelPageTabItem(eKey As String)
        With ConfigPage
            .TabPages.RemoveByKey(eKey)
            ' Hides the strip once the last tab is removed; AddPageTabItem never sets Visible back
            ' to True.
            If .TabCount > 0 Then
                .Visible = True
            Else
                .Visible = False
            End If
        End With
    End Sub
    Private Sub ConfigPage_SelectedIndexChanged(sender As Object, e As EventArgs)
        On Error Resume Next
        Dim mTabCtl As TabControl = sender
        If mTabCtl.TabCount > 0 Then
            ' The selected tab's Name is its key, which is matched against form Tags, so a tab key
            ' must equal a child's tag, such as Frm_SysOther.
            SysFrm.FrmBringToFront(mTabCtl.SelectedTab.Name, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag)
        End If
    End Sub
    Sub AccWorkSpace(eKey As String)
        Dim FrmTag As String, FrmTitle As String
        ' Both sides are lowercased, so "SYSOTHER" also opens SysOther; unknown keys do nothing.
        Select Case LCase(eKey)
            Case LCase("SysOther")
                FrmTag = "Frm_SysOther"
                ' Checking by tag means a repeat call brings the open form forward instead of
                ' creating a second copy.
                If Not SysFrm.FrmIsOpen(FrmTag, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag) Then
                    Dim ChildForm As New SysOther
                    With ChildForm
                        ' A form must not be top-level before it is added to another control's
                        ' Controls; Dock Fill sizes it to PictureBoxFrm, and border style 0 is
                        ' None.
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .FormBorderStyle = 0
                        .Text = GetLanguageData("Caption", "/Root/sFrm/Config.SysOther")
                        .Tag = FrmTag
                        .toSpace = 1
                        .SpaceFrm = Me
                        PictureBoxFrm.Controls.Add(ChildForm)
                        .Show()
                        .BringToFront()
                    End With
                Else
                    SysFrm.FrmBringToFront(FrmTag, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag)
                End If
            Case LCase("myDataBase")
                FrmTag = "Frm_myDataBase"
                ' Same embedding steps as SysOther, with TopMost also cleared.
                If Not SysFrm.FrmIsOpen(FrmTag, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag) Then
                    Dim ChildForm As New myDataBase
                    With ChildForm
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .FormBorderStyle = 0
                        .Text = GetLanguageData("Caption", "/Root/sFrm/Config.DataBase")
                        .Tag = FrmTag
                        .toSpace = 1
                        .TopMost = False
                        .SpaceFrm = Me
                        PictureBoxFrm.Controls.Add(ChildForm)
                        .Show()
                        .BringToFront()
                    End With
                Else
                    SysFrm.FrmBringToFront(FrmTag, CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag)
                End If
        End Select
    End Sub
End Class
