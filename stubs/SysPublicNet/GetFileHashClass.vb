' Stand-in for the maker's shared library (GatherWealthSysPublicNet, also spelled CyteVelSysPublicNet), which can't be had.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace GatherWealthSysPublicNet
    Public Class GetFileHashClass
        Public Enum GwItemEnum
            MD5 = 0
            SHA1 = 1
            SHA256 = 2
            SHA512 = 3
            ''' <summary>MD5 of the file's path text instead of its content.</summary>
            HashFileName = 4
        End Enum

        ''' <summary>Lower-case hex hash of a file's content (or of its path for HashFileName).</summary>
        Public Function FileHash(ByVal path As String, Optional ByVal eType As GwItemEnum = GwItemEnum.MD5) As String
            Dim h As HashAlgorithm
            Select Case eType
                Case GwItemEnum.SHA1 : h = SHA1.Create()
                Case GwItemEnum.SHA256 : h = SHA256.Create()
                Case GwItemEnum.SHA512 : h = SHA512.Create()
                Case Else : h = MD5.Create()
            End Select
            Using h
                Dim b As Byte()
                If eType = GwItemEnum.HashFileName Then
                    b = h.ComputeHash(Encoding.UTF8.GetBytes(path))
                Else
                    Using fs As FileStream = File.OpenRead(path)
                        b = h.ComputeHash(fs)
                    End Using
                End If
                Return BitConverter.ToString(b).Replace("-", "").ToLower()
            End Using
        End Function
    End Class
End Namespace
