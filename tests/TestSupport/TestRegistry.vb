Imports Microsoft.Win32

''' <summary>
''' Writes the suite's registry values (HKLM\Software\Lordabex\AWS\Config) for a test. The test run
''' gives Mono its own registry folder through MONO_REGISTRY_PATH.
''' </summary>
Public Module TestRegistry
    Public Const ConfigKey As String = "Software\Lordabex\AWS\Config"

    Public Sub SetConfig(ByVal Name As String, ByVal Value As Object, Optional ByVal SubKey As String = "")
        Dim k As RegistryKey = Registry.LocalMachine.CreateSubKey(ConfigKey & If(SubKey = "", "", "\" & SubKey))
        k.SetValue(Name, Value)
        k.Close()
    End Sub

    Public Function GetConfig(ByVal Name As String, Optional ByVal SubKey As String = "") As Object
        Dim k As RegistryKey = Registry.LocalMachine.OpenSubKey(ConfigKey & If(SubKey = "", "", "\" & SubKey))
        If k Is Nothing Then Return Nothing
        Dim v As Object = k.GetValue(Name)
        k.Close()
        Return v
    End Function

    ''' <summary>The folder that holds AWS.sln, found upward from the test assembly.</summary>
    Public Function RepoRoot() As String
        Dim d As String = AppDomain.CurrentDomain.BaseDirectory
        Do While d IsNot Nothing AndAlso Not IO.File.Exists(IO.Path.Combine(d, "AWS.sln"))
            d = IO.Path.GetDirectoryName(d.TrimEnd(IO.Path.DirectorySeparatorChar))
        Loop
        Return d
    End Function
End Module
