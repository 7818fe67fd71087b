''' <summary>
''' Each statistical report run through its form's own handlers against the seeded station; the
''' figures are those the samples and daily values give, and the Excel the code fills holds them.
''' </summary>
<Collection("statistics")>
Public Class ReportTests
    Private ReadOnly S As Station

    Public Sub New(ByVal station As Station)
        S = station
    End Sub

    <Fact>
    Public Sub ReportByDateAndHourShowsTheDaysExtremesAndExportsOneColumnPerSensor()
        Dim f As frmDateTime = Open(Of frmDateTime)()
        Range(f, New Date(2026, 11, 1), New Date(2026, 11, 1, 23, 59, 59))
        Raise(f, "tsbReport_Click")
        ' 1 November has three samples: 10:00, 10:10 and 10:20.
        Assert.Equal(3, CType(Ctl(Of DataGridView)(f, "DataGridView1").DataSource, DataTable).Rows.Count)
        ' Temperatures are 10.5, 12.34 and 8. The maximum shows as 12.3 and the minimum as 8.
        Assert.Equal("12.3", Ctl(Of TextBox)(f, "txtmaxtemp").Text)
        Assert.Equal("8", Ctl(Of TextBox)(f, "txtmintemp").Text)
        Assert.Equal("55", Ctl(Of TextBox)(f, "txtminhumidity").Text)
        Assert.Equal("70", Ctl(Of TextBox)(f, "txtmaxhumidity").Text)
        ' Wind speeds 3.4, 5 and 4.1 average about 4.17, shown as "4".
        Assert.Equal("4", Ctl(Of TextBox)(f, "txtavgws").Text)
        Assert.Equal("5", Ctl(Of TextBox)(f, "txtmaxwindspeed").Text)
        Assert.Equal("240", Ctl(Of TextBox)(f, "txtmaxwd").Text)
        ' Rain is 0.2 + 0.4 + 0.1 = 0.7 over the three samples.
        Assert.Equal("0.7", Ctl(Of TextBox)(f, "txtSumRain").Text)

        Raise(f, "tsbExporttoExcel_Click")
        Dim x() As String = Excel()
        ' Row 2 of the export holds the headers. Rows 3 to 5 hold the three samples in time order.
        Assert.Equal({"Date/Time", "Air Temperature", "rel. humidity", "Wind Speed", "Wind Direction", "Rain"}, Row(x, 2))
        Assert.Equal({"10.5", "60", "3.4", "90", "0.2"}, Row(x, 3).Skip(1).ToArray())
        Assert.Equal({"8", "70", "4.1", "100", "0.1"}, Row(x, 5).Skip(1).ToArray())
        Assert.True(Ctl(Of ToolStripButton)(f, "btnPrint").Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub ReportByDateAndHourOverARangeEndingBeforeItStartsShowsNoFigures()
        Dim f As frmDateTime = Open(Of frmDateTime)()
        ' A start after the end yields no rows, and each figure box shows "-".
        Range(f, New Date(2026, 11, 2), New Date(2026, 11, 1))
        Raise(f, "tsbReport_Click")
        Assert.Equal(0, CType(Ctl(Of DataGridView)(f, "DataGridView1").DataSource, DataTable).Rows.Count)
        Assert.Equal("-", Ctl(Of TextBox)(f, "txtmaxtemp").Text)
        Assert.Equal("-", Ctl(Of TextBox)(f, "txtmaxwindspeed").Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ReportByOneSensorCountsItsSamplesAndExportsThem()
        Dim f As frmReportBySensorName = Open(Of frmReportBySensorName)()
        Dim sensors As ComboBox = Ctl(Of ComboBox)(f, "ComboBox1")
        ' The list holds only the sensors the station has, in this order.
        Assert.Equal({"Air Temperature", "rel. humidity", "Wind Speed", "Wind Direction", "Rain"}, sensors.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray())
        Range(f, New Date(2026, 11, 1), New Date(2026, 11, 2, 23, 0, 0))
        Raise(f, "Button1_Click")
        Dim grid As DataGridView = Ctl(Of DataGridView)(f, "DataGridView1")
        Assert.Equal(Msg("_0150"), grid.Columns(0).HeaderText)
        ' Nov 1 to Nov 2 23:00 covers the three 1 November samples and the 30 of 2 November. The
        ' count label reads 4.
        Assert.Equal({10.5, 12.34, 8.0, 30.0}, CType(grid.DataSource, DataTable).AsEnumerable().Select(Function(r) CDbl(r(0))).ToArray())
        Assert.Equal("4" & Msg("_0152"), Ctl(Of Label)(f, "Label4").Text)

        Raise(f, "Button3_Click_1")
        Dim x() As String = Excel()
        ' In this export the first column is blank. The value is in column 1, with row 3 for the
        ' first sample and row 6 for the fourth.
        Assert.Equal({"", "Sensor Value", "Date Time"}, Row(x, 2))
        Assert.Equal("10.5", Row(x, 3)(1))
        Assert.Equal("30", Row(x, 6)(1))
        f.Close()
    End Sub

    <Fact>
    Public Sub ReportByOneSensorOfAStationWithoutSensorsGetsTheCodesMessages()
        ' 40755 has no sensors. The Finally puts 40754 back because the other statistics tests
        ' rely on it.
        Station.SetField("stWmocode", 40755L)
        Try
            Using c As New MsgBoxCatcher
                Dim f As frmReportBySensorName = Open(Of frmReportBySensorName)()
                Raise(f, "Button1_Click")
                ' Both messages appear, _0154 first, and no others.
                Assert.Equal({Msg("_0154"), Msg("_0153")}, c.Texts.ToArray())
                f.Close()
            End Using
        Finally
            Station.SetField("stWmocode", 40754L)
        End Try
    End Sub

    <Fact>
    Public Sub ChartOfTwoSensorsPutsBothSeriesOverTheirSamples()
        Dim f As frmReportBySensorNameCHART = Open(Of frmReportBySensorNameCHART)()
        Dim c1 As ComboBox = Ctl(Of ComboBox)(f, "ComboBox1")
        Dim c2 As ComboBox = Ctl(Of ComboBox)(f, "ComboBox2")
        c1.SelectedItem = "Air Temperature"
        c2.SelectedItem = "Wind Speed"
        Range(f, New Date(2026, 11, 1), New Date(2026, 11, 1, 23, 0, 0))
        Raise(f, "Button4_Click")
        Dim x() As String = Excel()
        ' Here the header is at index 1, directly under the sheet marker, unlike the Row 2 header
        ' of the other exports.
        Assert.Equal({"Air Temperature", "Wind Speed", "Date Time"}, Row(x, 1))
        Assert.Equal({"10.5", "3.4", "2026/11/01-10:00:00"}, Row(x, 2))
        Assert.Equal({"8", "4.1", "2026/11/01-10:20:00"}, Row(x, 4))
        ' The chart block follows the data rows. Its next two lines give each series' name, values
        ' and x range.
        Dim chart As Integer = Array.IndexOf(x, "[Chart1] xl3DLine")
        Assert.True(chart > 0)
        Assert.Equal({"Air Temperature", "=Sheet1!A2:A4", "=Sheet1!C2:C4"}, Row(x, chart + 1))
        Assert.Equal({"Wind Speed", "=Sheet1!B2:B4", "=Sheet1!C2:C4"}, Row(x, chart + 2))
        f.Close()
    End Sub

    <Fact>
    Public Sub MonthlyReportListsEachDayAndTheMonthsTotalsAndExtremes()
        Dim f As frmReportMonthly = Open(Of frmReportMonthly)()
        ' Month indexes are zero-based, so 10 is November.
        Ctl(Of ComboBox)(f, "cmbMonth").SelectedIndex = 10
        Ctl(Of ComboBox)(f, "cmbYear").SelectedItem = "2026"
        Raise(f, "btnReport_Click")
        Dim x() As String = Excel()
        ' Day d is on row 4 + d, so 1 November is on row 5. 3 November has no daily row and shows
        ' "-".
        Assert.Equal({"1", "5", "15.3", "10", "40", "80", "60", "1.25", "7", "240", "2.5", "6.3", "70", "50", "45", "2", "20"}, Row(x, 5))
        Assert.Equal({"2", "3", "17"}, Row(x, 6).Take(3).ToArray())
        Assert.Equal("180", Row(x, 6)(9))
        Assert.Equal("-", Row(x, 7)(1))
        ' Column 7 of row 36 is November's rain sum, 3.75, shown to one decimal.
        Assert.Equal({"8", "3.8"}, {Row(x, 36)(1), Row(x, 36)(7)})
        Assert.Equal("4", Row(x, 37)(1))
        ' Rows 36–38 follow the 31 day rows. Row 38 holds November's lowest temperature 3, highest
        ' 17 and strongest wind 12, the same figures usp_tblDaily_YearReport gives.
        Assert.Equal({"3", "17", "12"}, {Row(x, 38)(1), Row(x, 38)(2), Row(x, 38)(8)})
        Assert.True(Ctl(Of Button)(f, "btnPrint").Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub MonthlyReportInThePersianCalendarPutsEachDayOnItsPersianDate()
        Dim f As frmReportMonthlyshamsi = Open(Of frmReportMonthlyshamsi)()
        ' Index 7 is the eighth Persian month, Aban.
        Ctl(Of ComboBox)(f, "cmbMonth").SelectedIndex = 7
        Ctl(Of ComboBox)(f, "cmbYear").SelectedItem = "1405"
        Raise(f, "btnReport_Click")
        Dim x() As String = Excel()
        ' 2026-11-01 and 2026-11-02 are Aban 10 and 11, 1405: rows 14 and 15.
        Assert.Equal({"10", "5", "15.3", "10"}, Row(x, 14).Take(4).ToArray())
        Assert.Equal("240", Row(x, 14)(9))
        Assert.Equal({"11", "3", "17"}, Row(x, 15).Take(3).ToArray())
        ' Aban 1 (row 5) has no data.
        Assert.Equal("-", Row(x, 5)(1))
        Assert.Equal({"8", "3.8"}, {Row(x, 36)(1), Row(x, 36)(7)})
        f.Close()
    End Sub

    <Fact>
    Public Sub WeeklyReportExportsTheDailyValuesOfThePickedPersianDays()
        Dim f As frmHaftegiA = Open(Of frmHaftegiA)()
        Using c As New MsgBoxCatcher
            ' 2026-11-01 and 2026-11-02 are Aban 10 and 11, 1405.
            Ctl(Of ShamsiCalendar.ShamsiCalendarPicker)(f, "ShamsiCalendarPicker1").Text = "1405/08/10"
            Ctl(Of ShamsiCalendar.ShamsiCalendarPicker)(f, "ShamsiCalendarPicker2").Text = "1405/08/11"
            ' The days come from the two Persian pickers. Range sets a whole-day time span on a
            ' date outside the data.
            Range(f, New Date(2026, 1, 1, 0, 0, 0), New Date(2026, 1, 1, 23, 59, 59))
            Raise(f, "tsbExporttoExcel_Click")
            Dim x() As String = Excel()
            ' Values are exported unrounded here (15.26), while the monthly report shows 15.3.
            Assert.Equal({"5", "15.26", "10", "40", "80", "60", "1.25", "7", "240", "6.3"}, Row(x, 5).Skip(1).ToArray())
            Assert.Equal({"3", "17", "11"}, Row(x, 6).Skip(1).Take(3).ToArray())
            ' The total row comes straight after the two day rows.
            Assert.Equal("جمع", Row(x, 7)(0))
            Assert.Empty(c.Texts)
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub YearlyReportPrintsTwoCopiesOfEachMonthsFigures()
        Dim f As frmYearlyReport = Open(Of frmYearlyReport)()
        Ctl(Of ComboBox)(f, "cmbYear").SelectedItem = "2026"
        Dim log As New StringWriter
        ' Console output is captured while printing so the copy count can be checked. The Finally
        ' restores the console even if the handler throws.
        Dim out As TextWriter = Console.Out
        Console.SetOut(log)
        Try
            Raise(f, "btnOK_Click")
        Finally
            Console.SetOut(out)
        End Try
        Dim x() As String = Excel()
        ' Row 4 + month: November and December.
        Assert.Equal({"3", "17", "10.5", "30", "90", "61", "3.8", "12", "180"}, Row(x, 15).Skip(1).Take(9).ToArray())
        Assert.Equal({"-2", "9", "4"}, Row(x, 16).Skip(1).Take(3).ToArray())
        Assert.Equal("40", Row(x, 16)(9))
        Assert.Contains("copies 2", log.ToString)
        f.Close()
    End Sub

    <Fact>
    Public Sub PressureAndTemperatureReportListsTheThreeReadingsOfEachDay()
        Dim f As frmPressuretemperatureReport = Open(Of frmPressuretemperatureReport)()
        Ctl(Of ComboBox)(f, "cmbMonth").SelectedIndex = 10
        Ctl(Of ComboBox)(f, "cmbYear").SelectedItem = "2026"
        Raise(f, "btnReport_Click")
        Dim x() As String = Excel()
        ' 1 November gives three readings, each a group of three values, in columns 1 to 9.
        Assert.Equal({"14", "1014", "879", "9", "1016", "882", "6", "1015.2", "880"}, Row(x, 5).Skip(1).Take(9).ToArray())
        Assert.Equal({"30", "15"}, {Row(x, 36)(1), Row(x, 37)(1)})
        f.Close()
    End Sub

    <Fact>
    Public Sub PressureAndTemperatureReportOfAMonthWithOneDayListsThatDay()
        Dim f As frmPressuretemperatureReport = Open(Of frmPressuretemperatureReport)()
        ' Index 11 is December, which has a single day of data.
        Ctl(Of ComboBox)(f, "cmbMonth").SelectedIndex = 11
        Ctl(Of ComboBox)(f, "cmbYear").SelectedItem = "2026"
        Raise(f, "btnReport_Click")
        Dim x() As String = Excel()
        Assert.Equal({"8", "1019", "884", "2", "1021", "886", "0", "1020", "885"}, Row(x, 5).Skip(1).Take(9).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub YearlyReportGivesTheDirectionOfTheYearsStrongestWind()
        Dim f As frmYearlyReport = Open(Of frmYearlyReport)()
        Ctl(Of ComboBox)(f, "cmbYear").SelectedItem = "2026"
        Raise(f, "btnReport_Click")
        Dim x() As String = Excel()
        ' December has the year's strongest wind, 20 m/s, so its direction is the year's.
        Assert.Equal({"20", "40"}, Row(x, 19).Skip(8).Take(2).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub PersianDateReportShowsAndExportsOnlyTheChosenSensors()
        Dim f As frmshamsisensor = Open(Of frmshamsisensor)()
        Dim sensors As ComboBox = Ctl(Of ComboBox)(f, "cboSensors")
        Using c As New MsgBoxCatcher
            ' Wind Speed is added twice. The second add is refused with a message, so the grid
            ' gets each chosen sensor once.
            For Each name As String In {"Air Temperature", "Wind Speed", "Wind Speed"}
                sensors.SelectedItem = name
                Raise(f, "Button1_Click")
            Next
            Ctl(Of ShamsiCalendar.ShamsiCalendarPicker)(f, "ShamsiCalendarPicker1").Text = "1405/08/10"
            Ctl(Of ShamsiCalendar.ShamsiCalendarPicker)(f, "ShamsiCalendarPicker2").Text = "1405/08/10"
            ' Both pickers give 1 November. Ending at 10:15 keeps the 10:00 and 10:10 samples and
            ' leaves out 10:20.
            Range(f, New Date(2026, 1, 1, 0, 0, 0), New Date(2026, 1, 1, 10, 15, 0))
            Raise(f, "btnReport_Click")
            Dim grid As DataGridView = Ctl(Of DataGridView)(f, "DataGridView1")
            ' Columns of sensors not chosen stay in the grid but are hidden, so only visible
            ' columns are compared.
            Assert.Equal({"DateTimes", "Air Temperature", "Wind Speed"}, grid.Columns.Cast(Of DataGridViewColumn).Where(Function(k) k.Visible).Select(Function(k) k.HeaderText).ToArray())

            Raise(f, "btnExporttoexcel_Click")
            Dim x() As String = Excel()
            Assert.Equal({"DateTimes", "Air Temperature", "Wind Speed"}, Row(x, 2))
            Assert.Equal({"10.5", "3.4"}, Row(x, 3).Skip(1).ToArray())
            Assert.Equal({"12.34", "5"}, Row(x, 4).Skip(1).ToArray())
            ' Only two samples fall in the range, so no third data line follows them.
            Assert.Equal("", x(6))
            ' The third pick was already in the list.
            Assert.Equal({"you insert it before."}, c.Texts.ToArray())
        End Using
        f.Close()
    End Sub
End Class
