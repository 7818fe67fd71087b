''' <summary>Visibility typed in Km, the SYNOP and METAR BUFR stored beside their bulletins.</summary>
<Collection("Reports")>
Public Class KmVisibilityBufrTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
        s.Clear()
    End Sub

    ''' <summary>
    ''' With the unit set to Km, VV follows km + 50 in these cases (10 → 60, 8 → 58). The saved
    ''' SYNOP_BUFR then holds the last values typed.
    ''' </summary>
    <Fact>
    Public Sub SynopInKmGivesVVAndItsBufrTheValuesThatWentIn()
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Station.OnForm(main, "tsSynop_Click", "frmSynopptr", Sub(f)
                CType(Station.Part(f, "CmbVisibility"), ComboBox).SelectedItem = "Km"
                ' The form may have loaded 885.3 as the 3-hour pressure (an earlier test's report of the term before): the box
                ' is emptied first, so the typed value changes it and the tendency is derived.
                Station.SetText(f, "txtWindDirection", "270", "txtWindSpeed", "5", "txtAirTemperature", "15.2", "txtDewPoint", "5.0",
                                "txtAirPressure", "884.1", "txtQFF", "1015.2", "txtPressure3h", "", "txtPressure3h", "885.3", "txtHorizontalVisibility", "10")
                Station.Click(f, "btnSynop")
                ' Splits the fourth bulletin line into groups. The second group ends with VV.
                Dim groups() As String = CType(Station.Part(f, "txtSynop"), TextBox).Text.Split({vbCrLf}, StringSplitOptions.None)(3).Split(" "c)
                Assert.EndsWith("60", groups(1))
                Station.SetText(f, "txtHorizontalVisibility", "8")
                Station.Click(f, "btnSynop")
                groups = CType(Station.Part(f, "txtSynop"), TextBox).Text.Split({vbCrLf}, StringSplitOptions.None)(3).Split(" "c)
                Assert.EndsWith("58", groups(1))

                ' Sending is off, so only storage is exercised. BUFR is on, so btnSendSyn stores
                ' both rows.
                CType(Station.Part(f, "chbxSending"), CheckBox).Checked = False
                CType(Station.Part(f, "chbxBufr"), CheckBox).Checked = True
                Station.Click(f, "btnSendSyn")
                Dim row As DataRow = S.Report("SYNOP"), bufr As DataRow = S.Report("SYNOP_BUFR")
                Assert.True(row IsNot Nothing AndAlso bufr IsNot Nothing, String.Join("|", catcher.Texts) & S.Logs())
                ' Mid from character 8 skips the station code and the two-digit type, so both IDs
                ' must agree on everything after that.
                Assert.Equal(Mid(row("ReportID").ToString, 8), Mid(bufr("ReportID").ToString, 8))
                Dim decoded = Station.Decode(CType(bufr("BufrContent"), Byte()))
                ' BUFR values are in SI units. The dew point 5.0 °C + 273.15 = 278.15 K, the
                ' pressure change 884.1 − 885.3 = −1.2 hPa = −120 Pa, and the last visibility, 8
                ' km, is 8000 m.
                Assert.Equal("278.15", Station.Value(decoded, "dewpointTemperature"))
                Assert.Equal("-120", Station.Value(decoded, "3HourPressureChange"))
                Assert.Equal("8000", Station.Value(decoded, "horizontalVisibility"))
            End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' Visibility typed as 8 Km is stored in METAR_BUFR as 8000 m. Two further saves must store
    ''' byte-identical content, and 30 Km goes in as 10000.
    ''' </summary>
    <Fact>
    Public Sub MetarInKmGoesIntoItsBufrInMetresAndASecondSaveStoresTheSameMessage()
        Using catcher As New MsgBoxCatcher, main As New frmMain
            Station.OnForm(main, "tsMetar_Click", "MetarFrmptr", Sub(f)
                CType(Station.Part(f, "radioMetar"), RadioButton).Checked = True
                CType(Station.Part(f, "CmbVisibility"), ComboBox).SelectedItem = "Km"
                Station.SetText(f, "txtWindDirection", "270", "txtWindSpeed_mps", "5", "txtHVisibility", "8", "txtAirTemp", "15.2",
                                "txtDewPoint", "5.0", "txtQNH", "1015", "txtPhenomena", "", "txtVVisibility", "")
                Station.Click(f, "btnReport")
                CType(Station.Part(f, "chbxSending"), CheckBox).Checked = False
                CType(Station.Part(f, "chbxBufr"), CheckBox).Checked = True
                Station.Click(f, "Button7")
                Dim bufr As DataRow = S.Report("METAR_BUFR")
                Assert.True(bufr IsNot Nothing, String.Join("|", catcher.Texts) & S.Logs())
                Assert.Equal("8000", Station.Value(Station.Decode(CType(bufr("BufrContent"), Byte())), "prevailingHorizontalVisibility"))
                ' Kept to compare with the bytes after the next two saves. Assert.Equal compares
                ' the arrays element by element.
                Dim first As Byte() = CType(bufr("BufrContent"), Byte())
                Station.Click(f, "Button7")
                Station.Click(f, "Button7")
                Assert.Equal(first, CType(S.Report("METAR_BUFR")("BufrContent"), Byte()))

                Station.SetText(f, "txtHVisibility", "30")
                Station.Click(f, "btnReport")
                Station.Click(f, "Button7")
                ' 30 km would be 30000 m, yet 10000 is the value expected in the BUFR.
                Assert.Equal("10000", Station.Value(Station.Decode(CType(S.Report("METAR_BUFR")("BufrContent"), Byte())), "prevailingHorizontalVisibility"))
            End Sub)
        End Using
    End Sub
End Class
