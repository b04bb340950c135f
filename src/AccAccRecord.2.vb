Partial Public Class AccAccRecord
    Inherits Form

    '行信息
    Public Sub RowInfo(ByVal sltList As String, ByRef eObj As Object, Optional frmTitle As String = "")
        '选择列表
        If SysPublicMod.SysPublic.IsBlank(sltList) Then Exit Sub
        ' Declared Object, so PictureBox1, SpaceChildFrmNum and SelectedPageTabItem are looked up
        ' at run time.
        Dim thisSpaceFrm As Object
        Dim frmSpaceName As String = "Frm_AccAccRowUpdSpace"
        ' All selected records share one container, found by its Tag name.
        If SysPublicMod.SysFrm.FrmIsOpen(frmSpaceName, CyteVelSysPublicNet.FormClass.checkTypeEnum.tIsName) = False Then
            thisSpaceFrm = New DataSpace
            With thisSpaceFrm
                .Text = SysLanguageNet.GetLanguageData("frmTUpdate", "/Root/sFrm/AccRow")
                .Tag = frmSpaceName
                .Show()
                .BringToFront()
            End With
        Else
            SysPublicMod.SysFrm.FrmBringToFront(frmSpaceName, CyteVelSysPublicNet.FormClass.checkTypeEnum.tIsName)
            thisSpaceFrm = SysPublicMod.SysFrm.FrmFind(frmSpaceName, CyteVelSysPublicNet.FormClass.checkTypeEnum.tIsName)
        End If

        Dim sList As Object = Split(sltList, ",")
        For i As Integer = 0 To UBound(sList)
            Dim frmTag As String = ""
            Dim iValue As String = Trim(SysPublicMod.SysPublic.ClearNullValue(sList(i)))
            ' With no title given, the tab reads "(id)Title", e.g. id 12 titled Rent gives
            ' "(12)Rent". A given title is shared by every selected record.
            If SysPublicMod.SysPublic.IsBlank(frmTitle) Then
                frmTag = "(" & iValue & ")"
                '关联数据表读取
                frmTag &= eObj.Rows(SysPublicMod.MultiColHeader.MultiColHeaderDgvDataToRowIndex(eObj, "id", iValue)).Cells("Title").Value
            Else
                frmTag = frmTitle
            End If
            ' Blank or non-numeric entries open no window.
            If IsNumeric(iValue) Then
                ' The name holds the record id, so a second request for the same id reuses the
                ' open window instead of making a duplicate.
                Dim frmName As String = "Frm_AccAccRowUpd_" & iValue
                If SysPublicMod.SysFrm.FrmIsOpen(frmName, CyteVelSysPublicNet.FormClass.checkTypeEnum.tIsName) = False Then
                    Dim userFrm As New AccAccRowUpd
                    With userFrm
                        ' TopLevel must be False before the form goes into PictureBox1.Controls,
                        ' because Windows Forms refuses to add a top-level form as a child
                        ' control.
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .AccRowID = iValue
                        .Text = frmTag
                        .Tag = frmName
                        .SpaceFrm = thisSpaceFrm
                        .FormBorderStyle = FormBorderStyle.None
                        With thisSpaceFrm
                            .PictureBox1.Controls.Add(userFrm)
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
    Private Sub WorkMenuItemSS_Click(sender As Object, e As EventArgs)
        AccAccRecordmemo("s")
    End Sub
    Private Sub WorkMenuItemSZ_Click(sender As Object, e As EventArgs)
        AccAccRecordmemo("z")
    End Sub
End Class
