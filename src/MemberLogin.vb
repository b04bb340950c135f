''' <summary>
''' Checks a user name and password against the UserPass table and, on a match, loads that row's
''' columns into the shared LoginUser object. CheckLogin returns 1 only when the stored password
''' equals the hash of the trimmed input, any required sseOpen check passes and every field is
''' copied. Every other path returns 0, after a localized message box for a wrong password or
''' unknown user, or after the error handler. On success it also prepares a per-user folder and
''' hands the PassID to Login.SaveLoginUserPwd.
''' </summary>
Public Class MemberLogin

    '''''登关登陆/////CheckLogin/////////CheckLogin////Begin//
    Public Function CheckLogin(ByVal LUserName As String, ByVal LPassWord As String) As Integer
        On Error GoTo err
        ' Zero is the result for every path that doesn't reach the success return, including the
        ' early Exit Function after checkDataSeeKey.
        CheckLogin = 0
        Dim SqlCmd As String, RsRows
        Dim strPassword As String, enPassword As String, lngId As Long, i As Integer
        ' One comma list serves both as the SELECT column list and, once split, as the lookup
        ' table for column positions, so both stay in the same order.
        SqlCmd = "Id,RowGUID,PassID,LoginPwd,Status,PassWord,UserName,UserMail,UserMobile,sseOpen,sseKey,sseCheckKey,UserTel,UserFax,UserQQ,sseColumn,Sex,ApiKey,PetName,IDCardName,UserFace,Birthday,VipGrade,VipEnd,Signature,UserMoney,UserWangWang,Address,SoftSetting,RegIp,RegTime,LastPostTime,LoginCount,LoginIp,LoginPort,LoginTime,LastIP,LastTime"
        ' For example, PassWord is the sixth name here, at position 5 counting from zero.
        Dim ArrData As Array = Split(SqlCmd, ",")

        ' Only the first returned row is read below, so if several rows share a user name the
        ' others are ignored.
        RsRows = GetRsRows("Select " & SqlCmd & " From UserPass Where UserName='" & SysPublic.SafeRequest(LUserName, 1, 0) & "' ")
        If IsArray(RsRows) Then
            ' The row set is indexed as (column, row), and row 0 is the matched user.
            strPassword = RsRows(SysPublic.ArrIndex(ArrData, "PassWord"), 0)

            ' The input is trimmed before hashing, so leading or trailing spaces typed in the
            ' password box don't change the comparison. The match is an exact string comparison
            ' with the stored value.
            enPassword = Md5(Trim(LPassWord), 16)
            If enPassword = strPassword Then
                lngId = RsRows(SysPublic.ArrIndex(ArrData, "PassID"), 0)
                ' PassID and the reset sseKeycheckPass flag are set before the sseOpen check, so
                ' they already hold this user's values when checkDataSeeKey runs.
                LoginUser.PassID = lngId
                LoginUser.sseKeycheckPass = False
                i = SysPublic.BitValue(RsRows(SysPublic.ArrIndex(ArrData, "sseOpen"), 0).ToString) '效验密码安全性
                If i = 1 Then
                    ' When checkDataSeeKey fails, the function leaves with 0 and LoginUser keeps
                    ' only the fields set above.
                    If checkDataSeeKey() = False Then Exit Function
                End If
                LoginUser.GUID = RsRows(SysPublic.ArrIndex(ArrData, "RowGUID"), 0)
                LoginUser.PassID = RsRows(SysPublic.ArrIndex(ArrData, "PassID"), 0)
                LoginUser.LoginPwd = RsRows(SysPublic.ArrIndex(ArrData, "LoginPwd"), 0).ToString
                LoginUser.PassWord = RsRows(SysPublic.ArrIndex(ArrData, "PassWord"), 0).ToString
                LoginUser.Status = RsRows(SysPublic.ArrIndex(ArrData, "Status"), 0).ToString
                LoginUser.UserName = RsRows(SysPublic.ArrIndex(ArrData, "UserName"), 0).ToString
                LoginUser.UserMail = RsRows(SysPublic.ArrIndex(ArrData, "UserMail"), 0).ToString
                LoginUser.UserMobile = RsRows(SysPublic.ArrIndex(ArrData, "UserMobile"), 0).ToString
                LoginUser.sseOpen = i
                LoginUser.UserTel = RsRows(SysPublic.ArrIndex(ArrData, "UserTel"), 0).ToString
                LoginUser.UserQQ = RsRows(SysPublic.ArrIndex(ArrData, "UserQQ"), 0).ToString
                LoginUser.sseColumn = RsRows(SysPublic.ArrIndex(ArrData, "sseColumn"), 0).ToString
                LoginUser.Sex = SysPublic.BitValue(RsRows(SysPublic.ArrIndex(ArrData, "Sex"), 0).ToString)
                LoginUser.ApiKey = RsRows(SysPublic.ArrIndex(ArrData, "ApiKey"), 0).ToString
                LoginUser.PetName = RsRows(SysPublic.ArrIndex(ArrData, "PetName"), 0).ToString
                LoginUser.IDCardName = RsRows(SysPublic.ArrIndex(ArrData, "IDCardName"), 0).ToString
                LoginUser.UserFace = RsRows(SysPublic.ArrIndex(ArrData, "UserFace"), 0).ToString
                LoginUser.Birthday = SysPublic.DateValue(RsRows(SysPublic.ArrIndex(ArrData, "Birthday"), 0).ToString)
                LoginUser.VipGrade = SysPublic.BitValue(RsRows(SysPublic.ArrIndex(ArrData, "VipGrade"), 0).ToString)
                LoginUser.VipEnd = SysPublic.DateValue(RsRows(SysPublic.ArrIndex(ArrData, "VipEnd"), 0).ToString)
                LoginUser.Signature = RsRows(SysPublic.ArrIndex(ArrData, "Signature"), 0).ToString
                LoginUser.UserMoney = SysPublic.BitValue(RsRows(SysPublic.ArrIndex(ArrData, "UserMoney"), 0).ToString)
                LoginUser.RegIp = RsRows(SysPublic.ArrIndex(ArrData, "RegIp"), 0).ToString
                LoginUser.RegTime = SysPublic.DateValue(RsRows(SysPublic.ArrIndex(ArrData, "RegTime"), 0).ToString) '时间
                LoginUser.LastPostTime = SysPublic.DateValue(RsRows(SysPublic.ArrIndex(ArrData, "LastPostTime"), 0).ToString) '时间
                LoginUser.LoginCount = SysPublic.BitValue(RsRows(SysPublic.ArrIndex(ArrData, "LoginCount"), 0).ToString) '次数
                LoginUser.LoginIp = RsRows(SysPublic.ArrIndex(ArrData, "LoginIp"), 0).ToString
                LoginUser.LoginPort = RsRows(SysPublic.ArrIndex(ArrData, "LoginPort"), 0).ToString
                LoginUser.LoginTime = SysPublic.DateValue(RsRows(SysPublic.ArrIndex(ArrData, "LoginTime"), 0).ToString) '时间
                LoginUser.LastIP = RsRows(SysPublic.ArrIndex(ArrData, "LastIP"), 0).ToString
                LoginUser.LastTime = SysPublic.DateValue(RsRows(SysPublic.ArrIndex(ArrData, "LastTime"), 0).ToString) '时间
                LoginUser.UserFax = RsRows(SysPublic.ArrIndex(ArrData, "UserFax"), 0).ToString
                LoginUser.UserWangWang = RsRows(SysPublic.ArrIndex(ArrData, "UserWangWang"), 0).ToString
                LoginUser.Address = RsRows(SysPublic.ArrIndex(ArrData, "Address"), 0).ToString
                ' A null SoftSetting column goes through ClearNullValue before decryption.
                LoginUser.SoftSetting = SysNet.AscxDecrypt(SysPublic.ClearNullValue(RsRows(SysPublic.ArrIndex(ArrData, "SoftSetting"), 0)))
                CheckLogin = 1

                ' The path is built from the PassID just loaded, so this must stay after the field
                ' copy.
                SysPublic.SysFilePath(Application.StartupPath & "\User\DayAccount\" & LoginUser.PassID & "\")
                Login.SaveLoginUserPwd(LoginUser.PassID)
                Return CheckLogin
            Else
                ' A known user name with a wrong password shows Err.2 and returns focus to the
                ' password box.
                MsgBox(GetLanguageData("text", "/Root/sFrm/Login/Msg.Frm/Err.2"), MsgBoxStyle.Exclamation, GetLanguageData("t", "/Root/sFrm/Login/Msg.Frm/Err.2"))
                Login.Password.Focus()
            End If
        Else
            ' No matching row gives Err.4, which lets the user tell an unknown name from a wrong
            ' password.
            MsgBox(GetLanguageData("text", "/Root/sFrm/Login/Msg.Frm/Err.4"), MsgBoxStyle.Exclamation, GetLanguageData("t", "/Root/sFrm/Login/Msg.Frm/Err.4"))
            Login.Password.Focus()
        End If
        ' This stops normal paths from falling through into the error handler.
        Exit Function
err:
        ' A setting of "0" shows a generic localized message and "1" shows the raw error text. Any
        ' other value shows nothing, and the result is still 0.
        Select Case UserSoftSettings.MsgErrDescription
            Case "0"
                MsgBox(GetLanguageData("text", "/Root/sPbcOpn/sData/Exc.Err"), MsgBoxStyle.Critical, GetLanguageData("t", "/Root/sPbcOpn/sData/Exc.Err"))
            Case "1"
                MsgBox(Err.Description, MsgBoxStyle.Critical)
        End Select
    End Function
    '''''登关登陆/////CheckLogin/////////CheckLogin////End//
End Class
