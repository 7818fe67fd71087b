''' <summary>Station ▸ import (frmInsertProvince): station list from the update service, provinces from Province.txt.</summary>
<Collection("session")>
Public Class ProvinceImportTests
    ''' <summary>
    ''' The fixture is created once for the "session" collection and shared by every test class in
    ''' it. Rows written to its database stay visible to later tests.
    ''' </summary>
    Private ReadOnly F As SessionFixture

    ''' <summary>
    ''' xUnit passes in the single fixture instance that belongs to the "session" collection.
    ''' </summary>
    Public Sub New(ByVal fixture As SessionFixture)
        F = fixture
    End Sub

    ''' <summary>Starts the update-service stand-in on a free loopback port, serving the folder.</summary>
    Private Shared Function StartUpdateServer(ByVal folder As String, ByRef port As Integer) As Process
        ' Binding to port 0 lets the OS choose a free port. The port number is read and the
        ' listener is stopped so that the server process can bind to it.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        port = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Dim exe As String = Path.Combine(RepoRoot(), "stubs", "UpdateServer", "bin", "Debug", "net48", "UpdateServer.exe")
        ' The server executable runs under mono with the served folder and the port as arguments.
        ' Both paths are quoted so that spaces in them survive.
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ """ & folder & """ " & port)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Dim p As Process = Process.Start(psi)
        ' Polls for up to 30 seconds. Each refused connect sleeps 100 ms and retries, and once the
        ' deadline passes the last SocketException is rethrown. The first connect that succeeds
        ' shows the server is listening.
        Dim until As DateTime = Now.AddSeconds(30)
        Do
            Try
                Using c As New Net.Sockets.TcpClient()
                    c.Connect(Net.IPAddress.Loopback, port)
                End Using
                Exit Do
            Catch ex As Net.Sockets.SocketException
                If Now > until Then Throw
                Threading.Thread.Sleep(100)
            End Try
        Loop
        ' The caller owns the returned process and must end it, as the test's Finally does.
        Return p
    End Function

    <Fact>
    Public Sub StationListIsDownloadedAndImportedWithTheProvinces()
        ' Each stations.txt record is pipe-separated. The asserts below find the WMO code in the
        ' first field, the station name in the third and the height in the fifth, so Mashhad
        ' (40745) gets height 999.
        Dim folder As String = Path.Combine(F.Dir, "updates")
        Directory.CreateDirectory(folder)
        File.WriteAllLines(Path.Combine(folder, "stations.txt"), {"40706|OITT|Tabriz|OITT|1361|46.28|38.08|1", "40745|OIMM|Mashhad|OIMM|999|59.63|36.27|1"})
        Dim port As Integer
        Dim server As Process = StartUpdateServer(folder, port)
        Try
            ' ServiceLink points the program's download at the local server on the chosen port.
            SetConfig("ServiceLink", "http://127.0.0.1:" & port & "/WebService.asmx/Stations")
            Dim errors As New List(Of Exception)
            ' Open raises the main-window handler, runs the lambda on frmWMOCode once it appears,
            ' and returns the message-box texts captured meanwhile.
            Dim texts As List(Of String) = Open("mnuSubStation_Click", "frmWMOCode",
                Sub(frm)
                    ' Button2_Click opens frmInsertProvince. It is then fetched as the program's
                    ' default instance, because that is the instance the program's own code uses.
                    Raise(frm, "Button2_Click")
                    Pump()
                    Dim import As Form = DefaultForm("frmInsertProvince")
                    Try
                        ' Button1_Click downloads the list to Station-List.xml beside the program
                        ' assembly. Finding Tabriz in that file proves the server's records
                        ' arrived.
                        Raise(import, "Button1_Click")
                        Dim saved As String = Path.Combine(Path.GetDirectoryName(GetType(frmLogIn).Assembly.Location), "Station-List.xml")
                        Assert.Contains("Tabriz", File.ReadAllText(saved))
                        ' The file chooser opens on the downloaded list; it is taken as it stands.
                        Ctl(Of OpenFileDialog)(import, "OpenFileDialog1").FileName = saved
                        ' btnDione_Click starts the import. The loop pumps messages so the form
                        ' can progress, until 40745 appears in tblStations or 60 s pass. The extra
                        ' 2 s gives the rest of the import time to finish.
                        Raise(import, "btnDione_Click")
                        Dim until As DateTime = Now.AddSeconds(60)
                        Do Until F.Db.Execute("SELECT StationID FROM tblStations WHERE WMOCODE = 40745").Rows.Count > 0 OrElse Now > until
                            Pump(200)
                        Loop
                        Pump(2000)
                    Catch ex As Exception
                        errors.Add(ex)
                    End Try
                    import.Close()
                End Sub, setup:=Sub(d) d.On("DialogForm", Sub(dlg) dlg.DialogResult = DialogResult.OK))
            If errors.Count > 0 Then Throw errors(0)
            Assert.Contains("Download Station File Finish.", texts)
            ' Exactly 31 province rows with IDs up to 31 must exist after the import. Mashhad's
            ' region must lead to Razavi Khorasan and Tabriz's to East Azerbaijan, which ties each
            ' station to its province.
            Assert.Equal(31, F.Db.Execute("SELECT ProvinceID FROM tblProvinces WHERE ProvinceID <= 31").Rows.Count)
            Assert.Equal("OIMM", F.Db.Execute("SELECT ProvinceCode FROM tblProvinces WHERE ProvinceID = 11").Rows(0)(0))
            Dim st As DataTable = F.Db.Execute("SELECT s.StationName, s.IKAOCode, s.GPSHeight, p.ProvinceName FROM tblStations s " &
                                               "JOIN tblRegions r ON r.RegionID = s.FK_RegionID JOIN tblProvinces p ON p.ProvinceID = r.FK_ProvinceID WHERE s.WMOCODE = 40745")
            Assert.Equal("Mashhad", st.Rows(0)("StationName"))
            Assert.Equal("Razavi Khorasan", st.Rows(0)("ProvinceName"))
            Assert.Equal(999.0, CDbl(st.Rows(0)("GPSHeight")))
            Assert.Equal("East Azerbaijan", F.Db.Execute("SELECT p.ProvinceName FROM tblStations s JOIN tblRegions r ON r.RegionID = s.FK_RegionID " &
                                                         "JOIN tblProvinces p ON p.ProvinceID = r.FK_ProvinceID WHERE s.WMOCODE = 40706").Rows(0)(0))
        Finally
            ' The server is killed even when an assertion failed, and the wait for it to exit is
            ' capped at 5 s.
            server.Kill()
            server.WaitForExit(5000)
        End Try
    End Sub

    ''' <summary>
    ''' Imports an empty station list with Province.txt holding the lines (Nothing: no file) until the
    ''' condition holds on the import form, then puts the shipped file back; returns the import log.
    ''' </summary>
    Private Function ImportProvinces(ByVal lines() As String, ByVal done As Func(Of Form, Boolean)) As String
        ' The import reads Province.txt next to the program assembly. Its bytes are saved first so
        ' that the Finally can restore it whatever the test wrote.
        Dim provinces As String = Path.Combine(Path.GetDirectoryName(GetType(frmLogIn).Assembly.Location), "Province.txt")
        Dim shipped() As Byte = File.ReadAllBytes(provinces)
        Dim list As String = Path.Combine(F.Dir, "no-stations.xml")
        ' The empty <Stations/> list gives the import no stations, which leaves only the province
        ' part with work to do.
        File.WriteAllText(list, "<Stations/>")
        Dim shown As String = ""
        Try
            ' Passing Nothing deletes the file to make it absent; otherwise the given lines
            ' replace its contents.
            If lines Is Nothing Then File.Delete(provinces) Else File.WriteAllLines(provinces, lines)
            Dim errors As New List(Of Exception)
            Open("mnuSubStation_Click", "frmWMOCode",
                Sub(frm)
                    Raise(frm, "Button2_Click")
                    Pump()
                    Dim import As Form = DefaultForm("frmInsertProvince")
                    Try
                        Ctl(Of OpenFileDialog)(import, "OpenFileDialog1").FileName = list
                        Raise(import, "btnDione_Click")
                        Dim until As DateTime = Now.AddSeconds(20)
                        ' done is polled every 200 ms for at most 20 s. If it never holds, the
                        ' loop simply ends and the caller's asserts decide the outcome.
                        Do Until done(import) OrElse Now > until
                            Pump(200)
                        Loop
                        Pump(2000)
                        ' txtinfo is the import form's log. Its text is captured before the form
                        ' closes.
                        shown = Ctl(Of RichTextBox)(import, "txtinfo").Text
                    Catch ex As Exception
                        errors.Add(ex)
                    End Try
                    import.Close()
                End Sub, setup:=Sub(d) d.On("DialogForm", Sub(dlg) dlg.DialogResult = DialogResult.OK))
            If errors.Count > 0 Then Throw errors(0)
            Return shown
        Finally
            ' Restoring in Finally keeps the shipped provinces available to later tests in the
            ' shared session, even after an exception.
            File.WriteAllBytes(provinces, shipped)
        End Try
    End Function

    <Fact>
    Public Sub ABlankLineInTheProvinceFileDoesNotStopTheProvincesAfterIt()
        ' Each line reads ID:name:code:extra. Waiting for ID 42 and then finding both codes proves
        ' that the blank middle line did not end parsing.
        ImportProvinces({"41:Alborz North:OIAN:x", "", "42:Alborz South:OIAS:y"},
                        Function(import) F.Db.Execute("SELECT ProvinceID FROM tblProvinces WHERE ProvinceID = 42").Rows.Count > 0)
        Assert.Equal("OIAN", F.Db.Execute("SELECT ProvinceCode FROM tblProvinces WHERE ProvinceID = 41").Rows(0)(0))
        Assert.Equal("OIAS", F.Db.Execute("SELECT ProvinceCode FROM tblProvinces WHERE ProvinceID = 42").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub AMissingProvinceFileIsReportedInTheLog()
        ' With Province.txt deleted, the wait ends once the log names the file, and the returned
        ' log must contain that name.
        Assert.Contains("Province.txt", ImportProvinces(Nothing, Function(import) Ctl(Of RichTextBox)(import, "txtinfo").Text.Contains("Province.txt")))
    End Sub
End Class
