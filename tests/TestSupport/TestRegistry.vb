Imports Microsoft.Win32

''' <summary>
''' Writes the suite's registry values (HKLM\Software\Lordabex\AWS\Config) for a test. The test run
''' gives Mono its own registry folder through MONO_REGISTRY_PATH.
''' </summary>
Public Module TestRegistry
    Public Const ConfigKey As String = "Software\Lordabex\AWS\Config"

    ' Mono reads a key's file again whenever the key is opened while no handle to it is open, and a
    ' file that a program in another test domain is rewriting at that moment reads as empty. This
    ' handle stays open for the run, so every thread here keeps one copy of the Config values and a
    ' value written in another process is not seen (read ConfigFile instead).
    Private ReadOnly Held As RegistryKey

    Sub New()
        Held = Registry.LocalMachine.CreateSubKey(ConfigKey)
    End Sub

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

    ''' <summary>The file Mono keeps the Config key (or one of its subkeys) in.</summary>
    Public Function ConfigFile(Optional ByVal SubKey As String = "") As String
        Return IO.Path.Combine(Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH"), "LocalMachine", (ConfigKey & If(SubKey = "", "", "\" & SubKey)).ToLower.Replace("\", "/"), "values.xml")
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
