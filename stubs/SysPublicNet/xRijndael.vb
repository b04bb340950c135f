' Stand-in for the maker's shared library (GatherWealthSysPublicNet, also spelled CyteVelSysPublicNet), which can't be had.
' Rijndael with the caller's key and block sizes. The key is the SHA-256 of the password cut to
' keyBits; each text gets a random IV; the result is Base64(IV + cipher text) of the UTF-8 text.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace GatherWealthSysPublicNet
    Public Class xRijndael
        Private Shared Function Algo(ByVal keyBits As Integer, ByVal blockBits As Integer, ByVal pwd As String) As RijndaelManaged
            Dim r As New RijndaelManaged()
            r.BlockSize = blockBits
            r.KeySize = keyBits
            r.Mode = CipherMode.CBC
            r.Padding = PaddingMode.PKCS7
            Using sha As SHA256 = SHA256.Create()
                Dim k(keyBits \ 8 - 1) As Byte
                Array.Copy(sha.ComputeHash(Encoding.UTF8.GetBytes(If(pwd, ""))), k, k.Length)
                r.Key = k
            End Using
            Return r
        End Function

        Public Shared Function EncryptKey(ByVal keyBits As Integer, ByVal blockBits As Integer, ByVal pwd As String, ByVal text As String) As String
            Using r As RijndaelManaged = Algo(keyBits, blockBits, pwd)
                r.GenerateIV()
                Dim plain As Byte() = Encoding.UTF8.GetBytes(If(text, ""))
                Using ms As New MemoryStream()
                    ms.Write(r.IV, 0, r.IV.Length)
                    Using cs As New CryptoStream(ms, r.CreateEncryptor(), CryptoStreamMode.Write)
                        cs.Write(plain, 0, plain.Length)
                    End Using
                    Return Convert.ToBase64String(ms.ToArray())
                End Using
            End Using
        End Function

        ''' <summary>The plain text; "" for blank input, text that is not ours, or a wrong key (callers read "" as "no settings").</summary>
        Public Shared Function DecryptKey(ByVal keyBits As Integer, ByVal blockBits As Integer, ByVal pwd As String, ByVal text As String) As String
            If String.IsNullOrWhiteSpace(text) Then Return ""
            Try
                Dim data As Byte() = Convert.FromBase64String(text.Trim())
                Using r As RijndaelManaged = Algo(keyBits, blockBits, pwd)
                    Dim n As Integer = blockBits \ 8
                    If data.Length < 2 * n OrElse data.Length Mod n <> 0 Then Return ""
                    Dim iv(n - 1) As Byte
                    Array.Copy(data, iv, n)
                    r.IV = iv
                    Using dec As ICryptoTransform = r.CreateDecryptor()
                        Return New UTF8Encoding(False, True).GetString(dec.TransformFinalBlock(data, n, data.Length - n))
                    End Using
                End Using
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is CryptographicException OrElse TypeOf ex Is ArgumentException
                Return ""
            End Try
        End Function
    End Class
End Namespace
