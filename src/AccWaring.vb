' Shows a small top-most window in the bottom-right corner that lists account rows for the
' logged-in user and lets a row be opened in the user-management form. loadListView builds the
' columns, fetches one page of AccAcc rows joined to AccUser and AccBox through DataPageList, and
' writes each row into the list, storing the row's UserID in the item's Tag. Double-clicking a row
' leads to SearchUser, which reads those Tags back, fills the search box of the Frm_UserManage
' form and runs its search.
Imports WelmeFen.Settings
Imports WelmeFen.ConnMod

Public Class AccWaring
    Private Sub UserAccWaring_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            ' The form's top-left corner is set to the working area's right and bottom edges minus
            ' its own size, which docks it in the corner above the taskbar; a 300×200 form on a
            ' 1920×1040 area lands at (1620, 840).
            .Location = New Point(My.Computer.Screen.WorkingArea.Right - .Width, My.Computer.Screen.WorkingArea.Bottom - .Height)
            .TopMost = True
            .Opacity = 50
            .Show()
        End With
    End Sub
    ''' <summary>
    ''' Returns True only when DataPageList gives back an array and its rows have been written; any
    ''' other result leaves the list cleared with just its columns and returns False. An ePageSize
    ''' of 0 falls back to the user's configured page size.
    ''' </summary>
    Function loadListView(ByRef ListViewObj As ListView, Optional ByVal OnTrem1 As String = "", Optional ByVal OnTrem2 As String = "", Optional ByVal QTrem As String = "", Optional ByVal OrderBy As String = "", Optional ByVal ePage As Integer = 0, Optional ByVal ePageSize As Integer = 0, Optional ByVal toViewListView As Integer = 0) As Boolean
        '帐目管理
        ePageSize = IIf(ePageSize = 0, UserSoftSettings.PageSize, ePageSize)
        ' Each extra condition is spliced into a join: OnTrem1 into the AccAcc–AccUser On clause
        ' after the PassID check, OnTrem2 into the AccBox On clause. A blank value adds nothing,
        ' while "AccAcc.Status=1" becomes " And AccAcc.Status=1".
        OnTrem1 = IIf(SysPublic.IsBlank(OnTrem1), "", " And " & OnTrem1)
        OnTrem2 = IIf(SysPublic.IsBlank(OnTrem2), "", " And " & OnTrem2)

        '操作列表
        Dim FieldArr As Array, Fld As FldAccAccType
        Dim LstImgList As ImageList, LsiListItem As ListViewItem
        Dim RsData As Object, RsFields As String
        With ListViewObj
            .Clear()
            .View = View.Details
            .LabelEdit = False
            .AllowColumnReorder = True
            .CheckBoxes = False
            .FullRowSelect = True
            .GridLines = True
            .MultiSelect = False
            LstImgList = New ImageList
            ' No images are added to this list; its 23-pixel height sets the row height in Details
            ' view.
            LstImgList.ImageSize = New Size(3, 23)

            .SmallImageList = LstImgList

            Fld = Settings.UserSoftConfig.Fld.AccAcc
            ' The ID and UserID columns get width 0, so they exist but stay hidden. The keys given
            ' here are the ones the row loop looks up with IndexOfKey.
            .Columns.Add("HeaderID", SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/ID"), 0, HorizontalAlignment.Left, "")
            .Columns.Add("HeaderBoxTitle", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccAcc/Grid/Box"), 100, HorizontalAlignment.Left, "")
            .Columns.Add("HeaderPetName", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccAcc/Grid/UserName"), 100, HorizontalAlignment.Left, "")
            .Columns.Add("HeaderUserID", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccAcc/Grid/UserID"), 0, HorizontalAlignment.Left, "")
            .Columns.Add("HeaderXysMoney", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccAcc/Grid/XysMoney"), 60, HorizontalAlignment.Left, "")
            .Columns.Add("HeaderXyzMoney", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccAcc/Grid/XyzMoney"), 60, HorizontalAlignment.Left, "")
            .Columns.Add("HeadersMoney", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccAcc/Grid/sMoney"), 60, HorizontalAlignment.Left, "")
            .Columns.Add("HeaderzMoney", SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccAcc/Grid/zMoney"), 60, HorizontalAlignment.Left, "")
            .Columns.Add("HeaderLastTime", SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Last.LastTime"), 130, HorizontalAlignment.Left, "")

            ' The order of names here fixes the first index of RsData: each value is read as
            ' RsData(position of its name in FieldArr, row).
            RsFields = "AccBox.Title,AccUser.PetName,AccAcc.Id,AccAcc.BoxKey,AccAcc.UserID,AccAcc.PassID,AccAcc.Status,AccAcc.ysMoney,AccAcc.yzMoney,AccAcc.sMoney,AccAcc.zMoney,AccAcc.LastTime"
            FieldArr = Split(RsFields, ",")

            ' Rows are always limited to the logged-in user's PassID, and the page is keyed on
            ' AccAcc.Id.
            RsData = DataPageList("((AccAcc inner join AccUser On AccAcc.UserID=AccUser.UserID And AccAcc.PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' " & OnTrem1 & ") inner join AccBox On AccBox.BoxKey=AccAcc.BoxKey " & OnTrem2 & " )", "AccAcc.Id", RsFields, ePageSize, SysPublic.BitValue(ePage), QTrem, "", OrderBy, 0, 0)
            Dim LsiValue0 As String, LsiValue1 As String, LsiValue2 As String, LsiValue3 As Double, LsiValue4 As Double
            If IsArray(RsData) Then
                Dim RsDataUB2 As Object = CLng(UBound(RsData, 2)), I As Object, J As Integer
                Dim LsiValue5 As Double = 0, LsiValue6 As Double = 0, LsiValue7 As Double = 0, LsiValue8 As Double = 0, LsiValue9 As String
                Dim LsiValue10 As Long
                ' UBound on the second dimension gives the last row index, so every returned row
                ' is written.
                For I = 0 To RsDataUB2
                    LsiValue10 = SysPublic.BitValue(RsData(SysPublic.ArrIndex(FieldArr, "AccAcc.Id"), I).ToString)
                    LsiValue0 = SysPublic.ClearNullValue(RsData(SysPublic.ArrIndex(FieldArr, "AccBox.Title"), I))
                    LsiValue2 = SysPublic.ClearNullValue(RsData(SysPublic.ArrIndex(FieldArr, "AccAcc.UserID"), I).ToString)
                    LsiValue3 = SysPublic.BitValue(RsData(SysPublic.ArrIndex(FieldArr, "AccAcc.sMoney"), I))
                    LsiValue4 = SysPublic.BitValue(RsData(SysPublic.ArrIndex(FieldArr, "AccAcc.zMoney"), I))

                    LsiValue5 = SysPublic.BitValue(RsData(SysPublic.ArrIndex(FieldArr, "AccAcc.ysMoney"), I))
                    LsiValue6 = SysPublic.BitValue(RsData(SysPublic.ArrIndex(FieldArr, "AccAcc.yzMoney"), I))
                    LsiValue9 = SysPublic.ClearNullValue(RsData(SysPublic.ArrIndex(FieldArr, "AccAcc.LastTime"), I))
                    LsiValue1 = SysPublic.ClearNullValue(RsData(SysPublic.ArrIndex(FieldArr, "AccUser.PetName"), I))

                    LsiListItem = .Items.Add("Id" & LsiValue10, LsiValue10.ToString, 0)
                    ' The UserID kept in Tag is what SearchUser reads back on double-click.
                    LsiListItem.Tag = LsiValue2
                    ' This loop runs Columns.Count + 1 times, which leaves more subitems than
                    ' columns, so every IndexOfKey position below exists.
                    For J = 0 To .Columns.Count
                        LsiListItem.SubItems.Add("")
                    Next

                    LsiListItem.SubItems(.Columns.IndexOfKey("HeaderId")).Text = LsiValue10
                    LsiListItem.SubItems(.Columns.IndexOfKey("HeaderBoxTitle")).Text = LsiValue0
                    LsiListItem.SubItems(.Columns.IndexOfKey("HeaderPetName")).Text = LsiValue1
                    LsiListItem.SubItems(.Columns.IndexOfKey("HeaderUserID")).Text = LsiValue2

                    LsiListItem.SubItems(.Columns.IndexOfKey("HeadersMoney")).Text = LsiValue3
                    ' When AccRowZMinus is 1, the sign is turned over, so a zMoney of 30 shows
                    ' as -30.
                    LsiListItem.SubItems(.Columns.IndexOfKey("HeaderzMoney")).Text = IIf(UserSoftSettings.AccRowZMinus = 1, -1, 1) * LsiValue4

                    ' The before-balance columns subtract the current amount from the y-prefixed
                    ' total: ysMoney 500 with sMoney 120 shows 380. The raw zMoney is used here,
                    ' unaffected by the AccRowZMinus sign flip.
                    LsiListItem.SubItems(.Columns.IndexOfKey("HeaderXysMoney")).Text = LsiValue5 - LsiValue3 '余额前
                    LsiListItem.SubItems(.Columns.IndexOfKey("HeaderXyzMoney")).Text = LsiValue6 - LsiValue4 '余额前

                    LsiListItem.SubItems(.Columns.IndexOfKey("HeaderLastTime")).Text = LsiValue9
                Next
                Return True
            Else : Return False
            End If
        End With
    End Function

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        SearchUser()
    End Sub
    Private Sub SearchUser()
        '搜索
        Dim SltValue As Object, MyArr() As String, I As Integer, MyStr As String
        ' The selected items' Tags, which hold UserIDs, arrive as one comma-joined string. A list
        ' filled by loadListView has MultiSelect off, so at most one row can be selected.
        SltValue = SysListView.ListViewSlt(ListView1, "tag", ",", "")
        MyArr = Split(SltValue, ",")
        For I = 0 To UBound(MyArr)
            MyStr = Trim(CStr(SysPublic.ClearNullValue(MyArr(I))))

            ' Blank entries are skipped, so no form is opened for them.
            If SysPublic.IsBlank(MyStr) = False Then

                sFrame.AccCCTSpaceBin("UserManage", True)
                Dim FrmObj As Object
                FrmObj = SysFrm.FrmFind("Frm_UserManage", CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag)

                ' The search type is switched to UserID before the keyword is set and the button
                ' is clicked, so the search runs on the ID rather than on whatever type was chosen
                ' before.
                SysNet.comboboxSelect(FrmObj.txtSchType, "UserID", SysPublicNet.GwItemEnum.value)
                FrmObj.txtKeyWords.Text = MyStr '搜索编号
                FrmObj.btnSearch.PerformClick()
                FrmObj = Nothing
                SysFrm.FrmBringToFront("Frm_UserManage", CyteVelSysPublicNet.FormClass.checkTypeEnum.Tag)

            End If
        Next
    End Sub

End Class
