''' <summary>
''' Sorts a ListView by one column using the comparer named in that column's Tag. It remembers the
''' last column and direction in static locals, so clicking the same column again flips the
''' direction. That memory is shared by every ListView passed in, so only the column index decides
''' whether a call counts as a repeat.
''' </summary>
Module ColumnSortModule

    ' Sorts the list by the given column, choosing the comparer from the column's Tag.
    Friend Sub SortByColumn(ByVal listView As ListView, ByVal column As Integer, ByVal keepOrder As Boolean, ByVal useDefaultSorter As Boolean)
        Static lastColumn As Integer = -1
        Static lastOrder As SortOrder = SortOrder.Ascending
        Dim order As SortOrder

        ' Determine the sort order: keep it, toggle it on the same column, or start ascending.
        If keepOrder Then
            order = lastOrder
        ElseIf lastColumn = column Then
            If lastOrder = SortOrder.Ascending Then
                order = SortOrder.Descending
            Else
                order = SortOrder.Ascending
            End If
        Else
            order = SortOrder.Ascending
        End If

        ' A column with no Tag is skipped unless useDefaultSorter is set. In that case
        ' ItemComparer2 is stored in the Tag, so later calls take that branch directly.
        If String.IsNullOrEmpty(CStr(listView.Columns(column).Tag)) Then
            If Not useDefaultSorter Then
                Exit Sub
            End If
            listView.Columns(column).Tag = "ItemComparer2"
        End If

        Select Case listView.Columns(column).Tag.ToString()
            Case "ItemComparer"
                listView.ListViewItemSorter = New ListViewItemComparer(column, order)
            Case "DateSorter"
                listView.ListViewItemSorter = New ListViewDateSort(column, order)
            Case "ItemComparer2"
                listView.ListViewItemSorter = New ListViewItemComparer2(column, order)
            Case "ColumnSorter"
                listView.ListViewItemSorter = New ListViewColumnSorter(column, order)
        End Select

        lastColumn = column
        lastOrder = order
        ' Assigning ListViewItemSorter sorts the items at once, and clearing it straight after
        ' stops later inserts from being re-sorted. A Tag matching no case assigns nothing but
        ' still updates the remembered column and order.
        listView.ListViewItemSorter = Nothing
    End Sub

End Module
