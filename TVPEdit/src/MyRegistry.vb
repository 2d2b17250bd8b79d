' Reads and writes string values under HKEY_CURRENT_USER and hides registry exceptions from
' callers: each routine traps errors with On Error GoTo and reports failure only as False, an
' empty string, or nothing at all. Keys are opened writable throughout, so a key the user can read
' but not write counts as absent. SaveValue needs its key to exist already, so call CreateKey
' first.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Module MyRegistry

    Public Sub CreateKey(ByVal sKey As String)
        Dim hReg As RegistryKey

        hReg = Registry.CurrentUser

        If IsKey(sKey) = True Then Exit Sub

        On Error GoTo ErrorCreateKey

        hReg.CreateSubKey(sKey)

ErrorCreateKey:
        Exit Sub
    End Sub

    Public Sub DeleteKey(ByVal sKey As String)
        Dim hReg As RegistryKey

        hReg = Registry.CurrentUser

        On Error GoTo ErrorDeleteKey

        ' DeleteSubKey raises for a missing key or one that still has subkeys; the error is
        ' swallowed and the key stays.
        hReg.DeleteSubKey(sKey)

ErrorDeleteKey:
        Exit Sub
    End Sub

    Public Function IsKey(ByVal sKey As String) As Boolean
        Dim hReg As RegistryKey
        Dim r As RegistryKey

        hReg = Registry.CurrentUser

        On Error GoTo ErrorIsKey

        r = hReg.OpenSubKey(sKey, True)

        ' OpenSubKey yields Nothing for a missing key, so Close raises here and the handler
        ' returns False.
        r.Close()

        IsKey = True
        Exit Function

ErrorIsKey:
        IsKey = False
    End Function

    Public Sub SaveValue(ByVal sKey As String, ByVal sEntry As String, ByVal sValue As String)
        Dim hReg As RegistryKey
        Dim r As RegistryKey

        hReg = Registry.CurrentUser

        On Error GoTo ErrorSaveValue

        ' If the key does not exist, r is Nothing and SetValue raises, so nothing is stored.
        r = hReg.OpenSubKey(sKey, True)
        r.SetValue(sEntry, sValue)
        r.Close()

ErrorSaveValue:
        Exit Sub
    End Sub

    Public Sub DeleteValue(ByVal sKey As String, ByVal sEntry As String)
        Dim hReg As RegistryKey
        Dim r As RegistryKey

        hReg = Registry.CurrentUser

        If IsValue(sKey, sEntry) = False Then Exit Sub

        On Error GoTo ErrorDeleteValue

        r = hReg.OpenSubKey(sKey, True)
        r.DeleteValue(sEntry, True)
        r.Close()

ErrorDeleteValue:
        Exit Sub
    End Sub

    Public Function ReadValue(ByVal sKey As String, ByVal sEntry As String) As String
        Dim hReg As RegistryKey
        Dim r As RegistryKey
        Dim sData As String

        hReg = Registry.CurrentUser

        On Error GoTo ErrorReadValue

        r = hReg.OpenSubKey(sKey, True)
        ' A missing entry makes GetValue return Nothing and ToString raise, giving "", the same
        ' result as a stored empty string.
        sData = r.GetValue(sEntry).ToString
        r.Close()

        ReadValue = sData
        Exit Function

ErrorReadValue:
        If r IsNot Nothing Then r.Close()
        ReadValue = ""
    End Function

    Public Function IsValue(ByVal sKey As String, ByVal sEntry As String) As Boolean
        Dim hReg As RegistryKey
        Dim r As RegistryKey
        Dim sData As String

        hReg = Registry.CurrentUser

        On Error GoTo ErrorIsValue

        r = hReg.OpenSubKey(sKey, True)
        ' The same null check as ReadValue, so an entry holding an empty string still counts as
        ' present.
        sData = r.GetValue(sEntry).ToString
        r.Close()

        IsValue = True
        Exit Function

ErrorIsValue:
        If r IsNot Nothing Then r.Close()
        IsValue = False
    End Function
End Module
