Public Class frmMain

	' -- the column the rows are sorted by and its order; a second click on it reverses the order.
	Private m_SortColumn As Integer
	Private m_SortOrder As SortOrder

	Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' -- reopen the file last opened.
		If CreateNewKey("ContactsImport", 0) = 1 Then
			Dim last_file As String = GetValue("ContactsImport", "LastFile", 0)
			If IO.File.Exists(last_file) Then OpenContacts(last_file)
		End If
	End Sub

	Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpen.Click
		If dlgOpen.ShowDialog() = DialogResult.OK Then OpenContacts(dlgOpen.FileName)
	End Sub

	''' <summary>
	''' Fills the list from a contacts file: the first line names the columns, each further line
	''' is one contact, fields split on commas. Stores the file as the one last opened.
	''' </summary>
	Friend Sub OpenContacts(ByVal file_name As String)
		Dim lines() As String = IO.File.ReadAllLines(file_name)
		lvContacts.Items.Clear()
		lvContacts.Columns.Clear()
		For Each column_name As String In lines(0).Split(","c)
			lvContacts.Columns.Add(column_name, 120)
		Next
		For i As Integer = 1 To lines.Length - 1
			lvContacts.Items.Add(New ListViewItem(lines(i).Split(","c)))
		Next
		If CreateNewKey("ContactsImport", 0) = 1 Then SetValue("ContactsImport", "LastFile", file_name, 0)
	End Sub

	Private Sub lvContacts_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles lvContacts.ColumnClick
		If e.Column = m_SortColumn And m_SortOrder = SortOrder.Ascending Then
			m_SortOrder = SortOrder.Descending
		Else
			m_SortOrder = SortOrder.Ascending
		End If
		m_SortColumn = e.Column
		lvContacts.ListViewItemSorter = New OLListViewSort.clsListviewSorter(m_SortColumn, m_SortOrder)
	End Sub

End Class
