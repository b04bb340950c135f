' Stand-in for the maker's shared library (GatherWealthSysPublicNet, also spelled CyteVelSysPublicNet), which can't be had.
' Finds open windows by Tag or Name (case ignored), including forms hosted inside other forms' controls.
Imports System.Collections.Generic
Imports System.Drawing.Drawing2D

Namespace GatherWealthSysPublicNet
    Public Class FormClass
        ''' <summary>Name compares Form.Name; every other kind compares the Tag (the tab key of sFrame's pages is the Tag).</summary>
        Public Enum checkTypeEnum
            Name = 0
            Tag = 1
            byKey = 3
            checkIdsOpenFrm = 4
            tIsName = 5
        End Enum

        ''' <summary>Every open form: Application.OpenForms, their MDI children and forms placed inside their controls.</summary>
        Private Shared Function AllForms() As List(Of Form)
            Dim result As New List(Of Form)
            Dim todo As New Stack(Of Control)
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                todo.Push(f)
            Next
            Do While todo.Count > 0
                Dim c As Control = todo.Pop()
                If TypeOf c Is Form Then
                    If result.Contains(DirectCast(c, Form)) Then Continue Do
                    result.Add(DirectCast(c, Form))
                    For Each m As Form In DirectCast(c, Form).MdiChildren : todo.Push(m) : Next
                End If
                For Each ch As Control In c.Controls : todo.Push(ch) : Next
            Loop
            Return result
        End Function

        Public Shared Function FrmFind(ByVal key As Object, Optional ByVal eType As checkTypeEnum = checkTypeEnum.Tag) As Object
            Dim k As String = SysPublicClass.ClearNullValue(key)
            For Each f As Form In AllForms()
                If f.IsDisposed Then Continue For
                Dim v As String = If(eType = checkTypeEnum.Name, f.Name, SysPublicClass.ClearNullValue(f.Tag))
                If String.Equals(v, k, StringComparison.OrdinalIgnoreCase) Then Return f
            Next
            Return Nothing
        End Function

        Public Shared Function FrmIsOpen(ByVal key As Object, Optional ByVal eType As checkTypeEnum = checkTypeEnum.Tag) As Boolean
            Return FrmFind(key, eType) IsNot Nothing
        End Function

        Public Shared Sub FrmBringToFront(ByVal key As Object, Optional ByVal eType As checkTypeEnum = checkTypeEnum.Tag)
            Dim f As Form = FrmFind(key, eType)
            If f Is Nothing Then Return
            If f.WindowState = FormWindowState.Minimized Then f.WindowState = FormWindowState.Normal
            f.BringToFront()
            If f.TopLevel OrElse f.IsMdiChild Then f.Activate()
        End Sub

        Public Shared Sub FrmClose(ByVal key As Object, Optional ByVal eType As checkTypeEnum = checkTypeEnum.Tag)
            Dim f As Form = FrmFind(key, eType)
            If f IsNot Nothing Then f.Close()
        End Sub

        ''' <summary>The open form whose window handle is hwnd (an IntPtr or a number).</summary>
        Public Shared Function FrmFindHandle(ByVal hwnd As Object) As Object
            Dim h As IntPtr = If(TypeOf hwnd Is IntPtr, DirectCast(hwnd, IntPtr), New IntPtr(CLng(hwnd)))
            For Each f As Form In AllForms()
                If f.IsHandleCreated AndAlso f.Handle = h Then Return f
            Next
            Return TryCast(Control.FromHandle(h), Form)
        End Function

        ''' <summary>A rectangle with corners rounded to the given radius.</summary>
        Public Shared Function GetRoundedRectPath(ByVal rect As Rectangle, ByVal radius As Integer) As GraphicsPath
            Dim d As Integer = radius * 2
            Dim p As New GraphicsPath()
            p.AddArc(rect.X, rect.Y, d, d, 180, 90)
            p.AddArc(rect.Right - d, rect.Y, d, d, 270, 90)
            p.AddArc(rect.Right - d, rect.Bottom - d, d, d, 0, 90)
            p.AddArc(rect.X, rect.Bottom - d, d, d, 90, 90)
            p.CloseFigure()
            Return p
        End Function
    End Class
End Namespace
