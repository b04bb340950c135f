Imports SysPublicMod.SysPublic
Imports SysNetMod.SysSecret
Public Class AccBankAdd

    ''' <summary>
    ''' Runs the whole save: it reads the five inputs, requires a title, passes three fields through
    ''' SysSecret.EnData, builds a new BankKey and inserts one AccBank row.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim cTitle As String = SafeRequest(txtTitle.Text, 1, 0)
        Dim cRemark As String = SafeRequest(txtRemark.Text, 1, 1)
        Dim cBankKey As String
        Dim cBankSNo As String = SafeRequest(txtBankSNo.Text, 1, 0)
        Dim cBankAddress As String = SafeRequest(txtBankAddress.Text, 1, 0)
        Dim cSseColumn As String = SafeRequest(txtsseColumn.Text, 1, 0)

        ' A blank title stops the save before anything is stored, and focus returns to the title
        ' box.
        If IsBlank(cTitle) Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccBank/Msg/Form.Err.1"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccBank/Msg/Form.Err.1"))
            txtTitle.Focus() : Exit Sub
        End If

        ' Bank number, address and the sseColumn text go through EnData with the logged-in user's
        ' sseOpen value and sseKey. That same sseOpen is also written to the IsSSE column. Title
        ' and remark are stored exactly as SafeRequest returned them.
        cBankSNo = CStr(SysSecret.EnData(LoginUser.sseOpen, 256, 256, LoginUser.sseKey, cBankSNo))
        cBankAddress = CStr(SysSecret.EnData(LoginUser.sseOpen, 256, 256, LoginUser.sseKey, cBankAddress))
        cSseColumn = CStr(SysSecret.EnData(LoginUser.sseOpen, 256, 256, LoginUser.sseKey, cSseColumn))

        ' BankKey is made by joining AutoZmStr(3), guidToKey(9, 19) and two separate
        ' Auto0ToNumbStr(9) results in that order.
        cBankKey = CStr(AutoZmStr(3) & guidToKey(9, 19) & Auto0ToNumbStr(9) & Auto0ToNumbStr(9))
        ' Every value is joined into the SQL text. Now() becomes a string through Visual Basic's
        ' current-culture conversion. Any nonzero return from PostRsRows counts as success.
        If PostRsRows("Insert Into AccBank " & _
             "(RowGUID,PassID,BankKey,Title,BankSNo,BankAddress,IsSSE,sseColumn,Remark,LastTime)" & _
             "Values('" & getGUID() & "','" & LoginUser.PassID & "','" & cBankKey & "','" & _
            cTitle & "','" & cBankSNo & "','" & cBankAddress & "'," & LoginUser.sseOpen & ",'" & cSseColumn & "','" & cRemark & "','" & Now() & "')") <> 0 Then
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccBank/Msg/Save.Ok.Add"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccBank/Msg/Save.Ok.Add"))
            ' Clicking the reset button empties the text boxes, but the logging below still works
            ' because the local variables already hold the values.
            resetExit.PerformClick()
            ' The log entry gets the title, the new BankKey and the remark, not the EnData
            ' results.
            LogSaveData("Acc.Bank.Add", cTitle, cBankKey, cRemark)
        Else
            ' On a zero result the inputs stay filled, so the user can try again.
            MsgBox(GetLanguageData("text", "/Root/sFrm/AccBank/Msg/Save.Err"), MsgBoxStyle.OkOnly, GetLanguageData("t", "/Root/sFrm/AccBank/Msg/Save.Err"))
        End If
    End Sub

    ''' <summary>
    ''' Copies the window caption to the status strip, then loads the captions and fonts for the
    ''' current language.
    ''' </summary>
    Private Sub AccTypeAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolStripStatusTitle.Text = Me.Text
        LoadFrmLanguage()
    End Sub

    ''' <summary>
    ''' For each control, the caption comes from its language path. SetObjFontGUI is then called
    ''' with that same path for both the label and its text box, so the pair always shares one
    ''' setting.
    ''' </summary>
    Sub LoadFrmLanguage()
        GroupBoxBase.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formBase")
        SetObjFontGUI(GroupBoxBase, "/Root/sPbcOpn/FrmCry/formBase")
        '
        GroupBoxAes.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formEnc")
        SetObjFontGUI(GroupBoxAes, "/Root/sPbcOpn/FrmCry/formEnc")

        LabelsseColumn.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/formD")
        SetObjFontGUI(LabelsseColumn, "/Root/sPbcOpn/FrmCry/formD")
        SetObjFontGUI(txtsseColumn, "/Root/sPbcOpn/FrmCry/formD")

        btnSave.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post")
        SetObjFontGUI(btnSave, "/Root/sPbcOpn/FrmCry/Save.Post")

        resetExit.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Reset")
        SetObjFontGUI(resetExit, "/Root/sPbcOpn/FrmCry/Save.Reset")

        LabelTitle.Text = GetLanguageData("Caption", "/Root/sFrm/AccBank/Form/Title")
        SetObjFontGUI(LabelTitle, "/Root/sFrm/AccBank/Form/Title")
        SetObjFontGUI(txtTitle, "/Root/sFrm/AccBank/Form/Title")

        LabelRemark.Text = GetLanguageData("Caption", "/Root/sFrm/AccBank/Form/Remark")
        SetObjFontGUI(LabelRemark, "/Root/sFrm/AccBank/Form/Remark")
        SetObjFontGUI(txtRemark, "/Root/sFrm/AccBank/Form/Remark")

        LabelBankSNo.Text = GetLanguageData("Caption", "/Root/sFrm/AccBank/Form/BankSNo")
        SetObjFontGUI(LabelBankSNo, "/Root/sFrm/AccBank/Form/BankSNo")
        SetObjFontGUI(txtBankSNo, "/Root/sFrm/AccBank/Form/BankSNo")

        LabelBankAddress.Text = GetLanguageData("Caption", "/Root/sFrm/AccBank/Form/BankAddress")
        SetObjFontGUI(LabelBankAddress, "/Root/sFrm/AccBank/Form/BankAddress")
        SetObjFontGUI(txtBankAddress, "/Root/sFrm/AccBank/Form/BankAddress")
    End Sub

    ''' <summary>
    ''' Empties all five inputs. Save also calls this after a successful insert.
    ''' </summary>
    Private Sub resetExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles resetExit.Click
        txtTitle.Text = ""
        txtRemark.Text = "" : txtBankSNo.Text = "" : txtBankAddress.Text = "" : txtsseColumn.Text = ""
    End Sub

End Class
