''' <summary>
''' Sorts a list view's rows by the text of the clicked column. A second click on the same column
''' reverses the order.
''' </summary>
Public Class clsListViewItemSorter
    Implements IComparer

    Private Column As Integer
    Private Order As SortOrder = SortOrder.Ascending

    Public Shared Sub sortListView(ByVal listView As ListView, ByVal e As ColumnClickEventArgs)
        Dim sorter As clsListViewItemSorter = TryCast(listView.ListViewItemSorter, clsListViewItemSorter)
        If sorter IsNot Nothing AndAlso sorter.Column = e.Column Then
            sorter.Order = If(sorter.Order = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
        Else
            sorter = New clsListViewItemSorter
            sorter.Column = e.Column
            listView.ListViewItemSorter = sorter
        End If
        listView.Sort()
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim result As Integer = String.Compare(CType(x, ListViewItem).SubItems(Column).Text, CType(y, ListViewItem).SubItems(Column).Text)
        Return If(Order = SortOrder.Ascending, result, -result)
    End Function
End Class
