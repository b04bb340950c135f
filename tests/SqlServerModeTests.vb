Imports System.Data.SQLite
''' <summary>SQL Server mode (DBType 1) through ConnMod and the ADODB stand-in. The "server" is this machine with the
''' database DayAccount: a copy of the empty database the build makes from src/Schema/DataBase.sql, in the folder
''' that WELMEFEN_SQLSERVER_DIR names. Every test switches Settings.SoftDataBase to it and back to the local one.</summary>
Public Class SqlServerModeTests
    ''' <summary>
    ''' Sets up server mode around a test body: it runs TestEnv.Init, copies the empty database into
    ''' User\SqlServer if the file is not there yet, points Settings.SoftDataBase at it with DBType
    ''' 1, and logs in as a new random PassID. It then runs body, and the Finally block puts the
    ''' program back on the local database even when body throws.
    ''' </summary>
    Private Shared Sub OnServer(ByVal body As Action)
        TestEnv.Init()
        MainMod.SoftCultureSet()
        Dim srvDir As String = Path.Combine(TestEnv.Root, "User", "SqlServer")
        ' Init deletes Root\User only on its first call, so this copy is made once per run and
        ' then shared by every test. Tests keep apart through GUID keys, random names and their
        ' own PassID, not through a fresh file.
        If Not File.Exists(Path.Combine(srvDir, "DayAccount.db")) Then
            Directory.CreateDirectory(srvDir)
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "User", "DayAccount", "All Users", "DataBase.db"), Path.Combine(srvDir, "DayAccount.db"))
        End If
        ' Per the class summary, this variable names the folder that holds the server's database
        ' file, so it is set before any server connection opens.
        Environment.SetEnvironmentVariable("WELMEFEN_SQLSERVER_DIR", srvDir)
        With Settings.SoftDataBase
            .DBType = 1 : .DBIP = "127.0.0.1" : .DBPort = "1433" : .DBName = "DayAccount" : .DBUser = "sa" : .DBPwd = "" : .CursorEnum = 3
        End With
        ' Random.Next(99999) gives 0 to 99998, so the PassID falls in 880000 to 979998. Queries
        ' filtered by PassID then see only rows this test wrote into the shared file.
        Settings.LoginUser.PassID = 880000 + New Random().Next(99999)
        Settings.LoginUser.SoftSetting = ""
        ' The user's folder is made before the two loads, in the same order TestEnv.LogIn uses.
        Directory.CreateDirectory(Application.StartupPath & "\User\DayAccount\" & Settings.LoginUser.PassID)
        Settings.UserSoftSettingLoad()
        Settings.UserSoftConfigLoad()
        Try
            body()
        Finally
            ' Only DBType is reset. ConnOpen(1) then reopens the local database, so later tests,
            ' including other classes', do not stay on the server.
            Settings.SoftDataBase.DBType = 0
            ConnMod.ConnOpen(1)
        End Try
    End Sub

    ''' <summary>Test data written straight into the server's database file.</summary>
    Private Shared Function Srv(ByVal sql As String, ParamArray v() As Object) As Object
        ' Opens its own SQLite connection on the server file, apart from ConnMod, so assertions
        ' read what actually reached the file. ExecuteScalar returns the first column of the first
        ' row, or Nothing when there is no row.
        Using db As New SQLiteConnection("Data Source=" & Path.Combine(TestEnv.Root, "User", "SqlServer", "DayAccount.db"))
            db.Open()
            Using cmd As New SQLiteCommand(sql, db)
                ' Arguments bind by position: v(0) is @p0, v(1) is @p1 and so on. For example,
                ' NewBox's key, title and PassID become @p0 to @p2.
                For i As Integer = 0 To v.Length - 1 : cmd.Parameters.AddWithValue("@p" & i, v(i)) : Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Private Shared Function NewBox(ByVal title As String) As String
        ' "N" format gives 32 hex digits, so the key is "K" followed by those 32 digits and is
        ' unique across tests that share the file.
        Dim key As String = "K" & Guid.NewGuid().ToString("N")
        ' The box carries the current PassID so that the program's per-user queries find it.
        Srv("Insert Into AccBox(BoxKey,Title,PassID) Values(@p0,@p1,@p2)", key, title, Settings.LoginUser.PassID)
        Return key
    End Function

    Private Shared Sub SaveEntry(ByVal box As String, ByVal money As String, ByVal title As String, Optional ByVal user As String = "", Optional ByVal day As Date = Nothing)
        ' Fills the add-entry form as a user would, with row type "s", and saves through
        ' SaveAccRowData while Answering clears any message box.
        Using f As New AccAccRowAdd With {.AccBoxKey = box, .AccAccRowType = "s"}
            f.txtUserID.Tag = user : f.txtMoney.Text = money : f.txtTitle.Text = title
            ' A Date given as Nothing is Date.MinValue, so when no day is passed the form keeps
            ' its own date.
            If day <> Nothing Then f.txtAccDay.Value = day
            TestEnv.Answering("", Sub() f.SaveAccRowData())
        End Using
    End Sub

    ''' <summary>The title of the message box the language file gives path (Mono's box shows no text controls).</summary>
    Private Shared Function Title(ByVal path As String) As String
        ' Answering records each box as caption & "|" & control texts, so this string matches the
        ' caption exactly when used with StartsWith.
        Return SysLanguageNet.GetLanguageData("t", path) & "|"
    End Function

    <Fact>
    Public Sub DatabaseWindowSavesTheServerChoiceAsDBType1()
        OnServer(Sub()
                     Dim dx As String = TestEnv.Root & "\User\DayAccount\DataBase.dx"
                     Try
                         Using f As New myDataBase
                             f.RadioBtnSqlServer.Checked = True
                             f.ServerHost.Text = "127.0.0.1" : f.ServerPort.Text = "1433" : f.Database.Text = "DayAccount" : f.UserName.Text = "sa"
                             ' SaveData must show exactly one box, and its caption must be the
                             ' Ok.1 message.
                             Assert.StartsWith(Title("/Root/sFrm/Config.DataBase/Msg.Frm/Ok.1"), TestEnv.Answering("", Sub() f.SaveData()).Single())
                         End Using
                         ' The file is stored encrypted, so it is decrypted before the three keys
                         ' are read back.
                         Dim words As String = SysNet.AscxDecrypt(FileOperateClass.GetFileWords(dx))
                         Assert.Equal("1|127.0.0.1|DayAccount", FileOperateClass.ConfigIni(words, "DBType") & "|" & FileOperateClass.ConfigIni(words, "DBIP") & "|" & FileOperateClass.ConfigIni(words, "DBName"))
                     Finally
                         ' Rewrites the local choice just as Init wrote it, so any later load of
                         ' this file sees DBType 0.
                         SysFile.SaveOverlayIni(dx, SysNet.AscxEncrypt("[DataBase]" & vbNewLine & "DBType=0" & vbNewLine))
                     End Try
                 End Sub)
    End Sub

    <Fact>
    Public Sub ConnectionTestAcceptsTheServerDatabaseAndRefusesAWrongName()
        OnServer(Sub()
                     ' bad starts as True, so Assert.False proves ConnOpenTest really returned
                     ' False rather than leaving the default.
                     Dim good As Boolean, bad As Boolean = True
                     Dim goodMsgs = TestEnv.Answering("", Sub() good = ConnMod.ConnOpenTest("127.0.0.1", "1433", "DayAccount", "sa", "", True))
                     Dim badMsgs = TestEnv.Answering("", Sub() bad = ConnMod.ConnOpenTest("127.0.0.1", "1433", "NoSuchDb", "sa", ""))
                     Assert.True(good)
                     Assert.StartsWith(Title("/Root/sFrm/Config.DataBase/Msg.Frm/Ok.2"), goodMsgs.Single())
                     Assert.False(bad)
                     ' For the wrong name the single box must not carry the success caption.
                     Assert.DoesNotContain(Title("/Root/sFrm/Config.DataBase/Msg.Frm/Ok.2"), badMsgs.Single())      ' the server's error instead
                 End Sub)
    End Sub

    <Fact>
    Public Sub AFailedOpenLeavesAConnectionThatTheNextSaveOpens()
        OnServer(Sub()
                     Dim box As String = NewBox("before"), result As String = ""
                     ' An unknown host makes ConnOpen(1) fail: it returns "err" and shows one box.
                     Settings.SoftDataBase.DBIP = "nohost"
                     Assert.Single(TestEnv.Answering("", Sub() result = ConnMod.ConnOpen(1)))
                     Assert.Equal("err", result)
                     Settings.SoftDataBase.DBIP = "127.0.0.1"
                     ' No ConnOpen is called after the host is restored. PostRsRows has to open
                     ' the connection itself and must report 1 changed row, which Srv then
                     ' confirms in the file.
                     Assert.Equal(1, ConnMod.PostRsRows("Update AccBox Set Title='after' Where BoxKey='" & box & "'"))
                     Assert.Equal("after", Srv("Select Title From AccBox Where BoxKey=@p0", box))
                 End Sub)
    End Sub

    <Fact>
    Public Sub RegisterThenLogInReadsTheUserFromTheServer()
        OnServer(Sub()
                     ' The name takes six random digits (100000 to 999998) so it does not clash
                     ' with users registered earlier in the shared file.
                     Dim name As String = "srv" & New Random().Next(100000, 999999)
                     Using f As New userReg
                         f.txtUserName.Text = name : f.txtPwd.Text = "pw1" : f.txtPwd2.Text = "pw1"
                         Assert.StartsWith(Title("/Root/sFrm/UserPass/Msg/Save.Ok.Reg"), TestEnv.Answering("", Sub()
                                                                                                               ' WinForms' PerformClick raises Click only when the
                                                                                                               ' button can be selected, so the form is shown
                                                                                                               ' first.
                                                                                                               f.Show()
                                                                                                               f.btnReg.PerformClick()
                                                                                                           End Sub).Single())
                     End Using
                     Dim result As Integer = 1
                     ' result starts at 1, so the assertion that it is 0 proves the wrong password
                     ' set it. The only box shown must be Err.2.
                     Assert.StartsWith(Title("/Root/sFrm/Login/Msg.Frm/Err.2"), TestEnv.Answering("", Sub() result = New MemberLogin().CheckLogin(name, "wrong")).Single())
                     Assert.Equal(0, result)
                     ' The right password returns 1 and loads LoginUser from the server row. The
                     ' random PassID from OnServer is replaced by the one registration wrote.
                     Assert.Equal(1, New MemberLogin().CheckLogin(name, "pw1"))
                     Assert.Equal(name, Settings.LoginUser.UserName)
                     Assert.Equal(CLng(Srv("Select PassID From UserPass Where UserName=@p0", name)), Settings.LoginUser.PassID)
                 End Sub)
    End Sub

    <Fact>
    Public Sub AddsABankASubjectAndACustomerOnTheServer()
        OnServer(Sub()
                     ' Each form is shown before its click for the same PerformClick reason, and a
                     ' single Answering covers all three saves.
                     Using bank As New AccBankAdd, subject As New AccTypeAdd With {.dataAccType = "InC"}, client As New UserAdd
                         TestEnv.Answering("", Sub()
                                                   bank.Show() : bank.txtTitle.Text = "srv bank" : bank.btnSave.PerformClick()
                                                   subject.Show() : subject.txtTitle.Text = "srv salary" : subject.btnSave.PerformClick()
                                                   client.Show() : client.txtPetName.Text = "srv client" : client.btnReg.PerformClick()
                                               End Sub)
                     End Using
                     Dim pid As Long = Settings.LoginUser.PassID
                     ' Each table holds only this test's row for this PassID, so the expected
                     ' order follows the three Union All branches.
                     Dim rows = ConnMod.GetRsRows("Select Title From AccBank Where PassID=" & pid & " Union All Select Title From AccType Where PassID=" & pid & " Union All Select PetName From AccUser Where PassID=" & pid)
                     ' GetRsRows returns a 2-D Object array. Cast enumerates it row by row, which
                     ' for one column is the row order.
                     Assert.Equal("srv bank,srv salary,srv client", String.Join(",", CType(rows, Object(,)).Cast(Of Object)))
                     Assert.Null(ConnMod.GetRsRows("Select Title From AccBank Where PassID=-1"))           ' no rows: no array
                 End Sub)
    End Sub

    <Fact>
    Public Sub EntriesGoThroughBatchSqlAndListByPageWithTheSumLine()
        OnServer(Sub()
                     Dim box As String = NewBox("srv box"), user As String = CStr(New Random().Next(100000, 999999))
                     ' The customer uses the random number as both UserID and PetName, so entries
                     ' can name it.
                     Srv("Insert Into AccUser(UserID,PetName,PassID) Values(@p0,@p0,@p1)", user, Settings.LoginUser.PassID)
                     ' The box gets three entries of 30, 12 and 5; only the first two name the
                     ' customer.
                     SaveEntry(box, "30", "one", user) : SaveEntry(box, "12", "two", user) : SaveEntry(box, "5", "three")
                     Using f As New AccAccRecord
                         ' Pages 0 and 1 with size 2 must hold 2 rows and then the rest. Titles
                         ' are sorted before comparing, so the order across pages is not tested.
                         Dim page0 As DataTable = f.LoadDataTable("", "", "", 0, 2), page1 As DataTable = f.LoadDataTable("", "", "", 1, 2)
                         Assert.Equal(2, page0.Rows.Count)
                         Assert.Equal("one,three,two", String.Join(",", page0.Rows.Cast(Of DataRow).Concat(page1.Rows.Cast(Of DataRow)).Select(Function(r) CStr(r("Title"))).OrderBy(Function(t) t)))
                     End Using
                     Using acc As New AccAcc With {.toSpace = 1, .Tag = "Frm_AccAcc" & box}
                         TestEnv.Answering("", Sub() acc.Show())
                         acc.txtIsShowSumLine.Checked = True
                         acc.SearchBin()
                         ' With the sum line on, the last row is the total. The test expects 42,
                         ' which is 30 + 12, so the 5 saved without a customer is not in this
                         ' total.
                         Assert.Equal("42", acc.ListView1.Items(acc.ListView1.Items.Count - 1).SubItems(acc.ListView1.Columns.IndexOfKey("HeadersMoney")).Text)
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub LoginLogIsSavedByTheProcedureAndPagedNewestFirst()
        OnServer(Sub()
                     For Each n As String In {"a", "b", "c"}
                         ' Writes three log rows for this PassID with texts "user a", "user b" and
                         ' "user c".
                         ConnMod.LogSaveData("User.Login", "UserLogin", "user " & n, "")
                     Next
                     Dim fld As String = "PassID=" & Settings.LoginUser.PassID
                     ' For this call the (0,0) cell must be 3, the number of log rows matching
                     ' this PassID.
                     Assert.Equal(3, CInt(ConnMod.DataPageList("UserLog", "Id", "Id", 2, 0, fld, "", "Id Desc", 1)(0, 0)))
                     Using f As New UserPassLog
                         ' Page 0 of size 2 in newest-first order gives c then b, and page 1 holds
                         ' only a; the log text is in SubItems(2).
                         f.loadListView(f.ListView1, 0, 2)
                         Assert.Equal("user c,user b", String.Join(",", f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text)))
                         f.loadListView(f.ListView1, 1, 2)
                         Assert.Equal("user a", f.ListView1.Items.Cast(Of ListViewItem).Single().SubItems(2).Text)
                         ' The time in SubItems(4) must read as yyyy/MM/dd HH:mm:ss.
                         Assert.Matches("^\d{4}/\d{2}/\d{2} \d{2}:\d{2}:\d{2}$", f.ListView1.Items(0).SubItems(4).Text)
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub DialectTopNAndAnAtomicBatch()
        OnServer(Sub()
                     ' The placeholder becomes " Top 2" with a leading space, hence the double
                     ' space after Select in the expected text.
                     Assert.Equal("Select  Top 2 Id From UserPass", MainMod.FormatTopSql(2, "Select {$TopN} Id From UserPass"))
                     Dim box As String = NewBox("batch")
                     ' A batch that fails part way leaves nothing: the whole transaction rolls back.
                     Assert.ThrowsAny(Of Exception)(Sub() ConnMod.BatchSql("Update AccBox Set Title='changed' Where BoxKey='" & box & "'; Insert Into NoSuchTable Values(1);"))
                     Assert.Equal("batch", Srv("Select Title From AccBox Where BoxKey=@p0", box))
                     ' The same update alone as a batch commits, and the file shows the new title.
                     ConnMod.BatchSql("Update AccBox Set Title='changed' Where BoxKey='" & box & "';")
                     Assert.Equal("changed", Srv("Select Title From AccBox Where BoxKey=@p0", box))
                 End Sub)
    End Sub
End Class
