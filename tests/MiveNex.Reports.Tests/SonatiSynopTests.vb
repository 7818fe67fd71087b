''' <summary>A traditional station's SYNOP (frmSynop from frmMainSonati) and the day's extremes.</summary>
<Collection("Reports")>
Public Class SonatiSynopTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
        s.Clear()
    End Sub

    <Fact>
    Public Sub TheHandEnteredSynopSetsTheDaysTemperatureExtremesAndKeepsItsStoredHumidityExtremes()
        ' Switches to the traditional station mode; the Finally block restores the fixture's
        ' values.
        SetConfig("rbSonati", "True")
        SetConfig("rbKhokar", "False")
        S.Db.Execute("DELETE FROM tblDaily")
        ' Today's stored extremes: temperature 20 and 12, humidity 80 and 30.
        S.Db.Execute("INSERT INTO tblDaily (WMOCode, DateTimeMilady, AirTemperatureMax, AirTemperatureMin, HumidityMax, HumidityMin) VALUES (40754, '" & Today.ToString("yyyy-MM-dd") & "', 20, 12, 80, 30)")
        Try
            Using catcher As New MsgBoxCatcher, main As New frmMainSonati
                Station.OnForm(main, "tsSynop_Click", "frmSynopptr", Sub(f)
                    ' 25 exceeds the stored maximum of 20 and 11 is below the stored minimum of
                    ' 12, so both temperature extremes must change.
                    Station.SetText(f, "txtWindDirection", "270", "txtWindSpeed", "5", "txtAirTemperature", "25", "txtDewPoint", "5.0",
                                    "txtAirPressure", "885.3", "txtQFF", "1015.2", "txtMinTemperature", "11", "txtRelativeHumidity", "55")
                    Station.Click(f, "btnSynop")
                    ' Sending and BUFR are switched off, leaving only the store path.
                    CType(Station.Part(f, "chbxSending"), CheckBox).Checked = False
                    CType(Station.Part(f, "chbxBufr"), CheckBox).Checked = False
                    Station.Click(f, "btnSendSyn")
                    ' Single also proves that the save updated today's row instead of adding
                    ' another.
                    Dim day As DataRow = S.Db.Execute("SELECT AirTemperatureMax, AirTemperatureMin, HumidityMax, HumidityMin FROM tblDaily WHERE WMOCode = 40754 AND DateTimeMilady = '" & Today.ToString("yyyy-MM-dd") & "'").Rows.Cast(Of DataRow).Single()
                    Assert.Equal({25.0, 11.0}, {CDbl(day(0)), CDbl(day(1))})
                    ' A humidity of 55 lies between the stored extremes, which stay.
                    Assert.Equal({80.0, 30.0}, {CDbl(day(2)), CDbl(day(3))})
                End Sub)
            End Using
        Finally
            SetConfig("rbSonati", "False")
            SetConfig("rbKhokar", "True")
        End Try
    End Sub
End Class
