''' <summary>
''' Only one sort state is kept for the whole program, not one per ListView.
''' </summary>
Module ListViewColSorter

    ''' <summary>
    '''     This method is used to sort the columns in a listview, calling each column-specific
    '''     custom sorter class, which implements IComparer, as per instructions in
    '''     Microsoft Knowledge base article: Q319401 
    ''' </summary>
    ''' <param name="ListViewToSort">The listview whose column's are to be sorted.</param>
    ''' <param name="ColumnNumber">The Column to be sorted</param>
    ''' <param name="Resort">Boolean: If true, the last sort order is repeated; if false, the sort
    ''' order is toggled.</param>
    ''' <param name="ForceSort">Boolean: For sorting blank columns. NB Dates that are blank are  too easily confused with Strings </param>
    ''' <remarks>
    '''     There are four column-specific custom sorter classes, one for each data type: string, 
    '''     numeric, date, and tag. The data types are specified for each column at design-time, 
    '''     using the Tag property of the ColumnHeader objects. If no Tag is present, the column is
    '''     not sortable. The valid tags are "String", "Numeric", "Date", and "Tag". Comparison 
    '''     methods for numeric, string, and date are implemented in the sorter classes.
    ''' </remarks>
    Friend Sub SortMyListView(ByVal ListViewToSort As System.Windows.Forms.ListView, _
               ByVal ColumnNumber As Integer, Optional ByVal Resort As Boolean = False, Optional ByVal ForceSort As Boolean = False)
        ' Static locals keep their values between calls and are shared by every ListView passed
        ' in, so clicking the same column index in another list toggles instead of starting
        ' Ascending.
        Static OldColumnNumber As Integer = -1
        Static OldSortOrder As SortOrder = SortOrder.Ascending
        Dim NewSortOrder As SortOrder
        Dim ColType As String

        ' Resort reapplies the last order without toggling, for when the same sort must be applied
        ' again.
        If Resort Then
            NewSortOrder = OldSortOrder
        Else
            ' Only a repeat on the same column index toggles; a different column always starts
            ' Ascending.
            If OldColumnNumber = ColumnNumber Then
                If OldSortOrder = SortOrder.Ascending Then
                    ' Column already sorted Ascending. Need to sort it Descending.
                    NewSortOrder = SortOrder.Descending
                Else
                    ' Column already sorted Descending. Need to sort it Ascending.
                    NewSortOrder = SortOrder.Ascending
                End If
            Else
                ' Column has not been sorted yet. Start with Ascending.
                NewSortOrder = SortOrder.Ascending
            End If
        End If
        ' Get the type of column from the tag (must be assigned)
        If String.IsNullOrEmpty(CStr(ListViewToSort.Columns(ColumnNumber).Tag)) Then
            ' ForceSort writes "String" into the Tag for good, so later calls sort that column as
            ' text even without ForceSort.
            If ForceSort Then
                ' So dates can be sorted
                ListViewToSort.Columns(ColumnNumber).Tag = "String"
            Else
                ' Leaving here skips the state update below, so a click on an untagged column does
                ' not disturb the toggle.
                Exit Sub
            End If
        End If
        ' The tag must match one of the four names in the Select exactly; any other value sets no
        ' sorter but is still recorded below as the last column and order.
        ColType = ListViewToSort.Columns(ColumnNumber).Tag.ToString()

        ' Create custom sorters, and sort!
        Select Case ColType
            ' Assigning ListViewItemSorter makes the ListView sort at once, so each branch sorts
            ' the items right here.
            Case "Numeric"
                ListViewToSort.ListViewItemSorter = New ListViewNumericSort(ColumnNumber, NewSortOrder)
            Case "Date"
                ListViewToSort.ListViewItemSorter = New ListViewDateSort(ColumnNumber, NewSortOrder)
            Case "String"
                ListViewToSort.ListViewItemSorter = New ListViewStringSort(ColumnNumber, NewSortOrder)
            Case "Tag"
                ListViewToSort.ListViewItemSorter = New ListViewTagSort(ColumnNumber, NewSortOrder)
        End Select

        ' Save new column and sort order as next sort's "old" values
        OldColumnNumber = ColumnNumber
        ' The order is stored as applied, so the next click on this column reverses it.
        OldSortOrder = NewSortOrder
        ' Detach our Comparer object, so subsequent Items.Add() methods don't 
        ' try to sort the list every time.
        ListViewToSort.ListViewItemSorter = Nothing

    End Sub

End Module

