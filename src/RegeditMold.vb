' Reads and writes registry values: two helpers use the VB per-user application settings store,
' and a third reads any full registry path through the Windows Script Host shell.
Imports System.IO
Module RegeditMold
    '=====================================================================
    ' 功能：读取注册表中的信息
    '         AppName节点名称;
    '         Section主键名
    '         Key键名
    '=====================================================================
    Public Function GetRgditText(ByVal AppName, ByVal Section, ByVal Key)
        Dim sValue As Object
        ' A missing key yields an empty string, not an error.
        sValue = GetSetting(AppName, Section, Key, "")
        Return sValue
    End Function

    '=====================================================================
    ' 功能：向注册表中写入信息
    '         AppName节点名称
    '         Section主键名
    '         Key键名
    '         Setting设置
    '=====================================================================
    Public Sub SaveRgditText(ByVal AppName, ByVal Section, ByVal Key, ByVal Setting)
        Call SaveSetting(AppName, Section, Key, Setting)
    End Sub

    Public Function GetRgditValue(ByVal RegPath) As Object
        ' Any failure, such as a missing value, leaves the result Nothing instead of raising.
        On Error Resume Next
        Dim path As Object
        path = CreateObject("wscript.shell")
        GetRgditValue = path.regread(RegPath)
    End Function

End Module
