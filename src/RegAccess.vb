Imports Microsoft.Win32

''' <summary>
''' Values under HKEY_CURRENT_USER. A missing key or value reads as "".
''' </summary>
Module RegAccess
    ''' <summary>
    ''' A missing key opens as Nothing and returns "" here, while a missing value falls back to the
    ''' "" default passed to GetValue.
    ''' </summary>
    Public Function GetKeyValue(strKey As String, strName As String) As String
        Using regKey As RegistryKey = Registry.CurrentUser.OpenSubKey(strKey)
            If regKey Is Nothing Then Return ""
            Return CStr(regKey.GetValue(strName, ""))
        End Using
    End Function

    ''' <summary>
    ''' CreateSubKey makes any missing keys along the path, then opens the key writable.
    ''' </summary>
    Public Sub SetKeyValue(strKey As String, strName As String, strValue As String)
        Using regKey As RegistryKey = Registry.CurrentUser.CreateSubKey(strKey)
            regKey.SetValue(strName, strValue)
        End Using
    End Sub
End Module