''' <summary>
'''     This class is an implementation of the 'IComparer' interface. (IComparer) 
'''     It is used for sorting ListView items based on a string type column. 
''' </summary>
Public Class ListViewStringSort
    Implements IComparer

    ''' <summary>
    ''' Sorter for text columns; column and order are fixed when the sorter is built.
    ''' </summary>
    Private mSortColumn As Integer
    Private mSortOrder As SortOrder

    ''' <summary>
    '''     This constructor indicates the column to be sorted and the sort order.
    ''' </summary>
    ''' <param name="sortColumn"></param>
    ''' <param name="sortOrder"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal sortColumn As Integer, ByVal sortOrder As SortOrder)
        ' Initialize the globals
        mSortColumn = sortColumn
        mSortOrder = sortOrder
    End Sub

    ''' <summary>
    '''     Compare the items in the appropriate column
    '''     for both objects.
    ''' </summary>
    ''' <param name="x"></param>
    ''' <param name="y"></param>
    ''' <returns></returns>
    ''' <remarks>
    '''     The .NET Framework passes the item to be compared as a type System.Object.
    '''     Since Object may be of any individual type, the Compare method must cast
    '''     type Object as type ListViewItem before comparing. The Compare method 
    '''     also checks the sort order of the ListView, and returns the inverse of the
    '''     comparison result if the sort order is set to Descending.
    ''' </remarks>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

        Dim listviewX As ListViewItem
        Dim listviewY As ListViewItem
        Dim compareResult As Integer

        ' Cast the objects to be compared to ListViewItem objects
        listviewX = CType(x, ListViewItem)
        listviewY = CType(y, ListViewItem)

        ' Compare the two items (both are string)
        If mSortColumn = 0 Then
            ' CompareTo follows the current culture's rules, so as text "10" sorts before "9".
            compareResult = listviewX.Text.CompareTo(listviewY.Text)
        Else
            ' Every item must have a subitem at mSortColumn; a shorter item throws
            ' ArgumentOutOfRangeException.
            compareResult = listviewX.SubItems(mSortColumn).Text.CompareTo(listviewY.SubItems(mSortColumn).Text)
        End If
        ' Calculate correct return value based on object comparison
        If mSortOrder = SortOrder.Descending Then
            ' Descending sort is selected, return negative result of compare operation
            compareResult = -compareResult
        End If
        Return compareResult
    End Function

End Class

''' <summary>
'''     This class is an implementation of the 'IComparer' interface. (IComparer) 
'''     It is used for sorting ListView items based on a numeric type column. 
''' </summary>
Public Class ListViewNumericSort
    Implements IComparer

    ''' <summary>
    ''' Sorter for number columns: the display text is converted to Decimal, so "9" comes before
    ''' "10".
    ''' </summary>
    Private mSortColumn As Integer
    Private mSortOrder As SortOrder

    ''' <summary>
    '''     This constructor indicates the column to be sorted and the sort order.
    ''' </summary>
    Public Sub New(ByVal sortColumn As Integer, ByVal sortOrder As SortOrder)
        ' Initialize the globals
        mSortColumn = sortColumn
        mSortOrder = sortOrder
    End Sub

    ''' <summary>
    '''     This method is inherited from the IComparer interface.
    '''     It calculates which of the two given items comes first when sorting
    '''     in a numeric column.
    ''' </summary>
    ''' <returns>
    '''     Specifies the correct return value for the Compare method.
    ''' </returns>
    ''' <remarks>
    '''     The .NET Framework passes the item to be compared as a type System.Object.
    '''     Since Object may be of any individual type, the Compare method must cast
    '''     type Object as type ListViewItem before comparing. The Compare method 
    '''     also checks the sort order of the ListView, and returns the inverse of the
    '''     comparison result if the sort order is set to Descending.
    ''' </remarks>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

        Dim listviewX As ListViewItem
        Dim listviewY As ListViewItem
        Dim compareResult As Integer

        ' Cast the objects to be compared to ListViewItem objects
        listviewX = CType(x, ListViewItem)
        listviewY = CType(y, ListViewItem)

        ' Compare the two items (both must be numeric)
        If mSortColumn = 0 Then
            ' CDec parses with the current culture; blank or non-numeric text throws
            ' InvalidCastException out of the sort.
            compareResult = CDec(listviewX.Text).CompareTo(CDec(listviewY.Text))
        Else
            compareResult = CDec(listviewX.SubItems(mSortColumn).Text) _
                        .CompareTo(CDec(listviewY.SubItems(mSortColumn).Text))
        End If

        ' Calculate correct return value based on object comparison
        If mSortOrder = SortOrder.Descending Then
            ' Descending sort is selected, return negative result of compare operator
            compareResult = -compareResult
        End If
        Return compareResult
    End Function

End Class

