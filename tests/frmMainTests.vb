''' <summary>
''' Opens a temporary contacts file, sorts by Phone twice through the protected click handler, and
''' checks that a new form reopens the file.
''' </summary>
Public Class frmMainTests

	<Fact>
	Public Sub OpensSortsAndReopensContacts()
		Dim file_name As String = IO.Path.GetTempFileName()
		IO.File.WriteAllLines(file_name, {"Name,Phone", "Adam,9", "Zoe,10", "Mia"})
		Dim click = GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
		Dim names = Function(form As frmMain) String.Join(";", form.lvContacts.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
		Using form As New frmMain()
			form.Show()
			form.OpenContacts(file_name)
			' Phone 9 sorts before 10 as numbers; Mia has no phone and leads.
			click.Invoke(form.lvContacts, {New ColumnClickEventArgs(1)})
			Assert.Equal("Mia;Adam;Zoe", names(form))
			click.Invoke(form.lvContacts, {New ColumnClickEventArgs(1)})
			Assert.Equal("Zoe;Adam;Mia", names(form))
		End Using
		Using form As New frmMain()
			form.Show()
			' Load reopens the stored file, in file order.
			Assert.Equal("Adam;Zoe;Mia", names(form))
		End Using
		IO.File.Delete(file_name)
	End Sub

End Class
