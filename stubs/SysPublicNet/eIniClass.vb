' Stand-in for the maker's shared library (GatherWealthSysPublicNet, also spelled CyteVelSysPublicNet), which can't be had.
' Reads and writes [section] key=value ini files (names compared without case, as Windows does).
Imports System.Collections.Generic
Imports System.IO
Imports System.Text

Namespace GatherWealthSysPublicNet
    Public Class eIniClass
        Private ReadOnly BasePath As String

        ''' <summary>Relative file names are taken from p (the startup folder).</summary>
        Sub New(ByVal p As String)
            BasePath = p
        End Sub

        Private Function FullName(ByVal file As String) As String
            Return If(Path.IsPathRooted(file), file, Path.Combine(BasePath, file))
        End Function

        ''' <summary>Index of the "key=" line within [section], or -1; sectionEnd gets the line after the section (or -1 when no section).</summary>
        Private Shared Function FindKey(ByVal lines As List(Of String), ByVal section As String, ByVal key As String, ByRef sectionEnd As Integer) As Integer
            Dim inSec As Boolean = False
            sectionEnd = -1
            For i As Integer = 0 To lines.Count - 1
                Dim t As String = lines(i).Trim()
                If t.StartsWith("[") AndAlso t.EndsWith("]") Then
                    If inSec Then Return -1
                    inSec = String.Equals(t.Substring(1, t.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase)
                    If inSec Then sectionEnd = i + 1
                ElseIf inSec Then
                    If t <> "" Then sectionEnd = i + 1
                    Dim p As Integer = t.IndexOf("="c)
                    If p > 0 AndAlso String.Equals(t.Substring(0, p).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return i
                End If
            Next
            Return -1
        End Function

        Private Function ReadLines(ByVal file As String) As List(Of String)
            Dim f As String = FullName(file)
            If Not IO.File.Exists(f) Then Return New List(Of String)
            Return New List(Of String)(IO.File.ReadAllLines(f, Encoding.UTF8))
        End Function

        ''' <summary>The whole-number value of key in [section]; eDefault when the key is absent or not a number.</summary>
        Public Function GetINI(ByVal section As String, ByVal key As String, ByVal eDefault As Integer, ByVal file As String) As Integer
            Dim lines As List(Of String) = ReadLines(file)
            Dim secEnd As Integer
            Dim i As Integer = FindKey(lines, section, key, secEnd)
            If i < 0 Then Return eDefault
            Dim v As String = lines(i).Substring(lines(i).IndexOf("="c) + 1).Trim()
            Dim n As Integer
            Return If(Integer.TryParse(v, n), n, eDefault)
        End Function

        ''' <summary>Sets key=value in [section], adding the key, the section or the file when missing.</summary>
        Public Sub WriteINI(ByVal section As String, ByVal key As String, ByVal value As Object, ByVal file As String)
            Dim lines As List(Of String) = ReadLines(file)
            Dim secEnd As Integer
            Dim i As Integer = FindKey(lines, section, key, secEnd)
            Dim line As String = key & "=" & SysPublicClass.ClearNullValue(value)
            If i >= 0 Then
                lines(i) = line
            ElseIf secEnd >= 0 Then
                lines.Insert(secEnd, line)
            Else
                lines.Add("[" & section & "]")
                lines.Add(line)
            End If
            IO.File.WriteAllLines(FullName(file), lines, New UTF8Encoding(False))
        End Sub
    End Class
End Namespace
