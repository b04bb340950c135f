' Stand-in for the maker's gwMultiColHeaderDgv control library, which can't be had.
Namespace gwMultiColHeaderDgv.myMultiColHeaderDgv
    Public Class MultiColHeaderDgv
        Inherits DataGridView
    End Class
End Namespace
