''' <summary>
''' Wind and important parameters (frmWindANDImportantParameter, from frmMain's menu): wind gauges,
''' 10-minute means, 24-hour strongest wind, present temperature, humidity and pressure.
''' </summary>
<Collection("Live")>
Public Class WindTests
    ''' <summary>
    ''' The shared Live fixture; every test reseeds sensors and clears the reading tables it uses.
    ''' </summary>
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
    End Sub

    ' One clock for a test's readings: a speed and its direction of one moment share their second.
    Private ReadOnly Started As Date = Date.Now

    Private Sub Reading(ByVal table As String, ByVal sensor As Integer, ByVal value As Double, ByVal minutesAgo As Integer)
        ' tblFRC keeps its time in FRCDateTime, and every other table in SampleDateTime.
        Dim column As String = If(table = "tblFRC", "FRCDateTime", "SampleDateTime")
        ' Number and date are formatted with the invariant culture, so the Farsi settings cannot
        ' change the decimal point or the date form in the SQL.
        S.Db.Execute("INSERT INTO " & table & " (WMOCode, Fk_JoinSensorType_LoggerModuleID, Value, " & column & ") VALUES (40754, " & sensor & ", " & value.ToString(Globalization.CultureInfo.InvariantCulture) & ", '" & Started.AddMinutes(-minutesAgo).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "')")
    End Sub

    <Fact>
    Public Sub TheWindowShowsGaugesMeansAndTheStrongestWind()
        ' Sensors assigns join IDs in list order: 1 is wind speed, 2 is wind direction, then
        ' temperature, humidity and pressure.
        S.Sensors("Wind Speed|5|7|1", "Wind Direction|6|123|1", "Air Temperature|1|18.26|1", "rel. Humidity|2|41.04|1", "Air Pressure|3|880.55|1")
        S.Db.Execute("DELETE FROM tblFRC")
        S.Db.Execute("DELETE FROM tblSamplings")
        S.Db.Execute("DELETE FROM tblMonthlySensorMinMax")
        ' FRC pairs at 1, 3 and 5 minutes: speeds 4, 6, 8 average to 6, and directions 90, 100,
        ' 110 average to 100.
        For Each r In {({4, 90, 1}), ({6, 100, 3}), ({8, 110, 5})}
            Reading("tblFRC", 1, r(0), r(2))
            Reading("tblFRC", 2, r(1), r(2))
        Next
        ' A gust sampled half an hour ago beats the strongest FRC value.
        Reading("tblSamplings", 1, 12, 30)
        ' The sampled gust of 12 beats the highest FRC speed of 8, so the 24-hour maximum is 12
        ' with its direction 200.
        Reading("tblSamplings", 2, 200, 30)
        Using main As New frmMain
            ' The menu handler opens the window's default instance, which stays open after frmMain
            ' is disposed.
            Station.Invoke(main, "mnuWindANDIMportantP_Click", Nothing, EventArgs.Empty)
        End Using
        Dim f As Form = Station.DefaultForm("frmWindANDImportantParameter")
        Try
            ' The refresh timer is stopped so that no tick changes the fields while they are
            ' checked.
            CType(Station.Part(f, "tmrUpdateValue4Wind"), Timers.Timer).Enabled = False
            Dim text = Function(name As String) CType(Station.Part(f, name), TextBox).Text
            Assert.Equal(7.0, CType(Station.Part(f, "GaugeBox2"), clsGaugePanel.GaugeBox).Value)
            Assert.Equal(120.0, CType(Station.Part(f, "GaugeBox1"), clsGaugePanel.GaugeBox).Value)
            Assert.Equal("6", text("txtWSAvg_10"))
            Assert.Equal("100", text("txtWDAvg_10"))
            Assert.Equal("12", text("txtWSMax_24"))
            Assert.Equal("200", text("txtWDMax_24"))
            ' Displayed values are 18.26 → 18.3, 41.04 → 41 and 880.55 → 880.6.
            Assert.Equal("18.3", text("txtTemperature"))
            Assert.Equal("41", text("txtHumidity"))
            Assert.Equal("880.6", text("txtPressure"))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TheWindowSumsTheRainOfEachSynopticPeriod()
        S.Sensors("Rain|7|0.4|1")
        S.Db.Execute("DELETE FROM tblSamplings")
        ' Hours from today's midnight, as the window builds its periods; the evening ones may lie ahead.
        For Each r In {({-12, 3.0}), ({1, 0.2}), ({4, 1.0}), ({19, 0.5}), ({23.5, 0.8})}
            S.Db.Execute("INSERT INTO tblSamplings (WMOCode, Fk_JoinSensorType_LoggerModuleID, Value, SampleDateTime) VALUES (40754, 1, " & r(1).ToString(Globalization.CultureInfo.InvariantCulture) & ", '" & Date.Now.Date.AddHours(r(0)).ToString("yyyy/MM/dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "')")
        Next
        Using main As New frmMain
            Station.Invoke(main, "mnuWindANDIMportantP_Click", Nothing, EventArgs.Empty)
        End Using
        Dim f As Form = Station.DefaultForm("frmWindANDImportantParameter")
        Try
            CType(Station.Part(f, "tmrUpdateValue4Wind"), Timers.Timer).Enabled = False
            Dim text = Function(name As String) CType(Station.Part(f, name), TextBox).Text
            ' The expected sums are 0.2+1.0 since midnight, 0.2 in 0–3, 1.0 in 3–6, 0.5+0.8 in the
            ' evening, 0.5 in 18–21, 0.8 in 21–24 and 3.0+0.2+1.0 over 24 hours, while txtRain
            ' shows the sensor's current value of 0.4.
            Assert.Equal({"1.2", "0.2", "1", "1.3", "0.5", "0.8", "4.2", "0.4"}, {text("txt_00"), text("txt0_3"), text("txt3_6"), text("txt_18"), text("txt18_21"), text("txt21_24"), text("txt_24"), text("txtRain")})
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
