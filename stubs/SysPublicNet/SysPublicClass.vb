' Stand-in for the maker's shared library (GatherWealthSysPublicNet, also spelled CyteVelSysPublicNet), which can't be had.
' General helpers; Shared so src can call them unqualified through its project-level type import.
Imports System.Diagnostics
Imports System.IO
Imports System.Text.RegularExpressions

Namespace GatherWealthSysPublicNet
    Public Class SysPublicClass
        Private Shared Rnd As New Random()

        ''' <summary>True for Nothing, DBNull and text that is empty after trimming.</summary>
        Public Shared Function IsBlank(ByVal x As Object) As Boolean
            If x Is Nothing OrElse IsDBNull(x) Then Return True
            Return Trim(CStr(x)) = ""
        End Function

        ''' <summary>"" for Nothing/DBNull, otherwise the value as text.</summary>
        Public Shared Function ClearNullValue(ByVal x As Object) As String
            If x Is Nothing OrElse IsDBNull(x) Then Return ""
            Return CStr(x)
        End Function

        ''' <summary>Text made safe inside a '...' SQL literal: single quotes are doubled.</summary>
        Public Shared Function SafeRequest(ByVal x As Object, Optional ByVal eType As Integer = 1, Optional ByVal eMultiLine As Integer = 0) As String
            Return ClearNullValue(x).Replace("'", "''")
        End Function

        ''' <summary>The number in x (decimals kept); 0 when x is not numeric.</summary>
        Public Shared Function BitValue(ByVal x As Object) As Double
            If IsBlank(x) OrElse Not IsNumeric(x) Then Return 0
            Return CDbl(x)
        End Function

        ''' <summary>The number in x; 1 when x is blank or not numeric (switches that default to on, page sizes).</summary>
        Public Shared Function BitTrueValue(ByVal x As Object) As Double
            If IsBlank(x) OrElse Not IsNumeric(x) Then Return 1
            Return CDbl(x)
        End Function

        ''' <summary>The number in a text such as "10 min": its digits, sign and decimal point; 0 when none.</summary>
        Public Shared Function IsNumbStr(ByVal x As Object) As Double
            Dim s As String = ClearNullValue(x)
            If IsNumeric(s) Then Return CDbl(s)
            Dim m As Match = Regex.Match(s, "-?\d+(\.\d+)?")
            If m.Success Then Return Val(m.Value)
            Return 0
        End Function

        ''' <summary>Position of name in a field-name list (the first index of a GetRows-style array); -1 if absent.</summary>
        Public Shared Function ArrIndex(ByVal arr As Object, ByVal name As String) As Integer
            For i As Integer = LBound(arr) To UBound(arr)
                If String.Equals(Trim(ClearNullValue(arr(i))), Trim(name), StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>A DataTable as a GetRows-style array indexed (column, row); Nothing when there are no rows.</summary>
        Public Shared Function DataTableToRsGetRow(ByVal dt As DataTable) As Object
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing
            Dim arr(dt.Columns.Count - 1, dt.Rows.Count - 1) As Object
            For r As Integer = 0 To dt.Rows.Count - 1
                For c As Integer = 0 To dt.Columns.Count - 1
                    arr(c, r) = dt.Rows(r)(c)
                Next
            Next
            Return arr
        End Function

        ''' <summary>Replace; eCompare 1 ignores case.</summary>
        Public Shared Function ReplaceXY(ByVal s As Object, ByVal find As String, ByVal repl As String, Optional ByVal eCompare As Integer = 0) As String
            Dim t As String = ClearNullValue(s)
            If t = "" OrElse String.IsNullOrEmpty(find) Then Return t
            Return Replace(t, find, repl, 1, -1, If(eCompare = 1, CompareMethod.Text, CompareMethod.Binary))
        End Function

        ''' <summary>Decrypted text without its NUL padding (and trimmed when eTrim).</summary>
        Public Shared Function FilterStrNull(ByVal s As Object, Optional ByVal eNull As Boolean = True, Optional ByVal eTrim As Boolean = False) As String
            Dim t As String = ClearNullValue(s)
            If eNull Then t = t.Replace(ChrW(0), "")
            If eTrim Then t = Trim(t)
            Return t
        End Function

        Public Shared Function xLeft(ByVal s As Object, ByVal n As Integer) As String
            Return Left(ClearNullValue(s), n)
        End Function

        Public Shared Function xRight(ByVal s As Object, ByVal n As Integer) As String
            Return Right(ClearNullValue(s), n)
        End Function

        ''' <summary>s without any leading repeats of ch (".jpg" → "jpg").</summary>
        Public Shared Function LClearStr(ByVal s As Object, ByVal ch As String) As String
            Dim t As String = ClearNullValue(s)
            Do While ch <> "" AndAlso t.StartsWith(ch)
                t = t.Substring(ch.Length)
            Loop
            Return t
        End Function

        ''' <summary>s without any trailing repeats of ch.</summary>
        Public Shared Function RClearStr(ByVal s As Object, ByVal ch As String) As String
            Dim t As String = ClearNullValue(s)
            Do While ch <> "" AndAlso t.EndsWith(ch)
                t = t.Substring(0, t.Length - ch.Length)
            Loop
            Return t
        End Function

        ''' <summary>A key as stored: the text trimmed.</summary>
        Public Shared Function PureData(ByVal s As Object) As String
            Return Trim(ClearNullValue(s))
        End Function

        ''' <summary>True when s holds only ASCII letters and digits.</summary>
        Public Shared Function LetterOrNum(ByVal s As Object) As Boolean
            Return Regex.IsMatch(ClearNullValue(s), "^[A-Za-z0-9]+$")
        End Function

        Public Shared Function getGUID() As String
            Return Guid.NewGuid().ToString("D").ToUpper()
        End Function

        ''' <summary>Characters iStart..iEnd (1-based) of a new GUID's 32 hex digits.</summary>
        Public Shared Function guidToKey(ByVal iStart As Integer, ByVal iEnd As Integer) As String
            Return Mid(Guid.NewGuid().ToString("N").ToUpper(), iStart, iEnd - iStart + 1)
        End Function

        ''' <summary>n random capital letters.</summary>
        Public Shared Function AutoZmStr(ByVal n As Integer) As String
            Dim sb As New Text.StringBuilder()
            SyncLock Rnd
                For i As Integer = 1 To n : sb.Append(ChrW(AscW("A"c) + Rnd.Next(26))) : Next
            End SyncLock
            Return sb.ToString()
        End Function

        ''' <summary>n random digits.</summary>
        Public Shared Function Auto0ToNumbStr(ByVal n As Integer) As String
            Dim sb As New Text.StringBuilder()
            SyncLock Rnd
                For i As Integer = 1 To n : sb.Append(Rnd.Next(10)) : Next
            End SyncLock
            Return sb.ToString()
        End Function

        ''' <summary>Time stamp for file names, e.g. 20240105103000.</summary>
        Public Shared Function DateTimeSNoStrTwo() As String
            Return Now.ToString("yyyyMMddHHmmss")
        End Function

        ''' <summary>x as a Date; 1599-01-01 (the "no date" mark myData tests for) when x is not a date. Instance-only so it does not hide VB's DateValue.</summary>
        Public Function DateValue(ByVal x As Object) As Date
            If Not IsBlank(x) AndAlso IsDate(x) Then Return CDate(x)
            Return New Date(1599, 1, 1)
        End Function

        Public Shared Function FileIsExist(ByVal path As String) As Boolean
            Return Not String.IsNullOrEmpty(path) AndAlso File.Exists(path)
        End Function

        ''' <summary>Creates the folder when missing and gives the path back unchanged.</summary>
        Public Shared Function SysFilePath(ByVal dir As String) As String
            If Not String.IsNullOrEmpty(dir) AndAlso Not Directory.Exists(dir) Then Directory.CreateDirectory(dir)
            Return dir
        End Function

        ''' <summary>Starts a program; False when it cannot be started.</summary>
        Public Shared Function xCommand(ByVal exe As String, Optional ByVal args As String = "") As Boolean
            Try
                Process.Start(exe, args)
                Return True
            Catch
                Return False
            End Try
        End Function

        ''' <summary>The text of a web page, decoded with the named encoding.</summary>
        Public Shared Function GetPage(ByVal url As String, Optional ByVal charset As String = "utf-8") As String
            Using wc As New Net.WebClient()
                wc.Encoding = Text.Encoding.GetEncoding(charset)
                Return wc.DownloadString(url)
            End Using
        End Function
    End Class
End Namespace
