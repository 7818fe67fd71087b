''' <summary>
''' One station for a test: the database stand-in seeded with a logger module and its channels,
''' the registry the service reads, and, for the serial protocols, the pty pair (socat), the
''' logger stand-in and the service itself under mono-service.
''' </summary>
Public Class Station
    Implements IDisposable

    ''' <summary>
    ''' The one station every test uses. The registry's WMOCode and the seeded rows all refer to it.
    ''' </summary>
    Public Const WMO As String = "40754"
    Public ReadOnly Db As SqlStandIn
    Public ReadOnly Folder As String
    ''' <summary>
    ''' Every process that Launch starts is kept here, so Dispose can stop them.
    ''' </summary>
    Private ReadOnly m_Processes As New List(Of Process)
    Public ReadOnly LoggerOutput As New Text.StringBuilder
    Public Logger As Process

    ''' <summary>channels: ChannelName|AliasName|SensorTypeName[|Formula], one per entry.</summary>
    Public Sub New(ByVal protocolID As String, ByVal ParamArray channels() As String)
        ' A per-station folder named with 8 hex characters of a GUID. It holds the pty links, the
        ' service's logs, the lock file and any data files.
        Folder = Path.Combine(Path.GetTempPath(), "aws003_" & Guid.NewGuid.ToString("N").Substring(0, 8))
        Directory.CreateDirectory(Folder)
        Db = SqlStandIn.Start()
        Db.Execute("INSERT INTO tblStationType (StationTypeName) VALUES ('SYNOPTIC')")
        Db.Execute("INSERT INTO tblStations (WMOCODE, IKAOCode, StationName, GPSLongitude, GPSLatitude, GPSHeight, FK_StationTypeID) VALUES (" & WMO & ", 'OIII', 'Test', '51.3', '35.7', 1190, 1)")
        Db.Execute("INSERT INTO tblLoggerModules (LoggerModuleID, WMOCode, LoggerModuleName, Ext_Module) VALUES (1, " & WMO & ", 'Main', 0)")
        ' Existing sensor types are cleared so the IDs assigned below start at 1.
        Db.Execute("DELETE FROM tblSensorTypes")
        Dim types As New List(Of String)
        ' Sensor type IDs follow first appearance, and join IDs are position + 1. For example, TA,
        ' RH and TD give join IDs 1, 2 and 3, with types Temperature 1, Humidity 2 and Virtual 3.
        ' A formula row is added only when a fourth field is given.
        For i As Integer = 0 To channels.Length - 1
            Dim f() As String = channels(i).Split("|"c)
            If Not types.Contains(f(2)) Then
                types.Add(f(2))
                Db.Execute("INSERT INTO tblSensorTypes (SensorTypeID, SensorTypeName) VALUES (" & types.Count & ", '" & f(2) & "')")
            End If
            Db.Execute("INSERT INTO tblJoinSensorType_LoggerModule (JoinSensorType_LoggerModuleID, FK_LoggerModuleID, FK_SensorTypeID, ChannelName, SensorAliasName, SensorValue, LastValueUpdatedDateTime) VALUES (" & (i + 1) & ", 1, " & (types.IndexOf(f(2)) + 1) & ", '" & f(0) & "', '" & f(1) & "', 0, GETDATE())")
            If f.Length > 3 Then Db.Execute("INSERT INTO tblFormula (JoinSensorType_LoggerModuleID, AliasName, Formula) VALUES (" & (i + 1) & ", '" & f(1) & "', '" & f(3) & "')")
        Next
        TestRegistry.SetConfig("ICSDBConnectionString", Db.ConnectionString)
        TestRegistry.SetConfig("WMOCode", WMO)
        TestRegistry.SetConfig("StationName", "Test")
        TestRegistry.SetConfig("StationType", "SYNOPTIC")
        ' The service's port is the bus link that StartBus creates.
        TestRegistry.SetConfig("COMPort", Path.Combine(Folder, "bus"))
        TestRegistry.SetConfig("BaudRate", "9600")
        TestRegistry.SetConfig("DataBits", "8")
        TestRegistry.SetConfig("Parity", "N")
        TestRegistry.SetConfig("HANDSHAKING", "NONE")
        TestRegistry.SetConfig("RTSENABLED", "False")
        TestRegistry.SetConfig("ProtocolID", protocolID)
        TestRegistry.SetConfig("Module_Count", "1")
        TestRegistry.SetConfig("OnlineSamplingInterval", "1000")
        TestRegistry.SetConfig("LogReadingEnabled", "True")
        TestRegistry.SetConfig("READLOGRATIO", "1")
        TestRegistry.SetConfig("AutoSetLoggerClock", "True")
        TestRegistry.SetConfig("MainLoggingEnabled", "True")
        TestRegistry.SetConfig("MAINLoggingEnabled", "True")
        TestRegistry.SetConfig("EVENTLOGMAINSERVICE", "False")
        TestRegistry.SetConfig("LoggingPath", Folder & Path.DirectorySeparatorChar)
        ' Log reading starts from midnight today by default. Individual tests may move it back
        ' before starting the service.
        TestRegistry.SetConfig("LastReadOut", Now.ToString("yyyy/MM/dd 00:00:00", Globalization.CultureInfo.InvariantCulture))
        ' These three start from 1990/01/01 00:00:00.
        For Each name As String In {"HIS-LASTREADOUT", "HIW-LASTREADOUT", "GPS-LASTREADOUT"}
            TestRegistry.SetConfig(name, "1990/01/01 00:00:00")
        Next
        TestRegistry.SetConfig("MIN-TUNE", "0")
        TestRegistry.SetConfig("HASEXTREMEVALUE", "False")
        TestRegistry.SetConfig("JALBETEC-ADV-CMD", "False")
        TestRegistry.SetConfig("VAISALA-TCOnline-GUIDE", "")
    End Sub

    Private Function Launch(ByVal exe As String, ByVal args As String, Optional ByVal output As Text.StringBuilder = Nothing) As Process
        Dim psi As New ProcessStartInfo(exe, args)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.RedirectStandardError = True
        psi.EnvironmentVariables("MONO_CONFIG") = Path.Combine(TestRegistry.RepoRoot(), "stubs", "Logger", "mono.config")
        Dim p As Process = Process.Start(psi)
        ' The output and error handlers can run on different threads, hence the lock. Without an
        ' output builder, lines are read and dropped, as for socat and the service.
        AddHandler p.OutputDataReceived, Sub(o, e) If output IsNot Nothing AndAlso e.Data IsNot Nothing Then SyncLock output : output.AppendLine(e.Data) : End SyncLock
        AddHandler p.ErrorDataReceived, Sub(o, e) If output IsNot Nothing AndAlso e.Data IsNot Nothing Then SyncLock output : output.AppendLine(e.Data) : End SyncLock
        ' Reading starts only after both handlers are attached, so no early line is lost.
        p.BeginOutputReadLine()
        p.BeginErrorReadLine()
        m_Processes.Add(p)
        Return p
    End Function

    ''' <summary>The pty pair: the service's end is Folder/bus, the logger's end Folder/logger.</summary>
    Public Sub StartBus()
        ' Two raw ptys without echo, linked as Folder/bus and Folder/logger.
        Launch("socat", "pty,raw,echo=0,link=" & Path.Combine(Folder, "bus") & " pty,raw,echo=0,link=" & Path.Combine(Folder, "logger"))
        WaitFor(Function() File.Exists(Path.Combine(Folder, "bus")) AndAlso File.Exists(Path.Combine(Folder, "logger")), 10)
    End Sub

    Public Sub StartLogger(ByVal protocolID As String, ByVal readings As String, Optional ByVal clockOffsetSeconds As Integer = 0)
        Dim exe As String = Path.Combine(TestRegistry.RepoRoot(), "stubs", "Logger", "bin", "Debug", "net48", "Logger.exe")
        ' The arguments are the logger's pty, the protocol ID, the quoted reading string and the
        ' clock offset in seconds.
        Logger = Launch("mono", """" & exe & """ """ & Path.Combine(Folder, "logger") & """ " & protocolID & " """ & readings & """ " & clockOffsetSeconds, LoggerOutput)
    End Sub

    Public Sub StartService()
        Dim exe As String = GetType(AWSMainService).Assembly.Location
        ' --no-daemon keeps mono-service in the foreground, so Kill in Dispose stops it. The lock
        ' file lives in Folder, and the working directory is the service assembly's folder.
        Launch("mono-service", "--no-daemon -l:" & Path.Combine(Folder, "service.lock") & " -d:" & Path.GetDirectoryName(exe) & " """ & exe & """")
    End Sub

    ''' <summary>The service's own day log files, all text.</summary>
    Public Function ServiceLog() As String
        Dim text As New Text.StringBuilder
        ' Reads every .txt file under Folder, including data files a test wrote there. A file that
        ' cannot be read at that moment is skipped.
        For Each f As String In Directory.GetFiles(Folder, "*.txt", SearchOption.AllDirectories)
            Try
                text.Append(File.ReadAllText(f))
            Catch ex As IOException
            End Try
        Next
        Return text.ToString
    End Function

    Public Function SensorValue(ByVal aliasName As String) As Double
        ' Takes the first row for the alias and converts the stored value to Double.
        Return CDbl(Db.Execute("SELECT SensorValue FROM tblJoinSensorType_LoggerModule WHERE SensorAliasName = '" & aliasName & "'").Rows(0)(0))
    End Function

    Public Function Count(ByVal sql As String) As Integer
        Return CInt(Db.Execute(sql).Rows(0)(0))
    End Function

    ''' <summary>
    ''' Checks the condition at least once, then every 500 ms until the deadline. It returns True as
    ''' soon as the condition holds, and False otherwise.
    ''' </summary>
    Public Shared Function WaitFor(ByVal condition As Func(Of Boolean), ByVal seconds As Integer) As Boolean
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do
            Try
                ' An exception from the condition counts as not yet true, for example while a
                ' table or file does not exist yet.
                If condition() Then Return True
            Catch ex As Exception
            End Try
            Threading.Thread.Sleep(500)
        Loop While Now < deadline
        Return False
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Processes are stopped in reverse launch order, so socat, started first, goes last.
        ' Errors from processes that have already exited are ignored.
        For i As Integer = m_Processes.Count - 1 To 0 Step -1
            Try
                If Not m_Processes(i).HasExited Then m_Processes(i).Kill()
                m_Processes(i).WaitForExit(5000)
            Catch ex As Exception
            End Try
        Next
        ' The database goes only after the processes using it have stopped. Then the folder is
        ' removed, ignoring failures.
        Db.Dispose()
        Try
            Directory.Delete(Folder, True)
        Catch ex As Exception
        End Try
    End Sub
End Class
