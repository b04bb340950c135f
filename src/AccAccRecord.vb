' Shows the current user's account records as a paged, read-only grid and builds the search
' condition behind it. Load fills the filter lists first, because LoadDataTable turns stored keys
' into captions through those same combo boxes. SearchBin reads the search bar through SearchTrem,
' and LoadDBList binds the table that LoadDataTable returns. LoadDataTable also reports which page
' rows to colour red or blue. SltRowIds and AllRowsDataTable give callers the selected ids and the
' rows that match the current search, and toSpace decides whether the form runs as an MDI child
' with its own tab.
Partial Public Class AccAccRecord
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' 0 means a standalone MDI window with its own tab; 1 means the form is docked in another
    ''' form's panel (MainMod.AccAccRecordGoToSpace).
    ''' </summary>
    Friend toSpace As Integer = 0
    ''' <summary>
    ''' Extra conditions set by AccBook after opening (the list has no book or channel filter box);
    ''' every search adds them.
    ''' </summary>
    Public RowBookKeyTrem As String = "", RowCnlKeyTrem As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Standard designer disposal: the base Dispose sits in Finally so it still runs if
        ' disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private Sub AccAccRecord_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only a standalone window (toSpace = 0) becomes an MDI child and gets a page tab; a form
        ' docked in another panel skips both.
        If toSpace = 0 Then Me.MdiParent = sFrame
        If toSpace = 0 Then sFrame.AddPageTabItem(Me.Tag, Me.Text)
        PictureExtHide()                                       '隐藏展开层
        ' The grid is view-only, because rows are rebuilt from the database on every search and
        ' edits would not be saved.
        With Me.MultiColHeaderDgv1
            .ReadOnly = True                 '内容不可编辑
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
        End With
        ' Item 0 is the SNo entry that SchTypeList adds first, so keyword searches start on SNo.
        SchTypeList(Me.txtSchType)                                  '搜索条件
        Me.txtSchType.SelectedIndex = 0
        Me.txtPageSize.Text = UserSoftSettings.PageSize             '默认显示行数设置
        ' The account-set list is filled and its first item chosen; SearchTrem adds no condition
        ' when that item's key is blank, "all" or "root".
        txtBoxKeyList(Me.txtBoxKey)
        Me.txtBoxKey.SelectedIndex = 0
        ' This must run before the first LoadDBList, since GwItemKeyToTitle resolves keys against
        ' these combo boxes.
        loadKeyListAll()
        Me.DateTimeEnd.Value = Date.Now.Date.AddDays(1)               '默认截止到明天零点, as MainMod's openers set it
        If toSpace = 0 Then
            SysNet.FormEffect(Me, "in", SoftLocationSetting.FrmEffect)
        End If
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Mirrors Load: only the standalone window removes its tab and plays the closing effect.
        If toSpace = 0 Then
            sFrame.DelPageTabItem(Me.Tag)
            SysNet.FormEffect(Me, "out", SoftLocationSetting.FrmEffect)
        End If
    End Sub

    ''' <summary>
    ''' Each item's value is an AccAccRecord column name that SearchTrem puts after "AccAccRecord."
    ''' in a like clause, so a new item needs a real column as its value. obj is untyped and
    ''' late-bound, so it must expose Items.
    ''' </summary>
    Public Sub SchTypeList(ByRef obj)
        With obj
            .Items.Add(New GwItem(AccRowColumnsTitle("SNo"), "SNo", "", "", ""))
            .Items.Add(New GwItem(AccRowColumnsTitle("UserID"), "UserID", "", "", ""))
            .Items.Add(New GwItem(AccRowColumnsTitle("UserTitle"), "UserTitle", "", "", ""))
            .Items.Add(New GwItem(AccRowColumnsTitle("Title"), "Title", "", "", ""))
            .Items.Add(New GwItem(AccRowColumnsTitle("Explain"), "Explain", "", "", ""))
            .Items.Add(New GwItem(AccRowColumnsTitle("Exp1"), "Exp1", "", "", ""))
            .Items.Add(New GwItem(AccRowColumnsTitle("Exp2"), "Exp2", "", "", ""))
            .Items.Add(New GwItem(AccRowColumnsTitle("Exp3"), "Exp3", "", "", ""))
            ' The caption comes from the AccMemoSNo title, but the searched column is memoSNo.
            .Items.Add(New GwItem(AccRowColumnsTitle("AccMemoSNo"), "memoSNo", "", "", ""))
        End With
    End Sub

    ''' <summary>
    ''' Fills the filter lists (project, subject, handler, pay type, voucher, bank) with the same
    ''' items an account set window loads, keyed by value as LoadDataTable's GwItemKeyToTitle reads
    ''' them. Subjects hold both the income and the expense list.
    ''' </summary>
    Private Sub loadKeyListAll()
        ' A temporary AccBox fills its own lists, the items are copied across, and the form is
        ' disposed once the copy is done.
        Dim keyBox As New AccBox
        With keyBox
            .loadKeyListAll()
            txtcueKey.Items.AddRange(.txtcueKey.Items.Cast(Of Object).ToArray)
            ' Income and expense subjects go into one list, so one lookup resolves either kind of
            ' subject key.
            txtsubjectKey.Items.AddRange(.txtsubjectKeyIn.Items.Cast(Of Object).ToArray)
            txtsubjectKey.Items.AddRange(.txtsubjectKeyOut.Items.Cast(Of Object).ToArray)
            txthandlerKey.Items.AddRange(.txthandlerKey.Items.Cast(Of Object).ToArray)
            txtpayTypeKey.Items.AddRange(.txtpayTypeKey.Items.Cast(Of Object).ToArray)
            txtvoucherKey.Items.AddRange(.txtvoucherKey.Items.Cast(Of Object).ToArray)
            txtBankKey.Items.AddRange(.txtBankKey.Items.Cast(Of Object).ToArray)
        End With
        keyBox.Dispose()
    End Sub

