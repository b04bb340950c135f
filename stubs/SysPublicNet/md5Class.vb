' Stand-in for the maker's shared library (GatherWealthSysPublicNet, also spelled CyteVelSysPublicNet), which can't be had.
Imports System.Security.Cryptography
Imports System.Text

Namespace GatherWealthSysPublicNet
    Public Class md5Class
        ''' <summary>Hex MD5 of the UTF-8 text: 32 digits, or with eLen 16 the middle 16 (digits 9-24); lower case unless eUpper is 1.</summary>
        Public Function MD5(ByVal str As String, Optional ByVal eLen As Integer = 32, Optional ByVal eUpper As Integer = 0) As String
            Dim hex As String
            Using h As HashAlgorithm = System.Security.Cryptography.MD5.Create()
                hex = BitConverter.ToString(h.ComputeHash(Encoding.UTF8.GetBytes(If(str, "")))).Replace("-", "").ToLower()
            End Using
            If eLen = 16 Then hex = hex.Substring(8, 16)
            Return If(eUpper = 1, hex.ToUpper(), hex)
        End Function
    End Class
End Namespace
