''' <summary>
''' Logger configuration of an automatic station (frmChannelsSetting, "1- Reconfigure"): the logger
''' bus is scanned over the serial port (clsLoggerInterface.Scan_BUS) against the logger stand-in
''' (stubs/Logger, a Vaisala WXT520 here) at the far end of a pseudo-terminal pair.
''' </summary>
<Collection("Live")>
Public Class ScanTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
    End Sub

    Private Function Start(ByVal exe As String, ByVal args As String) As Process
        Dim psi As New ProcessStartInfo(exe, args)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.RedirectStandardError = True
        Dim p As Process = Process.Start(psi)
        p.BeginOutputReadLine()
        p.BeginErrorReadLine()
        Return p
    End Function

    ''' <summary>
    ''' One scan (the form's button given, "1- Reconfigure" unless told) against a logger answering with
    ''' these readings (none: no logger); check sees the form before it closes. Returns the channel names stored.
    ''' </summary>
    Private Function Scan(ByVal readings As String, Optional ByVal button As String = "btnScan_Click", Optional ByVal check As Action(Of Form) = Nothing) As List(Of String)
        Dim bus As String = Path.Combine(S.Dir, "bus"), logger As String = Path.Combine(S.Dir, "logger")
        Using socat As Process = Start("socat", "pty,raw,echo=0,link=" & bus & " pty,raw,echo=0,link=" & logger)
            Dim deadline As Date = Now.AddSeconds(10)
            Do Until File.Exists(bus) AndAlso File.Exists(logger) OrElse Now > deadline
                Threading.Thread.Sleep(100)
            Loop
            Dim exe As String = Path.Combine(RepoRoot(), "stubs", "Logger", "bin", "Debug", "net48", "Logger.exe")
            Using stub As Process = If(readings Is Nothing, Start("sleep", "60"), Start("mono", """" & exe & """ """ & logger & """ 45 """ & readings & """"))
                Try
                    SetConfig("COMPort", bus)
                    Dim f As Form = Station.DefaultForm("frmChannelsSetting")
                    f.Show()
                    Station.Invoke(f, button, Nothing, EventArgs.Empty)
                    If check IsNot Nothing Then check(f)
                    f.Dispose()
                Finally
                    stub.Kill()
                    socat.Kill()
                End Try
            End Using
        End Using
        Return Channels()
    End Function

    Private Function Channels() As List(Of String)
        Return S.Db.Execute("SELECT j.ChannelName FROM tblJoinSensorType_LoggerModule j JOIN tblLoggerModules m ON m.LoggerModuleID = j.FK_LoggerModuleID WHERE m.WMOCode = 40754 ORDER BY j.JoinSensorType_LoggerModuleID").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList
    End Function

    ''' <summary>
    ''' Mono opens a serial port on a pseudo-terminal only with the logger stand-in's mono.config, which
    ''' it reads at start: without it, the test runs again in a runner of its own that has it (True).
    ''' </summary>
    Private Function InOwnRunner(ByVal test As String) As Boolean
        Dim config As String = Path.Combine(RepoRoot(), "stubs", "Logger", "mono.config")
        If Environment.GetEnvironmentVariable("MONO_CONFIG") = config Then Return False
        Dim args As String = """" & Environment.GetCommandLineArgs()(0) & """ """ & GetType(ScanTests).Assembly.Location & """ -method " &
                             GetType(ScanTests).FullName & "." & test & " -parallel none -noshadow"
        Dim psi As New ProcessStartInfo("mono", args)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.EnvironmentVariables("MONO_CONFIG") = config
        ' A registry of its own, so the run's settings here stay as they are.
        psi.EnvironmentVariables("MONO_REGISTRY_PATH") = Path.Combine(S.Dir, "registry-" & test)
        Using p As Process = Process.Start(psi)
            ' Mono now and then never ends unloading the runner's test domain after "Finished:";
            ' the test's result is printed by then.
            Dim output As New Text.StringBuilder
            AddHandler p.OutputDataReceived, Sub(o, e)
                                                 SyncLock output
                                                     output.AppendLine(e.Data)
                                                 End SyncLock
                                             End Sub
            p.BeginOutputReadLine()
            Dim printed = Function(what As String)
                              SyncLock output
                                  Return output.ToString.Contains(what)
                              End SyncLock
                          End Function
            Do Until p.WaitForExit(500) OrElse printed("Finished:")
            Loop
            If Not p.WaitForExit(30000) Then p.Kill()
            p.WaitForExit()
            Dim text As String = output.ToString
            Assert.True(text.Contains("Finished:") AndAlso Not text.Contains("[FAIL]"), text)
        End Using
        Return True
    End Function

    <Fact>
    Public Sub ReconfigureStoresTheModulesAndChannelsTheBusAnswers()
        If InOwnRunner("ReconfigureStoresTheModulesAndChannelsTheBusAnswers") Then Return
        S.Sensors("Old|1|0|1")
        SetConfig("BaudRate", "9600")
        SetConfig("Databits", "8")
        SetConfig("Parity", "n")
        SetConfig("RTSENABLED", "False")
        SetConfig("ProtocolID", "45")
        SetConfig("Module_Count", "1")
        SetConfig("StationName", "Test")
        Using msg As New MsgBoxCatcher
            Assert.Equal({"Ta", "Ua"}, Scan("Ta=21.4C;Ua=40.2P"))
            Assert.Equal(Station.Msg("_0561"), msg.Texts.Last)
            Dim m = S.Db.Execute("SELECT LoggerModuleName, VendorName, LoggerModuleModel FROM tblLoggerModules WHERE WMOCode = 40754")
            Assert.Equal("WXT520", m.Rows.Cast(Of DataRow).Single()("LoggerModuleModel"))
            Assert.Equal("VAISALA", m.Rows(0)("VendorName"))
            Assert.Contains("WXT520", File.ReadAllText(Path.Combine(S.Dir, "ConfigModule_40754.txt")))
            ' "3- Save" writes the sensor config file; a second scan replaces the module's channels
            ' with what the bus answers now; import from the config files brings the saved ones back.
            Dim f As Form = Station.DefaultForm("frmChannelsSetting")
            f.Show()
            Station.Invoke(f, "btn_Click", Nothing, EventArgs.Empty)
            f.Dispose()
            Assert.Equal({"Dn", "Sm", "Pa"}, Scan("Dn=236D;Sm=3.5M;Pa=880.1H"))
            f = Station.DefaultForm("frmChannelsSetting")
            f.Show()
            Station.Invoke(f, "btnReadFromConfig_Click", Nothing, EventArgs.Empty)
            f.Dispose()
            Assert.Equal({"Ta", "Ua"}, Channels())
            ' A silent bus: the wait for the answer times out, nothing is found, the stored channels
            ' stay and no success is told.
            Dim told As Integer = msg.Texts.Count
            Assert.Equal({"Ta", "Ua"}, Scan(Nothing))
            Assert.DoesNotContain(Station.Msg("_0561"), msg.Texts.Skip(told))
        End Using
    End Sub

    ''' <summary>On a new station, the manual inputs ticked after "1- Reconfigure" go to the scanned module and show.</summary>
    <Fact>
    Public Sub ManualInputsAfterReconfigureShowOnTheScannedModule()
        If InOwnRunner("ManualInputsAfterReconfigureShowOnTheScannedModule") Then Return
        S.Sensors()
        S.Db.Execute("DELETE FROM tblLoggerModules")
        For Each v In {({"BaudRate", "9600"}), ({"Databits", "8"}), ({"Parity", "n"}), ({"RTSENABLED", "False"}), ({"ProtocolID", "45"}), ({"Module_Count", "1"}), ({"ManualInpit", "False"})}
            SetConfig(v(0), v(1))
        Next
        Using msg As New MsgBoxCatcher
            Scan("Ta=21.4C", check:=Sub(f)
                                        CType(Station.Part(f, "chbxManualInpit"), CheckBox).Checked = True
                                        Dim rows = CType(Station.Part(f, "DGRD"), DataGridView).Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow)
                                        Assert.Equal({"Ta"}.Concat(Enumerable.Repeat("Phenomenon", 4)), rows.Select(Function(r) CStr(r.Cells("SenName").Value)))
                                        Assert.Single(rows.Select(Function(r) r.Cells("SenOwner").Value).Distinct)
                                    End Sub)
        End Using
    End Sub

    ''' <summary>Setting a Thies TDL logger's clock over a silent bus is reported as failed.</summary>
    <Fact>
    Public Sub LoggerClockOnASilentBusIsNotReportedSet()
        If InOwnRunner("LoggerClockOnASilentBusIsNotReportedSet") Then Return
        Dim bus As String = Path.Combine(S.Dir, "bus")
        Using socat As Process = Start("socat", "pty,raw,echo=0,link=" & bus & " pty,raw,echo=0,link=" & Path.Combine(S.Dir, "logger"))
            Dim deadline As Date = Now.AddSeconds(10)
            Do Until File.Exists(bus) OrElse Now > deadline
                Threading.Thread.Sleep(100)
            Loop
            Dim loggers As New clsLoggerInterface
            Try
                loggers.ProtocolID = 2
                loggers.SPort.PortName = bus
                loggers.SPort.Open()
                Assert.NotEqual(0L, loggers.SetDateTime(0, Now))
            Finally
                loggers.SPort.Close()
                socat.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>"Scan channel names" fills the channel list from what the logger answers.</summary>
    <Fact>
    Public Sub ScanChannelNamesListsTheLoggersChannels()
        If InOwnRunner("ScanChannelNamesListsTheLoggersChannels") Then Return
        S.Sensors("Temp|1|21.5|1")
        For Each v In {({"BaudRate", "9600"}), ({"Databits", "8"}), ({"Parity", "n"}), ({"RTSENABLED", "False"}), ({"ProtocolID", "45"}), ({"Module_Count", "1"})}
            SetConfig(v(0), v(1))
        Next
        Using msg As New MsgBoxCatcher
            Scan("Ta=21.4C;Ua=40.2P", "btnScanChannelName_Click",
                 Sub(f)
                     Dim channel As ComboBox = Station.Part(f, "cmbchannelName")
                     Assert.Equal({"Ta", "Ua"}, channel.Items.Cast(Of Object).Select(Function(o) CStr(o)))
                     Assert.Equal("Ta", channel.Text)
                 End Sub)
            Assert.Equal({Station.Msg("_0559")}, msg.Texts)
        End Using
    End Sub
End Class
