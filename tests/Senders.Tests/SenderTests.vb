''' <summary>005 with OnStart and OnStop open to the tests.</summary>
Public Class TestSender
    Inherits AWS_Sender_Service.AWSSenderService

    ''' <summary>
    ''' Passes an empty argument array, so the start-up path runs as it would with no start
    ''' parameters.
    ''' </summary>
    Public Sub Start()
        OnStart(New String() {})
    End Sub

    ''' <summary>
    ''' The brackets are needed because Stop is a Visual Basic keyword; the method only forwards to
    ''' OnStop.
    ''' </summary>
    Public Sub [Stop]()
        OnStop()
    End Sub
End Class

''' <summary>
''' xUnit builds this class once per test, so each test gets a fresh Station (emptied tables, new
''' collector, new FTP server) and a fresh service, while DbFixture's database process is shared by
''' all tests of the class.
''' </summary>
Public Class SenderTests
    Implements IClassFixture(Of DbFixture), IDisposable

    ''' <summary>
    ''' The per-test Station; its Held and Log helpers read what the collector received and what the
    ''' service logged.
    ''' </summary>
    Private ReadOnly S As Station
    Private ReadOnly Svc As TestSender

    Public Sub New(ByVal F As DbFixture)
        S = New Station(F.Db)
        Svc = New TestSender
    End Sub

    ''' <summary>
    ''' Timers are stopped before OnStop so no tick runs into teardown or into the next test; the
    ''' Station goes last because disposing it shuts down the collector and FTP server the service
    ''' was using.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Station.Stop_Timers(Svc)
        Svc.Stop()
        Svc.Dispose()
        S.Dispose()
    End Sub

    ''' <summary>OnStart, then what its 10-second start timer runs; waits for the collector's time.</summary>
    Private Sub Connect()
        Svc.Start()
        ' Calls the start timer's handler directly instead of waiting for the timer to fire.
        Svc.tmrStartOperation_Elapsed()
        ' Every later step of a test assumes the service has already logged the collector's
        ' Date/Time reply.
        Station.WaitFor(Function() S.Log("AWS_Sender_Service_").Contains("Date/Time:"), "the collector's time")
    End Sub

    <Fact>
    Public Sub Sends_the_live_channel_values_each_tick()
        Connect()
        ' Runs one main-task cycle by hand; the one-hour interval Station configures keeps the
        ' real timer from ticking during the test.
        Svc.tmrMainTasks_Elapsed()
        Station.WaitFor(Function() S.Log("AWS_Sender_Service_").Contains("DCS_Channel_Value_Response_Arrival"), "the collector's OK")
        ' Station sets each channel's LastValueUpdatedDateTime to one minute before now, so the
        ' expected date is taken at the same offset.
        Dim at As String = Format(Now.AddMinutes(-1), "yyyy/MM/dd")
        Dim held As String = S.Held(Station.WMO, "ChannelValues.txt")
        ' Each channel value is written as alias:value:date; CH1 was seeded with alias TT and
        ' value 12.5, CH2 with TD and 3.25.
        Assert.Contains("TT:12.5:" & at, held)
        Assert.Contains("TD:3.25:" & at, held)
        ' The header starts with the StationName and WMOCode values Station writes to the
        ' registry.
        Assert.StartsWith("Name:TEST" & vbCrLf & "WMO Code:40754" & vbCrLf, held)
        ' received.txt is read from the root of the collector's folder, not from the WMO
        ' subfolder.
        Assert.Contains("GET DateTime" & vbCrLf & "END" & vbCrLf, S.Held("received.txt"))
    End Sub

    <Fact>
    Public Sub Leaves_the_clock_alone_when_the_collectors_time_is_its_own()
        Svc.Start()
        ' Starts early in a second so the whole-second time sent below still matches the local
        ' clock when the service handles it.
        Station.WaitFor(Function() Now.Millisecond < 500, "the start of a second")
        ' Feeds the DateTime reply straight into the response handler with no collector
        ' round-trip; the invariant culture keeps the slashes and colons in the format literal.
        Svc.DCS_Command_Response_Arrival("DateTime=" & Now.ToString("yyyy/MM/dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & vbCrLf)
        Dim log As String = S.Log("AWS_Sender_Service_")
        Assert.Contains("Date/Time:", log)
        Assert.DoesNotContain("Synch Date&Time", log)
    End Sub

    <Fact>
    Public Sub After_a_failed_sensor_query_only_the_start_timer_runs()
        Svc.Start()
        ' With both timers disabled here, a timer found enabled afterwards was enabled by the
        ' failing main-task cycle.
        Station.Stop_Timers(Svc)
        ' Loopback port 1 with a 2-second connect timeout, so the sensor query fails quickly.
        Svc.DatabaseLayer = New AWS_Report_Sender_Service.clsDataBase("Data Source=127.0.0.1,1;Initial Catalog=ICSDB;User ID=sa;Password=sa;Connect Timeout=2")
        Svc.tmrMainTasks_Elapsed()
        ' The timer properties are non-public and declared on AWSSenderService, not on TestSender,
        ' so reflection looks them up on the base type.
        Dim timer As Func(Of String, Boolean) = Function(name) CType(GetType(AWS_Sender_Service.AWSSenderService).GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Svc), Timers.Timer).Enabled
        Assert.True(timer("tmrStartOperation"))
        Assert.False(timer("tmrMainTasks"))
    End Sub

    <Fact>
    Public Sub Writes_uploads_and_records_a_back_fill_log_for_the_collectors_last_sample_time()
        ' Two sample times on yesterday's date, 01:00 and 02:00; t2 is the latest.
        Dim t1 As Date = Now.Date.AddDays(-1).AddHours(1), t2 As Date = Now.Date.AddDays(-1).AddHours(2)
        ' Rows are (join ID, value, time): 11 and 12 are the TT and TD channels from Station, 13
        ' is the VIRTUAL RH channel, which gets a value only at t1.
        For Each row As Object() In {({11, 10.5, t1}), ({12, 1.5, t1}), ({13, 50, t1}), ({11, 11.5, t2}), ({12, 2.5, t2})}
            S.Exec("INSERT INTO tblSamplings (WMOCode, Fk_JoinSensorType_LoggerModuleID, Value, SampleDateTime) VALUES (40754, @p0, @p1, @p2)", row(0), row(1), row(2))
        Next
        ' One complete daily row for yesterday; its Is_Sent flag is what the test waits on below.
        S.Exec("INSERT INTO tblDaily (WMOCode, DateTimeMilady, AirTemperatureMax, AirTemperatureMin, ISComplete) VALUES (40754, @p0, 14.5, 2.5, 1)", Now.Date.AddDays(-1))
        ' Station writes False for every test; this one needs synchronising on before Connect.
        TestRegistry.SetConfig("SYNCH_DCS", "True")
        Connect()
        Svc.tmrMainTasks_Elapsed()
        ' Two cycles run before the wait, which allows 60 seconds instead of the default 30.
        Svc.tmrMainTasks_Elapsed()
        Station.WaitFor(Function() CBool(S.Query("SELECT Is_Sent FROM tblDaily").Rows(0)(0)), "the daily row marked sent", 60)
        ' Uploaded logs are named after the WMO code; exactly one must reach the collector's LOGS
        ' folder, the ftpAliasName Station configures.
        Dim logs() As String = Directory.GetFiles(Path.Combine(S.Folder, "LOGS"), Station.WMO & "_*.log")
        Assert.Single(logs)
        Dim lines() As String = File.ReadAllLines(logs(0))
        ' The header row is fixed-width: the TT column name sits in characters 50 to 74 and TD
        ' starts at character 75.
        Assert.Equal("TT", lines(1).Substring(50, 25).Trim)
        Assert.Equal("TD", lines(1).Substring(75).Trim)
        ' The fourth line is the t2 row: date, 15 spaces, time, 17 spaces, TT value 11.5, 21
        ' spaces, TD value 2.5; the exact padding is checked.
        Assert.Equal(Format(t2, "yyyy/MM/dd") & Space(15) & "02:00:00" & Space(17) & "11.5" & Space(21) & "2.5", lines(3).TrimEnd)
        ' Daily rows use other spacing: date, 10 spaces, 00:00:00, 12 spaces, then
        ' AirTemperatureMax 14.5.
        Assert.Contains(lines, Function(l) l.StartsWith(Format(Now.Date.AddDays(-1), "yyyy/MM/dd") & Space(10) & "00:00:00" & Space(12) & "14.5"))
        Dim f As DataTable = S.Query("SELECT FileType, HasSentToSwitch, FileNameAndAddress FROM tblSendAndReceiveLogs")
        Assert.Equal("LOGS", f.Rows(0)("FileType"))
        Assert.True(CBool(f.Rows(0)("HasSentToSwitch")))
        ' Station's LocalLogs ends with '/', so the expected path is that folder and the file name
        ' joined by plain concatenation.
        Assert.Equal(S.LocalLogs & Path.GetFileName(logs(0)), f.Rows(0)("FileNameAndAddress"))
        ' The first 19 characters of the last non-blank line of Samples.txt, yyyy/MM/dd HH:mm:ss,
        ' must equal t2.
        Assert.Equal(Format(t2, "yyyy/MM/dd") & " 02:00:00", S.Held(Station.WMO, "Samples.txt").Split(CChar(vbLf)).Last(Function(l) l.Trim <> "").Substring(0, 19))
    End Sub

    <Fact>
    Public Sub Fetches_new_products_into_NEWPRODUCTSPATH_and_tells_the_collector()
        ' The product goes into the PRODUCTS folder under the directory the FTP server serves.
        File.WriteAllText(Path.Combine(S.Folder, "PRODUCTS", "forecast.txt"), "TOMORROW: SUNNY")
        TestRegistry.SetConfig("SYNCH_DCS", "True")
        Connect()
        Svc.tmrMainTasks_Elapsed()
        Station.WaitFor(Function() S.Held(Station.WMO, "Products.txt") <> "", "the collector told of the product")
        ' The product is copied into NEWPRODUCTSPATH under its own name.
        Assert.Equal("TOMORROW: SUNNY", File.ReadAllText(S.Products & "forecast.txt"))
        ' The notice is a forward-slash path relative to the collector's folder, ending with CRLF.
        Assert.Equal("PRODUCTS/forecast.txt" & vbCrLf, S.Held(Station.WMO, "Products.txt"))
    End Sub

    <Fact>
    Public Sub A_refused_back_fill_log_leaves_the_dailies_unsent_and_a_confirmed_one_marks_them_sent()
        S.Exec("INSERT INTO tblDaily (WMOCode, DateTimeMilady, AirTemperatureMax, ISComplete) VALUES (40754, @p0, 14.5, 1)", Now.Date.AddDays(-1))
        Svc.Start()
        ' Feeds an ERROR reply straight into the data-arrival handler; the service logs file name
        ' and status, and the daily row stays unsent.
        Svc.DCS.Client_OnDataArrival("Memory Logs=ERROR" & vbCrLf & "File:40754_x.log:0" & vbCrLf & "END" & vbCrLf)
        Assert.Contains("40754_x.log:ERROR", S.Log("AWS_Sender_Service_"))
        Assert.False(CBool(S.Query("SELECT Is_Sent FROM tblDaily").Rows(0)(0)))
        ' An OK reply with size 120 and a LastDailyDateTime equal to the daily row's date; after
        ' it the row is marked sent.
        Svc.DCS.Client_OnDataArrival("Memory Logs=OK" & vbCrLf & "File:40754_x.log:120" & vbCrLf & "LastDailyDateTime=" & Format(Now.Date.AddDays(-1), "yyyy/MM/dd HH:mm:ss") & vbCrLf & "END" & vbCrLf)
        Assert.Contains("Received File Size=120", S.Log("AWS_Sender_Service_"))
        Assert.True(CBool(S.Query("SELECT Is_Sent FROM tblDaily").Rows(0)(0)))
    End Sub
End Class