#Region "读取账目列表"
    ''' <summary>
    ''' 获取表格数据
    ''' </summary>
    ''' <param name="mBlueArrStr">蓝色记录(收入)
    ''' <param name="QTrem">查询条件
    ''' <param name="ePage">当前第几页
    ''' <param name="ePageSize">每页显示多少条 0为系统默认
    ''' <param name="toViewListView">是否只读取表格用到的数据 0否 - 1是
    Public Function LoadDataTable(ByRef mRedArrStr As String, ByRef mBlueArrStr As String, Optional ByVal QTrem As String = "", Optional ByVal ePage As Int32 = 0, Optional ByVal ePageSize As Int32 = 0, Optional ByVal toViewListView As Int32 = 0)
        ' A page size of 0 falls back to the user's default. For example, SearchBin with an empty
        ' size box passes whatever BitTrueValue returns.
        ePageSize = IIf(ePageSize = 0, UserSoftSettings.PageSize, ePageSize)
        ' A non-blank condition gets an " And " prefix so it can follow the PassId clause in the
        ' where text; a blank one adds nothing.
        QTrem = IIf(SysPublic.IsBlank(QTrem), "", " And " & QTrem)
        ' Each column is added only when its flag is 1, and the row loop below must test exactly
        ' the same conditions. Writing to a column that was never added throws.
        Dim ColEnabled As ShowFldMod.FldAccRowType = UserSoftConfig.Fld.AccRow
        Dim Dt As New DataTable("Rock")
        Dim DtR As DataRow
        With Dt
            ' Id is always present: it holds the record id, or the no-data text when nothing is
            ' found.
            .Columns.Add("Id", Type.GetType("System.String"))
            If ColEnabled.mRed = 1 Then
                .Columns.Add("mRed", Type.GetType("System.String"))
            End If

            If ColEnabled.mType = 1 Then
                .Columns.Add("mType", Type.GetType("System.String"))
            End If
            ' User columns also need the user feature switched on, and the row loop repeats this
            ' outer check.
            If UserSoftFn.OpenUser = 1 Then
                If ColEnabled.UserID = 1 Then
                    .Columns.Add("UserID", Type.GetType("System.String"))
                End If
                If ColEnabled.UserTitle = 1 Then
                    .Columns.Add("UserTitle", Type.GetType("System.String"))
                End If
            End If
            If ColEnabled.AccEMoney = 1 Then
                .Columns.Add("AccEMoney", Type.GetType("System.String"))
            End If

            If ColEnabled.AccEMoneyHis = 1 Then
                .Columns.Add("AccEMoneyHis", Type.GetType("System.String"))
            End If

            If ColEnabled.AccYMoneyHis = 1 Then
                .Columns.Add("AccYMoneyHis", Type.GetType("System.String"))
            End If

            If ColEnabled.AccDay = 1 Then
                .Columns.Add("AccDay", Type.GetType("System.String"))
            End If

            If ColEnabled.AccTime = 1 Then
                .Columns.Add("AccTime", Type.GetType("System.String"))
            End If
            If ColEnabled.Title = 1 Then
                .Columns.Add("Title", Type.GetType("System.String"))
            End If
            If ColEnabled.Explain = 1 Then
                .Columns.Add("Explain", Type.GetType("System.String"))
            End If
            If ColEnabled.Exp1 = 1 Then
                .Columns.Add("Exp1", Type.GetType("System.String"))
            End If
            If ColEnabled.Exp2 = 1 Then
                .Columns.Add("Exp2", Type.GetType("System.String"))
            End If
            If ColEnabled.Exp3 = 1 Then
                .Columns.Add("Exp3", Type.GetType("System.String"))
            End If
            If ColEnabled.AccBank = 1 Then
                .Columns.Add("AccBank", Type.GetType("System.String"))
            End If

            If ColEnabled.bankMoneyHis = 1 Then
                .Columns.Add("bankMoneyHis", Type.GetType("System.String"))
            End If

            If ColEnabled.AccpayType = 1 Then
                .Columns.Add("AccpayType", Type.GetType("System.String"))
            End If
            If ColEnabled.AccVoucher = 1 Then
                .Columns.Add("AccVoucher", Type.GetType("System.String"))
            End If

            If ColEnabled.AccMemoSNo = 1 Then
                .Columns.Add("AccMemoSNo", Type.GetType("System.String"))
            End If
            If UserSoftFn.OpenCourse = 1 And ColEnabled.AccCue = 1 Then
                .Columns.Add("AccCue", Type.GetType("System.String"))
            End If
            If ColEnabled.AccSubject = 1 Then
                .Columns.Add("AccSubject", Type.GetType("System.String"))
            End If
            If ColEnabled.AccHandler = 1 Then
                .Columns.Add("AccHandler", Type.GetType("System.String"))
            End If
            If ColEnabled.AccBox = 1 Then
                .Columns.Add("AccBox", Type.GetType("System.String"))
            End If
            If UserSoftFn.OpenAccBoxBook = 1 And ColEnabled.AccBoxBook = 1 Then
                .Columns.Add("AccBoxBook", Type.GetType("System.String"))
            End If
            If UserSoftFn.OpenAccBoxChnl = 1 And ColEnabled.AccBoxCnl = 1 Then
                .Columns.Add("AccBoxCnl", Type.GetType("System.String"))
            End If

            If ColEnabled.SNo = 1 Then
                .Columns.Add("SNo", Type.GetType("System.String"))
            End If
            If UserSoftSettings.ShowAddTime = 1 And ColEnabled.AddTime = 1 Then
                .Columns.Add("AddTime", Type.GetType("System.String"))
            End If
            If ColEnabled.AddIp = 1 Then
                .Columns.Add("AddIp", Type.GetType("System.String"))
            End If

            If UserSoftSettings.ShowGUID = 1 And ColEnabled.GUID = 1 Then
                .Columns.Add("GUID", Type.GetType("System.String"))
            End If
        End With
        ' The select list is also the map for reading results: every name passed to ArrIndex below
        ' must match one of these entries character for character.
        Dim StrSql As String = "AccBox.Title,AccAccRecord.Id,AccAccRecord.RowGUID,AccAccRecord.SNo,AccAccRecord.UserID,AccAccRecord.UserTitle,AccAccRecord.mRed,AccAccRecord.AccDay,AccAccRecord.AccTime,AccAccRecord.BoxKey,AccAccRecord.BookKey,AccAccRecord.CnlKey,AccAccRecord.cueKey,AccAccRecord.subjectKey,AccAccRecord.handlerKey,AccAccRecord.payTypeKey,AccAccRecord.voucherKey,AccAccRecord.BankKey,AccAccRecord.mType,AccAccRecord.eMoney,AccAccRecord.eMoneyHis,AccAccRecord.yMoneyHis,AccAccRecord.bankMoneyHis,AccAccRecord.Title,AccAccRecord.Explain,AccAccRecord.Exp1,AccAccRecord.Exp2,AccAccRecord.Exp3,AccAccRecord.memoSNo,AccAccRecord.AddIp,AccAccRecord.AddTime"
        ' Split keeps each entry's position, and each value is read from the row at that position.
        Dim LArr As Array = Split(StrSql, ",")
        Dim LData
        ' AccBox is joined on BoxKey so its title can be shown. Rows are limited to the logged-in
        ' user's PassID, newest AddTime first. ePage goes through BitValue before use as the page
        ' number.
        LData = ConnMod.DataPageList(" (AccAccRecord inner join AccBox On AccAccRecord.BoxKey=AccBox.BoxKey) ", "AccAccRecord.id", StrSql, ePageSize, SysPublic.BitValue(ePage), "AccAccRecord.PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' " & QTrem, "", "AccAccRecord.AddTime Desc", 0, toViewListView)
        ' Results come back as a two-dimensional array, first index the field and second the row,
        ' which is why UBound uses dimension 2.
        If IsArray(LData) Then
            Dim i, nMax
            nMax = UBound(LData, 2)
            For i = 0 To nMax
                DtR = Dt.NewRow()
                DtR("Id") = SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.Id"), i).ToString)
                If ColEnabled.mRed = 1 Then
                    DtR("mRed") = MainMod.mRedTitle(SysPublic.BitValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.mRed"), i).ToString), True)
                End If
                If ColEnabled.SNo = 1 Then
                    DtR("SNo") = SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.SNo"), i))
                End If
                If ColEnabled.mType = 1 Then
                    DtR("mType") = MainMod.AccRowmTypeTitle(SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.mType"), i)))
                End If
                Dim xValD, xValT
                xValD = SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.AccDay"), i))
                ' A blank day becomes a fixed fallback date so CDate does not fail; xDateD is
                ' computed even when the column is hidden.
                Dim xDateD As Date = CDate(IIf(SysPublic.IsBlank(xValD), "1998-01-01", xValD))
                If ColEnabled.AccDay = 1 Then
                    DtR("AccDay") = xDateD.ToShortDateString
                End If

                xValT = SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.AccTime"), i))
                ' In the same way a blank time becomes a fallback time, and only the short time
                ' text is shown.
                Dim xDateT As Date = CDate(IIf(SysPublic.IsBlank(xValT), "00:00:01", xValT))
                If ColEnabled.AccTime = 1 Then
                    DtR("AccTime") = xDateT.ToShortTimeString
                End If
                If UserSoftFn.OpenUser = 1 Then
                    If ColEnabled.UserID = 1 Then
                        DtR("UserID") = SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.UserID"), i).ToString)
                    End If
                    If ColEnabled.UserTitle = 1 Then
                        DtR("UserTitle") = SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.UserTitle"), i))
                    End If
                End If
                If ColEnabled.AccBox = 1 Then
                    DtR("AccBox") = SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccBox.Title"), i))
                End If
                If UserSoftFn.OpenAccBoxBook = 1 And ColEnabled.AccBoxBook = 1 Then
                    ' Book and channel are shown as raw keys, with no title lookup.
                    DtR("AccBoxBook") = SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.BookKey"), i))
                End If
                If UserSoftFn.OpenAccBoxChnl = 1 And ColEnabled.AccBoxCnl = 1 Then
                    DtR("AccBoxCnl") = SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.CnlKey"), i))
                End If

                If UserSoftFn.OpenCourse = 1 And ColEnabled.AccCue = 1 Then
                    ' Keys that are present are turned into captions through the lists filled by
                    ' loadKeyListAll.
                    DtR("AccCue") = MainMod.GwItemKeyToTitle(txtcueKey, 1, SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.cueKey"), i)))
                End If
                If ColEnabled.AccSubject = 1 Then
                    DtR("AccSubject") = MainMod.GwItemKeyToTitle(txtsubjectKey, 1, SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.subjectKey"), i)))
                End If
                If ColEnabled.AccHandler = 1 Then
                    DtR("AccHandler") = MainMod.GwItemKeyToTitle(txthandlerKey, 1, SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.handlerKey"), i)))
                End If
                If ColEnabled.AccBank = 1 Then
                    DtR("AccBank") = MainMod.GwItemKeyToTitle(txtBankKey, 1, SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.BankKey"), i)))
                End If
                If ColEnabled.bankMoneyHis = 1 Then
                    DtR("bankMoneyHis") = SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.bankMoneyHis"), i))
                End If
                If ColEnabled.AccpayType = 1 Then
                    DtR("AccpayType") = MainMod.GwItemKeyToTitle(txtpayTypeKey, 1, SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.payTypeKey"), i)))
                End If
                If ColEnabled.AccVoucher = 1 Then
                    DtR("AccVoucher") = MainMod.GwItemKeyToTitle(txtvoucherKey, 1, SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.voucherKey"), i)))
                End If
                If ColEnabled.AccMemoSNo = 1 Then
                    DtR("AccMemoSNo") = SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.memoSNo"), i))
                End If
                ' Lowercased so "Z" and "YZ" also match the sign rule below.
                Dim mType As String = LCase(SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.mType"), i)))
                If ColEnabled.AccEMoney = 1 Then
                    ' The sign is turned over after CDbl. For example, mType "yz" with
                    ' AccRowZMinus = 1 and a stored "12.5" gives -12.5, and a stored "-12.5" gives 12.5.
                    DtR("AccEMoney") = IIf((mType = "z" Or mType = "yz") And UserSoftSettings.AccRowZMinus = 1, -1, 1) * CDbl(SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.eMoney"), i)))
                End If
                If ColEnabled.AccEMoneyHis = 1 Then
                    ' Same sign rule as AccEMoney. With AccRowZMinus = 1 and mType "z", a stored
                    ' "30" shows as -30; with mType "s" it stays 30.
                    DtR("AccEMoneyHis") = IIf((mType = "z" Or mType = "yz") And UserSoftSettings.AccRowZMinus = 1, -1, 1) * CDbl(SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.eMoneyHis"), i)))
                End If
                If ColEnabled.AccYMoneyHis = 1 Then
                    DtR("AccYMoneyHis") = IIf((mType = "z" Or mType = "yz") And UserSoftSettings.AccRowZMinus = 1, -1, 1) * CDbl(SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.yMoneyHis"), i)))
                End If
                If ColEnabled.Title = 1 Then
                    DtR("Title") = SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.Title"), i))
                End If
                If ColEnabled.Explain = 1 Then
                    DtR("Explain") = SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.Explain"), i))
                End If
                If ColEnabled.Exp1 = 1 Then
                    DtR("Exp1") = SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.Exp1"), i))
                End If
                If ColEnabled.Exp2 = 1 Then
                    DtR("Exp2") = SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.Exp2"), i))
                End If
                If ColEnabled.Exp3 = 1 Then
                    DtR("Exp3") = SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.Exp3"), i))
                End If
                If UserSoftSettings.ShowAddTime = 1 And ColEnabled.AddTime = 1 Then
                    DtR("AddTime") = SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.AddTime"), i))
                End If
                If ColEnabled.AddIp = 1 Then
                    DtR("AddIp") = SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.AddIp"), i))
                End If
                If UserSoftSettings.ShowGUID = 1 And ColEnabled.GUID = 1 Then
                    DtR("GUID") = SysPublic.ClearNullValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.RowGUID"), i))
                End If
                Dt.Rows.Add(DtR)
                ' Records the page-row index of each reversal. For example, if rows 0 and 2 have
                ' mRed 1 and row 1 has 0, the result is "0,2,". The trailing comma gives an empty
                ' piece that LoadDBList drops with IsNumeric.
                mRedArrStr = IIf(SysPublic.BitValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.mRed"), i).ToString) = 0, mRedArrStr, mRedArrStr & i & ",")
                ' Row indexes whose eMoney reads as 0 are collected the same way for blue
                ' highlighting.
                mBlueArrStr = IIf(CDbl(SysPublic.BitValue(LData(SysPublic.ArrIndex(LArr, "AccAccRecord.eMoney"), i).ToString)) = 0, mBlueArrStr & i & ",", mBlueArrStr)

            Next
        Else
            ' With no result array, a single row carries the no-data text in Id. That is why
            ' SltRowIds ignores non-numeric ids.
            DtR = Dt.NewRow()
            DtR("Id") = SysLanguageNet.GetLanguageData("text", "/Root/sPbcOpn/sData/noData")
            Dt.Rows.Add(DtR)
        End If
        LoadDataTable = Dt
    End Function

#End Region

    ''' <summary>
    ''' Fills the grid with one page: columns as LoadDataTable makes them, captions from
    ''' AccRowColumnsTitle, red-reversal rows red and zero-amount rows blue when the user's
    ''' settings ask for it.
    ''' </summary>
    Public Sub LoadDBList(Optional ByVal QTrem As String = "", Optional ByVal ePage As Integer = 0, Optional ByVal ePageSize As Integer = 0)
        ' Both lists start empty and LoadDataTable appends to them ByRef.
        Dim mRedArrStr As String = "", mBlueArrStr As String = ""
        ' The loading picture is shown while the query runs and cleared once the grid is coloured.
        LoadDataPic(PicLoadData, "load")
        With MultiColHeaderDgv1
            ' Rebinding replaces the whole grid, so column set and order follow LoadDataTable's
            ' current flags.
            .DataSource = LoadDataTable(mRedArrStr, mBlueArrStr, QTrem, ePage, ePageSize)
            ' Column names are the DataTable names, so AccRowColumnsTitle receives keys such as
            ' "AccEMoney".
            For Each dgvCol As DataGridViewColumn In .Columns
                dgvCol.HeaderText = AccRowColumnsTitle(dgvCol.Name)
            Next
            If UserSoftSettings.AccRowRedHilite = 1 Then
                ' The indexes are page-row positions, valid because grid rows follow DataTable row
                ' order right after binding.
                For Each rowI As String In Split(mRedArrStr, ",")
                    If IsNumeric(rowI) Then .Rows(CInt(rowI)).DefaultCellStyle.ForeColor = Color.Red
                Next
            End If
            If UserSoftSettings.AccRowZeroHilite = 1 Then
                ' Applied after red, so a row in both lists ends up blue.
                For Each rowI As String In Split(mBlueArrStr, ",")
                    If IsNumeric(rowI) Then .Rows(CInt(rowI)).DefaultCellStyle.ForeColor = Color.Blue
                Next
            End If
        End With
        LoadDataPic(PicLoadData, "")
    End Sub

    '搜索
    Public Sub SearchBin()
        ' txtPage is 1-based in the UI and is passed as a 0-based page.
        LoadDBList(SearchTrem(), SysPublic.BitValue(Me.txtPage.Text) - 1, SysPublic.BitTrueValue(Me.txtPageSize.Text))
        ' The extended filter panel is hidden after each search.
        PictureExtHide()
    End Sub

    ''' <summary>
    ''' The condition built from the search bar and the extended filters, in the same way
    ''' AccAccRowReport reads them: date range on AddTime or AccDay, keyword on the chosen field,
    ''' account set ("all" = none), project ("root" = none), bank, subject, handler, pay type,
    ''' voucher, plus RowBookKeyTrem / RowCnlKeyTrem.
    ''' </summary>
    Public Function SearchTrem() As String
        ' The checkbox chooses between the booking day and the entry time, and the picker values
        ' are joined as text into a Between range. For example, with AccDay checked the condition
        ' reads (AccAccRecord.AccDay Between '<begin>' And '<end>').
        Dim QTrem As String = "(AccAccRecord." & IIf(txtTimeAccDay.Checked, "AccDay", "AddTime") & " Between '" & DateTimeBegin.Value & "' And '" & DateTimeEnd.Value & "')"
        ' Both values pass through SafeRequest before they go into the condition.
        Dim schType As String = SltKey(txtSchType), schTxt As String = SysPublic.SafeRequest(Trim(txtKeyWords.Text), 1, 0)
        ' A keyword condition is added only when both a field and a text are present; an empty
        ' keyword box searches by date and filters alone.
        If Not SysPublic.IsBlank(schType) And Not SysPublic.IsBlank(schTxt) Then
            QTrem &= " And AccAccRecord." & schType & " like '%" & schTxt & "%'"
        End If
        ' These two arrays are parallel: index i pairs a column with its combo box, so both must
        ' keep the same length and order.
        Dim keyFld() As String = {"BoxKey", "cueKey", "BankKey", "subjectKey", "handlerKey", "payTypeKey", "voucherKey"}
        Dim keyObj() As ComboBox = {txtBoxKey, txtcueKey, txtBankKey, txtsubjectKey, txthandlerKey, txtpayTypeKey, txtvoucherKey}
        For i As Integer = 0 To UBound(keyFld)
            Dim eKey As String = SltKey(keyObj(i))
            ' Blank, "all" and "root" (in any letter case) mean no filter on that field; any other
            ' key becomes an equality test.
            If Not SysPublic.IsBlank(eKey) And LCase(eKey) <> "all" And LCase(eKey) <> "root" Then
                QTrem &= " And AccAccRecord." & keyFld(i) & "='" & eKey & "'"
            End If
        Next
        ' Conditions set from outside are added as they are, after all the form's own filters.
        For Each eTrem As String In {RowBookKeyTrem, RowCnlKeyTrem}
            If Not SysPublic.IsBlank(eTrem) Then QTrem &= " And " & eTrem
        Next
        Return QTrem
    End Function

    ' The chosen item's key, or the typed text when no item is chosen (as AccAccRowReport reads it).
    Private Function SltKey(ByVal eObj As ComboBox) As String
        ' TryCast gives Nothing when the selection is not a GwItem, or when nothing is selected.
        Dim eItem As GwItem = TryCast(eObj.SelectedItem, GwItem)
        ' Text typed into the box is used when no item is chosen, so a free key also filters.
        Return SysPublic.SafeRequest(If(eItem Is Nothing, eObj.Text, eItem.value), 1, 0)
    End Function

    ' Ids of the selected grid rows, comma-joined (the no-data row has none).
    Public Function SltRowIds() As String
        Dim ids As New List(Of String)
        ' Only selected rows are read, and the order follows SelectedRows, not the grid order.
        For Each dgvRow As DataGridViewRow In MultiColHeaderDgv1.SelectedRows
            ' Numeric ids only, so the no-data row, whose Id holds text, is skipped.
            If IsNumeric(dgvRow.Cells("Id").Value) Then ids.Add(dgvRow.Cells("Id").Value)
        Next
        ' No qualifying rows give an empty string.
        Return String.Join(",", ids)
    End Function

    ' Every row that matches the current search, with captions as column names.
    Public Function AllRowsDataTable() As DataTable
        ' The colour lists are passed as literals, so their results are thrown away.
        ' toViewListView = 1 is passed on to DataPageList, and page size 0 falls back to the user
        ' default inside LoadDataTable.
        Dim Dt As DataTable = LoadDataTable("", "", SearchTrem(), 0, 0, 1)
        For Each dc As DataColumn In Dt.Columns
            ' The columns are renamed to their captions. Two columns with the same caption would
            ' break the rename, since DataTable column names must be unique.
            dc.ColumnName = AccRowColumnsTitle(dc.ColumnName)
        Next
        Return Dt
    End Function

End Class
