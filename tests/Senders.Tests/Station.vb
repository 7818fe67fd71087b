''' <summary>One database stand-in for every test of a class.</summary>
Public Class DbFixture
    Implements IDisposable

    ''' <summary>
    ''' The field initializer starts the database process once, when xUnit creates the fixture for
    ''' the class.
    ''' </summary>
    Public ReadOnly Db As SqlStandIn = SqlStandIn.Start()

    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Dispose()
    End Sub
End Class

''' <summary>
''' One station for one test: the registry of the senders, the collector stand-in on a free port,
''' and Debian's pyftpdlib serving the collector's folder on 127.0.0.1:21, as the README starts them.
''' The database is emptied and given one logger module with three sensors, the last one virtual.
''' </summary>
Public Class Station
    Implements IDisposable

    ''' <summary>
    ''' Must match the WMOCode written to the registry and the WMOCode column of every seeded row.
    ''' </summary>
    Public Const WMO As String = "40754"
    ''' <summary>
    ''' A unique temp folder per Station keeps tests from sharing files; Dispose deletes it.
    ''' </summary>
    Public ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "senders_" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The folder the collector writes into and the FTP server serves.
    ''' </summary>
    Public ReadOnly Folder As String = Path.Combine(Work, "dcs")
    ''' <summary>
    ''' Ends with '/' because callers build paths by concatenation, such as LocalLogs &amp; file
    ''' name.
    ''' </summary>
    Public ReadOnly LocalLogs As String = Path.Combine(Work, "local") & "/"
    Public ReadOnly Products As String = Path.Combine(Work, "products") & "/"
    Public ReadOnly Db As SqlStandIn
    Public ReadOnly Dcs As DataCollector.Collector
    Private m_Ftp As Process

    Public Sub New(ByVal Db As SqlStandIn)
        Me.Db = Db
        Directory.CreateDirectory(LocalLogs)
        Directory.CreateDirectory(Products)
        ' ServerPort is written from Dcs.Port below, so the service connects to whichever port the
        ' collector took.
        Dcs = New DataCollector.Collector(Folder, 0)
        ' Every config value the senders read is reset for each test; the 3600000 ms (one hour)
        ' main-task intervals keep real timers quiet, and ftpAliasName /LOGS/ places uploads in
        ' Folder/LOGS.
        For Each kv As String() In {({"ICSDBConnectionString", Db.ConnectionString}), ({"ServerIP", "127.0.0.1"}), ({"ServerPort", Dcs.Port.ToString}),
                                   ({"WMOCode", WMO}), ({"StationName", "TEST"}), ({"IKAOID", "OIII"}), ({"Vendor", "LORDABEX"}),
                                   ({"LocalLogs", LocalLogs}), ({"LoggingPath", Work & "/"}), ({"NEWPRODUCTSPATH", Products}),
                                   ({"ReportSenderLoggingEnabled", "True"}), ({"SenderLoggingEnabled", "True"}),
                                   ({"Report_Sender_MainTask_Interval", "3600000"}), ({"Sender_MainTask_Interval", "3600000"}),
                                   ({"SYNCH_DCS", "False"}), ({"SynchDCSInterval", "2"}), ({"CLEAR-LOGS", "False"}),
                                   ({"ftpAliasName", "/LOGS/"}), ({"ftpUser", "aws"}), ({"ftpPassword", "aws"})}
            TestRegistry.SetConfig(kv(0), kv(1))
        Next
        ' Tables holding references go first: tblSamplings and the join table are emptied before
        ' tblLoggerModules and tblSensorTypes.
        For Each t As String In {"tblReports", "tblMiscellaneous", "tblSendAndReceiveLogs", "tblSamplings", "tblDaily", "tblJoinSensorType_LoggerModule", "tblLoggerModules", "tblSensorTypes"}
            Exec("DELETE FROM " & t)
        Next
        Exec("INSERT INTO tblLoggerModules (LoggerModuleID, WMOCode, LoggerModuleName) VALUES (1, 40754, 'CPU1')")
        Exec("INSERT INTO tblSensorTypes (SensorTypeID, SensorTypeName, MeasurementUnit) VALUES (1, 'Temperature', 'C')")
        Exec("INSERT INTO tblSensorTypes (SensorTypeID, SensorTypeName, MeasurementUnit) VALUES (2, 'VIRTUAL', '')")
        ' Sensor type IDs: 1 is Temperature, 2 is VIRTUAL.
        Dim temp As Integer = 1, virt As Integer = 2
        ' Channels are join IDs 11, 12 and 13 with aliases TT, TD and RH; each last update is one
        ' minute before now.
        Exec("INSERT INTO tblJoinSensorType_LoggerModule (JoinSensorType_LoggerModuleID, FK_LoggerModuleID, FK_SensorTypeID, ChannelName, SensorAliasName, SensorValue, LastValueUpdatedDateTime) VALUES (11, 1, @p0, 'CH1', 'TT', 12.5, @p1)", temp, Now.AddMinutes(-1))
        Exec("INSERT INTO tblJoinSensorType_LoggerModule (JoinSensorType_LoggerModuleID, FK_LoggerModuleID, FK_SensorTypeID, ChannelName, SensorAliasName, SensorValue, LastValueUpdatedDateTime) VALUES (12, 1, @p0, 'CH2', 'TD', 3.25, @p1)", temp, Now.AddMinutes(-1))
        Exec("INSERT INTO tblJoinSensorType_LoggerModule (JoinSensorType_LoggerModuleID, FK_LoggerModuleID, FK_SensorTypeID, ChannelName, SensorAliasName, SensorValue, LastValueUpdatedDateTime) VALUES (13, 1, @p0, 'V1', 'RH', 42, @p1)", virt, Now.AddMinutes(-1))

        ' Uses /usr/bin/python3 when it exists, otherwise the python3 found on PATH.
        Dim py As String = If(File.Exists("/usr/bin/python3"), "/usr/bin/python3", "python3")
        ' -w allows uploads, -d serves Folder, and -u/-P give the same user and password as the
        ' registry's ftpUser and ftpPassword.
        Dim psi As New ProcessStartInfo(py, "-m pyftpdlib -i 127.0.0.1 -p 21 -w -d """ & Folder & """ -u aws -P aws")
        psi.UseShellExecute = False
        ' Both streams are redirected and read asynchronously so the server never stalls on a full
        ' pipe.
        psi.RedirectStandardError = True
        psi.RedirectStandardOutput = True
        m_Ftp = Process.Start(psi)
        m_Ftp.BeginErrorReadLine()
        m_Ftp.BeginOutputReadLine()
        ' Dispose waits for port 21 to close, so this check sees the server just started.
        WaitFor(Function() Port_Open(21), "the FTP server on 127.0.0.1:21")
    End Sub

    ''' <summary>
    ''' Any accepted TCP connection counts as open; a SocketException, such as a refused connection,
    ''' counts as closed.
    ''' </summary>
    Private Shared Function Port_Open(ByVal Port As Integer) As Boolean
        Try
            Using c As New TcpClient("127.0.0.1", Port)
            End Using
            Return True
        Catch ex As SocketException
            Return False
        End Try
    End Function

    ''' <summary>Runs T-SQL with @p0, @p1... written in as literals.</summary>
    Public Sub Exec(ByVal Sql As String, ByVal ParamArray Values() As Object)
        Db.Execute(Literal(Sql, Values))
    End Sub

    Public Function Query(ByVal Sql As String, ByVal ParamArray Values() As Object) As DataTable
        Return Db.Execute(Literal(Sql, Values))
    End Function

    Private Shared Function Literal(ByVal Sql As String, ByVal Values() As Object) As String
        ' Replaces from the highest index down so that, with ten or more values, @p1 is not
        ' rewritten inside @p10.
        For i As Integer = Values.Length - 1 To 0 Step -1
            Dim v As Object = Values(i), t As String
            If TypeOf v Is String Then
                t = "'" & CStr(v).Replace("'", "''") & "'"
            ElseIf TypeOf v Is Date Then
                ' Dates become yyyy-MM-dd HH:mm:ss literals; strings above get their quotes
                ' doubled, byte arrays become 0x hex.
                t = "'" & CDate(v).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "'"
            ElseIf TypeOf v Is Byte() Then
                t = "0x" & BitConverter.ToString(CType(v, Byte())).Replace("-", "")
            Else
                ' Invariant culture keeps a decimal point, so 10.5 stays 10.5 in the SQL text.
                t = Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
            End If
            Sql = Sql.Replace("@p" & i, t)
        Next
        Return Sql
    End Function

    ''' <summary>The text the collector holds in a file of its folder, or "" when it has none.</summary>
    Public Function Held(ByVal ParamArray Parts() As String) As String
        ' Parts are joined under Folder, so Held(WMO, "Products.txt") reads
        ' Folder/40754/Products.txt.
        Dim f As String = Path.Combine(Folder, Path.Combine(Parts))
        Return If(File.Exists(f), File.ReadAllText(f), "")
    End Function

    ''' <summary>A service log of today (name as the service writes it), or "".</summary>
    Public Function Log(ByVal Name As String) As String
        ' The path is Work, then a folder named by yyyyMMdd, then Name followed by the date as
        ' yyyy_MM_dd and .txt.
        Dim f As String = Path.Combine(Work, Format(Now, "yyyyMMdd"), Name & Format(Now, "yyyy_MM_dd") & ".txt")
        Return If(File.Exists(f), File.ReadAllText(f), "")
    End Function

    ''' <summary>Stops a service's own start and main timers, so none ticks on into the next test.</summary>
    Public Shared Sub Stop_Timers(ByVal Svc As Object)
        For Each name As String In {"tmrStartOperation", "tmrMainTasks"}
            ' BaseType because tests pass TestSender while the timer properties are declared on
            ' its base.
            Dim t As Timers.Timer = Svc.GetType.BaseType.GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Svc)
            t.Enabled = False
        Next
    End Sub

    ''' <summary>
    ''' Polls every 100 ms until Condition holds; after Seconds (30 by default) it throws a
    ''' TimeoutException naming What.
    ''' </summary>
    Public Shared Sub WaitFor(ByVal Condition As Func(Of Boolean), ByVal What As String, Optional ByVal Seconds As Integer = 30)
        Dim deadline As DateTime = Now.AddSeconds(Seconds)
        Do Until Condition()
            If Now > deadline Then Throw New TimeoutException("Waited in vain for " & What)
            Threading.Thread.Sleep(100)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The collector goes first, then the FTP process; the InvalidOperationException catch
        ' covers a process that is already gone.
        Dcs.Dispose()
        Try
            If Not m_Ftp.HasExited Then m_Ftp.Kill()
            m_Ftp.WaitForExit(5000)
        Catch ex As InvalidOperationException
        End Try
        ' Blocks until port 21 is free so the next test's FTP server can bind it.
        WaitFor(Function() Not Port_Open(21), "the FTP server to stop")
        Try
            ' An IOException from a file still in use does not fail teardown.
            Directory.Delete(Work, True)
        Catch ex As IOException
        End Try
    End Sub
End Class
