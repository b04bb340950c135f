' Stand-in for the maker's gwMultiColHeaderDgvFn library, which can't be had.
Namespace gwMultiColHeaderDgvFn
    Public Class FnClass
        ''' <summary>Index of the first grid row whose cell in column colName holds value (compared as text); -1 when none does.</summary>
        Public Function MultiColHeaderDgvDataToRowIndex(ByVal grid As DataGridView, ByVal colName As String, ByVal value As Object) As Integer
            For Each r As DataGridViewRow In grid.Rows
                If Convert.ToString(r.Cells(colName).Value) = Convert.ToString(value) Then Return r.Index
            Next
            Return -1
        End Function
    End Class
End Namespace
