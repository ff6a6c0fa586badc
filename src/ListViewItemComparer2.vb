''' <summary>
''' Orders ListView items by the text of one column, using culture-aware String.CompareTo, and
''' negates the result for descending order.
''' </summary>
Public NotInheritable Class ListViewItemComparer2
    Implements IComparer

    Private columnIndex As Integer
    Private sortDirection As SortOrder

    Public Sub New(ByVal column As Integer, ByVal order As SortOrder)
        columnIndex = column
        sortDirection = order
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim returnVal As Integer
        Dim itemX As ListViewItem = CType(x, ListViewItem)
        Dim itemY As ListViewItem = CType(y, ListViewItem)
        ' Column 0 is the item's own text; other columns read the matching subitem.
        If columnIndex = 0 Then
            returnVal = itemX.Text.CompareTo(itemY.Text)
        Else
            returnVal = itemX.SubItems(columnIndex).Text.CompareTo(itemY.SubItems(columnIndex).Text)
        End If
        ' Any order other than Descending, including None, sorts ascending.
        If sortDirection = SortOrder.Descending Then
            returnVal = -returnVal
        End If
        Return returnVal
    End Function
End Class
