Option Compare Text

Partial Public Class frmWindANDImportantParameter
    Inherits System.Windows.Forms.Form


    Public Sub tmrUpdateValue4Wind_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrUpdateValue4Wind.Elapsed

10:     tmrUpdateValue4Wind.Enabled = False
20:     flagimportant = False
30:     Try

40:         DatabaseLayer.GetKnownSensorsOfStation_WithMinMax(tblSensors_Main_Wind, stWmocode, Now.Month)

50:         If CDate(tblSensors_Main_Wind.Rows(0).Item("LastValueUpdatedDateTime")) < DateTime.Now.AddMinutes(-CDbl(GetRegKey("Software\Lordabex\AWS\Config", "ConnectionTimeOver").ToString)) Then
60:             lblLastUpdateWind.Text = GetMsgByCode_Lang("_0081", GetRegKey("Software\Lordabex\AWS\Config", "language"))
70:             lblLastUpdateWind.ForeColor = Color.Red
80:         Else
90:             lblLastUpdateWind.Text = Format(tblSensors_Main_Wind.Rows(0).Item("LastValueUpdatedDateTime"), "yyyy/MM/dd HH:mm:ss")
100:            lblLastUpdateWind.ForeColor = Color.Black
110:        End If

120:    Catch ex As Exception
130:        WriteLog("tblSensors_Main_Wind: " & ex.Message)
140:    End Try


150:    GaugeBox2.Dock = System.Windows.Forms.DockStyle.Fill
160:    GaugeBox2.ImageLayout = System.Windows.Forms.PictureBoxSizeMode.Zoom
170:    GaugeBox1.ImageLayout = System.Windows.Forms.PictureBoxSizeMode.Zoom
180:    GaugeBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
190:    GaugeBox2.Font = New System.Drawing.Font("IranNastaliq", 12.0!)
200:    GaugeBox2.RightToLeft = System.Windows.Forms.RightToLeft.Yes

210:    Try
220:        GaugeBox2.GaugeFile = My.Application.Info.DirectoryPath & "\Gauge(Last)\" & "WINDSPEED"
230:        GaugeBox2.Value = DatabaseLayer.GetWinds(stWmocode, "Wind Speed")
240:        delay(100)
250:    Catch ex As Exception

260:    End Try

270:    GaugeBox1.Font = New System.Drawing.Font("IranNastaliq", 12.0!)
280:    GaugeBox1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
290:    GaugeBox1.Dock = System.Windows.Forms.DockStyle.Fill
300:    GaugeBox1.ImageLayout = System.Windows.Forms.PictureBoxSizeMode.Zoom
310:    GaugeBox1.ImageLayout = System.Windows.Forms.PictureBoxSizeMode.Zoom
320:    GaugeBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom

330:    Try
340:        GaugeBox1.GaugeFile = My.Application.Info.DirectoryPath & "\Gauge(Last)\" & "WINDDIRECTION"
350:        Try
360:            If GaugeBox2.Value = 0 Then
370:                GaugeBox1.Value = 0
380:            Else
390:                GaugeBox1.Value = Math.Round(DatabaseLayer.GetWinds(stWmocode, "Wind Direction") / 10) * 10
400:                delay(100)
410:            End If
420:        Catch ex As Exception

430:        End Try
440:    Catch ex As Exception

450:    End Try

460:    Dim from As String = Format(DateTime.Now.AddHours(-12), "yyyy/MM/dd  HH:mm:ss")
470:    Try
480:        DatabaseLayer.usp_tblFRC_DateTime_TextBoxsWD_withQuality(tblSensors_Wind, stWmocode, "Air Temperature", from, Format(DateTime.Now, "yyyy/MM/dd  HH:mm:ss"))
490:    Catch ex As Exception

500:    End Try
510:    Try
520:        txtMinTemperature.Text = Math.Round(tblSensors_Wind.Rows(0)("minval"), 1)
530:    Catch ex As Exception

540:    End Try
550:    Try
560:        txtMaxTemperature.Text = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 1)
570:    Catch ex As Exception

580:    End Try

590:    Dim from1 As String = Format(DateTime.Now.AddHours(-24), "yyyy/MM/dd  HH:mm:ss")

600:    Try
610:        DatabaseLayer.usp_tblFRC_DateTime_TextBoxsWD_withQuality(tblSensors_Wind, stWmocode, "Air Temperature", from1, Format(DateTime.Now, "yyyy/MM/dd  HH:mm:ss"))

620:    Catch ex As Exception

630:    End Try
640:    Try
650:        txtMinTemperature24.Text = Math.Round(tblSensors_Wind.Rows(0)("minval"), 1)
660:    Catch ex As Exception

670:    End Try
680:    Try
690:        txtMaxTemperature24.Text = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 1)
700:    Catch ex As Exception

710:    End Try


720:    Dim from9 As String = Format(DateTime.Now.AddHours(-24), "yyyy/MM/dd  HH:mm:ss")

