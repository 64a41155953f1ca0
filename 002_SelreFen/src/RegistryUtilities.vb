Namespace RenameRegistryKey
    ''' <summary>
    ''' Renames a registry key: the key tree is copied under the new name (merged into it when the
    ''' new key already exists) and the old tree is deleted.
    ''' </summary>
    Friend Class RegistryUtilities
        ''' <summary>
        ''' Renames parentKey\subKeyName to parentKey\newSubKeyName. Each profile under the copied
        ''' Connections key that has no License_Type gets license_type.
        ''' </summary>
        Public Sub RenameSubKey(ByVal parentKey As Microsoft.Win32.RegistryKey, ByVal subKeyName As String, ByVal newSubKeyName As String, ByVal license_type As String)
            Using source As Microsoft.Win32.RegistryKey = parentKey.OpenSubKey(subKeyName)
                Using target As Microsoft.Win32.RegistryKey = parentKey.CreateSubKey(newSubKeyName)
                    CopyKey(source, target)
                    Using connections As Microsoft.Win32.RegistryKey = target.OpenSubKey("Connections", True)
                        If connections IsNot Nothing Then
                            For Each name As String In connections.GetSubKeyNames()
                                Using profile As Microsoft.Win32.RegistryKey = connections.OpenSubKey(name, True)
                                    If profile.GetValue("License_Type") Is Nothing Then profile.SetValue("License_Type", license_type)
                                End Using
                            Next
                        End If
                    End Using
                End Using
            End Using
            parentKey.DeleteSubKeyTree(subKeyName)
        End Sub

        Private Sub CopyKey(ByVal source As Microsoft.Win32.RegistryKey, ByVal target As Microsoft.Win32.RegistryKey)
            For Each valueName As String In source.GetValueNames()
                target.SetValue(valueName, source.GetValue(valueName), source.GetValueKind(valueName))
            Next
            For Each name As String In source.GetSubKeyNames()
                Using fromKey As Microsoft.Win32.RegistryKey = source.OpenSubKey(name)
                    Using toKey As Microsoft.Win32.RegistryKey = target.CreateSubKey(name)
                        CopyKey(fromKey, toKey)
                    End Using
                End Using
            Next
        End Sub
    End Class
End Namespace
