' Shared helpers for a WinForms UI: string encryption with Rijndael settings, mouse-wheel stepping
' of a scroll-like control, plain-text conversion of simple HTML, combobox selection by a GwItem
' field, a message-pumping wait, and form animations. Controls arrive as Object and are used
' late-bound, so any object with the accessed members works. FormEffect routes to FormFade or
' FormSize, and FormSize hands the resizing to reSizeObj.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Public Class SysPublicNet
    Public Enum GwItemEnum
        text = 0
        value = 1
        tag = 2
        key = 3
        name = 4
    End Enum
    Public Enum checkTypeEnum
        name = 0
        tag = 1
        title = 2
    End Enum
    Public Function AscxEncrypt(eWord As String)
        ' Key bits, block bits and a password decrypted by EnDecrypt.DecryptMyStr come from
        ' Settings; AscxDecrypt reads the same three values.
        Return netxSecret.EncryptKey(Settings.AscRijndael.KeyBits, Settings.AscRijndael.BlockBits, EnDecrypt.DecryptMyStr(Settings.AscRijndael.PassWord), eWord)
    End Function
    Public Function AscxDecrypt(eWord As String)
        Return netxSecret.DecryptKey(Settings.AscRijndael.KeyBits, Settings.AscRijndael.BlockBits, EnDecrypt.DecryptMyStr(Settings.AscRijndael.PassWord), eWord)
    End Function
    '//鼠标滚动事件，用于调节
    Public Function eMouseWheel(ByRef eObj As Object, e As System.Windows.Forms.MouseEventArgs)
        Dim x, eItem
        x = eObj
        ' Only a Delta of exactly 120 lowers Value; any other Delta raises it. A full SmallChange
        ' step is tried first, then a single unit, so Value stays within 0..Maximum; e.g. Value
        ' 98, SmallChange 5, Maximum 100 gives 99.
        If e.Delta = 120 Then
            If x.Value - x.SmallChange >= 0 Then
                x.Value = x.Value - x.SmallChange
            Else
                If x.Value - 1 >= 0 Then
                    x.Value = x.Value - 1
                End If
            End If
        Else
            If x.Value + x.SmallChange <= x.Maximum Then
                x.Value = x.Value + x.SmallChange
            Else
                If x.Value + 1 <= x.Maximum Then
                    x.Value = x.Value + 1
                End If
            End If
        End If
        x = Nothing
    End Function

    Public Function HtmlToSystemLanguage(eBody As String)
        Dim systemBody As String
        systemBody = eBody
        ' Both break spellings become CRLF, and the startup-path token is replaced with
        ' Application.StartupPath.
        systemBody = SysPublic.ReplaceXY(systemBody, "<br>", vbCrLf, 1)
        systemBody = SysPublic.ReplaceXY(systemBody, "<br/>", vbCrLf, 1)
        systemBody = SysPublic.ReplaceXY(systemBody, "{" & "$App.Path.Startup}", Application.StartupPath, 1)
        Return systemBody
    End Function
    Public Function comboboxSelect(ByRef eObj As Object, eKey As String, Optional eType As GwItemEnum = GwItemEnum.key)
        Dim cIndex, i
        Dim x As Object, eItem As GwItem

        x = eObj
        ' The loop never exits early, so when several items match, the last one ends up selected;
        ' entries that are not GwItem are skipped, and no match leaves the selection unchanged.
        For i = 0 To x.Items.Count - 1
            eItem = TryCast(x.Items.Item(i), GwItem)
            If Not eItem Is Nothing Then
                ' eType chooses which GwItem field is compared with eKey.
                Select Case LCase(eType)
                    Case GwItemEnum.key
                        If eKey = eItem.key Then x.SelectedIndex = i
                    Case GwItemEnum.name
                        If eKey = eItem.name Then x.SelectedIndex = i
                    Case GwItemEnum.tag
                        If eKey = eItem.tag Then x.SelectedIndex = i
                    Case GwItemEnum.text
                        If eKey = eItem.text Then x.SelectedIndex = i
                    Case GwItemEnum.value
                        If eKey = eItem.value Then x.SelectedIndex = i
                End Select
            End If

        Next
        x = Nothing
    End Function

    Public Function Wait(Optional Interval As Double = 5)
        Dim StartTime As DateTime = DateTime.Now()
        ' The value is in ticks of 100 ns, so each Interval unit is 1 ms; the default 5 waits
        ' 50,000 ticks.
        Dim milliseconds As Double = Interval * 10000
        Do While Not DateTime.Now.Ticks - StartTime.Ticks >= milliseconds
            ' DoEvents keeps the UI responsive while the loop spins.
            Application.DoEvents()
        Loop
    End Function
    '窗体效果
    Public Function FormEffect(ByRef eObj As Object, FType As String, Optional EType As String = "")
        Dim s As String = LCase(EType)
        If s = "fade" Then
            FormFade(eObj, FType)
        ElseIf s = "fadein" Then
            FormFade(eObj, IIf(FType = "in", "in", ""))
        ElseIf s = "fadeout" Then
            FormFade(eObj, IIf(FType = "out", "out", ""))
        ElseIf s = "size" Then
            FormSize(eObj, FType)
        ElseIf s = "sizein" Then
            FormSize(eObj, IIf(FType = "in", "in", ""))
        ElseIf s = "sizeout" Then
            FormSize(eObj, IIf(FType = "out", "out", ""))
        End If
    End Function
    '窗体淡入淡出效果
    Public Function FormFade(ByRef eObj As Object, FType As String)
        Dim FadeValue As Integer
        '获取窗体的透明度。取值范围为0.0～1.0，越接近0越透明，越接近1越不透明
        Dim OpacityValue As Double

        Dim x As Object = eObj

        ' The fade runs only for a standalone form with no MDI or control parent.
        If x.IsMdiChild = False And x.Parent Is Nothing And x.ParentForm Is Nothing Then
            Select Case FType
                Case "in"
                    x.Opacity = 0
                    ' Nine 10% steps, each repainted and held for 30 ms, take about 270 ms and
                    ' block the calling thread.
                    For FadeValue = 10 To 90 Step 10
                        x.Opacity = FadeValue / 100
                        x.Refresh()
                        System.Threading.Thread.Sleep(30)
                    Next
                    x.Opacity = 10
                Case "out"
                    For FadeValue = 90 To 10 Step -10
                        x.Opacity = FadeValue / 100
                        x.Refresh()
                        System.Threading.Thread.Sleep(30)
                    Next
                    x.Opacity = 0
            End Select
        End If
        x = Nothing
    End Function

    Public Function FormSize(ByRef eObj As Object, FType As String)
        Dim iHegit, iWidth As Integer
        Dim x As Object = eObj
        Select Case FType
            Case "in"
                ' The original size is captured before collapsing the form to 0x0, then handed to
                ' reSizeObj with its width and height.
                Dim eSize As Size = x.size
                iWidth = eSize.Width
                iHegit = eSize.Height
                x.size = New Drawing.Size(0, 0)
                Dim reObj As New reSizeObj(eObj, FType, 1, eSize, iWidth, iHegit)
            Case "out"
                Dim reObj As New reSizeObj(eObj, FType, 1, x.size, x.width, x.height)
                ' Pumps messages for about 150 ms before returning.
                Wait(150)
        End Select
        x = Nothing
    End Function

End Class