730:    Dim tbl As New DataTable
740:    Dim oldws As Double
750:    Dim oldwd As Double
760:    Dim old As DateTime
770:    Try
780:        DatabaseLayer.usp_tblFRC_WindSpeedMax_template(tbl, stWmocode, from9, Format(DateTime.Now, "yyyy/MM/dd  HH:mm:ss"))
790:        For r9 As Integer = 0 To tbl.Rows.Count - 1
800:            If tbl.Rows(r9)("SensorAliasName") = "Wind Speed" Then
810:                oldws = tbl.Rows(r9)("Value")
820:            ElseIf tbl.Rows(r9)("SensorAliasName") = "Wind Direction" Then
830:                oldwd = tbl.Rows(r9)("Value")
840:            End If
850:            old = tbl.Rows(0)("datetimemax")
860:        Next
870:        WriteLog("tblwindFrc" & from9 & "," & Format(DateTime.Now, "yyyy/MM/dd  HH:mm:ss") & "," & oldws & "," & oldwd)
880:    Catch ex As Exception
890:        WriteLog("tblwindFrc" & ex.Message)
900:    End Try

910:    Dim tbl2 As New DataTable
920:    Dim newws As Double
930:    Dim newwd As Double
940:    Dim newt As DateTime
950:    Try
960:        DatabaseLayer.usp_tblSampling_WindSpeedMax_template(tbl2, stWmocode, from9, Format(DateTime.Now, "yyyy/MM/dd  HH:mm:ss"))
970:        For r2 As Integer = 0 To tbl2.Rows.Count - 1

980:            If tbl2.Rows(r2)("SensorAliasName") = "Wind Speed" Then
990:                newws = tbl2.Rows(r2)("Value")
1000:           ElseIf tbl2.Rows(r2)("SensorAliasName") = "Wind Direction" Then
1010:               newwd = tbl2.Rows(r2)("Value")
1020:           End If
1030:           newt = tbl2.Rows(0)("datetimemax")
1040:       Next
1050:       WriteLog("tblwindFrc" & from9 & "," & DateTime.Now.ToString() & "," & newws & "," & newwd)
1060:   Catch ex As Exception
1070:       WriteLog("tblwindsampling" & ex.Message)
1080:   End Try

1090:   Try
1100:       If oldws >= newws Then
1110:           txtWSMax_24.Text = Math.Round(oldws)
1120:           txtWDMax_24.Text = Math.Round(oldwd / 10) * 10
1130:           lblDatetime4wind.Text = Format(old, "HH:mm:ss")
1140:       Else
1150:           txtWSMax_24.Text = Math.Round(newws)
1160:           txtWDMax_24.Text = Math.Round(newwd / 10) * 10
1170:           lblDatetime4wind.Text = Format(newt, "HH:mm:ss")
1180:       End If
1190:   Catch ex As Exception
1200:       WriteLog("wsfrc >= wssampling" & ex.Message)
1210:   End Try

1220:   Try
1230:       If txtWSMax_24.Text = "0" Then
1240:           txtWDMax_24.Text = "0"
1250:       End If
1260:   Catch ex As Exception

1270:   End Try

1280:   Try
1290:       If txtWSMax_24.Text <> "0" And txtWDMax_24.Text = "0" Then
1300:           txtWDMax_24.Text = "360"
1310:       End If
1320:   Catch ex As Exception

1330:   End Try

1340:   Try
1350:       DatabaseLayer.usp_tblFRC_DateTime_TextBoxsWD_withQuality(tblSensors_Wind, stWmocode, "rel. Humidity", from9, Format(DateTime.Now, "yyyy/MM/dd  HH:mm:ss"))
1360:   Catch ex As Exception

1370:   End Try

1380:   Try
1390:       txtMinHumidity.Text = Math.Round(tblSensors_Wind.Rows(0)("minval"))
1400:   Catch ex As Exception

1410:   End Try
1420:   Try
1430:       txtMaxHumidity.Text = Math.Round(tblSensors_Wind.Rows(0)("maxval"))
1440:   Catch ex As Exception

