' Stand-in for the maker's shared library (GatherWealthSysPublicNet, also spelled CyteVelSysPublicNet), which can't be had.
' Reads values out of a ListView (Details view).
Imports System.Collections.Generic

Namespace GatherWealthSysPublicNet
    Public Class ListViewClass
        ''' <summary>One value of an item: "key" its Name, "tag" its Tag, "text" its Text, "subItems" the cell under the column keyed colKey.</summary>
        Private Shared Function ItemValue(ByVal lv As ListView, ByVal it As ListViewItem, ByVal what As String, ByVal colKey As String) As String
            Select Case LCase(what)
                Case "key" : Return it.Name
                Case "tag" : Return SysPublicClass.ClearNullValue(it.Tag)
                Case "subitems"
                    Dim c As Integer = lv.Columns.IndexOfKey(colKey)
                    Return If(c >= 0 AndAlso c < it.SubItems.Count, it.SubItems(c).Text, "")
                Case Else : Return it.Text
            End Select
        End Function

        ''' <summary>The chosen value of each selected item, joined by sep.</summary>
        Public Function ListViewSlt(ByVal lv As ListView, ByVal what As String, ByVal sep As String, ByVal colKey As String) As String
            Return String.Join(sep, lv.SelectedItems.Cast(Of ListViewItem).Select(Function(it) ItemValue(lv, it, what, colKey)))
        End Function

        ''' <summary>The chosen value of each checked item, joined by sep.</summary>
        Public Function ListViewChk(ByVal lv As ListView, ByVal what As String, ByVal sep As String, ByVal colKey As String) As String
            Return String.Join(sep, lv.CheckedItems.Cast(Of ListViewItem).Select(Function(it) ItemValue(lv, it, what, colKey)))
        End Function

        ''' <summary>The selected rows as text: cells joined by colSep, rows by rowSep.</summary>
        Public Function ListViewSltRowData(ByVal lv As ListView, ByVal colSep As String, ByVal rowSep As String) As String
            Return String.Join(rowSep, lv.SelectedItems.Cast(Of ListViewItem).Select(Function(it) String.Join(colSep, it.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))))
        End Function

        ''' <summary>The value get = {what, colKey} of the first item whose value find = {what, value, colKey, ...} equals value; "" when none.</summary>
        Public Function ListViewGetData(ByVal lv As ListView, ByVal find As Object, ByVal [get] As Object) As String
            Dim v As String = SysPublicClass.ClearNullValue(find(1))
            For Each it As ListViewItem In lv.Items
                Dim s As String = ItemValue(lv, it, find(0), SysPublicClass.ClearNullValue(find(2)))
                If s = v Then Return ItemValue(lv, it, [get](0), SysPublicClass.ClearNullValue([get](1)))
            Next
            Return ""
        End Function

        ''' <summary>The list as a table of text columns named by the headers; mode "select" takes the selected rows only.</summary>
        Public Function ListviewToDataTable(ByVal lv As ListView, ByVal mode As String) As DataTable
            Dim dt As New DataTable()
            For Each h As ColumnHeader In lv.Columns
                Dim n As String = If(h.Text <> "", h.Text, h.Name)
                Dim u As String = n
                Dim i As Integer = 1
                Do While dt.Columns.Contains(u) : i += 1 : u = n & i : Loop
                dt.Columns.Add(u, GetType(String))
            Next
            Dim rows As IEnumerable(Of ListViewItem) = If(LCase(mode) = "select", lv.SelectedItems.Cast(Of ListViewItem), lv.Items.Cast(Of ListViewItem))
            For Each it As ListViewItem In rows
                Dim r As DataRow = dt.NewRow()
                For c As Integer = 0 To Math.Min(dt.Columns.Count, it.SubItems.Count) - 1
                    r(c) = it.SubItems(c).Text
                Next
                dt.Rows.Add(r)
            Next
            Return dt
        End Function
    End Class
End Namespace
