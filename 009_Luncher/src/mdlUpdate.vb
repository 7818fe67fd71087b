''' <summary>
''' Writes and reads values under two HKEY_LOCAL_MACHINE subkeys named for version and update-status
''' records. SetRegKey creates the subkey if needed, writes the value with its type inferred from
''' the object, and rethrows any failure, such as lacking write permission. GetRegKey opens the
''' subkey read-only and returns "" when the subkey or value is missing or any error occurs, so
''' callers cannot distinguish missing from empty.
''' </summary>
Module mdlUpdate
    Public Const regaddUpdate = "Software\Lordabex\AWS\Config\Versions"
    Public Const regaddLastUpdate = "Software\Lordabex\AWS\Config\UpdateStatus"
    Public Sub SetRegKey(ByVal KeyAddress As String, ByVal DataName As String, ByVal Value As Object)
        Try
            Dim RegVal As Microsoft.Win32.RegistryKey
            Dim LocMch = Microsoft.Win32.Registry.LocalMachine
            RegVal = LocMch.CreateSubKey(KeyAddress)
            RegVal.SetValue(DataName, Value)
            RegVal.Close()
            LocMch.Close()
        Catch ex As Exception
            Throw
        End Try

    End Sub
    Public Function GetRegKey(ByVal KeyAddress As String, ByVal DataName As String) As Object
        Try
            Dim RegVal As Microsoft.Win32.RegistryKey
            Dim LocMch = Microsoft.Win32.Registry.LocalMachine
            Dim RegVar As Object
            RegVal = LocMch.OpenSubKey(KeyAddress, False)
            RegVar = RegVal.GetValue(DataName)
            If RegVar Is Nothing Then
                RegVar = ""
            End If
            RegVal.Close()
            LocMch.Close()
            Return RegVar
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Module
