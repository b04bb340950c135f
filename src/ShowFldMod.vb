''' <summary>
''' Loads and edits per-page field settings for several screens, each page's settings held as
''' Integer members of a structure and stored in an INI section whose name starts with "PageFld_".
''' PageFldConfigGet matches a page name without regard to case, reads each field from that section
''' with SysIni.GetINI against UserSoftConfig.File.File, and writes the results into the matching
''' member of UserSoftConfig.Fld; a few members are set to 1 outright instead of being read.
''' PageFldConfigSet takes the same page names, points the ShowFldConfig form at the page's section,
''' adds one labelled row per editable field carrying the value now in UserSoftConfig.Fld, and shows
''' the form modally. Set never calls Get, so a page's values must already be loaded for its rows to
''' reflect the file.
''' </summary>
Module ShowFldMod
    ''' <summary>
    ''' Pairs each page's INI section name, kept in a Shared string reached through the type name,
    ''' with an instance member of that page's structure. The members of UserSoftConfig.Fld used
    ''' below carry these same names, and the five AccType pages share one structure type.
    ''' </summary>
    Structure UserSoftConfigFldType
        ''' <summary>
        ''' Both functions take the section name only from these Shared strings: Get reads from it,
        ''' and Set hands it to the dialog as iPage. Changing a string therefore moves both
        ''' functions to a different section together.
        ''' </summary>
        Shared AccAccKey As String = "PageFld_AccAcc"
        Shared AccBankKey As String = "PageFld_AccBank"

        Shared AccTypeInCKey As String = "PageFld_AccType_InC"
        Shared AccTypeOutCKey As String = "PageFld_AccType_OutC"
        Shared AccTypeHandlerKey As String = "PageFld_AccType_handler"
        Shared AccTypePayTypeKey As String = "PageFld_AccType_payType"
        Shared AccTypeVoucherKey As String = "PageFld_AccType_voucher"

        ''' <summary>
        ''' The section is spelled "PageFld_UserMange", but both functions match the page name
        ''' "UserManage". Callers pass the second spelling, and the file uses the first.
        ''' </summary>
        Shared UserMangeKey As String = "PageFld_UserMange"

        Shared AccRowKey As String = "PageFld_AccRow"

        ''' <summary>
        ''' Dim inside a Structure declares a public member, so these are reached as
        ''' UserSoftConfig.Fld.AccAcc and so on.
        ''' </summary>
        Dim AccAcc As FldAccAccType
        Dim AccBank As FldAccBankType

        ''' <summary>
        ''' Each of these five slots has the same shape. Get fills one slot per call by assigning a
        ''' whole structure built in a local, rather than setting the slot's fields one at a time.
        ''' </summary>
        Dim AccTypeInC As FldAccTypeType
        Dim AccTypeOutC As FldAccTypeType
        Dim AccTypeHandler As FldAccTypeType
        Dim AccTypePayType As FldAccTypeType
        Dim AccTypeVoucher As FldAccTypeType

        ''' <summary>
        ''' UserMange has the same type as AccAcc.User but is a separate value read from its own
        ''' section. It also gets a different set of keys, with different third arguments to GetINI.
        ''' </summary>
        Dim UserMange As FldUserType
        Dim AccRow As FldAccRowType
    End Structure
    ''' <summary>
    ''' ePage and every Case label are passed through LCase before comparing, so the match ignores
    ''' case. A name that matches no Case leaves every member of UserSoftConfig.Fld untouched.
    ''' </summary>
    Function PageFldConfigGet(ByVal ePage As String, Optional ByRef Obj As Object = Nothing) As Object
        ' Holds the section name for the branch taken. Each branch sets it before its first GetINI
        ' call, and every read in that branch uses it unchanged.
        Dim sFieldKey As String
        ' Example: "ACCROW" becomes "accrow", which equals LCase("AccRow"), so the AccRow branch
        ' runs.
        Select Case LCase(ePage)
            Case (LCase("AccAcc"))

                sFieldKey = UserSoftConfigFldType.AccAccKey
                ' Every AccAcc key of its own passes 1 as the third GetINI argument. The nested
                ' user keys further down pass 0, as do AddTime and GUID.
                UserSoftConfig.Fld.AccAcc.Id = SysIni.GetINI(sFieldKey, "Id", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccAcc.BoxTitle = SysIni.GetINI(sFieldKey, "BoxTitle", 1, UserSoftConfig.File.File)

                ' These two members of the nested user are always set to 1 and never read from the
                ' file. Set adds no rows for them, so nothing in this module changes them.
                UserSoftConfig.Fld.AccAcc.User.PetName = 1
                UserSoftConfig.Fld.AccAcc.User.UserID = 1

                ' The four money fields are the ones Set later marks with the tTip text. The other
                ' AccAcc rows, apart from the base ones, get no such text.
                UserSoftConfig.Fld.AccAcc.sMoney = SysIni.GetINI(sFieldKey, "sMoney", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccAcc.zMoney = SysIni.GetINI(sFieldKey, "zMoney", 1, UserSoftConfig.File.File)

                UserSoftConfig.Fld.AccAcc.XysMoney = SysIni.GetINI(sFieldKey, "XysMoney", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccAcc.XyzMoney = SysIni.GetINI(sFieldKey, "XyzMoney", 1, UserSoftConfig.File.File)

                UserSoftConfig.Fld.AccAcc.Remark = SysIni.GetINI(sFieldKey, "Remark", 1, UserSoftConfig.File.File)

                ' The nested user's values are read from the AccAcc section, not the UserMange
                ' section. Each of these keys passes 0 where the page's own keys pass 1.
                UserSoftConfig.Fld.AccAcc.User.IDCardName = SysIni.GetINI(sFieldKey, "IDCardName", 0, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccAcc.User.Tips = SysIni.GetINI(sFieldKey, "Tips", 0, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccAcc.User.Mobile = SysIni.GetINI(sFieldKey, "Mobile", 0, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccAcc.User.Tel = SysIni.GetINI(sFieldKey, "Tel", 0, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccAcc.User.Fax = SysIni.GetINI(sFieldKey, "Fax", 0, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccAcc.User.QQ = SysIni.GetINI(sFieldKey, "QQ", 0, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccAcc.User.WangWang = SysIni.GetINI(sFieldKey, "WangWang", 0, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccAcc.User.eMail = SysIni.GetINI(sFieldKey, "eMail", 0, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccAcc.User.Address = SysIni.GetINI(sFieldKey, "Address", 0, UserSoftConfig.File.File)

                ' IsSSE and UnitPrice live on the nested user here, because FldAccAccType has no
                ' IsSSE or UnitPrice of its own.
                UserSoftConfig.Fld.AccAcc.User.IsSSE = SysIni.GetINI(sFieldKey, "IsSSE", 0, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccAcc.User.UnitPrice = SysIni.GetINI(sFieldKey, "UnitPrice", 0, UserSoftConfig.File.File)

                'Base
                UserSoftConfig.Fld.AccAcc.LastTime = SysIni.GetINI(sFieldKey, "LastTime", 1, UserSoftConfig.File.File)
                ' Of the three base keys, LastTime, just above, passes 1, while AddTime and GUID
                ' pass 0. The AccBank, AccType and UserManage branches follow the same split, and
                ' only AccRow differs.
                UserSoftConfig.Fld.AccAcc.AddTime = SysIni.GetINI(sFieldKey, "AddTime", 0, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccAcc.GUID = SysIni.GetINI(sFieldKey, "GUID", 0, UserSoftConfig.File.File)


            ' Id, BankKey, BankSNo, BankAddress and the other keys are all read here. Set adds no
            ' row for Id, BankSNo, BankAddress or Title, though, so the dialog shows only part of
            ' this page.
            Case (LCase("AccBank"))
                sFieldKey = UserSoftConfigFldType.AccBankKey
                ' The values go straight into UserSoftConfig.Fld.AccBank, field by field, unlike
                ' the AccType pages, which build a local copy first.
                UserSoftConfig.Fld.AccBank.Id = SysIni.GetINI(sFieldKey, "Id", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccBank.BankKey = SysIni.GetINI(sFieldKey, "BankKey", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccBank.BankSNo = SysIni.GetINI(sFieldKey, "BankSNo", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccBank.BankAddress = SysIni.GetINI(sFieldKey, "BankAddress", 1, UserSoftConfig.File.File)

                ' Title is always 1 and not read from the file.
                UserSoftConfig.Fld.AccBank.Title = 1
                UserSoftConfig.Fld.AccBank.Remark = SysIni.GetINI(sFieldKey, "Remark", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccBank.sMoney = SysIni.GetINI(sFieldKey, "sMoney", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccBank.zMoney = SysIni.GetINI(sFieldKey, "zMoney", 1, UserSoftConfig.File.File)

                'Base
                UserSoftConfig.Fld.AccBank.LastTime = SysIni.GetINI(sFieldKey, "LastTime", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccBank.AddTime = SysIni.GetINI(sFieldKey, "AddTime", 0, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccBank.GUID = SysIni.GetINI(sFieldKey, "GUID", 0, UserSoftConfig.File.File)
                ' AccBank keeps IsSSE as a top-level member and reads it with 1. AccAcc's IsSSE
                ' sits on its nested user and is read with 0, and the AccType and UserManage pages
                ' also read IsSSE with 0.
                UserSoftConfig.Fld.AccBank.IsSSE = SysIni.GetINI(sFieldKey, "IsSSE", 1, UserSoftConfig.File.File)

            ' All five AccType page names share one branch. Inner Select statements on the same
            ' ePage pick the section first, then the slot that receives the result.
            Case (LCase("AccType_InC")), (LCase("AccType_OutC")), (LCase("AccType_handler")), (LCase("AccType_payType")), (LCase("AccType_voucher"))
                ' The outer Case lets through only the five names listed in the inner Select, so
                ' the inner Select always replaces this empty value before any read.
                sFieldKey = ""
                ' Example: "AccType_payType" gives the section "PageFld_AccType_payType", which is
                ' the one the dialog later receives as iPage for that page.
                Select Case LCase(ePage)
                    Case (LCase("AccType_InC"))
                        sFieldKey = UserSoftConfigFldType.AccTypeInCKey
                    Case (LCase("AccType_OutC"))
                        sFieldKey = UserSoftConfigFldType.AccTypeOutCKey
                    Case (LCase("AccType_handler"))
                        sFieldKey = UserSoftConfigFldType.AccTypeHandlerKey
                    Case (LCase("AccType_payType"))
                        sFieldKey = UserSoftConfigFldType.AccTypePayTypeKey
                    Case (LCase("AccType_voucher"))
                        sFieldKey = UserSoftConfigFldType.AccTypeVoucherKey
                End Select
                ' A local structure declared with Dim starts with every field at 0. All nine
                ' fields of FldAccTypeType are set below, so assigning the local replaces every
                ' field of the slot. A field added to the type without a line here would reset to
                ' 0 in the slot on each load.
                Dim wFldAccTypeType As FldAccTypeType
                ' Id, TypeKey, Remark and LastTime pass 1, while AddTime, GUID and IsSSE pass 0.
                wFldAccTypeType.Id = SysIni.GetINI(sFieldKey, "Id", 1, UserSoftConfig.File.File)
                ' Type and Title are always 1 and not read from the file. Set shows no rows for
                ' them, or for Id.
                wFldAccTypeType.Type = 1
                wFldAccTypeType.TypeKey = SysIni.GetINI(sFieldKey, "TypeKey", 1, UserSoftConfig.File.File)

                wFldAccTypeType.Title = 1
                wFldAccTypeType.Remark = SysIni.GetINI(sFieldKey, "Remark", 1, UserSoftConfig.File.File)

                wFldAccTypeType.LastTime = SysIni.GetINI(sFieldKey, "LastTime", 1, UserSoftConfig.File.File)
                wFldAccTypeType.AddTime = SysIni.GetINI(sFieldKey, "AddTime", 0, UserSoftConfig.File.File)
                wFldAccTypeType.GUID = SysIni.GetINI(sFieldKey, "GUID", 0, UserSoftConfig.File.File)
                wFldAccTypeType.IsSSE = SysIni.GetINI(sFieldKey, "IsSSE", 0, UserSoftConfig.File.File)
                ' Dispatches on ePage a second time to decide which of the five slots receives the
                ' structure. Because Structure assignment copies the value, later changes to the
                ' local would not reach the slot.
                Select Case LCase(ePage)
                    Case (LCase("AccType_InC"))
                        UserSoftConfig.Fld.AccTypeInC = wFldAccTypeType
                    Case (LCase("AccType_OutC"))
                        UserSoftConfig.Fld.AccTypeOutC = wFldAccTypeType
                    Case (LCase("AccType_handler"))
                        UserSoftConfig.Fld.AccTypeHandler = wFldAccTypeType
                    Case (LCase("AccType_payType"))
                        UserSoftConfig.Fld.AccTypePayType = wFldAccTypeType
                    Case (LCase("AccType_voucher"))
                        UserSoftConfig.Fld.AccTypeVoucher = wFldAccTypeType
                End Select
            ' The page name here is "UserManage", while the section it reads is
            ' "PageFld_UserMange".
            Case (LCase("UserManage"))
                ' Values go straight into UserSoftConfig.Fld.UserMange, one member at a time.
                sFieldKey = UserSoftConfigFldType.UserMangeKey
                UserSoftConfig.Fld.UserMange.Id = SysIni.GetINI(sFieldKey, "Id", 1, UserSoftConfig.File.File)
                ' Six members are always 1 and not read from the file: UserID, PetName,
                ' IDCardName, GUserID, UnitPrice and UserStar. Set adds no rows for any of them.
                UserSoftConfig.Fld.UserMange.UserID = 1
                UserSoftConfig.Fld.UserMange.PetName = 1

                UserSoftConfig.Fld.UserMange.IDCardName = 1
                UserSoftConfig.Fld.UserMange.GUserID = 1
                UserSoftConfig.Fld.UserMange.UnitPrice = 1
                UserSoftConfig.Fld.UserMange.UserStar = 1

                ' The contact and profile keys here pass 1, whereas the same key names under the
                ' AccAcc section pass 0 for the nested user.
                UserSoftConfig.Fld.UserMange.Photo = SysIni.GetINI(sFieldKey, "Photo", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.UserMange.Tips = SysIni.GetINI(sFieldKey, "Tips", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.UserMange.Mobile = SysIni.GetINI(sFieldKey, "Mobile", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.UserMange.Tel = SysIni.GetINI(sFieldKey, "Tel", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.UserMange.Fax = SysIni.GetINI(sFieldKey, "Fax", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.UserMange.QQ = SysIni.GetINI(sFieldKey, "QQ", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.UserMange.WangWang = SysIni.GetINI(sFieldKey, "WangWang", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.UserMange.Sex = SysIni.GetINI(sFieldKey, "Sex", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.UserMange.eMail = SysIni.GetINI(sFieldKey, "eMail", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.UserMange.Address = SysIni.GetINI(sFieldKey, "Address", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.UserMange.Remark = SysIni.GetINI(sFieldKey, "Remark", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.UserMange.Birthday = SysIni.GetINI(sFieldKey, "Birthday", 1, UserSoftConfig.File.File)

                ' LastTime and SysRemark pass 1, while AddTime, GUID and IsSSE pass 0. Together
                ' with the lines above, this branch assigns all 24 members of FldUserType.
                UserSoftConfig.Fld.UserMange.LastTime = SysIni.GetINI(sFieldKey, "LastTime", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.UserMange.AddTime = SysIni.GetINI(sFieldKey, "AddTime", 0, UserSoftConfig.File.File)
                UserSoftConfig.Fld.UserMange.SysRemark = SysIni.GetINI(sFieldKey, "SysRemark", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.UserMange.GUID = SysIni.GetINI(sFieldKey, "GUID", 0, UserSoftConfig.File.File)
                UserSoftConfig.Fld.UserMange.IsSSE = SysIni.GetINI(sFieldKey, "IsSSE", 0, UserSoftConfig.File.File)
            ' Every one of the 31 members of FldAccRowType is read from the file, and none is
            ' fixed at 1.
            Case (LCase("AccRow"))
                sFieldKey = UserSoftConfigFldType.AccRowKey
                ' Every key from Id through AddTime passes 1 as the third argument.
                UserSoftConfig.Fld.AccRow.Id = SysIni.GetINI(sFieldKey, "Id", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccRow.mRed = SysIni.GetINI(sFieldKey, "mRed", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccRow.mType = SysIni.GetINI(sFieldKey, "mType", 1, UserSoftConfig.File.File)

                UserSoftConfig.Fld.AccRow.AccDay = SysIni.GetINI(sFieldKey, "AccDay", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccRow.AccTime = SysIni.GetINI(sFieldKey, "AccTime", 1, UserSoftConfig.File.File)

                UserSoftConfig.Fld.AccRow.UserID = SysIni.GetINI(sFieldKey, "UserID", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccRow.UserTitle = SysIni.GetINI(sFieldKey, "UserTitle", 1, UserSoftConfig.File.File)

                UserSoftConfig.Fld.AccRow.AccEMoney = SysIni.GetINI(sFieldKey, "AccEMoney", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccRow.AccEMoneyHis = SysIni.GetINI(sFieldKey, "AccEMoneyHis", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccRow.AccYMoneyHis = SysIni.GetINI(sFieldKey, "AccYMoneyHis", 1, UserSoftConfig.File.File)

                UserSoftConfig.Fld.AccRow.Title = SysIni.GetINI(sFieldKey, "Title", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccRow.Explain = SysIni.GetINI(sFieldKey, "Explain", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccRow.Exp1 = SysIni.GetINI(sFieldKey, "Exp1", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccRow.Exp2 = SysIni.GetINI(sFieldKey, "Exp2", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccRow.Exp3 = SysIni.GetINI(sFieldKey, "Exp3", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccRow.AccBank = SysIni.GetINI(sFieldKey, "AccBank", 1, UserSoftConfig.File.File)

                UserSoftConfig.Fld.AccRow.bankMoneyHis = SysIni.GetINI(sFieldKey, "bankMoneyHis", 1, UserSoftConfig.File.File)

                UserSoftConfig.Fld.AccRow.AccpayType = SysIni.GetINI(sFieldKey, "AccpayType", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccRow.AccVoucher = SysIni.GetINI(sFieldKey, "AccVoucher", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccRow.AccMemoSNo = SysIni.GetINI(sFieldKey, "AccMemoSNo", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccRow.AccCue = SysIni.GetINI(sFieldKey, "AccCue", 1, UserSoftConfig.File.File)

                UserSoftConfig.Fld.AccRow.AccSubject = SysIni.GetINI(sFieldKey, "AccSubject", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccRow.AccHandler = SysIni.GetINI(sFieldKey, "AccHandler", 1, UserSoftConfig.File.File)

                UserSoftConfig.Fld.AccRow.AccBox = SysIni.GetINI(sFieldKey, "AccBox", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccRow.AccBoxBook = SysIni.GetINI(sFieldKey, "AccBoxBook", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccRow.AccBoxCnl = SysIni.GetINI(sFieldKey, "AccBoxCnl", 1, UserSoftConfig.File.File)

                UserSoftConfig.Fld.AccRow.SNo = SysIni.GetINI(sFieldKey, "SNo", 1, UserSoftConfig.File.File)
                ' AccRow reverses the base pattern of the other pages. AddTime passes 1 here,
                ' while LastTime, AddIp and GUID pass 0.
                UserSoftConfig.Fld.AccRow.AddTime = SysIni.GetINI(sFieldKey, "AddTime", 1, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccRow.LastTime = SysIni.GetINI(sFieldKey, "LastTime", 0, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccRow.AddIp = SysIni.GetINI(sFieldKey, "AddIp", 0, UserSoftConfig.File.File)
                UserSoftConfig.Fld.AccRow.GUID = SysIni.GetINI(sFieldKey, "GUID", 0, UserSoftConfig.File.File)

        End Select
    End Function
    ''' <summary>
    ''' Shows the field-settings dialog for one page, using the same case-insensitive page names as
    ''' PageFldConfigGet. Each row shows the value currently held in UserSoftConfig.Fld. The call
    ''' returns only after the dialog closes, because the dialog is shown modally.
    ''' </summary>
    Function PageFldConfigSet(ByVal ePage As String, Optional ByRef Obj As Object = Nothing) As Object
        ' My.Forms hands back the project's default instance of the form, so every call works on
        ' the same form object.
        Dim FrmShowFldConfig As ShowFldConfig = My.Forms.ShowFldConfig
        ' Runs before iPage is set and before any row is added, so it acts on the form ahead of
        ' this page's data.
        FrmShowFldConfig.FrmLoad()

        ' With an unrecognised page name, no Case runs: iPage is not assigned and no rows are
        ' added here. The dialog below is still shown.
        Select Case LCase(ePage)
            Case (LCase("AccAcc"))
                ' iPage receives the same section string that PageFldConfigGet reads for this
                ' page.
                FrmShowFldConfig.iPage = UserSoftConfigFldType.AccAccKey
                ' Each row passes a caption fetched from the language data, then the INI key name
                ' that PageFldConfigGet reads for this field, an empty string, the current value,
                ' and optionally the tTip text as a fifth argument.
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/ID"), "Id", "", UserSoftConfig.Fld.AccAcc.Id)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccAcc/Grid/Box"), "BoxTitle", "", UserSoftConfig.Fld.AccAcc.BoxTitle)

                ' The money rows and the three base rows on this page carry the tTip text as a
                ' fifth argument. The rows in between do not.
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccAcc/Grid/sMoney"), "sMoney", "", UserSoftConfig.Fld.AccAcc.sMoney, SysLanguageNet.GetLanguageData("text", "/Root/sFrm/ShowFldConf/FrmCry/tTip"))
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccAcc/Grid/zMoney"), "zMoney", "", UserSoftConfig.Fld.AccAcc.zMoney, SysLanguageNet.GetLanguageData("text", "/Root/sFrm/ShowFldConf/FrmCry/tTip"))

                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccAcc/Grid/XysMoney"), "XysMoney", "", UserSoftConfig.Fld.AccAcc.XysMoney, SysLanguageNet.GetLanguageData("text", "/Root/sFrm/ShowFldConf/FrmCry/tTip"))
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccAcc/Grid/XyzMoney"), "XyzMoney", "", UserSoftConfig.Fld.AccAcc.XyzMoney, SysLanguageNet.GetLanguageData("text", "/Root/sFrm/ShowFldConf/FrmCry/tTip"))

                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccAcc/Grid/Remark"), "Remark", "", UserSoftConfig.Fld.AccAcc.Remark)

                ' These rows show the nested user values read from the AccAcc section. Rows appear
                ' in call order, so Tips comes before IDCardName here even though Get reads
                ' IDCardName first.
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/sTips"), "Tips", "", UserSoftConfig.Fld.AccAcc.User.Tips)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/IDCardName"), "IDCardName", "", UserSoftConfig.Fld.AccAcc.User.IDCardName)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Mobile"), "Mobile", "", UserSoftConfig.Fld.AccAcc.User.Mobile)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Tel"), "Tel", "", UserSoftConfig.Fld.AccAcc.User.Tel)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Fax"), "Fax", "", UserSoftConfig.Fld.AccAcc.User.Fax)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/QQ"), "QQ", "", UserSoftConfig.Fld.AccAcc.User.QQ)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/WangWang"), "WangWang", "", UserSoftConfig.Fld.AccAcc.User.WangWang)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Mail"), "eMail", "", UserSoftConfig.Fld.AccAcc.User.eMail)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Address"), "Address", "", UserSoftConfig.Fld.AccAcc.User.Address)

                ' The IsSSE caption comes from a shared sPbcOpn path, and every page's IsSSE row
                ' uses that same path.
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/sData/SSE"), "IsSSE", "", UserSoftConfig.Fld.AccAcc.User.IsSSE)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/UnitPrice"), "UnitPrice", "", UserSoftConfig.Fld.AccAcc.User.UnitPrice)

                'Base
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Last.LastTime"), "LastTime", "", UserSoftConfig.Fld.AccAcc.LastTime, SysLanguageNet.GetLanguageData("text", "/Root/sFrm/ShowFldConf/FrmCry/tTip"))
                ' The base rows repeat across pages with the same captions and the same tTip text.
                ' Only the value source changes.
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Add.Time"), "AddTime", "", UserSoftConfig.Fld.AccAcc.AddTime, SysLanguageNet.GetLanguageData("text", "/Root/sFrm/ShowFldConf/FrmCry/tTip"))
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Guid"), "GUID", "", UserSoftConfig.Fld.AccAcc.GUID, SysLanguageNet.GetLanguageData("text", "/Root/sFrm/ShowFldConf/FrmCry/tTip"))
            ' Rows appear for Remark, sMoney, zMoney, BankKey, IsSSE and the base fields. Unlike
            ' the AccAcc money rows, the money rows here carry no tTip text.
            Case (LCase("AccBank"))
                FrmShowFldConfig.iPage = UserSoftConfigFldType.AccBankKey
                ' Id, BankSNo, BankAddress and Title are loaded by Get but get no row, so this
                ' dialog shows only their stored values indirectly, through nothing.
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBank/Grid/Remark"), "Remark", "", UserSoftConfig.Fld.AccBank.Remark)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBank/Grid/sMoney"), "sMoney", "", UserSoftConfig.Fld.AccBank.sMoney)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBank/Grid/zMoney"), "zMoney", "", UserSoftConfig.Fld.AccBank.zMoney)

                ' The BankKey row is labelled with the AccBank grid's SNo caption.
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBank/Grid/SNo"), "BankKey", "", UserSoftConfig.Fld.AccBank.BankKey)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/sData/SSE"), "IsSSE", "", UserSoftConfig.Fld.AccBank.IsSSE)

                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Last.LastTime"), "LastTime", "", UserSoftConfig.Fld.AccBank.LastTime, SysLanguageNet.GetLanguageData("text", "/Root/sFrm/ShowFldConf/FrmCry/tTip"))
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Add.Time"), "AddTime", "", UserSoftConfig.Fld.AccBank.AddTime, SysLanguageNet.GetLanguageData("text", "/Root/sFrm/ShowFldConf/FrmCry/tTip"))
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Guid"), "GUID", "", UserSoftConfig.Fld.AccBank.GUID, SysLanguageNet.GetLanguageData("text", "/Root/sFrm/ShowFldConf/FrmCry/tTip"))
            ' The five AccType pages share the same rows. They differ only in iPage and in which
            ' slot supplies the values.
            Case (LCase("AccType_InC")), (LCase("AccType_OutC")), (LCase("AccType_handler")), (LCase("AccType_payType")), (LCase("AccType_voucher"))

                ' The local has the same name as its structure type, which VB allows. Assigning a
                ' slot to it copies the structure, so the local only supplies row values and
                ' writes nothing back to UserSoftConfig.Fld.
                Dim FldAccTypeType As FldAccTypeType
                ' Each branch sets both iPage and the local copy. The outer Case admits only these
                ' five names, so the local is always assigned before the rows read it.
                Select Case LCase(ePage)
                    Case (LCase("AccType_InC"))
                        FrmShowFldConfig.iPage = UserSoftConfigFldType.AccTypeInCKey
                        FldAccTypeType = UserSoftConfig.Fld.AccTypeInC
                    Case (LCase("AccType_OutC"))
                        FrmShowFldConfig.iPage = UserSoftConfigFldType.AccTypeOutCKey
                        FldAccTypeType = UserSoftConfig.Fld.AccTypeOutC
                    Case (LCase("AccType_handler"))
                        FrmShowFldConfig.iPage = UserSoftConfigFldType.AccTypeHandlerKey
                        FldAccTypeType = UserSoftConfig.Fld.AccTypeHandler
                    Case (LCase("AccType_payType"))
                        FrmShowFldConfig.iPage = UserSoftConfigFldType.AccTypePayTypeKey
                        FldAccTypeType = UserSoftConfig.Fld.AccTypePayType
                    Case (LCase("AccType_voucher"))
                        FrmShowFldConfig.iPage = UserSoftConfigFldType.AccTypeVoucherKey
                        FldAccTypeType = UserSoftConfig.Fld.AccTypeVoucher
                End Select

                ' Only Remark, TypeKey, IsSSE and the base fields get rows. The TypeKey row uses
                ' the AccType grid's SNo caption, and Id, Type and Title have no rows.
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/Grid/remark"), "Remark", "", FldAccTypeType.Remark)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccType/Grid/SNo"), "TypeKey", "", FldAccTypeType.TypeKey)
                ' IsSSE is the only one of these three rows that uses the shared sPbcOpn caption
                ' path.
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/sData/SSE"), "IsSSE", "", FldAccTypeType.IsSSE)

                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Last.LastTime"), "LastTime", "", FldAccTypeType.LastTime, SysLanguageNet.GetLanguageData("text", "/Root/sFrm/ShowFldConf/FrmCry/tTip"))
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Add.Time"), "AddTime", "", FldAccTypeType.AddTime, SysLanguageNet.GetLanguageData("text", "/Root/sFrm/ShowFldConf/FrmCry/tTip"))
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Guid"), "GUID", "", FldAccTypeType.GUID, SysLanguageNet.GetLanguageData("text", "/Root/sFrm/ShowFldConf/FrmCry/tTip"))
            ' Rows cover the contact and profile fields, SysRemark and the base fields. Id and the
            ' six members that Get fixes at 1 have none.
            Case (LCase("UserManage"))
                ' The page name matched is "UserManage", but iPage receives the
                ' "PageFld_UserMange" section string.
                FrmShowFldConfig.iPage = UserSoftConfigFldType.UserMangeKey
                ' The Photo row is labelled with the AccUser grid's Face caption.
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Face"), "Photo", "", UserSoftConfig.Fld.UserMange.Photo)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/sTips"), "Tips", "", UserSoftConfig.Fld.UserMange.Tips)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Mobile"), "Mobile", "", UserSoftConfig.Fld.UserMange.Mobile)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Tel"), "Tel", "", UserSoftConfig.Fld.UserMange.Tel)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Fax"), "Fax", "", UserSoftConfig.Fld.UserMange.Fax)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/QQ"), "QQ", "", UserSoftConfig.Fld.UserMange.QQ)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/WangWang"), "WangWang", "", UserSoftConfig.Fld.UserMange.WangWang)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Sex"), "Sex", "", UserSoftConfig.Fld.UserMange.Sex)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Mail"), "eMail", "", UserSoftConfig.Fld.UserMange.eMail)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Address"), "Address", "", UserSoftConfig.Fld.UserMange.Address)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Remark"), "Remark", "", UserSoftConfig.Fld.UserMange.Remark)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/Birthday"), "Birthday", "", UserSoftConfig.Fld.UserMange.Birthday)

                ' SysRemark sits after the profile rows and before the base rows, which carry the
                ' tTip text.
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccUser/Grid/SysRemark"), "SysRemark", "", UserSoftConfig.Fld.UserMange.SysRemark)

                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Last.LastTime"), "LastTime", "", UserSoftConfig.Fld.UserMange.LastTime, SysLanguageNet.GetLanguageData("text", "/Root/sFrm/ShowFldConf/FrmCry/tTip"))
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Add.Time"), "AddTime", "", UserSoftConfig.Fld.UserMange.AddTime, SysLanguageNet.GetLanguageData("text", "/Root/sFrm/ShowFldConf/FrmCry/tTip"))
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Guid"), "GUID", "", UserSoftConfig.Fld.UserMange.GUID, SysLanguageNet.GetLanguageData("text", "/Root/sFrm/ShowFldConf/FrmCry/tTip"))
            ' Every AccRow member except Id gets a row. The rows keep the order the members have
            ' in FldAccRowType.
            Case (LCase("AccRow"))
                FrmShowFldConfig.iPage = UserSoftConfigFldType.AccRowKey

                ' The non-base AccRow rows pass an explicit empty string as the fifth argument
                ' instead of leaving it out.
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/mRed"), "mRed", "", UserSoftConfig.Fld.AccRow.mRed, "")
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/AccType"), "mType", "", UserSoftConfig.Fld.AccRow.mType, "")

                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/AccDay/Day"), "AccDay", "", UserSoftConfig.Fld.AccRow.AccDay, "")
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/AccDay/Time"), "AccTime", "", UserSoftConfig.Fld.AccRow.AccTime, "")

                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/User/UserID"), "UserID", "", UserSoftConfig.Fld.AccRow.UserID, "")
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/User/UserName"), "UserTitle", "", UserSoftConfig.Fld.AccRow.UserTitle, "")

                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Money/eMoney"), "AccEMoney", "", UserSoftConfig.Fld.AccRow.AccEMoney, "")
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Money/eMoneyHis"), "AccEMoneyHis", "", UserSoftConfig.Fld.AccRow.AccEMoneyHis, "")
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Money/MoneyHisY"), "AccYMoneyHis", "", UserSoftConfig.Fld.AccRow.AccYMoneyHis, "")

                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Title"), "Title", "", UserSoftConfig.Fld.AccRow.Title, "")
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Explain"), "Explain", "", UserSoftConfig.Fld.AccRow.Explain, "")

                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/ExplainEx/Exp1"), "Exp1", "", UserSoftConfig.Fld.AccRow.Exp1, "")
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/ExplainEx/Exp2"), "Exp2", "", UserSoftConfig.Fld.AccRow.Exp2, "")
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/ExplainEx/Exp3"), "Exp3", "", UserSoftConfig.Fld.AccRow.Exp3, "")

                ' The AccBank row shows the AccRow section's AccBank key. That is a single Integer
                ' member, not the AccBank page's structure.
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/pay/Bank/AccBank"), "AccBank", "", UserSoftConfig.Fld.AccRow.AccBank, "")
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/pay/Bank/MoneyHis"), "bankMoneyHis", "", UserSoftConfig.Fld.AccRow.bankMoneyHis, "")
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/pay/payType"), "AccpayType", "", UserSoftConfig.Fld.AccRow.AccpayType, "")
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/pay/Voucher"), "AccVoucher", "", UserSoftConfig.Fld.AccRow.AccVoucher, "")
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/pay/MemoSNo"), "AccMemoSNo", "", UserSoftConfig.Fld.AccRow.AccMemoSNo, "")

                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Cue"), "AccCue", "", UserSoftConfig.Fld.AccRow.AccCue, "")
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Subject"), "AccSubject", "", UserSoftConfig.Fld.AccRow.AccSubject, "")
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Handler"), "AccHandler", "", UserSoftConfig.Fld.AccRow.AccHandler, "")

                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Box/AccBox"), "AccBox", "", UserSoftConfig.Fld.AccRow.AccBox, "")
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Box/BookCnl/Book"), "AccBoxBook", "", UserSoftConfig.Fld.AccRow.AccBoxBook, "")
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Box/BookCnl/Cnl"), "AccBoxCnl", "", UserSoftConfig.Fld.AccRow.AccBoxCnl, "")

                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Base/SNo"), "SNo", "", UserSoftConfig.Fld.AccRow.SNo, "")

                ' On this page AddTime comes before LastTime, the reverse of the other pages,
                ' matching the member order in FldAccRowType.
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Add.Time"), "AddTime", "", UserSoftConfig.Fld.AccRow.AddTime, SysLanguageNet.GetLanguageData("text", "/Root/sFrm/ShowFldConf/FrmCry/tTip"))
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Last.LastTime"), "LastTime", "", UserSoftConfig.Fld.AccRow.LastTime, SysLanguageNet.GetLanguageData("text", "/Root/sFrm/ShowFldConf/FrmCry/tTip"))
                ' The AddIp row passes no fifth argument at all and uses an AccRow grid caption
                ' rather than a shared sPbcOpn one.
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccRow/Grid/Base/Ip"), "AddIp", "", UserSoftConfig.Fld.AccRow.AddIp)
                FrmShowFldConfig.InsertListViewT(SysLanguageNet.GetLanguageData("t", "/Root/sPbcOpn/sData/Guid"), "GUID", "", UserSoftConfig.Fld.AccRow.GUID, SysLanguageNet.GetLanguageData("text", "/Root/sFrm/ShowFldConf/FrmCry/tTip"))

        End Select

        ' ShowDialog blocks until the user closes the form, so anything after it runs only once
        ' the dialog is done.
        FrmShowFldConfig.ShowDialog()
        ' Clears only the local reference. The default instance held by My.Forms stays in place,
        ' so the next call gets the same form and runs FrmLoad on it before adding rows.
        FrmShowFldConfig = Nothing
    End Function

    ''' <summary>
    ''' Every member is an Integer. This is the only page structure that nests another, holding a
    ''' whole FldUserType in User.
    ''' </summary>
    Structure FldAccAccType
        Public Id As Integer
        Public BoxTitle As Integer

        ''' <summary>
        ''' Get assigns only 13 of this nested structure's 24 members, and the rest are never
        ''' assigned in this module. Set shows 11 of those 13 as rows.
        ''' </summary>
        Public User As FldUserType

        Public sMoney As Integer
        Public zMoney As Integer

        Public XysMoney As Integer
        Public XyzMoney As Integer

        Public Remark As Integer

        'Base
        Public LastTime As Integer
        Public AddTime As Integer
        Public GUID As Integer
    End Structure
    ''' <summary>
    ''' Get assigns all ten members, including Title fixed at 1. Set shows rows for only six of
    ''' them.
    ''' </summary>
    Structure FldAccBankType
        Public Id As Integer
        ''' <summary>
        ''' BankKey is shown in the dialog under the SNo caption, while BankSNo, though read, has no
        ''' row.
        ''' </summary>
        Public BankKey As Integer
        Public BankSNo As Integer
        Public BankAddress As Integer

        Public Title As Integer
        Public Remark As Integer

        Public sMoney As Integer
        Public zMoney As Integer

        Public IsSSE As Integer

        'Base
        Public LastTime As Integer
        Public AddTime As Integer
        Public GUID As Integer
    End Structure

    ''' <summary>
    ''' Holds one Integer per key that Get reads from the AccRow section, in the same order Set adds
    ''' the rows.
    ''' </summary>
    Structure FldAccRowType
        Public Id As Integer
        Public mRed As Integer
        Public mType As Integer

        Public AccDay As Integer
        Public AccTime As Integer

        Public UserID As Integer
        Public UserTitle As Integer

        Public AccEMoney As Integer
        Public AccEMoneyHis As Integer
        Public AccYMoneyHis As Integer

        Public Title As Integer
        Public Explain As Integer

        Public Exp1 As Integer
        Public Exp2 As Integer
        Public Exp3 As Integer

        ''' <summary>
        ''' An Integer setting named after the AccRow key "AccBank". It has no link in type to
        ''' FldAccBankType or to the AccBank page.
        ''' </summary>
        Public AccBank As Integer
        Public bankMoneyHis As Integer

        Public AccpayType As Integer
        Public AccVoucher As Integer

        Public AccMemoSNo As Integer
        Public AccCue As Integer

        Public AccSubject As Integer
        Public AccHandler As Integer

        Public AccBox As Integer
        Public AccBoxBook As Integer
        Public AccBoxCnl As Integer

        Public SNo As Integer

        Public AddTime As Integer
        Public LastTime As Integer
        Public AddIp As Integer
        Public GUID As Integer
    End Structure
    ''' <summary>
    ''' Shared by the five AccType slots. All nine members are assigned on every AccType load, which
    ''' is why the whole-structure assignment in Get loses nothing.
    ''' </summary>
    Structure FldAccTypeType
        Public Id As Integer
        Public TypeKey As Integer
        ''' <summary>
        ''' Type and Title always end up as 1 after Get, and neither is shown by Set.
        ''' </summary>
        Public Type As Integer
        Public Title As Integer
        Public Remark As Integer
        Public LastTime As Integer
        Public AddTime As Integer
        Public GUID As Integer
        Public IsSSE As Integer
    End Structure
    ''' <summary>
    ''' Used both as AccAcc.User and as the UserManage page structure. The UserManage branch of Get
    ''' assigns all 24 members, and the AccAcc branch assigns 13 of them.
    ''' </summary>
    Structure FldUserType
        Public Id As Integer
        Public UserID As Integer
        Public PetName As Integer
        Public Photo As Integer
        Public Tips As Integer
        Public IDCardName As Integer
        Public Mobile As Integer
        Public Tel As Integer
        Public Fax As Integer
        Public QQ As Integer
        Public WangWang As Integer
        Public UserStar As Integer
        Public Sex As Integer
        Public eMail As Integer
        Public Address As Integer
        Public Remark As Integer
        Public Birthday As Integer
        Public LastTime As Integer
        Public AddTime As Integer
        ''' <summary>
        ''' GUserID is fixed at 1 by the UserManage branch of Get and never read from the file or
        ''' shown in the dialog.
        ''' </summary>
        Public GUserID As Integer
        Public UnitPrice As Integer
        Public SysRemark As Integer
        Public GUID As Integer
        Public IsSSE As Integer

    End Structure

End Module
