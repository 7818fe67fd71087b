''' <summary>
''' Each report job of the service, run through the service's own routine for its slot, stores its
''' report (and BUFR) from the station's values in the database.
''' </summary>
Public Class ReportTests

    <Fact>
    Public Sub Synop_StoresTextWithStationValues_AndBufr()
        Using run As New ServiceRun
            ' The sensor currently reads 881.2. Against the sample from 180 minutes back, that is
            ' a change of 881.2 − 880.1 = 1.1, the rise that group 5 is expected to show.
            run.Sample(3, 180, 880.1)
            run.Sample(3, 120, 880.6)
            run.Sample(3, 60, 880.9)
            ' The job is called directly, so neither the slot masks nor the tick's timing play any
            ' part.
            run.Service.Synop_Create()

            Dim text As String = run.Reports("SYNOP").Rows(0)("ReportContent").ToString
            ' Some heading characters may take either of two values, so the pattern accepts both;
            ' a space is also expected after the time group.
            Assert.Matches("^ZCZC 008\r\nS[MI]IR4[01] OIII \d{6} \r\nAAXX \d{5}\r\n40754 ", text)
            Assert.Contains(" 10215 ", text)   ' air temperature 21.5
            Assert.Contains(" 38812 ", text)   ' station pressure 881.2
            Assert.Contains(" 52011 ", text)   ' rising 1.1 hPa in 3 hours
            Assert.EndsWith("=" & vbCrLf & "NNNN", text)

            Dim d = Bufr.Decode(CType(run.Reports("SYNOP_BUFR").Rows(0)("BufrContent"), Byte()))
            Assert.Equal("40", Bufr.Value(d, "blockNumber"))
            Assert.Equal("754", Bufr.Value(d, "stationNumber"))
            ' The stored values are converted to BUFR units: 21.5 °C + 273.15 = 294.65 K, and
            ' 881.2 hPa is 88120 Pa.
            Assert.Equal("294.65", Bufr.Value(d, "airTemperature"))
            Assert.Equal("88120", Bufr.Value(d, "nonCoordinatePressure"))
            Assert.Equal("40", Bufr.Value(d, "relativeHumidity"))
            Assert.Equal("230", Bufr.Value(d, "windDirection"))
            Assert.Equal("5", Bufr.Value(d, "windSpeed"))
        End Using
    End Sub

    <Fact>
    Public Sub Metar_StoresTextFromSensorsAndStoredSamples_AndBufr()
        Using run As New ServiceRun
            For m As Integer = 1 To 9
                ' Direction samples run from 226 to 234 and average 230. Speed samples run from 4⅓
                ' to 7 m/s and average about 5.67; as 6 m/s that is about 11.7 kt, printed as 12.
                run.Sample(4, m, 225 + m)
                run.Sample(5, m, 4 + m / 3)
            Next
            run.Service.Metar_Create()

            ' minutes 28 and 29 make the half-hour report, any other minute the hourly one
            Dim type As String = If(Now.Minute = 28 OrElse Now.Minute = 29, "METARHALFHOUR", "METAR")
            Dim text As String = run.Reports(type).Rows(0)("ReportContent").ToString
            Assert.Matches("^ZCZC 008\r\nSAIR42 OIII \d{6}\r\nMETAR OIII \d{6}Z AUTO ", text)
            Assert.Contains(" 23012KT ", text)     ' mean direction 230, mean speed 6 m/s
            Assert.Contains(" 22/07 Q1016", text)  ' 21.5, dew point from T and RH, QNH from 881.2 hPa at 1191 m
            ' This only requires the stored BUFR to decode to at least one element.
            Assert.NotEmpty(Bufr.Decode(CType(run.Reports(type & "_BUFR").Rows(0)("BufrContent"), Byte())))
        End Using
    End Sub

    <Fact>
    Public Sub Metar_CloudAmountsSetByTheirCodesPrintAsThoseCodes()
        TestRegistry.SetConfig("AboveHeight", "1500")
        Dim metar As New cMETAR
        metar.SetParameter(cMETAR.Parameters.CloudAmount_1, "FEW")
        metar.SetParameter(cMETAR.Parameters.CloudHeight_1, 600)
        metar.SetParameter(cMETAR.Parameters.CloudAmount_2, "OVC")
        metar.SetParameter(cMETAR.Parameters.CloudHeight_2, 1500)
        ' Heights given in metres print in hundreds of feet: 600 m is about 1969 ft, printed as
        ' 020.
        Assert.Contains(" FEW020 OVC050 ", metar.GenerateReport())
    End Sub

    <Fact>
    Public Sub MinMax_StoresExtremesOfTheWindow()
        Using run As New ServiceRun
            For h As Integer = 1 To 20
                ' Sample h lies h·60−30 minutes back. Temperatures run from 10.5 (the most recent)
                ' to 20.0 (19.5 hours back), and humidity runs from 31 to 50.
                run.Sample(1, h * 60 - 30, 10 + h / 2)
                run.Sample(2, h * 60 - 30, 30 + h)
            Next
            run.Service.MinMax()

            Dim text As String = run.Reports("MINMAX").Rows(0)("ReportContent").ToString
            Assert.Matches("^ZCZC 008\r\nMMIR43 OIII \d{6}\r\n40754 ", text)
            ' the values are read in the morning (04-06) and midday (11-13) slots only
            If Now.Hour >= 4 AndAlso Now.Hour <= 6 Then Assert.Contains("40754 10200 20105 30050 40031 ", text)
            If Now.Hour >= 11 AndAlso Now.Hour <= 13 Then Assert.Contains("40754 10160 20105", text)
        End Using
    End Sub

    <Fact>
    Public Sub Buoy_StoresTextFromRegistryAndSensors_AndBufr()
        Using run As New ServiceRun
            TestRegistry.SetConfig("chbxBouyAutomatic", "True")
            ' The buoy number shows up in the text as "//123", and the ID is used as the heading's
            ' origin.
            TestRegistry.SetConfig("BoyeNum", "123")
            TestRegistry.SetConfig("BoyeA1bw", "21")
            TestRegistry.SetConfig("ID", "IRBU1")
            TestRegistry.SetConfig("WSUnit", "1")
            run.Service.Buoy()

            Dim text As String = run.Reports("BOUY").Rows(0)("ReportContent").ToString
            Assert.Matches("^ZCZC 008\r\nSSVF46 IRBU1 \d{6}\r\nZZYY //123 ", text)
            ' 21.5 °C and 40 % humidity give a dew point near 7.3, and the station pressure is
            ' 881.2.
            Assert.Contains(" 10215 20073 38812 ", text)
            Dim d = Bufr.Decode(CType(run.Reports("BOUY_BUFR").Rows(0)("BufrContent"), Byte()))
            ' Position comes from the station row's GPSLatitude and GPSLongitude, not from any
            ' sensor.
            Assert.Equal("35.41", Bufr.Value(d, "latitude"))
            Assert.Equal("51.19", Bufr.Value(d, "longitude"))
            ' The expected hour is one ahead of the clock; AddHours makes 23 wrap to 0.
            Assert.Equal(CStr(Now.AddHours(1).Hour), Bufr.Value(d, "hour"))
        End Using
    End Sub

    <Fact>
    Public Sub Climat_StoresLastMonthFromDailyValues_AndBufr()
        Using run As New ServiceRun
            ' Always the first day of the previous month, which for January falls in the previous
            ' year.
            Dim first As Date = New Date(Now.Year, Now.Month, 1).AddMonths(-1)
            For d As Integer = 0 To Date.DaysInMonth(first.Year, first.Month) - 1
                ' Day d gets max 15–19, min 2–4 and mean 8–11, cycling by d; rain is 12 on every
                ' sixth day, starting with the first day.
                run.Db.Execute(String.Format(Globalization.CultureInfo.InvariantCulture, "INSERT INTO tblDaily (WMOCode, DateTimeMilady, AirTemperatureMax, AirTemperatureMin, AirTemperatureAvg, RainSum, SunShine, WSMax, AirPressureAvg, QFFAvg, WaperPressure) VALUES (40754, '{0:yyyy-MM-dd}', {1}, {2}, {3}, {4}, 6, {5}, 881.5, 1015.2, 8.5)", first.AddDays(d), 15 + d Mod 5, 2 + d Mod 3, 8 + d Mod 4, If(d Mod 6 = 0, 12, 0), 8 + d Mod 9))
            Next
            run.Service.climat()

            Dim text As String = run.Reports("CLIMAT").Rows(0)("ReportContent").ToString
            ' The heading carries the two-digit month and the year without its first digit. The
            ' groups 18815 and 20152 match the constant 881.5 and 1015.2 put in every daily row.
            Assert.Matches("^ZCZC\r\nCSIR01 OIII \d{6}\r\nCLIMAT " & first.ToString("MM") & first.ToString("yyyy").Substring(1) & " 40754 111 18815 20152 ", text)
            Assert.NotEmpty(Bufr.Decode(CType(run.Reports("CLIMAT_BUFR").Rows(0)("BufrContent"), Byte())))
        End Using
    End Sub

    <Fact>
    Public Sub Climat_ReportsTheDaysWithThunderAndHail()
        Using run As New ServiceRun
            Dim first As Date = New Date(Now.Year, Now.Month, 1).AddMonths(-1)
            For d As Integer = 0 To Date.DaysInMonth(first.Year, first.Month) - 1
                run.Db.Execute(String.Format(Globalization.CultureInfo.InvariantCulture, "INSERT INTO tblDaily (WMOCode, DateTimeMilady, AirTemperatureMax, AirTemperatureMin, AirTemperatureAvg, RainSum, SunShine, WSMax, AirPressureAvg, QFFAvg, WaperPressure) VALUES (40754, '{0:yyyy-MM-dd}', 15, 2, 8, 0, 6, 8, 881.5, 1015.2, 8.5)", first.AddDays(d)))
            Next
            run.Sensor(6, 4, "Thunder Storme", 0)
            run.Sensor(7, 4, "Hail", 0)
            ' thunder on three days, hail on two of them
            For Each s In {New Integer() {6, 2}, New Integer() {6, 3}, New Integer() {6, 9}, New Integer() {7, 3}, New Integer() {7, 9}}
                ' Samples are placed at 14:00 on the 3rd, 4th and 10th of the month for thunder,
                ' and on the 4th and 10th for hail.
                run.Db.Execute(String.Format("INSERT INTO tblSamplings (WMOCode, Fk_JoinSensorType_LoggerModuleID, Value, SampleDateTime) VALUES (40754, {0}, 1, '{1:yyyy-MM-dd} 14:00:00')", s(0), first.AddDays(s(1))))
            Next
            run.Service.climat()

            Assert.Contains(" 444 ", run.Reports("CLIMAT").Rows(0)("ReportContent").ToString)
            ' The 03 and 02 in this group match the three thunder days and two hail days inserted
            ' above.
            Assert.Contains(" 60302", run.Reports("CLIMAT").Rows(0)("ReportContent").ToString)
        End Using
    End Sub

End Class
