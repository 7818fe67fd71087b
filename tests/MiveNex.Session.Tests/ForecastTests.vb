' Tests the forecast window's import of product files. Each test writes gzip-compressed,
' comma-separated files into a folder under the fixture directory, points NEWPRODUCTSPATH at that
' folder, opens frmForecast from the main menu, and then checks the labels and the
' tblPresentWeathers and tblForecastWeathers rows for station 40754. The file name decides the
' product: DailyFile feeds present weather, and Forecast24 and Forecast48 feed the two forecast
' terms. A second class drives the psychrometric calculator: it fills its text boxes and presses
' Button1, then checks either the computed fields or the message shown when no pressure is given.
Imports System.IO.Compression

''' <summary>Forecast (frmForecast): gzip products from NEWPRODUCTSPATH imported and shown; the psychrometric calculator.</summary>
<Collection("session")>
Public Class ForecastTests
    Private ReadOnly F As SessionFixture

    Public Sub New(ByVal fixture As SessionFixture)
        F = fixture
    End Sub

    ''' <summary>
    ''' Joins the lines with CRLF and adds no break after the last one, so an empty final argument
    ''' yields a file that ends in a line break. Using disposes the writer, the gzip stream and the
    ''' file in reverse order, which flushes the compressed data and the gzip trailer before the
    ''' file closes.
    ''' </summary>
    Private Shared Sub WriteGz(ByVal file As String, ByVal ParamArray lines() As String)
        Using fs As FileStream = IO.File.Create(file), gz As New GZipStream(fs, CompressionMode.Compress), w As New StreamWriter(gz)
            w.Write(String.Join(vbCrLf, lines))
        End Using
    End Sub

    <Fact>
    Public Sub ForecastFilesAreImportedAndShownForTheStation()
        Dim products As String = Path.Combine(F.Dir, "products")
        Directory.CreateDirectory(products)
        ' The present-weather row: 12.5 and the maximum 15.3 are what lblTemp and lblMaxTemp24
        ' must show.
        WriteGz(Path.Combine(products, "DailyFile.TXT.gz"), "code,time,t,rh,ws,wd,rain,vis,min,max,weather",
                "40754,2026-12-15 06:00:00,12.5,40,3,270,1.2,10000,5.1,15.3,2")
        ' The 24-hour row: min 4, max 16, then eleven words that lbl24 shows as lines of four,
        ' four and three words, the first being 'Sunny and Windy then'.
        WriteGz(Path.Combine(products, "Forecast24.TXT.gz"), "code,time,min,max,ws1,wc1,ws2,wc2,ws3,wc3,ws4,wc4,ws5,wc5,ws6,weather",
                "40754,2026-12-15 00:00:00,4,16,Sunny,and,Windy,then,Cloudy,with,Rain,later,Snow,and,Fog,1")
        ' An older 48-hour forecast is replaced by the file's.
        F.Db.Execute("INSERT INTO tblForecastWeathers (WMOCode, Term_Of_Forecast, WS1) VALUES (40754, 48, 'Old')")
        WriteGz(Path.Combine(products, "Forecast48.TXT.gz"), "code,time,min,max,ws1,wc1,ws2,wc2,ws3,wc3,ws4,wc4,ws5,wc5,ws6,weather",
                "40754,2026-12-16 00:00:00,3,14,Fog,then,Clear,and,Calm,with,Frost,later,Breeze,and,Haze,1")
        ' Links station 40754 through a region to the province Tehran, matching the ProvinceName
        ' set below, so that the station combo must show Tehran.
        F.Db.Execute("INSERT INTO tblProvinces (ProvinceID, ProvinceCode, ProvinceName) VALUES (130, 'OIII', 'Tehran')")
        F.Db.Execute("INSERT INTO tblRegions (RegionName, FK_ProvinceID) VALUES ('North', 130)")
        F.Db.Execute("UPDATE tblStations SET FK_RegionID = (SELECT RegionID FROM tblRegions WHERE RegionName = 'North') WHERE WMOCODE = 40754")
        SetConfig("NEWPRODUCTSPATH", products & "/")
        SetConfig("ProvinceName", "Tehran")
        Open("mnuForcast_Click", "frmForecast",
             Sub(frm)
                 ' The labels were filled at load, before the import: the refresh shows the imported rows.
                 Raise(frm, "Button1_Click")
                 Assert.Equal("Tehran", Ctl(Of ComboBox)(frm, "cboWMOCOde").SelectedItem)
                 Assert.Equal("16", Ctl(Of Label)(frm, "lblMaxT24").Text)
                 Assert.Equal("4", Ctl(Of Label)(frm, "lblMinT24").Text)
                 Assert.Equal("Sunny and Windy then" & vbNewLine & "Cloudy with Rain later" & vbNewLine & "Snow and Fog", Ctl(Of Label)(frm, "lbl24").Text)
                 Assert.Equal("Fog then Clear and" & vbNewLine & "Calm with Frost later" & vbNewLine & "Breeze and Haze", Ctl(Of Label)(frm, "lbl48").Text)
                 Assert.Equal("12.5", Ctl(Of Label)(frm, "lblTemp").Text)
                 Assert.Equal("15.3", Ctl(Of Label)(frm, "lblMaxTemp24").Text)
                 Assert.NotNull(Ctl(Of PictureBox)(frm, "PictureBoxnow").Image)
             End Sub)
        ' Exactly one row each, so the present weather and the 24-hour forecast were each imported
        ' once.
        Assert.Equal(1, F.Db.Execute("SELECT WMOCode FROM tblPresentWeathers WHERE WMOCode = 40754").Rows.Count)
        Assert.Equal(1, F.Db.Execute("SELECT WMOCode FROM tblForecastWeathers WHERE WMOCode = 40754 AND Term_Of_Forecast = 24").Rows.Count)
    End Sub

    <Fact>
    Public Sub AForecastFileEndingWithALineBreakDoesNotBlockTheNextOne()
        Dim products As String = Path.Combine(F.Dir, "products-eol")
        Directory.CreateDirectory(products)
        Dim header As String = "code,time,min,max,ws1,wc1,ws2,wc2,ws3,wc3,ws4,wc4,ws5,wc5,ws6,weather"
        ' The empty last line makes the compressed file end with CRLF.
        WriteGz(Path.Combine(products, "Forecast24.TXT.gz"), header, "40754,2026-12-15 00:00:00,4,16,Sunny,and,Windy,then,Cloudy,with,Rain,later,Snow,and,Fog,1", "")
        SetConfig("NEWPRODUCTSPATH", products & "/")
        Open("mnuForcast_Click", "frmForecast", Sub(frm) Pump())
        ' The next day's forecast comes in place of the one read.
        File.WriteAllText(Path.Combine(products, "Forecast24.TXT"), header & vbCrLf & "40754,2026-12-16 00:00:00,5,18,Fog,then,Clear,and,Calm,with,Frost,later,Breeze,and,Haze,1" & vbCrLf)
        Open("mnuForcast_Click", "frmForecast", Sub(frm) Pump())
        ' 18 shows that the second open imported the new file and replaced the 24-hour row.
        Assert.Equal(18.0, CDbl(F.Db.Execute("SELECT Max_Temperature FROM tblForecastWeathers WHERE WMOCode = 40754 AND Term_Of_Forecast = 24").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub WhenTheProvinceListCannotBeReadTheForecastStillOpensAndImports()
        Dim products As String = Path.Combine(F.Dir, "products-noprovinces")
        Directory.CreateDirectory(products)
        WriteGz(Path.Combine(products, "Forecast24.TXT.gz"), "code,time,min,max,ws1,wc1,ws2,wc2,ws3,wc3,ws4,wc4,ws5,wc5,ws6,weather",
                "40754,2026-12-17 00:00:00,7,21,Fog,then,Clear,and,Calm,with,Frost,later,Breeze,and,Haze,1")
        SetConfig("NEWPRODUCTSPATH", products & "/")
        ' Dropping the procedure makes the province list unreadable; Finally recreates it from the
        ' repository script so later tests find it again.
        F.Db.Execute("DROP PROCEDURE usp_tblProvinces_SelectAll")
        Try
            Open("mnuForcast_Click", "frmForecast", Sub(frm) Pump())
        Finally
            F.Db.Execute(File.ReadAllText(Path.Combine(RepoRoot(), "db", "procs", "usp_tblProvinces_SelectAll.sql")))
        End Try
        ' 21 is the max in this test's file, so the import still ran.
        Assert.Equal(21.0, CDbl(F.Db.Execute("SELECT Max_Temperature FROM tblForecastWeathers WHERE WMOCode = 40754 AND Term_Of_Forecast = 24").Rows(0)(0)))
    End Sub
End Class

''' <summary>The psychrometric calculator (frmMohasebati, opened from the METAR form's "Computational").</summary>
<Collection("session")>
Public Class CalculatorTests

    Private Shared Function Box(ByVal frm As Form, ByVal name As String) As Control
        Return Ctl(Of Control)(frm, name)
    End Function

    <Fact>
    Public Sub HumidityValuesAreComputedFromQfeTemperatureAndHumidity()
        Dim frm As Form = DefaultForm("frmMohasebati")
        ' Shown and pumped so that the form's load has run before the fields are set.
        frm.Show()
        Pump()
        Box(frm, "txtQFE").Text = "1013.2"
        Box(frm, "txttemp").Text = "20"
        Box(frm, "txthumidity").Text = "50"
        Box(frm, "txttemp12").Text = "18"
        Box(frm, "txtheight").Text = "1190"
        Box(frm, "txtLatitude").Text = "35.7"
        Raise(frm, "Button1_Click")
        ' At 20 °C the saturation vapour pressure is about 23.4 hPa, so 50 % gives an actual
        ' pressure of about 11.7 hPa and a dew point near 9.3 °C; the ranges leave room for the
        ' formula used.
        Assert.InRange(CDbl(Box(frm, "txtActual").Text), 11.5, 11.9)
        Assert.InRange(CDbl(Box(frm, "txtdewpointtemp").Text), 9.0, 9.6)
        ' Specific humidity is about 0.622 × 11.7 / (1013.2 − 0.378 × 11.7) ≈ 7.2 g/kg, and
        ' virtual temperature is about 20 + 293.15 × 0.61 × 0.0072 ≈ 21.3 °C.
        Assert.InRange(CDbl(Box(frm, "txtSpecific").Text), 7.0, 7.4)
        Assert.InRange(CDbl(Box(frm, "txtWet").Text), 13.0, 14.5)
        Assert.InRange(CDbl(Box(frm, "txtVirtual").Text), 21.0, 21.6)
        ' Height and latitude are stored in config as entered.
        Assert.Equal("1190", GetConfig("CalcHeight"))
        Assert.Equal("35.7", GetConfig("CalcLatt"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub WithoutPressureTheCodeAsksForIt()
        Dim frm As Form = DefaultForm("frmMohasebati")
        frm.Show()
        Pump()
        ' QFE and both assigned fields are emptied, so there is no pressure to work from.
        Box(frm, "txtQFE").Text = ""
        Box(frm, "txtAssigned_temp").Text = ""
        Box(frm, "txtAssigned_Pressure").Text = ""
        Box(frm, "txttemp").Text = "20"
        Box(frm, "txthumidity").Text = "50"
        Using boxes As New MsgBoxCatcher
            Raise(frm, "Button1_Click")
            ' Gives the message box time to appear before its text is checked.
            Pump(500)
            Assert.Contains(" یا فشارخوانده شده ودمای پیوست راواردکنیدQFE", boxes.Texts)
        End Using
        frm.Close()
    End Sub
End Class
