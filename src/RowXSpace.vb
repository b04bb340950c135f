' Hosts one "add" form for a kind of lookup entry inside PictureBox1 and, when this window closes,
' refreshes the matching drop-down lists. LoadXaddFrm stores the caller's key, the form to update,
' the box key, the row type and the parent form's handle in fields, then creates or surfaces the
' add form chosen by the key. Form_Closing passes those same fields to ReNewXList, which finds the
' parent form by its handle, reloads the parent's list for that key from the database and copies
' it to the stored form. LoadXaddFrm must run before the window closes, or the refresh has no key
' to act on.
Imports CyteVelSysPublicNet
Imports sysLanguageNet
Public Class RowXSpace
    ''' <summary>
    ''' Key given to LoadXaddFrm; Form_Closing reuses it so ReNewXList refreshes the same kind of
    ''' list that was opened for adding.
    ''' </summary>
    Friend XaddKey As String
    ''' <summary>
    ''' Form whose list ReNewXList clears and refills on close. It is used late-bound, so it must
    ''' expose the list control named in the matching case, such as txtsubjectKey or txtBankKey.
    ''' </summary>
    Friend XAddFrm As Object
    ''' <summary>
    ''' Box key: part of the tag for the book and channel add forms, handed to AccBookAdd, and used
    ''' as the BoxKey filter when those lists are reloaded.
    ''' </summary>
    Friend AccBoxKey As String
    ''' <summary>
    ''' Row type, forwarded only to CopySubjectList for the InC and OutC cases.
    ''' </summary>
    Friend AccAccRowType As String


    ''' <summary>
    ''' Handle of the form that opened this window; ReNewXList looks the parent form up through
    ''' FrmFindHandle with it.
    ''' </summary>
    Friend AccBoxFormHandle As Long

    Private Sub AccTypeUpdSpace_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        sysNet.FormEffect(Me, "in", SoftLocationSetting.FrmEffect)
        ' Under Mono, ShowDialog disables every other open form, the hosted "add" form included.
        For Each eFrm As Control In PictureBox1.Controls : eFrm.Enabled = True : Next
    End Sub
    ''' <summary>
    ''' The refresh runs before Dispose because ReNewXList reads this form's fields; disposing also
    ''' disposes the hosted add form, which is a child control of PictureBox1.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ReNewXList(XaddKey, XAddFrm, AccBoxKey, AccAccRowType, AccBoxFormHandle)
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Records the refresh context, then hosts the add form for eKey. Each case builds a tag, and
    ''' FrmIsOpen checks by that tag whether such a form is already open; if so it is only brought
    ''' to front, so a second call with "InCAdd" shows the existing form instead of a new one.
    ''' Nothing is returned explicitly, so the result is Nothing.
    ''' </summary>
    Friend Function LoadXaddFrm(ByVal eKey As String, ByRef eFrm As Object, ByVal eBoxKey As String, ByVal eAccRowType As String, ByVal eParentFormHandle As Long)
        XaddKey = eKey
        XAddFrm = eFrm
        AccBoxKey = eBoxKey
        AccAccRowType = eAccRowType
        AccBoxFormHandle = eParentFormHandle
        ' For a key that matches no case, lStr stays empty and no form is opened.
        Dim lStr As String = ""
        ' Both sides are lowercased, so "incadd" and "InCAdd" pick the same case.
        Select Case LCase(eKey)
            Case LCase("InCAdd")
                ' The tag includes the key, so each of the five type add forms is tracked
                ' separately even though all use AccTypeAdd.
                lStr = "RowXSpace_Frm_AccTypeAdd_" & eKey
                If sysFrm.FrmIsOpen(lStr, FormClass.checkTypeEnum.Tag) = False Then
                    Dim lfrm = New AccTypeAdd
                    With lfrm
                        ' A Form must be non-top-level before it can be added to another control's
                        ' Controls collection; WinForms throws otherwise. Docking and removing the
                        ' border make it fill PictureBox1.
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .FormBorderStyle = FormBorderStyle.None
                        ' The same "InC" value is the Type filter ReNewXList uses when it reloads
                        ' this list.
                        .dataAccType = "InC"
                        ' The title comes from the frmT template, with "{$Data}" and the caption
                        ' of type.1 passed to ReplaceXY.
                        .Text = sysPublic.ReplaceXY(getLanguageData("frmTAdd", "/Root/sFrm/AccType/frmT"), "{$Data}", getLanguageData("Caption", "/Root/sFrm/AccType/TypeT/type.1"), 1)
                        .Tag = lStr
                        Me.PictureBox1.Controls.Add(lfrm)
                        .Show()
                        .BringToFront()
                    End With
                Else
                    sysFrm.FrmBringToFront(lStr, FormClass.checkTypeEnum.Tag)
                End If
            Case LCase("OutCAdd")
                lStr = "RowXSpace_Frm_AccTypeAdd_" & eKey
                If sysFrm.FrmIsOpen(lStr, FormClass.checkTypeEnum.Tag) = False Then
                    Dim lfrm = New AccTypeAdd
                    With lfrm
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .FormBorderStyle = FormBorderStyle.None
                        ' "OutC" pairs with caption type.2 and with the Type='OutC' reload on
                        ' close.
                        .dataAccType = "OutC"
                        .Text = sysPublic.ReplaceXY(getLanguageData("frmTAdd", "/Root/sFrm/AccType/frmT"), "{$Data}", getLanguageData("Caption", "/Root/sFrm/AccType/TypeT/type.2"), 1)
                        .Tag = lStr
                        Me.PictureBox1.Controls.Add(lfrm)
                        .Show()
                        .BringToFront()
                    End With
                Else
                    sysFrm.FrmBringToFront(lStr, FormClass.checkTypeEnum.Tag)
                End If
            Case LCase("HandlerAdd")
                lStr = "RowXSpace_Frm_AccTypeAdd_" & eKey
                If sysFrm.FrmIsOpen(lStr, FormClass.checkTypeEnum.Tag) = False Then
                    Dim lfrm = New AccTypeAdd
                    With lfrm
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .FormBorderStyle = FormBorderStyle.None
                        ' "Handler" pairs with caption type.3 and the txthandlerKey reload.
                        .dataAccType = "Handler"
                        .Text = sysPublic.ReplaceXY(getLanguageData("frmTAdd", "/Root/sFrm/AccType/frmT"), "{$Data}", getLanguageData("Caption", "/Root/sFrm/AccType/TypeT/type.3"), 1)
                        .Tag = lStr
                        Me.PictureBox1.Controls.Add(lfrm)
                        .Show()
                        .BringToFront()
                    End With
                Else
                    sysFrm.FrmBringToFront(lStr, FormClass.checkTypeEnum.Tag)
                End If
            Case LCase("payTypeAdd")
                lStr = "RowXSpace_Frm_AccTypeAdd_" & eKey
                If sysFrm.FrmIsOpen(lStr, FormClass.checkTypeEnum.Tag) = False Then
                    Dim lfrm = New AccTypeAdd
                    With lfrm
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .FormBorderStyle = FormBorderStyle.None
                        ' "payType" pairs with caption type.4 and the txtpayTypeKey reload.
                        .dataAccType = "payType"
                        .Text = sysPublic.ReplaceXY(getLanguageData("frmTAdd", "/Root/sFrm/AccType/frmT"), "{$Data}", getLanguageData("Caption", "/Root/sFrm/AccType/TypeT/type.4"), 1)
                        .Tag = lStr
                        Me.PictureBox1.Controls.Add(lfrm)
                        .Show()
                        .BringToFront()
                    End With
                Else
                    sysFrm.FrmBringToFront(lStr, FormClass.checkTypeEnum.Tag)
                End If
            Case LCase("VoucherAdd")
                lStr = "RowXSpace_Frm_AccTypeAdd_" & eKey
                If sysFrm.FrmIsOpen(lStr, FormClass.checkTypeEnum.Tag) = False Then
                    Dim lfrm = New AccTypeAdd
                    With lfrm
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .FormBorderStyle = FormBorderStyle.None
                        ' "Voucher" pairs with caption type.5 and the txtvoucherKey reload.
                        .dataAccType = "Voucher"
                        .Text = sysPublic.ReplaceXY(getLanguageData("frmTAdd", "/Root/sFrm/AccType/frmT"), "{$Data}", getLanguageData("Caption", "/Root/sFrm/AccType/TypeT/type.5"), 1)
                        .Tag = lStr
                        Me.PictureBox1.Controls.Add(lfrm)
                        .Show()
                        .BringToFront()
                    End With
                Else
                    sysFrm.FrmBringToFront(lStr, FormClass.checkTypeEnum.Tag)
                End If

            Case LCase("CourseAdd")
                ' Fixed tag with no key or box part, so only one course add form can be open at a
                ' time.
                lStr = "RowXSpace_Frm_AccCourseAdd"
                If sysFrm.FrmIsOpen(lStr, FormClass.checkTypeEnum.Tag) = False Then
                    Dim lfrm = New AccCourseAdd()
                    With lfrm
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .FormBorderStyle = FormBorderStyle.None
                        .Text = getLanguageData("frmTAdd", "/Root/sFrm/AccCue")
                        .Tag = lStr
                        Me.PictureBox1.Controls.Add(lfrm)
                        .Show()
                        .BringToFront()
                    End With
                Else
                    sysFrm.FrmBringToFront(lStr, FormClass.checkTypeEnum.Tag)
                End If
            Case LCase("BankAdd")
                ' Fixed tag, so at most one bank add form exists.
                lStr = "RowXSpace_Frm_AccBankAdd"
                If sysFrm.FrmIsOpen(lStr, FormClass.checkTypeEnum.Tag) = False Then
                    Dim lfrm = New AccBankAdd()
                    With lfrm
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .FormBorderStyle = FormBorderStyle.None
                        .Text = getLanguageData("frmTAdd", "/Root/sFrm/AccBank")
                        .Tag = lStr
                        Me.PictureBox1.Controls.Add(lfrm)
                        .Show()
                        .BringToFront()
                    End With
                Else
                    sysFrm.FrmBringToFront(lStr, FormClass.checkTypeEnum.Tag)
                End If
            Case LCase("UserAdd")
                ' Fixed tag, so at most one user add form exists.
                lStr = "RowXSpace_Frm_UserAdd"
                If sysFrm.FrmIsOpen(lStr, FormClass.checkTypeEnum.Tag) = False Then
                    Dim lfrm = New UserAdd()
                    With lfrm
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .FormBorderStyle = FormBorderStyle.None
                        .Text = getLanguageData("frmTAdd", "/Root/sFrm/AccUser")
                        .Tag = lStr
                        PictureBox1.Controls.Add(lfrm)
                        .Show()
                        .BringToFront()
                    End With
                Else
                    sysFrm.FrmBringToFront(lStr, FormClass.checkTypeEnum.Tag)
                End If
            Case LCase("AccBookBookAdd")
                ' The tag includes the box key, so book add forms for boxes "A" and "B" can be
                ' open together while a second request for box "A" only brings its form to front.
                lStr = "RowXSpace_Frm_AccBookBookAdd_" & AccBoxKey
                If sysFrm.FrmIsOpen(lStr, FormClass.checkTypeEnum.Tag) = False Then
                    Dim lfrm = New AccBookAdd()
                    With lfrm
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .FormBorderStyle = FormBorderStyle.None
                        .dataAccBook = "Book"
                        ' The add form receives the same box key that ReNewXList later uses to
                        ' filter the reloaded book list.
                        .AccBoxKey = AccBoxKey
                        .Text = sysPublic.ReplaceXY(getLanguageData("frmTAdd", "/Root/sFrm/AccBox/AccBook/frmT"), "{$Data}", getLanguageData("Caption", "/Root/sFrm/AccBox/AccBook/TypeT/type.1"), 1)
                        .Tag = lStr
                        Me.PictureBox1.Controls.Add(lfrm)
                        .Show()
                        .BringToFront()
                    End With
                Else
                    sysFrm.FrmBringToFront(lStr, FormClass.checkTypeEnum.Tag)
                End If
            Case LCase("AccBookChnnlAdd")
                ' Same AccBookAdd class in "Chnnl" mode; its tag differs from the book tag, so a
                ' book form and a channel form for one box can coexist.
                lStr = "RowXSpace_Frm_AccBookChnnlAdd_" & AccBoxKey
                If sysFrm.FrmIsOpen(lStr, FormClass.checkTypeEnum.Tag) = False Then
                    Dim lfrm = New AccBookAdd()
                    With lfrm
                        .TopLevel = False
                        .Dock = DockStyle.Fill
                        .FormBorderStyle = FormBorderStyle.None
                        .dataAccBook = "Chnnl"
                        .AccBoxKey = AccBoxKey
                        .Text = sysPublic.ReplaceXY(getLanguageData("frmTAdd", "/Root/sFrm/AccBox/AccBook/frmT"), "{$Data}", getLanguageData("Caption", "/Root/sFrm/AccBox/AccBook/TypeT/type.2"), 1)
                        .Tag = lStr
                        Me.PictureBox1.Controls.Add(lfrm)
                        .Show()
                        .BringToFront()
                    End With
                Else
                    sysFrm.FrmBringToFront(lStr, FormClass.checkTypeEnum.Tag)
                End If

        End Select

    End Function
    ''' <summary>
    ''' Rebuilds the list that matches eKey on the parent form and then on eFrm. Both forms are used
    ''' late-bound, so their list controls are resolved at run time by name. Each case clears both
    ''' lists, reloads the parent's list, and only then fills eFrm through a CopyListCls method, so
    ''' eFrm is filled from the freshly loaded parent.
    ''' </summary>
    Friend Function ReNewXList(ByVal eKey As String, ByRef eFrm As Object, ByVal eBoxKey As String, ByVal eAccRowType As String, ByVal eParentFormHandle As Long)
        ' Typed as Object so the case-specific list controls can be reached late-bound; if Nothing
        ' comes back for the handle, the first member call below throws.
        Dim lParentFrm As Object = sysFrm.FrmFindHandle(eParentFormHandle)
        Dim lCopyListCls As New CopyListCls

        Select Case LCase(eKey)
            Case LCase("InCAdd")
                '科目列表
                lParentFrm.txtsubjectKeyIn.Items.Clear()
                eFrm.txtsubjectKey.Items.Clear()
                ' Loads the user's "InC" rows, newest LastTime first. The "{$SltField}"
                ' placeholder stays in the text and the field list "TypeKey,Title" goes to
                ' loadKeyList as a separate argument; the PassID is passed through SafeRequest
                ' before being quoted into the SQL.
                AccBox.loadKeyList("Select {$SltField} From AccType Where Type='InC' And PassId='" & sysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' order by LastTime Desc",
                                   "TypeKey,Title",
                                   lParentFrm.txtsubjectKeyIn)

                ' The row type is passed only here and for OutC; the other copy calls take just
                ' the two forms.
                lCopyListCls.CopySubjectList(lParentFrm, eFrm, eAccRowType)
            Case LCase("OutCAdd")
                lParentFrm.txtsubjectKeyOut.Items.Clear()
                eFrm.txtsubjectKey.Items.Clear()
                AccBox.loadKeyList("Select {$SltField} From AccType Where Type='OutC' And PassId='" & sysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' order by LastTime Desc",
                                   "TypeKey,Title",
                                   lParentFrm.txtsubjectKeyOut)
                lCopyListCls.CopySubjectList(lParentFrm, eFrm, eAccRowType)
            Case LCase("HandlerAdd")
                lParentFrm.txthandlerKey.Items.Clear()
                eFrm.txthandlerKey.Items.Clear()
                ' Same query shape as the subject lists, with Type='Handler' and the handler list
                ' as target.
                AccBox.loadKeyList("Select {$SltField} From AccType Where Type='Handler' And PassId='" & sysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' order by LastTime Desc",
                                   "TypeKey,Title",
                                   lParentFrm.txthandlerKey)
                lCopyListCls.CopyHandlerList(lParentFrm, eFrm)

            Case LCase("payTypeAdd")
                lParentFrm.txtpayTypeKey.Items.Clear()
                eFrm.txtpayTypeKey.Items.Clear()
                AccBox.loadKeyList("Select {$SltField} From AccType Where Type='payType' And PassId='" & sysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' order by LastTime Desc",
                                   "TypeKey,Title",
                                   lParentFrm.txtpayTypeKey)
                lCopyListCls.CopyPayTypeList(lParentFrm, eFrm)
            Case LCase("VoucherAdd")
                lParentFrm.txtvoucherKey.Items.Clear()
                eFrm.txtvoucherKey.Items.Clear()
                AccBox.loadKeyList("Select {$SltField} From AccType Where Type='Voucher' And PassId='" & sysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' order by LastTime Desc",
                                   "TypeKey,Title",
                                   lParentFrm.txtvoucherKey)
                lCopyListCls.CopyVoucherList(lParentFrm, eFrm)

            Case LCase("CourseAdd")
                lParentFrm.txtcueKey.Items.Clear()
                eFrm.txtcueKey.Items.Clear()
                ' A root item keyed "root" is added first, and LoadCueTree then starts from that
                ' key, so the course list is a tree under one root entry rather than a flat query
                ' result.
                lParentFrm.txtcueKey.Items.Add(New GwItem(getLanguageData("t", "/Root/sPbcOpn/sData/Root"), "root", 0, "", ""))
                AccCourseAdd.LoadCueTree("root", lParentFrm.txtcueKey)
                lCopyListCls.CopyCueList(lParentFrm, eFrm)

            Case LCase("BankAdd")
                lParentFrm.txtBankKey.Items.Clear()
                eFrm.txtBankKey.Items.Clear()
                ' AccBank rows are filtered only by PassId; no Type condition applies to banks,
                ' and the keys come from BankKey instead of TypeKey.
                AccBox.loadKeyList("Select {$SltField} From AccBank Where  PassId='" & sysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' order by LastTime Desc",
                                   "BankKey,Title",
                                   lParentFrm.txtBankKey)
                lCopyListCls.CopyBankList(lParentFrm, eFrm)

            Case LCase("AccBookBookAdd")
                lParentFrm.txtBookKey.Items.Clear()
                eFrm.txtBookKey.Items.Clear()
                ' Book rows are also filtered by BoxKey, so only books of the box stored by
                ' LoadXaddFrm are listed; the channel case uses the same table with Type='Chnnl'.
                AccBox.loadKeyList("Select {$SltField} From AccBoxBook Where Type='Book' And BoxKey='" & sysPublic.SafeRequest(eBoxKey, 1, 0) & "' And PassId='" & sysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' order by LastTime Desc",
                                   "BookKey,Title",
                                   lParentFrm.txtBookKey)
                lCopyListCls.CopyBookList(lParentFrm, eFrm)
            Case LCase("AccBookChnnlAdd")
                lParentFrm.txtCnlKey.Items.Clear()
                eFrm.txtCnlKey.Items.Clear()
                AccBox.loadKeyList("Select {$SltField} From AccBoxBook Where Type='Chnnl' And BoxKey='" & sysPublic.SafeRequest(eBoxKey, 1, 0) & "' And PassId='" & sysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' order by LastTime Desc",
                                   "BookKey,Title",
                                   lParentFrm.txtCnlKey)
                lCopyListCls.CopyCnlList(lParentFrm, eFrm)
            Case LCase("UserAdd")

        End Select
        ' Callers ignore the result; Nothing is returned on every path.
        Return Nothing
    End Function


End Class
