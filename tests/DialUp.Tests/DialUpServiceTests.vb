''' <summary>
''' One database stand-in and one registry setting for every test here: the service builds its
''' database layer once, from the registry, the first time it is used.
''' </summary>
Public Class DialUpFixture
    Implements IDisposable

    Public ReadOnly Db As SqlStandIn
    ''' <summary>
    ''' A fresh folder under the temp path, named with a GUID. The phone book, the Shutdown script,
    ''' the call record and the service's day logs all go under it.
    ''' </summary>
    Public ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "dialup_" & Guid.NewGuid().ToString("N"))
    Public ReadOnly PhoneBook As String = Path.Combine(Work, "rasphone.pbk")
    Public ReadOnly ShutdownCalls As String = Path.Combine(Work, "shutdown-calls.txt")

    Public Sub New()
        Directory.CreateDirectory(Work)
        Db = SqlStandIn.Start()
        ' This key must be set before any TestService runs its start-up handler, since that is
        ' when the database layer is built from the registry.
        TestRegistry.SetConfig("ICSDBConnectionString", Db.ConnectionString)
        TestRegistry.SetConfig("ServerIP", "127.0.0.1")
        TestRegistry.SetConfig("PhoneNum", "02155512")
        TestRegistry.SetConfig("cboDevices", "Standard Modem")
        TestRegistry.SetConfig("ftpUser", "aws")
        TestRegistry.SetConfig("ftpPassword", "secret")
        ' The trailing slash matters: the service appends its day folder and file name to this
        ' path, and Log() reads the result back from Work.
        TestRegistry.SetConfig("LoggingPath", Work & "/")
        ' The phone book is moved into Work through RAS_PHONEBOOK, so the dial test can read the
        ' entry the service writes.
        Environment.SetEnvironmentVariable("RAS_PHONEBOOK", PhoneBook)
        ' A "Shutdown" that only notes its arguments comes first on PATH: the reboot is never run.
        Dim bin As String = Path.Combine(Work, "bin")
        Directory.CreateDirectory(bin)
        ' The script appends all of its arguments as one line per call.
        ' DialTimeout_AsksForRebootOnlyOncePerDay counts these lines to see how many reboots were
        ' requested.
        File.WriteAllText(Path.Combine(bin, "Shutdown"), "#!/bin/sh" & vbLf & "echo ""$@"" >> '" & ShutdownCalls & "'" & vbLf)
        ' Without the execute bit, the lookup on PATH would not run the script.
        Process.Start("chmod", "+x " & Path.Combine(bin, "Shutdown")).WaitForExit()
        ' bin is put in front of PATH so this script is found before any system Shutdown.
        Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))

        ' db/ ships the communication types LAN (1) and DialUp (2) and the station type Synoptic (1).
        For Each s As String In {"40754, 'Tehran', 2", "40755, 'Karaj', 1", "40756, 'Qazvin', 2"}
            ' s supplies WMOCODE, StationName and FK_TypeOfCommunicationID. So 40754 and 40756 are
            ' DialUp stations and 40755 is a LAN station; the other columns are the same for all
            ' three.
            Db.Execute("INSERT INTO tblStations (WMOCODE, StationName, FK_TypeOfCommunicationID, FK_StationTypeID, IKAOCode, GPSLongitude, GPSLatitude, GPSHeight) VALUES (" & s & ", 1, 'OIII', '51.31', '35.68', 1191)")
        Next
    End Sub

    ''' <summary>
    ''' The path is built from Now at the moment of the call: Work/yyyyMMdd/AWS_DialUp_Service
    ''' yyyy_MM_dd.txt, the layout LoggingPath leads the service to use.
    ''' </summary>
    Public Function Log() As String
        Return File.ReadAllText(Path.Combine(Work, Format(Now, "yyyyMMdd"), "AWS_DialUp_Service" & Format(Now, "yyyy_MM_dd") & ".txt"))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Dispose()
    End Sub
End Class

