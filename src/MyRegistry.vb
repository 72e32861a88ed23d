Imports Microsoft.Win32
Module MyRegistry

    Public Sub CreateKey(ByVal sKey As String)
        Dim key As RegistryKey = Registry.CurrentUser
        ' Make sure we don't already exist to prevent an exception
        If IsKey(sKey) Then
            Return
        End If

        ' Errors such as missing rights are ignored.
        Try
            'create a subKey with name of sKey
            Dim RegSave As RegistryKey = key.CreateSubKey(sKey)
            RegSave.Close()
        Catch
        End Try
    End Sub

    Public Sub DeleteKey(ByVal sKey As String)
        Dim key As RegistryKey = Registry.CurrentUser
        ' DeleteSubKey fails on a missing key or one that still has subkeys; both cases are
        ' ignored.
        Try
            'delete subKey to sKey
            key.DeleteSubKey(sKey)
        Catch
        End Try
    End Sub

    Public Function IsKey(ByVal sKey As String) As Boolean
        Dim key As RegistryKey = Registry.CurrentUser
        Dim RegSave As RegistryKey
        ' OpenSubKey returns Nothing for a missing key, so Close throws and the result is False. A
        ' key that cannot be opened for writing also gives False.
        Try
            'Attempt to open a subKey to sKey
            RegSave = key.OpenSubKey(sKey, True)
            'Close that key
            RegSave.Close()
            'If subKey of sKey exists
            Return True
        Catch
            'else
            Return False
        End Try
    End Function


    Public Sub SaveValue(ByVal sKey As String, ByVal sEntry As String, ByVal sValue As String)
        Dim key As RegistryKey = Registry.CurrentUser
        ' The key must already exist (see CreateKey); otherwise nothing is saved and no error is
        ' reported. Values are stored as strings.
        Try
            'open subKey to save value to
            Dim Regsave As RegistryKey = key.OpenSubKey(sKey, True)
            'set sEntry to sValue
            Regsave.SetValue(sEntry, sValue)
            'close the key
            Regsave.Close()
        Catch
        End Try
    End Sub

    Public Sub DeleteValue(ByVal sKey As String, ByVal sEntry As String)
        Dim key As RegistryKey = Registry.CurrentUser
        'if sEntry doesn't exist stop
        If Not IsValue(sKey, sEntry) Then
            Return
        End If
        Try
            'open subKey
            Dim RegSave As RegistryKey = key.OpenSubKey(sKey, True)
            'delete sEntry
            RegSave.DeleteValue(sEntry, True)
            'close subKey
            RegSave.Close()
        Catch
        End Try
    End Sub

    Public Function ReadValue(ByVal sKey As String, ByVal sEntry As String) As String
        Dim key As RegistryKey = Registry.CurrentUser
        Dim RegOpen As RegistryKey
        'open subKey
        Try
            ' A missing key or value returns "", the same as a stored empty string.
            RegOpen = key.OpenSubKey(sKey, True)
            'return sEntrys value
            ReadValue = RegOpen.GetValue(sEntry).ToString
            RegOpen.Close()
        Catch
            Return ""
        End Try
    End Function

    Public Function IsValue(ByVal sKey As String, ByVal sEntry As String) As Boolean
        Dim key As RegistryKey = Registry.CurrentUser
        ' A value counts as present only if the key opens for writing and the value is not
        ' Nothing.
        Try
            'open subKey
            Dim RegOpen As RegistryKey = key.OpenSubKey(sKey, True)
            'if sEntry exist then return true
            Dim sValue As String = RegOpen.GetValue(sEntry).ToString
            RegOpen.Close()
            Return True
        Catch
            'else return false
            Return False
        End Try
    End Function

End Module
