' Stand-in for the maker's AES/Rijndael COM add-in (ProgId "CyteVelAESRijndael.SecretClass"), which can't be had.
Imports System.Security.Cryptography
Imports System.Text

Namespace CyteVelAESRijndael
    ''' <summary>Rijndael with the given key and block sizes; key and IV come from the password, so equal text gives equal cipher
    ''' (the program matches encrypted search words). Zero padding: decrypted text ends in NULs, which the callers strip.</summary>
    <System.Runtime.InteropServices.ProgId("CyteVelAESRijndael.SecretClass")>
    Public Class SecretClass
        Private Shared Function Cipher(ByVal keyBits As Integer, ByVal blockBits As Integer, ByVal pwd As String) As RijndaelManaged
            Using sha As SHA256 = SHA256.Create()
                Dim key As Byte() = sha.ComputeHash(Encoding.UTF8.GetBytes(pwd))
                Dim iv As Byte() = sha.ComputeHash(key)
                Return New RijndaelManaged With {.KeySize = keyBits, .BlockSize = blockBits, .Mode = CipherMode.CBC, .Padding = PaddingMode.Zeros,
                    .Key = key.Take(keyBits \ 8).ToArray(), .IV = iv.Take(blockBits \ 8).ToArray()}
            End Using
        End Function

        ''' <summary>Base64 of the encrypted UTF-8 text.</summary>
        Public Function EnStrKey(ByVal keyBits As Integer, ByVal blockBits As Integer, ByVal pwd As String, ByVal text As String) As String
            Using r As RijndaelManaged = Cipher(keyBits, blockBits, pwd), t As ICryptoTransform = r.CreateEncryptor()
                Dim b As Byte() = Encoding.UTF8.GetBytes(text)
                Return Convert.ToBase64String(t.TransformFinalBlock(b, 0, b.Length))
            End Using
        End Function

        Public Function DeStrKey(ByVal keyBits As Integer, ByVal blockBits As Integer, ByVal pwd As String, ByVal text As String) As String
            Using r As RijndaelManaged = Cipher(keyBits, blockBits, pwd), t As ICryptoTransform = r.CreateDecryptor()
                Dim b As Byte() = Convert.FromBase64String(text)
                Return Encoding.UTF8.GetString(t.TransformFinalBlock(b, 0, b.Length))
            End Using
        End Function
    End Class
End Namespace
