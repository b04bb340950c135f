' Stand-in for Microsoft.VisualBasic.PowerPacks (not available on Mono).
Namespace Microsoft.VisualBasic.PowerPacks
    Public Class ShapeContainer
        Inherits Control
    End Class
    Public Class LineShape : End Class
End Namespace
Namespace Microsoft.VisualBasic.PowerPacks.Printing
    Public Class PrintForm
        Inherits System.ComponentModel.Component
        Sub New(c As System.ComponentModel.IContainer)
        End Sub
    End Class
End Namespace
