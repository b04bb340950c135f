' Holds shared helper instances and small utilities: an MD5 wrapper, two item enums and a version
' string built from the assembly version.
Option Explicit On
Imports GatherWealthSysPublicNet

Module SysNetMod
    Public SysNet As New SysPublicNet
    Public SysSecret As New SecretClass
    Public PrintPageSetup As New PrintPageSetupClass
    ''' <summary>
    ''' Forwards eType, which defaults to 32, together with a fixed 0 to SysMd5.MD5.
    ''' </summary>
    Function Md5(Str As String, Optional eType As Integer = 32)
        Md5 = SysMd5.MD5(Str, eType, 0)
    End Function

    Enum GwItemEnum
        text = 0
        value
        tag
        key
        name
    End Enum
    Enum checkTypeEnum
        name = 0
        tag
        title
    End Enum

    ''' <summary>
    ''' Gives Major.Minor.Build, for example "2.1.305"; the revision number is left out.
    ''' </summary>
    Function SoftEdition()
        SoftEdition = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
    End Function
End Module
