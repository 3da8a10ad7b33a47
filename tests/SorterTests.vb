<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class SorterTests

	' -- rows are split on ";", cells on "|"; the result is the rows' first cells in list order.
	<Theory>
	<InlineData(0, SortOrder.Ascending, "10;9;100", "9;10;100")>
	<InlineData(0, SortOrder.Descending, "10;9;100", "100;10;9")>
	<InlineData(0, SortOrder.Ascending, "1,500;200;30", "30;200;1,500")>
	<InlineData(0, SortOrder.Descending, "30;1,500;200", "1,500;200;30")>
	<InlineData(0, SortOrder.Ascending, "1 Feb 2024;31 Dec 2023;15 Jan 2024", "31 Dec 2023;15 Jan 2024;1 Feb 2024")>
	<InlineData(0, SortOrder.Descending, "1 Feb 2024;31 Dec 2023;15 Jan 2024", "1 Feb 2024;15 Jan 2024;31 Dec 2023")>
	<InlineData(0, SortOrder.Ascending, "b;c;a", "a;b;c")>
	<InlineData(0, SortOrder.Descending, "b;c;a", "c;b;a")>
	<InlineData(1, SortOrder.Ascending, "x|b;y;z|a", "y;z;x")>
	<InlineData(0, SortOrder.Ascending, "9;10x", "10x;9")>
	Public Sub SortsByColumn(column As Integer, order As SortOrder, rows As String, expected As String)
		Using lv As New ListView()
			' Reading Handle creates the native control; the sort only reorders items once it
			' exists.
			Dim handle = lv.Handle
			For Each row In rows.Split(";"c)
				lv.Items.Add(New ListViewItem(row.Split("|"c)))
			Next
			' Setting the sorter sorts at once: per the cases, number cells compare as numbers (9
			' before 10, 200 before 1,500), dates as dates, anything else as text, so 9 and 10x
			' give 10x;9, and a row lacking the column sorts first.
			lv.ListViewItemSorter = New OLListViewSort.clsListviewSorter(column, order)
			Assert.Equal(expected, String.Join(";", lv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text)))
		End Using
	End Sub

End Class
