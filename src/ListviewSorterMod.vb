Option Explicit On
''' <summary>
''' Column-header sorting for the ListView lists. A click on a new column sorts it ascending;
''' a second click on the same column reverses the order.
''' </summary>
Module ListviewSorterMod
    Public Sub ListViewSortOrder(ByVal sender As Object, ByRef m_SortingColumn As ColumnHeader, ByVal e As ColumnClickEventArgs)
        Dim lv As ListView = sender
        Dim new_sorting_column As ColumnHeader = lv.Columns(e.Column)
        Dim sort_order As SortOrder
        If m_SortingColumn Is new_sorting_column Then
            sort_order = IIf(lv.Sorting = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
        Else
            sort_order = SortOrder.Ascending
        End If
        m_SortingColumn = new_sorting_column
        lv.Sorting = sort_order
        lv.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
        lv.Sort()
        ' Dropped once sorted: a reload adds each row before its cells are filled, which a kept
        ' sorter would sort on empty text, so a reloaded list comes in the query's order.
        lv.ListViewItemSorter = Nothing
    End Sub

    ''' <summary>
    ''' Compares one column's text; numbers and dates are compared by value.
    ''' </summary>
    Public Class ListViewComparer
        Implements IComparer
        Private ColumnNumber As Integer
        Private SortOrder As SortOrder
        Public Sub New(ByVal column_number As Integer, ByVal sort_order As SortOrder)
            ColumnNumber = column_number
            SortOrder = sort_order
        End Sub
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim s1 As String = CellText(x), s2 As String = CellText(y), result As Integer
            If IsNumeric(s1) And IsNumeric(s2) Then
                result = Decimal.Compare(CDec(s1), CDec(s2))
            ElseIf IsDate(s1) And IsDate(s2) Then
                result = Date.Compare(CDate(s1), CDate(s2))
            Else
                result = String.Compare(s1, s2)
            End If
            Return IIf(SortOrder = SortOrder.Ascending, result, -result)
        End Function
        Private Function CellText(ByVal item As ListViewItem) As String
            If item.SubItems.Count <= ColumnNumber Then Return ""
            Return item.SubItems(ColumnNumber).Text
        End Function
    End Class
End Module
