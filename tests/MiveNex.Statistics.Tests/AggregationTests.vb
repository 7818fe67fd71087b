''' <summary>What the report procedures compute from tblSamplings and tblDaily.</summary>
<Collection("statistics")>
Public Class AggregationTests
    ''' <summary>
    ''' The Station fixture of the "statistics" collection supplies the seeded samples and daily
    ''' values that every figure below is computed from.
    ''' </summary>
    Private ReadOnly S As Station

    Public Sub New(ByVal station As Station)
        S = station
    End Sub

    <Fact>
    Public Sub PivotHasOneColumnPerRealSensorAndKeepsBothEndsOfTheRange()
        Dim t As DataTable = S.Db.Execute("EXEC usp_Report_By_Sensor_with_Pivot_Datetime '40754', '2026/11/01 10:00:00', '2026/11/01 10:10:00'")
        ' There is one column per sensor with data, named after the sensor, plus DateTimes.
        Assert.Equal({"DateTimes", "Air Temperature", "rel. humidity", "Wind Speed", "Wind Direction", "Rain"}, t.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray())
        ' Both the 10:00 and 10:10 samples are returned, so both ends of the range count. The
        ' 10:20 sample of that day is left out.
        Assert.Equal(2, t.Rows.Count)
        ' Row 1 is the 10:10 sample. Skip(1) drops the DateTimes cell.
        Assert.Equal({12.34, 55, 5, 237, 0.4}, t.Rows(1).ItemArray.Skip(1).Select(Function(v) CDbl(v)).ToArray())
    End Sub

    <Fact>
    Public Sub YearReportAveragesSumsAndTakesExtremesPerMonth()
        Dim t As DataTable = S.Db.Execute("EXEC usp_tblDaily_YearReport 40754, 2026")
        ' Only November and December have daily rows, so only those months come back, in month
        ' order.
        Assert.Equal({11, 12}, t.AsEnumerable().Select(Function(r) CInt(r("MONTHs"))).ToArray())
        Dim nov As DataRow = t.Rows(0)
        Assert.Equal(10.5, CDbl(nov("AirTemperatureAvg")))
        Assert.Equal(17, CDbl(nov("AirTemperatureMax")))
        Assert.Equal(3, CDbl(nov("AirTemperatureMin")))
        Assert.Equal(61, CDbl(nov("HumidityAvg")))
        Assert.Equal(3.75, CDbl(nov("RainSum")))
        Assert.Equal(12, CDbl(nov("WSMax")))
    End Sub
End Class
