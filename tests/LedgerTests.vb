''' <summary>Ledger entries: a new entry (AccAccRowAdd), the entry list and its search, linked entries, the report,
''' the accounts list (AccAcc) and its remark editor. Each test logs in as a new PassID, so it sees only its own rows.</summary>
Public Class LedgerTests
    Implements IDisposable
    ''' <summary>
    ''' One shared Random makes customer keys; other tables get GUID keys.
    ''' </summary>
    Private Shared ReadOnly Rnd As New Random()
    ''' <summary>
    ''' xUnit builds a new instance for each test, so this is the culture from before that test.
    ''' Dispose puts it back after the test.
    ''' </summary>
    Private ReadOnly Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
    Public Sub Dispose() Implements IDisposable.Dispose
        Threading.Thread.CurrentThread.CurrentCulture = Culture     ' LogIn's program culture ends with the test
    End Sub

    ''' <summary>A row of table (an account set, a bank account or a client) of the logged-in user; returns its key.</summary>
    Friend Shared Function NewItem(ByVal table As String, ByVal keyField As String, Optional ByVal title As String = "") As String
        ' Customer keys are numbers from 100000 to 999998, since Random.Next excludes its upper
        ' bound. Other keys are "K" followed by a GUID.
        Dim key As String = If(keyField = "UserID", CStr(Rnd.Next(100000, 999999)), "K" & Guid.NewGuid().ToString("N"))
        ' Customers are named in PetName and other tables in Title. An empty title falls back to
        ' the key.
        Exec("Insert Into " & table & "(" & keyField & "," & If(keyField = "UserID", "PetName", "Title") & ",PassID) Values(@p0,@p1,@p2)", key, If(title = "", key, title), Settings.LoginUser.PassID)
        Return key
    End Function

    ''' <summary>Fills the entry form as a user does and saves it as its 保存 button does; returns the message boxes seen.</summary>
    Friend Shared Function SaveEntry(ByVal box As String, ByVal type As String, ByVal money As String, ByVal title As String, Optional ByVal user As String = "", Optional ByVal bank As String = "", Optional ByVal day As Date = Nothing, Optional ByVal memoIds As String = "", Optional ByVal red As Boolean = False) As List(Of String)
        Using f As New AccAccRowAdd With {.AccBoxKey = box, .AccAccRowType = type, .memoIdArr = memoIds}
            f.txtUserID.Tag = user : f.txtMoney.Text = money : f.txtTitle.Text = title : f.RadioAccRed.Checked = red
            ' Nothing here is the default Date, so leaving day out keeps the form's own date.
            If day <> Nothing Then f.txtAccDay.Value = day
            ' The bank is added as the only item and selected, so the save reads this BankKey.
            If bank <> "" Then f.txtBankKey.Items.Add(New GwItem("bank", bank, "", "", "")) : f.txtBankKey.SelectedIndex = 0
            Return TestEnv.Answering("", Sub() f.SaveAccRowData())
        End Using
    End Function

    <Fact>
    Public Sub NewEntryWritesTheRowAndMovesAccountAndBankTotals()
        LogIn()
        Dim box As String = NewItem("AccBox", "BoxKey"), bank As String = NewItem("AccBank", "BankKey"), user As String = NewItem("AccUser", "UserID")
        ' Only the first save's boxes are kept; its message is checked below.
        Dim msgs = SaveEntry(box, "s", "100", "rent", user, bank)
        SaveEntry(box, "s", "50.5", "rent", user, bank)
        SaveEntry(box, "ys", "300", "rent due", user, bank)
        Assert.Equal(SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccRow/Msg/Save.Ok.Add"), msgs.Single().Split("|"c)(0))
        Assert.Equal(3, CInt(Exec("Select count(*) From AccAccRecord Where BoxKey=@p0", box)))
        ' Three entries for the same set and customer share a single AccAcc row.
        Assert.Equal(1, CInt(Exec("Select count(*) From AccAcc Where BoxKey=@p0 And UserID=@p1", box, user)))
        ' sMoney is 100 + 50.5 = 150.5 and ysMoney is 300; nowYsMoney is 300 − 150.5 = 149.5.
        ' Replace(".0","") makes a value such as 300.0 read as 300.
        Assert.Equal("150.5 300 149.5", Exec("Select sMoney||' '||ysMoney||' '||nowYsMoney From AccAcc Where BoxKey=@p0", box).Replace(".0", ""))
        Assert.Equal(150.5, CDbl(Exec("Select sMoney From AccBank Where BankKey=@p0", bank)))   ' 应收 (ys) moves no bank money
    End Sub

    <Fact>
    Public Sub NewEntryAsksForTheAmountThenTheTitle()
        LogIn()
        Dim box As String = NewItem("AccBox", "BoxKey")
        ' A missing amount and a title of only a space are both refused.
        Dim noMoney = SaveEntry(box, "z", "", "lunch"), noTitle = SaveEntry(box, "z", "12", " ")
        Dim hint As String = SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccRow/Msg/Form.Err.1")
        Assert.Equal(hint, noMoney.Single().Split("|"c)(0))
        ' A red entry without an amount gets the same message as any other entry without one.
        Assert.Equal(hint, SaveEntry(box, "z", "", "refund", red:=True).Single().Split("|"c)(0))
        Assert.Equal(hint, noTitle.Single().Split("|"c)(0))
        ' None of the refused saves wrote a row.
        Assert.Equal(0, CInt(Exec("Select count(*) From AccAccRecord Where BoxKey=@p0", box)))
    End Sub

    <Fact>
    Public Sub RedReversedExpenseListsTurnedOverUnderTheExpenseMinusSetting()
        LogIn()
        Dim box As String = NewItem("AccBox", "BoxKey")
        SaveEntry(box, "z", "12.5", "refund", red:=True)
        ' AccRowZMinus = 1 turns red expense entries over in the list; it is set back to 0 at the
        ' end so later tests see the default.
        Settings.UserSoftSettings.AccRowZMinus = 1
        Using f As New AccAccRecord
            ' The last argument 1 reads every matching row whatever the page size, as the search
            ' test below also shows.
            Dim rows As DataTable = f.LoadDataTable("", "", " AccAccRecord.BoxKey='" & box & "'", 0, 10, 1)
            ' The red 12.5 expense lists as 12.5 in AccEMoney.
            Assert.Equal("12.5", CStr(rows.Rows.Cast(Of DataRow).Single()("AccEMoney")))
        End Using
        Settings.UserSoftSettings.AccRowZMinus = 0
    End Sub

    <Fact>
    Public Sub FailedBatchLeavesNothingAndTheNextBatchRuns()
        LogIn()
        Dim box As String = NewItem("AccBox", "BoxKey", "batch")
        ' The update runs first and the insert into a missing table fails. The whole batch is
        ' rolled back, so the title stays "batch".
        Assert.ThrowsAny(Of Exception)(Sub() ConnMod.BatchSql("Update AccBox Set Title='changed' Where BoxKey='" & box & "'; Insert Into NoSuchTable Values(1);"))
        Assert.Equal("batch", CStr(Exec("Select Title From AccBox Where BoxKey=@p0", box)))
        ' A later batch still runs, so the failed one left nothing behind that blocks further
        ' statements.
        ConnMod.BatchSql("Update AccBox Set Title='changed' Where BoxKey='" & box & "';")
        Assert.Equal("changed", CStr(Exec("Select Title From AccBox Where BoxKey=@p0", box)))
    End Sub

    <Fact>
    Public Sub VoucherPrintRendersTheEntryAndNamesAMissingPrinter()
        LogIn()
        Dim box As String = NewItem("AccBox", "BoxKey")
        SaveEntry(box, "s", "8", "ticket")
        Dim id As Integer = CInt(Exec("Select Id From AccAccRecord Where BoxKey=@p0", box))
        ' Rendering gave pages (else the no-data message); they go to the default printer if there is one.
        Dim ex As Exception = Record.Exception(Sub() MainMod.AccRowDPrint(id, "T"))
        ' The expected result depends on whether a default printer exists: with one the print must
        ' not throw, without one the exception names the missing printer.
        If New Drawing.Printing.PrinterSettings().IsValid Then
            Assert.Null(ex)
        Else
            Assert.Equal(SysLanguageNet.GetLanguageData("NoDefaultPrinter", "/Root/sPbcOpn/PrintLocalReport"), ex.Message)
        End If
    End Sub

    <Fact>
    Public Sub EntryListSearchGivesTheFilteredPageAcrossDayAndMonthChanges()
        LogIn()
        Dim box As String = NewItem("AccBox", "BoxKey"), otherBox As String = NewItem("AccBox", "BoxKey")
        ' Four entries fall on the 9th, 10th and 30th (at 11 PM) of one month and on the 1st of
        ' the next; each amount is its day number.
        For Each d As Date In {#9/9/2026#, #9/10/2026#, #9/30/2026 11:00:00 PM#, #10/1/2026#}
            SaveEntry(box, "z", CStr(d.Day), "paid " & d.Day, day:=d)
        Next
        ' This entry lies in the date range but lacks "paid" in its title, and the next one is in
        ' another set; neither may be found.
        SaveEntry(box, "z", "10", "other", day:=#9/20/2026#)
        SaveEntry(otherBox, "z", "10", "paid elsewhere", day:=#9/20/2026#)
        Using f As New AccAccRecord
            f.SchTypeList(f.txtSchType) : f.txtSchType.SelectedIndex = 3      ' Title
            f.txtKeyWords.Text = "paid"
            f.txtBoxKey.Items.Add(New GwItem(box, box, box, "", "")) : f.txtBoxKey.SelectedIndex = 0
            f.txtTimeAccDay.Checked = True
            ' The end date is given as midnight of the 30th, yet the 11 PM entry is found, so the
            ' whole end day counts; the 1st of the next month is left out.
            f.DateTimeBegin.Value = #9/9/2026# : f.DateTimeEnd.Value = #9/30/2026#
            Dim trem As String = f.SearchTrem()
            ' "all that match" (print/Excel all) reads every row; the list one page at a time.
            Dim all As DataTable = f.LoadDataTable("", "", trem, 0, 2, 1)
            ' The three matches are sorted as text, which puts "paid 10" before "paid 9".
            Assert.Equal("paid 10,paid 30,paid 9", String.Join(",", all.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Title"))).OrderBy(Function(s) s)))
            f.LoadDBList(trem, 0, 2)
            ' With page size 2, page 0 shows two of the three matches and page 1 shows the third.
            Assert.Equal(2, CType(f.MultiColHeaderDgv1.DataSource, DataTable).Rows.Count)
            f.LoadDBList(trem, 1, 2)
            Assert.Equal(1, CType(f.MultiColHeaderDgv1.DataSource, DataTable).Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub EditInItsTabSavesTheEntryAndTheLastTabClosesItsHost()
        LogIn()
        Dim box As String = NewItem("AccBox", "BoxKey")
        SaveEntry(box, "z", "12", "lunch")
        Dim id As String = CStr(Exec("Select Id From AccAccRecord Where BoxKey=@p0", box))
        Dim main As sFrame = WelmeFen.My.MyProject.Forms.sFrame
        TestEnv.Answering("", Sub() main.Show())     ' the tabs' host opens in the main window
        Using list As New AccAccRecord
            ' RowInfo opens the entry's edit tab, tagged Frm_AccAccRowUpd_ plus the Id, inside a
            ' host window.
            TestEnv.Answering("", Sub() list.RowInfo(id, Nothing, "lunch"))
        End Using
        Dim upd As AccAccRowUpd = SysFrm.FrmFind("Frm_AccAccRowUpd_" & id, GatherWealthSysPublicNet.FormClass.checkTypeEnum.Tag)
        ' The host is taken before saving: the save closes the tab, and as the last tab it
        ' disposes the host.
        Dim host As Form = upd.SpaceFrm
        upd.txtTitle.Text = "dinner"
        TestEnv.Answering("", Sub() upd.SaveAccRowData())
        Assert.Equal("dinner 12", CStr(Exec("Select Title||' '||eMoney From AccAccRecord Where Id=@p0", id)).Replace(".0", ""))
        Assert.True(host.IsDisposed)
        main.Hide()
    End Sub

    <Fact>
    Public Sub LinkedEntryWritesItsNumberIntoTheChosenRows()
        LogIn()
        Dim box As String = NewItem("AccBox", "BoxKey")
        For Each t In {"bill one", "bill two", "bill three"} : SaveEntry(box, "ys", "40", t) : Next
        ' group_concat gives the first two bills' Ids joined by commas; these become the rows the
        ' new entry links to.
        Dim ids As String = Exec("Select group_concat(Id) From AccAccRecord Where BoxKey=@p0 And Title<>'bill three'", box)
        Using f As New AccAccRowAdd With {.AccBoxKey = box, .AccAccRowType = "s", .memoIdArr = ids}
            TestEnv.Answering("", Sub() f.Show())     ' its save empties the form through the 重置 button
            For Each t In {"paid bills", "tip"}     ' the form's next entry is a plain one: the link went with its save
                f.txtMoney.Text = "80" : f.txtTitle.Text = t
                TestEnv.Answering("", Sub() f.SaveAccRowData())
            Next
        End Using
        ' The paying entry's SNo is written into memoSNo of the two chosen bills only; bill three
        ' keeps an empty memoSNo.
        Dim sno As String = Exec("Select SNo From AccAccRecord Where BoxKey=@p0 And Title='paid bills'", box)
        Assert.Equal(2, CInt(Exec("Select count(*) From AccAccRecord Where BoxKey=@p0 And memoSNo=@p1", box, sno)))
        Assert.Equal("", SysPublicClass.ClearNullValue(Exec("Select memoSNo From AccAccRecord Where BoxKey=@p0 And Title='bill three'", box)))
    End Sub

    <Fact>
    Public Sub ReportHoldsTheRowsOfTheListsFilter()
        LogIn()
        Dim box As String = NewItem("AccBox", "BoxKey"), otherBox As String = NewItem("AccBox", "BoxKey")
        SaveEntry(box, "s", "7", "in range", day:=#3/5/2026#)
        SaveEntry(box, "z", "8", "too late", day:=#4/5/2026#)
        SaveEntry(otherBox, "s", "9", "other set", day:=#3/5/2026#)
        ' toSpace and the Tag let the report find this list by fromFrmTag and use its filter.
        Using f As New AccAccRecord With {.toSpace = 1, .Tag = "Frm_AccAccRecord" & box}
            TestEnv.Answering("", Sub() f.Show())
            f.txtBoxKey.SelectedItem = f.txtBoxKey.Items.Cast(Of GwItem).First(Function(i) CStr(i.value) = box)
            f.txtTimeAccDay.Checked = True
            f.DateTimeBegin.Value = #3/1/2026# : f.DateTimeEnd.Value = #3/31/2026#
            Using r As New AccAccRowReport With {.fromFrmTag = f.Tag}
                r.loadAccStatData()
                Dim dt As DataTable = r.ReportViewer1.LocalReport.DataSources.Single().Value
                ' Only the entry of this set inside the month is reported: the one a month later
                ' and the one in the other set are left out.
                Assert.Equal("in range|7|" & box, String.Join(";", dt.Rows.Cast(Of DataRow).Select(Function(x) x("Title") & "|" & x("AcceMoney") & "|" & x("AccBox"))))
            End Using
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AccountsListPagesSumsAndEditsTheRemark()
        LogIn()
        Dim box As String = NewItem("AccBox", "BoxKey"), u1 As String = NewItem("AccUser", "UserID"), u2 As String = NewItem("AccUser", "UserID")
        SaveEntry(box, "s", "30", "from one", u1) : SaveEntry(box, "s", "12", "from two", u2)
        Using acc As New AccAcc With {.toSpace = 1, .Tag = "Frm_AccAcc" & box}
            TestEnv.Answering("", Sub() acc.Show())
            ' Page size 1 with the sum line on shows one account and then the sum.
            acc.txtPageSize.Text = "1" : acc.txtIsShowSumLine.Checked = True
            acc.SearchBin()
            Dim sCol As Integer = acc.ListView1.Columns.IndexOfKey("HeadersMoney")
            Assert.Equal(2, acc.ListView1.Items.Count)                                   ' one account and the sum line
            Dim lv As New ListView
            acc.SearchBin(lv, 1)                                                          ' every account, as 打印/导出 all read them
            Assert.Equal("12,30,42", String.Join(",", lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(sCol).Text).OrderBy(Function(t) t)))
            ' The sum line comes last.
            Assert.Equal("42", lv.Items(lv.Items.Count - 1).SubItems(sCol).Text)
            Dim id As String = CStr(acc.ListView1.Items(0).Tag)
            ' List items are keyed "Id" plus the AccAcc Id, so ItemKey lets the editor update the
            ' right row in acc after its save.
            Using info As New AccAccInfo With {.fromFrm = acc, .Id = id, .ItemKey = "Id" & id}
                info.txtExp.Text = "pays late"
                TestEnv.Answering("", Sub()
                                         info.Show()
                                         info.btnSave.PerformClick()
                                     End Sub)
            End Using
            ' The remark is saved to the table and also shown in the open list row.
            Assert.Equal("pays late", Exec("Select Remark From AccAcc Where Id=@p0", id))
            Assert.Equal("pays late", acc.ListView1.Items("Id" & id).SubItems(acc.ListView1.Columns.IndexOfKey("HeaderRemark")).Text)
            acc.Close()
        End Using
    End Sub
End Class
