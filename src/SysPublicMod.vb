' Declares the program-wide helper objects, created when the module is first used and shared by
' every caller.
Option Explicit On
Imports GatherWealthSysPublicNet
Imports gwMultiColHeaderDgvFn

Module SysPublicMod
    Public SysPublic As New SysPublicClass
    Public SysFile As New FileOperateClass
    Public SysXml As New XmlClass
    Public SysMd5 As New md5Class
    Public SysListView As New ListViewClass
    Public SysFileHash As New GetFileHashClass
    Public SysFrm As New FormClass
    Public MultiColHeader As New FnClass
    ''' <summary>
    ''' The INI helper is constructed with the application's startup folder.
    ''' </summary>
    Public SysIni As New eIniClass(Application.StartupPath)
    Public SysObj As New SysObjClass
    Public netxSecret As New xRijndael

End Module
