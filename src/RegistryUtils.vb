Public Class RegistryUtils
    ''' <summary>
    ''' The value of sName under sKey in the hive, or Nothing when the key or value is missing.
    ''' </summary>
    Public Shared Function GetRegValue(ByVal hive As Microsoft.Win32.RegistryKey, ByVal sKey As String, ByVal sName As String) As Object
        Using key As Microsoft.Win32.RegistryKey = hive.OpenSubKey(sKey)
            If key Is Nothing Then Return Nothing
            Return key.GetValue(sName)
        End Using
    End Function
End Class
