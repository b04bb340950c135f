' Stand-in for the maker's gwMultiColHeaderDgvFn library, which can't be had.
Namespace gwMultiColHeaderDgvFn
    Public Class FnClass : End Class
End Namespace
