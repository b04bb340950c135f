' Stand-in for the maker's gwMultiColHeaderDgv control library, which can't be had.
Namespace gwMultiColHeaderDgv.myMultiColHeaderDgv
    ''' <summary>A DataGridView whose multi-level header would come from a TreeView; src sets none, so the plain header shows.</summary>
    Public Class MultiColHeaderDgv
        Inherits DataGridView
        Public Property myColHeaderTreeView As TreeView
    End Class
End Namespace
