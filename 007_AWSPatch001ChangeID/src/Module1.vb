' Shared helpers for the patch: a database object built from a registry connection string,
' registry read and write under one HKLM subkey, and a daily file logger. GetRegKey supplies the
' connection string, the WMO code, the run-once flag and the logging path, and SetRegKey stores
' the flag. Registry failures are swallowed, so callers see "" on reads and no sign of a failed
' write.
Imports System.Data.SqlClient
Module Module1

    ''' <summary>
    ''' Built when the module is first accessed, so the connection string is read once at that
    ''' moment; a missing value yields "".
    ''' </summary>
    Public DatabaseLayer As New clsDataBase(GetRegKey(regAdd, "ICSDBConnectionString"))

    Public stName As String
    Public stWmocode As Long
    Public stChannelNum As Integer
    Public stIKoCode As String
    Public stLattittude As String
    Public stProvince As String
    Public stLongtude As String
    Public stHeight As Double

    ''' <summary>
    ''' Both GetRegKey and SetRegKey resolve this path under Registry.LocalMachine.
    ''' </summary>
    Public Const regAdd As String = "Software\Lordabex\AWS\Config"

    ''' <summary>
    ''' Guards WriteLog only; it is separate from the form's own busy_logfile1 flag.
    ''' </summary>
    Dim busy_logfile As Boolean = False
    ''' <summary>
    ''' Returns "" when the value is absent or anything throws, including a missing key, where
    ''' OpenSubKey gives Nothing.
    ''' </summary>
    Public Function GetRegKey(ByVal KeyAddress As String, ByVal DataName As String) As Object
        Dim regObject As Microsoft.Win32.RegistryKey
        Dim keydata As Object
        Try
            Dim msReg As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
            ' Opened read-only; a missing subkey gives Nothing, and the next line throws into the
            ' Catch.
            regObject = msReg.OpenSubKey(KeyAddress, False)
            keydata = regObject.GetValue(DataName)
            If keydata Is Nothing Then
                keydata = ""
            End If
            regObject.Close()
            msReg.Close()
        Catch ex As Exception
            keydata = ""
        End Try
        Return keydata
    End Function

    Public Sub SetRegKey(ByVal KeyAddress As String, ByVal DataName As String, ByVal Value As Object)
        Dim regObject As Microsoft.Win32.RegistryKey
        Try
            Dim msReg As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
            ' CreateSubKey opens the key writable or creates it. Any failure, such as lacking
            ' write access to HKLM, is silently ignored, so the caller cannot tell the value was
            ' not saved.
            regObject = msReg.CreateSubKey(KeyAddress)
            regObject.SetValue(DataName, Value)
            regObject.Close()
            msReg.Close()

        Catch ex As Exception

        End Try
    End Sub

    Public Sub WriteLog(ByVal log As String)
        Dim CurrentFolder As String = ""
        ' A busy-wait that pumps messages so that a WriteLog call re-entered through DoEvents
        ' waits instead of writing the same file concurrently.
        While busy_logfile : Application.DoEvents() : End While
        busy_logfile = True
        Try
            ' One folder per day, named yyyyMMdd. LoggingPath is concatenated directly, so it must
            ' end with a path separator to make the folder a child of it.
            CurrentFolder = Format(Now, "yyyyMMdd")
            If Not System.IO.Directory.Exists(GetRegKey(regAdd, "LoggingPath") & CurrentFolder) Then
                System.IO.Directory.CreateDirectory(GetRegKey(regAdd, "LoggingPath") & CurrentFolder)
            End If
        Catch Ex As Exception
        End Try
        Try
            ' Appends to the daily file sunshine<yyyy_MM_dd>.txt, prefixing each line with a
            ' timestamp. If the folder could not be created, this throws and the fallback below
            ' runs.
            Using sw As New System.IO.StreamWriter(GetRegKey(regAdd, "LoggingPath") & CurrentFolder & "\sunshine" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                sw.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & log)
            End Using
        Catch Ex As Exception
            ' Writes the write error to a separate daily error file. If that also fails, the log
            ' line is dropped.
            Try
                Using sw As New System.IO.StreamWriter(GetRegKey(regAdd, "LoggingPath") & CurrentFolder & "\sunshine__Error_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                    sw.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & "AWSLogs:" & Ex.Message())
                End Using
            Catch e As Exception

            End Try

        Finally
            ' Cleared in Finally so a failed write cannot leave later callers spinning forever.
            busy_logfile = False

        End Try
    End Sub



End Module