''' <summary>
'''     This method is an implementation of the 'IComparer' interface.
'''     It is used for sorting ListView items based on a date type column.
''' </summary>
Public Class ListViewDateSort
    Implements IComparer

    ''' <summary>
    ''' Sorter for date columns: the display text is parsed as a DateTime, so order follows time
    ''' rather than spelling.
    ''' </summary>
    Private mSortColumn As Integer
    Private mSortOrder As SortOrder

    ''' <summary>
    '''     This constructor indicates the column to be sorted and the sort order.
    ''' </summary>
    Public Sub New(ByVal sortColumn As Integer, ByVal sortOrder As SortOrder)
        ' Initialize the globals
        mSortColumn = sortColumn
        mSortOrder = sortOrder
    End Sub

    ''' <summary>
    '''     This method is inherited from the IComparer interface.
    '''     It calculates which of the two given items comes first when sorting
    '''     in a date column.
    ''' </summary>
    ''' <returns>
    '''     Specifies the correct return value for the Compare method.
    ''' </returns>
    ''' <remarks>
    '''     The .NET Framework passes the item to be compared as a type System.Object.
    '''     Since Object may be of any individual type, the Compare method must cast
    '''     type Object as type ListViewItem before comparing. The Compare method 
    '''     also checks the sort order of the ListView, and returns the inverse of the
    '''     comparison result if the sort order is set to Descending.
    ''' </remarks>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

        Dim listviewX As ListViewItem
        Dim listviewY As ListViewItem
        Dim compareResult As Integer

        ' Cast the objects to be compared to ListViewItem objects
        listviewX = CType(x, ListViewItem)
        listviewY = CType(y, ListViewItem)

        ' Compare the two items as datetimes
        If mSortColumn = 0 Then
            ' CDate parses with the current culture; a blank or unparseable cell throws
            ' InvalidCastException out of the sort.
            compareResult = CDate(listviewX.Text).CompareTo(CDate(listviewY.Text))
        Else
            compareResult = CDate(listviewX.SubItems(mSortColumn).Text) _
                        .CompareTo(CDate(listviewY.SubItems(mSortColumn).Text))
        End If
        ' Calculate correct return value based on object comparison
        If mSortOrder = SortOrder.Descending Then
            ' Descending sort is selected, return negative result of compare operation
            compareResult = -compareResult
        End If
        Return compareResult
    End Function

End Class

''' <summary>
'''     This method is an implementation of the 'IComparer' interface.
'''     It is used for sorting ListView items based on a numeric Tag value.
''' </summary>
Public Class ListViewTagSort
    Implements IComparer

    ''' <summary>
    ''' Sorter that ignores the display text and orders by Tag, so a cell can show formatted text
    ''' while its Tag holds the raw number.
    ''' </summary>
    Private mSortColumn As Integer
    Private mSortOrder As SortOrder

    ''' <summary>
    '''     This constructor indicates the column to be sorted and the sort order.
    ''' </summary>
    Public Sub New(ByVal sortColumn As Integer, ByVal sortOrder As SortOrder)
        ' Initialize the globals
        mSortColumn = sortColumn
        mSortOrder = sortOrder
    End Sub

    ''' <summary>
    '''     This method is inherited from the IComparer interface.
    '''     It calculates which of the two given items comes first when sorting
    '''     by a numeric Tag.
    ''' </summary>
    ''' <returns>
    '''     Specifies the correct return value for the Compare method.
    ''' </returns>
    ''' <remarks>
    '''     The .NET Framework passes the item to be compared as a type System.Object.
    '''     Since Object may be of any individual type, the Compare method must cast
    '''     type Object as type ListViewItem before comparing. The Compare method 
    '''     also checks the sort order of the ListView, and returns the inverse of the
    '''     comparison result if the sort order is set to Descending.
    ''' </remarks>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

        Dim listviewX As ListViewItem
        Dim listviewY As ListViewItem
        Dim compareResult As Integer

        ' Cast the objects to be compared to ListViewItem objects
        listviewX = CType(x, ListViewItem)
        listviewY = CType(y, ListViewItem)

        ' Compare the two items (Tag must be numeric)
        If mSortColumn = 0 Then
            ' Column 0 reads the item's own Tag, other columns the subitem's Tag. CDec turns
            ' Nothing into 0, so items without a Tag sort as zero; a non-numeric Tag throws
            ' InvalidCastException.
            compareResult = CDec(listviewX.Tag).CompareTo(CDec(listviewY.Tag))
        Else
            compareResult = CDec(listviewX.SubItems(mSortColumn).Tag) _
                        .CompareTo(CDec(listviewY.SubItems(mSortColumn).Tag))
        End If

        ' Calculate correct return value based on object comparison
        If mSortOrder = SortOrder.Descending Then
            ' Descending sort is selected, return negative result of compare operator
            compareResult = -compareResult
        End If
        Return compareResult
    End Function

End Class
