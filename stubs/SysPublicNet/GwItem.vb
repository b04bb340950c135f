' Stand-in for the maker's shared library (GatherWealthSysPublicNet, also spelled CyteVelSysPublicNet), which can't be had.
' A list/combo item carrying five values; it shows its text.
Namespace GatherWealthSysPublicNet
    Public Class GwItem
        Public text, value, tag, key, name As Object

        Sub New(ByVal eText As Object, ByVal eValue As Object, ByVal eTag As Object, ByVal eKey As Object, ByVal eName As Object)
            text = eText : value = eValue : tag = eTag : key = eKey : name = eName
        End Sub

        Public Overrides Function ToString() As String
            Return SysPublicClass.ClearNullValue(text)
        End Function
    End Class
End Namespace
