''' <summary>METAR (MetarFrm) opened from the main window, generated, stored with its BUFR, sent.</summary>
<Collection("Reports")>
Public Class MetarTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
        s.Clear()
    End Sub

    ''' <summary>
    ''' Generates a METAR with visibility in metres and saves it with sending and BUFR checked. It
    ''' then checks the stored text, the BUFR elements and the status label.
    ''' </summary>
    <Fact>
    Public Sub GenerateSaveAndSendShowsGreen()
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Station.Invoke(main, "tsMetar_Click", Nothing, EventArgs.Empty)
            ' The form is opened without a modal loop and read from mdlConfig.MetarFrmptr. It is
            ' closed and disposed in Finally.
            Dim f As Form = CType(Station.ProgramType("mdlConfig").GetField("MetarFrmptr").GetValue(Nothing), Form)
            Try
                CType(Station.Part(f, "radioMetar"), RadioButton).Checked = True
                CType(Station.Part(f, "CmbVisibility"), ComboBox).SelectedItem = "m"
                Station.SetText(f, "txtWindDirection", "270", "txtWindSpeed_mps", "5", "txtHVisibility", "8000", "txtAirTemp", "15.2",
                                "txtDewPoint", "5.0", "txtQNH", "1015", "txtPhenomena", "", "txtVVisibility", "")
                Station.Click(f, "btnReport")
                Dim text As String = CType(Station.Part(f, "txtResult"), TextBox).Text
                Dim lines() As String = text.Split({vbCrLf}, StringSplitOptions.None)
                Assert.True(lines.Length = 4, String.Join("|", catcher.Texts) & text)
                Assert.Equal("ZCZC", lines(0))
                Assert.Matches("^SAIR31 OIII \d{4}00$", lines(1))
                ' 5 m/s is about 9.7 knots, which rounds to 10 and gives 27010KT. The temperatures
                ' 15.2 and 5.0 become 15/05.
                Assert.Matches("^METAR OIII \d{6}Z 27010KT 8000 .*15/05 Q1015.*=$", lines(2))
                Assert.Equal("NNNN", lines(3))

                CType(Station.Part(f, "chbxSending"), CheckBox).Checked = True
                CType(Station.Part(f, "chbxBufr"), CheckBox).Checked = True
                Station.Click(f, "Button7")
                Dim row As DataRow = S.Report("METAR")
                Assert.True(row IsNot Nothing, String.Join("|", catcher.Texts) & S.Logs())
                ' The stored content must equal the bulletin on screen character for character.
                Assert.Equal(CType(Station.Part(f, "txtResult"), TextBox).Text, row("ReportContent").ToString)
                Assert.StartsWith("ZCZC ", row("ReportContent").ToString)
                Assert.StartsWith("4075402", row("ReportID").ToString)
                Dim bufr As DataRow = S.Report("METAR_BUFR")
                Assert.True(bufr IsNot Nothing, S.Logs())
                ' Read as ASCII, the BUFR bytes must contain the " OIII " heading text.
                Assert.Contains(" OIII ", System.Text.Encoding.ASCII.GetString(CType(bufr("BufrContent"), Byte())))
                Dim decoded = Station.Decode(CType(bufr("BufrContent"), Byte()))
                Assert.Contains(New KeyValuePair(Of String, String)("temperature", "15"), decoded)
                ' QNH 1015 hPa is stored as 101500 Pa.
                Assert.Contains(New KeyValuePair(Of String, String)("altimeterSettingQnh", "101500"), decoded)
                Assert.Contains(New KeyValuePair(Of String, String)("prevailingHorizontalVisibility", "8000"), decoded)
                Assert.Contains(New KeyValuePair(Of String, String)("windDirection", "270"), decoded)
                ' The speed in m/s goes into the m/s element (third after km/h and knots).
                Assert.Equal({"null", "null", "5"}, decoded.Where(Function(k) k.Key = "windSpeed").Take(3).Select(Function(k) k.Value).ToArray())
                Assert.True(Station.TurnsGreen(S, CType(Station.Part(f, "lblstatus"), Label)), "status label not green")
            Finally
                f.Close()
                f.Dispose()
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Heights are given in metres and printed in hundreds of feet. 600 m ≈ 1969 ft → 020 and 1500
    ''' m ≈ 4921 ft → 050, which gives FEW020 and OVC050.
    ''' </summary>
    <Fact>
    Public Sub CloudAmountsSetByTheirCodesPrintAsThoseCodes()
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Station.OnForm(main, "tsMetar_Click", "MetarFrmptr", Sub(f)
                Dim metar As New cMETAR
                metar.SetParameter(cMETAR.Parameters.CloudAmount_1, "FEW")
                metar.SetParameter(cMETAR.Parameters.CloudHeight_1, 600)
                metar.SetParameter(cMETAR.Parameters.CloudAmount_2, "OVC")
                metar.SetParameter(cMETAR.Parameters.CloudHeight_2, 1500)
                Assert.Contains(" FEW020 OVC050 ", metar.GenerateReport())
            End Sub)
        End Using
    End Sub
    ''' <summary>
    ''' Runs the Leave handler directly with the box as sender. A leading space before TS must
    ''' survive it unchanged.
    ''' </summary>
    <Fact>
    Public Sub LeavingThePhenomenaBoxWithASpaceBeforeTSKeepsTheText()
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Station.OnForm(main, "tsMetar_Click", "MetarFrmptr", Sub(f)
                Dim box As TextBox = CType(Station.Part(f, "txtPhenomena"), TextBox)
                box.Text = " TS"
                Station.Invoke(f, "txtPhenomena_Leave", box, EventArgs.Empty)
                Assert.Equal(" TS", box.Text)
            End Sub)
        End Using
    End Sub
    ''' <summary>
    ''' With rbSonati on and frmMainSonati as the main window, saving a METAR writes the typed
    ''' values into tblSamplings against the matching logger channels.
    ''' </summary>
    <Fact>
    Public Sub TraditionalStationWritesTheEnteredValuesBackAsReadings()
        SetConfig("rbSonati", "True")
        SetConfig("rbKhokar", "False")
        ' Module 40754 gets two channels, ids 1 and 2, whose alias names match the wind direction
        ' and air temperature fields.
        S.Db.Execute("INSERT INTO tblLoggerModules (LoggerModuleID, WMOCode, LoggerModuleName, ChannelNumber) VALUES (1, 40754, '407540', 2)")
        S.Db.Execute("INSERT INTO tblJoinSensorType_LoggerModule (JoinSensorType_LoggerModuleID, FK_LoggerModuleID, ChannelName, SensorAliasName) VALUES (1, 1, 'CH1', 'Wind Direction'), (2, 1, 'CH2', 'Air Temperature')")
        Try
            Using catcher As New MsgBoxCatcher, main As New frmMainSonati
                Station.Invoke(main, "tsMetar_Click", Nothing, EventArgs.Empty)
                Dim f As Form = CType(Station.ProgramType("mdlConfig").GetField("MetarFrmptr").GetValue(Nothing), Form)
                Try
                    CType(Station.Part(f, "radioMetar"), RadioButton).Checked = True
                    CType(Station.Part(f, "CmbVisibility"), ComboBox).SelectedItem = "m"
                    Station.SetText(f, "txtWindDirection", "250", "txtWindSpeed_mps", "3", "txtHVisibility", "6000", "txtAirTemp", "-2.6",
                                    "txtDewPoint", "-7.0", "txtQNH", "1021", "txtPhenomena", "", "txtVVisibility", "")
                    Station.Click(f, "btnReport")
                    ' 3 m/s ≈ 5.8 kt, which gives 06. −2.6 rounds to −3, and negative values take
                    ' M, which gives M03/M07.
                    Assert.Matches("^METAR OIII \d{6}Z 25006KT 6000 .*M03/M07 Q1021.*=$", CType(Station.Part(f, "txtResult"), TextBox).Text.Split({vbCrLf}, StringSplitOptions.None)(2))
                    CType(Station.Part(f, "chbxSending"), CheckBox).Checked = False
                    CType(Station.Part(f, "chbxBufr"), CheckBox).Checked = False
                    Station.Click(f, "Button7")
                    ' Ordered by channel id, so row 0 is Wind Direction and row 1 is Air
                    ' Temperature.
                    Dim readings As DataTable = S.Db.Execute("SELECT Fk_JoinSensorType_LoggerModuleID AS id, Value FROM tblSamplings ORDER BY id")
                    Assert.True(readings.Rows.Count = 2, String.Join("|", catcher.Texts) & S.Logs())
                    Assert.Equal(250.0, CDbl(readings.Rows(0)("Value")))
                    Assert.Equal(-2.6, CDbl(readings.Rows(1)("Value")))
                    ' Saving must also update the channel's current value to the typed direction,
                    ' not only add a sampling row.
                    Assert.Equal(250.0, CDbl(S.Db.Execute("SELECT SensorValue FROM tblJoinSensorType_LoggerModule WHERE JoinSensorType_LoggerModuleID = 1").Rows(0)(0)))
                    ' chbxSending was cleared, so the stored row's SendingToSwitch flag must be
                    ' False.
                    Assert.False(CBool(S.Report("METAR")("SendingToSwitch")))
                Finally
                    f.Close()
                    f.Dispose()
                End Try
            End Using
        Finally
            ' Sets rbSonati back to False and rbKhokar to True and removes the logger rows, so
            ' later tests in the collection run without them.
            SetConfig("rbSonati", "False")
            SetConfig("rbKhokar", "True")
            S.Db.Execute("DELETE FROM tblJoinSensorType_LoggerModule")
            S.Db.Execute("DELETE FROM tblLoggerModules")
        End Try
    End Sub
End Class
