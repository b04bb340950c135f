''' <summary>
''' Offers several ways to register the COM module picked by InstModKey: silent regsvr32, revealing
''' a batch file, copying the command, or opening a download link. InstModKey must be set before the
''' form loads, because Load builds ComModPath and every caption from language entries under
''' /Root/Molds/&lt;key&gt;. After a registration attempt, the form rechecks the module through
''' CheckMod and closes only if the check succeeds.
''' </summary>
Public Class InstMod
    Public InstModKey As String
    ''' <summary>
    ''' Load sets this by appending the mPath entry directly to StartupPath, so that entry must
    ''' start with a path separator.
    ''' </summary>
    Dim ComModPath As String

    Private Sub LinkReg_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkReg.LinkClicked
        If SysPublicMod.SysPublic.xCommand("regsvr32", " /s """ & ComModPath & """") Then
            ' Waits one second before checking so the registration has time to take effect.
            System.Threading.Thread.Sleep(1000)
            ' No message is shown if xCommand returned False.
            If CheckMod(InstModKey) = True Then
                MsgBox(GetLanguageData("text", "/Root/sPbcOpn/Msg/Reg.Ok"), vbOKOnly, GetLanguageData("t", "/Root/sPbcOpn/Msg/Reg.Ok"))
                Me.Close()
            Else
                MsgBox(GetLanguageData("text", "/Root/sPbcOpn/Msg/Reg.Err"), vbOKOnly, GetLanguageData("t", "/Root/sPbcOpn/Msg/Reg.Err"))
            End If
        End If
    End Sub
    Private Sub LinkBat_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkBat.LinkClicked
        SysPublicMod.SysPublic.xCommand("Explorer", " /select, " & (Application.StartupPath & "\" & GetLanguageData("FileName", "/Root/Molds/regBAT")))
    End Sub
    Private Sub LinkCmd_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCmd.LinkClicked
        ' Quotes the path so spaces in it survive; this is the same command LinkReg runs.
        Dim myData As String = "regsvr32 /s """ & ComModPath & """"
        Clipboard.SetDataObject(myData)
        Call CopyDataMsg(myData)
    End Sub
    Private Sub LinkDown_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkDown.LinkClicked
        ' The download address comes from the module's own language entry.
        Process.Start(GetLanguageData("downURL", "/Root/Molds/" & InstModKey))
    End Sub
    Private Sub InstMod_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ComModPath = Application.StartupPath & GetLanguageData("mPath", "/Root/Molds/" & InstModKey)
        Call LoadFrmLanguage()
    End Sub
    Sub LoadFrmLanguage()
        Text = GetLanguageData("Caption", "/Root/Molds/" & InstModKey)
        eMsg.Text = GetLanguageData("text", "/Root/Molds/" & InstModKey & "/Msg") : SetObjFontGUI(eMsg, "/Root/Molds/" & InstModKey & "/Msg")
        eRemind.Text = GetLanguageData("text", "/Root/Molds/" & InstModKey & "/Remind") : SetObjFontGUI(eRemind, "/Root/Molds/" & InstModKey & "/Remind")
        LinkReg.Text = GetLanguageData("text", "/Root/Molds/" & InstModKey & "/Method/M.1") : SetObjFontGUI(LinkReg, "/Root/Molds/" & InstModKey & "/Method/M.1")
        LinkDown.Text = GetLanguageData("text", "/Root/Molds/" & InstModKey & "/Method/M.2") : SetObjFontGUI(LinkDown, "/Root/Molds/" & InstModKey & "/Method/M.2")
        LinkCmd.Text = GetLanguageData("text", "/Root/Molds/" & InstModKey & "/Method/M.3") : SetObjFontGUI(LinkCmd, "/Root/Molds/" & InstModKey & "/Method/M.3")
        LinkBat.Text = GetLanguageData("text", "/Root/Molds/" & InstModKey & "/Method/M.4") : SetObjFontGUI(LinkBat, "/Root/Molds/" & InstModKey & "/Method/M.4")
    End Sub
    ''' <summary>
    ''' 判断功能组件否存在，存在返回True
    ''' </summary>
    ''' <param name="eMod">模块名</param>
    Function CheckMod(ByVal eMod) As Object
        ' Lower-casing both sides makes the key match regardless of case. Any other key returns
        ' Nothing, which LinkReg treats as a failure.
        Select Case LCase(eMod)
            Case LCase("AESRijndael")
                Return SysNetMod.SysSecret.CheckSysMod()
            Case LCase("PrintPageSetup")
                Return SysNetMod.PrintPageSetup.CheckSysMod()
        End Select
    End Function

End Class
