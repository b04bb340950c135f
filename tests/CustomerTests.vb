''' <summary>Customers (UserAdd, UserManage, UserUpd, UserSlt), their charts, the summary, the log viewer and list
''' sorting. Each test logs in as a new PassID, so it sees only its own rows.</summary>
Public Class CustomerTests
    ''' <summary>
    ''' Starts the test environment and waits up to 60 s for the SQLite connection. Then it logs in
    ''' as a random PassID from 660000 to 759998, so the rows this test writes stay apart from other
    ''' tests' rows. The sse argument sets sseOpen, and a fresh sseKey gives each test its own key
    ''' for ciphered fields.
    ''' </summary>
    Private Shared Sub LogIn(Optional ByVal sse As Integer = 0)
        TestEnv.Init()
        ' SpinUntil gives up after 60000 ms without throwing, so a connection that never comes
        ' surfaces later as a failing query.
        Threading.SpinWait.SpinUntil(Function() LocalConn.SqliteConn IsNot Nothing, 60000)
        MainMod.SoftCultureSet()
        Settings.LoginUser.PassID = 660000 + New Random().Next(99999)
        Settings.LoginUser.sseOpen = sse
        Settings.LoginUser.sseKey = "K" & Guid.NewGuid().ToString("N")
        Settings.LoginUser.sseKeycheckPass = True
        ' The per-user folder is made before the settings load; the avatar test later expects its
        ' copied image under this same folder.
        Directory.CreateDirectory(Application.StartupPath & "\User\DayAccount\" & Settings.LoginUser.PassID)
        Settings.UserSoftSettingLoad()
        Settings.UserSoftConfigLoad()
    End Sub

    Private Shared Sub Press(ByVal f As Object, ByVal handler As String)
        ' GetMethod finds the form's private instance handler by name; a wrong name gives Nothing
        ' and so a NullReferenceException. Invoke passes sender Nothing and EventArgs.Empty, as a
        ' click with no sender.
        f.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>Adds a customer through UserAdd's save button; returns its UserID ("" when none was added).</summary>
    Private Shared Function AddUser(ByVal name As String, Optional ByVal tips As String = "", Optional ByVal mobile As String = "", Optional ByVal face As String = "", Optional ByVal answer As String = "") As String
        Using f As New UserAdd
            f.txtPetName.Text = name : f.txtsTips.Text = tips : f.txtUserMobile.Text = mobile
            ' In a one-line VB If both colon-separated statements are conditional, so the Tag (the
            ' file's extension) is set only when an avatar path is given.
            If face <> "" Then f.txtUserFace.Text = face : f.txtUserFace.Tag = Path.GetExtension(face)
            ' Any message box the save raises is answered with answer, for example "OK" to accept
            ' the duplicate-name warning; "" is passed on as is.
            TestEnv.Answering(answer, Sub() Press(f, "btnReg_Click"))
        End Using
        ' Max(UserID) picks the newest row when the same name exists twice for this PassID, as
        ' with the second Ann.
        Return CStr(If(Exec("Select Max(UserID) From AccUser Where PassID=@p0 And PetName=@p1", Settings.LoginUser.PassID, name), ""))
    End Function

    ''' <summary>The customer list as UserManage's search button fills it (type = a search field, "" for all).</summary>
    Private Shared Function Search(ByVal f As UserManage, ByVal type As String, ByVal kw As String, Optional ByVal page As Integer = 1, Optional ByVal size As Integer = 30) As List(Of String)
        f.Show()      ' as in the program: Load fills the search types, and the list's selection needs its window
        ' An empty type selects index 1. Otherwise FindIndex looks for the item whose value is the
        ' field name; an unknown field gives -1, which leaves no search type selected.
        f.txtSchType.SelectedIndex = If(type = "", 1, f.txtSchType.Items.Cast(Of GwItem).ToList().FindIndex(Function(i) i.value = type))
        f.txtKeyWords.Text = kw : f.txtPage.Text = page : f.txtPageSize.Text = size
        f.SearchBin()
        ' Rows whose Tag is Nothing are left out, so only customer rows are returned. The name
        ' column is looked up by its key, so the result does not depend on column order.
        Return f.ListView1.Items.Cast(Of ListViewItem).Where(Function(i) i.Tag IsNot Nothing).Select(Function(i) i.SubItems(f.ListView1.Columns.IndexOfKey("HeaderPetName")).Text).ToList()
    End Function

    ''' <summary>
    ''' Checks three things: a new customer is numbered above every UserID already used in the
    ''' ledger, the avatar is copied into the user's Image folder, and a second customer with a
    ''' taken name needs confirmation.
    ''' </summary>
    <Fact>
    Public Sub AddCustomerWarnsOnTakenNameNumbersItAndCopiesTheAvatar()
        LogIn()
        Dim face As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        ' A 4×4 bitmap written to a temp file gives the save a real image file to copy.
        Using b As New Drawing.Bitmap(4, 4) : b.Save(face) : End Using
        ' A deleted customer's entries keep his number, so the next customer is numbered above them.
        Dim before As Long = Math.Max(666666, Val(SysPublicClass.ClearNullValue(Exec("Select Max(UserID) From AccUser")))) + 5
        ' A ledger row is written with a UserID 5 above the largest existing one (at least 666671)
        ' and no customer row of its own. For example, with a max of 700000 the row gets 700005,
        ' so the new id must be above 700005.
        Exec("Insert Into AccAccRecord(PassID,UserID) Values(@p0,@p1)", Settings.LoginUser.PassID, before)
        Dim id As String = AddUser("Ann", face:=face)
        Assert.True(CLng(id) > before)
        Dim faceRes As String = CStr(Exec("Select UserFace From AccUser Where UserID=@p0", id))
        ' The stored avatar path is relative, starting at the user's Image folder; the next line
        ' joins it to StartupPath to find the copied file.
        Assert.StartsWith("\User\DayAccount\" & Settings.LoginUser.PassID & "\Image\", faceRes)
        Assert.True(File.Exists(Application.StartupPath & faceRes))
        ' The add is logged in UserLog with ScPage User.Add and the new customer's id as LSNo.
        Assert.Equal("User.Add", CStr(Exec("Select ScPage From UserLog Where PassID=@p0 And LSNo=@p1", Settings.LoginUser.PassID, id)))
        ' The same name again: the warning; Cancel adds nothing, OK adds a second Ann.
        Dim seen As New List(Of String)
        Using f As New UserAdd
            f.txtPetName.Text = "Ann"
            seen = TestEnv.Answering("Cancel", Sub() Press(f, "btnReg_Click"))
        End Using
        ' Each captured box reads as text, then "|", then more; only the part before the first "|"
        ' is compared with the language entry.
        Assert.Equal(SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccUser/Msg/Form.Err.2"), seen.Single().Split("|"c)(0))
        ' Cancelling the duplicate warning leaves just the first Ann.
        Assert.Equal(1, CInt(Exec("Select count(*) From AccUser Where PassID=@p0", Settings.LoginUser.PassID)))
        AddUser("Ann", answer:="OK")
        Assert.Equal(2, CInt(Exec("Select count(*) From AccUser Where PassID=@p0", Settings.LoginUser.PassID)))
        ' A blank name is refused with its message.
        Using f As New UserAdd
            ' SaveUserData is called directly with the name left empty, so the blank-name check
            ' runs without a button.
            seen = TestEnv.Answering("", Sub() f.SaveUserData())
        End Using
        Assert.Equal(SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccUser/Msg/Form.Err.1"), seen.Single().Split("|"c)(0))
    End Sub

    ''' <summary>
    ''' Three customers get LastTime values 2, 1 and 0 minutes in the past, so newest-first order is
    ''' Dee, Cid, Bea.
    ''' </summary>
    <Fact>
    Public Sub ListSearchesByFieldAndPagesNewestFirst()
        LogIn()
        Dim n As Integer = 3
        For Each u In {({"Bea", "gold"}), ({"Cid", "silver"}), ({"Dee", "golden"})}
            ' n is decremented before the update, giving 2, 1, 0. AddUser runs inside the argument
            ' list, so each new customer's LastTime is set right after it is created.
            n -= 1 : Exec("Update AccUser Set LastTime=@p0 Where UserID=@p1", Now.AddMinutes(-n).ToString("yyyy/MM/dd HH:mm:ss"), AddUser(u(0), u(1)))
        Next
        Using f As New UserManage
            Assert.Equal({"Dee", "Cid", "Bea"}, Search(f, "", ""))
            ' The keyword matches as a substring: "gold" finds both gold (Bea) and golden (Dee),
            ' still newest first.
            Assert.Equal({"Dee", "Bea"}, Search(f, "sTips", "gold"))
            Assert.Equal({"Cid"}, Search(f, "PetName", "i"))
            ' Page 2 with page size 1 holds the second-newest customer.
            Assert.Equal({"Cid"}, Search(f, "", "", 2, 1))
            Assert.Empty(Search(f, "PetName", "zzz"))
        End Using
    End Sub

    ''' <summary>
    ''' With sse on, the mobile number is stored ciphered and flagged IsSSE = 1. A plain search
    ''' never finds it, and a ciphered search finds it only by the whole number, which is then shown
    ''' deciphered.
    ''' </summary>
    <Fact>
    Public Sub EncryptedFieldsAreStoredCipheredAndFoundOnlyByExactMatch()
        LogIn(1)
        Dim id As String = AddUser("Eve", mobile:="13912345678")
        Assert.NotEqual("13912345678", CStr(Exec("Select UserMobile From AccUser Where UserID=@p0", id)))
        Assert.Equal(1, CInt(Exec("Select IsSSE From AccUser Where UserID=@p0", id)))
        Using f As New UserManage
            Assert.Empty(Search(f, "UserMobile", "1391234"))      ' a plain search skips ciphered rows
            f.txtIsEncrypt.Checked = True
            Assert.Empty(Search(f, "UserMobile", "1391234"))      ' the ciphered search matches whole values only
            Assert.Equal({"Eve"}, Search(f, "UserMobile", "13912345678"))
            ' The list shows the deciphered mobile, not the stored cipher text.
            Assert.Equal("13912345678", f.ListView1.Items(0).SubItems(f.ListView1.Columns.IndexOfKey("HeaderUserMobile")).Text)
        End Using
    End Sub

    <Fact>
    Public Sub EditCustomerInItsTabSavesTheChange()
        LogIn()
        Dim id As String = AddUser("Fay", "old")
        ' The tab UserManage.ShowUserInfo puts in its DataSpace window.
        Dim upd As New UserUpd With {.UserID = id, .TopLevel = False, .SpaceFrm = New DataSpace}
        ' The host's child-form count is set to 1 before FrmLoad, as for a single open tab.
        upd.SpaceFrm.SpaceChildFrmNum = 1
        ' FrmLoad returns True once it has filled the form from the customer's row; the next line
        ' confirms sTips was read.
        Assert.True(upd.FrmLoad())
        Assert.Equal("old", upd.txtsTips.Text)
        upd.txtsTips.Text = "new"
        Dim seen = TestEnv.Answering("", Sub() upd.SaveUserData())
        Assert.Equal(SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccUser/Msg/Save.Ok.Upd"), seen.Single().Split("|"c)(0))
        Assert.Equal("new", CStr(Exec("Select sTips From AccUser Where UserID=@p0", id)))
        ' upd is not in a Using block, so it is disposed here by hand.
        upd.Dispose()
    End Sub

    <Fact>
    Public Sub DeleteAsksAndRemovesOnlyOnOk()
        LogIn()
        Dim id As String = AddUser("Gus")
        Using f As New UserManage
            ' The search fills the list with this PassID's customers only, so item 0 is Gus.
            Search(f, "", "")
            f.ListView1.Items(0).Selected = True
            ' Cancel on the confirm box must leave the row in place.
            TestEnv.Answering("Cancel", Sub() f.UserDel())
            Assert.Equal(1, CInt(Exec("Select count(*) From AccUser Where UserID=@p0", id)))
            ' seen holds only this second call's box: the delete confirmation, answered OK.
            Dim seen = TestEnv.Answering("OK", Sub() f.UserDel())
            Assert.Equal(SysLanguageNet.GetLanguageData("t", "/Root/sFrm/AccUser/Msg/Del.Confirm"), seen.Single().Split("|"c)(0))
        End Using
        Assert.Equal(0, CInt(Exec("Select count(*) From AccUser Where UserID=@p0", id)))
        ' Ordered by Id descending, the first value returned is the newest log row, which must be
        ' the delete.
        Assert.Equal("User.Del", CStr(Exec("Select ScPage From UserLog Where PassID=@p0 Order By Id Desc", Settings.LoginUser.PassID)))
    End Sub

    <Fact>
    Public Sub PickerReturnsTheChosenCustomerAndFreesTheWindows()
        LogIn()
        AddUser("Hal") : Dim id As String = AddUser("Ivy")
        ' Frm_UserSlt_Handle is cleared before ShowUserSltFrm runs, so nothing from an earlier
        ' test carries into it.
        Frm_UserSlt_Handle = Nothing
        Dim picked As New clientUserCls
        ' ShowUserSltFrm does not return until a choice is made, so the choice comes from a
        ' WinForms timer. Its Tick runs on the UI thread while the picker is open and stops itself
        ' so it fires only once.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               Dim f As UserSlt = Application.OpenForms.OfType(Of UserSlt).First()
                               ' Picker items are keyed by UserID, so IndexOfKey(id) finds Ivy
                               ' rather than Hal.
                               f.ListView1.Items(f.ListView1.Items.IndexOfKey(id)).Selected = True
                               f.btnSlt.PerformClick()
                           End Sub
        t.Start()
        MainMod.ShowUserSltFrm(picked)
        Assert.Equal(id, picked.UserID)
        Assert.Equal("Ivy", picked.PetName)
        ' After the pick no UserSlt window is left open.
        Assert.Empty(Application.OpenForms.OfType(Of UserSlt))
    End Sub

    ''' <summary>
    ''' Checks that a new entry started from the customer list opens the chosen account set with the
    ''' customer already filled in.
    ''' </summary>
    <Fact>
    Public Sub NewEntryForACustomerOpensTheChosenSetsFormWithTheCustomerFilled()
        LogIn()
        Dim id As String = AddUser("Kim")
        Dim box As String = "K" & Guid.NewGuid().ToString("N")
        Exec("Insert Into AccBox(BoxKey,Title,PassID) Values(@p0,'KimSet',@p1)", box, Settings.LoginUser.PassID)
        TestEnv.Answering("", Sub() WelmeFen.My.MyProject.Forms.sFrame.Show())   ' the set picker and the set open in the main window
        Using f As New UserManage
            Search(f, "", "")
            f.ListView1.Items(id).Selected = True
            ' The menu handler opens the set picker whose Tag is Frm_AccBoxSlt_toUser; FrmFind
            ' then looks it up by that Tag.
            Press(f, "WorkMenuAddRowS_Click")
        End Using
        Dim slt As AccBoxSlt = SysFrm.FrmFind("Frm_AccBoxSlt_toUser", GatherWealthSysPublicNet.FormClass.checkTypeEnum.Tag)
        slt.ListView1.Items(box).Selected = True
        ' newAccAccType opens the chosen set's window, tagged Frm_AccBox plus the BoxKey, with an
        ' entry form in its right panel.
        slt.newAccAccType()
        Dim setFrm As AccBox = SysFrm.FrmFind("Frm_AccBox" & box, GatherWealthSysPublicNet.FormClass.checkTypeEnum.Tag)
        Assert.NotNull(setFrm)
        Dim entry As AccAccRowAdd = setFrm.SplitContainer1.Panel2.Controls.OfType(Of AccAccRowAdd).Single()
        ' The entry form shows the customer's name, keeps the UserID in the Tag and uses entry
        ' type "s".
        Assert.Equal({"Kim", id, "s"}, {entry.txtUserID.Text, CStr(entry.txtUserID.Tag), entry.AccAccRowType})
        slt.Close() : setFrm.Close()
        WelmeFen.My.MyProject.Forms.sFrame.Hide()
    End Sub

    Private Shared Sub Entry(ByVal user As String, ByVal title As String, ByVal type As String, ByVal money As Double, ByVal daysAgo As Integer, Optional ByVal box As String = "", Optional ByVal course As String = "")
        ' Writes a ledger row straight to the table, bypassing the forms, with mRed 0. AccDay is
        ' daysAgo days before today as a short date in the culture LogIn set; box and course
        ' default to "".
        Exec("Insert Into AccAccRecord(PassID,UserID,UserTitle,mRed,AccDay,BoxKey,cueKey,mType,eMoney) Values(@p0,@p1,@p2,0,@p3,@p4,@p5,@p6,@p7)", Settings.LoginUser.PassID, user, title, Today.AddDays(-daysAgo).ToShortDateString(), box, course, type, money)
    End Sub

    ''' <summary>
    ''' Kim has 30 (1 day ago) and 20 (2 days ago); Lee has 80 (1 day ago) and 5 (60 days ago).
    ''' </summary>
    <Fact>
    Public Sub CustomerChartsRankCustomersAndDrawOneCustomersDays()
        LogIn()
        Entry("1", "Kim", "s", 30, 1) : Entry("1", "Kim", "z", 20, 2) : Entry("2", "Lee", "s", 80, 1) : Entry("2", "Lee", "s", 5, 60)
        Using f As New UserAnalyse
            TestEnv.Answering("", Sub() f.Show())
            f.accBankRankList()
            ' The rank shows Lee(80) and Kim(50). Lee's 60-day-old 5 is left out, while both of
            ' Kim's entries count whatever their type: 30 + 20 = 50.
            Assert.Equal({"Lee(80)", "Kim(50)"}, f.Chart1.Series("daySpline").Points.Select(Function(p) p.AxisLabel))
        End Using
        Using m As New UserManage
            ' Opens the one-customer chart window, found next by its Tag Frm_UserItemAnalyse__1.
            m.UserItemAnalyse("1", "", Nothing, "Kim")
        End Using
        Dim it As UserItemAnalyse = SysFrm.FrmFind("Frm_UserItemAnalyse__1", FormClass.checkTypeEnum.Tag)
        it.accRankList()
        Dim pts = it.Chart1.Series(0).Points
        Assert.Equal(50.0, pts.Sum(Function(p) p.YValues(0)))
        ' There is one point per day ending today: the last point is today, the one before is
        ' yesterday (30), and Count−3 is two days ago, holding the 20.
        Assert.Equal(20.0, pts(pts.Count - 3).YValues(0))
        it.Dispose()
    End Sub

    <Fact>
    Public Sub SummaryDrawsTheDailyLinesAndTheTopSetsAndProjects()
        LogIn()
        Dim box As String = "B" & Guid.NewGuid().ToString("N"), course As String = "C" & Guid.NewGuid().ToString("N")
        Exec("Insert Into AccBox(PassID,BoxKey,Title) Values(@p0,@p1,'Home')", Settings.LoginUser.PassID, box)
        Exec("Insert Into AccCourse(PassID,cueKey,Title) Values(@p0,@p1,'Build')", Settings.LoginUser.PassID, course)
        ' Kim's entries are 40 ("s", 1 day ago, with set and project), 15 ("ys", 2 days ago, with
        ' set and project) and 9 ("z", 2 days ago, with neither).
        Entry("1", "Kim", "s", 40, 1, box, course) : Entry("1", "Kim", "ys", 15, 2, box, course) : Entry("1", "Kim", "z", 9, 2)
        Using f As New Summary
            TestEnv.Answering("", Sub() f.Show())
            f.AccRowRankList() : f.AccBoxRankList() : f.AccCourseRankList()
            ' ChartAccRow has four series in this order, summing to 40 ("s"), 9 ("z"), 15 ("ys")
            ' and 0.
            Assert.Equal({40.0, 9.0, 15.0, 0.0}, f.ChartAccRow.Series.Select(Function(s) s.Points.Sum(Function(p) p.YValues(0))))
            ' The set and project charts each total 40 + 15 = 55: the 9 has no set or project, so
            ' it is not counted.
            Assert.Equal(55.0, f.ChartAccBox.Series.Sum(Function(s) s.Points.Sum(Function(p) p.YValues(0))))
            Assert.Equal(55.0, f.ChartAccCourse.Series.Sum(Function(s) s.Points.Sum(Function(p) p.YValues(0))))
        End Using
    End Sub

    <Fact>
    Public Sub LogViewerListsTheUsersLogNewestFirstByPage()
        LogIn()
        ' Three log rows, Test.a, Test.b, Test.c, are written in that order.
        For Each s As String In {"a", "b", "c"} : ConnMod.LogSaveData("Test." & s, s, "1", "") : Next
        Using f As New UserPassLog
            ' Pages count from 0. Page 0 of size 2 holds the two newest rows, and page 1 holds the
            ' one left.
            f.loadListView(f.ListView1, 0, 2)
            Assert.Equal({"Test.c", "Test.b"}, f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            f.loadListView(f.ListView1, 1, 2)
            Assert.Equal({"Test.a"}, f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        End Using
    End Sub

    <Fact>
    Public Sub HeaderClickSortsByValueAndASecondClickReverses()
        ' The host form is shown so the ListView has a window handle while it is sorted.
        Using host As New Form, lv As New ListView With {.View = View.Details, .Parent = host}
            host.Show()
            lv.Columns.Add("n") : lv.Columns.Add("d")
            For Each r In {({"10", "2026/1/9"}), ({"9", "2025/12/31"}), ({"100", "2026/1/10"})}
                lv.Items.Add(New ListViewItem(r))
            Next
            Dim col As ColumnHeader = Nothing
            Dim order = Function(c As Integer) String.Join(",", lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(c).Text))
            ' The first click sorts numbers by value, giving 9, 10, 100; sorting as text would
            ' give 10, 100, 9.
            ListviewSorterMod.ListViewSortOrder(lv, col, New ColumnClickEventArgs(0))
            Assert.Equal("9,10,100", order(0))
            ' A second click on the same column reverses the order. The same col variable is
            ' passed to every call.
            ListviewSorterMod.ListViewSortOrder(lv, col, New ColumnClickEventArgs(0))
            Assert.Equal("100,10,9", order(0))
            ' Date strings sort as dates: sorted as text, the day-10 value would come before the
            ' day-9 value.
            ListviewSorterMod.ListViewSortOrder(lv, col, New ColumnClickEventArgs(1))
            Assert.Equal("2025/12/31,2026/1/9,2026/1/10", order(1))
        End Using
    End Sub
End Class
