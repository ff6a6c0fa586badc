''' <summary>
''' Sorts ListViewItems numerically by one column as an IComparer. Column 0 reads the item's own
''' text, and any other index reads that subitem. Both texts must convert with CDec, or the
''' comparison throws. Descending order negates the Decimal.Compare result, so comparing 2 with 10
''' gives -1 ascending and 1 descending.
''' </summary>
Public NotInheritable Class ListViewItemComparer
    'default list item comparer
    Implements IComparer

    Private columnIndex As Integer
    Private sortDirection As SortOrder

    Sub New(ByVal column As Integer, ByVal order As SortOrder)
        columnIndex = column
        sortDirection = order
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim result As Integer
        Dim firstItem As ListViewItem = CType(x, ListViewItem)
        Dim secondItem As ListViewItem = CType(y, ListViewItem)

        If columnIndex = 0 Then
            result = Decimal.Compare(CDec(firstItem.Text), CDec(secondItem.Text))
        Else
            result = Decimal.Compare(CDec(firstItem.SubItems(columnIndex).Text), CDec(secondItem.SubItems(columnIndex).Text))
        End If

        If sortDirection = SortOrder.Descending Then ' sort DIR
            result = -result
        End If

        Return result
    End Function
End Class
