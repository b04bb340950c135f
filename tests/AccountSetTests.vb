Imports System.Windows.Forms.DataVisualization.Charting
''' <summary>Account sets, books, banks, types, projects and the balance warning; each test uses a new PassID.</summary>
Public Class AccountSetTests
    Private Shared Function AddSet(ByVal title As String) As String
        Using f As New AccBoxAdd With {.toDialog = 1}
            f.txtTitle.Text = title
            Press(f, "btnSave_Click")
        End Using
        Return CStr(Exec("Select BoxKey From AccBox Where PassID=@p0 And Title=@p1", Settings.LoginUser.PassID, title))
    End Function

    ''' <summary>
    ''' Inserts a ledger row straight into AccAccRecord without any form. The date is a day in March
    ''' 2020, passed as culture-formatted short-date text. UserID comes from the SQL unicode() of
    ''' the user text, while UserTitle stores the text itself. The days used in this class (2 to 5)
    ''' all fall inside the range SetRange picks.
    ''' </summary>
    Private Shared Sub AddRecord(ByVal box As String, ByVal day As Integer, ByVal mType As String, ByVal money As Double, Optional ByVal user As String = "U", Optional ByVal bank As String = "", Optional ByVal handler As String = "")
        Exec("Insert Into AccAccRecord(PassID,UserID,UserTitle,AccDay,BoxKey,BankKey,handlerKey,mType,eMoney) Values(@p0,unicode(@p1),@p1,@p2,@p3,@p4,@p5,@p6,@p7)",
             Settings.LoginUser.PassID, user, New Date(2020, 3, day).ToShortDateString, box, bank, handler, mType, money)
    End Sub

    ''' <summary>
    ''' Both pickers get a fixed custom format so their values read the same on any culture. The
    ''' span runs from 2020-03-01 to 2020-03-09, nine days that cover every AddRecord day used here.
    ''' </summary>
    Private Shared Sub SetRange(ByVal a As DateTimePicker, ByVal b As DateTimePicker)
        For Each p In {a, b} : p.Format = DateTimePickerFormat.Custom : p.CustomFormat = "yyyy-MM-dd" : Next
        a.Value = New Date(2020, 3, 1) : b.Value = New Date(2020, 3, 9)
    End Sub

    ''' <summary>
    ''' Finds the drop-down item named "MenuAccBox" plus the set key under the main frame's set
    ''' menu. This lets a test check that saving or renaming a set also updates the menu.
    ''' </summary>
    Private Shared Function Menu(ByVal key As String) As String
        Return WelmeFen.My.MyProject.Forms.sFrame.HeadMenuAccBox.DropDownItems("MenuAccBox" & key).Text
    End Function

    ''' <summary>
    ''' Joins each point's axis label with ";", giving text such as "BankA2(35);BankB(20)" that
    ''' compares in one assertion.
    ''' </summary>
    Private Shared Function Labels(ByVal s As Series) As String
        Return String.Join(";", s.Points.Select(Function(p) p.AxisLabel))
    End Function

    <Fact>
    Public Sub AddSetChecksTitleGivesKeysListsItInMenuAndEditRenamesIt()
        LogIn()
        Using f As New AccBoxAdd With {.toDialog = 1}
            Assert.Equal(SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccBox/Msg/Form.Err.1"), Press(f, "btnSave_Click").Single().Split("|"c)(0))
        End Using
        Dim k1 As String = AddSet("Home"), k2 As String = AddSet("Shop")
        Assert.Matches("^[A-Z]{3}[0-9A-Z]{29}$", k1)
        Assert.NotEqual(k1, k2)
        Assert.Equal("Home", Menu(k1))
        ' The edit form has to load the stored set first. The rename is then checked in both the
        ' AccBox table and the menu text.
        Using f As New AccBoxUpd With {.AccBoxKey = k1}
            Assert.True(f.FrmLoad())
            f.txtTitle.Text = "Home2"
            Press(f, "btnSave_Click")
        End Using
        Assert.Equal("Home2", CStr(Exec("Select Title From AccBox Where BoxKey=@p0", k1)))
        Assert.Equal("Home2", Menu(k1))
    End Sub

    <Fact>
    Public Sub OpenSetFillsItsListsWithBooksChannelsAndTypesAsStored()
        LogIn()
        ' Books and channels are saved against this set, while handler and voucher types are saved
        ' without a set key. loadKeyListAll must still show each as the first item of its own
        ' combo box.
        Dim box As String = AddSet("Open")
        For Each t In {"Book", "Chnnl"}
            Using f As New AccBookAdd With {.dataAccBook = t, .AccBoxKey = box}
                f.txtTitle.Text = t & "1"
                Press(f, "btnSave_Click")
            End Using
        Next
        For Each t In {"Handler", "Voucher"}
            Using f As New AccTypeAdd With {.dataAccType = t}
                f.txtTitle.Text = t & "1"
                Press(f, "btnSave_Click")
            End Using
        Next
        Using f As New AccBox With {.AccBoxKey = box}
            f.loadKeyListAll()
            Assert.Equal("Book1", f.txtBookKey.Items(0).ToString)
            Assert.Equal("Chnnl1", f.txtCnlKey.Items(0).ToString)
            Assert.Equal("Handler1", f.txthandlerKey.Items(0).ToString)
            Assert.Equal("Voucher1", f.txtvoucherKey.Items(0).ToString)
        End Using
    End Sub

    <Fact>
    Public Sub ClearingEmptiesOnlyTheChosenSetAndDeletingRemovesSeveral()
        LogIn()
        ' Each of the three sets gets one record, one account row and one book, so count gives 3
        ' per set before any clearing.
        Dim keys = {AddSet("C1"), AddSet("C2"), AddSet("C3")}
        For Each k In keys
            AddRecord(k, 2, "s", 10)
            Exec("Insert Into AccAcc(BoxKey,UserID,PassID) Values(@p0,1,@p1)", k, Settings.LoginUser.PassID)
            Exec("Insert Into AccBoxBook(BoxKey,PassID,Type,Title) Values(@p0,@p1,'Book','B')", k, Settings.LoginUser.PassID)
        Next
        Dim count = Function(k As String) CInt(Exec("Select (Select count(*) From AccAccRecord Where BoxKey=@p0)+(Select count(*) From AccAcc Where BoxKey=@p0)+(Select count(*) From AccBoxBook Where BoxKey=@p0)", k))
        Dim lv As New ListView
        For Each k In keys : lv.Items.Add(k, k, 0) : Next
        ' Clearing with only delAccBoxData checked and a "Yes" answer empties the chosen set's
        ' three tables. It leaves the other sets and the set's own AccBox row in place.
        Using f As New AccBoxClearConfirm With {.sltKey = keys(0), .reFrmObj = lv}
            f.delAccBoxData.Checked = True
            Press(f, "BtnBin_Click", "Yes")
        End Using
        Assert.Equal(0, count(keys(0)))
        Assert.Equal(3, count(keys(1)))
        Assert.Equal(1, CInt(Exec("Select count(*) From AccBox Where BoxKey=@p0", keys(0))))
        ' sltKey can name several sets joined by commas. With delAccBoxBase checked, both sets
        ' lose their rows and their AccBox entries, and their ListView items go. Only keys(0) is
        ' left in the table and in the list.
        Using f As New AccBoxClearConfirm With {.sltKey = keys(1) & "," & keys(2), .reFrmObj = lv}
            f.delAccBoxBase.Checked = True
            Press(f, "BtnBin_Click", "Yes")
        End Using
        Assert.Equal(0, count(keys(1)) + count(keys(2)))
        Assert.Equal(1, CInt(Exec("Select count(*) From AccBox Where PassID=@p0", Settings.LoginUser.PassID)))
        Assert.Equal(keys(0), lv.Items.Cast(Of ListViewItem).Single().Name)
        Using f As New AccBoxClear
            ' Confirming with an empty selection must answer with the "no set selected" message
            ' instead of deleting anything.
            Assert.Equal(SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccBoxClear/Msg/Err.Slt"), TestEnv.Answering("", Sub() f.ConfirmClear("")).Single().Split("|"c)(0))
        End Using
    End Sub

    <Fact>
    Public Sub BooksSaveDefaultOrCopiedIconListAndEdit()
        LogIn()
        Dim box As String = AddSet("Books")
        ' A real 4x4 PNG in the temp folder serves as a custom book icon.
        Dim img As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        Using b As New Drawing.Bitmap(4, 4) : b.Save(img) : End Using
        Using f As New AccBookAdd With {.dataAccBook = "Book", .AccBoxKey = box}
            f.txtTitle.Text = "Plain" : Press(f, "btnSave_Click")
            f.txtTitle.Text = "Pic" : f.RadioIcoSelf.Checked = True : f.icoPath.Text = img : f.icoPath.Tag = ".png"
            Press(f, "btnSave_Click")
        End Using
        ' A book saved without its own icon stores "def". A book with its own icon gets a path
        ' under the user's Image folder, and that file must exist below the startup path.
        Assert.Equal("def", CStr(Exec("Select IcoPath From AccBoxBook Where BoxKey=@p0 And Title='Plain'", box)))
        Dim ico As String = CStr(Exec("Select IcoPath From AccBoxBook Where BoxKey=@p0 And Title='Pic'", box))
        Assert.StartsWith("\User\DayAccount\" & Settings.LoginUser.PassID & "\Image\", ico)
        Assert.True(File.Exists(Application.StartupPath & ico))
        Using f As New AccBook With {.dataAccBook = "Book", .AccBoxKey = box}
            f.loadListView()
            ' Items are keyed by title. The default book shows the "book" image, while the custom
            ' one is loaded into ImageList1 under the book's key (its item Name).
            Dim items = f.ListViewBook.Items.Cast(Of ListViewItem).ToDictionary(Function(i) i.Text)
            Assert.Equal("book", items("Plain").ImageKey)
            Assert.True(f.ImageList1.Images.ContainsKey(items("Pic").Name))
            Dim key As String = items("Pic").Name
            Using u As New AccBookUpd With {.AccBookKey = key, .SpaceFrm = New DataSpace}
                u.FrmLoad()
                u.txtTitle.Text = "Pic2"
                Press(u, "btnSave_Click")
            End Using
            Assert.Equal("Pic2", CStr(Exec("Select Title From AccBoxBook Where BookKey=@p0", key)))
        End Using
    End Sub

    <Fact>
    Public Sub ProjectsAddTopAndChildThenDeleteOnlyLeaves()
        LogIn()
        Dim tree As New TreeView
        ' Each add seeds the parent combo with a root item, loads the project tree beneath it, and
        ' selects the parent by value. Saving must then place the new project in the given
        ' TreeView.
        Dim add = Sub(parent As String, title As String)
                      Using f As New AccCourseAdd With {.FromObj = tree}
                          f.txtFKey.Items.Add(New GwItem("root", "root", 0, "", ""))
                          f.LoadCueTree("root", f.txtFKey)
                          f.txtFKey.SelectedIndex = f.txtFKey.Items.Cast(Of GwItem).ToList().FindIndex(Function(i) i.value = parent)
                          f.txtTitle.Text = title
                          Press(f, "btnSave_Click")
                      End Using
                  End Sub
        add("root", "Top")
        Dim top As String = CStr(Exec("Select cueKey From AccCourse Where PassID=@p0 And Title='Top'", Settings.LoginUser.PassID))
        Assert.Equal("Top", tree.Nodes(top).Text)
        Using c As New AccCourse
            add(top, "Kid")
            Assert.Equal("Kid", tree.Nodes(top).Nodes(0).Text)
            ' A child of a top-level project is stored with Layer 2.
            Assert.Equal(2, CInt(Exec("Select Layer From AccCourse Where FcueKey=@p0", top)))
            c.LoadCueTree("root", c.TreeView1)
            c.TreeView1.SelectedNode = c.TreeView1.Nodes(top)
            ' Deleting a project that still has a child must be refused with the second error
            ' message. Deleting the leaf with an "OK" answer succeeds, leaving only "Top" in the
            ' table.
            Assert.Equal(SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccCue/Msg/Form.Err.2"), Press(c, "MenuItemInfoDel_Click").Single().Split("|"c)(0))
            c.TreeView1.SelectedNode = c.TreeView1.Nodes(top).Nodes(0)
            Press(c, "MenuItemInfoDel_Click", "OK")
        End Using
        Assert.Equal("Top", CStr(Exec("Select group_concat(Title) From AccCourse Where PassID=@p0", Settings.LoginUser.PassID)))
    End Sub
    <Fact>
    Public Sub BanksAddListEditDeleteAndChartPerBank()
        LogIn()
        ' The first save has an empty title and must fail. The same form then saves two banks in a
        ' row.
        Using f As New AccBankAdd
            Assert.Equal(SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccBank/Msg/Form.Err.1"), Press(f, "btnSave_Click").Single().Split("|"c)(0))
            For Each t In {"BankA", "BankB"} : f.txtTitle.Text = t : Press(f, "btnSave_Click") : Next
        End Using
        Dim keyA As String = CStr(Exec("Select BankKey From AccBank Where PassID=@p0 And Title='BankA'", Settings.LoginUser.PassID))
        Dim keyB As String = CStr(Exec("Select BankKey From AccBank Where PassID=@p0 And Title='BankB'", Settings.LoginUser.PassID))
        Using u As New AccBankUpd With {.AccBankKey = keyA, .SpaceFrm = New DataSpace}
            Assert.True(u.FrmLoad())
            u.txtTitle.Text = "BankA2"
            Press(u, "btnSave_Click")
        End Using
        Assert.Equal("BankA2", CStr(Exec("Select Title From AccBank Where BankKey=@p0", keyA)))
        Dim box As String = AddSet("Banks")
        ' BankA2 gets an "s" record of 30 and a "z" record of 5, and BankB an "s" record of 20.
        ' The chart shows BankA2(35), so both record types are summed per bank.
        AddRecord(box, 2, "s", 30, bank:=keyA) : AddRecord(box, 3, "z", 5, bank:=keyA) : AddRecord(box, 4, "s", 20, bank:=keyB)
        Using a As New AccBankAnalyse
            TestEnv.Answering("", Sub() a.Show())
            SetRange(a.txtDateStart, a.txtDateEnd)
            Assert.Empty(TestEnv.Answering("", Sub() a.accBankRankList()))
            Assert.Equal("BankA2(35);BankB(20)", Labels(a.Chart1.Series("daySpline")))
        End Using
        Using l As New AccBank
            TestEnv.Answering("", Sub() l.Show())
            l.loadListView()
            ' Deleting the selected BankB with "OK" must remove it from the list and from AccBank.
            Assert.Equal({"BankA2", "BankB"}, l.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            l.ListView1.Items(keyB).Selected = True
            TestEnv.Answering("OK", Sub() l.accBankDel())
            Assert.Equal("BankA2", l.ListView1.Items.Cast(Of ListViewItem).Single().Text)
        End Using
        Assert.Equal(0, CInt(Exec("Select count(*) From AccBank Where BankKey=@p0", keyB)))
    End Sub

    <Fact>
    Public Sub TypesAddListEditAndPieGroupsPerHandler()
        LogIn()
        Using f As New AccTypeAdd With {.dataAccType = "Handler"}
            Assert.Equal(SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccType/Msg/Form.Err.1"), Press(f, "btnSave_Click").Single().Split("|"c)(0))
            For Each t In {"Ann", "Bob"} : f.txtTitle.Text = t : Press(f, "btnSave_Click") : Next
        End Using
        Dim keyA As String = CStr(Exec("Select TypeKey From AccType Where PassID=@p0 And Title='Ann'", Settings.LoginUser.PassID))
        Using u As New AccTypeUpd With {.AccTypeKey = keyA, .SpaceFrm = New DataSpace}
            Assert.True(u.FrmLoad())
            u.txtTitle.Text = "Ann2"
            Press(u, "btnSave_Click")
        End Using
        Assert.Equal("Ann2", CStr(Exec("Select Title From AccType Where TypeKey=@p0", keyA)))
        Using l As New AccType With {.dataAccType = "Handler"}
            l.loadListView()
            ' Titles are sorted before comparing, so the list order is not part of the check.
            Assert.Equal({"Ann2", "Bob"}, l.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(l.ListView1.Columns.IndexOfKey("HeaderTitle")).Text).OrderBy(Function(t) t))
        End Using
        Dim box As String = AddSet("Types")
        ' Ann2 has records of 7 and 3 and Bob has none. The pie therefore holds the single point
        ' "Ann2(10)".
        AddRecord(box, 2, "s", 7, handler:=keyA) : AddRecord(box, 5, "s", 3, handler:=keyA)
        Using a As New AccTypeAnalyse With {.dataAccType = "Handler"}
            TestEnv.Answering("", Sub() a.Show())
            SetRange(a.txtDateStart, a.txtDateEnd)
            Assert.Empty(TestEnv.Answering("", Sub() a.accBoxUserRankList()))
            Assert.Equal("Ann2(10)", Labels(a.Chart1.Series.Single()))
        End Using
    End Sub
    <Fact>
    Public Sub WarningListsOnlyBalancesAboveTheLimit()
        LogIn()
        Dim box As String = AddSet("Warn")
        ' Each user's id is offset by PassID times 10 so that rows from different tests do not
        ' clash. P1 holds amounts 900 and 100, and P2 holds 300 and 250.
        For Each u In {New With {.id = 1, .ys = 900, .s = 100}, New With {.id = 2, .ys = 300, .s = 250}}
            Exec("Insert Into AccUser(UserID,PassID,PetName) Values(@p0,@p1,@p2)", u.id + Settings.LoginUser.PassID * 10, Settings.LoginUser.PassID, "P" & u.id)
            Exec("Insert Into AccAcc(BoxKey,UserID,PassID,ysMoney,sMoney) Values(@p0,@p1,@p2,@p3,@p4)", box, u.id + Settings.LoginUser.PassID * 10, Settings.LoginUser.PassID, u.ys, u.s)
        Next
        ' With the limit at 500, the warning runs without any message and opens the warning form
        ' listing only P1. The form is found again by its tag.
        Settings.UserSoftFn.AccWaringNumb = 500
        Assert.Empty(TestEnv.Answering("", Sub() MainMod.AccWaringBin("UserAcc")))
        Using w As AccWaring = SysFrm.FrmFind("Frm_AccWaring", GatherWealthSysPublicNet.FormClass.checkTypeEnum.Tag)
            Assert.Equal("P1", w.ListView1.Items.Cast(Of ListViewItem).Single().SubItems(w.ListView1.Columns.IndexOfKey("HeaderPetName")).Text)
        End Using
        ' At 5000 nobody is above the limit, so the only outcome is the "no data" message.
        Settings.UserSoftFn.AccWaringNumb = 5000
        Assert.Equal(SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccWaring/Msg/Data.Not"), TestEnv.Answering("", Sub() MainMod.AccWaringBin("UserAcc")).Single().Split("|"c)(0))
    End Sub
    <Fact>
    Public Sub SetAnalysisDrawsDailyIncomeAndRanksCustomers()
        LogIn()
        Dim box As String = AddSet("Ana")
        ' Amy's two "s" records on day 2 add up to 15. Ben's record is type "z".
        AddRecord(box, 2, "s", 10, "Amy") : AddRecord(box, 2, "s", 5, "Amy") : AddRecord(box, 4, "z", 40, "Ben")
        Using a As New AccBoxAnalyse With {.AccBoxKey = box}
            TestEnv.Answering("", Sub() a.Show())
            SetRange(a.txtDateStart, a.txtDateEnd)
            a.txtTopN.Text = "5"
            a.BtnBegin.PerformClick()
            ' The first four daily points (March 1 to 4) read 0, 15, 0, 0, so the "z" record is
            ' not in the income line. Chart2 still ranks both customers, Amy before Ben.
            Assert.Equal({0, 15, 0, 0}, a.Chart1.Series("daySpline").Points.Take(4).Select(Function(p) CInt(p.YValues(0))))
            Assert.Equal("Amy;Ben", Labels(a.Chart2.Series("daySpline")))
        End Using
    End Sub

    <Fact>
    Public Sub AutoAnalysisDrawsOnOpenAndKeepsTheCents()
        LogIn()
        Dim box As String = AddSet("Auto"), bank As String = LedgerTests.NewItem("AccBank", "BankKey", "BankC")
        ' A single record dated today for 10.25 lies inside the default range of both analysis
        ' forms.
        Exec("Insert Into AccAccRecord(PassID,UserID,UserTitle,AccDay,BoxKey,BankKey,mType,eMoney) Values(@p0,'1','Amy',@p1,@p2,@p3,'s',10.25)", Settings.LoginUser.PassID, Today.ToShortDateString, box, bank)
        ' With AutoAnalyse at 1, Show alone draws the charts, and 10.25 must come back with its
        ' cents. The setting is put back to 0 at the end because Settings is shared with the other
        ' tests.
        Settings.UserSoftSettings.AutoAnalyse = 1
        Using a As New AccBoxAnalyse With {.AccBoxKey = box}
            TestEnv.Answering("", Sub() a.Show())
            Assert.Equal(10.25, a.Chart1.Series("daySpline").Points.Sum(Function(p) p.YValues(0)))
        End Using
        Using b As New AccBankAnalyse
            TestEnv.Answering("", Sub() b.Show())
            Assert.Equal("BankC(10.25)", Labels(b.Chart1.Series("daySpline")))
        End Using
        Settings.UserSoftSettings.AutoAnalyse = 0
    End Sub

    <Fact>
    Public Sub SetPickerWithNoSetsOffersTheAddWindowOnce()
        LogIn()
        ' Each tick counts open AccBoxAdd windows and closes them. The test passes only when the
        ' picker, with no sets, offers the add window exactly once.
        Dim offered As Integer = 0
        Using slt As New AccBoxSlt
            TestEnv.Ticking(50, Sub(t)
                                    For Each f As Form In Application.OpenForms
                                        If TypeOf f Is AccBoxAdd Then
                                            offered += 1
                                            ' A second offer would come again forever: a set ends it.
                                            If offered > 1 Then LedgerTests.NewItem("AccBox", "BoxKey")
                                            f.Close()
                                            Exit For
                                        End If
                                    Next
                                End Sub, Sub() slt.loadListView())
        End Using
        Assert.Equal(1, offered)
    End Sub
End Class
