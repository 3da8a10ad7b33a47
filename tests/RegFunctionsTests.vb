''' <summary>
''' Checks the registry helpers on a per-user test key, both when the key exists and when it is
''' absent.
''' </summary>
Public Class RegFunctionsTests

	Private Const Key As String = "ContactsImport.Tests"

	Public Sub New()
		' Removing the key first, without failing if it is absent, gives each test a missing key.
		Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\" + Key, False)
	End Sub

	<Fact>
	Public Sub StoresAndReadsBack()
		Assert.Equal(1, CreateNewKey(Key, 1))
		Assert.Equal(1, SetValue(Key, "LastFile", "a.csv", 1))
		Assert.Equal("a.csv", GetValue(Key, "LastFile", 1))
		Assert.Equal(1, CreateNewKey(Key, 1))
		Assert.Null(GetValue(Key, "Never", 1))
	End Sub

	<Fact>
	Public Sub FailsOnMissingKey()
		Assert.Equal(0, SetValue(Key, "LastFile", "a.csv", 1))
		Assert.Equal("", GetValue(Key, "LastFile", 1))
	End Sub

End Class
