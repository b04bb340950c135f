' Stand-in for the maker's shared library (GatherWealthSysPublicNet, also spelled CyteVelSysPublicNet), which can't be had.
Namespace GatherWealthSysPublicNet
    Public Class XmlClass
    End Class
End Namespace
