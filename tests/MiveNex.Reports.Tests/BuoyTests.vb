''' <summary>BUOY (frmBuoy, modal) opened from the main window, generated, stored with its BUFR, sent.</summary>
<Collection("Reports")>
Public Class BuoyTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
        ' xUnit builds a new instance for each test, so Clear runs on the shared fixture before
        ' every test here.
        s.Clear()
    End Sub

    <Fact>
    Public Sub GenerateSaveAndSendShowsGreen()
        ' Settings the report reads: station ID, buoy identifiers, position and wind-speed unit.
        For Each kv As String() In {({"ID", "OIBB"}), ({"BoyeA1bw", "23"}), ({"BoyeNum", "5"}), ({"Mogheyat", "1"}), ({"Lat", "27.30.00"}), ({"Long", "52.36.00"}), ({"WSUnit", "1"})}
            SetConfig(kv(0), kv(1))
        Next
        Using catcher As New MsgBoxCatcher, main As New frmMain
            ' Modal gets the click that opens the modal form and a body to run against frmBuoyptr
            ' while it is shown.
            Station.Modal(Sub() Station.Invoke(main, "mnuSubBouy_Click", Nothing, EventArgs.Empty), "frmBuoyptr",
                Sub(f)
                    Station.SetText(f, "txtWindDirection", "270", "txtWindSpeed", "5", "txtAirTemperature", "15.2", "txtDewPoint", "5.0",
                                    "txtAirPressure", "1010.3", "txtQFF", "1012.5")
                    Station.Click(f, "Button1")
                    Dim text As String = CType(Station.Part(f, "txtReport"), TextBox).Text
                    Dim lines() As String = text.Split({vbCrLf}, StringSplitOptions.None)
                    ' On failure, the caught messages and the report text are shown together.
                    Assert.True(lines.Length = 4, String.Join("|", catcher.Texts) & text)
                    Assert.Equal("ZCZC", lines(0))
                    Assert.Matches("^SSVF46 OIBB \d{6}$", lines(1))
                    ' Typed values appear as groups: direction 270 with speed 5 gives 02705, 15.2
                    ' gives 10152, dew point 5.0 gives 20050, 1010.3 gives 30103 and QFF 1012.5
                    ' gives 40125.
                    Assert.Matches("^ZZYY 23005 \d{5} \d{4}1 127500 052600 .* 02705 10152 20050 30103 40125 .*=$", lines(2))
                    Assert.Equal("NNNN", lines(3))

                    CType(Station.Part(f, "chbxSending"), CheckBox).Checked = True
                    CType(Station.Part(f, "chbxBufr"), CheckBox).Checked = True
                    ' With sending and BUFR both ticked, Button2 stores the text report and its
                    ' BUFR and then sends them.
                    Station.Click(f, "Button2")
                    Dim row As DataRow = S.Report("BOUY")
                    Assert.True(row IsNot Nothing, String.Join("|", catcher.Texts) & S.Logs())
                    Assert.StartsWith("ZCZC ", row("ReportContent").ToString)
                    Assert.StartsWith("4075405", row("ReportID").ToString)
                    Dim bufr As DataRow = S.Report("BOUY_BUFR")
                    Assert.True(bufr IsNot Nothing, S.Logs())
                    Dim decoded = Station.Decode(CType(bufr("BufrContent"), Byte()))
                    ' The decoded BUFR holds the same inputs in SI units: 1010.3 hPa → 101030 Pa,
                    ' 15.2 °C → 288.35 K and 5.0 °C → 278.15 K.
                    For Each kv As String() In {({"nonCoordinatePressure", "101030"}), ({"pressureReducedToMeanSeaLevel", "101250"}), ({"airTemperature", "288.35"}),
                                               ({"dewpointTemperature", "278.15"}), ({"windDirection", "270"}), ({"windSpeed", "5"})}
                        Assert.Contains(New KeyValuePair(Of String, String)(kv(0), kv(1)), decoded)
                    Next
                    Assert.True(Station.TurnsGreen(S, CType(Station.Part(f, "lblstatus"), Label)), "status label not green")
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub TheBuoyKeptAfterTheBufrStillHoldsTheTypedTimeQualityIndicator()
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Station.Modal(Sub() Station.Invoke(main, "mnuSubBouy_Click", Nothing, EventArgs.Empty), "frmBuoyptr",
                Sub(f)
                    Station.SetText(f, "txtAirTemperature", "15.2", "txtAirPressure", "1010.3", "txtRH", "50", "txtQll", "1", "txtQt", "2", "txtQAA", "3")
                    Station.Click(f, "Button1")
                    ' The quality indicators 1, 2 and 3 are expected as the group "6123/".
                    Assert.Contains(" 6123/ ", CType(Station.Part(f, "txtReport"), TextBox).Text)
                    ' The buoy object held by MDL_Assign must still produce that group when the
                    ' report is generated again after the BUFR step.
                    Dim buoy As CLS_BUOY = CType(Station.ProgramType("MDL_Assign").GetField("_buoy").GetValue(Nothing), CLS_BUOY)
                    Assert.Contains(" 6123/ ", buoy.GenerateReport())
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub StationPressureRisingAcross1000hPaCodesARise()
        Dim buoy As New CLS_BUOY
        buoy.SetParameter(CLS_BUOY.Parameters.S1_StationLevelPressure, "1001.0")
        buoy.SetParameter(CLS_BUOY.Parameters.PressureAtStationLevel_ThreeHoursAgo, "998.7")
        ' 1001.0 − 998.7 = 2.3 hPa, so the tendency group is 5, then 2, then 023.
        Assert.Contains(" 52023", buoy.GenerateReport())
    End Sub

    <Fact>
    Public Sub TendencyAmountWithoutThePressureThreeHoursAgoLeavesItsCharacteristicMissing()
        Dim buoy As New CLS_BUOY
        buoy.SetParameter(CLS_BUOY.Parameters.S1_StationLevelPressure, "1001.0")
        buoy.SetParameter(CLS_BUOY.Parameters.PressureAtStationLevel_ThreeHoursAgo, "")
        buoy.SetParameter(CLS_BUOY.Parameters.S1_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation, "2.3", 0, 10)
        ' When the pressure three hours ago is empty, only the typed amount 023 is coded and the
        ' characteristic is left as "/".
        Assert.Contains(" 5/023", buoy.GenerateReport())
    End Sub

    <Fact>
    Public Sub GpsPositionFromTheSensorsKeepsQffAndTheReportPosition()
        For Each kv As String() In {({"ID", "OIBB"}), ({"BoyeA1bw", "23"}), ({"BoyeNum", "5"}), ({"Mogheyat", "1"}), ({"Lat", "27.30.00"}), ({"Long", "52.36.00"}), ({"WSUnit", "1"})}
            SetConfig(kv(0), kv(1))
        Next
        S.Db.Execute("INSERT INTO tblLoggerModules (LoggerModuleID, WMOCode, LoggerModuleName, ChannelNumber) VALUES (1, 40754, 'M1', 5)")
        S.Db.Execute("INSERT INTO tblJoinSensorType_LoggerModule (JoinSensorType_LoggerModuleID, FK_LoggerModuleID, FK_SensorTypeID, ChannelName, SensorAliasName, SensorValue, LastValueUpdatedDateTime) " &
                     "VALUES (1, 1, 1, 'CH1', 'Air Pressure', 1010.3, GETDATE()), (2, 1, 1, 'CH2', 'Air Temperature', 15.2, GETDATE()), (3, 1, 1, 'CH3', 'rel. Humidity', 50, GETDATE()), " &
                     "(4, 1, 1, 'CH4', 'GPS latitude', 27.45, GETDATE()), (5, 1, 1, 'CH5', 'GPS Longitude', 52.15, GETDATE())")
        S.Db.Execute("INSERT INTO tblFRC (WMOCode, Fk_JoinSensorType_LoggerModuleID, Value, FRCDateTime) VALUES (40754, 2, 14.0, DATEADD(hour, -12, GETDATE()))")
        ' The static position fields are saved here and restored in Finally, because the form's
        ' load overwrites them from the GPS sensors.
        Dim lat As Object = Station.ProgramType("mdlConfig").GetField("stLattittude").GetValue(Nothing)
        Dim lng As Object = Station.ProgramType("mdlConfig").GetField("stLongtude").GetValue(Nothing)
        Try
            Using catcher As New MsgBoxCatcher, main As New frmMain
                Station.Modal(Sub() Station.Invoke(main, "mnuSubBouy_Click", Nothing, EventArgs.Empty), "frmBuoyptr",
                    Sub(f)
                        ' The form's load read the GPS sensors; a refresh computes QFF with that latitude.
                        Dim qff = CType(Station.Part(f, "txtQFF"), TextBox)
                        ' QFF is cleared so that a number appearing after refresh proves the
                        ' refresh computed it.
                        qff.Text = ""
                        Station.Click(f, "btnRefresh")
                        Assert.True(IsNumeric(qff.Text), qff.Text & S.Logs())
                        Station.Click(f, "Button1")
                        ' The position comes from the GPS sensors (27.45, 52.15), not from the
                        ' configured 27.30.00 and 52.36.00 that produced 127500 052600 above.
                        Assert.Contains(" 127750 052250 ", CType(Station.Part(f, "txtReport"), TextBox).Text)
                    End Sub)
            End Using
        Finally
            ' Removes the module, sensors and FRC row added above, so later tests in the
            ' collection start without them.
            S.Db.Execute("DELETE FROM tblFRC")
            S.Db.Execute("DELETE FROM tblJoinSensorType_LoggerModule")
            S.Db.Execute("DELETE FROM tblLoggerModules")
            Station.SetField("mdlConfig", "stLattittude", lat)
            Station.SetField("mdlConfig", "stLongtude", lng)
        End Try
    End Sub

    <Fact>
    Public Sub LeavingTheSalinityListMovesFocusWhereTheUserWent()
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Station.Modal(Sub() Station.Invoke(main, "mnuSubBouy_Click", Nothing, EventArgs.Empty), "frmBuoyptr",
                Sub(f)
                    Dim list = CType(Station.Part(f, "ListView1"), ListView)
                    Dim remove = CType(Station.Part(f, "btnRemoveSalinity"), Button)
                    list.Items.Add(New ListViewItem(New String() {"5", "20", "35"}))
                    ' DoEvents after each focus move lets the focus events run before the next
                    ' step.
                    list.Focus() : Application.DoEvents()
                    list.Items(0).Selected = True : Application.DoEvents()
                    remove.Focus() : Application.DoEvents()
                    ' Moving focus from the list onto the remove button must not disable it before
                    ' it can be clicked.
                    Assert.True(remove.Enabled, "the remove button was disabled as focus moved onto it")
                    list.Focus() : Application.DoEvents()
                    CType(Station.Part(f, "txtTemp"), Control).Focus() : Application.DoEvents()
                    Assert.Equal("txtTemp", f.ActiveControl.Name)
                    ' Leaving the list for a control other than the remove button moves focus
                    ' there and disables the button.
                    Assert.False(remove.Enabled)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub RemovingEveryDepthInTheBuoySettingsClearsTheStoredList()
        ' One stored depth, so the settings list should open with a single item.
        SetConfig("omgh", "5|")
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Station.Modal(Sub() Station.Invoke(main, "mnuSubBouy_Click", Nothing, EventArgs.Empty), "frmBuoyptr",
                Sub(f)
                    Station.Invoke(f, "txmnuSettings_Click", Nothing, EventArgs.Empty)
                    Application.DoEvents()
                    ' The settings window is found among the open forms by name.
                    Dim s As Form = Application.OpenForms.Cast(Of Form).First(Function(x) x.Name = "frmSettingsb")
                    Dim list = CType(Station.Part(s, "ListView1"), ListView)
                    Assert.Equal(1, list.Items.Count)
                    list.Items(0).Selected = True
                    Station.Click(s, "btnRemoveSalinity")
                    Station.Click(s, "btnSave")
                    ' After the only depth is removed and saved, the setting is expected to be
                    ' empty.
                    Assert.Equal("", GetConfig("omgh"))
                End Sub)
        End Using
    End Sub
End Class
