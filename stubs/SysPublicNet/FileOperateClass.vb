' Stand-in for the maker's shared library (GatherWealthSysPublicNet, also spelled CyteVelSysPublicNet), which can't be had.
' Text-file and ini-text helpers; Shared so src can call them unqualified.
Imports System.IO
Imports System.Text

Namespace GatherWealthSysPublicNet
    Public Class FileOperateClass
        Private Shared ReadOnly Utf8 As New UTF8Encoding(False)

        ''' <summary>The value of "key=value" in ini text; sections are ignored, the first match wins, "" when absent.</summary>
        Public Shared Function ConfigIni(ByVal text As Object, ByVal key As String) As String
            If text Is Nothing OrElse IsDBNull(text) Then Return ""
            For Each line As String In CStr(text).Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim p As Integer = line.IndexOf("="c)
                If p > 0 AndAlso String.Equals(line.Substring(0, p).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return line.Substring(p + 1)
            Next
            Return ""
        End Function

        ''' <summary>The whole text of a file (UTF-8 unless a BOM says otherwise); "" when it does not exist.</summary>
        Public Shared Function GetFileWords(ByVal path As String) As String
            If String.IsNullOrEmpty(path) OrElse Not File.Exists(path) Then Return ""
            Return File.ReadAllText(path, Utf8)
        End Function

        ''' <summary>The whole text of a file read with the named encoding; "" when it does not exist.</summary>
        Public Shared Function ReadStreamFile(ByVal charset As String, ByVal path As String) As String
            If String.IsNullOrEmpty(path) OrElse Not File.Exists(path) Then Return ""
            Return File.ReadAllText(path, Encoding.GetEncoding(charset))
        End Function

        ''' <summary>Writes text as the whole file, creating or overwriting it.</summary>
        Public Shared Sub SaveOverlayIni(ByVal path As String, ByVal text As String)
            File.WriteAllText(path, text, Utf8)
        End Sub

        ''' <summary>Writes text as the whole file with the named encoding.</summary>
        Public Shared Sub SaveStreamFile(ByVal charset As String, ByVal path As String, ByVal text As String)
            Dim enc As Encoding = Encoding.GetEncoding(charset)
            If TypeOf enc Is UTF8Encoding Then enc = Utf8
            File.WriteAllText(path, text, enc)
        End Sub
    End Class
End Namespace
