Imports Microsoft.Win32
Module MyRegistry
    Sub CreateKey(ByVal sKey As String)
        ' Creates the key if it does not exist.
        ' Test if key exists.
        Dim rkRoot As RegistryKey = Registry.ClassesRoot
        If IsKey(sKey) = True Then Exit Sub
        ' If it does not exist, build it.
        Try
            rkRoot.CreateSubKey(sKey)
        Catch
        End Try
    End Sub
    Sub DeleteKey(ByVal sKey As String)
        ' Deletes the key.
        Dim rkRoot As RegistryKey = Registry.ClassesRoot
        Try
            ' The key goes with all its subkeys; a missing key throws and the error is swallowed.
            rkRoot.DeleteSubKeyTree(sKey)
        Catch
        End Try
    End Sub
    Function IsKey(ByVal sKey As String) As Boolean
        ' Returns True if the key exists; False if it does not.
        Dim rkRoot As RegistryKey = Registry.ClassesRoot
        Dim rkSubKey As RegistryKey
        Try
            ' OpenSubKey gives Nothing for a missing key, so Close throws and the Catch returns
            ' False. Because the key is opened writable, an existing key without write access also
            ' reports False.
            rkSubKey = rkRoot.OpenSubKey(sKey, True)
            ' Tidy up.
            rkSubKey.Close()
            Return True
        Catch
            Return False
        End Try
    End Function
    Sub SaveValue(ByVal sKey As String, ByVal sEntry As String, ByVal sValue As String, ByVal ValueKind As RegistryValueKind)
        ' Saves the value in an existing key.
        Dim rkRoot As RegistryKey = Registry.ClassesRoot
        Dim rkSubKey As RegistryKey
        ' Save the value. String output uses SetValue. 
        ' (Numbers have different output choices.)
        Try
            ' The key must already exist, or nothing is written and no error is raised.
            rkSubKey = rkRoot.OpenSubKey(sKey, True)
            rkSubKey.SetValue(sEntry, sValue, ValueKind)
            ' Tidy up.
            rkSubKey.Close()
        Catch
        End Try
    End Sub
    Sub DeleteValue(ByVal sKey As String, ByVal sEntry As String)
        ' Deletes a stored value.
        Dim rkRoot As RegistryKey = Registry.ClassesRoot
        Dim rkSubKey As RegistryKey
        ' If the value exists...
        If IsValue(sKey, sEntry) = True Then
            Try
                rkSubKey = rkRoot.OpenSubKey(sKey, True)
                rkSubKey.DeleteValue(sEntry, True)
                rkSubKey.Close()
            Catch
            End Try
        End If

    End Sub
    Function ReadValue(ByVal sKey As String, ByVal sEntry As String) As String
        ' Just returns the value stored in sKey & sEntry.
        Dim rkRoot As RegistryKey = Registry.ClassesRoot
        Dim rkSubKey As RegistryKey
        Try
            rkSubKey = rkRoot.OpenSubKey(sKey, True)
            Return rkSubKey.GetValue(sEntry).ToString
        Catch
            ' A missing key or entry also returns "", so it cannot be told apart from an empty
            ' stored value.
            Return ("")
        Finally
            ' Tidy up.
            If rkSubKey IsNot Nothing Then rkSubKey.Close()
        End Try
    End Function

    Function IsValue(ByVal sKey As String, ByVal sEntry As String) As Boolean
        ' Returns True if the method can successfully find the item.
        Dim rkRoot As RegistryKey = Registry.ClassesRoot
        Dim rkSubKey As RegistryKey
        Dim sValue As String
        Try
            rkSubKey = rkRoot.OpenSubKey(sKey, True)
            ' GetValue gives Nothing for a missing value, so ToString throws and this returns
            ' False. An empty stored string still counts as found.
            sValue = rkSubKey.GetValue(sEntry).ToString
            Return True
        Catch
            Return False
        Finally
            ' Tidy up.
            If rkSubKey IsNot Nothing Then rkSubKey.Close()
        End Try
    End Function
End Module
