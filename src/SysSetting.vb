' Shows and edits the program's general options as a page inside a host tabbed window. On load the
' form registers itself as a tab in SpaceFrm. It then copies the current values from
' Settings.UserSoftSettings into its check boxes and two numeric text boxes, and applies localized
' captions and fonts from SysLanguageNet. SaveData reads the controls back and builds an INI-style
' [sysSetting] section as text, with 1 or 0 for each check box; it only returns the text and
' writes it nowhere. Key presses in the two numeric boxes go through SysObj.zNumbCheckABS.
Option Strict Off
Option Explicit On
Public Class SysSetting
    ''' <summary>
    ''' Declared without a type, so it is Object and every call on it is late-bound, which Option
    ''' Strict Off allows. It has to be set to the host window before the form loads, or the first
    ''' call in Form_Load throws a NullReferenceException.
    ''' </summary>
    Friend SpaceFrm
    ''' <summary>
    ''' Order matters here: the tab is added with the form's Tag as key and Text as title, then
    ''' selected by the same Tag, before the controls are filled and localized. LoadFrmLanguage
    ''' never sets Checked or the numeric boxes' Text, so running it after LoadSetting leaves the
    ''' loaded values intact.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SpaceFrm.AddPageTabItem(Tag, Text)
        SpaceFrm.SelectedPageTabItem(Tag)

        LoadSetting()

        LoadFrmLanguage()

    End Sub

    ''' <summary>
    ''' Each control reads its caption from the Caption attribute of its own node under
    ''' /Root/sFrm/Config.SysSetting and takes its font from that same node, so the text and font
    ''' for one option stay together in the language data.
    ''' </summary>
    Public Sub LoadFrmLanguage()
        LabelSys.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting/Sys")
        SysLanguageNet.SetObjFontGUI(LabelSys, "/Root/sFrm/Config.SysSetting/Sys")

        txtSaveLog.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting/SaveLog")
        SysLanguageNet.SetObjFontGUI(txtSaveLog, "/Root/sFrm/Config.SysSetting/SaveLog")

        txtMsgErrDescription.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting/MsgErrDes")
        SysLanguageNet.SetObjFontGUI(txtMsgErrDescription, "/Root/sFrm/Config.SysSetting/MsgErrDes")

        txtdoubleClickCloseFrm.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting/doubleClickClose")
        SysLanguageNet.SetObjFontGUI(txtdoubleClickCloseFrm, "/Root/sFrm/Config.SysSetting/doubleClickClose")

        txtAutoShowWelcome.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting/AutoWelcome")
        SysLanguageNet.SetObjFontGUI(txtAutoShowWelcome, "/Root/sFrm/Config.SysSetting/AutoWelcome")

        txtSaveLoginLog.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting/SaveLoginLog")
        SysLanguageNet.SetObjFontGUI(txtSaveLoginLog, "/Root/sFrm/Config.SysSetting/SaveLoginLog")

        txtCopyOkMsg.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting/CopyOkMsg")
        SysLanguageNet.SetObjFontGUI(txtCopyOkMsg, "/Root/sFrm/Config.SysSetting/CopyOkMsg")
        txtAutoLoadData.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting/AutoLoadData")
        SysLanguageNet.SetObjFontGUI(txtAutoLoadData, "/Root/sFrm/Config.SysSetting/AutoLoadData")

        txtAutoAnalyse.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting/AutoAnalyse")
        SysLanguageNet.SetObjFontGUI(txtAutoAnalyse, "/Root/sFrm/Config.SysSetting/AutoAnalyse")

        LabelAccRowAdd.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting/AccRowAdd")
        SysLanguageNet.SetObjFontGUI(LabelAccRowAdd, "/Root/sFrm/Config.SysSetting/AccRowAdd")
        txtAccRowAddDefaultPrint.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting/DefaultPrint")
        SysLanguageNet.SetObjFontGUI(txtAccRowAddDefaultPrint, "/Root/sFrm/Config.SysSetting/DefaultPrint")

        txtAccRowAddDefaultPrintQuietly.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting/PrintQuietly")
        SysLanguageNet.SetObjFontGUI(txtAccRowAddDefaultPrintQuietly, "/Root/sFrm/Config.SysSetting/PrintQuietly")

        txtAccRowAddDefaultExt.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting/ShowExt")
        SysLanguageNet.SetObjFontGUI(txtAccRowAddDefaultExt, "/Root/sFrm/Config.SysSetting/ShowExt")

        LabelShowData.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting/ShowData")
        SysLanguageNet.SetObjFontGUI(LabelShowData, "/Root/sFrm/Config.SysSetting/ShowData")
        txtAccRowRedHilite.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting/RedHilite")
        SysLanguageNet.SetObjFontGUI(txtAccRowRedHilite, "/Root/sFrm/Config.SysSetting/RedHilite")
        txtAccRowZeroHilite.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting/ZeroHilite")
        SysLanguageNet.SetObjFontGUI(txtAccRowZeroHilite, "/Root/sFrm/Config.SysSetting/ZeroHilite")
        txtShowLastTime.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting/ShowLastTime")
        SysLanguageNet.SetObjFontGUI(txtShowLastTime, "/Root/sFrm/Config.SysSetting/ShowLastTime")
        txtShowAddTime.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting/ShowAddTime")
        SysLanguageNet.SetObjFontGUI(txtShowAddTime, "/Root/sFrm/Config.SysSetting/ShowAddTime")
        txtShowGUID.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting/ShowGUID")
        SysLanguageNet.SetObjFontGUI(txtShowGUID, "/Root/sFrm/Config.SysSetting/ShowGUID")
        txtAccRowZMinus.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting/AccZMinus")
        SysLanguageNet.SetObjFontGUI(txtAccRowZMinus, "/Root/sFrm/Config.SysSetting/AccZMinus")

        ' Page size and day interval each share one node across three controls. The label gets
        ' Caption and the unit label gets the text attribute. The input box only gets the font, so
        ' the number placed there by LoadSetting is not overwritten.
        LabelPageSize.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting/PageSize")
        SysLanguageNet.SetObjFontGUI(LabelPageSize, "/Root/sFrm/Config.SysSetting/PageSize")
        SysLanguageNet.SetObjFontGUI(txtPageSize, "/Root/sFrm/Config.SysSetting/PageSize")
        LabelPageSizeUnit.Text = SysLanguageNet.GetLanguageData("text", "/Root/sFrm/Config.SysSetting/PageSize")
        SysLanguageNet.SetObjFontGUI(LabelPageSizeUnit, "/Root/sFrm/Config.SysSetting/PageSize")
        LabelDayInterval.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Config.SysSetting/DayInterval")
        SysLanguageNet.SetObjFontGUI(LabelDayInterval, "/Root/sFrm/Config.SysSetting/DayInterval")
        SysLanguageNet.SetObjFontGUI(txtDayInterval, "/Root/sFrm/Config.SysSetting/DayInterval")
        LabelDayIntervalUnit.Text = SysLanguageNet.GetLanguageData("text", "/Root/sFrm/Config.SysSetting/DayInterval")
        SysLanguageNet.SetObjFontGUI(LabelDayIntervalUnit, "/Root/sFrm/Config.SysSetting/DayInterval")
    End Sub

    ''' <summary>
    ''' Only a stored value of exactly 1 checks a box; 0, 2 or -1 all leave it unchecked. Because
    ''' SaveData writes only 1 or 0, a save followed by a load gives back the same check states.
    ''' </summary>
    Public Sub LoadSetting()
        ' IIf returns Object, and assigning it to the Boolean Checked property relies on Option
        ' Strict Off for the implicit conversion. PageSize and DayInterval below are likewise
        ' converted to strings implicitly when put into Text.
        txtSaveLog.Checked = IIf(Settings.UserSoftSettings.SaveLog = 1, True, False)
        txtAutoLoadData.Checked = IIf(Settings.UserSoftSettings.AutoLoadData = 1, True, False)
        txtMsgErrDescription.Checked = IIf(Settings.UserSoftSettings.MsgErrDescription = 1, True, False)
        txtCopyOkMsg.Checked = IIf(Settings.UserSoftSettings.CopyOkMsg = 1, True, False)
        txtdoubleClickCloseFrm.Checked = IIf(Settings.UserSoftSettings.DoubleClickCloseFrm = 1, True, False)
        txtShowGUID.Checked = IIf(Settings.UserSoftSettings.ShowGUID = 1, True, False)
        txtAccRowAddDefaultPrint.Checked = IIf(Settings.UserSoftSettings.AccRowAddDefaultPrint = 1, True, False)
        txtAccRowAddDefaultPrintQuietly.Checked = IIf(Settings.UserSoftSettings.AccRowAddDefaultPrintQuietly = 1, True, False)
        txtAccRowAddDefaultExt.Checked = IIf(Settings.UserSoftSettings.AccRowAddDefaultExt = 1, True, False)
        txtAccRowRedHilite.Checked = IIf(Settings.UserSoftSettings.AccRowRedHilite = 1, True, False)
        txtAccRowZMinus.Checked = IIf(Settings.UserSoftSettings.AccRowZMinus = 1, True, False)
        txtShowLastTime.Checked = IIf(Settings.UserSoftSettings.ShowLastTime = 1, True, False)
        txtShowAddTime.Checked = IIf(Settings.UserSoftSettings.ShowAddTime = 1, True, False)
        txtPageSize.Text = Settings.UserSoftSettings.PageSize
        txtDayInterval.Text = Settings.UserSoftSettings.DayInterval
        txtAutoShowWelcome.Checked = IIf(Settings.UserSoftSettings.AutoShowWelcome = 1, True, False)
        txtAutoAnalyse.Checked = IIf(Settings.UserSoftSettings.AutoAnalyse = 1, True, False)
        txtAccRowZeroHilite.Checked = IIf(Settings.UserSoftSettings.AccRowZeroHilite = 1, True, False)
        txtSaveLoginLog.Checked = IIf(Settings.UserSoftSettings.SaveLoginLog = 1, True, False)
    End Sub
    ''' <summary>
    ''' Declared without As, so under Option Strict Off it returns Object, though the value built is
    ''' always a String. The key names match the UserSoftSettings members read in LoadSetting. For
    ''' example, with only txtSaveLog and txtSaveLoginLog checked, the text begins with
    ''' [sysSetting], then SaveLog=1, SaveLoginLog=1, AutoLoadData=0, each on its own
    ''' CRLF-terminated line.
    ''' </summary>
    Public Function SaveData()
        Dim sFileData As String
        sFileData = ""
        sFileData = sFileData & "[sysSetting]" & vbCrLf
        sFileData = sFileData & "SaveLog=" & IIf(txtSaveLog.Checked = True, 1, 0) & vbCrLf
        sFileData = sFileData & "SaveLoginLog=" & IIf(txtSaveLoginLog.Checked = True, 1, 0) & vbCrLf
        sFileData = sFileData & "AutoLoadData=" & IIf(txtAutoLoadData.Checked = True, 1, 0) & vbCrLf
        sFileData = sFileData & "MsgErrDescription=" & IIf(txtMsgErrDescription.Checked = True, 1, 0) & vbCrLf
        sFileData = sFileData & "CopyOkMsg=" & IIf(txtCopyOkMsg.Checked = True, 1, 0) & vbCrLf
        sFileData = sFileData & "DoubleClickCloseFrm=" & IIf(txtdoubleClickCloseFrm.Checked = True, 1, 0) & vbCrLf
        sFileData = sFileData & "ShowGUID=" & IIf(txtShowGUID.Checked = True, 1, 0) & vbCrLf
        sFileData = sFileData & "AccRowAddDefaultPrint=" & IIf(txtAccRowAddDefaultPrint.Checked = True, 1, 0) & vbCrLf
        sFileData = sFileData & "AccRowAddDefaultPrintQuietly=" & IIf(txtAccRowAddDefaultPrintQuietly.Checked = True, 1, 0) & vbCrLf
        sFileData = sFileData & "AccRowAddDefaultExt=" & IIf(txtAccRowAddDefaultExt.Checked = True, 1, 0) & vbCrLf
        sFileData = sFileData & "AccRowRedHilite=" & IIf(txtAccRowRedHilite.Checked = True, 1, 0) & vbCrLf
        sFileData = sFileData & "AccRowZMinus=" & IIf(txtAccRowZMinus.Checked = True, 1, 0) & vbCrLf
        sFileData = sFileData & "ShowLastTime=" & IIf(txtShowLastTime.Checked = True, 1, 0) & vbCrLf
        sFileData = sFileData & "ShowAddTime=" & IIf(txtShowAddTime.Checked = True, 1, 0) & vbCrLf
        ' The two numeric boxes are passed through SysPublic.IsNumbStr rather than written as
        ' typed, unlike the check boxes, which are reduced to 1 or 0.
        sFileData = sFileData & "PageSize=" & SysPublic.IsNumbStr(txtPageSize.Text) & vbCrLf
        sFileData = sFileData & "DayInterval=" & SysPublic.IsNumbStr(txtDayInterval.Text) & vbCrLf
        sFileData = sFileData & "AutoShowWelcome=" & IIf(txtAutoShowWelcome.Checked = True, 1, 0) & vbCrLf
        sFileData = sFileData & "AutoAnalyse=" & IIf(txtAutoAnalyse.Checked = True, 1, 0) & vbCrLf
        sFileData = sFileData & "AccRowZeroHilite=" & IIf(txtAccRowZeroHilite.Checked = True, 1, 0) & vbCrLf
        ' The last entry already ends in CRLF, so the two extra CRLFs leave two blank lines after
        ' the section, separating it from any text appended after it.
        SaveData = sFileData & vbCrLf & vbCrLf
    End Function

    ''' <summary>
    ''' Both numeric boxes hand each keystroke's event args and the box itself to the same
    ''' SysObj.zNumbCheckABS routine, so their input filtering is defined in one place.
    ''' </summary>
    Private Sub txtPageSize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPageSize.KeyPress
        SysObj.zNumbCheckABS(e, txtPageSize)
    End Sub

    Private Sub txtDayInterval_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDayInterval.KeyPress
        SysObj.zNumbCheckABS(e, txtDayInterval)
    End Sub

End Class
