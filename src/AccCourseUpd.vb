Imports WelmeFen.SysLanguageNet
Imports WelmeFen.Settings

''' <summary>
''' Edit form for one AccCourse record, identified by cueKey, that runs inside a tabbed host form
''' (SpaceFrm) and updates a node in the tree held by FFrmObj after a successful save.
''' </summary>
Public Class AccCourseUpd
    ''' <summary>
    ''' Record key that the caller sets before the form loads; Form_Load copies it into
    ''' txtAccBoxKey, and FrmLoad uses it to pick the row.
    ''' </summary>
    Friend cueKey As String
    ''' <summary>
    ''' FFrmObj is used as a tree whose node for the saved key gets the new title; SpaceFrm is the
    ''' host that owns the page tabs and the count of open child forms.
    ''' </summary>
    Friend FFrmObj, SpaceFrm
    Private Sub Form_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        '/Forms事务逻辑处理****************************************************************************
        txtAccBoxKey.Text = cueKey

        ' Me.Tag is the tab key, and Form_Closing removes the tab with the same Tag, so the Tag
        ' must not change while the form is open.
        SpaceFrm.AddPageTabItem(Me.Tag, Me.Text)
        SpaceFrm.SelectedPageTabItem(Me.Tag)
        '*************************************************************************************************
        LoadFrmLanguage()
    End Sub


    '载入语言包
    Public Sub LoadFrmLanguage()
        ' Each label and group box takes its caption and font from the same language path, while
        ' its paired text box takes only the font, so a label and its input share one style.
        GroupBoxBase.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formBase")
        SetObjFontGUI(GroupBoxBase, "/Root/sPbcOpn/FrmCry/formBase")

        GroupBoxAes.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formEnc")
        SetObjFontGUI(GroupBoxAes, "/Root/sPbcOpn/FrmCry/formEnc")

        LabelsseColumn.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formD")
        SetObjFontGUI(LabelsseColumn, "/Root/sPbcOpn/FrmCry/formD")

        SetObjFontGUI(txtsseColumn, "/Root/sPbcOpn/FrmCry/formD")

        btnSave.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post")
        SetObjFontGUI(btnSave, "/Root/sPbcOpn/FrmCry/Save.Post")

        btnExit.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Exit")
        SetObjFontGUI(btnExit, "/Root/sPbcOpn/FrmCry/Save.Exit")

        LabelKey.Text = GetLanguageData("Caption", "/Root/sFrm/AccCue/Form/SNo")
        SetObjFontGUI(LabelKey, "/Root/sFrm/AccCue/Form/SNo")

        SetObjFontGUI(txtAccBoxKey, "/Root/sFrm/AccCue/Form/SNo")

        LabelFKey.Text = GetLanguageData("Caption", "/Root/sFrm/AccCue/Form/FSNo")
        SetObjFontGUI(LabelFKey, "/Root/sFrm/AccCue/Form/FSNo")

        SetObjFontGUI(txtFKey, "/Root/sFrm/AccCue/Form/FSNo")

        LabelTitle.Text = GetLanguageData("Caption", "/Root/sFrm/AccCue/Form/title")
        SetObjFontGUI(LabelTitle, "/Root/sFrm/AccCue/Form/title")

        SetObjFontGUI(txtTitle, "/Root/sFrm/AccCue/Form/title")

        LabelRemark.Text = GetLanguageData("Caption", "/Root/sFrm/AccCue/Form/remark")
        SetObjFontGUI(LabelRemark, "/Root/sFrm/AccCue/Form/remark")

        SetObjFontGUI(txtRemark, "/Root/sFrm/AccCue/Form/remark")
        '加载多语言项**************************************************************
    End Sub

    '数据加载
    Public Function FrmLoad() As Boolean
        Dim sSQL As String
        Dim sData(), FcueKey As String, oRows As Object, Layer As Integer, sseColumn As String

        ' The same list is both selected and split into sData, so ArrIndex finds a column by name;
        ' for example, "FcueKey" is at index 4, and a column added here is found without other
        ' changes.
        Dim sFields As String = "Id,RowGUID,PassID,cueKey,FcueKey,Layer," & _
                                           "Title,Remark,IsSSE,sseColumn,AddTime,LastTime"
        sData = Split(sFields, ",")

        FcueKey = ""
        ' Only a row owned by the logged-in user's PassID and matching cueKey is read.
        sSQL = "Select " & sFields & " From AccCourse Where PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' And cueKey='" & SysPublic.SafeRequest(cueKey, 1, 0) & "'  "
        oRows = GetRsRows(sSQL)
        ' With no row, FrmLoad keeps its default False and the fields stay empty, but the parent
        ' list below is still filled.
        If IsArray(oRows) Then
            ' oRows is indexed as (column, row), so index 0 in the second position is the first
            ' and only row used.
            FcueKey = SysPublic.ClearNullValue(oRows(SysPublic.ArrIndex(sData, "FcueKey"), 0))
            txtTitle.Text = oRows(SysPublic.ArrIndex(sData, "Title"), 0)
            txtRemark.Text = SysPublic.ClearNullValue(oRows(SysPublic.ArrIndex(sData, "Remark"), 0))
            Layer = SysPublic.BitValue(oRows(SysPublic.ArrIndex(sData, "IsSSE"), 0).ToString)

            sseColumn = SysPublic.ClearNullValue(oRows(SysPublic.ArrIndex(sData, "sseColumn"), 0))
            '0:不使用，1：使用
            If Layer = 1 And Not SysPublic.IsBlank(sseColumn) Then
                '判断授权Key值
                If checkDataSeeKey() = False Then
                    ' If the key check fails, the form closes and FrmLoad returns False before the
                    ' parent list is built.
                    Close()
                    Exit Function
                End If

                ' Decryption is done only when IsSSE is 1 and the stored column is not blank;
                ' otherwise the stored text is shown as it is.
                txtsseColumn.Text = SysPublic.FilterStrNull(SysSecret.DeStrKey(256, 256, LoginUser.sseKey, sseColumn), True, False)
            Else
                txtsseColumn.Text = sseColumn
            End If

            ToolStripStatusAddTime.Text = GetLanguageData("Caption", "/Root/sPbcOpn/sData/Add.Time") & oRows(SysPublic.ArrIndex(sData, "AddTime"), 0)
            SetObjFontGUI(ToolStripStatusAddTime, "/Root/sPbcOpn/sData/Add.Time")

            ToolStripStatusUpdTime.Text = GetLanguageData("Caption", "/Root/sPbcOpn/sData/Last.LastTime") & oRows(SysPublic.ArrIndex(sData, "LastTime"), 0)
            SetObjFontGUI(ToolStripStatusUpdTime, "/Root/sPbcOpn/sData/Last.LastTime")

            FrmLoad = True
        End If

        ' The root entry has value "root" and tag 0, and LoadCueTree adds the other entries after
        ' it.
        txtFKey.Items.Add(New GwItem(GetLanguageData("t", "/Root/sPbcOpn/sData/Root"), "root", 0, "", ""))
        AccCourseAdd.LoadCueTree("root", txtFKey)
        Dim i As Integer
        With txtFKey
            For i = 0 To .Items.Count - 1
                ' The parent is chosen by matching each item's value to FcueKey; if nothing
                ' matches, no parent is selected.
                If .Items(i).value = FcueKey Then
                    .SelectedIndex = i
                    Exit For
                End If
            Next
        End With
    End Function

    Private Sub Form_Closing(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        '/Forms事务逻辑处理****************************************************************************
        SpaceFrm.DelPageTabItem(Me.Tag)
        ' The open-child count is decremented, and the host closes once it reaches zero or below.
        SpaceFrm.SpaceChildFrmNum = SysPublic.BitValue(SpaceFrm.SpaceChildFrmNum) - 1
        If SpaceFrm.SpaceChildFrmNum <= 0 Then
            SpaceFrm.Close()
        End If
        '*************************************************************************************************
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Dim sKey As String, sFcueKey As Object, sTitle As String, sRemark, sSSEStr As String, sLayer
        Dim FFrmTreeNode() As TreeNode, item As GwItem
        ' A parent must be chosen before saving; a blank parent box stops the save with a message.
        If Not SysPublic.IsBlank(txtFKey.Text) Then
            item = TryCast(txtFKey.Items(txtFKey.SelectedIndex), GwItem)
            If item IsNot Nothing Then
                sFcueKey = item.value
                ' Layer is one deeper than the parent's tag; for example, the root item with tag 0
                ' gives Layer 1.
                sLayer = item.tag + 1
            End If
        Else
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccCue/Msg/Form.Err.3"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccCue/Msg/Form.Err.3"))
            Exit Sub
        End If

        ' The key is taken from txtAccBoxKey rather than cueKey, so the Where clause uses whatever
        ' that box holds.
        sKey = Trim(SysPublic.SafeRequest(txtAccBoxKey.Text, 1, 0))
        sTitle = Trim(SysPublic.SafeRequest(txtTitle.Text, 1, 0))
        sRemark = Trim(SysPublic.SafeRequest(txtRemark.Text, 1, 1))
        sSSEStr = Trim(SysPublic.SafeRequest(txtsseColumn.Text, 1, 0))
        If SysPublic.IsBlank(sTitle) Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccCue/Msg/Form.Err.4"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccCue/Msg/Form.Err.4"))
            txtTitle.Focus()
            Exit Sub
        End If

        ' IsSSE is stored as LoginUser.sseOpen next to the value from EnData, and FrmLoad later
        ' uses that flag to decide whether to decrypt.
        Dim sSecretKey As String = SysSecret.EnData(LoginUser.sseOpen, 256, 256, LoginUser.sseKey, sSSEStr)
        ' A non-zero return from PostRsRows is treated as success; zero shows the save error and
        ' leaves the form open.
        If PostRsRows("Update AccCourse Set FcueKey='" & SysPublic.SafeRequest(sFcueKey, 1, 0) & "',Layer=" & sLayer & ",Title='" & sTitle & "',Remark='" & sRemark & "',IsSSE=" & LoginUser.sseOpen & ",sseColumn='" & sSecretKey & "',LastTime='" & Now & "' Where PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' And cueKey='" & sKey & "'") <> 0 Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccCue/Msg/Save.Ok.Upd"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccCue/Msg/Save.Ok.Upd"))
            ' The tree is searched through all levels for nodes named sKey, and the first match
            ' gets the new title.
            FFrmTreeNode = FFrmObj.Nodes.Find(sKey, True)
            FFrmTreeNode(0).Text = sTitle
            Me.Close()

            ' The update is logged after the form is closed.
            LogSaveData("Acc.Course.Update", sTitle, sKey, sRemark)
        Else
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccCue/Msg/Save.Err"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccCue/Msg/Save.Err"))
        End If
    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        ' Closing runs Form_Closing, which removes the tab and updates the host's child count.
        Me.Close()
    End Sub
End Class
