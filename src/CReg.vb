Imports Microsoft.Win32

''' <summary>
''' Reads single values from the registry for the About and demo screens' web links.
''' </summary>
Public Class CReg
    Public ReadOnly HKeyLocalMachine As RegistryKey = Registry.LocalMachine

    ''' <summary>
    ''' Sets p_value to the value p_name ("" for the key's default value) under p_subkey of p_hive
    ''' and returns True; leaves p_value as it was and returns False when the key or value is missing.
    ''' </summary>
    Public Function ReadValue(ByVal p_hive As RegistryKey, ByVal p_subkey As String, ByVal p_name As String, ByRef p_value As Object) As Boolean
        Using lkey As RegistryKey = p_hive.OpenSubKey(p_subkey)
            If lkey Is Nothing Then Return False
            Dim lobj As Object = lkey.GetValue(p_name)
            If lobj Is Nothing Then Return False
            p_value = lobj
            Return True
        End Using
    End Function
End Class
