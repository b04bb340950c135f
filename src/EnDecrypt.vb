' Turns a string into a reversible encoded string and back. EncryptMyStr first maps each character
' to four hex digits, then rewrites every digit as a two-digit number and every other character as
' "0" plus that character, and reverses the result. DecryptMyStr undoes these steps in reverse
' order.
Imports CyteVelSysPublicNet.SysPublic

Module EnDecrypt

    Function EncryptMyStr(ByVal Str)
        EncryptMyStr = EncryptNumb(EncryptStr(Str))
    End Function



    Function DecryptMyStr(ByVal Str)
        DecryptMyStr = DecryptStr(DecryptNumb(Str))
    End Function


    Function EncryptStr(ByVal x)
        On Error Resume Next

        Dim Str, i
        Str = ""
        For i = 1 To Len(x)
            EncryptStr = Hex(Asc(Mid(x, i, 1)))
            ' For "A", Asc gives 65 and Hex gives "41", so "0041" is appended.
            If Len(EncryptStr) = 4 Then
                Str = Str & CStr(EncryptStr)
            Else
                Str = Str & "00" & CStr(EncryptStr)
            End If
        Next
        EncryptStr = Str
    End Function

    Function DecryptStr(ByVal x)
        On Error Resume Next

        Dim Str, i
        Str = ""
        For i = 1 To Len(x) Step 4
            Str = Str & (Chr(Int("&H" & Mid(x, i, 4))))
        Next
        DecryptStr = Str
    End Function

    Function EncryptNumb(ByVal Str)
        On Error Resume Next

        Dim i, OneStr, ReStr
        ReStr = ""
        For i = 1 To Len(Str)
            OneStr = Mid(Str, i, 1)
            If IsNumeric(OneStr) Then
                ' Each digit d becomes (d+4)*6, a two-digit value from 24 to 78, so every input
                ' character yields two output characters, which DecryptNumb's Step 2 relies on.
                ReStr = ReStr & (OneStr + 4) * 6
            Else
                ReStr = ReStr & "0" & OneStr
            End If
        Next
        EncryptNumb = StrReverse(ReStr)
    End Function


    Function DecryptNumb(ByVal Str)
        On Error Resume Next

        Str = StrReverse(Str)
        Dim i, OneStr, ReStr
        ReStr = ""
        For i = 1 To Len(Str) Step 2
            OneStr = Mid(Str, i, 2)
            If IsNumeric(OneStr) Then ReStr = ReStr & (OneStr / 6 - 4) Else ReStr = ReStr & Right(OneStr, 1)
        Next
        DecryptNumb = ReStr
    End Function
End Module
