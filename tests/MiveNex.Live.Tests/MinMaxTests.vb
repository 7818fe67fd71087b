''' <summary>Monthly min/max limits per sensor (frmMonthlySensorMinMax) and its config file.</summary>
<Collection("Live")>
Public Class MinMaxTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
    End Sub

    <Fact>
    Public Sub LimitsAreSavedPerMonthAndDefaultsSetForAll()
        ' Two sensors, so "defaults for all" should later produce 2 x 12 = 24 rows.
        S.Sensors("Air Temperature|1|20|1", "Wind Speed|5|3|1")
        S.Db.Execute("DELETE FROM tblMonthlySensorMinMax")
        ' This is the per-station limits file; it is read only after the form has closed.
        Dim file As String = Path.Combine(S.Dir, "ConfigSensorMinMax_40754.txt")
        Using f As New frmMonthlySensorMinMax, msg As New MsgBoxCatcher
            f.Show()
            Dim grid As DataGridView = Station.Part(f, "DataGridView1")
            Dim combo As ComboBox = Station.Part(f, "cmbAliasName")
            Assert.Equal("Air Temperature", combo.SelectedItem)
            ' Fills all twelve month rows: row i gets min -20+i and max 30+i, so month 3 (row 2)
            ' should be stored as -18 and 32.
            For i As Integer = 0 To 11
                grid.Rows(i).Cells("minval").Value = CStr(-20 + i)
                grid.Rows(i).Cells("maxval").Value = CStr(30 + i)
            Next
            Station.Invoke(f, "btnSave_Click", Nothing, EventArgs.Empty)
            Assert.Equal(Station.Msg("_0078"), msg.Texts.Last)
            Dim t = S.Db.Execute("SELECT MonthlySensorMin, MonthlySensorMax FROM tblMonthlySensorMinMax WHERE SensorAliasName = 'Air Temperature' AND MonthNum = 3")
            Assert.Equal(-18.0, CDbl(t.Rows.Cast(Of DataRow).Single()("MonthlySensorMin")))
            Assert.Equal(32.0, CDbl(t.Rows(0)("MonthlySensorMax")))

            ' Defaults for all: each sensor's own range, twelve months each, replacing the saved ones.
            Station.Invoke(f, "btnDefaultAll_Click", Nothing, EventArgs.Empty)
            Assert.Equal(Station.Msg("_0076"), msg.Texts.Last)
            ' The defaults replace the saved limits: 2 sensors x 12 months = 24 rows, and the
            ' grid's third row now shows the default minimum -50.
            Assert.Equal(24, S.Db.Execute("SELECT * FROM tblMonthlySensorMinMax").Rows.Count)
            Assert.Equal("-50", grid.Rows(2).Cells("minval").Value)
            Assert.Equal(60.0, CDbl(S.Db.Execute("SELECT MonthlySensorMax FROM tblMonthlySensorMinMax WHERE SensorAliasName = 'Wind Speed' AND MonthNum = 7").Rows(0)(0)))
            f.Close()
        End Using
        ' Read after the Using block has closed the form; the file should hold one header line
        ' plus one line per stored row, 1 + 24 = 25.
        Dim lines = IO.File.ReadAllLines(file)
        Assert.Equal(25, lines.Length)
        Assert.StartsWith("WMOCode", lines(0))
        Assert.Contains(lines, Function(l) l.StartsWith("40754") AndAlso l.TrimEnd.EndsWith("Wind Speed"))
    End Sub

    ''' <summary>A month left without its minimum stops the save with the code's message; nothing is replaced.</summary>
    <Fact>
    Public Sub AMonthWithoutALimitIsRefused()
        ' Rain is stored with only January's limits, so the other eleven months are empty in the
        ' grid when save is pressed.
        S.Sensors("Rain|7|0|1")
        S.Db.Execute("DELETE FROM tblMonthlySensorMinMax")
        S.Db.Execute("INSERT INTO tblMonthlySensorMinMax (WMOCode, SensorAliasName, MonthNum, MonthlySensorMin, MonthlySensorMax) VALUES (40754, 'Rain', 1, 0, 80)")
        Using f As New frmMonthlySensorMinMax, msg As New MsgBoxCatcher
            f.Show()
            Dim grid As DataGridView = Station.Part(f, "DataGridView1")
            Assert.Equal("80", grid.Rows(0).Cells("maxval").Value)
            grid.Rows(0).Cells("maxval").Value = "100"
            Station.Invoke(f, "btnSave_Click", Nothing, EventArgs.Empty)
            ' The save is refused with the _0079 message as the only message, and the stored
            ' January maximum stays 80 instead of the typed 100.
            Assert.Equal(Station.Msg("_0079"), msg.Texts.Single)
            Assert.Equal(80.0, CDbl(S.Db.Execute("SELECT MonthlySensorMax FROM tblMonthlySensorMinMax").Rows.Cast(Of DataRow).Single()(0)))
        End Using
    End Sub
End Class
