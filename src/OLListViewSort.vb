''' <summary>
''' Compares ListView items by the text of one column, as an IComparer over ListViewItem objects
''' whose column index and sort order are fixed when the sorter is constructed. For each pair it
''' tries a numeric comparison, then a date comparison, then a plain string comparison. It uses the
''' first kind that both cells satisfy. Descending order is produced by swapping the operands rather
''' than negating the result.
''' </summary>
Public Class OLListViewSort

	Public Class clsListviewSorter
		Implements System.Collections.IComparer

		' -- declaration of variables.
		Private m_ColumnNumber As Integer
		Private m_SortOrder As SortOrder

		Public Sub New(ByVal column_number As Integer, ByVal sort_order As SortOrder)
			' constructor: setting up the number of the column and the sort order.
			m_ColumnNumber = column_number
			m_SortOrder = sort_order
		End Sub

		Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
			Dim item_x As ListViewItem = CType(x, ListViewItem)
			Dim item_y As ListViewItem = CType(y, ListViewItem)
			Dim string_x As String
			Dim string_y As String

			' -- check whether the subitemcount is less than the number of the column.
			If item_x.SubItems.Count <= m_ColumnNumber Then
				string_x = ""
			Else
				string_x = item_x.SubItems(m_ColumnNumber).Text
			End If
			If item_y.SubItems.Count <= m_ColumnNumber Then
				string_y = ""
			Else
				string_y = item_y.SubItems(m_ColumnNumber).Text
			End If

			' -- compare the two items.
			If m_SortOrder = SortOrder.Ascending Then
				' Both cells must pass for numeric order, so "9" sorts before "10" (9 < 10),
				' whereas string order would put "10" first. A mixed pair such as "5" and "abc"
				' drops to the date or string branch.
				If IsNumeric(string_x) And IsNumeric(string_y) Then
					Return CDbl(string_x).CompareTo(CDbl(string_y))
				ElseIf IsDate(string_x) And IsDate(string_y) Then
					Dim date_x As DateTime = DateTime.Parse(string_x)
					Dim date_y As DateTime = DateTime.Parse(string_y)
					Return date_x.CompareTo(date_y)
				Else
					Return String.Compare(string_x, string_y)
				End If
			Else
				' Each branch here mirrors the ascending one with x and y exchanged, which
				' reverses the order.
				If IsNumeric(string_x) And IsNumeric(string_y) Then
					Return CDbl(string_y).CompareTo(CDbl(string_x))
				ElseIf IsDate(string_x) And IsDate(string_y) Then
					Dim date_x As DateTime = DateTime.Parse(string_x)
					Dim date_y As DateTime = DateTime.Parse(string_y)
					Return date_y.CompareTo(date_x)
				Else
					Return String.Compare(string_y, string_x)
				End If
			End If
		End Function

	End Class

End Class
