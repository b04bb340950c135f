''' <summary>
''' Lets the user enter one account row of the kind named by AccAccRowType (ys, yz, s or z) and
''' posts it to the database as one batch of SQL statements. On Load, the form copies the lookup
''' lists from the root form, hides the controls that the settings switch off, and localises the
''' captions. FrmLanguage then fills in the type-dependent labels, the date and the selected client.
''' SaveAccRowData reads and validates the fields and builds statements that ensure an AccAcc row,
''' insert the AccAccRecord row, add the amount to the AccAcc and AccBank totals, link memo rows and
''' refresh the current balances. AccBoxKey, AccAccRowType and memoIdArr are read during Load and
''' Save, so they need values before the form is shown.
''' </summary>
Public Class AccAccRowAdd
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Written as BoxKey into AccAcc and AccAccRecord and passed to RowXSpace; together with the
    ''' client id it selects the client's AccAcc row.
    ''' </summary>
    Friend AccBoxKey As String
    Friend AccAccRowType As String '账务{ys 预收款 ; yz 预支款 ; s 收款 ; z 支款} 
    ''' <summary>
    ''' Comma-separated ids of existing AccAccRecord rows. They are shown in txtExp2, and on save
    ''' those rows get their memoSNo set to the new row's SNo. The reset button empties this field.
    ''' </summary>
    Friend memoIdArr As String
    ''' <summary>
    ''' Holds the currently chosen client. userSltReturn copies its PetName, UserID and UnitPrice
    ''' into the form.
    ''' </summary>
    Friend clientUserObj As New clientUserCls

    ''' <summary>
    ''' Must run after LoadFrmLanguage, because it replaces the {$AccRowType} placeholder inside
    ''' captions that LoadFrmLanguage has just loaded. Run in the other order, the replacement would
    ''' be overwritten.
    ''' </summary>
    Public Sub FrmLanguage()
        LinkLabelsubjectKey.Text = SysPublic.ReplaceXY(LinkLabelsubjectKey.Text, "{$AccRowType}", AccRowmTypeTitle(AccAccRowType), 1)
        LinkLabeltxtMoney.Text = SysPublic.ReplaceXY(LinkLabeltxtMoney.Text, "{$AccRowType}", AccRowmTypeTitle(AccAccRowType), 1)
        LinkBankKey.Text = SysPublic.ReplaceXY(LinkBankKey.Text, "{$AccRowType}", AccRowmTypeTitle(AccAccRowType), 1)

        ' The pay type panel is shown only for the actual receipt and payment types s and z. For
        ' any other value neither case matches, and the panel keeps its current visibility.
        Select Case LCase(AccAccRowType)
            Case "ys", "yz"
                PanelPayType.Visible = False
            Case "s", "z"
                PanelPayType.Visible = True
        End Select

        ' The bank selector is shown only for s and z, the same two types for which SaveAccRowData
        ' builds the AccBank update.
        Select Case LCase(AccAccRowType)
            Case "s", "z"
                LinkBankKey.Visible = True
                txtBankKey.Visible = True
            Case Else
                LinkBankKey.Visible = False
                txtBankKey.Visible = False
        End Select

        ' Shows seconds. On save, the value is split into a short date string and a long time
        ' string.
        With txtAccDay
            .Value = Now()
            .Format = DateTimePickerFormat.Custom
            .CustomFormat = "yyyy-MM-dd HH:mm:ss"
        End With
        ' Pre-linked memo ids appear in Exp2, so they are also saved as the record's Exp2 text
        ' unless the user edits them.
        txtExp2.Text = memoIdArr
        ' Pushes whatever client clientUserObj currently holds into the user box, the Exp3 box and
        ' possibly the amount box.
        userSltReturn(clientUserObj)
    End Sub

    ''' <summary>
    ''' Finds the root form from the parent form's handle and fills each combo box from it. The
    ''' subject list also receives AccAccRowType. Me.ParentForm must not be Nothing, or reading its
    ''' Handle throws.
    ''' </summary>
    Public Sub CopyKeyListAll()
        Dim rootObj As Object
        rootObj = SysFrm.FrmFindHandle(Me.ParentForm.Handle)
        With New CopyListCls
            .CopyCueList(rootObj, Me)
            .CopyBookList(rootObj, Me)
            .CopyCnlList(rootObj, Me)
            .CopySubjectList(rootObj, Me, AccAccRowType)
            .CopyHandlerList(rootObj, Me)
            .CopyPayTypeList(rootObj, Me)
            .CopyVoucherList(rootObj, Me)
            .CopyBankList(rootObj, Me)
        End With
    End Sub
    ''' <summary>
    ''' Every field is read first, then money and title are validated, and only then are the SQL
    ''' strings built. Nothing is written until BatchSql runs, so a validation exit leaves the
    ''' database untouched.
    ''' </summary>
    Public Sub SaveAccRowData()
        ' Any runtime error, such as CDec on a non-numeric amount, CLng on a bad memo id or a
        ' failing BatchSql, jumps to L0, which shows one generic save error.
        On Error GoTo L0
        '判断用户

        Dim AddUserbox As String
        AddUserbox = SysPublic.SafeRequest(AccBoxKey, 1, 0)

        Dim AuserTypeStr As String
        AuserTypeStr = SysPublic.SafeRequest(AccAccRowType, 1, 0)
        Dim AccRowSNo As String
        ' The serial number is built by concatenating four generated parts. The same SNo goes into
        ' the record, the memo links, the printout and the log entry.
        AccRowSNo = SysPublic.AutoZmStr(3) & SysPublic.guidToKey(9, 19) & SysPublic.Auto0ToNumbStr(9) & SysPublic.Auto0ToNumbStr(9)

        Dim sqlStr, sqlStrAcc, sqlStrAccUpd, sqlStrRow, memoIdStr, sqlStrmemo As String
        Dim Acc_AddUserid As Integer
        ' The client id comes from the user box's Tag, which userSltReturn sets and reset empties.
        ' A result of 0 skips every AccAcc statement below.
        Acc_AddUserid = SysPublic.BitValue(SysPublic.SafeRequest(CType(txtUserID.Tag, String), 1, 0))
        Dim Acc_AddUserTitle As String
        Acc_AddUserTitle = SysPublic.SafeRequest(txtUserID.Text, 1, 0)
        Dim Acc_DateDay As Date, Acc_Day_S, Acc_Day_L As String
        ' The date and time are stored as two separate text columns, both formatted with the
        ' current culture's short date and long time patterns.
        Acc_DateDay = SysPublic.SafeRequest(txtAccDay.Value, 1, 0)
        Acc_Day_S = Acc_DateDay.ToShortDateString
        Acc_Day_L = Acc_DateDay.ToLongTimeString

        '账本标识
        Dim AccBoxBookSelect As String
        Dim FrmBookSelect As GwItem
        AccBoxBookSelect = ""
        ' Each combo follows the same rule: take the GwItem value of the selected item, and fall
        ' back to the typed text only when that value is blank. For example, an item showing
        ' "Main" with value "B01" stores "B01", while free text "Misc" with no selection stores
        ' "Misc".
        If txtBookKey.SelectedIndex >= 0 Then
            FrmBookSelect = TryCast(txtBookKey.Items(txtBookKey.SelectedIndex), GwItem)
            If FrmBookSelect IsNot Nothing Then AccBoxBookSelect = FrmBookSelect.value
        End If
        AccBoxBookSelect = SysPublic.SafeRequest(IIf(Not SysPublic.IsBlank(AccBoxBookSelect), AccBoxBookSelect, txtBookKey.Text), 1, 0)
        '频道
        Dim AccBoxCnl As String
        Dim FrmCnlSelect As GwItem
        AccBoxCnl = ""
        If txtCnlKey.SelectedIndex >= 0 Then
            FrmCnlSelect = TryCast(txtCnlKey.Items(txtCnlKey.SelectedIndex), GwItem)
            If FrmCnlSelect IsNot Nothing Then AccBoxCnl = FrmCnlSelect.value
        End If
        AccBoxCnl = SysPublic.SafeRequest(IIf(Not SysPublic.IsBlank(AccBoxCnl), AccBoxCnl, txtCnlKey.Text), 1, 0)
        'cue
        Dim cueKey As String
        Dim FrmcueSelect As GwItem
        cueKey = ""
        If txtcueKey.SelectedIndex >= 0 Then
            FrmcueSelect = TryCast(txtcueKey.Items(txtcueKey.SelectedIndex), GwItem)
            If FrmcueSelect IsNot Nothing Then cueKey = FrmcueSelect.value
        End If
        cueKey = SysPublic.SafeRequest(IIf(Not SysPublic.IsBlank(cueKey), cueKey, txtcueKey.Text), 1, 0)
        '科目
        Dim subjectKey As String
        Dim FrmsubjectSelect As GwItem
        subjectKey = ""
        If txtsubjectKey.SelectedIndex >= 0 Then
            FrmsubjectSelect = TryCast(txtsubjectKey.Items(txtsubjectKey.SelectedIndex), GwItem)
            If FrmsubjectSelect IsNot Nothing Then subjectKey = FrmsubjectSelect.value
        End If
        subjectKey = SysPublic.SafeRequest(IIf(Not SysPublic.IsBlank(subjectKey), subjectKey, txtsubjectKey.Text), 1, 0)
        'handler
        Dim handlerKey As String
        Dim FrmhandlerSelect As GwItem
        handlerKey = ""
        If txthandlerKey.SelectedIndex >= 0 Then
            FrmhandlerSelect = TryCast(txthandlerKey.Items(txthandlerKey.SelectedIndex), GwItem)
            If FrmhandlerSelect IsNot Nothing Then handlerKey = FrmhandlerSelect.value
        End If
        handlerKey = SysPublic.SafeRequest(IIf(Not SysPublic.IsBlank(handlerKey), handlerKey, txthandlerKey.Text), 1, 0)
        ' Same selected-value-or-typed-text rule, here for the pay type.
        Dim paytypeKey As String
        Dim FrmpaytypeSelect As GwItem
        paytypeKey = ""
        If txtpayTypeKey.SelectedIndex >= 0 Then
            FrmpaytypeSelect = TryCast(txtpayTypeKey.Items(txtpayTypeKey.SelectedIndex), GwItem)
            If FrmpaytypeSelect IsNot Nothing Then paytypeKey = FrmpaytypeSelect.value
        End If
        paytypeKey = SysPublic.SafeRequest(IIf(Not SysPublic.IsBlank(paytypeKey), paytypeKey, txtpayTypeKey.Text), 1, 0)
        ' Same rule for the voucher.
        Dim voucherKey As String
        Dim FrmvoucherSelect As GwItem
        voucherKey = ""
        If txtvoucherKey.SelectedIndex >= 0 Then
            FrmvoucherSelect = TryCast(txtvoucherKey.Items(txtvoucherKey.SelectedIndex), GwItem)
            If FrmvoucherSelect IsNot Nothing Then voucherKey = FrmvoucherSelect.value
        End If
        voucherKey = SysPublic.SafeRequest(IIf(Not SysPublic.IsBlank(voucherKey), voucherKey, txtvoucherKey.Text), 1, 0)
        '账户
        Dim bankKey, bankKeyTitle As String
        Dim FrmbankSelect As GwItem
        bankKey = ""
        If txtBankKey.SelectedIndex >= 0 Then
            FrmbankSelect = TryCast(txtBankKey.Items(txtBankKey.SelectedIndex), GwItem)
            If FrmbankSelect IsNot Nothing Then bankKey = FrmbankSelect.value
        End If
        bankKeyTitle = SysPublic.SafeRequest(txtBankKey.Text, 1, 0)

        Dim AcceMoney As String
        AcceMoney = SysPublic.SafeRequest(txtMoney.Text, 1, 0)
        ' Red-entry flag, saved as mRed.
        Dim AcceMoneyRed As Integer = 0 '红冲标识
        If RadioAccRed.Checked = True Then
            AcceMoneyRed = 1
            ' The amount is negated through an implicit numeric conversion, so "50" becomes "-50".
            ' Every later total update then subtracts instead of adds.
            If Not SysPublic.IsBlank(AcceMoney) Then AcceMoney = -AcceMoney
        Else
            AcceMoneyRed = 0
        End If
        Dim Explain, Exp1, Exp2, Exp3 As String
        '基本资料
        Dim AcceTitle As String
        AcceTitle = SysPublic.SafeRequest(txtTitle.Text, 1, 0)
        Explain = SysPublic.SafeRequest(txtExplain.Text, 1, 0)
        Exp1 = SysPublic.SafeRequest(txtExp1.Text, 1, 0)
        Exp2 = SysPublic.SafeRequest(txtExp2.Text, 1, 0)
        Exp3 = SysPublic.SafeRequest(txtExp3.Text, 1, 0)

        ' The raw amount text and the title are required. On a blank value the user sees a
        ' message, the field gets focus, and the sub exits before any SQL is built.
        If SysPublic.IsBlank(txtMoney.Text) Then MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccRow/Msg/Form.Err.1"), MsgBoxStyle.OkOnly, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccRow/Msg/Form.Err.1")) : txtMoney.Focus() : Exit Sub
        If SysPublic.IsBlank(AcceTitle) Then MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccRow/Msg/Form.Err.2"), MsgBoxStyle.OkOnly, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccRow/Msg/Form.Err.2")) : txtTitle.Focus() : Exit Sub
        ' Re-formats the amount with the invariant culture so the number embedded in SQL always
        ' uses a dot decimal separator. For example, a current-culture "12,5" becomes "12.5".
        AcceMoney = CDec(AcceMoney).ToString(System.Globalization.CultureInfo.InvariantCulture)

        '账户新增
        Dim sqlStrTmp As String
        ' These defaults apply when no client is chosen. No AccAcc statements are built, and both
        ' history columns of the record receive the literal 0.
        sqlStrAcc = "" '新增记录
        sqlStrAccUpd = ""
        memoIdStr = "0"
        sqlStrmemo = "0"
        'AccAcc 
        If Not SysPublic.IsBlank(Acc_AddUserid) And Acc_AddUserid <> 0 Then
            sqlStrTmp = ""
            ' Picks the AccAcc total column the amount accumulates into: ysMoney, sMoney, yzMoney
            ' or zMoney.
            Select Case LCase(AuserTypeStr)
                Case "ys"
                    sqlStrTmp = "ysMoney"
                Case "s"
                    sqlStrTmp = "sMoney"
                Case "yz"
                    sqlStrTmp = "yzMoney"
                Case "z"
                    sqlStrTmp = "zMoney"
            End Select

            ' Inserts an AccAcc row only when none exists for this box and user. This keeps the
            ' update below from matching zero rows for a first-time client.
            sqlStrAcc = " Insert Into AccAcc(BoxKey,UserID,PassID)" & " Select '" & (AddUserbox) & "','" & (Acc_AddUserid) & "','" & _
                LoginUser.PassID & "'" & _
                " Where not exists(Select null From AccAcc Where BoxKey='" & (AddUserbox) & "'" & " And UserID='" & (Acc_AddUserid) & "'); "
            ' Adds the signed amount to the chosen total. For example, ysMoney 200 plus a red
            ' entry of -50 gives 150.
            sqlStrAccUpd = " Update AccAcc Set " & sqlStrTmp & "= " & sqlStrTmp & " + " & AcceMoney & ",LastTime='" & Now() & "'" & _
                " Where BoxKey='" & (AddUserbox) & "'" & " And UserID='" & (Acc_AddUserid) & "'" & " And PassID='" & (LoginUser.PassID) & "'; "
            ' This is a subquery, not a value. It is embedded in the record insert as eMoneyHis,
            ' and that insert runs before this update in the batch, so it captures the total
            ' before this entry. For example, sMoney 300 plus a receipt of 100 stores 300 in the
            ' record, then sMoney becomes 400.
            memoIdStr = "(Select " & (sqlStrTmp) & " From AccAcc Where BoxKey='" & (AddUserbox) & "'" & " And UserID='" & (Acc_AddUserid) & "' And PassID='" & LoginUser.PassID & "')"
            ' yMoneyHis gets the outstanding advance balance before this entry: ysMoney-sMoney for
            ' the receive side and yzMoney-zMoney for the pay side.
            Select Case LCase(AuserTypeStr)
                Case "ys", "s"
                    sqlStrmemo = "(Select ysMoney-sMoney From AccAcc Where BoxKey='" & (AddUserbox) & "'" & " And UserID='" & (Acc_AddUserid) & "' And PassID='" & LoginUser.PassID & "')"
                Case "yz", "z"
                    sqlStrmemo = "(Select yzMoney-zMoney From AccAcc Where BoxKey='" & (AddUserbox) & "'" & " And UserID='" & (Acc_AddUserid) & "' And PassID='" & LoginUser.PassID & "')"

            End Select
        End If

        Dim BankLastMoney As String
        Dim sqlSqlBank As String
        '账戶
        BankLastMoney = "0" : sqlSqlBank = ""
        ' Bank statements are built only for a selected bank and type s or z. BankLastMoney is the
        ' bank's balance sMoney-zMoney before the update, which the record stores as bankMoneyHis.
        If Not SysPublic.IsBlank(bankKey) Then
            Select Case LCase(AuserTypeStr)
                Case "s", "z"
                    BankLastMoney = "(Select sMoney-zMoney From AccBank Where BankKey='" & (bankKey) & "'" & " And PassID='" & (LoginUser.PassID) & "')"
                    '账户
                    sqlStrTmp = ""
                    Select Case LCase(AuserTypeStr)
                        Case "s"
                            sqlStrTmp = "sMoney"
                        Case "z"
                            sqlStrTmp = "zMoney"
                    End Select
                    sqlSqlBank = " Update AccBank Set " & sqlStrTmp & "= " & sqlStrTmp & " + " & AcceMoney & ",LastTime='" & Now() & "'" & _
                        " Where BankKey='" & (bankKey) & "'" & _
                        " And PassID='" & (LoginUser.PassID) & "'; "
            End Select
            ' The record's bankKey column gets the selected key when there is one, otherwise the
            ' typed bank text.
            bankKeyTitle = bankKey
        Else
            bankKeyTitle = bankKeyTitle
        End If
        'AccAccRecord
        Dim mGuid As String
        ' Row GUID for the new record, also handed to the print object.
        mGuid = SysPublic.getGUID()
        ' Uses INSERT ... SELECT so the history subqueries in memoIdStr, sqlStrmemo and
        ' BankLastMoney are evaluated by the database at insert time. When there is no client or
        ' no bank, they are the literal 0.
        sqlStrRow = "Insert Into AccAccRecord(RowGUID,SNo,PassID,UserID,UserTitle,mRed,AccDay,AccTime,BoxKey,BookKey,CnlKey,cueKey,subjectKey,handlerKey,payTypeKey,voucherKey,bankKey,mType,eMoney,eMoneyHis,yMoneyHis,bankMoneyHis,Title,Explain,Exp1,Exp2,Exp3,AddTime) Select " & " '" & (mGuid) & "','" & (AccRowSNo) & "','" & LoginUser.PassID & "','" & (Acc_AddUserid) & "','" & (Acc_AddUserTitle) & "'," & (AcceMoneyRed) & ",'" & (Acc_Day_S) & "','" & (Acc_Day_L) & "','" & (AddUserbox) & "','" & (AccBoxBookSelect) & "','" & (AccBoxCnl) & "','" & (cueKey) & "','" & (subjectKey) & "','" & (handlerKey) & "','" & (paytypeKey) & "','" & (voucherKey) & "','" & (bankKeyTitle) & "','" & (AuserTypeStr) & "'," & (AcceMoney) & "," & (memoIdStr) & "," & (sqlStrmemo) & "," & (BankLastMoney) & ",'" & (AcceTitle) & "','" & (Explain) & "','" & (Exp1) & "','" & (Exp2) & "','" & (Exp3) & "','" & (Now()) & "';"
        Dim sqlStrmemoPub As String, memoIdPub As Object
        sqlStrmemoPub = ""
        ' Strips leading and trailing commas, so ",12,34," becomes "12,34".
        memoIdPub = SysPublic.RClearStr(SysPublic.LClearStr(SysPublic.SafeRequest(memoIdArr, 1, 0), ","), ",")
        If Not SysPublic.IsBlank(memoIdPub) Then
            ' Each id is parsed with CLng and written back in invariant form. An empty piece, as
            ' in "12,,34", or a non-numeric piece raises an error and reaches L0 before anything
            ' is written.
            memoIdPub = String.Join(",", Array.ConvertAll(Of String, String)(CStr(memoIdPub).Split(","c), Function(s As String) CLng(s).ToString(System.Globalization.CultureInfo.InvariantCulture)))
            'AccAcc对应账
            sqlStrmemoPub = " Update AccAccRecord Set memoSNo='" & (AccRowSNo) & "' Where PassID='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' And id In (" & (memoIdPub) & "); "
        End If
        '账务记录设置
        Dim sqlStrNow As String

        ' Recomputes the current advance balances from the totals. It comes last so it sees the
        ' totals already raised by sqlStrAccUpd.
        sqlStrNow = " Update AccAcc Set nowYsMoney=ysMoney-sMoney,nowYzMoney=yzMoney-zMoney" & _
        " Where BoxKey='" & (AddUserbox) & "'" & _
        " And UserID='" & (Acc_AddUserid) & "'" & _
        " And PassID='" & LoginUser.PassID & "'; "

        ' Order matters. The AccAcc row is ensured first, then the record is inserted while its
        ' history subqueries still see the old totals, then the totals, the bank, the memo links
        ' and the current balances are updated. Moving sqlStrRow after the updates would put this
        ' entry into its own history values.
        sqlStr = sqlStrAcc & sqlStrRow & sqlStrAccUpd & sqlSqlBank & sqlStrmemoPub & sqlStrNow
        ' The success message is reached only if BatchSql raises no error; otherwise control goes
        ' to L0.
        BatchSql(sqlStr)
        MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccRow/Msg/Save.Ok.Add"), MsgBoxStyle.OkOnly, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccRow/Msg/Save.Ok.Add"))
        '打印凭证材料 
        Dim accP As New AccRowContentPrint
        ' The print data is copied from the displayed texts, not the keys, before resetExit clears
        ' the boxes. The actual printing happens only after the reset and logging.
        If PrintBill.Checked = True Then
            With accP
                .ReportHead = ""
                .ReportBottom = ""
                .ReportLeft = ""
                .ReportRight = ""
                .ReportTitle = AccRowmTypeTitle(AccAccRowType) & SysLanguageNet.GetLanguageData("ReportT", "/Root/sFrm/AccRow")
                .ID = "" '打印流水号
                .SNo = AccRowSNo
                .UserID = CType(txtUserID.Tag, String)
                .UserTitle = txtUserID.Text
                .mRed = mRedTitle(AcceMoneyRed, True)
                .AccDay = Acc_Day_S
                .AccTime = Acc_Day_L
                .AccBox = Me.ParentForm.Text
                .AccboxBook = txtBookKey.Text '账本
                .AccBoxCnl = txtCnlKey.Text '频道
                .AccCue = txtcueKey.Text '项目
                .AccSubject = txtsubjectKey.Text '科目
                .AccHandler = txthandlerKey.Text '经手人
                .AccpayType = txtpayTypeKey.Text '支付类型
                .AccVoucher = txtvoucherKey.Text '凭证
                .AccBank = txtBankKey.Text '账户
                .AccmType = AccRowmTypeTitle(AccAccRowType)
                ' Uses the amount text as typed, so a red entry prints without the minus sign
                ' applied to the saved amount.
                .AcceMoney = txtMoney.Text & " " & SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/Sys/Money.Unit")
                .Title = txtTitle.Text '标题
                .Exp = txtExplain.Text '详细说明
                .Exp1 = txtExp1.Text '扩展1
                .Exp2 = txtExp2.Text '扩展2
                .Exp3 = txtExp3.Text '扩展3
                ' The memo link is left blank on the printout even when memo ids were linked.
                .memoSNo = "" '账务存档[关联]
                .AddTime = Now()
                .Guid = mGuid
            End With
        End If
        ' Resetting also empties memoIdArr, so a second save from the same form does not relink
        ' the same memo records.
        resetExit.PerformClick()
        ' The log gets the title, the new SNo, and the explanation fields joined without
        ' separators.
        LogSaveData("Acc.Row.Add", AcceTitle, AccRowSNo, Explain & Exp1 & Exp2 & Exp3)
        If PrintBill.Checked = True Then accP.Print(Nothing)
        Exit Sub
' Shared error exit for every failure after the On Error statement, including failures in printing
' setup and logging before Exit Sub.
L0:
        MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccRow/Msg/Save.Err"), MsgBoxStyle.OkOnly, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccRow/Msg/Save.Err"))
    End Sub

    ''' <summary>
    ''' Opens the client chooser with the shared object, then copies whatever clientUserObj holds
    ''' afterwards into the form.
    ''' </summary>
    Public Sub userSltView()
        Call ShowUserSltFrm(clientUserObj)
        userSltReturn(clientUserObj)
    End Sub

    ''' <summary>
    ''' The untyped parameter is late-bound and shadows the field of the same name. The Tag set here
    ''' is the id that SaveAccRowData reads.
    ''' </summary>
    Public Sub userSltReturn(clientUserObj)
        Me.txtUserID.Text = clientUserObj.PetName
        Me.txtUserID.Tag = clientUserObj.UserID
        Me.txtExp3.Text = clientUserObj.PetName
        ' The client's unit price pre-fills the amount only when the amount box is empty, so a
        ' typed amount is never overwritten.
        If clientUserObj.UnitPrice > 0 And SysPublic.IsBlank(Trim(txtMoney.Text)) Then
            Me.txtMoney.Text = clientUserObj.UnitPrice
        End If
        ' Static creates one ToolTip per form instance, reused on later calls. Hovering the user
        ' box shows the client id.
        Static toolTip1 As New ToolTip
        toolTip1.SetToolTip(txtUserID, clientUserObj.UserID)

        sFrame.BringToFront()
    End Sub


    ''' <summary>
    ''' Lists are copied first, then the settings hide controls, then the captions are localised.
    ''' LinkLabelRightFit runs last so it lays out the final caption texts.
    ''' </summary>
    Private Sub AccAccRowAdd_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ToolStripStatusTitle.Text = Me.Text

        Call CopyKeyListAll()

        PictureExt.Image = SysLoad.ImageList12.Images.Item("vShow")
        PanelExt.Visible = False

        If UserSoftFn.OpenAccBoxBook = 0 Then
            LinkLabelBookKey.Visible = False
            txtBookKey.Visible = False
        End If
        If UserSoftFn.OpenAccBoxChnl = 0 Then
            LinkLabelCnlKey.Visible = False
            txtCnlKey.Visible = False
        End If
        ' The panel that holds both the book and channel rows is hidden only when both features
        ' are off.
        If UserSoftFn.OpenAccBoxBook = 0 And UserSoftFn.OpenAccBoxChnl = 0 Then
            Panel2.Visible = False
        End If
        If UserSoftFn.OpenUser = 0 Then
            LinkLabelUser.Visible = False
            txtUserID.Visible = False
            LinkLabelUserMore.Visible = False
            LabelUserMsg.Visible = False
        End If

        If UserSoftFn.OpenCourse = 0 Then
            LinkLabelcueKey.Visible = False
            txtcueKey.Visible = False
        End If

        ' The print checkbox and the extension panel take their starting state from user settings.
        If UserSoftSettings.AccRowAddDefaultPrint = 1 Then
            PrintBill.Checked = True
        Else
            PrintBill.Checked = False
        End If

        If UserSoftSettings.AccRowAddDefaultExt = 1 Then
            PictureExt.Image = SysLoad.ImageList12.Images.Item("vHidden")
            PanelExt.Visible = True
        End If

        Call LoadFrmLanguage()
        Call FrmLanguage()
        LinkLabelRightFit(Me)
    End Sub

    ''' <summary>
    ''' The save button caption is the generic post text followed by the type's title. For an
    ''' unknown type the title stays empty and the generic text alone is shown.
    ''' </summary>
    Public Sub LoadFrmLanguage()
        Dim mTitle As String = ""
        Select Case LCase(AccAccRowType)
            Case "ys"
                mTitle = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.y/mType.y.1")
            Case "yz"
                mTitle = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.y/mType.y.2")
            Case "s"
                mTitle = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.s/mType.s.1")
            Case "z"
                mTitle = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.s/mType.s.2")
        End Select
        ' Some of these captions contain the {$AccRowType} placeholder that FrmLanguage replaces
        ' afterwards.
        btnSave.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post") & mTitle
        SysLanguageNet.SetObjFontGUI(btnSave, "/Root/sPbcOpn/FrmCry/Save.Post")
        resetExit.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Reset")
        SysLanguageNet.SetObjFontGUI(resetExit, "/Root/sPbcOpn/FrmCry/Save.Reset")

        LabelAccType.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/AccType") : SysLanguageNet.SetObjFontGUI(LabelAccType, "/Root/sFrm/AccRow/Form/AccType")
        RadioAcc.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/AccType/Type.1") : SysLanguageNet.SetObjFontGUI(RadioAcc, "/Root/sFrm/AccRow/Form/AccType/Type.1")
        RadioAccRed.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/AccType/Type.2") : SysLanguageNet.SetObjFontGUI(RadioAccRed, "/Root/sFrm/AccRow/Form/AccType/Type.2")
        LabelAccDay.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/AccDay") : SysLanguageNet.SetObjFontGUI(LabelAccDay, "/Root/sFrm/AccRow/Form/AccDay") : SysLanguageNet.SetObjFontGUI(txtAccDay, "/Root/sFrm/AccRow/Form/AccDay")
        LinkLabelBookKey.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/Book") : SysLanguageNet.SetObjFontGUI(LinkLabelBookKey, "/Root/sFrm/AccRow/Form/Book") : SysLanguageNet.SetObjFontGUI(txtBookKey, "/Root/sFrm/AccRow/Form/Book")
        LinkLabelCnlKey.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/Cnl") : SysLanguageNet.SetObjFontGUI(LinkLabelCnlKey, "/Root/sFrm/AccRow/Form/Cnl") : SysLanguageNet.SetObjFontGUI(txtCnlKey, "/Root/sFrm/AccRow/Form/Cnl")
        LinkLabelsubjectKey.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/Subject") : SysLanguageNet.SetObjFontGUI(LinkLabelsubjectKey, "/Root/sFrm/AccRow/Form/Subject") : SysLanguageNet.SetObjFontGUI(txtsubjectKey, "/Root/sFrm/AccRow/Form/Subject")
        LinkLabelcueKey.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/Cue") : SysLanguageNet.SetObjFontGUI(LinkLabelcueKey, "/Root/sFrm/AccRow/Form/Cue") : SysLanguageNet.SetObjFontGUI(txtcueKey, "/Root/sFrm/AccRow/Form/Cue")
        LinkLabelhandlerKey.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/Handler") : SysLanguageNet.SetObjFontGUI(LinkLabelhandlerKey, "/Root/sFrm/AccRow/Form/Handler") : SysLanguageNet.SetObjFontGUI(txthandlerKey, "/Root/sFrm/AccRow/Form/Handler")

        LinkLabelUser.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/User") : SysLanguageNet.SetObjFontGUI(LinkLabelUser, "/Root/sFrm/AccRow/Form/User") : SysLanguageNet.SetObjFontGUI(txtUserID, "/Root/sFrm/AccRow/Form/User")
        LinkLabelUserMore.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/User/Brower") : SysLanguageNet.SetObjFontGUI(LinkLabelUserMore, "/Root/sFrm/AccRow/Form/User/Brower")
        LabelUserMsg.Text = SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccRow/Form/User/Remind") : SysLanguageNet.SetObjFontGUI(LabelUserMsg, "/Root/sFrm/AccRow/Form/User/Remind")
        LinkLabeltxtMoney.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/eMoney") : SysLanguageNet.SetObjFontGUI(LinkLabeltxtMoney, "/Root/sFrm/AccRow/Form/eMoney") : SysLanguageNet.SetObjFontGUI(txtMoney, "/Root/sFrm/AccRow/Form/eMoney")
        LinkLabelpayTypeKey.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/payType") : SysLanguageNet.SetObjFontGUI(LinkLabelpayTypeKey, "/Root/sFrm/AccRow/Form/payType") : SysLanguageNet.SetObjFontGUI(txtpayTypeKey, "/Root/sFrm/AccRow/Form/payType")
        LinkBankKey.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/Bank") : SysLanguageNet.SetObjFontGUI(LinkBankKey, "/Root/sFrm/AccRow/Form/Bank") : SysLanguageNet.SetObjFontGUI(txtBankKey, "/Root/sFrm/AccRow/Form/Bank")
        LinkLabelvoucherKey.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/Voucher") : SysLanguageNet.SetObjFontGUI(LinkLabelvoucherKey, "/Root/sFrm/AccRow/Form/Voucher") : SysLanguageNet.SetObjFontGUI(txtvoucherKey, "/Root/sFrm/AccRow/Form/Voucher")

        LabelTitle.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/Title") : SysLanguageNet.SetObjFontGUI(LabelTitle, "/Root/sFrm/AccRow/Form/Title") : SysLanguageNet.SetObjFontGUI(txtTitle, "/Root/sFrm/AccRow/Form/Title")
        LabelExplain.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/Explain") : SysLanguageNet.SetObjFontGUI(LabelExplain, "/Root/sFrm/AccRow/Form/Explain") : SysLanguageNet.SetObjFontGUI(txtExplain, "/Root/sFrm/AccRow/Form/Explain")
        LabelExplainEx.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/ExplainEx") : SysLanguageNet.SetObjFontGUI(LabelExplainEx, "/Root/sFrm/AccRow/Form/ExplainEx") : SysLanguageNet.SetObjFontGUI(txtExp1, "/Root/sFrm/AccRow/Form/ExplainEx/Exp1") : SysLanguageNet.SetObjFontGUI(txtExp2, "/Root/sFrm/AccRow/Form/ExplainEx/Exp2") : SysLanguageNet.SetObjFontGUI(txtExp3, "/Root/sFrm/AccRow/Form/ExplainEx/Exp3")
        PrintBill.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Print") : SysLanguageNet.SetObjFontGUI(PrintBill, "/Root/sPbcOpn/FrmCry/Print")

    End Sub

    Private Sub txtMoney_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtMoney.KeyPress
        ' Each keystroke in the amount box is passed to SysObj.NumbCheck together with the box.
        SysObj.NumbCheck(e, txtMoney)
    End Sub

    Private Sub LinkLabelUserMore_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelUserMore.LinkClicked
        userSltView()
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        SaveAccRowData()
    End Sub

    ''' <summary>
    ''' Toggles the extension panel. The vShow icon appears while the panel is hidden and vHidden
    ''' while it is shown, matching the Load defaults.
    ''' </summary>
    Private Sub PictureExt_Click(sender As System.Object, e As System.EventArgs) Handles PictureExt.Click
        If PanelExt.Visible = False Then
            Me.PictureExt.Image = SysLoad.ImageList12.Images.Item("vHidden")
            Me.PanelExt.Visible = True
        Else
            Me.PictureExt.Image = SysLoad.ImageList12.Images.Item("vShow")
            Me.PanelExt.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Clears the client, the bank text, the amount, the texts and memoIdArr, resets the date to
    ''' now and goes back to a normal entry. The book, channel, cue, subject, handler, pay type and
    ''' voucher selections are kept for the next entry.
    ''' </summary>
    Private Sub resetExit_Click(sender As System.Object, e As System.EventArgs) Handles resetExit.Click
        Me.txtUserID.Text = ""
        Me.txtUserID.Tag = ""
        Me.txtBankKey.Text = ""
        Me.txtBankKey.Tag = ""

        Me.txtMoney.Text = ""
        Me.txtTitle.Text = ""
        Me.txtExplain.Text = ""
        Me.txtExp1.Text = ""
        Me.txtExp2.Text = ""
        memoIdArr = ""
        Me.txtExp3.Text = ""
        Me.txtAccDay.Value = Now
        Me.RadioAcc.Checked = True
    End Sub

    ''' <summary>
    ''' A red entry needs confirmation. Cancel is the default button, and choosing it switches back
    ''' to the normal entry radio.
    ''' </summary>
    Private Sub RadioAccRed_Click(sender As System.Object, e As System.EventArgs) Handles RadioAccRed.Click
        If MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccRow/Msg/Confirm.1") & vbCrLf _
