' Loads a language package file as XML into the shared LanguageXmlDoc, reads text values from it
' by key and node, and uses those values to style controls. GetLanguageWords reads and parses the
' file. LanguageWordToXmlDoc swaps in package text that is already in memory. LanguageFilePath,
' LanguageFileWord and LanguageXmlDoc are module-wide state, so one of those two loaders must run
' before GetLanguageData or the font setters can return anything. Each SetObjFontGUI routine reads
' a node's font and colour values and hands them to its Bin routine, which builds the Font and the
' colours; the "2" pair sets NodeFont instead of Font.
Option Explicit On
Imports GatherWealthSysPublicNet
Imports gwMultiColHeaderDgvFn

Module SysLanguageNet
    Public LanguageFilePath As String
    Public LanguageFileWord As String
    Public LanguageXmlDoc
    ''' <summary>
    ''' Returns the trimmed LanguageFile value read from the config text at
    ''' Settings.SoftLanguage.DefaultIniPath; if that value is blank, it returns "CN.Language".
    ''' </summary>
    Function SoftLanguageDefaultFilePath()
        Dim eWord As String
        eWord = Trim(SysFile.ConfigIni(SysFile.GetFileWords(Settings.SoftLanguage.DefaultIniPath), "LanguageFile"))
        If Not SysPublic.IsBlank(eWord) Then
            SoftLanguageDefaultFilePath = eWord
        Else
            SoftLanguageDefaultFilePath = "CN.Language"
        End If
    End Function
    ''' <summary>
    ''' eLayer marks the retry depth. Suppose a call with eLayer 0 finds that its file does not
    ''' parse. It then calls itself once with "CN.Language" and eLayer 1. If that file also fails, a
    ''' message is shown and End stops the whole application, so the recursion never goes deeper
    ''' than one level.
    ''' </summary>
    Function GetLanguageWords(FilePath, FileName, eLayer)
        ' Read and parse errors do not raise here; only the loadXML result decides whether the
        ' fallback runs.
        On Error Resume Next
        LanguageXmlDoc = SysXml.CreateXmlDoc
        LanguageXmlDoc.async = False
        ' No separator is inserted, so FilePath must already end with one.
        LanguageFilePath = FilePath + FileName
        ' The raw text is kept so that LanguageWordToXmlDoc can restore this package after a bad
        ' replacement.
        LanguageFileWord = SysFile.ReadStreamFile("utf-8", LanguageFilePath)
        If LanguageXmlDoc.loadXML(LanguageFileWord) = False Then
            If CStr(eLayer) = "1" Then
                MsgBox("Err.LanguagePackage", MsgBoxStyle.Critical, "err")
                End
            Else
                GetLanguageWords(FilePath, "CN.Language", 1)
            End If
        End If
    End Function
    ''' <summary>
    ''' Parses package text already held in memory. After a failure LanguageXmlDoc is loaded back
    ''' from LanguageFileWord, which keeps the text last applied.
    ''' </summary>
    Sub LanguageWordToXmlDoc(eWord As String)
        LanguageXmlDoc = SysXml.CreateXmlDoc
        LanguageXmlDoc.async = False
        If LanguageXmlDoc.loadXML(eWord) = False Then
            MsgBox("Err.LanguagePackage", MsgBoxStyle.Critical, "err")
            LanguageXmlDoc.loadXML(LanguageFileWord)
        Else
            LanguageFileWord = eWord
        End If
    End Sub
    ''' <summary>
    ''' Looks up gKey under gNode in the current LanguageXmlDoc and passes the found text through
    ''' SysNet.HtmlToSystemLanguage.
    ''' </summary>
    Function GetLanguageData(gKey, gNode) As String
        GetLanguageData = SysNet.HtmlToSystemLanguage(SysXml.GetXmlDocData(LanguageXmlDoc, gKey, gNode))
    End Function
    ''' <summary>
    ''' 设置控件的字体格式
    ''' </summary>
    ''' <param name="eObj">控件</param>
    ''' <param name="gNode">文件节点名称</param>
    Sub SetObjFontGUI(ByRef eObj As Object, gNode As String)
        On Error Resume Next
        Dim eColors, eBgColors
        Dim eFontSize, eFontBold, eFontItalic, eFontUnderline, eFontStrikethru, eFontName
        eFontSize = GetLanguageData("FontSize", gNode)
        ' A blank size becomes "9". The value is then converted to Single by the Bin routine's
        ' parameter, so "10.5" arrives as 10.5.
        eFontSize = IIf(SysPublic.IsBlank(eFontSize), "9", eFontSize)
        eColors = GetLanguageData("ForeColor", gNode)
        eFontBold = GetLanguageData("FontBold", gNode)
        eFontItalic = GetLanguageData("FontItalic", gNode)
        eFontStrikethru = GetLanguageData("FontStrikethru", gNode)
        eFontUnderline = GetLanguageData("FontUnderline", gNode)
        eFontName = GetLanguageData("FontName", gNode)
        ' A blank FontName is replaced with a fixed default font name.
        eFontName = IIf(SysPublic.IsBlank(eFontName), "宋体", eFontName)
        eBgColors = GetLanguageData("BackColor", gNode)
        SetObjFontGUIBin(eObj, eFontSize, eColors, eFontBold, eFontItalic, eFontStrikethru, eFontUnderline, eFontName, eBgColors)
    End Sub
    ''' <summary>
    ''' Each style flag counts as on when its text is not blank, whatever that text is, so even "0"
    ''' turns bold on.
    ''' </summary>
    Sub SetObjFontGUIBin(ByRef eObj As Object, eFontSize As Single, eForeColor As String, eFontBold As String, eFontItalic As String, eFontStrikethru As String, eFontUnderline As String, eFontName As String, eBackColor As String)
        On Error Resume Next
        Dim Cc, cBg
        Dim eStyle As FontStyle
        eStyle = FontStyle.Regular
        If Not SysPublic.IsBlank(eFontBold) Then
            eStyle = FontStyle.Bold
        End If
        ' FontStyle.Regular is zero, so both branches give the same result as a plain Or. For
        ' example, bold plus underline ends as Bold Or Underline.
        If Not SysPublic.IsBlank(eFontItalic) Then
            If eStyle = FontStyle.Regular Then eStyle = FontStyle.Italic Else eStyle = eStyle Or FontStyle.Italic
        End If
        If Not SysPublic.IsBlank(eFontStrikethru) Then
            If eStyle = FontStyle.Regular Then eStyle = FontStyle.Strikeout Else eStyle = eStyle Or FontStyle.Strikeout
        End If
        If Not SysPublic.IsBlank(eFontUnderline) Then
            If eStyle = FontStyle.Regular Then eStyle = FontStyle.Underline Else eStyle = eStyle Or FontStyle.Underline
        End If
        ' eObj is late-bound. If this object has no Font property, or the font cannot be created,
        ' the error is skipped and the colours below are still applied.
        eObj.Font = New Font(eFontName, eFontSize, eStyle)
        If Not SysPublic.IsBlank(eForeColor) Then
            ' Three parts such as "255,0,0" give an opaque RGB colour, and four parts such as
            ' "128,255,0,0" put alpha first. With fewer than three parts, the text is treated as
            ' one packed ARGB number: "&" is added unless already present, so "HFF0000FF" becomes
            ' &HFF0000FF, which is opaque blue.
            Cc = Split(eForeColor, ",")
            If UBound(Cc) >= 2 Then
                If UBound(Cc) >= 3 Then
                    eObj.ForeColor = Color.FromArgb(Cc(0), Cc(1), Cc(2), Cc(3))
                Else
                    eObj.ForeColor = Color.FromArgb(Cc(0), Cc(1), Cc(2))
                End If
            Else
                eObj.ForeColor = Color.FromArgb(IIf(InStr(eForeColor, "&") <> 0, "", "&") & eForeColor)
            End If
        End If
        ' The background colour follows the same three- or four-part and packed-number rules as
        ' the foreground.
        If Not SysPublic.IsBlank(eBackColor) Then
            cBg = Split(eBackColor, ",")
            If UBound(cBg) >= 2 Then
                If UBound(cBg) >= 3 Then
                    eObj.BackColor = Color.FromArgb(cBg(0), cBg(1), cBg(2), cBg(3))
                Else
                    eObj.BackColor = Color.FromArgb(cBg(0), cBg(1), cBg(2))
                End If
            Else
                eObj.BackColor = Color.FromArgb(IIf(InStr(eBackColor, "&") <> 0, "", "&") & eBackColor)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads exactly the same keys and defaults as SetObjFontGUI; it differs only in handing off to
    ''' SetObjFontGUIBin2.
    ''' </summary>
    Sub SetObjFontGUI2(ByRef eObj As Object, gNode As String)
        On Error Resume Next
        Dim eColors, eBgColors
        Dim eFontSize, eFontBold, eFontItalic, eFontUnderline, eFontStrikethru, eFontName
        eFontSize = GetLanguageData("FontSize", gNode)
        eFontSize = IIf(SysPublic.IsBlank(eFontSize), "9", eFontSize)
        eColors = GetLanguageData("ForeColor", gNode)
        eFontBold = GetLanguageData("FontBold", gNode)
        eFontItalic = GetLanguageData("FontItalic", gNode)
        eFontStrikethru = GetLanguageData("FontStrikethru", gNode)
        eFontUnderline = GetLanguageData("FontUnderline", gNode)
        eFontName = GetLanguageData("FontName", gNode)
        eFontName = IIf(SysPublic.IsBlank(eFontName), "宋体", eFontName)
        eBgColors = GetLanguageData("BackColor", gNode)
        SetObjFontGUIBin2(eObj, eFontSize, eColors, eFontBold, eFontItalic, eFontStrikethru, eFontUnderline, eFontName, eBgColors)
    End Sub
    Sub SetObjFontGUIBin2(ByRef eObj As Object, eFontSize As Single, eForeColor As String, eFontBold As String, eFontItalic As String, eFontStrikethru As String, eFontUnderline As String, eFontName As String, eBackColor As String)
        On Error Resume Next
        Dim Cc, cBg
        Dim eStyle As FontStyle
        eStyle = FontStyle.Regular
        If Not SysPublic.IsBlank(eFontBold) Then
            eStyle = FontStyle.Bold
        End If
        If Not SysPublic.IsBlank(eFontItalic) Then
            If eStyle = FontStyle.Regular Then eStyle = FontStyle.Italic Else eStyle = eStyle Or FontStyle.Italic
        End If
        If Not SysPublic.IsBlank(eFontStrikethru) Then
            If eStyle = FontStyle.Regular Then eStyle = FontStyle.Strikeout Else eStyle = eStyle Or FontStyle.Strikeout
        End If
        If Not SysPublic.IsBlank(eFontUnderline) Then
            If eStyle = FontStyle.Regular Then eStyle = FontStyle.Underline Else eStyle = eStyle Or FontStyle.Underline
        End If
        ' The target must expose NodeFont rather than Font. If it does not, the error is skipped
        ' and only the colours are set.
        eObj.NodeFont = New Font(eFontName, eFontSize, eStyle)
        If Not SysPublic.IsBlank(eForeColor) Then
            Cc = Split(eForeColor, ",")
            If UBound(Cc) >= 2 Then
                If UBound(Cc) >= 3 Then
                    eObj.ForeColor = Color.FromArgb(Cc(0), Cc(1), Cc(2), Cc(3))
                Else
                    eObj.ForeColor = Color.FromArgb(Cc(0), Cc(1), Cc(2))
                End If
            Else
                eObj.ForeColor = Color.FromArgb(IIf(InStr(eForeColor, "&") <> 0, "", "&") & eForeColor)
            End If
        End If
        If Not SysPublic.IsBlank(eBackColor) Then
            cBg = Split(eBackColor, ",")
            If UBound(cBg) >= 2 Then
                If UBound(cBg) >= 3 Then
                    eObj.BackColor = Color.FromArgb(cBg(0), cBg(1), cBg(2), cBg(3))
                Else
                    eObj.BackColor = Color.FromArgb(cBg(0), cBg(1), cBg(2))
                End If
            Else
                eObj.BackColor = Color.FromArgb(IIf(InStr(eBackColor, "&") <> 0, "", "&") & eBackColor)
            End If
        End If
    End Sub
End Module
