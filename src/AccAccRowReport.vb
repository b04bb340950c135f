''' <summary>
''' Shows a report of account records that match the filters chosen on a separate search form, as an
''' MDI child page with its own tab. The search form is found by the tag in fromFrmTag. On load,
''' loadAccStatData reads that form's date range, combo boxes and keyword box, and builds a SQL
''' filter from them. It runs one joined query, copies each returned row into the AccRecords table
''' of a DataSetGWDayAccount, and binds that table and the filter titles to the ReportViewer.
''' Closing the form removes the tab that loading added, using the same Tag.
''' </summary>
Public Class AccAccRowReport
    ''' <summary>
    ''' Tag of the search form that supplies the filters; loadAccStatData looks the form up by this
    ''' value, so it must be set before the form loads.
    ''' </summary>
    Friend fromFrmTag As String
    ''' <summary>
    ''' Registers the form as an MDI child and adds a tab keyed on Me.Tag before loading data, so
    ''' the tab exists even if the query fails; loadAccStatData already refreshes the viewer, and
    ''' the refresh below repeats it.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.MdiParent = sFrame '多文档 模式设置
        sFrame.AddPageTabItem(Me.Tag, Me.Text)

        loadAccStatData()
        ReportViewer1.RefreshReport()
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Uses the same Me.Tag key that Form_Load passed to AddPageTabItem, so Tag must not change
        ' while the form is open.
        sFrame.DelPageTabItem(Me.Tag) '删除该活动页标签
    End Sub

    ''' <summary>
    ''' Public so it can be called again to rebuild the report with the search form's current state;
    ''' each call creates a new dataset and clears the viewer's data sources before adding the new
    ''' one.
    ''' </summary>
    Public Sub loadAccStatData()
        Dim fromFrm
        ' fromFrm has no declared type, so every control access below is late-bound and resolved
        ' at run time; if FrmFind returns Nothing, the first member access throws.
        fromFrm = SysFrm.FrmFind(Me.fromFrmTag, GatherWealthSysPublicNet.FormClass.checkTypeEnum.Tag)

        ' Each filter has a key for SQL, a title for the report header and the GwItem picked in
        ' the combo box; titles start as "" so unset filters reach the report as empty strings.
        Dim BoxKey As String, BoxTitle As String = "", txtBoxKey As GwItem
        Dim cueKey As String, cueTitle As String = "", txtcueKey As GwItem
        Dim subjectKey As String, subjectTitle As String = "", txtsubjectKey As GwItem
        Dim handlerKey As String, handlerTitle As String = "", txthandlerKey As GwItem
        Dim payTypeKey As String, payTypeTitle As String = "", txtpayTypeKey As GwItem
        Dim voucherKey As String, voucherTitle As String = "", txtvoucherKey As GwItem
        Dim BankKey As String, BankTitle As String = "", txtBankKey As GwItem


        Dim SchType As String, SearchTypeTitle As String = "", txtSchType As GwItem
        Dim KeyWords As String, SqlKeyWords As String
        Dim SearchWhere As String


        Dim Sql2 As String = "", DateOrder2 As String
        Dim AccDay
        Dim AccTime

        DateOrder2 = "AddTime"
        ' The date range applies to AddTime unless the search form's txtTimeAccDay box is checked,
        ' in which case it applies to AccDay.
        If fromFrm.txtTimeAccDay.Checked = True Then
            DateOrder2 = "AccDay"
        End If

        ' The fragment starts with " And " because it is appended inside the inner join's ON
        ' clause; the dates are inserted through default DateTime-to-string conversion, so their
        ' text follows the current culture.
        Sql2 = " And (AccAccRecord." & DateOrder2 & " Between '" & fromFrm.DateTimeBegin.Value & "' And '" & fromFrm.DateTimeEnd.Value & "')"

        ' Collects " And column='key' " fragments; a filter is appended only when its key is not
        ' blank after cleaning.
        SearchWhere = ""
        '平台
        BoxKey = ""
        ' A selected item wins; only the box filter takes the item's tag, while every other filter
        ' below takes its value.
        If fromFrm.txtBoxKey.SelectedIndex >= 0 Then
            txtBoxKey = TryCast(fromFrm.txtBoxKey.Items.Item(fromFrm.txtBoxKey.SelectedIndex), GwItem)
            If txtBoxKey IsNot Nothing Then
                BoxKey = txtBoxKey.tag
                BoxTitle = txtBoxKey.text
            End If
        End If
        ' When no item gives a key, the combo box's typed text is used instead, and both go
        ' through SafeRequest(…, 1, 0); for example, typed "ALL" becomes "all" in the check below,
        ' the key is cleared, and no box filter is added.
        BoxKey = SysPublic.SafeRequest(IIf(Not SysPublic.IsBlank(BoxKey), BoxKey, fromFrm.txtBoxKey.Text), 1, 0)
        BoxKey = IIf(LCase(BoxKey) = "all", "", BoxKey)
        SearchWhere = IIf(SysPublic.IsBlank(BoxKey), SearchWhere, SearchWhere & " And AccAccRecord.BoxKey='" & BoxKey & "' ")

        '用户
        cueKey = ""
        ' Same pattern as the box filter, but here the sentinel "root" (compared
        ' case-insensitively) means no user filter.
        If fromFrm.txtcueKey.SelectedIndex >= 0 Then
            txtcueKey = TryCast(fromFrm.txtcueKey.Items.Item(fromFrm.txtcueKey.SelectedIndex), GwItem)
            If txtcueKey IsNot Nothing Then
                cueKey = txtcueKey.value
                cueTitle = txtcueKey.text
            End If
        End If
        cueKey = SysPublic.SafeRequest(IIf(Not SysPublic.IsBlank(cueKey), cueKey, fromFrm.txtcueKey.Text), 1, 0)
        If LCase(cueKey) = "root" Then cueKey = ""
        SearchWhere = IIf(SysPublic.IsBlank(cueKey), SearchWhere, SearchWhere & " And AccAccRecord.cueKey='" & cueKey & "' ")

        '科目
        subjectKey = ""
        ' Subject, handler, pay type, voucher and bank follow the same pattern with no sentinel,
        ' so any non-blank typed text becomes an equality filter.
        If fromFrm.txtsubjectKey.SelectedIndex >= 0 Then
            txtsubjectKey = TryCast(fromFrm.txtsubjectKey.Items.Item(fromFrm.txtsubjectKey.SelectedIndex), GwItem)
            If txtsubjectKey IsNot Nothing Then
                subjectKey = txtsubjectKey.value
                subjectTitle = txtsubjectKey.text
            End If
        End If
        subjectKey = SysPublic.SafeRequest(IIf(Not SysPublic.IsBlank(subjectKey), subjectKey, fromFrm.txtsubjectKey.Text), 1, 0)
        SearchWhere = IIf(SysPublic.IsBlank(subjectKey), SearchWhere, SearchWhere & " And AccAccRecord.subjectKey='" & subjectKey & "' ")

        '夹带人
        handlerKey = ""
        If fromFrm.txthandlerKey.SelectedIndex >= 0 Then
            txthandlerKey = TryCast(fromFrm.txthandlerKey.Items.Item(fromFrm.txthandlerKey.SelectedIndex), GwItem)
            If txthandlerKey IsNot Nothing Then
                handlerKey = txthandlerKey.value
                handlerTitle = txthandlerKey.text
            End If
        End If
        handlerKey = SysPublic.SafeRequest(IIf(Not SysPublic.IsBlank(handlerKey), handlerKey, fromFrm.txthandlerKey.Text), 1, 0)
        SearchWhere = IIf(SysPublic.IsBlank(handlerKey), SearchWhere, SearchWhere & " And AccAccRecord.handlerKey='" & handlerKey & "' ")

        '结算方式
        payTypeKey = ""
        If fromFrm.txtpayTypeKey.SelectedIndex >= 0 Then
            txtpayTypeKey = TryCast(fromFrm.txtpayTypeKey.Items.Item(fromFrm.txtpayTypeKey.SelectedIndex), GwItem)
            If txtpayTypeKey IsNot Nothing Then
                payTypeKey = txtpayTypeKey.value
                payTypeTitle = txtpayTypeKey.text
            End If
        End If
        payTypeKey = SysPublic.SafeRequest(IIf(Not SysPublic.IsBlank(payTypeKey), payTypeKey, fromFrm.txtpayTypeKey.Text), 1, 0)
        SearchWhere = IIf(SysPublic.IsBlank(payTypeKey), SearchWhere, SearchWhere & " And AccAccRecord.payTypeKey='" & payTypeKey & "' ")

        '2010-11-10:添加单证审核选择
        voucherKey = ""
        If fromFrm.txtvoucherKey.SelectedIndex >= 0 Then
            txtvoucherKey = TryCast(fromFrm.txtvoucherKey.Items.Item(fromFrm.txtvoucherKey.SelectedIndex), GwItem)
            If txtvoucherKey IsNot Nothing Then
                voucherKey = txtvoucherKey.value
                voucherTitle = txtvoucherKey.text
            End If
        End If
        voucherKey = SysPublic.SafeRequest(IIf(Not SysPublic.IsBlank(voucherKey), voucherKey, fromFrm.txtvoucherKey.Text), 1, 0)
        SearchWhere = IIf(SysPublic.IsBlank(voucherKey), SearchWhere, SearchWhere & " And AccAccRecord.voucherKey='" & voucherKey & "' ")

        'BankKey
        BankKey = ""
        If fromFrm.txtBankKey.SelectedIndex >= 0 Then
            txtBankKey = TryCast(fromFrm.txtBankKey.Items.Item(fromFrm.txtBankKey.SelectedIndex), GwItem)
            If txtBankKey IsNot Nothing Then
                BankKey = txtBankKey.value
                BankTitle = txtBankKey.text
            End If
        End If
        BankKey = SysPublic.SafeRequest(IIf(Not SysPublic.IsBlank(BankKey), BankKey, fromFrm.txtBankKey.Text), 1, 0)
        SearchWhere = IIf(SysPublic.IsBlank(BankKey), SearchWhere, SearchWhere & " And AccAccRecord.BankKey='" & BankKey & "' ")

        '查询类型
        SchType = ""
        ' The search type comes only from a selected item and has no typed fallback; its value is
        ' used directly as the AccAccRecord column name in the LIKE clause.
        If fromFrm.txtSchType.SelectedIndex >= 0 Then
            txtSchType = TryCast(fromFrm.txtSchType.Items.Item(fromFrm.txtSchType.SelectedIndex), GwItem)
            If txtSchType IsNot Nothing Then
                SchType = txtSchType.value
                SearchTypeTitle = txtSchType.text
            End If
        End If

        '关键字
        KeyWords = Trim(SysPublic.SafeRequest(fromFrm.txtKeyWords.Text, 1, 0))
        SqlKeyWords = ""
        ' Both parts are required; for example, SchType "Title" and keyword "abc" give
        ' "AccAccRecord.Title like '%abc%'", while a keyword with no search type adds nothing.
        If Not SysPublic.IsBlank(SchType) And Not SysPublic.IsBlank(KeyWords) Then
            SqlKeyWords = "AccAccRecord." & SchType & " like '%" & KeyWords & "%'"
        End If

        SearchWhere = IIf(SysPublic.IsBlank(SqlKeyWords), SearchWhere, SearchWhere & " And " & SqlKeyWords & " ")


        ' Date range first, then the collected filters; all of them end up in the ON clause of the
        ' inner join.
        Sql2 = Sql2 & SearchWhere

        '查询
        Dim SqlStat As String
        Dim EMoney As Double, i
        ' The typed dataset's AccRecords table sets the column names written to each drNew below
        ' and the table handed to the report.
        Dim dsGWDayAcc As New DataSetGWDayAccount
        Dim dtAccRecords As DataTable = dsGWDayAcc.Tables("AccRecords")
        Dim drNew As DataRow


        Dim runArr

        With dtAccRecords
            ' This list is both the SELECT list and the lookup index: ArrIndex finds a column's
            ' position by its exact text, so every name passed to ArrIndex below must match an
            ' entry here.
            Dim dsTitle As String = "AccBox.Title,AccBank.Title,AccAccRecord.Id,AccAccRecord.RowGUID,AccAccRecord.SNo,AccAccRecord.UserID,AccAccRecord.UserTitle,AccAccRecord.mRed,AccAccRecord.AccDay,AccAccRecord.AccTime,AccAccRecord.BoxKey,AccAccRecord.BookKey,AccAccRecord.CnlKey,AccAccRecord.cueKey,AccAccRecord.subjectKey,AccAccRecord.handlerKey,AccAccRecord.payTypeKey,AccAccRecord.voucherKey,AccAccRecord.BankKey,AccAccRecord.mType,AccAccRecord.eMoney,AccAccRecord.eMoneyHis,AccAccRecord.yMoneyHis,AccAccRecord.bankMoneyHis,AccAccRecord.Title,AccAccRecord.Explain,AccAccRecord.Exp1,AccAccRecord.Exp2,AccAccRecord.Exp3,AccAccRecord.memoSNo,AccAccRecord.AddIp,AccAccRecord.AddTime"
            Dim dsTitleArr As Array = Split(dsTitle, ",")

            ' Rows are limited to the logged-in user's PassId and to Sql2 inside the inner join
            ' with AccBox, so records without a matching box are dropped; the left join keeps
            ' records that have no bank, and the newest AddTime comes first.
            SqlStat = "Select " & dsTitle & " From ((AccAccRecord inner join AccBox On AccAccRecord.BoxKey=AccBox.BoxKey And AccAccRecord.PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' " & Sql2 & ") Left Join AccBank On AccAccRecord.BankKey=AccBank.BankKey) Order By AccAccRecord.AddTime Desc"
            ' runArr is indexed (column, row), as the loop's UBound on dimension 2 and the
            ' runArr(col, i) reads show; when it is not an array, the table stays empty and the
            ' report is still bound.
            runArr = ConnMod.GetRsRows(SqlStat)
            If IsArray(runArr) Then
                For i = 0 To UBound(runArr, 2)
                    drNew = .NewRow
                    ' Id holds the row's position in the result (0, 1, 2, …), not the record's
                    ' database Id.
                    drNew("Id") = i
                    drNew("mRed") = MainMod.mRedTitle(SysPublic.BitValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.mRed"), i).ToString), True)
                    drNew("SNo") = SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.SNo"), i))
                    drNew("AccmType") = MainMod.AccRowmTypeTitle(SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.mType"), i)))
                    AccDay = SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.AccDay"), i))
                    ' A blank AccDay is replaced by 1998-01-01 so CDate does not fail, and it is
                    ' shown as a short date string.
                    AccDay = CDate(IIf(SysPublic.IsBlank(AccDay), "1998-01-01", AccDay))
                    drNew("AccDay") = AccDay.ToShortDateString
                    AccTime = SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.AccTime"), i))
                    ' A blank AccTime likewise becomes 00:00:01 before being formatted as a short
                    ' time.
                    AccTime = CDate(IIf(SysPublic.IsBlank(AccTime), "00:00:01", AccTime))
                    drNew("AccTime") = AccTime.ToShortTimeString
                    drNew("UserID") = SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.UserID"), i).ToString)
                    drNew("UserTitle") = SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.UserTitle"), i))
                    ' The box title comes from the joined AccBox row, while the titles below are
                    ' looked up in the search form's combo box items by value.
                    drNew("AccBox") = SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccBox.Title"), i))
                    ' GwItemKeyToTitle matches the stored key against the items of the given combo
                    ' box, so those lists must still be filled on the search form when the report
                    ' loads.
                    drNew("AccCue") = MainMod.GwItemKeyToTitle(fromFrm.txtcueKey, GwItemEnum.value, SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.cueKey"), i)))
                    drNew("AccSubject") = MainMod.GwItemKeyToTitle(fromFrm.txtsubjectKey, GwItemEnum.value, SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.subjectKey"), i)))
                    drNew("AccHandler") = MainMod.GwItemKeyToTitle(fromFrm.txthandlerKey, GwItemEnum.value, SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.handlerKey"), i)))
                    drNew("AccBank") = MainMod.GwItemKeyToTitle(fromFrm.txtBankKey, GwItemEnum.value, SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.BankKey"), i)))
                    drNew("AccpayType") = MainMod.GwItemKeyToTitle(fromFrm.txtpayTypeKey, GwItemEnum.value, SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.payTypeKey"), i)))
                    drNew("AccVoucher") = MainMod.GwItemKeyToTitle(fromFrm.txtvoucherKey, GwItemEnum.value, SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.voucherKey"), i)))
                    drNew("MemoSNo") = SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.memoSNo"), i))
                    ' The sign follows mType, compared case-insensitively: "s" or "ys" keeps
                    ' eMoney as it is, and "z" or "yz" negates it, so an eMoney of 50 with mType
                    ' "Z" is shown as -50.
                    If LCase(SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.mType"), i))) = "s" Or LCase(SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.mType"), i))) = "ys" Then
                        EMoney = CDbl(SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.eMoney"), i)))
                    ElseIf LCase(SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.mType"), i))) = "z" Or LCase(SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.mType"), i))) = "yz" Then
                        EMoney = CDbl(-SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.eMoney"), i)))
                    End If
                    drNew("AcceMoney") = EMoney
                    drNew("Title") = SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.Title"), i))
                    drNew("Exp") = SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.Explain"), i))
                    drNew("Exp1") = SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.Exp1"), i))
                    drNew("Exp2") = SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.Exp2"), i))
                    drNew("Exp3") = SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.Exp3"), i))
                    ' AddTime is stored as text in the row, not as a date.
                    drNew("AddTime") = SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.AddTime"), i).ToString)
                    drNew("Guid") = SysPublic.ClearNullValue(runArr(SysPublic.ArrIndex(dsTitleArr, "AccAccRecord.RowGUID"), i))
                    .Rows.Add(drNew)
                Next
            End If
        End With

        With Me.ReportViewer1
            ' The embedded report is set first so that it stays in use when no override file is
            ' found on disk.
            .LocalReport.ReportEmbeddedResource = "WelmeFen.AccRecords.rdlc"
            ' The override path is the Report folder under the application's startup directory.
            Dim ReportPath As String = System.Windows.Forms.Application.StartupPath & "\Report\AccRecords.rdlc"
            If CBool(SysPublic.FileIsExist(ReportPath)) Then
                .LocalReport.ReportPath = ReportPath '检查Report目录下是否有对应文件，如果有则加载，没有则显示默认的嵌入资源报表
            End If

            '设置路径之后需要再清空Datasources集合
            .LocalReport.DataSources.Clear()
            ' The name "AccRecords" must match the dataset name used in the report definition,
            ' whether the report is embedded or loaded from file.
            .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("AccRecords", dtAccRecords))

            ' Declaring paraArr(15) gives 16 slots (0 to 15); all of them are filled below, and
            ' the report definition must declare each parameter name.
            Dim paraArr(15) As Microsoft.Reporting.WinForms.ReportParameter, ReportTitle As String
            ' The report title is read from language data by key and path, so it follows the
            ' current interface language.
            ReportTitle = SysLanguageNet.GetLanguageData("ReportTitle", "/Root/sFrm/AccRow")
            paraArr(0) = New Microsoft.Reporting.WinForms.ReportParameter("ReportTitle", ReportTitle)
            ' The dates are converted with CStr, so they appear in the report in the current
            ' culture's format.
            paraArr(1) = New Microsoft.Reporting.WinForms.ReportParameter("DateStart", CStr(fromFrm.DateTimeBegin.Value))
            paraArr(2) = New Microsoft.Reporting.WinForms.ReportParameter("DateEnd", CStr(fromFrm.DateTimeEnd.Value))
            paraArr(3) = New Microsoft.Reporting.WinForms.ReportParameter("BoxTitle", BoxTitle)
            paraArr(4) = New Microsoft.Reporting.WinForms.ReportParameter("cueTitle", cueTitle)
            paraArr(5) = New Microsoft.Reporting.WinForms.ReportParameter("subjectTitle", subjectTitle)
            paraArr(6) = New Microsoft.Reporting.WinForms.ReportParameter("handlerTitle", handlerTitle)
            paraArr(7) = New Microsoft.Reporting.WinForms.ReportParameter("payTypeTitle", payTypeTitle)
            paraArr(8) = New Microsoft.Reporting.WinForms.ReportParameter("voucherTitle", voucherTitle)
            paraArr(9) = New Microsoft.Reporting.WinForms.ReportParameter("BankTitle", BankTitle)
            paraArr(10) = New Microsoft.Reporting.WinForms.ReportParameter("SearchTypeTitle", SearchTypeTitle)
            paraArr(11) = New Microsoft.Reporting.WinForms.ReportParameter("SearchKeyWord", KeyWords)
            ' The four layout parameters are always passed as empty strings.
            paraArr(12) = New Microsoft.Reporting.WinForms.ReportParameter("ReportHead", "")
            paraArr(13) = New Microsoft.Reporting.WinForms.ReportParameter("ReportBottom", "")
            paraArr(14) = New Microsoft.Reporting.WinForms.ReportParameter("ReportLeft", "")
            paraArr(15) = New Microsoft.Reporting.WinForms.ReportParameter("ReportRight", "")
            .LocalReport.SetParameters(paraArr)

            ' Runs after SetParameters so the rendered report uses the new data source and the
            ' header values.
            .RefreshReport()
        End With
    End Sub
End Class
