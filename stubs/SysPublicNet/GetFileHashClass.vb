' Stand-in for the maker's shared library (GatherWealthSysPublicNet, also spelled CyteVelSysPublicNet), which can't be had.
Namespace GatherWealthSysPublicNet
    Public Class GetFileHashClass
    End Class
End Namespace
