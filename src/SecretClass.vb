''' <summary>
''' Forwards string conversion calls to a late-bound COM object that is created from its ProgID on
''' first use and kept in SysAES. CreatSysMod shows an InstMod dialog keyed "AESRijndael" when
''' creation fails, while CheckSysMod returns False quietly.
''' </summary>
Public Class SecretClass
      Dim SysAES
      Function CreatSysMod() As Boolean
            On Error GoTo L0
            If SysAES Is Nothing Then SysAES = CreateObject("CyteVelAESRijndael.SecretClass")
            Return True
L0:
            Dim frmSysMod = New InstMod
            With frmSysMod : .InstModKey = "AESRijndael" : .ShowDialog() : End With
            Return False
      End Function
      Function CheckSysMod()
            On Error GoTo L0
            If SysAES Is Nothing Then SysAES = CreateObject("CyteVelAESRijndael.SecretClass")
            Return True
L0:
            Return False
      End Function

      Public Function EnStrKey(ByVal eKeyBits As Int32, ByVal eBlockBits As Int32, ByVal ePassWord As String, ByVal eWord As String) As String
            ' The object is created on demand before the call is forwarded with all four
            ' arguments.
            CreatSysMod()
            With SysAES
                  EnStrKey = .EnStrKey(eKeyBits, eBlockBits, ePassWord, eWord)
            End With
      End Function

      Public Function DeStrKey(ByVal eKeyBits As Int32, ByVal eBlockBits As Int32, ByVal ePassWord As String, ByVal eWord As String) As String
            ' DeStrKey returns an empty string when the object cannot be created.
            If Not CreatSysMod() Then Return ""
            With SysAES
                  DeStrKey = .DeStrKey(eKeyBits, eBlockBits, ePassWord, eWord)
            End With
      End Function
      Public Function EnData(ByVal sseOpen As Int32, ByVal eKeyBits As Int32, ByVal eBlockBits As Int32, ByVal ePassWord As String, ByVal eWord As String)
            ' Only sseOpen 1 routes eWord through SysNetMod.SysSecret.EnStrKey; any other value,
            ' such as 0, returns eWord unchanged.
            If sseOpen = 1 Then Return SysNetMod.SysSecret.EnStrKey(eKeyBits, eBlockBits, ePassWord, eWord) Else Return eWord
      End Function

End Class
