''' <summary>004 with OnStart and OnStop open to the tests.</summary>
Public Class TestReportSender
    Inherits AWS_Report_Sender_Service.AWSReportSenderService

    ''' <summary>
    ''' OnStart and OnStop are protected members of the service base class; these wrappers let tests
    ''' call them. Stop needs brackets because it is a keyword.
    ''' </summary>
    Public Sub Start()
        OnStart(New String() {})
    End Sub

    Public Sub [Stop]()
        OnStop()
    End Sub
End Class

''' <summary>
''' xUnit builds a new instance for each test, so every test gets its own station and service, while
''' the DbFixture is shared across the class.
''' </summary>
Public Class ReportSenderTests
    Implements IClassFixture(Of DbFixture), IDisposable

    Private ReadOnly S As Station
    Private ReadOnly Svc As TestReportSender

    Public Sub New(ByVal F As DbFixture)
        S = New Station(F.Db)
        Svc = New TestReportSender
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Timers are stopped first so that no tick runs while OnStop, the service's disposal and
        ' the station's teardown happen.
        Station.Stop_Timers(Svc)
        Svc.Stop()
        Svc.Dispose()
        S.Dispose()
    End Sub

    ''' <summary>
    ''' The counter restarts with each test instance, so IDs are unique only within a single test.
    ''' </summary>
    Private m_Count As Integer = 0

    Private Function AddReport(ByVal Type As String, ByVal Text As String) As String
        m_Count += 1
        ' The ID is the station code, a two-digit counter and the time to the hour with "00"
        ' minutes; a hundredth report would give a three-digit counter.
        Dim id As String = Station.WMO & Format(m_Count, "00") & Format(Now, "yyyyMMddHH00")
        ' BUFR types store bytes in BufrContent and the others store text in ReportContent. Every
        ' row is queued for sending and starts unsent.
        If Type.EndsWith("_BUFR") Then
            S.Exec("INSERT INTO tblReports (ReportID, WMOCode, FK_UserID, ReportTypeName, BufrContent, ReportDateTime, SendingToSwitch, SentToSwitch, Auto, ErrorContent) VALUES (@p0, 40754, 3, @p1, @p2, @p3, 1, 0, 1, 'NO Error')", id, Type, Text_Bytes(Text), Now)
        Else
            S.Exec("INSERT INTO tblReports (ReportID, WMOCode, FK_UserID, ReportTypeName, ReportContent, ReportDateTime, SendingToSwitch, SentToSwitch, Auto, ErrorContent) VALUES (@p0, 40754, 3, @p1, @p2, @p3, 1, 0, 1, 'NO Error')", id, Type, Text, Now)
        End If
        Return id
    End Function

    Private Shared Function Text_Bytes(ByVal Text As String) As Byte()
        ' Keeps the low eight bits of each character, so Chr(200) and Chr(255) each become a
        ' single byte of that value.
        Return Text.Select(Function(c) CByte(AscW(c) And 255)).ToArray
    End Function

    Private Function Sent(ByVal ReportID As String) As Boolean
        ' Expects the ID to exist; an unknown ID fails on Rows(0).
        Return CBool(S.Query("SELECT SentToSwitch FROM tblReports WHERE ReportID = @p0", ReportID).Rows(0)(0))
    End Function

    ''' <summary>What the service's 10-second start timer runs; then waits for the version list,
    ''' which goes out once the collector's time has come back.</summary>
    Private Sub Connect()
        Svc.Start()
        Svc.tmrStartOperation_Elapsed()
        ' Waits for the collector to hold a non-empty version list.
        Station.WaitFor(Function() S.Held(Station.WMO, "Versions.txt") <> "", "the version list")
    End Sub

    <Fact>
    Public Sub Sends_each_text_report_type_and_marks_it_sent_on_confirmation()
        Dim types() As String = {"METAR", "SYNOP", "SPECI", "CLIMAT", "BOUY", "MINMAX", "METARHALFHOUR"}
        Dim ids As New List(Of String)
        For Each t As String In types
            ids.Add(AddReport(t, t & " 40754 151200Z 00000KT CAVOK="))
        Next
        Connect()
        For i As Integer = 0 To types.Length - 1
            ' One tick per type, each waiting until its report is marked sent before the next
            ' tick.
            Svc.tmrMainTasks_Elapsed()
            Station.WaitFor(Function() Sent(ids(i)), types(i) & " marked sent")
        Next
        For i As Integer = 0 To types.Length - 1
            ' The collector keeps each report under REPORTS/<type>/<id>.txt with the text
            ' unchanged.
            Assert.Equal(types(i) & " 40754 151200Z 00000KT CAVOK=", S.Held(Station.WMO, "REPORTS", types(i), ids(i) & ".txt"))
        Next
        Dim msg As String = S.Held("received.txt")
        Assert.Contains("AWS REPORTS:" & vbCrLf & "Name:TEST" & vbCrLf & "WMO Code:40754" & vbCrLf, msg)
        ' The "3" matches the FK_UserID and "NO Error" the ErrorContent written by AddReport.
        Assert.Contains("ReportType:METAR" & vbCrLf & "3:" & ids(0) & ":True:METAR 40754 151200Z 00000KT CAVOK=" & vbCrLf & "ERROR  MSG:" & vbCrLf & "NO Error" & vbCrLf & "END MSG" & vbCrLf & "END" & vbCrLf, msg)
    End Sub

    <Fact>
    Public Sub Uploads_BUFR_reports_by_FTP_records_the_file_and_marks_it_sent()
        ' Includes 0, 200 and 255 to check that the upload keeps every byte; it starts with "BUFR"
        ' and ends with "7777", as a BUFR message does.
        Dim bufr As String = "BUFR" & Chr(0) & Chr(200) & "40754" & Chr(255) & "7777"
        Dim id As String = AddReport("METAR_BUFR", bufr)
        Connect()
        Svc.tick_count = 7
        Svc.tmrMainTasks_Elapsed()
        Station.WaitFor(Function() Sent(id) AndAlso S.Query("SELECT * FROM tblSendAndReceiveLogs").Rows.Count > 0, "the BUFR report marked sent and its file recorded")
        Assert.Equal(Text_Bytes(bufr), File.ReadAllBytes(Path.Combine(S.Folder, "LOGS", id & ".BUFR")))
        ' For a BUFR report the collector holds the FTP path of the uploaded file rather than its
        ' contents.
        Assert.Equal("ftp://127.0.0.1/LOGS/" & id & ".BUFR", S.Held(Station.WMO, "REPORTS", "METAR_BUFR", id & ".txt"))
        Dim f As DataTable = S.Query("SELECT FileType, FileNameAndAddress, HasSentToSwitch, FileSize FROM tblSendAndReceiveLogs")
        Assert.Equal(1, f.Rows.Count)
        Assert.Equal("BUFR", f.Rows(0)("FileType"))
        Assert.Equal(S.LocalLogs & id & ".BUFR", f.Rows(0)("FileNameAndAddress"))
        Assert.True(CBool(f.Rows(0)("HasSentToSwitch")))
        ' One byte per character, so the file size equals the string length.
        Assert.Equal(CLng(bufr.Length), CLng(f.Rows(0)("FileSize")))
    End Sub

    <Fact>
    Public Sub Sends_miscellaneous_reports_and_marks_them_sent()
        S.Exec("INSERT INTO tblMiscellaneous (WMOCode, FK_UserID, ReportTypeName, MiscellaneousContent, MiscellaneousDateTime, SendingToSwitch, SentToSwitch) VALUES (40754, 2, 'WARNING', 'STORM EXPECTED', @p0, 1, 0)", Now)
        ' MAX picks the row just inserted, as it has the highest ID.
        Dim id As Long = S.Query("SELECT MAX(MiscellaneousID) FROM tblMiscellaneous").Rows(0)(0)
        Connect()
        Svc.tick_count = 13
        Svc.tmrMainTasks_Elapsed()
        Station.WaitFor(Function() CBool(S.Query("SELECT SentToSwitch FROM tblMiscellaneous WHERE MiscellaneousID = @p0", id).Rows(0)(0)), "the miscellaneous report marked sent")
        Assert.Equal("STORM EXPECTED", S.Held(Station.WMO, "REPORTS", "WARNING", id & ".txt"))
        ' Miscellaneous reports go out under the name MISC, where the reports in the first test
        ' use TEST.
        Assert.Contains("Name:MISC" & vbCrLf, S.Held("received.txt"))
    End Sub

    <Fact>
    Public Sub Takes_the_collectors_time_and_sends_the_version_list_without_setting_the_clock()
        Connect()
        Assert.Contains("AWS_Report_Sender_Service.exe|15.0114.02;", S.Held(Station.WMO, "Versions.txt"))
        Dim log As String = S.Log("AWS_Report_Sender_Service_")
        ' The collector's time is logged, but the absence of the sync line shows the clock was
        ' left unchanged.
        Assert.Contains("Date/Time:" & Format(Now, "yyyy/MM/dd"), log)
        Assert.DoesNotContain("Synch Date&Time OK", log)
    End Sub

    <Fact>
    Public Sub Leaves_the_clock_alone_when_the_collectors_time_is_its_own_on_a_thread_of_another_culture()
        ' Gives the sent time, which has seconds precision, half a second of margin before the
        ' clock moves to the next second.
        Station.WaitFor(Function() Now.Millisecond < 500, "the start of a second")
        ' The time is written with the invariant culture and handled on a de-DE thread. There "/"
        ' in a custom format means ".", so reading it with the thread's culture would not match.
        Dim t As New Threading.Thread(Sub() Svc.DCS_Command_Response_Arrival("DateTime=" & Now.ToString("yyyy/MM/dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & vbCrLf))
        t.CurrentCulture = New Globalization.CultureInfo("de-DE")
        t.Start()
        t.Join()
        Dim log As String = S.Log("AWS_Report_Sender_Service_")
        Assert.Contains("Date/Time:", log)
        Assert.DoesNotContain("Synch Date&Time", log)
    End Sub

    <Fact>
    Public Sub A_refused_report_stays_unsent_and_one_the_collector_holds_is_marked_sent()
        ' A report of only spaces is expected to be refused, whereas the other one already has a
        ' matching file at the collector.
        Dim refused As String = AddReport("METAR", "   ")
        Dim held As String = AddReport("METAR", "METAR 40754 151230Z 27005KT CAVOK=")
        Directory.CreateDirectory(Path.Combine(S.Folder, Station.WMO, "REPORTS", "METAR"))
        File.WriteAllText(Path.Combine(S.Folder, Station.WMO, "REPORTS", "METAR", held & ".txt"), "METAR 40754 151230Z 27005KT CAVOK=")
        Connect()
        Svc.tmrMainTasks_Elapsed()
        Station.WaitFor(Function() Sent(held), "the held report marked sent")
        ' Checked once the held report is marked sent, by which time the refused one has had the
        ' same tick.
        Assert.False(Sent(refused))
    End Sub

    <Fact>
    Public Sub After_the_collector_drops_the_connection_the_next_tick_reconnects_and_sends()
        Connect()
        S.Dcs.DropClients()
        Station.WaitFor(Function() S.Log("AWS_Report_Sender_Service_").Contains("Client has been Disconnected."), "the drop to be seen")
        ' The service's connection flag must already show the drop before the next tick.
        Assert.False(Svc.DCS.IsConnect_to_DCS)
        Dim id As String = AddReport("METAR", "METAR 40754 151300Z 09010KT 9999 FEW030 12/03 Q1018=")
        Svc.tmrMainTasks_Elapsed()
        ' The first tick after the drop only reconnects; the report stays unsent until a second
        ' tick with tick_count reset.
        Assert.True(Svc.DCS.IsConnect_to_DCS)
        Assert.False(Sent(id))
        Svc.tick_count = 0
        Svc.tmrMainTasks_Elapsed()
        Station.WaitFor(Function() Sent(id), "the report sent after reconnecting")
    End Sub

    <Fact>
    Public Sub A_reply_is_read_once_its_END_line_is_in_and_counts_new_and_duplicate_confirmations()
        Dim p As New AWS_Report_Sender_Service.clsDCSProtocol
        Dim got As New List(Of String)
        ' The handler collects IDs across every arrival call.
        AddHandler p.DCS_Reports_Received, Sub(ids, kind) got.AddRange(ids)
        ' This chunk stops in the middle of a keyword; no event may fire until an END line has
        ' arrived.
        p.Client_OnDataArrival("AWS REPORTS:" & vbCrLf & "AWS REPORTS=12" & vbCrLf & "AWS REPO")
        Assert.Empty(got)
        p.Client_OnDataArrival("RTS DUP=13" & vbCrLf & "AWS REPORTS ERROR=14" & vbCrLf & "END" & vbCrLf)
        ' The joined text is read as "AWS REPORTS DUP=13". New (12) and duplicate (13)
        ' confirmations are reported, while the ERROR line (14) is not.
        Assert.Equal({"12", "13"}, got)
        Assert.Equal(AWS_Report_Sender_Service.clsDCSProtocol.CONF_TYPE.Report, p.Confirmation_Type)
    End Sub
End Class
