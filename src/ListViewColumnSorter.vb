''' <summary>
''' Implements the manual sorting of items by columns.
''' </summary>
Public NotInheritable Class ListViewColumnSorter

	Implements System.Collections.IComparer

	Private _column As Integer
	Private _order As System.Windows.Forms.SortOrder

	Public Sub New(ByVal column As Integer, ByVal order As System.Windows.Forms.SortOrder)

		Me._column = column
		Me._order = order

	End Sub

	''' <summary>
	''' Orders ListViewItems by the numeric value held in Tag. Column 0 uses the item's own Tag, and
	''' any other column uses the Tag of that SubItem. Every Tag compared must convert with CDec, or
	''' the cast throws.
	''' </summary>
	Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

		Dim compareResult As Integer
		Dim listviewX As System.Windows.Forms.ListViewItem
		Dim listviewY As System.Windows.Forms.ListViewItem

		listviewX = CType(x, System.Windows.Forms.ListViewItem)
		listviewY = CType(y, System.Windows.Forms.ListViewItem)

		If Me._column = 0 Then
			compareResult = Decimal.Compare(CDec(listviewX.Tag), CDec(listviewY.Tag))
		Else
			compareResult = Decimal.Compare(CDec(listviewX.SubItems(Me._column).Tag), CDec(listviewY.SubItems(Me._column).Tag))
		End If

		' Only Descending negates the result, so None sorts ascending just like Ascending.
		If Me._order = Windows.Forms.SortOrder.Descending Then compareResult = -compareResult

		Return compareResult

	End Function

End Class
