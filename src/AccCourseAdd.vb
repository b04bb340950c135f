Imports CyteVelSysPublicNet

''' <summary>
''' Form for adding one course under a chosen parent course; FromObj and sltKeyFrom are set by the
''' opener before the form loads.
''' </summary>
Public Class AccCourseAdd
    ''' <summary>
    ''' Late-bound object whose Nodes collection is updated after a successful save, so the opener's
    ''' tree shows the new course without reloading.
    ''' </summary>
    Friend FromObj As Object
    ''' <summary>
    ''' Parent key to preselect in the combo; if no item's value matches it, nothing is selected.
    ''' </summary>
    Friend sltKeyFrom As String = ""

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim li As Integer

        ' Registers this form as a page tab keyed by its Tag; Form_Closing removes the same key.
        sFrame.AddPageTabItem(Tag, Me.Text)

        ' The root entry is added first, so LoadCueTree's depth-first appends place every course
        ' below it, each one directly followed by its own children.
        Call txtFKey.Items.Add(New GwItem(GetLanguageData("t", "/Root/sPbcOpn/sData/Root"), "root", 0, "", ""))
        LoadCueTree("root", txtFKey)
        txtFKey.Refresh()

        With txtFKey
            For li = 0 To .Items.Count - 1
                ' Stops at the first item whose value equals sltKeyFrom.
                If .Items(li).value = sltKeyFrom Then
                    .SelectedIndex = li
                    Exit For
                End If
            Next li
        End With

        Call LoadFrmLanguage()
    End Sub

    Public Sub LoadFrmLanguage()
        '加载界面的多语言设置

        GroupBoxBase.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formBase")
        Call SetObjFontGUI(GroupBoxBase, "/Root/sPbcOpn/FrmCry/formBase")
        GroupBoxAes.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formEnc")
        Call SetObjFontGUI(GroupBoxAes, "/Root/sPbcOpn/FrmCry/formEnc")

        LabelsseColumn.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formD")
        Call SetObjFontGUI(LabelsseColumn, "/Root/sPbcOpn/FrmCry/formD")
        Call SetObjFontGUI(txtsseColumn, "/Root/sPbcOpn/FrmCry/formD")

        btnSave.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post")
        Call SetObjFontGUI(btnSave, "/Root/sPbcOpn/FrmCry/Save.Post")
        btnExit.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Exit")
        Call SetObjFontGUI(btnExit, "/Root/sPbcOpn/FrmCry/Save.Exit")

        LabelFKey.Text = GetLanguageData("Caption", "/Root/sFrm/AccCue/Form/FSNo")
        Call SetObjFontGUI(LabelFKey, "/Root/sFrm/AccCue/Form/FSNo")
        Call SetObjFontGUI(txtFKey, "/Root/sFrm/AccCue/Form/FSNo")
        LabelTitle.Text = GetLanguageData("Caption", "/Root/sFrm/AccCue/Form/title")
        Call SetObjFontGUI(LabelTitle, "/Root/sFrm/AccCue/Form/title")
        Call SetObjFontGUI(txtTitle, "/Root/sFrm/AccCue/Form/title")
        LabelRemark.Text = GetLanguageData("Caption", "/Root/sFrm/AccCue/Form/remark")
        Call SetObjFontGUI(LabelRemark, "/Root/sFrm/AccCue/Form/remark")
        Call SetObjFontGUI(txtRemark, "/Root/sFrm/AccCue/Form/remark")
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Call sFrame.DelPageTabItem(Tag)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnSave.Click
        Dim CueKey As String, FKey As Object, Title As String, Remark As String, sseColumn As String
        Dim Layer As Object
        Dim iRet As String, ArrCue As TreeNode()
        Dim NewNode As TreeNode
        Dim GwObj As GwItem

        ' The parent comes from the selected item's value and tag, which btnSave_Click reads as
        ' the parent key and the parent's layer.
        If Not SysPublicMod.SysPublic.IsBlank(txtFKey.Text) Then
            GwObj = TryCast(txtFKey.Items(txtFKey.SelectedIndex), GwItem)
            If Not GwObj Is Nothing Then
                FKey = GwObj.value
                ' A child sits one layer below its parent, so a parent at layer 2 gives Layer 3.
                Layer = GwObj.tag + 1
            End If
        Else
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccCue/Msg/Form.Err.3"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccCue/Msg/Form.Err.3"))
            Exit Sub
        End If

        Title = SysPublicMod.SysPublic.SafeRequest(txtTitle.Text, 1, 0)
        Remark = SysPublicMod.SysPublic.SafeRequest(txtRemark.Text, 1, 1)
        sseColumn = SysPublicMod.SysPublic.SafeRequest(txtsseColumn.Text, 1, 0)
        If SysPublicMod.SysPublic.IsBlank(Title) Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccCue/Msg/Form.Err.4"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccCue/Msg/Form.Err.4"))
            txtTitle.Focus()
            Exit Sub
        End If

        ' The sseColumn text is encrypted with the login user's settings before storage, and
        ' sseOpen itself is written to IsSSE.
        iRet = SysNetMod.SysSecret.EnData(Settings.LoginUser.sseOpen, 256, 256, Settings.LoginUser.sseKey, sseColumn)
        ' The generated key is stored as cueKey and also used as the new tree node's Name, which
        ' is what Nodes.Find matches when children are added under it later.
        CueKey = SysPublic.AutoZmStr(3) & SysPublic.guidToKey(9, 19) & SysPublic.Auto0ToNumbStr(9) & SysPublic.Auto0ToNumbStr(9)
        ' A non-zero result from PostRsRows is treated as a successful insert; zero shows the save
        ' error and leaves the form open.
        If PostRsRows("Insert Into " _
                & "AccCourse (RowGUID,PassID,cueKey,FcueKey,Layer,Title,Remark,IsSSE,sseColumn,LastTime)" _
                & "Values('" & SysPublic.getGUID() & "','" & Settings.LoginUser.PassID & "','" _
                & CueKey & "','" _
                & FKey & "', " _
                & Layer & " ,'" _
                & Title & "','" _
                & Remark & "'," _
                & Settings.LoginUser.sseOpen & ",'" _
                & iRet & "','" _
                & Now & "')") <> 0 Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccCue/Msg/Save.Ok.Add"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccCue/Msg/Save.Ok.Add"))
            If Not FromObj Is Nothing Then
                With FromObj
                    ' Find with True searches the whole tree for a node whose Name equals the
                    ' parent key.
                    ArrCue = .Nodes.Find(FKey, True)
                    NewNode = New TreeNode
                    With NewNode
                        .Text = Title
                        .Name = CueKey
                        .Tag = Layer
                    End With
                    ' When no node has that name, the new course is added at the top level of the
                    ' tree.
                    If ArrCue.Length = 0 Then .Nodes.Add(NewNode) Else ArrCue(0).Nodes.Add(NewNode)
                End With
            End If
            ' Close runs Form_Closing, which removes the tab; the rest of this method still runs
            ' afterwards, so the log entry is written after the form has closed.
            Call Me.Close()

            Call LogSaveData("Acc.Course.Add", Title, CueKey, Remark)
        Else
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccCue/Msg/Save.Err"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccCue/Msg/Save.Err"))
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnExit.Click
        Call Me.Close()
    End Sub

    ''' <summary>
    ''' Recursively fills eObj with every course under FKey for the login user, depth-first,
    ''' indenting each title by its layer.
    ''' </summary>
    Public Sub LoadCueTree(ByVal FKey As String, ByRef eObj As Object)
        '加载科目树
        Dim strFld As String
        Dim ArrFld As Array
        Dim rsRows As Object, li As Object, cueKey As String, Title As String
        Dim Layer As Long, Str As Object, li2 As Long

        strFld = "cueKey,FcueKey,Layer,Title"
        ArrFld = Split(strFld, ",")
        ' The result is a two-dimensional array with fields in the first dimension and rows in the
        ' second; ArrIndex finds a field's position by name in ArrFld, so strFld fixes that order.
        rsRows = ConnMod.GetRsRows("Select " & strFld & " From AccCourse Where FcueKey='" _
            & SysPublicMod.SysPublic.SafeRequest(FKey, 1, 0) & "' And PassId='" & SysPublicMod.SysPublic.SafeRequest(Settings.LoginUser.PassID, 1, 0) & "'")
        ' A non-array result adds nothing and ends this branch of the recursion.
        If IsArray(rsRows) Then
            For li = 0 To CLng(UBound(rsRows, 2))
                Layer = SysPublic.BitValue(rsRows(SysPublic.ArrIndex(ArrFld, "Layer"), li).ToString)
                cueKey = SysPublic.ClearNullValue(rsRows(SysPublic.ArrIndex(ArrFld, "cueKey"), li))
                Title = SysPublic.ClearNullValue(rsRows(SysPublic.ArrIndex(ArrFld, "Title"), li))
                Str = ""
                For li2 = 1 To Layer
                    Str = Str & "　|"
                Next li2
                ' Top-level courses, fetched with FKey "root", get no prefix at all, whatever
                ' their layer.
                If LCase(FKey) = "root" Then
                    Str = ""
                Else
                    Str = Str & "—"
                End If
                ' The item stores the course key as its value and the layer for btnSave_Click to
                ' read back.
                eObj.Items.Add(New GwItem(Str & Title, cueKey, Layer, "", ""))
                ' Recursing right after each add puts a course's whole subtree directly below it
                ' in the list.
                Call LoadCueTree(cueKey, eObj)
            Next li
        End If
    End Sub
End Class
