Imports System.Drawing
Imports System.Drawing.Printing
Imports OfficeOpenXml
''' <summary>Output from the lists: printing (page breaks, print settings per list), Excel export, copy.</summary>
Public Class OutputTests
    Private Shared Sub LogIn()
        TestEnv.Init()
        Settings.LoginUser.PassID = 880000 + New Random().Next(9999)
        Directory.CreateDirectory(Application.StartupPath & "\User\DayAccount\" & Settings.LoginUser.PassID)
        Settings.UserSoftPrintSettingLoad()
    End Sub

    ''' <summary>A list of n rows under two captions, as the lists fill their ListView.</summary>
    Private Shared Function NewList(ByVal n As Integer) As ListView
        ' Each row's first cell is "row" plus its number and its second cell is "remark" plus the
        ' same number, so n = 0 leaves a list with the two captions and no rows.
        Dim lv As New ListView With {.View = View.Details}
        lv.Columns.Add("Name", "名称") : lv.Columns.Add("Remark", "简介")
        For i As Integer = 1 To n
            lv.Items.Add("row" & i).SubItems.Add("remark " & i)
        Next
        Return lv
    End Function

    ''' <summary>The margin bounds of each page of a list printed as the list menus print it, under settings key ePage.
    ''' Mono prints nothing without a printer, so the document's pages are drawn here on A4 bitmaps, turned and
    ''' framed by the document's page settings.</summary>
    Private Shared Function PrintedPages(ByVal lv As ListView, ByVal ePage As String) As List(Of Rectangle)
        ' The whole list ("all") becomes the DataTable to print, and the settings stored under
        ' ePage must be applied to the print object before its document is built; the assert stops
        ' here if they are refused.
        Dim p As New PrintDataTableClass(SysListView.ListviewToDataTable(lv, "all"), Application.StartupPath)
        Assert.True(MainMod.PrintDataTableSettingGet(p, ePage))
        ' These flags reach the non-public instance fields and methods that the reflection calls
        ' below use.
        Dim pages As New List(Of Rectangle), flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Using doc As PrintDocument = p.Document()
            ' Mono's page settings answer only when a printer is installed: their values are read from the fields.
            Dim ps As PageSettings = doc.DefaultPageSettings, field = Function(n As String) GetType(PageSettings).GetField(n, flags).GetValue(ps)
            Dim m As Margins = field("margins"), landscape As Boolean = field("landscape")
            ' Sizes are in hundredths of an inch, so A4 is 827 by 1169, and a landscape page swaps
            ' the two.
            Dim paper As New Size(If(landscape, 1169, 827), If(landscape, 827, 1169))
            ' The page's printable area is the paper less its margins. With 50 on every side in
            ' landscape, this is 1169 - 100 = 1069 wide and 827 - 100 = 727 high, starting at left
            ' 50.
            Dim bounds As New Rectangle(m.Left, m.Top, paper.Width - m.Left - m.Right, paper.Height - m.Top - m.Bottom)
            ' OnBeginPrint is raised once, before the first page, because the document's page
            ' handler may depend on what it prepares.
            GetType(PrintDocument).GetMethod("OnBeginPrint", flags).Invoke(doc, {New PrintEventArgs})
            Dim e As PrintPageEventArgs
            ' Each pass draws one page onto a fresh A4 bitmap and records its bounds. The loop
            ' stops when the handler leaves HasMorePages False, or after 100 pages so that a
            ' handler which never finishes still returns.
            Do
                Using bmp As New Bitmap(paper.Width, paper.Height), g As Graphics = Graphics.FromImage(bmp)
                    e = New PrintPageEventArgs(g, bounds, New Rectangle(Point.Empty, paper), ps)
                    GetType(PrintDocument).GetMethod("OnPrintPage", flags).Invoke(doc, {e})
                    ' Every entry holds the same bounds, so callers read the page shape from any
                    ' entry and the page count from Count.
                    pages.Add(bounds)
                End Using
            Loop While e.HasMorePages AndAlso pages.Count < 100
        End Using
        Return pages
    End Function

    ''' <summary>Runs body while a timer hands each other open window (a dialog) to answer.</summary>
    Private Shared Sub WithDialog(ByVal answer As Action(Of Form), ByVal body As Action)
        ' On each tick, the first modal form that is not a "MessageBoxForm" gets the answer. The
        ' timer is stopped before answering, so the dialog is answered only once.
        TestEnv.Ticking(100, Sub(t)
                                 For Each f As Form In Application.OpenForms
                                     If f.Modal AndAlso f.GetType.Name <> "MessageBoxForm" Then t.Stop() : answer(f) : Exit For
                                 Next
                             End Sub, body)
    End Sub
    ''' <summary>
    ''' Searches depth first through all nested children, adding a matching control before its own
    ''' descendants, so First returns the outermost match in control order.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal c As Control) As IEnumerable(Of T)
        Dim found As New List(Of T)
        For Each x As Control In c.Controls
            If TypeOf x Is T Then found.Add(DirectCast(x, T))
            found.AddRange(Find(Of T)(x))
        Next
        Return found
    End Function
    Private Shared Sub Press(ByVal f As Form, ByVal caption As String)
        ' Removing "&" lets a caption such as "&Save" match "Save". First throws if no button
        ' carries the caption.
        Find(Of Button)(f).First(Function(b) b.Text.Replace("&", "") = caption).PerformClick()
    End Sub
    ''' <summary>The export's save dialog answered: save as file.</summary>
    Private Shared Function SaveAs(ByVal file As String) As Action(Of Form)
        Return Sub(f)
                   ' The first editable (DropDown-style) combo box is taken to be the dialog's
                   ' file-name box.
                   Find(Of ComboBox)(f).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                   Press(f, "Save")
               End Sub
    End Function

    <Fact>
    Public Sub PrintBreaksTheRowsIntoPages()
        LogIn()
        Dim pages As Integer = PrintedPages(NewList(120), "OutT_Page").Count
        ' 120 rows are expected to need at least three A4 pages.
        Assert.True(pages >= 3, "120 rows take several A4 pages: " & pages)
        ' A page more of rows adds a page; captions alone still print one page.
        Assert.True(PrintedPages(NewList(200), "OutT_Page").Count > pages)
        ' With zero rows, the captions alone must still make exactly one page.
        Assert.Equal(1, PrintedPages(NewList(0), "OutT_Page").Count)
    End Sub

    <Fact>
    Public Sub PrintSettingSavedUnderAListsKeyIsUsedByThatListOnly()
        LogIn()
        ' As 打印设置 saves a landscape page for the list "OutT_Wide" (its dialog needs a printer).
        File.WriteAllText(Settings.UserSoftPrintSetting.File, "[PrintCfg_Grid_OutT_Wide]" & vbCrLf & "PaperWidth=827" & vbCrLf & "PaperHeight=1169" & vbCrLf &
                          "Landscape=1" & vbCrLf & "MarginLeft=50" & vbCrLf & "MarginRight=50" & vbCrLf & "MarginTop=50" & vbCrLf & "MarginBottom=50" & vbCrLf)
        Dim lv As ListView = NewList(120)
        ' The same list is printed under two keys, and only "OutT_Wide" has a section in the file.
        Dim wide = PrintedPages(lv, "OutT_Wide"), other = PrintedPages(lv, "OutT_Other")
        Assert.True(wide(0).Width > wide(0).Height, "landscape under its own key")
        Assert.Equal(50, wide(0).Left)
        Assert.True(other(0).Width < other(0).Height, "another list keeps portrait")
        ' A landscape page is only 827 high, so the same 120 rows need more wide pages.
        Assert.True(wide.Count > other.Count)
    End Sub

    <Fact>
    Public Sub DamagedPrintSettingIsRefusedWithItsMessage()
        LogIn()
        ' PaperWidth=0 is the damaged value that must be refused.
        File.WriteAllText(Settings.UserSoftPrintSetting.File, "[PrintCfg_Grid_OutT_Bad]" & vbCrLf & "PaperWidth=0" & vbCrLf & "PaperHeight=1169" & vbCrLf)
        Dim p As New PrintDataTableClass(New DataTable, Application.StartupPath)
        Dim ok As Boolean = True
        ' ok starts True, so the assert below shows that the call itself returned False, and
        ' exactly one message box must have been reported.
        Dim msgs = TestEnv.Answering("", Sub() ok = MainMod.PrintDataTableSettingGet(p, "OutT_Bad"))
        Assert.False(ok)
        Assert.Equal(1, msgs.Count)
    End Sub

    <Fact>
    Public Sub ExportAllWritesTheListToXlsx()
        LogIn()
        ' A GUID in the name keeps each run's file separate in the shared temp folder.
        Dim xlsx As String = Path.Combine(Path.GetTempPath(), "OutT_" & Guid.NewGuid.ToString("N") & ".xlsx")
        Dim frm = MainMod.ViewListViewFrm()
        Try
            Dim lv As ListView = frm.ListView1
            lv.Columns.Add("Name", "名称") : lv.Columns.Add("Remark", "简介")
            lv.Items.Add("甲").SubItems.Add("one") : lv.Items.Add("乙").SubItems.Add("two")
            ' The click starts the export, the save dialog is answered with the file path, and
            ' exactly one message box is expected from the run.
            Dim msgs = TestEnv.Answering("", Sub() WithDialog(SaveAs(xlsx), Sub() frm.BtnToExcel.PerformClick()))
            Assert.Equal(1, msgs.Count)
        Finally
            ' The form is disposed even when an assert fails. The file is read only after this.
            frm.Dispose()
        End Try
        Using pkg As New ExcelPackage(New FileInfo(xlsx))
            Dim ws = pkg.Workbook.Worksheets(1)
            ' Row 1 holds the captions and data starts at row 2, so "乙", the second item, is in
            ' row 3. An end row of 3 means the header plus two rows.
            Assert.Equal("名称", ws.Cells(1, 1).Text)
            Assert.Equal("简介", ws.Cells(1, 2).Text)
            Assert.Equal("乙", ws.Cells(3, 1).Text)
            Assert.Equal("two", ws.Cells(3, 2).Text)
            Assert.Equal(3, ws.Dimension.End.Row)
        End Using
        File.Delete(xlsx)
    End Sub

    <Fact>
    Public Sub EntryListPageAndSelectionExportHoldTheListedRowsWithTheirAmounts()
        ' This is the shared TestEnv login, not this class's LogIn, because the ledger entries
        ' need it.
        TestEnv.LogIn()
        Dim box As String = LedgerTests.NewItem("AccBox", "BoxKey")
        ' Two entries are saved: "rent" for 120.5 and "food" for 3.
        LedgerTests.SaveEntry(box, "z", "120.5", "rent") : LedgerTests.SaveEntry(box, "z", "3", "food")
        Using rec As New AccAccRecord
            rec.LoadDBList("", 0, 20)
            rec.MultiColHeaderDgv1.ClearSelection()     ' as a click on one row leaves it alone selected
            rec.MultiColHeaderDgv1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Title").Value) = "food").Selected = True
            ' The page export must hold both rows, and the selection export only the selected
            ' "food" row.
            For Each menuItem In {rec.WorkMenuExcelPage, rec.WorkMenuExcelSlt}     ' 导出Excel > 当前页, 所选
                ' A typed local per pass gives each closure below its own item.
                Dim item As ToolStripMenuItem = menuItem
                Dim xlsx As String = Path.Combine(Path.GetTempPath(), "OutT_" & Guid.NewGuid.ToString("N") & ".xlsx")
                TestEnv.Answering("", Sub() WithDialog(SaveAs(xlsx), Sub() item.PerformClick()))
                Using pkg As New ExcelPackage(New FileInfo(xlsx))
                    Dim ws = pkg.Workbook.Worksheets(1), rows As New List(Of String)
                    ' The loop starts at row 2 to skip the header, and each row's cells are joined
                    ' by spaces so that an amount shows as " 3".
                    For r As Integer = 2 To ws.Dimension.End.Row
                        Dim row As Integer = r
                        rows.Add(String.Join(" ", Enumerable.Range(1, ws.Dimension.End.Column).Select(Function(c) ws.Cells(row, c).Text)))
                    Next
                    Assert.Contains(rows, Function(x) x.Contains("food") AndAlso x.Contains(" 3"))
                    Assert.Equal(If(item Is rec.WorkMenuExcelPage, 2, 1), rows.Count)
                    If rows.Count = 2 Then Assert.Contains(rows, Function(x) x.Contains("rent") AndAlso x.Contains("120.5"))
                End Using
                File.Delete(xlsx)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub CopyPutsSelectedRowsOrTheCellOnTheClipboard()
        LogIn()
        ' CopyOkMsg = 1 makes a copy report one message, which is checked at 179.
        Settings.UserSoftSettings.CopyOkMsg = 1
        Using frm As New AccType With {.dataAccType = "Handler"}
            ' Show runs under Answering so that any box raised while the window opens is answered.
            ' The window is shown because the list's selection needs it.
            TestEnv.Answering("", Sub() frm.Show())  ' the list's selection lives in its window
            frm.ListView1.Clear() : frm.ListView1.View = View.Details
            frm.ListView1.Columns.Add("A", "A") : frm.ListView1.Columns.Add("B", "B")
            For Each r In {"a1|b1", "a2|b2", "a3|b3"}
                frm.ListView1.Items.Add(r.Split("|"c)(0)).SubItems.Add(r.Split("|"c)(1))
            Next
            ' Rows 0 and 2 are selected. The expected text joins each row's cells with two spaces
            ' and puts a ">>>" line between the two rows.
            frm.ListView1.Items(0).Selected = True : frm.ListView1.Items(2).Selected = True
            Dim msgs = TestEnv.Answering("", Sub() frm.WorkMenuItemCopyRow.PerformClick())
            Assert.Equal("a1  b1" & vbCrLf & ">>>" & vbCrLf & "a3  b3", Clipboard.GetText())
            Assert.Equal(1, msgs.Count)
        End Using
        Using rec As New AccAccRecord
            Dim g = rec.MultiColHeaderDgv1
            g.Columns.Add("Title", "Title") : g.Columns.Add("Money", "Money")
            g.Rows.Add("rent", "12.5") : g.Rows.Add("food", "3")
            ' The current cell is row 1, column 0, which holds "food", so copying the cell puts
            ' only that text on the clipboard.
            g.CurrentCell = g.Rows(1).Cells(0)
            TestEnv.Answering("", Sub() rec.WorkMenuItemCopyCell.PerformClick())
            Assert.Equal("food", Clipboard.GetText())
        End Using
        Settings.UserSoftSettings.CopyOkMsg = 0
    End Sub
End Class
