' Stand-in for the maker's gwSplitButton control library, which can't be had.
Namespace gwSplitButton.Controls
    Public Class gwSplitButton
        Inherits Button
    End Class
End Namespace