, MsgBoxStyle.OkCancel Or MsgBoxStyle.DefaultButton2, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccRow/Msg/Confirm.1")) = MsgBoxResult.Ok Then
            Me.RadioAccRed.Checked = True
        Else
            Me.RadioAcc.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Opens RowXSpace modally with a key that names what to add, passing this form, the box, the
    ''' row type and the parent form's handle.
    ''' </summary>
    Private Sub RowXaddSpaceShow(eKey As String)
        With RowXSpace
            .LoadXaddFrm(eKey, Me, AccBoxKey, AccAccRowType, Me.ParentForm.Handle)
            .ShowDialog()
        End With
    End Sub
    Private Sub LinkLabelBookKey_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelBookKey.LinkClicked
        RowXaddSpaceShow("AccBookBookAdd")
    End Sub
    Private Sub LinkLabelCnlKey_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelCnlKey.LinkClicked
        RowXaddSpaceShow("AccBookChnnlAdd")
    End Sub
    ''' <summary>
    ''' The subject add key depends on the type: InCAdd for ys and s, and OutCAdd for yz and z. The
    ''' same type also filters the subject list in CopyKeyListAll.
    ''' </summary>
    Private Sub LinkLabelsubjectKey_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelsubjectKey.LinkClicked
        Select Case LCase(AccAccRowType)
            Case "ys", "s"
                RowXaddSpaceShow("InCAdd")
            Case "yz", "z"
                RowXaddSpaceShow("OutCAdd")
        End Select
    End Sub
    Private Sub LinkLabelcueKey_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelcueKey.LinkClicked
        RowXaddSpaceShow("CourseAdd")
    End Sub
    Private Sub LinkLabelhandlerKey_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelhandlerKey.LinkClicked
        RowXaddSpaceShow("HandlerAdd")
    End Sub
    Private Sub LinkLabelUser_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelUser.LinkClicked
        RowXaddSpaceShow("UserAdd")
    End Sub
    Private Sub LinkLabelpayTypeKey_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelpayTypeKey.LinkClicked
        RowXaddSpaceShow("payTypeAdd")
    End Sub
    Private Sub LinkBankKey_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBankKey.LinkClicked
        RowXaddSpaceShow("BankAdd")
    End Sub
    Private Sub LinkLabelvoucherKey_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelvoucherKey.LinkClicked
        RowXaddSpaceShow("VoucherAdd")
    End Sub
    ''' <summary>
    ''' Clicking the picture sets the entry date back to the current time.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox1.Click
        Me.txtAccDay.Value = Now
    End Sub
End Class
