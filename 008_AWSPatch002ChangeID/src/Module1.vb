''' <summary>
''' Holds shared process-wide state and helpers: a database layer built at module load from a
''' connection string read from the local-machine registry, public station fields, registry
''' read/write wrappers and a daily log writer. GetRegKey yields an empty string rather than Nothing
''' on any failure, which the database initializer and WriteLog rely on. WriteLog looks up its
''' folder from the registry on each call.
''' </summary>
Module Module1
    Public DatabaseLayer As clsDataBase = New clsDataBase(GetRegKey(regAdd,"ICSDBConnectionString"))
    Public stName As String
    Public stWmocode As Long
    Public stChannelNum As Integer
    Public stIKoCode As String
    Public stLattittude As String
    Public stProvince As String
    Public stLongtude As String
    Public stHeight As Double
    Public Function GetRegKey(ByVal KeyAddress As String, ByVal DataName As String) As Object
        Try
            Dim RegInternal As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
            Dim key As Microsoft.Win32.RegistryKey = RegInternal.OpenSubKey(KeyAddress, False)
            ' A missing subkey leaves key as Nothing, so this throws and the Catch returns "".
            GetRegKey = key.GetValue(DataName)
            If GetRegKey Is Nothing Then
                GetRegKey = ""
            End If
            key.Close()
            RegInternal.Close()
        Catch ex As Exception
            GetRegKey = ""
        End Try
    End Function
    Public Sub SetRegKey(ByVal KeyAddress As String, ByVal DataName As String, ByVal Value As Object)
        Try
            Dim RegInternal As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
            ' CreateSubKey opens the path or creates it; any error is silently dropped.
            Dim key As Microsoft.Win32.RegistryKey = RegInternal.CreateSubKey(KeyAddress)
            key.SetValue(DataName, Value)
            key.Close()
            RegInternal.Close()
        Catch ex As Exception

        End Try
    End Sub
    Private busy_logfile As Boolean = False
    Public Sub WriteLog(log As String)
        Dim sPath As String = ""
        ' A nested call made while an earlier write is still running pumps messages here until
        ' that write finishes.
        Do While busy_logfile
            Application.DoEvents()
        Loop
        busy_logfile = True
        Try
            sPath = Format(Now, "yyyyMMdd")
            If Not System.IO.Directory.Exists(GetRegKey(regAdd, "LoggingPath") & sPath) Then
                System.IO.Directory.CreateDirectory(GetRegKey(regAdd, "LoggingPath") & sPath)
            End If
        Catch ex As Exception
        End Try
        Try
            ' LoggingPath is joined directly with the yyyyMMdd folder, so it must end with a
            ' separator.
            Using SW = New System.IO.StreamWriter(GetRegKey(regAdd, "LoggingPath") & sPath & "\sunshine" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                SW.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & log)
            End Using
        Catch ex As Exception
            ' If the normal write fails, its error message goes to a separate error file in the
            ' same folder.
            Try
                Using SW = New System.IO.StreamWriter(GetRegKey(regAdd, "LoggingPath") & sPath & "\sunshine__Error_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                    SW.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":AWSLogs:" & ex.Message)
                End Using
            Catch ex2 As Exception
            End Try

        Finally
            ' Clearing the flag here, even after a failure, stops later calls from waiting
            ' forever.
            busy_logfile = False
        End Try
    End Sub
    Public Const regAdd As String = "Software\Lordabex\AWS\Config"
End Module
