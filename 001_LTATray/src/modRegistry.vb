Imports Microsoft.Win32
''' <summary>
''' Registry reads written as "HIVE\key\path:ValueName" (HKLM, HKCU, HKCR, HKU).
''' </summary>
Public Module modRegistry
    ''' <summary>Returns the value as text, or "" when the key or the value is missing.</summary>
    Public Function RegRead(ByVal Path As String) As String
        Dim sep As Integer = Path.LastIndexOf(":")
        Dim keyPath As String = Path.Substring(0, sep)
        Dim hive As String = keyPath.Substring(0, keyPath.IndexOf("\"))
        Dim baseKey As RegistryKey
        Select Case hive.ToUpper
            Case "HKLM", "HKEY_LOCAL_MACHINE" : baseKey = Registry.LocalMachine
            Case "HKCU", "HKEY_CURRENT_USER" : baseKey = Registry.CurrentUser
            Case "HKCR", "HKEY_CLASSES_ROOT" : baseKey = Registry.ClassesRoot
            Case "HKU", "HKEY_USERS" : baseKey = Registry.Users
            Case Else : Throw New ArgumentException("Unknown registry hive " & hive)
        End Select
        Using key As RegistryKey = baseKey.OpenSubKey(keyPath.Substring(hive.Length + 1))
            If key Is Nothing Then Return ""
            Dim value As Object = key.GetValue(Path.Substring(sep + 1))
            If value Is Nothing Then Return ""
            Return value.ToString
        End Using
    End Function
End Module
