''' <summary>SYNOP (frmSynop) opened from the main window, generated, stored with its BUFR, sent.</summary>
<Collection("Reports")>
Public Class SynopTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
        ' Empties the report tables, so S.Report below returns only this test's rows.
        s.Clear()
    End Sub

    <Fact>
    Public Sub GenerateSaveAndSendShowsGreen()
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Station.Invoke(main, "tsSynop_Click", Nothing, EventArgs.Empty)
            ' The menu handler stores the new form in mdlConfig.frmSynopptr, which is read back by
            ' reflection.
            Dim f As Form = CType(Station.ProgramType("mdlConfig").GetField("frmSynopptr").GetValue(Nothing), Form)
            Try
                Station.SetText(f, "txtWindDirection", "270", "txtWindSpeed", "5", "txtAirTemperature", "15.2", "txtDewPoint", "5.0",
                                "txtAirPressure", "885.3", "txtQFF", "1015.2", "txtPressure3h", "884.1", "txtTemp12h", "10.0")
                ' btnSynop only builds the text in txtSynop; nothing is stored until btnSendSyn.
                Station.Click(f, "btnSynop")
                Dim text As String = CType(Station.Part(f, "txtSynop"), TextBox).Text
                Dim lines() As String = text.Split({vbCrLf}, StringSplitOptions.None)
                Assert.Equal("ZCZC", lines(0))
                ' The header is SM or SI followed by IR40 or IR41, depending on the term, then
                ' OIII and a six-digit day and time.
                Assert.Matches("^S[MI]IR4[01] OIII \d{6}$", lines(1))
                Assert.StartsWith("AAXX ", lines(2))
                Assert.StartsWith("40754 ", lines(3))
                ' 15.2 °C gives 10152, a dew point of 5.0 gives 20050, and station pressure 885.3
                ' gives 38853, with the thousands digit dropped.
                Assert.Contains(" 10152 20050 38853 ", lines(3))
                Assert.EndsWith("=", lines(3))
                Assert.Equal("NNNN", lines(4))

                CType(Station.Part(f, "chbxSending"), CheckBox).Checked = True
                CType(Station.Part(f, "chbxBufr"), CheckBox).Checked = True
                ' With the counter set to 41, the stored bulletin must start with ZCZC 042, the
                ' next number written with three digits.
                SetConfig("ZCZC", "41")
                Station.Click(f, "btnSendSyn")
                Dim row As DataRow = S.Report("SYNOP")
                Assert.True(row IsNot Nothing, String.Join("|", catcher.Texts) & S.Logs())
                Assert.StartsWith("ZCZC 042" & vbCrLf, row("ReportContent").ToString)
                ' SendingToSwitch is set by the send itself; SentToSwitch is set later by
                ' TurnsGreen.
                Assert.True(CBool(row("SendingToSwitch")))
                Assert.Equal("observer", row("UserName"))
                Dim id As String = row("ReportID").ToString
                Assert.StartsWith("4075401", id)
                ' Mid(id, 8, 10) skips the seven-character 4075401 prefix and must equal the
                ' creation time kept in the configuration.
                Assert.Equal(Mid(id, 8, 10), GetConfig("LastCreationReportTimeSYNOP"))
                Assert.Equal("NO Error", row("ErrorContent"))
                ' The station pressure goes into the day's row under the report hour.
                Dim hh As String = CType(Station.Part(f, "comboTime"), ComboBox).Text
                ' The column name depends on the term, for example PressureSynop06; NULL becomes
                ' 0.0, so Contains compares doubles.
                Assert.Contains(885.3, S.Db.Execute("SELECT PressureSynop" & hh & " AS p FROM tblDaily WHERE WMOCode = 40754").Rows.Cast(Of DataRow).Select(Function(r) If(IsDBNull(r("p")), 0.0, CDbl(r("p")))))
                Dim bufr As DataRow = S.Report("SYNOP_BUFR")
                Assert.NotNull(bufr)
                Dim decoded = Station.Decode(CType(bufr("BufrContent"), Byte()))
                ' The BUFR holds SI units: 15.2 + 273.15 = 288.35 K, and 885.3 hPa is 88530 Pa.
                Assert.Contains(New KeyValuePair(Of String, String)("airTemperature", "288.35"), decoded)
                Assert.Contains(New KeyValuePair(Of String, String)("nonCoordinatePressure", "88530"), decoded)
                ' Checked last, because TurnsGreen marks every stored row sent.
                Assert.True(Station.TurnsGreen(S, CType(Station.Part(f, "lblstatus"), Label)), "status label not green")
            Finally
                f.Close()
                ' frmSynop is not modal, so it is closed and also disposed here.
                f.Dispose()
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub MainHourWithoutPrecipitationSaysGroup6LeftOutInItsHeading()
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Station.OnForm(main, "tsSynop_Click", "frmSynopptr", Sub(f)
                ' Term 12 is chosen with an empty six-hour precipitation box.
                CType(Station.Part(f, "comboTime"), ComboBox).SelectedItem = "12"
                Station.SetText(f, "txtWindDirection", "270", "txtWindSpeed", "5", "txtAirTemperature", "15.2", "txtDewPoint", "5.0",
                                "txtAirPressure", "885.3", "txtQFF", "1015.2", "txtPressure3h", "884.1", "txtTemp12h", "10.0", "txtPrecipitation_6", "")
                Station.Click(f, "btnSynop")
                Dim text As String = CType(Station.Part(f, "txtSynop"), TextBox).Text
                ' Index 3 is the line after ZCZC, the header and AAXX, and its groups are split on
                ' spaces.
                Dim groups() As String = text.Split({vbCrLf}, StringSplitOptions.None)(3).Split(" "c)
                Assert.Equal("40754", groups(0))
                ' Only the groups before section 333 are searched, since a 6 group there would not
                ' be the section-1 group.
                Assert.DoesNotContain(groups.TakeWhile(Function(g) g <> "333"), Function(g) g.StartsWith("6"))
                ' Group 1 begins with iR 4, which marks group 6 as omitted.
                Assert.StartsWith("4", groups(1))
            End Sub)
        End Using
    End Sub
    <Fact>
    Public Sub HeadingCarriesTheChosenTermWhateverTheClockHour()
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Station.OnForm(main, "tsSynop_Click", "frmSynopptr", Sub(f)
                CType(Station.Part(f, "comboTime"), ComboBox).SelectedItem = "12"
                Station.SetText(f, "txtWindDirection", "270", "txtWindSpeed", "5", "txtAirTemperature", "15.2", "txtDewPoint", "5.0",
                                "txtAirPressure", "885.3", "txtQFF", "1015.2", "txtPressure3h", "884.1", "txtTemp12h", "10.0")
                Station.Click(f, "btnSynop")
                Dim lines() As String = CType(Station.Part(f, "txtSynop"), TextBox).Text.Split({vbCrLf}, StringSplitOptions.None)
                ' The term picked in comboTime, not the clock hour, follows the two-digit day and
                ' is followed by 1; on the 5th this gives AAXX 05121.
                Assert.Equal("AAXX " & Format(Now.Day, "00") & "121", lines(2))
            End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub GustTypedInTheGustHoursGoesIntoTheBufr()
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Station.OnForm(main, "tsSynop_Click", "frmSynopptr", Sub(f)
                Station.SetText(f, "txtWindDirection", "270", "txtWindSpeed", "5", "txtAirTemperature", "15.2", "txtDewPoint", "5.0",
                                "txtAirPressure", "885.3", "txtQFF", "1015.2", "txtPressure3h", "884.1", "txtWDgust24", "250", "txtWSgust24", "18")
                Station.Click(f, "btnSynop")
                ' Sending is off and BUFR is on, so only the BUFR has to be stored.
                CType(Station.Part(f, "chbxSending"), CheckBox).Checked = False
                CType(Station.Part(f, "chbxBufr"), CheckBox).Checked = True
                Station.Click(f, "btnSendSyn")
                Dim bufr As DataRow = S.Report("SYNOP_BUFR")
                Assert.True(bufr IsNot Nothing, String.Join("|", catcher.Texts) & S.Logs())
                ' the gust values are filled at clock hours 20 and 21 only
                If Now.Hour = 20 OrElse Now.Hour = 21 Then Assert.Equal("18", Station.Value(Station.Decode(CType(bufr("BufrContent"), Byte())), "maximumWindGustSpeed"))
            End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateSensorsFillsTheLatestReadings()
        ' Logger module 1 with two channels, stamped with GETDATE so that their values count as
        ' current.
        S.Db.Execute("INSERT INTO tblLoggerModules (LoggerModuleID, WMOCode, LoggerModuleName, ChannelNumber) VALUES (1, 40754, 'M1', 2)")
        S.Db.Execute("INSERT INTO tblJoinSensorType_LoggerModule (JoinSensorType_LoggerModuleID, FK_LoggerModuleID, ChannelName, SensorAliasName, SensorValue, LastValueUpdatedDateTime) VALUES (1, 1, 'CH1', 'Air Temperature', 21.43, GETDATE()), (2, 1, 'CH2', 'Air Pressure', 884.127, GETDATE())")
        Try
            Using catcher As New MsgBoxCatcher, main As New frmMain
                Station.Invoke(main, "tsSynop_Click", Nothing, EventArgs.Empty)
                Dim f As Form = CType(Station.ProgramType("mdlConfig").GetField("frmSynopptr").GetValue(Nothing), Form)
                Try
                    ' Button8 empties the entry boxes, so the refresh below is what fills them.
                    Station.Click(f, "Button8")
                    Assert.Equal("", CType(Station.Part(f, "txtAirTemperature"), TextBox).Text)
                    Station.Click(f, "btnRefresh")
                    ' The readings are rounded to one decimal: 21.43 gives 21.4, and 884.127 gives
                    ' 884.1.
                    Assert.Equal("21.4", CType(Station.Part(f, "txtAirTemperature"), TextBox).Text)
                    Assert.Equal("884.1", CType(Station.Part(f, "txtAirPressure"), TextBox).Text)
                Finally
                    f.Close()
                    f.Dispose()
                End Try
            End Using
        Finally
            ' These rows are removed because another test inserts the same IDs, which would
            ' otherwise clash.
            S.Db.Execute("DELETE FROM tblJoinSensorType_LoggerModule")
            S.Db.Execute("DELETE FROM tblLoggerModules")
        End Try
    End Sub

    <Fact>
    Public Sub SunshineTakesTheSunAtEachSamplesOwnTime()
        ' At latitude 0 and longitude 90 - 15 x the sample's hour, its local solar time is 06:00: the
        ' sun on the horizon, so Radiation - Diffused = 10 counts one 600 s period. At the fill's clock
        ' time, 6 to 7 hours on, the sun is high and it would not (before 00:35 the two are too close).
        Dim t0 As DateTime = If(Now.Hour >= 7, Today.AddHours(Now.Hour - 6), Today.AddSeconds(10))
        Dim at As String = "'" & Format(t0, "yyyy-MM-dd HH:mm:ss") & "'"
        S.Db.Execute("INSERT INTO tblLoggerModules (LoggerModuleID, WMOCode, LoggerModuleName, ChannelNumber) VALUES (1, 40754, 'M1', 2)")
        S.Db.Execute("INSERT INTO tblJoinSensorType_LoggerModule (JoinSensorType_LoggerModuleID, FK_LoggerModuleID, ChannelName, SensorAliasName) VALUES (7, 1, 'CH1', 'Radiation'), (8, 1, 'CH2', 'Diffused')")
        S.Db.Execute("INSERT INTO tblSamplings (WMOCode, Fk_JoinSensorType_LoggerModuleID, Value, SampleDateTime) VALUES (40754, 7, 10, " & at & "), (40754, 8, 0, " & at & ")")
        ' The station's position lives in shared mdlConfig fields, so it is saved here and
        ' restored in Finally.
        Dim lat As Object = Station.ProgramType("mdlConfig").GetField("stLattittude").GetValue(Nothing)
        Dim lng As Object = Station.ProgramType("mdlConfig").GetField("stLongtude").GetValue(Nothing)
        Try
            Using catcher As New MsgBoxCatcher, main As New frmMain
                Station.OnForm(main, "tsSynop_Click", "frmSynopptr", Sub(f)
                    Station.SetField("mdlConfig", "stLattittude", "0")
                    ' The longitude is written as text, in the same form as the latitude.
                    Station.SetField("mdlConfig", "stLongtude", CStr(90 - 15 * t0.Hour))
                    Station.Click(f, "btnRefresh")
                    Dim sunshine As String = CType(Station.Part(f, "txtSunshine"), TextBox).Text
                    ' One 600 s period is 1/6 h, about 0.17, shown as 0.2.
                    Assert.True(sunshine = "0.2", sunshine & " h from a sample at " & at & ", filled at " & Now.ToString("HH:mm"))
                End Sub)
            End Using
        Finally
            ' Only this test's samples are removed, then the modules and channels it added.
            S.Db.Execute("DELETE FROM tblSamplings WHERE Fk_JoinSensorType_LoggerModuleID IN (7, 8)")
            S.Db.Execute("DELETE FROM tblJoinSensorType_LoggerModule")
            S.Db.Execute("DELETE FROM tblLoggerModules")
            Station.SetField("mdlConfig", "stLattittude", lat)
            Station.SetField("mdlConfig", "stLongtude", lng)
        End Try
    End Sub

    <Fact>
    Public Sub FocusedEntryBoxShowsItsTextEnlarged()
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Station.Invoke(main, "tsSynop_Click", Nothing, EventArgs.Empty)
            Dim f As Form = CType(Station.ProgramType("mdlConfig").GetField("frmSynopptr").GetValue(Nothing), Form)
            Try
                Dim box As TextBox = CType(Station.Part(f, "txtWindSpeed"), TextBox)
                Dim tip As Label = CType(Station.Part(f, "lblToolTip"), Label)
                box.Text = "12"
                ' OnLostFocus and OnGotFocus are protected and are raised through reflection
                ' without real focus: leaving hides the enlarged label, and focusing shows it with
                ' the box's text.
                Station.Invoke(box, "OnLostFocus", EventArgs.Empty)
                Assert.False(tip.Visible)
                Station.Invoke(box, "OnGotFocus", EventArgs.Empty)
                Assert.True(tip.Visible)
                Assert.Equal("12", tip.Text)
            Finally
                f.Close()
                f.Dispose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub UpdateSensorsPutsFiveOClockInTheSixOClockReport()
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Station.Invoke(main, "tsSynop_Click", Nothing, EventArgs.Empty)
            Dim f As Form = CType(Station.ProgramType("mdlConfig").GetField("frmSynopptr").GetValue(Nothing), Form)
            Try
                ' The clock is stopped so that the picked time stays.
                CType(Station.Part(f, "Timer1"), Timer).Stop()
                CType(Station.Part(f, "DateTimePicker2"), DateTimePicker).Value = Today.AddHours(5)
                Dim hour As ComboBox = CType(Station.Part(f, "comboTime"), ComboBox)
                ' comboTime is set to 00 first, so that a result of 06 proves the refresh took the
                ' term from the picker's 05:00.
                hour.Text = "00"
                ' The handler is invoked directly rather than through the button.
                Station.Invoke(f, "btnRefresh_Click", Nothing, EventArgs.Empty)
                Assert.Equal("06", hour.Text)
            Finally
                f.Close()
                f.Dispose()
            End Try
        End Using
    End Sub
End Class
