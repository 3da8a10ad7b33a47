' Creates, writes and reads string settings under HKEY_CURRENT_USER\SOFTWARE. SetValue and
' GetValue open an existing subkey, so CreateNewKey has to have created it first. If the key is
' absent, OpenSubKey yields Nothing and the following call throws, which lands in the catch. Each
' function catches every exception and returns a failure value (0 or "") instead of propagating.
Option Explicit On 
Module RegFunctions

	Public Function CreateNewKey(ByRef sNewKeyName As String, ByVal ShowNoRegError As Integer) As Integer
		Try
			Dim regKey As Microsoft.Win32.RegistryKey
			regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE", True)

			' CreateSubKey opens the key if it already exists, so repeating this call still
			' succeeds. The returned handle is closed at once because only the key's existence
			' matters.
			regKey.CreateSubKey(sNewKeyName).Close()
			regKey.Close()

			CreateNewKey = 1
		Catch objErr As Exception
			' Only a value of 0 shows the message box; any other value fails silently.
			If ShowNoRegError = 0 Then
				MsgBox(objErr.Message + vbCrLf + vbCrLf + "The registry key " + sNewKeyName + " cannot be created. Possibly you do not have sufficient permission..." + vbCrLf + vbCrLf + "This is a non-fatal error...it just means that we cannot retreive or set your stored options...", MsgBoxStyle.Exclamation, "Registry Access")
			End If
			CreateNewKey = 0
		End Try

	End Function

	Public Function SetValue(ByRef sKeyName As String, ByRef sValueName As String, ByRef sValue As String, ByVal ShowNoRegError As Integer) As Integer
		Try
			Dim regKey As Microsoft.Win32.RegistryKey
			regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\" + sKeyName, True)
			' Passing a String stores a string value and replaces any existing value of the same
			' name.
			regKey.SetValue(sValueName, sValue)
			regKey.Close()

			SetValue = 1
		Catch objErr As Exception
			If ShowNoRegError = 0 Then
				MsgBox(objErr.Message + vbCrLf + vbCrLf + "The registry value " + sKeyName + " cannot be created. Possibly you do not have sufficient permission..." + vbCrLf + vbCrLf + "This is a non-fatal error...it just means that we cannot retreive or set your stored options...", MsgBoxStyle.Exclamation, "Registry Access")
			End If
			SetValue = 0
		End Try
	End Function

	Public Function GetValue(ByRef sKeyName As String, ByRef sValueName As String, ByVal ShowNoRegError As Integer) As String
		Try
			Dim regKey As Microsoft.Win32.RegistryKey
			regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\" + sKeyName, True)
			' A missing value name does not throw; RegistryKey.GetValue returns Nothing, so the
			' caller gets Nothing here rather than "". Only a missing key or an access failure
			' reaches the catch.
			GetValue = regKey.GetValue(sValueName)
			regKey.Close()
		Catch objErr As Exception
			If ShowNoRegError = 0 Then
				MsgBox(objErr.Message + vbCrLf + vbCrLf + "The registry value " + sKeyName + " cannot be retrieved. Possibly you do not have sufficient permission..." + vbCrLf + vbCrLf + "This is a non-fatal error...it just means that we cannot retreive or set your stored options...", MsgBoxStyle.Exclamation, "Registry Access")
			End If
			GetValue = ""
		End Try
	End Function

End Module
