' Edits one existing AccAccRecord row, the one picked by AccRowID and limited to the logged-in
' user's PassID, inside a tabbed host held in SpaceFrm. On load the form registers its tab,
' applies captions and fonts, then FrmLoad reads the row, calls loadKeyListAll to fill every
' lookup combo and selects the stored keys in them. Settings flags hide the book, channel and cue
' inputs. Saving takes the selected item values, or typed text when none is selected, checks that
' a title is present, writes one UPDATE, then closes and logs. Closing removes the tab and
' decrements SpaceFrm's child count, closing the host when the count drops to zero.
Imports CyteVelSysPublicNet.SysPublicClass
Imports CyteVelSysPublicNet.SysPublicNet

Public Class AccAccRowUpd
    ''' <summary>
    ''' Declared without a type, so the host is reached by late binding. It must be assigned before
    ''' the form loads, because Form_Load and Form_Closing call into it.
    ''' </summary>
    Friend SpaceFrm
    ''' <summary>
    ''' Row id to edit. It is turned into text with CStr and quoted in both the SELECT and the
    ''' UPDATE filters.
    ''' </summary>
    Friend AccRowID As Double
    ''' <summary>
    ''' Order matters: LoadFrmLanguage sets the subject caption that holds the {$AccRowType}
    ''' placeholder, and FrmLoad then fills it in. Running them the other way round would overwrite
    ''' the substituted text. LinkLabelRightFit runs after every caption is final.
    ''' </summary>
    Private Sub Form_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SpaceFrm.AddPageTabItem(Me.Tag, Me.Text)
        SpaceFrm.SelectedPageTabItem(Me.Tag)
        LoadFrmLanguage()
        FrmLoad()
        LinkLabelRightFit(Me)
        ' A flag value of 0 hides the related link label and input. Any other value leaves them
        ' shown.
        If (Settings.UserSoftFn.OpenAccBoxBook = 0) Then
            LinkLabelBookKey.Visible = False
            txtBookKey.Visible = False
        End If
        If (Settings.UserSoftFn.OpenAccBoxChnl = 0) Then
            LinkLabelCnlKey.Visible = False
            txtCnlKey.Visible = False
        End If
        ' Panel2 is hidden only when both the book and channel flags are 0. If only one is off,
        ' the panel stays visible with its other input.
        If (Settings.UserSoftFn.OpenAccBoxBook = 0) And (Settings.UserSoftFn.OpenAccBoxChnl = 0) Then
            Panel2.Visible = False
        End If
        If (Settings.UserSoftFn.OpenCourse = 0) Then
            LinkLabelcueKey.Visible = False
            txtcueKey.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Each caption label gets both its text and its font from one language path. The matching
    ''' input control gets only the font from that path. The three extra inputs each use their own
    ''' sub-path under ExplainEx.
    ''' </summary>
    Public Sub LoadFrmLanguage()
        btnSave.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Post")
        SysLanguageNet.SetObjFontGUI(btnSave, "/Root/sPbcOpn/FrmCry/Save.Post")
        resetExit.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Save.Reset")
        SysLanguageNet.SetObjFontGUI(resetExit, "/Root/sPbcOpn/FrmCry/Save.Reset")
        LabelAccDay.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/AccDay")
        SysLanguageNet.SetObjFontGUI(LabelAccDay, "/Root/sFrm/AccRow/Form/AccDay")
        SysLanguageNet.SetObjFontGUI(txtAccDay, "/Root/sFrm/AccRow/Form/AccDay")

        LinkLabelBookKey.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/Book")
        SysLanguageNet.SetObjFontGUI(LinkLabelBookKey, "/Root/sFrm/AccRow/Form/Book")
        SysLanguageNet.SetObjFontGUI(txtBookKey, "/Root/sFrm/AccRow/Form/Book")

        LinkLabelCnlKey.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/Cnl")
        SysLanguageNet.SetObjFontGUI(LinkLabelCnlKey, "/Root/sFrm/AccRow/Form/Cnl")
        SysLanguageNet.SetObjFontGUI(txtCnlKey, "/Root/sFrm/AccRow/Form/Cnl")

        LinkLabelsubjectKey.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/Subject")
        SysLanguageNet.SetObjFontGUI(LinkLabelsubjectKey, "/Root/sFrm/AccRow/Form/Subject")
        SysLanguageNet.SetObjFontGUI(txtsubjectKey, "/Root/sFrm/AccRow/Form/Subject")

        LinkLabelcueKey.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/Cue")
        SysLanguageNet.SetObjFontGUI(LinkLabelcueKey, "/Root/sFrm/AccRow/Form/Cue")
        SysLanguageNet.SetObjFontGUI(txtcueKey, "/Root/sFrm/AccRow/Form/Cue")

        LinkLabelhandlerKey.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/Handler")
        SysLanguageNet.SetObjFontGUI(LinkLabelhandlerKey, "/Root/sFrm/AccRow/Form/Handler")
        SysLanguageNet.SetObjFontGUI(txthandlerKey, "/Root/sFrm/AccRow/Form/Handler")

        LinkLabelpayTypeKey.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/payType")
        SysLanguageNet.SetObjFontGUI(LinkLabelpayTypeKey, "/Root/sFrm/AccRow/Form/payType")
        SysLanguageNet.SetObjFontGUI(txtpayTypeKey, "/Root/sFrm/AccRow/Form/payType")

        LinkLabelvoucherKey.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/Voucher")
        SysLanguageNet.SetObjFontGUI(LinkLabelvoucherKey, "/Root/sFrm/AccRow/Form/Voucher")
        SysLanguageNet.SetObjFontGUI(txtvoucherKey, "/Root/sFrm/AccRow/Form/Voucher")

        LabelTitle.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/Title")
        SysLanguageNet.SetObjFontGUI(LabelTitle, "/Root/sFrm/AccRow/Form/Title")
        SysLanguageNet.SetObjFontGUI(txtTitle, "/Root/sFrm/AccRow/Form/Title")

        LabelExplain.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/Explain")
        SysLanguageNet.SetObjFontGUI(LabelExplain, "/Root/sFrm/AccRow/Form/Explain")
        SysLanguageNet.SetObjFontGUI(txtExplain, "/Root/sFrm/AccRow/Form/Explain")

        LabelExplainEx.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Form/ExplainEx")
        SysLanguageNet.SetObjFontGUI(LabelExplainEx, "/Root/sFrm/AccRow/Form/ExplainEx")
        SysLanguageNet.SetObjFontGUI(txtExp1, "/Root/sFrm/AccRow/Form/ExplainEx/Exp1")
        SysLanguageNet.SetObjFontGUI(txtExp2, "/Root/sFrm/AccRow/Form/ExplainEx/Exp2")
        SysLanguageNet.SetObjFontGUI(txtExp3, "/Root/sFrm/AccRow/Form/ExplainEx/Exp3")


    End Sub

    ''' <summary>
    ''' Closing by any route, including resetExit or a successful save, passes through here.
    ''' </summary>
    Private Sub Form_Closing(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        With SpaceFrm
            .DelPageTabItem(Me.Tag)
            ' The child count is run through BitValue before 1 is taken off. For example, a count
            ' of 1 becomes 0, and the check below then closes the host.
            .SpaceChildFrmNum = SysPublicMod.SysPublic.BitValue(.SpaceChildFrmNum) - 1
            If (.SpaceChildFrmNum <= 0) Then
                .Close()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Returns True only when the row is found. On a miss every input stays empty and the combos
    ''' are never filled, and Form_Load ignores the result.
    ''' </summary>
    Public Function FrmLoad() As Boolean
        FrmLoad = False
        Dim aSqlFields As String = "AccAccRecord.Id,AccAccRecord.RowGUID,AccAccRecord.SNo,AccAccRecord.UserID,AccAccRecord.UserTitle,AccAccRecord.mRed,AccAccRecord.AccDay,AccAccRecord.AccTime,AccAccRecord.BoxKey,AccAccRecord.BookKey,AccAccRecord.CnlKey,AccAccRecord.cueKey,AccAccRecord.subjectKey,AccAccRecord.handlerKey,AccAccRecord.payTypeKey,AccAccRecord.voucherKey,AccAccRecord.BankKey,AccAccRecord.mType,AccAccRecord.eMoney,AccAccRecord.eMoneyHis,AccAccRecord.yMoneyHis,AccAccRecord.bankMoneyHis,AccAccRecord.Title,AccAccRecord.Explain,AccAccRecord.Exp1,AccAccRecord.Exp2,AccAccRecord.Exp3,AccAccRecord.memoSNo,AccAccRecord.AddIp,AccAccRecord.AddTime,AccAccRecord.LastTime"
        ' Splitting the field list gives a name-to-position map for ArrIndex. This only works
        ' while the column order in the SELECT matches the order of this list.
        Dim aExp() As String = Split(aSqlFields, ",")
        ' Filtering on both id and PassId means a row owned by another user yields no array, just
        ' like a missing id.
        Dim Rs As Object = ConnMod.GetRsRows("Select " & aSqlFields & " From AccAccRecord Where id='" & SysPublicMod.SysPublic.SafeRequest(CStr(AccRowID), 1, 0) & "' And PassId='" & SysPublicMod.SysPublic.SafeRequest(CStr(Settings.LoginUser.PassID), 1, 0) & "' ")

        ' Rs is indexed as (column, row), and only row 0 is read.
        If (IsArray(Rs) = True) Then
            ' Day and time are stored in separate columns and rebuilt into one value below.
            Dim AccDay As Date = CDate(SysPublicMod.SysPublic.DateValue(Rs(SysPublicMod.SysPublic.ArrIndex(aExp, "AccAccRecord.AccDay"), 0)))
            Dim AccTime As Date = CDate(SysPublicMod.SysPublic.DateValue(Rs(SysPublicMod.SysPublic.ArrIndex(aExp, "AccAccRecord.AccTime"), 0)))
            Dim aAccDay As String = AccDay.ToShortDateString
            Dim aAccTime As String = AccTime.ToLongTimeString

            ' The day is rendered with CStr, the long time string is appended, and CDate parses
            ' the result. Both conversions use the current culture, so day D and time T come back
            ' together as D T in the single date-time picker.
            txtAccDay.Value = CDate(CStr(AccDay) & " " & aAccTime)
            txtTitle.Text = SysPublicMod.SysPublic.ClearNullValue(Rs(SysPublicMod.SysPublic.ArrIndex(aExp, "AccAccRecord.Title"), 0))
            txtExplain.Text = SysPublicMod.SysPublic.ClearNullValue(Rs(SysPublicMod.SysPublic.ArrIndex(aExp, "AccAccRecord.Explain"), 0))
            txtExp1.Text = SysPublicMod.SysPublic.ClearNullValue(Rs(SysPublicMod.SysPublic.ArrIndex(aExp, "AccAccRecord.Exp1"), 0))
            txtExp2.Text = SysPublicMod.SysPublic.ClearNullValue(Rs(SysPublicMod.SysPublic.ArrIndex(aExp, "AccAccRecord.Exp2"), 0))
            txtExp3.Text = SysPublicMod.SysPublic.ClearNullValue(Rs(SysPublicMod.SysPublic.ArrIndex(aExp, "AccAccRecord.Exp3"), 0))

            ' The lists must be filled before the comboboxSelect calls below, because those calls
            ' can only select items that already exist. BoxKey limits the book and channel lists,
            ' and mType picks the subject list.
            loadKeyListAll(SysPublicMod.SysPublic.ClearNullValue(Rs(SysPublicMod.SysPublic.ArrIndex(aExp, "AccAccRecord.BoxKey"), 0)), SysPublicMod.SysPublic.ClearNullValue(Rs(SysPublicMod.SysPublic.ArrIndex(aExp, "AccAccRecord.mType"), 0)))
            ' Each stored key is matched against the GwItem value rather than the shown title. A
            ' key with no matching item leaves that combo's selection as comboboxSelect handles
            ' it.
            SysNetMod.SysNet.comboboxSelect(txtBookKey, SysPublicMod.SysPublic.ClearNullValue(Rs(SysPublicMod.SysPublic.ArrIndex(aExp, "AccAccRecord.BookKey"), 0)), SysPublicNet.GwItemEnum.value)
            SysNetMod.SysNet.comboboxSelect(txtCnlKey, SysPublicMod.SysPublic.ClearNullValue(Rs(SysPublicMod.SysPublic.ArrIndex(aExp, "AccAccRecord.CnlKey"), 0)), SysPublicNet.GwItemEnum.value)
            SysNetMod.SysNet.comboboxSelect(txtsubjectKey, SysPublicMod.SysPublic.ClearNullValue(Rs(SysPublicMod.SysPublic.ArrIndex(aExp, "AccAccRecord.subjectKey"), 0)), SysPublicNet.GwItemEnum.value)
            SysNetMod.SysNet.comboboxSelect(txthandlerKey, SysPublicMod.SysPublic.ClearNullValue(Rs(SysPublicMod.SysPublic.ArrIndex(aExp, "AccAccRecord.handlerKey"), 0)), SysPublicNet.GwItemEnum.value)
            SysNetMod.SysNet.comboboxSelect(txtpayTypeKey, SysPublicMod.SysPublic.ClearNullValue(Rs(SysPublicMod.SysPublic.ArrIndex(aExp, "AccAccRecord.payTypeKey"), 0)), SysPublicNet.GwItemEnum.value)
            SysNetMod.SysNet.comboboxSelect(txtvoucherKey, SysPublicMod.SysPublic.ClearNullValue(Rs(SysPublicMod.SysPublic.ArrIndex(aExp, "AccAccRecord.voucherKey"), 0)), SysPublicNet.GwItemEnum.value)
            SysNetMod.SysNet.comboboxSelect(txtcueKey, SysPublicMod.SysPublic.ClearNullValue(Rs(SysPublicMod.SysPublic.ArrIndex(aExp, "AccAccRecord.cueKey"), 0)), SysPublicNet.GwItemEnum.value)

            ' The status captions are the language prefix followed by the raw AddTime and LastTime
            ' values, with no formatting applied.
            ToolStripStatusAddTime.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/sData/Add.Time") & Rs(SysPublicMod.SysPublic.ArrIndex(aExp, "AccAccRecord.AddTime"), 0)
            SysLanguageNet.SetObjFontGUI(ToolStripStatusAddTime, "/Root/sPbcOpn/sData/Add.Time")
            ToolStripStatusUpdTime.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/sData/Last.LastTime") & Rs(SysPublicMod.SysPublic.ArrIndex(aExp, "AccAccRecord.LastTime"), 0)
            SysLanguageNet.SetObjFontGUI(ToolStripStatusUpdTime, "/Root/sPbcOpn/sData/Last.LastTime")
            LinkLabelsubjectKey.Text = SysPublicMod.SysPublic.ReplaceXY(LinkLabelsubjectKey.Text, "{$AccRowType}", AccRowmTypeTitle(SysPublicMod.SysPublic.ClearNullValue(Rs(SysPublicMod.SysPublic.ArrIndex(aExp, "AccAccRecord.mType"), 0))), 1)
            FrmLoad = True
        End If
    End Function

    ''' <summary>
    ''' Every query carries the {$SltField} token, and loadKeyList receives the key and title column
    ''' pair that goes with it. All lists are scoped to the login PassID and sorted newest LastTime
    ''' first.
    ''' </summary>
    Public Sub loadKeyListAll(ByVal AccBoxKey As String, ByVal AccAccRowType As String)
        With AccBox
            ' A root entry with value "root" is added first, and LoadCueTree then loads entries
            ' under "root" into the same combo.
            txtcueKey.Items.Add(New GwItem(SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Root"), "root", "0", "", ""))
            AccCourseAdd.LoadCueTree("root", txtcueKey)
            ' Books and channels come from the same table and differ only by Type, 'Book' or
            ' 'Chnnl'. Both use the BookKey column as the item value.
            .loadKeyList("Select {$SltField} From AccBoxBook Where Type='Book' And BoxKey='" & SysPublicMod.SysPublic.SafeRequest(AccBoxKey, 1, 0) & "' And PassId='" & SysPublicMod.SysPublic.SafeRequest(CStr(Settings.LoginUser.PassID), 1, 0) & "' order by LastTime Desc", "BookKey,Title", txtBookKey)
            .loadKeyList("Select {$SltField} From AccBoxBook Where Type='Chnnl' And BoxKey='" & SysPublicMod.SysPublic.SafeRequest(AccBoxKey, 1, 0) & "' And PassId='" & SysPublicMod.SysPublic.SafeRequest(CStr(Settings.LoginUser.PassID), 1, 0) & "' order by LastTime Desc", "BookKey,Title", txtCnlKey)
            ' The type is compared in lowercase. "ys" and "s" load income types (InC), and "yz"
            ' and "z" load outgoing types (OutC). Any other value leaves the subject list empty,
            ' so a save then stores whatever text is typed.
            Select Case LCase(AccAccRowType)
                Case "ys", "s"
                    .loadKeyList("Select {$SltField} From AccType Where Type='InC' And PassId='" & SysPublicMod.SysPublic.SafeRequest(CStr(Settings.LoginUser.PassID), 1, 0) & "' order by LastTime Desc", "TypeKey,Title", txtsubjectKey)
                Case "yz", "z"
                    .loadKeyList("Select {$SltField} From AccType Where Type='OutC' And PassId='" & SysPublicMod.SysPublic.SafeRequest(CStr(Settings.LoginUser.PassID), 1, 0) & "' order by LastTime Desc", "TypeKey,Title", txtsubjectKey)
            End Select
            ' The placeholder in the subject caption is replaced with the title that
            ' AccRowmTypeTitle gives for this type.
            LinkLabelsubjectKey.Text = SysPublicMod.SysPublic.ReplaceXY(LinkLabelsubjectKey.Text, "{$AccRowType}", AccRowmTypeTitle(AccAccRowType), 1)

            ' Handler, payment type and voucher lists all come from AccType and differ only by
            ' Type.
            .loadKeyList("Select {$SltField} From AccType Where Type='Handler' And PassId='" & SysPublicMod.SysPublic.SafeRequest(CStr(Settings.LoginUser.PassID), 1, 0) & "' order by LastTime Desc", "TypeKey,Title", txthandlerKey)
            .loadKeyList("Select {$SltField} From AccType Where Type='payType' And PassId='" & SysPublicMod.SysPublic.SafeRequest(CStr(Settings.LoginUser.PassID), 1, 0) & "' order by LastTime Desc", "TypeKey,Title", txtpayTypeKey)
            .loadKeyList("Select {$SltField} From AccType Where Type='Voucher' And PassId='" & SysPublicMod.SysPublic.SafeRequest(CStr(Settings.LoginUser.PassID), 1, 0) & "' order by LastTime Desc", "TypeKey,Title", txtvoucherKey)
        End With
    End Sub

    ''' <summary>
    ''' Closes without saving. Form_Closing still runs and updates the host.
    ''' </summary>
    Private Sub resetExit_Click(sender As System.Object, e As System.EventArgs) Handles resetExit.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        SaveAccRowData()
    End Sub
    ''' <summary>
    ''' Each combo contributes the value of its selected GwItem. If nothing is selected, or the item
    ''' value is blank, the typed text is used instead. For example, a name typed into the book box
    ''' with no list match is stored as BookKey exactly as typed.
    ''' </summary>
    Public Sub SaveAccRowData()
        ' The picker value goes through CStr and SafeRequest and is then parsed back with CDate
        ' before being split.
        Dim aDayTime As Date = CDate(SysPublicMod.SysPublic.SafeRequest(CStr(txtAccDay.Value), 1, 0))
        ' The short date and long time strings fill AccDay and AccTime separately. They follow the
        ' current culture, as FrmLoad does when it rejoins them.
        Dim aAccDay As String = aDayTime.ToShortDateString
        Dim aAccTime As String = aDayTime.ToLongTimeString

        Dim aBookKey As String = ""
        If (txtBookKey.SelectedIndex >= 0) Then
            Dim SelBook As GwItem = TryCast(txtBookKey.Items(txtBookKey.SelectedIndex), GwItem)
            If (SelBook IsNot Nothing) Then
                aBookKey = SelBook.value
            End If
        End If
        ' IIf evaluates both arms, so txtBookKey.Text is read even when a selected value is used.
        ' The chosen arm is what passes through SafeRequest.
        aBookKey = SysPublicMod.SysPublic.SafeRequest(IIf(SysPublicMod.SysPublic.IsBlank(aBookKey) = False, aBookKey, txtBookKey.Text), 1, 0)
        Dim aCnlKey As String = ""
        If (txtCnlKey.SelectedIndex >= 0) Then
            Dim SelCnlKey As GwItem = TryCast(txtCnlKey.Items(txtCnlKey.SelectedIndex), GwItem)
            If (SelCnlKey IsNot Nothing) Then
                aCnlKey = SelCnlKey.value
            End If
        End If
        aCnlKey = SysPublicMod.SysPublic.SafeRequest(IIf(SysPublicMod.SysPublic.IsBlank(aCnlKey) = False, aCnlKey, txtCnlKey.Text), 1, 0)
        Dim acueKey As String = ""
        If (txtcueKey.SelectedIndex >= 0) Then
            Dim Selcue As GwItem = TryCast(txtcueKey.Items(txtcueKey.SelectedIndex), GwItem)
            If (Selcue IsNot Nothing) Then
                acueKey = Selcue.value
            End If
        End If
        acueKey = SysPublicMod.SysPublic.SafeRequest(IIf(SysPublicMod.SysPublic.IsBlank(acueKey) = False, acueKey, txtcueKey.Text), 1, 0)
        Dim asubjectKey As String = ""
        If (txtsubjectKey.SelectedIndex >= 0) Then
            Dim Selsubject As GwItem = TryCast(txtsubjectKey.Items(txtsubjectKey.SelectedIndex), GwItem)
            If (Selsubject IsNot Nothing) Then
                asubjectKey = Selsubject.value
            End If
        End If
        asubjectKey = SysPublicMod.SysPublic.SafeRequest(IIf(SysPublicMod.SysPublic.IsBlank(asubjectKey) = False, asubjectKey, txtsubjectKey.Text), 1, 0)
        Dim ahandlerKey As String = ""
        If (txthandlerKey.SelectedIndex >= 0) Then
            Dim Selhandler As GwItem = TryCast(txthandlerKey.Items(txthandlerKey.SelectedIndex), GwItem)
            If (Selhandler IsNot Nothing) Then
                ahandlerKey = Selhandler.value
            End If
        End If
        ahandlerKey = SysPublicMod.SysPublic.SafeRequest(IIf(SysPublicMod.SysPublic.IsBlank(ahandlerKey) = False, ahandlerKey, txthandlerKey.Text), 1, 0)
        Dim apayTypeKey As String = ""
        If (txtpayTypeKey.SelectedIndex >= 0) Then
            Dim SelpayType As GwItem = TryCast(txtpayTypeKey.Items(txtpayTypeKey.SelectedIndex), GwItem)
            If (SelpayType IsNot Nothing) Then
                apayTypeKey = SelpayType.value
            End If
        End If
        apayTypeKey = SysPublicMod.SysPublic.SafeRequest(IIf(SysPublicMod.SysPublic.IsBlank(apayTypeKey) = False, apayTypeKey, txtpayTypeKey.Text), 1, 0)
        Dim avoucherKey As String = ""
        If (txtvoucherKey.SelectedIndex >= 0) Then
            Dim Selvoucher As GwItem = TryCast(txtvoucherKey.Items(txtvoucherKey.SelectedIndex), GwItem)
            If (Selvoucher IsNot Nothing) Then
                avoucherKey = Selvoucher.value
            End If
        End If
        avoucherKey = SysPublicMod.SysPublic.SafeRequest(IIf(SysPublicMod.SysPublic.IsBlank(avoucherKey) = False, avoucherKey, txtvoucherKey.Text), 1, 0)
        Dim aTitle As String = SysPublicMod.SysPublic.SafeRequest(txtTitle.Text, 1, 0)
        Dim aExplain As String = SysPublicMod.SysPublic.SafeRequest(txtExplain.Text, 1, 0)
        Dim aExp1 As String = SysPublicMod.SysPublic.SafeRequest(txtExp1.Text, 1, 0)
        Dim aExp2 As String = SysPublicMod.SysPublic.SafeRequest(txtExp2.Text, 1, 0)
        Dim aExp3 As String = SysPublicMod.SysPublic.SafeRequest(txtExp3.Text, 1, 0)
        ' A blank title stops the save before any UPDATE. The user sees the Form.Err.2 message and
        ' focus returns to the title box.
        If (SysPublicMod.SysPublic.IsBlank(aTitle) = True) Then
            MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccRow/Msg/Form.Err.2"), MsgBoxStyle.OkOnly, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccRow/Msg/Form.Err.2"))
            Me.txtTitle.Focus()
            Exit Sub
        End If
        ' The UPDATE rewrites every editable column and stamps LastTime with Now(). It keeps the
        ' same PassId and Id filter as the load. A nonzero result from PostRsRows counts as
        ' success, and zero counts as failure.
        If (ConnMod.PostRsRows("Update AccAccRecord Set " & _
                               "AccDay='" & aAccDay & "'," & _
                               "AccTime='" & aAccTime & "'," & _
                               "BookKey='" & aBookKey & "'," & _
                               "CnlKey='" & aCnlKey & "'," & _
                               "cueKey='" & acueKey & "'," & _
                               "subjectKey='" & asubjectKey & "'," & _
                               "handlerKey='" & ahandlerKey & "'," & _
                               "payTypeKey='" & apayTypeKey & "'," & _
                               "voucherKey='" & avoucherKey & "'," & _
                               "Title='" & aTitle & "'," & _
                               "Explain='" & aExplain & "'," & _
                               "Exp1='" & aExp1 & "'," & _
                               "Exp2='" & aExp2 & "'," & _
                               "Exp3='" & aExp3 & "'," & _
                               "LastTime='" & Now() & "' " & _
                               "Where PassId='" & SysPublicMod.SysPublic.SafeRequest(CStr(Settings.LoginUser.PassID), 1, 0) & "' And Id ='" & AccRowID & "'") <> 0) Then
            MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccRow/Msg/Save.Ok.Upd"), MsgBoxStyle.OkOnly, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccRow/Msg/Save.Ok.Upd"))

            ' Close does not leave the Sub, so the log call below still runs after Form_Closing,
            ' even if the host has already closed.
            Me.Close()
            ' The log entry is keyed by AccRowID with the title. Its detail is the explain text
            ' and the three extra fields joined with no separator.
            ConnMod.LogSaveData("Acc.Row.Update", aTitle, AccRowID, aExplain & aExp1 & aExp2 & aExp3)
        Else
            ' On failure the form stays open with the user's input intact, so the save can be
            ' tried again.
            MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/AccRow/Msg/Save.Err"), MsgBoxStyle.OkOnly, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccRow/Msg/Save.Err"))
        End If
    End Sub
End Class
