''' <summary>Manual data entry (frmEnterData): sensor values and the day's values.</summary>
<Collection("Live")>
Public Class ManualEntryTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
    End Sub

    <Fact>
    Public Sub SensorValuesAndDailyValuesAreStored()
        ' Two sensors are set up so the grid has a second row that stays untouched, which shows
        ' that only the edited row is saved.
        S.Sensors("Temp|1|0|30", "RH|2|0|30")
        S.Db.Execute("DELETE FROM tblFRC")
        S.Db.Execute("DELETE FROM tblSamplings")
        S.Db.Execute("DELETE FROM tblDaily")
        Using f As New frmEnterData, msg As New MsgBoxCatcher
            f.Show()
            Dim grid As DataGridView = Station.Part(f, "DGRD")
            Dim picker As DateTimePicker = Station.Part(f, "DateTimePicker")
            ' The picker sets the time of the saved readings; the daily row's date is later
            ' checked against it too.
            picker.Value = New Date(2015, 12, 15, 6, 0, 0)
            Assert.Equal("RH", grid.Rows(1).Cells("AliasName").Value)
            grid.Rows(0).Cells("SenValue").Value = "12.5"
            Station.Invoke(f, "Button2_Click", Nothing, EventArgs.Empty)
            Assert.Equal(Station.Msg("_0173"), msg.Texts.Single)

            Dim j = S.Db.Execute("SELECT SensorAliasName, SensorValue FROM tblJoinSensorType_LoggerModule ORDER BY JoinSensorType_LoggerModuleID")
            ' Rows are in JoinSensorType_LoggerModuleID order, so row 0 is the edited Temp sensor
            ' at 12.5 and row 1 is RH, still at its initial 0.
            Assert.Equal(12.5, CDbl(j.Rows(0)("SensorValue")))
            Assert.Equal(0.0, CDbl(j.Rows(1)("SensorValue")))
            ' tblFRC gets a single row, for sensor ID 1 only, and tblSamplings holds one row in
            ' all.
            Assert.Equal(12.5, CDbl(S.Db.Execute("SELECT Value FROM tblFRC WHERE Fk_JoinSensorType_LoggerModuleID = 1").Rows.Cast(Of DataRow).Single()("Value")))
            Assert.Equal(1, S.Db.Execute("SELECT * FROM tblSamplings").Rows.Count)

            ' The daily tab creates the day's row, then fills in its values.
            CType(Station.Part(f, "txtSunshine"), TextBox).Text = "7.5"
            CType(Station.Part(f, "txtWSgust24"), TextBox).Text = "18"
            Station.Invoke(f, "btnSave_Click_1", Nothing, EventArgs.Empty)
            Dim d = S.Db.Execute("SELECT SunShine, GustyWS, DateTimeMilady FROM tblDaily WHERE WMOCode = 40754")
            ' Saving the daily tab must leave exactly one tblDaily row for the station, holding
            ' both typed values and the picker's date.
            Assert.Equal(1, d.Rows.Count)
            Assert.Equal(7.5, CDbl(d.Rows(0)("SunShine")))
            Assert.Equal(18.0, CDbl(d.Rows(0)("GustyWS")))
            Assert.Equal(New Date(2015, 12, 15), CDate(d.Rows(0)("DateTimeMilady")).Date)
        End Using
    End Sub
End Class
