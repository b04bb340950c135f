''' <summary>
''' Edits one bank account row chosen by the key the parent passes in. Form_Load shows that key,
''' adds a tab for this form on SpaceFrm and applies captions and fonts. FrmLoad reads the row for
''' this key and the logged-in user, and decrypts three fields when the row's IsSSE flag is 1.
''' btnSave_Click checks the title, encrypts the same three fields according to the user's sseOpen
''' setting, writes the row and logs the change. Closing removes the tab and lowers SpaceFrm's child
''' count. AccBankKey and SpaceFrm must be set before the form loads.
''' </summary>
Public Class AccBankUpd
    '窗体全局变量定义：必需变量
    Friend AccBankKey As String '父窗体过来的的参数：为了修改它是谁(不可变更)
    Friend FFrmObj As Object '父窗体的对象
    '窗体全局变量定义：非必需可根据需求更改名字
    Friend SpaceFrm As Object '父窗体：主窗体
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '窗体代码
        txtdataKey.Text = AccBankKey
        '窗体按钮
        SpaceFrm.AddPageTabItem(Me.Tag, Me.Text)
        SpaceFrm.SelectedPageTabItem(Me.Tag)
        LoadFrmLanguage()

    End Sub
    ''' <summary>
    ''' Each label takes its caption from a language path, and SetObjFontGUI applies the font for
    ''' that same path; the paired text boxes only get the font, so their content is untouched.
    ''' </summary>
    Public Sub LoadFrmLanguage() '加载窗体
        '窗体标题
        'formBase
        Me.GroupBoxBase.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formBase")
        SysLanguageNet.SetObjFontGUI(Me.GroupBoxBase, "/Root/sPbcOpn/FrmCry/formBase")
        'formEnc
        Me.GroupBoxAes.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formEnc")
        SysLanguageNet.SetObjFontGUI(Me.GroupBoxAes, "/Root/sPbcOpn/FrmCry/formEnc")
        'formD
        Me.LabelsseColumn.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formD")
        SysLanguageNet.SetObjFontGUI(Me.LabelsseColumn, "/Root/sPbcOpn/FrmCry/formD")
        SysLanguageNet.SetObjFontGUI(Me.txtsseColumn, "/Root/sPbcOpn/FrmCry/formD")

        Me.btnSave.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post")
        SysLanguageNet.SetObjFontGUI(Me.btnSave, "/Root/sPbcOpn/FrmCry/Save.Post")

        Me.btnExit.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Exit")
        SysLanguageNet.SetObjFontGUI(Me.btnExit, "/Root/sPbcOpn/FrmCry/Save.Exit")

        '数据项目
        Me.LabelKey.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBank/Form/SNo")
        SysLanguageNet.SetObjFontGUI(Me.LabelKey, "/Root/sFrm/AccBank/Form/SNo")
        SysLanguageNet.SetObjFontGUI(Me.txtdataKey, "/Root/sFrm/AccBank/Form/SNo")
        Me.LabelTitle.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBank/Form/Title")
        SysLanguageNet.SetObjFontGUI(Me.LabelTitle, "/Root/sFrm/AccBank/Form/Title")
        SysLanguageNet.SetObjFontGUI(Me.txtTitle, "/Root/sFrm/AccBank/Form/Title")
        Me.LabelRemark.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBank/Form/Remark")
        SysLanguageNet.SetObjFontGUI(Me.LabelRemark, "/Root/sFrm/AccBank/Form/Remark")
        SysLanguageNet.SetObjFontGUI(Me.txtRemark, "/Root/sFrm/AccBank/Form/Remark")

        Me.LabelBankSNo.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBank/Form/BankSNo")
        SysLanguageNet.SetObjFontGUI(Me.LabelBankSNo, "/Root/sFrm/AccBank/Form/BankSNo")
        SysLanguageNet.SetObjFontGUI(Me.txtBankSNo, "/Root/sFrm/AccBank/Form/BankSNo")
        Me.LabelBankAddress.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBank/Form/BankAddress")
        SysLanguageNet.SetObjFontGUI(Me.LabelBankAddress, "/Root/sFrm/AccBank/Form/BankAddress")
        SysLanguageNet.SetObjFontGUI(Me.txtBankAddress, "/Root/sFrm/AccBank/Form/BankAddress")

    End Sub
    ''' <summary>
    ''' BitValue turns the shared child counter into a number before it is decremented. For example,
    ''' with one child open the count drops from 1 to 0, and SpaceFrm itself closes.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        With SpaceFrm
            .DelPageTabItem(Me.Tag)
            .SpaceChildFrmNum = SysPublic.BitValue(.SpaceChildFrmNum) - 1
            If .SpaceChildFrmNum <= 0 Then .Close()
        End With
    End Sub

    ''' <summary>
    ''' Returns True only when the query gives back an array; with no matching row the function
    ''' value stays at its default, False, and no field is filled.
    ''' </summary>
    Public Function FrmLoad() As Boolean
        Dim sSql, strField As String
        Dim InitArr() As String

        ' InitArr keeps the column order of this list, and ArrIndex finds a column's position by
        ' name, so Rs is read as Rs(column, row), here always row 0.
        strField = "Id,RowGUID,BankKey,PassID,Status,Title,sMoney,zMoney,BankSNo,BankAddress,IsSSE,sseColumn,Remark,AddTime,LastTime"
        InitArr = Split(strField, ",")
        '----------------------------------------------
        Dim Rs As Object
        '----------------------------------------------
        sSql = "Select " & strField & " From AccBank Where BankKey='" & SysPublic.SafeRequest(AccBankKey, 1, 0) & "'" & " And PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' "
        Rs = ConnMod.GetRsRows(sSql)
        If IsArray(Rs) Then
            Me.txtdataKey.Text = Rs(SysPublic.ArrIndex(InitArr, "BankKey"), 0)
            Me.txtTitle.Text = Rs(SysPublic.ArrIndex(InitArr, "Title"), 0)
            txtRemark.Text = SysPublic.ClearNullValue(Rs(SysPublic.ArrIndex(InitArr, "Remark"), 0))

            Dim IsSSE As Integer = SysPublic.BitValue(Rs(SysPublic.ArrIndex(InitArr, "IsSSE"), 0).ToString)
            Dim BankSNo As String = SysPublic.ClearNullValue(Rs(SysPublic.ArrIndex(InitArr, "BankSNo"), 0))
            Dim BankAddress As String = SysPublic.ClearNullValue(Rs(SysPublic.ArrIndex(InitArr, "BankAddress"), 0))
            Dim sseColumn As String = SysPublic.ClearNullValue(Rs(SysPublic.ArrIndex(InitArr, "sseColumn"), 0))
            ' A flag of 1 means the stored values were encrypted with the user's key. If
            ' checkDataSeeKey fails, the form closes and FrmLoad returns False before any
            ' decryption.
            If IsSSE = 1 Then
                If MainMod.checkDataSeeKey() = False Then
                    Me.Close()
                    Exit Function
                End If
                txtBankSNo.Text = SysPublic.FilterStrNull(SysSecret.DeStrKey(256, 256, LoginUser.sseKey, BankSNo), True, False)
                txtBankAddress.Text = SysPublic.FilterStrNull(SysSecret.DeStrKey(256, 256, LoginUser.sseKey, BankAddress), True, False)
                txtsseColumn.Text = SysPublic.FilterStrNull(SysSecret.DeStrKey(256, 256, LoginUser.sseKey, sseColumn), True, False)
            Else
                ' Unencrypted rows are shown exactly as stored.
                txtBankSNo.Text = BankSNo
                txtBankAddress.Text = BankAddress
                txtsseColumn.Text = sseColumn
            End If

            ' The status text is the caption followed by the raw stored time value.
            Me.ToolStripStatusAddTime.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/sData/Add.Time") & Rs(SysPublic.ArrIndex(InitArr, "AddTime"), 0)
            SysLanguageNet.SetObjFontGUI(Me.ToolStripStatusAddTime, "/Root/sPbcOpn/sData/Add.Time")
            Me.ToolStripStatusUpdTime.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/sData/Last.LastTime") & Rs(SysPublic.ArrIndex(InitArr, "LastTime"), 0)
            SysLanguageNet.SetObjFontGUI(Me.ToolStripStatusUpdTime, "/Root/sPbcOpn/sData/Last.LastTime")
            FrmLoad = True
        End If
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim sSql, strdataKey, strTitle, strRemark As String '基本信息
        Dim BankSNo As String
        Dim BankAddress As String
        Dim sseColumn As String
        '----------------------------------------------
        strdataKey = Trim(SysPublic.SafeRequest(Me.txtdataKey.Text, 1, 0))
        strTitle = Trim(SysPublic.SafeRequest(Me.txtTitle.Text, 1, 0))
        strRemark = Trim(SysPublic.SafeRequest(Me.txtRemark.Text, 1, 1))
        ' BankSNo and BankAddress are not trimmed, unlike the other inputs.
        BankSNo = SysPublic.SafeRequest(txtBankSNo.Text, 1, 0)
        BankAddress = SysPublic.SafeRequest(txtBankAddress.Text, 1, 0)
        sseColumn = Trim(SysPublic.SafeRequest(txtsseColumn.Text, 1, 0))
        '----------------------------------------------
        If SysPublic.IsBlank(strTitle) Then
            MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccBank/Msg/Form.Err.1"), MsgBoxStyle.OkOnly, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccBank/Msg/Form.Err.1"))
            txtTitle.Focus()
            Exit Sub
        End If
        ' The same sseOpen value is written to IsSSE below, so FrmLoad later decrypts only rows
        ' saved while it was 1.
        BankSNo = SysSecret.EnData(LoginUser.sseOpen, 256, 256, LoginUser.sseKey, BankSNo)
        BankAddress = SysSecret.EnData(LoginUser.sseOpen, 256, 256, LoginUser.sseKey, BankAddress)
        sseColumn = SysSecret.EnData(LoginUser.sseOpen, 256, 256, LoginUser.sseKey, sseColumn)

        ' The Where clause limits the update to the current user's PassId and the key shown in
        ' txtdataKey. LastTime gets Now() converted to text with the current culture.
        sSql = "Update AccBank Set Title='" & strTitle & "',IsSSE=" & LoginUser.sseOpen & ",BankSNo='" & BankSNo & "',BankAddress='" & BankAddress & "',sseColumn='" & sseColumn & "',Remark='" & strRemark & "',LastTime='" & Now() & "'" _
                & " Where PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' And BankKey ='" & strdataKey & "'"
        ' A nonzero result counts as success. On zero the error message is shown and the form
        ' stays open, so the user can try again.
        If ConnMod.PostRsRows(sSql) <> 0 Then
            MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccBank/Msg/Save.Ok.Upd"), MsgBoxStyle.OkOnly, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccBank/Msg/Save.Ok.Upd"))
            Me.Close()
            ' The log entry is written after Me.Close, using the values captured before the form
            ' closed.
            ConnMod.LogSaveData("Acc.Bank.Update", strTitle, strdataKey, strRemark)
        Else
            MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccBank/Msg/Save.Err"), MsgBoxStyle.OkOnly, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccBank/Msg/Save.Err"))
        End If
    End Sub

    ''' <summary>
    ''' Closing here also runs Form_Closing, which removes the tab and updates the child count.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

End Class