''' <summary>The service with its OnStart open to the tests.</summary>
Public Class TestService
    Inherits Global.AWS_DialUp_Service.AWS_DialUp_Service

    Public Sub Start()
        OnStart(New String() {})
    End Sub
End Class

''' <summary>
''' xUnit shares one DialUpFixture, and so one database, across every test in this class, but
''' creates a new instance and a new TestService for each test. Reports added by earlier tests
''' therefore stay in tblReports.
''' </summary>
Public Class DialUpServiceTests
    Implements IClassFixture(Of DialUpFixture), IDisposable

    Private ReadOnly F As DialUpFixture
    Private ReadOnly Svc As New TestService

    Public Sub New(ByVal Fixture As DialUpFixture)
        F = Fixture
        ' Reset for every test, because StartOperation_LanStation_PollsOnlyWhenRegistrySaysDialUp
        ' sets DialUp to True.
        TestRegistry.SetConfig("DialUp", "False")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' All three timers are stopped so that a service from a finished test cannot tick while
        ' later tests run.
        Svc.tmrstartOperation.Enabled = False
        Svc.tmrDialUp.Enabled = False
        Svc.tmrWait2minutes.Enabled = False
    End Sub

    ''' <summary>The service's own start-up handler (what its 10-second timer runs) for one station.</summary>
    Private Sub LoadStation(ByVal WMOCode As String)
        ' WMOCode is written first because the start-up handler takes the station from the
        ' registry.
        TestRegistry.SetConfig("WMOCode", WMOCode)
        ' The handler is private, so it is found by reflection and called with a null sender, as a
        ' timer tick would call it.
        GetType(Global.AWS_DialUp_Service.AWS_DialUp_Service).GetMethod("tmrstartOperation_Tick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Svc, {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The report time is the database's GETDATE() minus MinutesAgo. ReportID takes the first 20
    ''' hex characters of a new GUID. Sending defaults to 1, meaning flagged for sending.
    ''' </summary>
    Private Sub AddReport(ByVal WMOCode As Integer, ByVal MinutesAgo As Integer, ByVal Sent As Integer, Optional ByVal Sending As Integer = 1)
        F.Db.Execute("INSERT INTO tblReports (ReportID, WMOCode, ReportTypeName, ReportContent, ReportDateTime, SendingToSwitch, SentToSwitch) VALUES ('" & Guid.NewGuid().ToString("N").Substring(0, 20) & "', " & WMOCode & ", 'METAR', 'METAR OIII', DATEADD(minute, -" & MinutesAgo & ", GETDATE()), " & Sending & ", " & Sent & ")")
    End Sub

    <Fact>
    Public Sub OnStart_StampsVersionAndArmsStartTimer()
        ' The list holds "name:version" entries separated by "|". The service's own entry, 93.1,
        ' must be replaced by 94.0401.1, and the main service's entry must be kept as it is.
        TestRegistry.SetConfig("UpdateCheckListReg", "AWS_Main_Service.exe:16.0709.07|AWS_DialUp_Service.exe:93.1")
        Svc.Start()
        Assert.Equal("AWS_Main_Service.exe:16.0709.07|AWS_DialUp_Service.exe:94.0401.1", TestRegistry.GetConfig("UpdateCheckListReg"))
        Assert.True(Svc.tmrstartOperation.Enabled)
        ' 10000 ms is the 10-second delay before the start-up handler runs.
        Assert.Equal(10000.0, Svc.tmrstartOperation.Interval)
    End Sub

    <Fact>
    Public Sub OnStart_AddsItsVersionToAListWithoutIt()
        ' When the list has no entry for this service, "|AWS_DialUp_Service.exe:94.0401.1" must be
        ' appended to it.
        TestRegistry.SetConfig("UpdateCheckListReg", "AWS_Main_Service.exe:16.0709.07")
        Svc.Start()
        Assert.Equal("AWS_Main_Service.exe:16.0709.07|AWS_DialUp_Service.exe:94.0401.1", TestRegistry.GetConfig("UpdateCheckListReg"))
    End Sub

    <Fact>
    Public Sub StartOperation_DialUpStation_PollsEvery20Seconds()
        LoadStation("40754")
        Assert.True(Svc.tmrDialUp.Enabled)
        Assert.Equal(20000.0, Svc.tmrDialUp.Interval)
    End Sub

    <Fact>
    Public Sub StartOperation_LanStation_PollsOnlyWhenRegistrySaysDialUp()
        ' 40755 is a LAN station, so polling stays off until the DialUp key is True. The second
        ' load rereads the key and turns polling on.
        LoadStation("40755")
        Assert.False(Svc.tmrDialUp.Enabled)
        TestRegistry.SetConfig("DialUp", "True")
        LoadStation("40755")
        Assert.True(Svc.tmrDialUp.Enabled)
    End Sub

    <Fact>
    Public Sub WaitingReport_CreatesEntry_WritesBatchFiles_AndSeesLinkUp()
        ' Station 40754, 5 minutes old, unsent and flagged for sending: a report waiting to go
        ' out.
        AddReport(40754, 5, 0)
        LoadStation("40754")
        Dim connected As New Threading.ManualResetEvent(False)
        ' The handler is added before the tick so a Connected event raised soon after dialing is
        ' not missed.
        AddHandler Svc.dun.Connected, Sub(s, e) connected.Set()

        Svc.tmrDialUp_Tick(Nothing, EventArgs.Empty)

        ' Finding a waiting report stops the 20-second poll while the line is in use.
        Assert.False(Svc.tmrDialUp.Enabled)
        Dim book As String = File.ReadAllText(F.PhoneBook)
        Assert.Contains("[AWS_DialUp]", book)
        Assert.Contains("Device=Standard Modem", book)
        Assert.Contains("PhoneNumber=02155512", book)
        ' DUN-Dial.bat and DUN-Disc.bat are written beside the service assembly, not into Work.
        Dim dir As String = Path.GetDirectoryName(GetType(Global.AWS_DialUp_Service.AWS_DialUp_Service).Assembly.Location)
        Assert.Contains("rasdial ""AWS_DialUp"" ""aws"" ""secret"" >> ", File.ReadAllText(Path.Combine(dir, "DUN-Dial.bat")))
        Assert.Contains("rasdial ""AWS_DialUp"" /DISCONNECT >> ", File.ReadAllText(Path.Combine(dir, "DUN-Disc.bat")))
        ' ServerIP (127.0.0.1) answers the ping 10 s after dialing: the link is up, the senders'
        ' start fails on Mono inside the service's own Try, and the line is held for two minutes.
        Assert.True(connected.WaitOne(30000))
        ' 120000 ms is the two minutes the line is held.
        Assert.True(Svc.tmrWait2minutes.Enabled)
        Assert.Equal(120000.0, Svc.tmrWait2minutes.Interval)
    End Sub

    <Fact>
    Public Sub OnlyUnsentReportsOfTheStationFromTheLastHourWait()
        ' A report 70 minutes old is outside the hour, the 5-minute one is already sent, and the
        ' third belongs to another station. The tick therefore finds nothing for 40756 and polling
        ' stays on.
        AddReport(40756, 70, 0)
        AddReport(40756, 5, 1)
        AddReport(40755, 5, 0)
        LoadStation("40756")

        Svc.tmrDialUp_Tick(Nothing, EventArgs.Empty)
        Assert.True(Svc.tmrDialUp.Enabled)

        ' A 50-minute-old unsent report is inside the hour. The stored procedure, called directly,
        ' must then return exactly one row.
        AddReport(40756, 50, 0)
        Dim waiting As New DataTable
        Call New clsDataBase(F.Db.ConnectionString).usp_tblReports_Select_TOP_1LastHour(waiting)
        Assert.Equal(1, waiting.Rows.Count)
    End Sub

    <Fact>
    Public Sub AReportNotFlaggedForSendingLeavesTheServiceIdle()
        ' Reports left by earlier tests on the shared database are removed, so the only report is
        ' this unflagged one.
        F.Db.Execute("DELETE FROM tblReports")
        AddReport(40754, 5, 0, Sending:=0)
        LoadStation("40754")
        Svc.tmrDialUp_Tick(Nothing, EventArgs.Empty)
        Assert.True(Svc.tmrDialUp.Enabled)
    End Sub

    <Fact>
    Public Sub AfterTwoMinutes_HangsUpAndPollsAgain()
        ' The timers are put in the state they have while a line is held. The tick must then turn
        ' the hold timer off and the poll back on.
        Svc.tmrDialUp.Interval = 20000
        Svc.tmrWait2minutes.Enabled = True
        Svc.tmrWait2minutes_Tick(Nothing, EventArgs.Empty)
        Assert.False(Svc.tmrWait2minutes.Enabled)
        Assert.True(Svc.tmrDialUp.Enabled)
        ' ServerIP still answers, so it runs the hang-up script (which Mono cannot run).
        Assert.Contains("Disconnect in clsDUN127.0.0.1", F.Log())
    End Sub

    <Fact>
    Public Sub DialTimeout_AsksForRebootOnlyOncePerDay()
        Svc.tmrDialUp.Interval = 20000
        ' A last-restart date of yesterday lets the first dial timeout today request a reboot. The
        ' second call finds today's date already stored and must not request another.
        TestRegistry.SetConfig("restart", Now.AddDays(-1).ToString("yyyy/MM/dd"))
        File.Delete(F.ShutdownCalls)
        Svc.DUN_DialingTimedOut()
        Svc.DUN_DialingTimedOut()
        ' Gives the Shutdown script time to append its line before the file is read.
        Threading.Thread.Sleep(1000)
        Assert.Equal(Now.ToString("yyyy/MM/dd"), TestRegistry.GetConfig("restart"))
        ' A single line "-r -t 5" shows that exactly one reboot was requested by the two timeouts.
        Assert.Equal({"-r -t 5"}, File.ReadAllLines(F.ShutdownCalls))
        Assert.True(Svc.tmrDialUp.Enabled)
    End Sub
End Class
