''' <summary>
''' Downloads an XML news feed and cycles its items through a text-bearing object on a timer.
''' NewsRolling loads the /Root/News/Rolling/Item nodes into a two-column array of text and url. It
''' packs that array with the target into a TimerXType and starts a System.Threading.Timer that
''' passes this state to RollingTimer_Tick. On each tick the code moves to the UI thread when
''' needed, writes the next item's text to Text and its url to Tag, and wraps back to the first
''' item.
''' </summary>
Public Class newsCls
Private TimerItem As Threading.Timer
Private Structure TimerXType
    Dim RollingObj As Object
    Dim RollingTimerI As Int32 '滚动开始X
    Dim RollingNewsCount As Int32 '滚动新闻条数
    Dim RollingNewsList As Object '滚动新闻列表
End Structure
Public Sub NewsRolling(ByRef eObj As Object, ByVal eUrl As String, Optional intSecond As Int32 = 1)
    ' Any error here, including a failed download, is skipped; a feed that does not parse ends the
    ' call without starting a timer.
    On Error Resume Next
    Dim txtXML As String = SysPublicMod.SysPublic.GetPage(eUrl, "utf-8")
    Dim xmlDoc = SysPublicMod.SysXml.CreateXmlDoc()
    xmlDoc.async = False
    If xmlDoc.loadXML(txtXML) = False Then
        xmlDoc = Nothing : Exit Sub
    End If

    Dim TittleNodes = xmlDoc.selectNodes("/Root/News/Rolling/Item")
    Dim i As Int32, m As Int32 = TittleNodes.Length
    Dim TimerX As New TimerXType
    ' ReDim (m, 1) gives m + 1 rows, and only rows 0 to m - 1 are filled.
    ReDim TimerX.RollingNewsList(m, 1)
    For i = 0 To m - 1
        TimerX.RollingNewsList(i, 0) = SysPublicMod.SysXml.GetXmlDocItemData(TittleNodes.Item(i), "text")
        TimerX.RollingNewsList(i, 1) = SysPublicMod.SysXml.GetXmlDocItemData(TittleNodes.Item(i), "url")
    Next i
    TittleNodes = Nothing
    TimerX.RollingObj = eObj
    ' UBound returns m, and the tick wraps when the index passes m - 1, so with 3 items rows 0, 1
    ' and 2 rotate while the spare row 3 is never shown.
    TimerX.RollingNewsCount = UBound(TimerX.RollingNewsList)

    Dim TimeCB As New System.Threading.TimerCallback(AddressOf RollingTimer_Tick)
    ' A due time of 0 shows the first item at once, and intSecond 3 gives a 3000 ms period; the
    ' field keeps a reference to the timer while it runs.
    Me.TimerItem = New System.Threading.Timer(TimeCB, TimerX, 0, 1000 * intSecond)

End Sub
Private Sub RollingTimer_Tick(ByVal eObj As Object)
    ' A status-bar label is no control itself; its strip is.
    Dim ctl As System.Windows.Forms.Control = If(TryCast(eObj.RollingObj, System.Windows.Forms.ToolStripItem)?.Owner, TryCast(eObj.RollingObj, System.Windows.Forms.Control))
    ' BeginInvoke reruns this tick on the control's thread with the same state and returns
    ' immediately; on that thread InvokeRequired is false, so the update goes ahead.
    If ctl IsNot Nothing AndAlso ctl.InvokeRequired Then
        ctl.BeginInvoke(New System.Threading.TimerCallback(AddressOf RollingTimer_Tick), New Object() {eObj})
        Return
    End If
    With eObj
        If .RollingTimerI > .RollingNewsCount - 1 Then .RollingTimerI = 0
        .RollingObj.Text = .RollingNewsList(.RollingTimerI, 0)
        .RollingObj.Tag = .RollingNewsList(.RollingTimerI, 1)
        .RollingTimerI += 1
    End With
End Sub
End Class
