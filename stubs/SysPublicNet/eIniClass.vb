' Stand-in for the maker's shared library (GatherWealthSysPublicNet, also spelled CyteVelSysPublicNet), which can't be had.
Namespace GatherWealthSysPublicNet
    Public Class eIniClass
        Sub New(p As String)
        End Sub
    End Class
End Namespace
