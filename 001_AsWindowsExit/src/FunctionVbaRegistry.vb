''' <summary>
''' Stores and reads values under the subkey named by the shared SubKeyName in HKEY_CURRENT_USER,
''' through the shared RegistryKey variable, which each routine opens and closes within the call.
''' </summary>
Module FunctionVbaRegistry

    ' レジストリセット
    Public Sub RegistrySet(ByVal CallModule As String, ByVal KeyName As String, ByVal KeyData As String)
        ' CreateSubKey opens the key for writing and creates it first if it does not yet exist.
        RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(SubKeyName)   ' HKEY_CURRENT_USER
        RegistryKey.SetValue(KeyName, KeyData)                                        ' KeyData
        RegistryKey.Close()                                                           ' Close  
    End Sub

    ' レジストリ取得   String
    Public Function RegistryGetString(ByVal CallModule As String, ByVal KeyName As String) As String
        RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SubKeyName)     ' HKEY_CURRENT_USER
        RegistryGetString = RegistryKey.GetValue(KeyName)                             ' KeyData
        RegistryKey.Close()                                                           ' Close
    End Function

    ' レジストリ取得   Integer Long
    Public Function RegistryGetInteger(ByVal CallModule As String, ByVal KeyName As String) As Integer

        RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SubKeyName)     ' HKEY_CURRENT_USER
        ' Val reads the leading numeric text of the stored value, so "42" gives 42, and its Double
        ' result is converted to Integer.
        RegistryGetInteger = Val(RegistryKey.GetValue(KeyName))                       ' KeyData
        RegistryKey.Close()                                                           ' Close
    End Function

End Module