1450:   End Try
        ''''''''''''''''''''''wind direction
        Dim r As Integer
1460:   Try
1470:       DatabaseLayer.usp_tblFRC_RadMean_whitQuality(tblValue, stWmocode, "Wind Direction", Format(DateTime.Now.AddMinutes(-10), "yyyy/MM/dd  HH:mm:ss"), Format(DateTime.Now, "yyyy/MM/dd  HH:mm:ss"))
1480:       Dim ws(0) As Single
1490:       Dim m As Integer
1500:       For m = 0 To tblValue.Rows.Count - 1
1510:           ReDim Preserve ws(m)
1520:           ws(m) = tblValue.Rows(m)("Value")
1530:       Next
1550:       r = Math.Round(RadMean(ws) / 10) * 10
1560:   Catch ex As Exception
1570:       WriteLog(" RadMean " & ex.Message)
1580:   End Try
1590:   Try
1600:       DatabaseLayer.usp_tblFRC_DateTime_TextBoxsWD_withQuality(tblValue, stWmocode, "wind speed", Format(DateTime.Now.AddMinutes(-10), "yyyy/MM/dd  HH:mm:ss"), Format(DateTime.Now, "yyyy/MM/dd  HH:mm:ss"))
1610:       txtWSAvg_10.Text = Math.Round(tblValue.Rows(0)("avgval"))
1620:   Catch ex As Exception
1630:       WriteLog(" txtWsAvg_10 " & ex.Message)
1640:   End Try
1650:   Try
1660:       If txtWSAvg_10.Text = "0" Then
1670:           txtWDAvg_10.Text = "0"
1680:       ElseIf txtWSAvg_10.Text <> "" And r = 0 Then
1690:           txtWDAvg_10.Text = 360
1700:       ElseIf txtWSAvg_10.Text = "" Then
1710:           txtWDAvg_10.Text = ""
1720:       Else
1730:           txtWDAvg_10.Text = r
1740:       End If
1750:   Catch ex As Exception
1760:       WriteLog(" txtWDAvg_10 " & ex.Message)
1770:   End Try
1780:   Try
1790:       DatabaseLayer.usp_tblFRC_RadMean_whitQuality(tblValue, stWmocode, "Wind Direction", Format(DateTime.Now.AddMinutes(-2), "yyyy/MM/dd  HH:mm:ss"), Format(DateTime.Now, "yyyy/MM/dd  HH:mm:ss"))
1800:       Dim ws(0) As Single
1810:       Dim m As Integer
1820:       For m = 0 To tblValue.Rows.Count - 1
1830:           ReDim Preserve ws(m)
1840:           ws(m) = tblValue.Rows(m)("Value")
1850:       Next
1860:       Try
1870:           DatabaseLayer.usp_tblFRC_DateTime_TextBoxsWD_withQuality(tblValue, stWmocode, "wind speed", Format(DateTime.Now.AddMinutes(-2), "yyyy/MM/dd  HH:mm:ss"), Format(DateTime.Now, "yyyy/MM/dd  HH:mm:ss"))
1880:           txtWSAvg_2.Text = Math.Round(tblValue.Rows(0)("avgval"))
1890:       Catch ex As Exception
1900:       End Try
1910:       Try
1920:           If txtWSAvg_2.Text = "0" Then
1930:               txtWDAvg_2.Text = "0"
1940:           Else
1950:               Dim rr As Integer
1960:               rr = Math.Round(RadMean(ws) / 10) * 10
1970:               If txtWSAvg_2.Text <> "" And rr = 0 Then
1980:                   txtWDAvg_2.Text = 360
1990:               ElseIf txtWSAvg_2.Text = "" Then
2000:                   txtWDAvg_2.Text = ""

2010:               Else

2020:                   txtWDAvg_2.Text = rr
2030:               End If
2040:           End If
2050:       Catch ex As Exception

2060:       End Try

2070:   Catch ex As Exception

2080:   End Try
2090:   Try
2100:       DatabaseLayer.usp_tblFRC_DateTime_TextBoxsWD_withQuality(tblSensors_Wind, stWmocode, "Air Pressure", from9, Format(DateTime.Now, "yyyy/MM/dd  HH:mm:ss"))
2110:   Catch ex As Exception

2120:   End Try
2130:   Try
2140:       txtMinPresure24.Text = Math.Round(tblSensors_Wind.Rows(0)("minval"), 1)
2150:   Catch ex As Exception

2160:   End Try
2170:   Try
2180:       txtMaxPresure24.Text = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 1)
2190:   Catch ex As Exception

2200:   End Try
        '''''''''''''''''''''''   rain''''''''''''''''''''''''''''''''

2210:   Dim from_00 As Date = CDate(Date.Now.Date & "  05:59:59")
2220:   Dim from_06 As Date = CDate(Date.Now.Date & "  11:59:59")
2230:   Dim from_12 As Date = CDate(Date.Now.Date & "  17:59:59")
2240:   Dim from_18 As Date = CDate(Date.Now.Date & "  23:59:59")
2250:   Dim to_00 As Date = CDate(Date.Now.Date & "  00:00:00")
2260:   Dim to_06 As Date = CDate(Date.Now.Date & "  06:00:00")
2270:   Dim to_12 As Date = CDate(Date.Now.Date & "  12:00:00")
2280:   Dim to_18 As Date = CDate(Date.Now.Date & "  18:00:00")


2290:   Try


2300:       DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain", Format(to_00, "yyyy/MM/dd  HH:mm:00"), Format(from_00, "yyyy/MM/dd  HH:mm:00"))
2310:       Try

2320:           txt_00.Text = Math.Round(tblSensors_Wind.Rows(0)("Totalval"), 1)
2330:       Catch ex As Exception
2340:           WriteLog("step2")

2350:           WriteLog(Format(to_00.AddMinutes(+1), "yyyy/MM/dd  HH:mm:00") & "  " & Format(to_00.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))
2360:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(to_00.AddMinutes(-12), "yyyy/MM/dd  HH:mm:00"), Format(to_00.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))

2370:           Dim r00 As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 2)

2380:           WriteLog(Format(from_00.AddMinutes(-1), "yyyy/MM/dd  HH:mm:00") & "  " & Format(from_00.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))
2390:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(from_00.AddMinutes(-12), "yyyy/MM/dd  HH:mm:00"), Format(from_00.AddMinutes(10), "yyyy/MM/dd  HH:mm:00"))

2400:           Dim r00_ As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 2)

2410:           WriteLog("r1" & r00 & "r2" & r00_)
2420:           Try
2430:               txt_00.Text = Math.Abs(r00_ - r00)
2440:           Catch ex3 As Exception
2450:               txt_00.Text = "-"
2460:               WriteLog("step3 err" & ex.Message)
2470:           End Try
2480:       End Try
2490:   Catch ex2 As Exception
2500:       Try
2510:           txt_00.Text = "-"
2520:       Catch ex As Exception
2530:       End Try
2540:       WriteLog("step4 err" & ex2.Message)
2550:   End Try

2560:   Try


2570:       DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain", Format(to_06, "yyyy/MM/dd  HH:mm:00"), Format(from_06, "yyyy/MM/dd  HH:mm:00"))
2580:       Try


