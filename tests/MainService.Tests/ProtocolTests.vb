''' <summary>
''' The service started under mono-service, one test per protocol path: the serial protocols
''' against the logger stand-in on a pty pair (bus scan, polling into the database, virtual
''' channels, stored logs, clock correction, rescan), the file-based ones from data files.
''' </summary>
Public Class ProtocolTests

    <Fact>
    Public Sub Nesa_Scan_Poll_Log_And_Clock()
        ' Station numbers the channels as join IDs 1 (TA), 2 (RH) and 3 (TD, the virtual channel
        ' with a formula). The Fk_JoinSensorType_LoggerModuleID filters below use these numbers.
        Using st As New Station("8", "Temperature001|TA|Temperature", "Humidity002|RH|Humidity", "TD|TD|Virtual|P_TA - (100 - P_RH) / 5")
            st.StartBus()
            st.StartLogger("8", "1=21.5;2:2=60", 120)
            st.StartService()
            ' An FRC row for join ID 3 means the virtual channel was evaluated, which needs both
            ' real channels polled first. The service log is the failure message, so it shows when
            ' the wait runs out.
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblFRC WHERE Fk_JoinSensorType_LoggerModuleID = 3") > 0, 90), st.ServiceLog())
            Assert.Equal(21.5, st.SensorValue("TA"))
            Assert.Equal(60.0, st.SensorValue("RH"))
            ' Traced: 21.5 - (100 - 60) / 5 = 21.5 - 8 = 13.5.
            Assert.Equal(13.5, st.SensorValue("TD"))
            ' A sampling row holding the polled temperature is waited for on its own, after the
            ' online values have been checked.
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblSamplings WHERE Fk_JoinSensorType_LoggerModuleID = 1 AND Value = 21.5") > 0, 60), st.ServiceLog())
            Assert.True(Station.WaitFor(Function() st.LoggerOutput.ToString.Contains("clock set to"), 90), st.LoggerOutput.ToString)
        End Using
    End Sub

    <Fact>
    Public Sub Dollar_Modules_Scan_Poll_Log_And_Clock()
        Using st As New Station("1", "TEMP|TA|Temperature", "HUM|RH|Humidity", "TD|TD|Virtual|P_TA - (100 - P_RH) / 5")
            st.StartBus()
            st.StartLogger("1", "TEMP=21.5;HUM=60.5", -300)
            st.StartService()
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblFRC WHERE Fk_JoinSensorType_LoggerModuleID = 3") > 0, 90), st.ServiceLog())
            Assert.Equal(21.5, st.SensorValue("TA"))
            Assert.Equal(60.5, st.SensorValue("RH"))
            ' Traced: 21.5 - (100 - 60.5) / 5 = 21.5 - 7.9 = 13.6.
            Assert.Equal(13.6, st.SensorValue("TD"))
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblSamplings WHERE Fk_JoinSensorType_LoggerModuleID = 2 AND Value = 60.5") > 0, 60), st.ServiceLog())
            Assert.True(Station.WaitFor(Function() st.LoggerOutput.ToString.Contains("clock set to"), 90), st.LoggerOutput.ToString)
        End Using
    End Sub

    <Fact>
    Public Sub Snap_Frames_Scan_Poll_Log_And_Clock()
        Using st As New Station("31", "TEMP00|TA|Temperature", "HUM01|RH|Humidity", "TD|TD|Virtual|P_TA - (100 - P_RH) / 5")
            st.StartBus()
            ' Negative and fractional readings, with the clock 600 seconds ahead.
            st.StartLogger("31", "TEMP=-3.25;HUM=81.5", 600)
            st.StartService()
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblFRC WHERE Fk_JoinSensorType_LoggerModuleID = 3") > 0, 90), st.ServiceLog() & st.LoggerOutput.ToString)
            Assert.Equal(-3.25, st.SensorValue("TA"))
            Assert.Equal(81.5, st.SensorValue("RH"))
            ' Traced: -3.25 - (100 - 81.5) / 5 = -3.25 - 3.7 = -6.95.
            Assert.Equal(-6.95, st.SensorValue("TD"))
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblSamplings WHERE Fk_JoinSensorType_LoggerModuleID = 2 AND Value = 81.5") > 0, 60), st.ServiceLog())
            Assert.True(Station.WaitFor(Function() st.LoggerOutput.ToString.Contains("clock set to"), 90), st.LoggerOutput.ToString)
            Assert.DoesNotContain("check sum wrong", st.LoggerOutput.ToString)
        End Using
    End Sub

    <Fact>
    Public Sub Thies_TDL_Scan_Poll_Log_And_Clock()
        Using st As New Station("2", "Air temperature|TA|Temperature", "Relative humidity|RH|Humidity")
            st.StartBus()
            st.StartLogger("2", "Air temperature=21.5 C;Relative humidity=60.5 %", -3600)
            st.StartService()
            ' With no virtual channel, join ID 2 (RH) is the last channel, so its FRC row is the
            ' one waited for.
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblFRC WHERE Fk_JoinSensorType_LoggerModuleID = 2") > 0, 90), st.ServiceLog() & st.LoggerOutput.ToString)
            Assert.Equal(21.5, st.SensorValue("TA"))
            Assert.Equal(60.5, st.SensorValue("RH"))
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblSamplings WHERE Fk_JoinSensorType_LoggerModuleID = 2 AND Value = 60.5") > 0, 60), st.ServiceLog())
            Assert.True(Station.WaitFor(Function() st.LoggerOutput.ToString.Contains("clock set to"), 90), st.LoggerOutput.ToString)
        End Using
    End Sub

    ''' <summary>
    ''' For this protocol only the scan, the poll and the stored log are checked: no clock offset is
    ''' given and no clock correction is expected.
    ''' </summary>
    <Fact>
    Public Sub Thies_DL16_Scan_Poll_Log()
        Using st As New Station("21", "Lufttemperatur|TA|Temperature", "Luftfeuchte|RH|Humidity")
            st.StartBus()
            st.StartLogger("21", "Lufttemperatur=-2.5 C;Luftfeuchte=91 %")
            st.StartService()
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblFRC WHERE Fk_JoinSensorType_LoggerModuleID = 2") > 0, 90), st.ServiceLog() & st.LoggerOutput.ToString)
            Assert.Equal(-2.5, st.SensorValue("TA"))
            Assert.Equal(91.0, st.SensorValue("RH"))
            ' The sampling check uses join ID 1 and the negative temperature, rather than the
            ' humidity channel.
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblSamplings WHERE Fk_JoinSensorType_LoggerModuleID = 1 AND Value = -2.5") > 0, 60), st.ServiceLog())
        End Using
    End Sub

    <Fact>
    Public Sub Vaisala_QML_Scan_Poll_Log()
        Using st As New Station("4", "TA|TA|Temperature", "RH|RH|Humidity")
            st.StartBus()
            ' Plain readings with no units; no clock offset and no clock check.
            st.StartLogger("4", "TA=12.5;RH=77.5")
            st.StartService()
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblFRC WHERE Fk_JoinSensorType_LoggerModuleID = 2") > 0, 90), st.ServiceLog() & st.LoggerOutput.ToString)
            Assert.Equal(12.5, st.SensorValue("TA"))
            Assert.Equal(77.5, st.SensorValue("RH"))
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblSamplings WHERE Fk_JoinSensorType_LoggerModuleID = 2 AND Value = 77.5") > 0, 60), st.ServiceLog())
        End Using
    End Sub

    <Fact>
    Public Sub Vaisala_DXS_Scan_Poll_Log()
        Using st As New Station("44", "TA|TA|Temperature", "RH|RH|Humidity")
            st.StartBus()
            ' The readings carry units, and the stored values must still come out as 8.5 and 66.
            st.StartLogger("44", "TA=8.5 C;RH=66 %")
            st.StartService()
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblFRC WHERE Fk_JoinSensorType_LoggerModuleID = 2") > 0, 90), st.ServiceLog() & st.LoggerOutput.ToString)
            Assert.Equal(8.5, st.SensorValue("TA"))
            Assert.Equal(66.0, st.SensorValue("RH"))
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblSamplings WHERE Fk_JoinSensorType_LoggerModuleID = 2 AND Value = 66") > 0, 60), st.ServiceLog())
        End Using
    End Sub

    <Fact>
    Public Sub Lambrecht_Scan_Poll_Log_And_Clock()
        Using st As New Station("3", "Temperature01|TA|Temperature", "Rel. Humidity02|RH|Humidity")
            st.StartBus()
            ' The readings are keyed by numbers, not by the channel names in
            ' tblJoinSensorType_LoggerModule. The values must still reach TA and RH.
            st.StartLogger("3", "92=4.5;80=88.5", 3600)
            st.StartService()
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblFRC WHERE Fk_JoinSensorType_LoggerModuleID = 2") > 0, 90), st.ServiceLog() & st.LoggerOutput.ToString)
            Assert.Equal(4.5, st.SensorValue("TA"))
            Assert.Equal(88.5, st.SensorValue("RH"))
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblSamplings WHERE Fk_JoinSensorType_LoggerModuleID = 2 AND Value = 88.5") > 0, 60), st.ServiceLog())
            Assert.True(Station.WaitFor(Function() st.LoggerOutput.ToString.Contains("clock set to"), 90), st.LoggerOutput.ToString)
        End Using
    End Sub

    <Fact>
    Public Sub Tropos_Scan_Poll_Log_And_Clock()
        Using st As New Station("32", "TEMP01|TA|Temperature", "HUM02|RH|Humidity")
            st.StartBus()
            st.StartLogger("32", "TEMP=15.25;HUM=42.5", -120)
            st.StartService()
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblFRC WHERE Fk_JoinSensorType_LoggerModuleID = 2") > 0, 90), st.ServiceLog() & st.LoggerOutput.ToString)
            Assert.Equal(15.25, st.SensorValue("TA"))
            Assert.Equal(42.5, st.SensorValue("RH"))
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblSamplings WHERE Fk_JoinSensorType_LoggerModuleID = 2 AND Value = 42.5") > 0, 60), st.ServiceLog() & st.LoggerOutput.ToString)
            ' The clock correction is given 120 seconds here, longer than the other protocols' 90.
            Assert.True(Station.WaitFor(Function() st.LoggerOutput.ToString.Contains("clock set to"), 120), st.LoggerOutput.ToString)
        End Using
    End Sub

    ''' <summary>The logger stops answering in the middle of a stored-record download: the read ends and the records read so far are stored.</summary>
    <Fact>
    Public Sub Tropos_Log_Read_Ends_When_The_Logger_Stops_Answering()
        Using st As New Station("32", "TEMP01|TA|Temperature", "HUM02|RH|Humidity")
            ' LastReadOut ten days back makes the stored-record download long enough for the
            ' logger to be stopped partway through it.
            TestRegistry.SetConfig("LastReadOut", Now.AddDays(-10).ToString("yyyy/MM/dd 00:00:00", Globalization.CultureInfo.InvariantCulture))
            st.StartBus()
            st.StartLogger("32", "TEMP=15.25;HUM=42.5")
            st.StartService()
            ' "Read Time 1:" in the service log marks that the download has begun; the logger is
            ' killed only after this.
            Assert.True(Station.WaitFor(Function() st.ServiceLog.Contains("Read Time 1:"), 90), st.ServiceLog() & st.LoggerOutput.ToString)
            st.Logger.Kill()
            ' Records must still reach tblSamplings after the kill: the read ends and what it
            ' already received is stored.
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblSamplings WHERE Fk_JoinSensorType_LoggerModuleID = 2 AND Value = 42.5") > 0, 120), st.ServiceLog())
        End Using
    End Sub

    <Fact>
    Public Sub Lufft_Scan_Poll_Log()
        Using st As New Station("5", "Air Temperature|TA|Temperature", "Relative Humidity|RH|Humidity")
            st.StartBus()
            st.StartLogger("5", "Air Temperature=21.5;Relative Humidity=64.25")
            st.StartService()
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblFRC WHERE Fk_JoinSensorType_LoggerModuleID = 2") > 0, 90), st.ServiceLog() & st.LoggerOutput.ToString)
            Assert.Equal(21.5, st.SensorValue("TA"))
            Assert.Equal(64.25, st.SensorValue("RH"))
            ' The stored 64.25 is matched within a narrow band rather than by equality.
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblSamplings WHERE Fk_JoinSensorType_LoggerModuleID = 2 AND Value > 64.2 AND Value < 64.3") > 0, 60), st.ServiceLog() & st.LoggerOutput.ToString)
            ' LastReadOut moves on to the newest stored log (written by the service: read from the key's file)
            Assert.True(Station.WaitFor(Function() CDate(Xml.Linq.XElement.Load(ConfigFile()).Elements("value").Single(Function(v) v.@name = "LastReadOut").Value) = CDate(st.Db.Execute("SELECT MAX(SampleDateTime) FROM tblSamplings WHERE Fk_JoinSensorType_LoggerModuleID = 2").Rows(0)(0)), 30), st.ServiceLog())
        End Using
    End Sub

    <Fact>
    Public Sub Dollar_Modules_All_Values_Command_Poll_Log()
        Using st As New Station("11", "TEMP|TA|Temperature", "HUM|RH|Humidity")
            ' Set before StartService, so the launched service reads True when it starts.
            TestRegistry.SetConfig("JALBETEC-ADV-CMD", "True")
            st.StartBus()
            st.StartLogger("11", "TEMP=19.5;HUM=70.5")
            st.StartService()
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblFRC WHERE Fk_JoinSensorType_LoggerModuleID = 2") > 0, 90), st.ServiceLog() & st.LoggerOutput.ToString)
            Assert.Equal(19.5, st.SensorValue("TA"))
            Assert.Equal(70.5, st.SensorValue("RH"))
            Assert.Contains("< $01ZRT", st.LoggerOutput.ToString)
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblSamplings WHERE Fk_JoinSensorType_LoggerModuleID = 2 AND Value = 70.5") > 0, 60), st.ServiceLog())
        End Using
    End Sub

    <Fact>
    Public Sub WXT520_Poll()
        ' Three real channels, so join ID 3 (PA) is the last to get an FRC row.
        Using st As New Station("45", "Ta|TA|Temperature", "Ua|RH|Humidity", "Pa|PA|Pressure")
            st.StartBus()
            ' Each value ends in a unit letter, which must not reach the stored values.
            st.StartLogger("45", "Ta=21.4C;Ua=55.0P;Pa=1012.6H")
            st.StartService()
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblFRC WHERE Fk_JoinSensorType_LoggerModuleID = 3") > 0, 90), st.ServiceLog())
            Assert.Equal(21.4, st.SensorValue("TA"))
            Assert.Equal(55.0, st.SensorValue("RH"))
            Assert.Equal(1012.6, st.SensorValue("PA"))
        End Using
    End Sub

    <Fact>
    Public Sub Scan_Error_Rescans_Until_The_Logger_Answers()
        Using st As New Station("45", "Ta|TA|Temperature")
            st.StartBus()
            st.StartService()
            Assert.True(Station.WaitFor(Function() st.ServiceLog.Contains("Primary_Initilization_Error"), 60), st.ServiceLog())
            st.StartLogger("45", "Ta=18.2C")
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblFRC") > 0, 60), st.ServiceLog())
            Assert.Equal(18.2, st.SensorValue("TA"))
        End Using
    End Sub
    ''' <summary>GdP (protocol 6) reads its observations from files, not the serial port.</summary>
    <Fact>
    Public Sub GdP_Files()
        ' No pty and no logger: this protocol reads observation files from GDP_OBSV_PATH.
        Using st As New Station("6", "TT|TA|Temperature", "RH|RH|Humidity")
            ' The trailing separator lets the file name be joined by plain concatenation.
            Dim gdp As String = Path.Combine(st.Folder, "gdp") & Path.DirectorySeparatorChar
            Directory.CreateDirectory(gdp)
            ' The D= line names the columns and the O= line holds a timestamp, then TT 12.5 and RH
            ' 70, in that order.
            File.WriteAllText(gdp & "obs.txt", "D=Time,TT,RH" & vbCrLf & "O=20261215050000,12.5,70" & vbCrLf)
            TestRegistry.SetConfig("GDP_OBSV_PATH", gdp)
            st.StartService()
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblSamplings WHERE Fk_JoinSensorType_LoggerModuleID = 2 AND Value = 70") > 0, 60), st.ServiceLog())
            Assert.Equal(12.5, st.SensorValue("TA"))
            ' The sampling time comes from the O= line's timestamp, not from the time the file was
            ' read.
            Assert.Equal(New Date(2026, 12, 15, 5, 0, 0), CDate(st.Db.Execute("SELECT SampleDateTime FROM tblSamplings WHERE Fk_JoinSensorType_LoggerModuleID = 1 AND Value = 12.5").Rows(0)(0)))
            ' The service removes the observation file once it has read it.
            Assert.False(File.Exists(gdp & "obs.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub Datawell_Buoy_Files()
        Using st As New Station("71", "T_AV|TAV|Wave", "H_AV|HAV|Wave")
            ' The files are looked up under buoy/year/full month name of the current culture, in a
            ' .hiw file named by year and month.
            Dim month As String = Path.Combine(st.Folder, "buoy", Now.ToString("yyyy"), MonthName(Now.Month, False))
            Directory.CreateDirectory(month)
            ' t is 03:00 today. The file holds a line for t minus 30 minutes and a line for t.
            Dim t As Date = Now.Date.AddHours(3)
            File.WriteAllText(Path.Combine(month, "Buoy" & Now.ToString("yyyy-MM") & ".hiw"), t.AddMinutes(-30).ToString("yyyy-MM-ddTHH:mm:ss") & ",0,0,0,0,0,1.5,6.5,1.4,6.4" & vbCrLf & t.ToString("yyyy-MM-ddTHH:mm:ss") & ",0,0,0,0,0,1.75,7.25,1.7,7.2" & vbCrLf)
            TestRegistry.SetConfig("BUOY-DATAFOLDER", Path.Combine(st.Folder, "buoy") & Path.DirectorySeparatorChar)
            st.StartService()
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblFRC WHERE Fk_JoinSensorType_LoggerModuleID = 2") > 0, 60), st.ServiceLog())
            ' TAV 7.25, HAV 1.75 and an FRCDateTime of t all come from the later line, so the
            ' online value is taken from the newest line.
            Assert.Equal(7.25, st.SensorValue("TAV"))
            Assert.Equal(1.75, st.SensorValue("HAV"))
            Assert.Equal(t, CDate(st.Db.Execute("SELECT FRCDateTime FROM tblFRC WHERE Fk_JoinSensorType_LoggerModuleID = 2").Rows(0)(0)))
            ' At least four sampling rows: two lines for each of the two channels.
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblSamplings") >= 4, 30), st.ServiceLog())
        End Using
    End Sub

    <Fact>
    Public Sub Oceanor_Buoy_Files()
        Using st As New Station("73", "WindSpeed|WS|Wind", "AirTemp|TA|Temperature", "LATITUDE|LAT|Position", "LONGITUDE|LON|Position")
            Dim folder As String = Path.Combine(st.Folder, "buoy")
            Directory.CreateDirectory(folder)
            Dim t As Date = Now.Date.AddHours(2)
            ' The layout is a first line "OCEANOR", four blank lines, then fixed-width columns 20,
            ' 12 and 12 wide. The data line is padded the same way.
            Dim lines As New List(Of String) From {"OCEANOR", "", "", "", "", "Time".PadRight(20) & "WindSpeed".PadRight(12) & "AirTemp".PadRight(12)}
            lines.Add(t.ToString("yyyy/MM/dd HH:mm:ss").PadRight(20) & "5.5".PadRight(12) & "12.25".PadRight(12))
            ' The file name carries the data time as yyyyMMddHHmm.
            File.WriteAllText(Path.Combine(folder, "OCEANOR-" & t.ToString("yyyyMMddHHmm") & ".txt"), String.Join(vbCrLf, lines))
            ' LAT and LONG are not in the file; the position channels must take these registry
            ' values.
            TestRegistry.SetConfig("BUOY-DATAFOLDER", folder & Path.DirectorySeparatorChar)
            TestRegistry.SetConfig("LAT", "26.5")
            TestRegistry.SetConfig("LONG", "56.25")
            st.StartService()
            ' Join ID 4 (LON) is the last channel, so its FRC row shows that all four were
            ' written.
            Assert.True(Station.WaitFor(Function() st.Count("SELECT COUNT(*) FROM tblFRC WHERE Fk_JoinSensorType_LoggerModuleID = 4") > 0, 60), st.ServiceLog())
            Assert.Equal(5.5, st.SensorValue("WS"))
            Assert.Equal(12.25, st.SensorValue("TA"))
            Assert.Equal(26.5, st.SensorValue("LAT"))
            Assert.Equal(56.25, st.SensorValue("LON"))
            ' The FRC time of AirTemp (join ID 2) must equal the time on the data line.
            Assert.Equal(t, CDate(st.Db.Execute("SELECT FRCDateTime FROM tblFRC WHERE Fk_JoinSensorType_LoggerModuleID = 2").Rows(0)(0)))
        End Using
    End Sub
End Class
