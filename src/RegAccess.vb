Imports Microsoft.Win32

Module RegAccess
    Public Function GetKeyValue(ByVal KeyName As String, ByVal SubKeyEntry As String) As String
        Dim rk As RegistryKey = Nothing
        Try
            rk = Registry.LocalMachine.OpenSubKey(KeyName)
            ' A missing value returns the "" default. OpenSubKey opens the key for reading only,
            ' and gives Nothing when the key is absent.
            Return rk.GetValue(SubKeyEntry, "").ToString
        Catch ex As NullReferenceException
            Return ""
        Finally
            ' Runs after either Return. rk is Nothing when the key is absent.
            If rk IsNot Nothing Then rk.Close()
        End Try
    End Function

    Public Function SetKeyValue(ByVal KeyName As String, ByVal SubKeyEntry As String, ByVal SubKeyValue As String) As Boolean
        Dim rk As RegistryKey = Nothing
        Try
            rk = Registry.LocalMachine.CreateSubKey(KeyName)
            rk.SetValue(SubKeyEntry, SubKeyValue)
            Return True
        Catch ex As Exception
            ' Every failure, including refused access to HKLM, becomes False.
            Return False
        Finally
            If rk IsNot Nothing Then rk.Close()
        End Try
    End Function
End Module