2590:           txt_06.Text = Math.Round(tblSensors_Wind.Rows(0)("Totalval"), 1)
2600:       Catch ex As Exception
2610:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(to_06.AddMinutes(1), "yyyy/MM/dd  HH:mm:00"), Format(to_06.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))

2620:           Dim r06 As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 2)
2630:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(from_06.AddMinutes(-1), "yyyy/MM/dd  HH:mm:00"), Format(from_06.AddMinutes(11), "yyyy/MM/dd  HH:mm:00"))

2640:           Dim r06_ As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 2)

2650:           Try
2660:               txt_06.Text = Math.Abs(r06_ - r06)
2670:           Catch ex3 As Exception
2680:               Try
2690:                   txt_06.Text = "-"
2700:               Catch ex2 As Exception

2710:               End Try

2720:           End Try

2730:       End Try
2740:   Catch ex2 As Exception
2750:       Try
2760:           txt_06.Text = "-"
2770:       Catch ex As Exception

2780:       End Try

2790:   End Try

2800:   Try

2810:       DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain", Format(to_12, "yyyy/MM/dd  HH:mm:00"), Format(from_12, "yyyy/MM/dd  HH:mm:00"))
2820:       Try
2830:           txt_12.Text = Math.Round(tblSensors_Wind.Rows(0)("Totalval"), 1)
2840:       Catch ex As Exception
2850:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(to_12.AddMinutes(1), "yyyy/MM/dd  HH:mm:00"), Format(to_12.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))


2860:           Dim r12 As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 2)

2870:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(from_12.AddMinutes(-1), "yyyy/MM/dd  HH:mm:00"), Format(from_12.AddMinutes(11), "yyyy/MM/dd  HH:mm:00"))

2880:           Dim r12_ As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 2)
2890:           Try
2900:               txt_12.Text = Math.Abs(r12_ - r12)
2910:           Catch ex3 As Exception
2920:               Try
2930:                   txt_12.Text = "-"
2940:               Catch ex4 As Exception

2950:               End Try
2960:           End Try
2970:       End Try
2980:   Catch ex2 As Exception
2990:       Try
3000:           txt_12.Text = "-"
3010:       Catch ex As Exception

3020:       End Try

3030:   End Try

3040:   Try

3050:       DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain", Format(to_18, "yyyy/MM/dd  HH:mm:00"), Format(from_18, "yyyy/MM/dd  HH:mm:00"))
3060:       Try
3070:           txt_18.Text = Math.Round(tblSensors_Wind.Rows(0)("Totalval"), 1)
3080:       Catch ex As Exception

3090:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(to_18.AddMinutes(1), "yyyy/MM/dd  HH:mm:00"), Format(to_18.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))


3100:           Dim r18 As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 2)
3110:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(from_18.AddMinutes(-1), "yyyy/MM/dd  HH:mm:00"), Format(from_18.AddMinutes(11), "yyyy/MM/dd  HH:mm:00"))

3120:           Dim r18_ As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 2)
3130:           Try
3140:               txt_18.Text = Math.Abs(r18_ - r18)
3150:           Catch ex3 As Exception
3160:               Try
3170:                   txt_18.Text = "-"
3180:               Catch ex4 As Exception

3190:               End Try
3200:           End Try
3210:       End Try
3220:   Catch ex2 As Exception
3230:       Try
3240:           txt_18.Text = "-"
3250:       Catch ex As Exception

3260:       End Try

