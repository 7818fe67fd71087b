''' <summary>The live dashboard of frmMain: sensor grid, gauges, zoom, enlarged gauge, stale data.</summary>
<Collection("Live")>
Public Class DashboardTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
    End Sub

    <Fact>
    Public Sub GridAndGaugesShowTheStationSensors()
        S.Sensors("Temp|1|21.5|1", "RH|2|40|1", "Dew|4|10.2|1")
        Using f As New frmMain
            Station.Invoke(f, "tmrGridUpdate_Tick", Nothing, EventArgs.Empty)
            Dim grid As DataGridView = Station.Part(f, "DGRD")
            Dim aliases = grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("SensorAliasName").Value)).ToList
            ' Without "virtual sensors" checked the Virtual one stays out of the grid.
            Assert.Equal({"Temp", "RH"}, aliases)
            Assert.Equal(Color.Black, grid.ForeColor)

            ' First pass builds the gauges from the .gdf files, the second sets their values.
            Station.Invoke(f, "tmrUpdateValue_Tick", Nothing, EventArgs.Empty)
            Station.Invoke(f, "tmrUpdateValue_Tick", Nothing, EventArgs.Empty)
            Dim panel As clsGaugePanel.GaugePanel = Station.Part(f, "gaugepanel")
            Assert.Equal(3, panel.Count)
            Assert.Equal(21.5, panel.Gauge("Temp").Value, 3)
            Assert.Equal(10.2, panel.Gauge("Dew").Value, 3)

            Dim zoom As CheckBox = Station.Part(f, "chbZoom")
            zoom.Checked = True
            Assert.False(panel.AutoZoom)

            ' A click on a gauge opens it enlarged in a tab of its own, kept up to date.
            Station.Invoke(f, "gpSensors_ItemClick", panel.Gauge("RH"), "RH", 1, EventArgs.Empty)
            Dim tabs As TabControl = Station.Part(f, "TabControl1")
            Assert.Equal("tabGauge", tabs.SelectedTab.Name)
            Station.Invoke(f, "GaugeUpdate")
            Dim big As clsGaugePanel.GaugeBox = Station.Part(f, "GaugeBox3")
            Assert.Equal(40.0, big.Value, 3)
            StopTimers(f)
        End Using
    End Sub

    ''' <summary>
    ''' Data older than ConnectionTimeOver (6 minutes when the setting is empty) turns the grid and
    ''' the last-update label red and starts the blink, which logs the disconnect.
    ''' </summary>
    <Fact>
    Public Sub StaleDataTurnsRedAndBlinksIntoTheDisconnectLog()
        SetConfig("ConnectionTimeOver", "")
        S.Sensors("Temp|1|21.5|7")
        Using f As New frmMain
            Station.Invoke(f, "tmrGridUpdate_Tick", Nothing, EventArgs.Empty)
            Assert.Equal("6", GetConfig("ConnectionTimeOver"))
            Dim grid As DataGridView = Station.Part(f, "DGRD")
            Dim label As Label = Station.Part(f, "lblLastUpdated")
            Dim blink As Timers.Timer = Station.Part(f, "tmrBlink")
            Assert.Equal(Color.Red, grid.ForeColor)
            Assert.Equal(Color.Red, label.ForeColor)
            Assert.True(blink.Enabled)
            blink.Enabled = False
            Station.Invoke(f, "tmrBlink_Tick", Nothing, EventArgs.Empty)
            Station.Invoke(f, "tmrBlink_Tick", Nothing, EventArgs.Empty)
            StopTimers(f)
            Dim log As String = S.Logs("AWSLogs_Disconnect*.txt")
            Assert.Contains(":time out", log)
            Assert.Contains(":return to normal state", log)
        End Using
    End Sub

    Private Shared Sub StopTimers(ByVal f As frmMain)
        Station.StopTimers(f)
        CType(Station.Part(f, "tmrGridUpdate"), Timer).Enabled = False
    End Sub
End Class