3270:   End Try


        '''''''''''''''''''''''''''''''''''''''''''''''''''part 2''''''''''''''''''''''''''''''''17

3280:   Dim from00 As Date = CDate(Date.Now.Date & "  02:59:59")
3290:   Dim to00 As Date = CDate(Date.Now.Date & "  05:59:59")
3300:   Dim from03 As Date = CDate(Date.Now.Date & "  08:59:59")
3310:   Dim to03 As Date = CDate(Date.Now.Date & "  11:59:59")
3320:   Dim from06 As Date = CDate(Date.Now.Date & "  14:59:59")
3330:   Dim to06 As Date = CDate(Date.Now.Date & "  17:59:59")
3340:   Dim from09 As Date = CDate(Date.Now.Date & "  20:59:59")
3350:   Dim to09 As Date = CDate(Date.Now.Date & "  23:59:59")



3360:   Dim from12 As Date = CDate(Date.Now.Date & "  00:00:00")
3370:   Dim to12 As Date = CDate(Date.Now.Date & "  03:00:00")
3380:   Dim from15 As Date = CDate(Date.Now.Date & "  06:00:00")
3390:   Dim to15 As Date = CDate(Date.Now.Date & "  09:00:00")
3400:   Dim from18 As Date = CDate(Date.Now.Date & "  12:00:00")
3410:   Dim to18 As Date = CDate(Date.Now.Date & "  15:00:00")
3420:   Dim from21 As Date = CDate(Date.Now.Date & "  18:00:00")
3430:   Dim to21 As Date = CDate(Date.Now.Date & "  21:00:00")

3440:   Try


3450:       DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain", Format(from12, "yyyy/MM/dd  HH:mm:00"), Format(from00, "yyyy/MM/dd  HH:mm:00"))
3460:       Try


3470:           txt0_3.Text = Math.Round(tblSensors_Wind.Rows(0)("Totalval"), 1)
3480:       Catch ex As Exception
3500:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(from12, "yyyy/MM/dd  HH:mm:00"), Format(from12.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))
3510:           Dim r00 As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 2)
3520:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(from00.AddMinutes(-1), "yyyy/MM/dd  HH:mm:00"), Format(from00.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))


3530:           Dim r00_ As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 2)
3540:           Try
3550:               txt0_3.Text = Math.Abs(r00_ - r00)
3560:           Catch ex3 As Exception
3570:               Try
3580:                   txt0_3.Text = "-"
3590:               Catch ex4 As Exception

3600:               End Try

3610:           End Try

3620:       End Try
3630:   Catch ex2 As Exception
3640:       Try
3650:           txt0_3.Text = "-"
3660:       Catch ex As Exception

3670:       End Try
3680:   End Try
3690:   Try

3700:       DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain", Format(to12, "yyyy/MM/dd  HH:mm:00"), Format(to00, "yyyy/MM/dd  HH:mm:00"))
3710:       Try
3720:           txt3_6.Text = Math.Round(tblSensors_Wind.Rows(0)("Totalval"), 1)
3730:       Catch ex As Exception
3740:           WriteLog("t1 3-6" & Format(to12.AddMinutes(-1), "yyyy/MM/dd  HH:mm:00") & Format(to12.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))
3750:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(to12.AddMinutes(-1), "yyyy/MM/dd  HH:mm:00"), Format(to12.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))
3760:           Dim r06 As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 2)
3770:           WriteLog("r1 3-6" & r06)
3780:           WriteLog("t2 3-6" & Format(to00.AddMinutes(-1), "yyyy/MM/dd  HH:mm:00") & Format(to00.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))
3790:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(to00.AddMinutes(-12), "yyyy/MM/dd  HH:mm:00"), Format(to00.AddMinutes(10), "yyyy/MM/dd  HH:mm:00"))

3800:           Dim r06_ As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 2)
3810:           WriteLog("r2 3-6" & r06_)
3820:           Try
3830:               txt3_6.Text = Math.Abs(r06_ - r06)
3840:           Catch ex3 As Exception
3850:               Try
3860:                   txt3_6.Text = "-"
3870:               Catch ex4 As Exception

3880:               End Try

3890:           End Try
3900:       End Try
3910:   Catch ex2 As Exception
3920:       Try
3930:           txt3_6.Text = "-"
3940:       Catch ex As Exception

3950:       End Try

3960:   End Try

3970:   Try


3980:       DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain", Format(from15, "yyyy/MM/dd  HH:mm:00"), Format(from03, "yyyy/MM/dd  HH:mm:00"))
3990:       Try
4000:           txt6_9.Text = Math.Round(tblSensors_Wind.Rows(0)("Totalval"), 1)

4010:       Catch ex As Exception
4020:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(from15.AddMinutes(-1), "yyyy/MM/dd  HH:mm:00"), Format(from15.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))
4030:           Dim r06 As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 2)
4040:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(from03.AddMinutes(-1), "yyyy/MM/dd  HH:mm:00"), Format(from03.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))


4050:           Dim r06_ As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 2)
4060:           Try
4070:               txt6_9.Text = Math.Abs(r06_ - r06)
4080:           Catch ex3 As Exception
4090:               Try
4100:                   txt6_9.Text = "-"
4110:               Catch ex4 As Exception

4120:               End Try

4130:           End Try
4140:       End Try
4150:   Catch ex2 As Exception
4160:       Try
4170:           txt6_9.Text = "-"
4180:       Catch ex As Exception

4190:       End Try

4200:   End Try
4210:   Try


4220:       DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain", Format(to15, "yyyy/MM/dd  HH:mm:00"), Format(to03, "yyyy/MM/dd  HH:mm:00"))
4230:       Try
4240:           txt9_12.Text = Math.Round(tblSensors_Wind.Rows(0)("Totalval"), 1)
4250:       Catch ex As Exception

4260:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(to15.AddMinutes(-1), "yyyy/MM/dd  HH:mm:00"), Format(to15.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))
4270:           Dim r912 As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 2)
4280:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(to03.AddMinutes(-1), "yyyy/MM/dd  HH:mm:00"), Format(to03.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))


4290:           Dim r912_ As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 2)
4300:           Try
4310:               txt9_12.Text = Math.Abs(r912_ - r912)

4320:           Catch ex3 As Exception
4330:               Try
4340:                   txt9_12.Text = "-"
4350:               Catch ex4 As Exception

4360:               End Try
4370:           End Try
4380:       End Try
4390:   Catch ex2 As Exception
4400:       Try
4410:           txt9_12.Text = "-"
4420:       Catch ex As Exception

4430:       End Try

4440:   End Try


4450:   Try


4460:       DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain", Format(from18, "yyyy/MM/dd  HH:mm:00"), Format(from06, "yyyy/MM/dd  HH:mm:00"))
4470:       Try


4480:           txt12_15.Text = Math.Round(tblSensors_Wind.Rows(0)("Totalval"), 1)

4490:       Catch ex As Exception
4500:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(from18.AddMinutes(-1), "yyyy/MM/dd  HH:mm:00"), Format(from18.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))
4510:           Dim r1215 As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 2)
4520:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(from06.AddMinutes(-1), "yyyy/MM/dd  HH:mm:00"), Format(from06.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))


4530:           Dim r1215_ As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 2)

4540:           Try
4550:               txt12_15.Text = Math.Abs(r1215_ - r1215)
4560:           Catch ex3 As Exception
4570:               Try
4580:                   txt12_15.Text = "-"
4590:               Catch ex4 As Exception

4600:               End Try

4610:           End Try
4620:       End Try
4630:   Catch ex2 As Exception
4640:       Try
4650:           txt12_15.Text = "-"
4660:       Catch ex As Exception

4670:       End Try

4680:   End Try
4690:   Try


4700:       DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain", Format(to18, "yyyy/MM/dd  HH:mm:00"), Format(to06, "yyyy/MM/dd  HH:mm:00"))
4710:       Try
4720:           txt15_18.Text = Math.Round(tblSensors_Wind.Rows(0)("Totalval"), 1)

4730:       Catch ex As Exception
4740:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(to18.AddMinutes(-1), "yyyy/MM/dd  HH:mm:00"), Format(to18.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))
4750:           Dim r1518 As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 2)
4760:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(to06.AddMinutes(-1), "yyyy/MM/dd  HH:mm:00"), Format(to06.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))


4770:           Dim r1518_ As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 2)

4780:           Try
4790:               txt15_18.Text = Math.Abs(r1518_ - r1518)
4800:           Catch ex3 As Exception
4810:               Try
4820:                   txt15_18.Text = "-"
4830:               Catch ex4 As Exception

4840:               End Try

4850:           End Try
4860:       End Try
4870:   Catch ex2 As Exception
4880:       Try
4890:           txt15_18.Text = "-"
4900:       Catch ex As Exception

4910:       End Try

4920:   End Try

4930:   Try


4940:       DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain", Format(from21, "yyyy/MM/dd  HH:mm:00"), Format(from09, "yyyy/MM/dd  HH:mm:00"))
4950:       Try
4960:           txt18_21.Text = Math.Round(tblSensors_Wind.Rows(0)("Totalval"), 1)
4970:       Catch ex As Exception
4980:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(from21.AddMinutes(-1), "yyyy/MM/dd  HH:mm:00"), Format(from21.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))
4990:           Dim r1821 As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 2)
5000:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(from09.AddMinutes(-1), "yyyy/MM/dd  HH:mm:00"), Format(from09.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))


5010:           Dim r1821_ As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 2)
5020:           Try
5030:               txt18_21.Text = Math.Abs(r1821_ - r1821)
5040:           Catch ex3 As Exception
5050:               Try
5060:                   txt18_21.Text = "-"
5070:               Catch ex4 As Exception

5080:               End Try
5090:           End Try
5100:       End Try
5110:   Catch ex2 As Exception
5120:       Try
5130:           txt18_21.Text = "-"
5140:       Catch ex As Exception

5150:       End Try

5160:   End Try

5170:   Try

5180:       DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain", Format(to21, "yyyy/MM/dd  HH:mm:00"), Format(to09, "yyyy/MM/dd  HH:mm:00"))
5190:       Try
5200:           txt21_24.Text = Math.Round(tblSensors_Wind.Rows(0)("Totalval"), 1)
5210:       Catch ex As Exception
5220:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(to21, "yyyy/MM/dd  HH:mm:00"), Format(to21.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))
5230:           Dim r2124 As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 1)
5240:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(to09.AddMinutes(-1), "yyyy/MM/dd  HH:mm:00"), Format(to09.AddMinutes(12), "yyyy/MM/dd  HH:mm:00"))


5250:           Dim r2124_ As Double = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 1)
5260:           Try
5270:               txt21_24.Text = Math.Abs(r2124_ - r2124)
5280:           Catch ex3 As Exception
5290:               Try
5300:                   txt21_24.Text = "-"
5310:               Catch ex4 As Exception

5320:               End Try

5330:           End Try
5340:       End Try
5350:   Catch ex2 As Exception
5360:       Try
5370:           txt21_24.Text = "-"
5380:       Catch ex As Exception

5390:       End Try

5400:   End Try

5410:   Dim from_today6 As Date = CDate(Date.Now.Date & "  06:00:00")

5420:   Dim before24_from00 As Date = from_today6.AddHours(-24)
5430:   Try

5440:       DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain", Format(before24_from00, "yyyy/MM/dd  HH:mm:00"), Format(from_today6, "yyyy/MM/dd  HH:mm:00"))
5450:       txt_24.Text = Math.Round(tblSensors_Wind.Rows(0)("Totalval"), 1)
5460:   Catch ex As Exception
5470:       DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(before24_from00, "yyyy/MM/dd  HH:mm:00"), Format(from_today6, "yyyy/MM/dd  HH:mm:00"))

5480:       Try
5490:           txt_24.Text = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 1)
5500:       Catch ex2 As Exception
5510:           Try
5520:               txt_24.Text = "-"
5530:           Catch ex4 As Exception

5540:           End Try

5550:       End Try
5560:   End Try
5570:   If DateTime.Now.Hour < 6 Then
5580:       Try
5590:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain", Format(before24_from00, "yyyy/MM/dd  HH:mm:00"), Format(Date.Now, "yyyy/MM/dd  HH:mm:00"))


5600:           txt06_24.Text = Math.Round(tblSensors_Wind.Rows(0)("Totalval"), 1)

5610:       Catch ex As Exception
5620:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(before24_from00, "yyyy/MM/dd  HH:mm:00"), Format(Date.Now, "yyyy/MM/dd  HH:mm:00"))

5630:           Try

5640:               txt06_24.Text = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 1)
5650:           Catch ex2 As Exception
5660:               Try

5670:                   txt06_24.Text = "-"
5680:               Catch ex4 As Exception

5690:               End Try

5700:           End Try
5710:       End Try
5720:   Else
5730:       Try
5740:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain", Format(from_today6, "yyyy/MM/dd  HH:mm:00"), Format(Date.Now, "yyyy/MM/dd  HH:mm:00"))

5750:           txt06_24.Text = Math.Round(tblSensors_Wind.Rows(0)("Totalval"), 1)

5760:       Catch ex As Exception
5770:           DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblSensors_Wind, stWmocode, "Rain Sum", Format(from_today6, "yyyy/MM/dd  HH:mm:00"), Format(Date.Now, "yyyy/MM/dd  HH:mm:00"))
5780:           Try
5790:               txt06_24.Text = Math.Round(tblSensors_Wind.Rows(0)("maxval"), 1)
5800:           Catch ex2 As Exception
5810:               Try
5820:                   txt06_24.Text = "-"
5830:               Catch ex4 As Exception

5840:               End Try

5850:           End Try
5860:       End Try
5870:   End If


5880:   Try
5890:       DatabaseLayer.tblJoinSensorType_LoggerModule_ImportantOnlineParameter(tblSensors_Wind, stWmocode, "wind direction")
5900:       txtWindDirection.Text = Math.Round(tblSensors_Wind.Rows(0)("SensorValue") / 10) * 10
5910:   Catch ex As Exception
5920:   End Try
5930:   Try
5940:       DatabaseLayer.tblJoinSensorType_LoggerModule_ImportantOnlineParameter(tblSensors_Wind, stWmocode, "wind speed")
5950:   Catch ex As Exception

5960:   End Try
5970:   Try
5980:       txtWindspeed.Text = Math.Round(tblSensors_Wind.Rows(0)("SensorValue"))

5990:   Catch ex As Exception

6000:   End Try
6010:   Try
6020:       If txtWindspeed.Text = "0" Then
6030:           txtWindDirection.Text = "0"
6040:       End If
6050:   Catch ex As Exception

6060:   End Try
6070:   Try
6080:       If txtWindspeed.Text <> "0" And txtWindDirection.Text = "0" Then
6090:           txtWindDirection.Text = "360"
6100:       End If
6110:   Catch ex As Exception

6120:   End Try
6130:   Try
6140:       DatabaseLayer.tblJoinSensorType_LoggerModule_ImportantOnlineParameter(tblSensors_Wind, stWmocode, "Air Temperature")
6150:   Catch ex As Exception

6160:   End Try
6170:   Try
6180:       txtTemperature.Text = Math.Round(tblSensors_Wind.Rows(0)("SensorValue"), 1)
6190:   Catch ex As Exception

6200:   End Try
6210:   Try
6220:       DatabaseLayer.tblJoinSensorType_LoggerModule_ImportantOnlineParameter(tblSensors_Wind, stWmocode, "wet temperature")
6230:   Catch ex As Exception

6240:   End Try

6250:   Try
6260:       DatabaseLayer.GetSensorValue(tblval1, "Air Temperature")
6270:       DatabaseLayer.GetSensorValue(tblval2, "rel. Humidity")
6280:       DatabaseLayer.GetSensorValue(tblval3, "Air Pressure")
6290:       txtWetTemp.Text = Math.Round(WETBULBTEMP(tblval1.Rows(0)("SensorValue").ToString, tblval3.Rows(0)("SensorValue").ToString, tblval2.Rows(0)("SensorValue").ToString), 1)
6300:   Catch ex As Exception

6310:       txtWetTemp.Text = "NAN"

6320:   End Try

6330:   Try
6340:       DatabaseLayer.tblJoinSensorType_LoggerModule_ImportantOnlineParameter(tblSensors_Wind, stWmocode, "rel. Humidity")
6350:   Catch ex As Exception

6360:   End Try
6370:   Try
6380:       txtHumidity.Text = Math.Round(tblSensors_Wind.Rows(0)("SensorValue"), 1)
6390:   Catch ex As Exception
6400:       txtHumidity.Text = "-"
6410:   End Try
6420:   Try
6430:       DatabaseLayer.tblJoinSensorType_LoggerModule_ImportantOnlineParameter(tblSensors_Wind, stWmocode, "Air Pressure")
6440:   Catch ex As Exception

6450:   End Try
6460:   Try
6470:       txtPressure.Text = Math.Round(tblSensors_Wind.Rows(0)("SensorValue"), 1)
6480:   Catch ex As Exception

6490:   End Try

6500:   Try
6510:       DatabaseLayer.tblJoinSensorType_LoggerModule_ImportantOnlineParameter(tblSensors_Wind, stWmocode, "Global Radiation")
6520:       If tblSensors_Wind.Rows.Count = 0 Then
6530:           Try
6540:               DatabaseLayer.tblJoinSensorType_LoggerModule_ImportantOnlineParameter(tblSensors_Wind, stWmocode, "Radiation")
6550:               txtRadiation.Text = Math.Round(tblSensors_Wind.Rows(0)("SensorValue"), 1)
6560:           Catch ex As Exception

6570:           End Try

6580:       Else
6590:           Try
6600:               txtRadiation.Text = Math.Round(tblSensors_Wind.Rows(0)("SensorValue"), 1)
6610:           Catch ex As Exception

6620:           End Try
6630:       End If
6640:   Catch ex As Exception

6650:   End Try
6660:   Try
6670:       DatabaseLayer.tblJoinSensorType_LoggerModule_ImportantOnlineParameter(tblSensors_Wind, stWmocode, "Rain")

6680:   Catch ex As Exception

6690:   End Try
6700:   Try
6710:       txtRain.Text = Math.Round(tblSensors_Wind.Rows(0)("SensorValue"), 1)
6720:   Catch ex As Exception

6730:   End Try
6740:   Try

6750:       DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "Dewpoint")
6760:       txtDewpoint.Text = tblValue.Rows(0)("SensorValue")

6770:   Catch ex As Exception
6780:       If TypeOf ex Is IndexOutOfRangeException Then
6790:           Try
6800:               Try
6810:                   DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueRH, stWmocode, "rel. Humidity")
6820:                   DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueT, stWmocode, "Air Temperature")
6830:               Catch ex3 As Exception
6840:                   WriteLog("rel. Humidity& temp :" & ex3.Message)
6850:               End Try


6860:               txtDewpoint.Text = Math.Round(DEWPOINT(tblValueT.Rows(0)("SensorValue"), VAPORPRESSURE(tblValueT.Rows(0)("SensorValue"), tblValueRH.Rows(0)("SensorValue"))), 1)


6870:           Catch ex3 As Exception
6880:               txtDewpoint.Text = "NAN"

6890:           End Try


6900:       End If

6910:   End Try
6920:   Try

6930:       DatabaseLayer.GetSensorValue(tblval1, "Air Temperature")
6940:       DatabaseLayer.GetSensorValue(tblval2, "rel. Humidity")
6950:       txtVaporPressure.Text = Math.Round(VAPORPRESSURE(tblval1.Rows(0)("SensorValue").ToString, tblval2.Rows(0)("SensorValue").ToString), 1)
6960:   Catch ex As Exception

6970:       txtVaporPressure.Text = "NAN"

6980:   End Try

6990:   Try

7000:       DatabaseLayer.GetSensorValue(tblval1, "Air Temperature")
7010:       DatabaseLayer.GetSensorValue(tblval2, "Air Pressure")
7020:       DatabaseLayer.GetSensorValue(tblval3, "rel. Humidity")
7030:       txtQFF.Text = Math.Round(QFF(tblval2.Rows(0)("SensorValue"), stHeight, tblval1.Rows(0)("SensorValue"), GetTempOf_12Hour_Ago(), tblval3.Rows(0)("SensorValue"), stLattittude), 2).ToString
7040:   Catch ex As Exception
7050:       txtQFF.Text = "NAN"
7060:   End Try


7070:   Try
7080:       DatabaseLayer.GetSensorValue(tblval2, "Air Pressure")
7090:       txtQNH.Text = Math.Round(QNH(tblval2.Rows(0)("SensorValue"), stHeight), 2).ToString
7100:   Catch ex As Exception
7110:       txtQNH.Text = "NAN"
7120:   End Try
7130:   Try
7140:       DatabaseLayer.GetSensorValue(tblval2, "Air Pressure")
7150:       txtQNHhg.Text = Math.Round(QNH_Inch(QNH(tblval2.Rows(0)("SensorValue"), stHeight)), 2).ToString
7160:   Catch ex As Exception
7170:       txtQNHhg.Text = "NAN"
7180:   End Try
7190:   Try

7200:       If DatabaseLayer.IsExistSensor("Sun Shine") Then
7210:           Try
7220:               DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "Sun Shine")
7230:               If tblValue.Rows(0)("SensorValue") = 0 Then
7240:                   txtSunshine.Text = 0
7250:               Else
7260:                   txtSunshine.Text = Math.Round(tblValue.Rows(0)("SensorValue") / 60, 1)

7270:               End If
7280:           Catch ex As Exception

7290:           End Try

7300:       Else


7310:           Try

7320:               txtSunshine.Text = SUNSHINE()

7330:           Catch ex As Exception
7340:               txtSunshine.Text = "NAN"
7350:           End Try

7360:       End If

7370:   Catch ex As Exception

7380:   End Try
        Dim GustyWS As Double
        Dim GustyWD As Double
        Dim MinDate As DateTime
7390:   Try
7400:       If GenerateGusty(Now.AddHours(-24).ToString("yyyy/MM/dd HH:mm:ss"), Now.ToString("yyyy/MM/dd HH:mm:ss"), GustyWS, GustyWD, MinDate) = 1 Then
7410:           txtWSGusty.Text = ""
7420:           txtWDGusty.Text = ""
7430:           lblgustytime.Text = ""
7440:       Else
7450:           txtWSGusty.Text = Math.Round(GustyWS)
7460:           txtWDGusty.Text = Math.Round(GustyWD / 10) * 10
7470:           lblgustytime.Text = Format(MinDate, "HH:mm:ss")
7480:       End If
7490:   Catch ex As Exception
7500:       WriteLog("GenerateGusty err" & ex.Message)
7510:   End Try

7520:   If flagimportant = False Then
7530:       tmrUpdateValue4Wind.Enabled = True
7540:   Else
7550:       tmrUpdateValue4Wind.Enabled = False
7560:   End If


7570: End Sub
End Class
