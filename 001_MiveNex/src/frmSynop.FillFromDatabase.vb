' Fills the SYNOP form's text boxes from the station database for the current report. It first
' derives the 3-hourly report hour from DateTimePicker2, then reads each quantity in its own Try
' block. A missing or failing quantity therefore leaves only its own box unchanged and never stops
' the rest. Temperature, humidity and pressure are read early into the shared tables tblValueRH,
' tblValueT and tblValueP. Later fallbacks (vapour pressure, dew point, wet bulb, QFF, QNH, 850
' hPa height) compute from row 0 of those same tables, so that order of reads must be kept. Option
' Compare Text makes every string comparison here case-insensitive, including the sensor alias
' checks.
Option Compare Text

Partial Public Class frmSynop
    Inherits System.Windows.Forms.Form

#Region "SYNOP part"


    Sub FillSynopText()
        ' These four Doubles start at 0 on each call. Only at 20:00–21:59 do they receive the
        ' day's maximum wind from the two queries further down; a source with no matching row
        ' leaves its pair at 0.
        Dim strWindDirFrc, strWindSpFrc As Double
        Dim strWindDirSamp, strWindSpSamp As Double

        ' arrValT is reused for wind-direction samples and then for radiation samples, and
        ' arrDateT holds the radiation sample times; both are rebuilt from scratch each time.
        Dim arrValT() As Single
        Dim arrDateT() As DateTime
        Dim tblDaily As DataTable

        Dim index As Integer

        txtIx.Text = 2

        Dim cur, Start, Endt, FirstColJoin, SecondColJoin As String

        ' The report hour comes from the picker, while every query window below is built from Now.
        Dim myTime As DateTime = DateTimePicker2.Value
        ' Assigning the "HH:mm" string back to the DateTime keeps only the time of day. The range
        ' tests below therefore ignore the date and seconds, and the ranges cover every minute
        ' from 00:00 to 23:59 without gaps.
        myTime = Format(myTime, "HH:mm")

        ' The clock is mapped to the nearest 3-hourly report hour. For example, 14:10 gives "15".
        ' From 21:32 the report is the coming "00".
        If myTime >= "00:00" And myTime < "1:32" Then
            comboTime.Text = "00"
        ElseIf myTime >= "01:32" And myTime < "4:32" Then
            comboTime.Text = "03"
        ElseIf myTime >= "04:32" And myTime < "7:32" Then
            comboTime.Text = "06"
        ElseIf myTime >= "07:32" And myTime < "10:32" Then
            comboTime.Text = "09"
        ElseIf myTime >= "10:32" And myTime < "13:32" Then
            comboTime.Text = "12"
        ElseIf myTime >= "13:32" And myTime < "16:32" Then
            comboTime.Text = "15"
        ElseIf myTime >= "16:32" And myTime < "19:32" Then
            comboTime.Text = "18"
        ElseIf myTime >= "19:32" And myTime < "21:32" Then
            comboTime.Text = "21"
        ElseIf myTime >= "21:32" And myTime <= "23:59" Then
            comboTime.Text = "00"

        End If

        ' Main hours 00, 06, 12 and 18 set txtIR to "1"; intermediate hours 03, 09, 15 and 21 set
        ' it to "4". If no hour matched, txtIR keeps its previous text.
        If comboTime.Text = "00" Or comboTime.Text = "06" Or comboTime.Text = "12" Or comboTime.Text = "18" Then
            txtIR.Text = "1"
        End If

        If comboTime.Text = "03" Or comboTime.Text = "09" Or comboTime.Text = "15" Or comboTime.Text = "21" Then
            txtIR.Text = "4"
        End If

        ' The 24-hour precipitation box is editable only when "06" is the selected item, but it is
        ' still filled further down at every hour.
        If comboTime.SelectedItem = "06" Then
            txtPrecipitation_24.Enabled = True
        Else
            txtPrecipitation_24.Enabled = False

        End If

        '************************************************************************************ WS
        If DatabaseLayer.ISSensorExist("Avg Wind Speed 10") = True Then
            WriteLog("use Avg Wind Speed 10 for wind of synop")

            Try

                ' tbls is a shared table that the query refills. If it has no row, Rows(0) throws
                ' and the empty Catch leaves txtWindSpeed unchanged.
                DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tbls, stWmocode, "Avg Wind Speed 10")
                txtWindSpeed.Text = tbls.Rows(0)("SensorValue")

            Catch ex As Exception
            End Try

        Else
            WriteLog("use  Wind Speed  for wind of synop")
            Try
                ' The window runs from ten minutes before Now to Now, written as "yyyy/MM/dd
                ' HH:mm:ss" with two spaces, the same pattern used by the other text windows in
                ' this method.
                DatabaseLayer.tblFRC_DateTime_TextBoxsWD_NoQulity(tblValue, stWmocode, "wind speed", Format(DateAdd("n", -10, Now), "yyyy/MM/dd  HH:mm:ss"), Format(Now, "yyyy/MM/dd  HH:mm:ss"))
                txtWindSpeed.Text = Math.Round(tblValue.Rows(0)("avgval"))
            Catch exwd As Exception

            End Try

        End If
        '************************************************************************************* WD
        If DatabaseLayer.ISSensorExist("Avg Wind Direction 10") = True Then
            ' Same choice as for speed: prefer the averaged sensor's latest value, rounded to one
            ' decimal, else average the raw directions from the last 10 minutes.
            WriteLog("use Avg Wind direction 10 for wind of synop")
            Try
                DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tbls, stWmocode, "Avg Wind Direction 10")
                ' direction 0-360
                txtWindDirection.Text = Math.Round(tbls.Rows(0)("SensorValue"), 1)

            Catch ex As Exception


            End Try
        Else
            WriteLog("use  Wind direction  for wind of synop")

            Try
                ' The raw directions are copied into arrValT and handed to RadMean. Averaging is
                ' attempted only when at least two samples came back.
                DatabaseLayer.usp_tblFRC_RadMean(tblValue, stWmocode, "Wind Direction", Format(DateAdd("n", -10, Now), "yyyy/MM/dd  HH:mm:ss"), Format(Now, "yyyy/MM/dd  HH:mm:ss"))
                ' ReDim to one slot gives the array length 1 even with zero rows. Zero rows and
                ' one row both fail the Length > 1 test below and leave txtWindDirection as it
                ' was; two or more rows reach RadMean.
                ReDim arrValT(0)
                For index = 0 To tblValue.Rows.Count - 1
                    ReDim Preserve arrValT(index)
                    arrValT(index) = tblValue.Rows(index)("Value")
                Next

                If arrValT.Length <= 1 Then
                Else
                    txtWindDirection.Text = Math.Round(RadMean(arrValT))
                End If


            Catch ex As Exception

            End Try

        End If

        Try
            ' tblValueRH, tblValueT and tblValueP are filled here and read again much later by the
            ' vapour pressure, wet bulb, QFF, QNH and 850 hPa fallbacks. Moving or dropping these
            ' three reads would starve those computations.
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueRH, stWmocode, "rel. Humidity")

            txtRelativeHumidity.Text = tblValueRH.Rows(0)("SensorValue")

        Catch ex As Exception
        End Try
        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueT, stWmocode, "Air Temperature")

            ' Temperature is shown to one decimal and pressure to two; humidity is copied
            ' unrounded.
            txtAirTemperature.Text = Math.Round(tblValueT.Rows(0)("SensorValue"), 1)
        Catch ex As Exception
        End Try

        Try

            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueP, stWmocode, "Air Pressure")
            txtAirPressure.Text = Math.Round(tblValueP.Rows(0)("SensorValue"), 2)
        Catch ex As Exception
        End Try
        ' With a "Sun Shine" sensor, the largest sample between 00:00 and 18:10 today is divided
        ' by 60 and rounded to one decimal; for example, a "maxval" of 450 shows as 7.5.
        If DatabaseLayer.ISSensorExist("Sun Shine") Then

            Try
                Dim begin As String
                begin = Format(Now, "yyyy/MM/dd 00:00:00")
                Dim finish As String
                finish = Format(Now, "yyyy/MM/dd 18:10:00")
                DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblValue, stWmocode, "Sun Shine", begin, finish)
                txtSunshine.Text = Math.Round(tblValue.Rows(0).Item("maxval") / 60, 1)
                WriteLog("SynopSun Shine :" & tblValue.Rows(0).Item("maxval"))

            Catch exx As Exception
                WriteLog("SynopSun Shine err:" & exx.Message)
            End Try

        Else
            ' Without that sensor, a value is computed by SUNSHINE only when both "Diffused" and
            ' "Radiation" exist; otherwise txtSunshine is left untouched. Both existence checks
            ' run, because And does not short-circuit.
            If DatabaseLayer.ISSensorExist("Diffused") And DatabaseLayer.ISSensorExist("Radiation") = True Then
                Try
                    txtSunshine.Text = SUNSHINE()
                Catch exoo As Exception
                    WriteLog("SynopSun SUNSHINE :" & exoo.Message)
                End Try
            End If
        End If


        Try
            ' Vapour pressure is computed from row 0 of the temperature and humidity tables read
            ' above and rounded to two decimals. If either table is empty, the empty Catch leaves
            ' txtSP unchanged.
            txtSP.Text = Math.Round(VAPORPRESSURE(tblValueT.Rows(0)("SensorValue"), tblValueRH.Rows(0)("SensorValue")), 2)
        Catch exErr As Exception
        End Try
        Try

            ' A stored dew point is preferred, rounded to two decimals. An empty result makes
            ' Rows(0) throw IndexOutOfRangeException, which the Catch below uses as its signal to
            ' compute one.
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "Dewpoint")
            txtDewPoint.Text = Math.Round(CSng(tblValue.Rows(0)("SensorValue")), 2)
            WriteLog(" synopDewPoint :" & CStr(tblValue.Rows(0)("SensorValue")))


        Catch exWws As Exception
            ' The fallback runs only for the IndexOutOfRangeException of an empty Dewpoint table.
            ' Any other failure of the Dewpoint query leaves txtDewPoint as it was.
            If TypeOf exWws Is IndexOutOfRangeException Then
                Try
                    ' Humidity and temperature are re-read so the computation uses fresh rows. A
                    ' failure here is only logged, and the row counts decide what happens next.
                    DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueRH, stWmocode, "rel. Humidity")
                    DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueT, stWmocode, "Air Temperature")

                Catch ext As Exception
                    WriteLog("rel. Humidity& Temp :" & ext.Message)
                End Try
                WriteLog("rel. Humidity& Temp cont :" & tblValueRH.Rows.Count & tblValueT.Rows.Count)
                ' With no humidity or no temperature row, the dew point box is blanked rather than
                ' left with an older value. Both counts are checked, because Or evaluates both
                ' sides.
                If tblValueRH.Rows.Count = 0 Or tblValueT.Rows.Count = 0 Then
                    Try
                        txtDewPoint.Text = ""
                        WriteLog(" MetarDewPoint1 :" & CStr(tblValue.Rows(0)("SensorValue")))
                    Catch exWs As Exception
                        WriteLog("MetarDewPoint2 :" & exWs.Message)
                    End Try
                Else

                    Try
                        ' Dew point is DEWPOINT(T, e), where e is VAPORPRESSURE(T, RH) from the
                        ' same rows, rounded to two decimals.
                        txtDewPoint.Text = Math.Round(CSng(ModuleWS.DEWPOINT(CDbl(tblValueT.Rows(0)("SensorValue")), VAPORPRESSURE(CDbl(tblValueT.Rows(0)("SensorValue")), CDbl(tblValueRH.Rows(0)("SensorValue"))))), 2)
                        WriteLog(" MetarDewPoint3 :" & txtDewPoint.Text)

                    Catch exWs As Exception
                        WriteLog("MetarDewPoint4 :" & exWs.Message)
                    End Try
                End If
            End If
        End Try


        Try
            ' A stored wet-bulb value, shown to two decimals, is used when present. Any failure
            ' instead computes WETBULBTEMP from temperature, pressure and humidity, shown to one
            ' decimal.
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "wet Temperature")
            txtWetTemperature.Text = Math.Round(CSng(tblValue.Rows(0)("SensorValue")), 2)
            WriteLog(" synoptxtWetTemperature :" & CStr(tblValue.Rows(0)("SensorValue")))

        Catch exWetTemprErr As Exception
            Try
                txtWetTemperature.Text = Math.Round(WETBULBTEMP(tblValueT.Rows(0)("SensorValue"), tblValueP.Rows(0)("SensorValue"), tblValueRH.Rows(0)("SensorValue")), 1)
            Catch ex As Exception
                WriteLog(" synoptxtWetTemperature err:" & ex.Message)
            End Try
        End Try

        Try
            ' A stored QFF, rounded to two decimals, is used when present. Otherwise QFF is
            ' computed from pressure, station height, current temperature, the temperature 12
            ' hours ago, humidity and latitude.
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "QFF")
            txtQFF.Text = Math.Round(CSng(tblValue.Rows(0)("SensorValue")), 2)
            WriteLog(" synopQFF:" & CStr(tblValue.Rows(0)("SensorValue")))


        Catch exQFFe As Exception
            WriteLog("synopQFF err" & exQFFe.Message)
            Try
                txtQFF.Text = Math.Round(QFF(tblValueP.Rows(0)("SensorValue"), stHeight, tblValueT.Rows(0)("SensorValue"), GetTempOf_12Hour_Ago, tblValueRH.Rows(0)("SensorValue"), stLattittude), 2)
            Catch exQFF12 As Exception
            End Try
        End Try
        Try
            ' QNH follows the same pattern: stored value first, else QNH(pressure, station
            ' height), rounded to two decimals.
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "QNH")
            txtQNH.Text = Math.Round(CSng(tblValue.Rows(0)("SensorValue")), 2)
            WriteLog(" synopQNH:" & CStr(tblValue.Rows(0)("SensorValue")))


        Catch exQNHe As Exception
            WriteLog("synopQNH err" & exQNHe.Message)
            Try
                txtQNH.Text = Math.Round(QNH(tblValueP.Rows(0)("SensorValue"), stHeight), 2)
            Catch exQNH As Exception
            End Try
        End Try

        Try
            ' txtAg is always computed from QNH(pressure, station height) passed through QNH_Inch,
            ' never from the stored QNH, so the two boxes can differ when a QNH sensor exists.
            txtAg.Text = Math.Round(QNH_Inch(Convert.ToDouble(QNH(tblValueP.Rows(0)("SensorValue"), stHeight))), 2)
        Catch exAg As Exception
        End Try

        Try
            ' The stored geopotential height is preferred; the fallback HEIGHT_OF_850_m uses
            ' pressure, temperature, humidity, the 12-hour-old temperature and station height.
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "Geopotential Height")
            txtHeightOf850.Text = Math.Round(CSng(tblValue.Rows(0)("SensorValue")), 2)
            WriteLog(" synopGeopotential Height:" & CStr(tblValue.Rows(0)("SensorValue")))


        Catch errGeoH As Exception
            WriteLog("synopGeopotential Height err" & errGeoH.Message)
            Try
                txtHeightOf850.Text = Math.Round(HEIGHT_OF_850_m(tblValueP.Rows(0)("SensorValue"), tblValueT.Rows(0)("SensorValue"), tblValueRH.Rows(0)("SensorValue"), GetTempOf_12Hour_Ago, stHeight), 2)
            Catch exGeoH As Exception

            End Try

        End Try

        ' The selected precipitation period is an "hh-hh" item split on the hyphen. For example,
        ' "18-21" gives a window from today 18:00:00 to 21:00:00. An item without a hyphen makes
        ' strs(1) throw outside any Try, which ends the method here.
        cur = comboPrecipitation_3.SelectedItem
        Dim strs As String() = Split(cur, "-")
        FirstColJoin = strs(0)
        SecondColJoin = strs(1)
        Start = Format(Now, "yyyy/MM/dd  " & FirstColJoin & ":00:00")
        ' Hour 24 cannot be formatted, so a period ending at "24" closes at 23:59:59 today
        ' instead.
        If SecondColJoin = "24" Then
            Endt = Format(Now, "yyyy/MM/dd 23:59:59")
        Else
            Endt = Format(Now, "yyyy/MM/dd " & SecondColJoin & ":00:00")
        End If

        Try
            ' The raw "Rain" total over the period is used first. If that query or its row 0
            ' fails, the "Rain Sum" sensor is read instead.
            DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblsamplig, stWmocode, "Rain", Start, Endt)
            txtPrecipitation_3.Text = Math.Round(tblsamplig.Rows(0)("Totalval"), 1)
        Catch exPrcp3 As Exception
            WriteLog("txtPrecipitation_3_1 err= " & exPrcp3.Message)
            Try
                ' For the item at index 1, the "Rain Sum" fallback uses the fixed window
                ' 03:00–05:50 rather than the period parsed from the item; every other item reuses
                ' Start and Endt.
                If comboPrecipitation_3.SelectedIndex = 1 Then
                    Dim rainBegin, rainFinish As String
                    rainBegin = Format(Now, "yyyy/MM/dd  03:00:00")
                    rainFinish = Format(Now, "yyyy/MM/dd  05:50:00")
                    DatabaseLayer.usp_tblSamplings_Rain_Sum(tblsamplig, stWmocode, "Rain Sum", rainBegin, rainFinish)
                    txtPrecipitation_3.Text = Math.Round(tblsamplig.Rows(0)("val"), 1)
                    WriteLog("txtPrecipitation_3_2 err= " & Math.Round(tblsamplig.Rows(0)("val"), 1))
                Else
                    DatabaseLayer.usp_tblSamplings_Rain_Sum(tblsamplig, stWmocode, "Rain Sum", Start, Endt)
                    txtPrecipitation_3.Text = Math.Round(tblsamplig.Rows(0)("val"), 1)
                    WriteLog("txtPrecipitation_3_3 err= " & Math.Round(tblsamplig.Rows(0)("val"), 1))
                End If
            Catch exPrcp3Sum As Exception
                WriteLog("txtPrecipitation_3_4 err= " & exPrcp3Sum.Message)
                ' When both sources fail, the 3-hour precipitation is shown as "0", not left
                ' blank.
                txtPrecipitation_3.Text = "0"
            End Try
        End Try

        Try
            txtTemp12h.Text = GetTempOf_12Hour_Ago()
        Catch exTemp12 As Exception
        End Try

        Dim DT1, DT2 As Date
        ' Now.Date concatenated with "  06:00:00" is converted back to a Date, so DT2 is 06:00
        ' today and DT1 is 06:00 yesterday, giving a 24-hour rain window.
        DT2 = Now.Date & "  06:00:00"
        DT1 = DT2.AddHours(-24)

        Try

            DatabaseLayer.tblSamplings_DateTime_TextBoxsWD(tblsamplig, stWmocode, "Rain", DT1, DT2)
            txtPrecipitation_24.Text = Math.Round(tblsamplig.Rows(0)("Totalval"), 1)


        Catch exSynocPRCP24 As Exception
            Try
                Dim Begin, Finish As String
                ' The "Rain Sum" fallback covers 06:00 yesterday to 05:49:01 today, and "0" is
                ' shown if that also fails.
                Finish = Format(Now, "yyyy/MM/dd 05:49:01")


                Begin = Format(DateTime.Now.AddHours(-24), "yyyy/MM/dd 06:00:00")
                DatabaseLayer.usp_tblSamplings_Rain_Sum(tblsamplig, stWmocode, "Rain Sum", Begin, Finish)

                txtPrecipitation_24.Text = Math.Round(tblsamplig.Rows(0)("val"), 1)

            Catch exInsert As Exception


                txtPrecipitation_24.Text = "0"
            End Try
        End Try

        ' The day's maximum wind is gathered only when the clock hour is 20 or 21; at other hours
        ' txtWSmax24 and txtWDmax24 keep their text.
        If Now.Hour = 21 Or Now.Hour = 20 Then
            Dim tblWindFRC As DataTable
            tblWindFRC = New DataTable
            Try
                DatabaseLayer.tblFRC_WindSpeedMax(tblWindFRC, stWmocode, Format(DateTime.Now, "yyyy/MM/dd"))
                ' Each row is matched on its alias. If several rows share an alias, the last one
                ' wins, and a row with any other alias is ignored.
                For i As Integer = 0 To tblWindFRC.Rows.Count - 1
                    If tblWindFRC.Rows(i)("SensorAliasName") = "Wind Speed" Then
                        strWindSpFrc = tblWindFRC.Rows(i)("Value")
                    ElseIf tblWindFRC.Rows(i)("SensorAliasName") = "Wind Direction" Then
                        strWindDirFrc = tblWindFRC.Rows(i)("Value")
                    End If

                    WriteLog("wsfrc" & strWindSpFrc & "wdfrc" & strWindDirFrc)
                Next

            Catch ex As Exception
                WriteLog("tblwindFrc" & ex.Message)

            End Try

            Dim tblWindSampling = New DataTable
            Try
                DatabaseLayer.tblSampling_WindSpeedMax(tblWindSampling, stWmocode, Format(DateTime.Now, "yyyy/MM/dd"))
                ' The same scan is applied to the sampling table; rows not named "Wind Speed" or
                ' "Wind Direction" change nothing.
                For i As Integer = 0 To tblWindSampling.Rows.Count - 1
                    If tblWindSampling.Rows(i)("SensorAliasName") = "Wind Speed" Then
                        strWindSpSamp = tblWindSampling.Rows(i)("Value")
                    ElseIf tblWindSampling.Rows(i)("SensorAliasName") = "Wind Direction" Then
                        strWindDirSamp = tblWindSampling.Rows(i)("Value")
                    End If

                    WriteLog("wssampling" & strWindSpSamp & "wdsampling" & strWindDirSamp)
                Next

            Catch ex As Exception
                WriteLog("tblwindsampling" & ex.Message)
            End Try
            Try
                ' The larger maximum speed decides which source also supplies the direction, and
                ' ties go to the first source. For example, 14.6 against 12 gives speed 15 and,
                ' with direction 247, shows 247 / 10 = 24.7 → 25 → 250.
                If strWindSpFrc >= strWindSpSamp Then
                    txtWSmax24.Text = Math.Round(strWindSpFrc)
                    ' Math.Round rounds halves to even, so a direction of 245 becomes 24.5 → 24 →
                    ' 240, not 250.
                    txtWDmax24.Text = Math.Round(strWindDirFrc / 10) * 10
                Else
                    txtWSmax24.Text = Math.Round(strWindSpSamp)
                    txtWDmax24.Text = Math.Round(strWindDirSamp / 10) * 10
                End If
            Catch ex As Exception
                WriteLog("wsfrc >= wssampling" & ex.Message)
            End Try
        End If
        Try


            ' Minimum and maximum temperature are queried by today's date and shown to two
            ' decimals. An empty result leaves the boxes unchanged.
            DatabaseLayer.tblFRC_GetMinTemp_Nouality(tblsamplig, stWmocode, Now.Date)
            txtMinTemperature.Text = Math.Round(tblsamplig.Rows(0)("mintemp"), 2)


        Catch exSynocMinTemp As Exception
        End Try
        Try


            DatabaseLayer.tblFRC_GetMaxTemp_Nouality(tblsamplig, stWmocode, Now.Date)
            txtMaxTemperature.Text = Math.Round(tblsamplig.Rows(0)("maxtemp"), 2)


        Catch exSynocMinTemp As Exception
        End Try
        Try

            ' Pressure one hour ago is read from a 20-second window, 3620 to 3600 seconds before
            ' Now; the two-hour value below uses 7220 to 7200 seconds.
            DatabaseLayer.tblFRC_Pressure_1_2_3_NoQuality(tblsamplig, stWmocode, "Air Pressure", DateAdd("s", -3620, Now).ToString("yyyy/MM/dd HH:mm:ss"), DateAdd("s", -3600, Now).ToString("yyyy/MM/dd HH:mm:ss"))

            WriteLog("DateTime.Now.AddMinutes(-62)" & DateAdd("s", -3600, Now).ToString("yyyy/MM/dd HH:mm:ss"))
            txtPressure1h.Text = Math.Round(tblsamplig.Rows(0)("Value"), 2)


        Catch LOGerr As Exception

            WriteLog("3 :" & LOGerr.Message)
        End Try

        Try

            DatabaseLayer.tblFRC_Pressure_1_2_3_NoQuality(tblsamplig, stWmocode, "Air Pressure", DateAdd("s", -7220, Now).ToString("yyyy/MM/dd HH:mm:ss"), DateAdd("s", -7200, Now).ToString("yyyy/MM/dd HH:mm:ss"))

            txtPressure2h.Text = Math.Round(tblsamplig.Rows(0)("Value"), 2)


        Catch LOGerr As Exception

            WriteLog("txtPressure2h :" & LOGerr.Message)
        End Try

        tblDaily = New DataTable

        ' The 3-hour pressure value comes from the daily row's stored pressure of the previous
        ' report: 03 reads the 00 column, 06 reads 03, and so on through 21 reading 18. This
        ' branch reads the combo on mdlConfig.frmSynopptr, not on this instance.
        If mdlConfig.frmSynopptr.comboTime.SelectedItem = "00" Then
            ' For the 00 report, at 22:xx or 23:xx the 21 value is in today's daily row. At any
            ' other hour it is taken from yesterday's row, which the two remaining branches do
            ' identically.
            If Now.Hour = 23 Or Now.Hour = 22 Then
                Try
                    DatabaseLayer.usp_tblDaily_selectall(tblDaily, stWmocode, Format(DateTime.Now, "yyyy/MM/dd HH:mm:ss"))
                    txtPressure3h.Text = Math.Round(CDbl(tblDaily.Rows(0)("PressureSynop21")), 2)

                Catch LOGerr As Exception
                    WriteLog(" read PressureSynop21 err" & LOGerr.Message)

                End Try
            ElseIf Now.Hour = 0 Or Now.Hour = 1 Then
                Try
                    DatabaseLayer.usp_tblDaily_selectall(tblDaily, stWmocode, Format(DateTime.Now.AddDays(-1), "yyyy/MM/dd HH:mm:ss"))
                    txtPressure3h.Text = Math.Round(CDbl(tblDaily.Rows(0)("PressureSynop21")), 2)

                Catch LOGerr As Exception
                    WriteLog(" read PressureSynop21 err" & LOGerr.Message)
                End Try

            Else
                Try
                    DatabaseLayer.usp_tblDaily_selectall(tblDaily, stWmocode, Format(DateTime.Now.AddDays(-1), "yyyy/MM/dd HH:mm:ss"))
                    txtPressure3h.Text = Math.Round(CDbl(tblDaily.Rows(0)("PressureSynop21")), 2)

                Catch LOGerr As Exception
                    WriteLog(" read PressureSynop21 err" & LOGerr.Message)
                End Try

            End If

        ElseIf mdlConfig.frmSynopptr.comboTime.SelectedItem = "03" Then
            Try
                DatabaseLayer.usp_tblDaily_selectall(tblDaily, stWmocode, Format(DateTime.Now, "yyyy/MM/dd HH:mm:ss"))
                txtPressure3h.Text = Math.Round(CDbl(tblDaily.Rows(0)("PressureSynop00")), 2)

            Catch LOGerr As Exception
                WriteLog(" read PressureSynop00 err" & LOGerr.Message)

            End Try

        ElseIf mdlConfig.frmSynopptr.comboTime.SelectedItem = "06" Then
            Try
                DatabaseLayer.usp_tblDaily_selectall(tblDaily, stWmocode, Format(DateTime.Now, "yyyy/MM/dd HH:mm:ss"))
                txtPressure3h.Text = Math.Round(CDbl(tblDaily.Rows(0)("PressureSynop03")), 2)

            Catch LOGerr As Exception
                WriteLog(" read PressureSynop03 err" & LOGerr.Message)

            End Try
        ElseIf mdlConfig.frmSynopptr.comboTime.SelectedItem = "09" Then
            Try
                DatabaseLayer.usp_tblDaily_selectall(tblDaily, stWmocode, Format(DateTime.Now, "yyyy/MM/dd HH:mm:ss"))
                txtPressure3h.Text = Math.Round(CDbl(tblDaily.Rows(0)("PressureSynop06")), 2)

            Catch LOGerr As Exception
                WriteLog(" read PressureSynop06 err" & LOGerr.Message)

            End Try
        ElseIf mdlConfig.frmSynopptr.comboTime.SelectedItem = "12" Then
            Try
                DatabaseLayer.usp_tblDaily_selectall(tblDaily, stWmocode, Format(DateTime.Now, "yyyy/MM/dd HH:mm:ss"))
                txtPressure3h.Text = Math.Round(CDbl(tblDaily.Rows(0)("PressureSynop09")), 2)

            Catch LOGerr As Exception
                WriteLog(" read PressureSynop09 err" & LOGerr.Message)
            End Try
        ElseIf mdlConfig.frmSynopptr.comboTime.SelectedItem = "15" Then
            Try
                DatabaseLayer.usp_tblDaily_selectall(tblDaily, stWmocode, Format(DateTime.Now, "yyyy/MM/dd HH:mm:ss"))
                txtPressure3h.Text = Math.Round(CDbl(tblDaily.Rows(0)("PressureSynop12")), 2)
            Catch LOGerr As Exception
                WriteLog(" read PressureSynop12 err" & LOGerr.Message)
            End Try
        ElseIf mdlConfig.frmSynopptr.comboTime.SelectedItem = "18" Then
            Try
                DatabaseLayer.usp_tblDaily_selectall(tblDaily, stWmocode, Format(DateTime.Now, "yyyy/MM/dd HH:mm:ss"))
                txtPressure3h.Text = Math.Round(CDbl(tblDaily.Rows(0)("PressureSynop15")), 2)
            Catch LOGerr As Exception
                WriteLog(" read PressureSynop15 err" & LOGerr.Message)
            End Try
        ElseIf mdlConfig.frmSynopptr.comboTime.SelectedItem = "21" Then
            Try
                DatabaseLayer.usp_tblDaily_selectall(tblDaily, stWmocode, Format(DateTime.Now, "yyyy/MM/dd HH:mm:ss"))
                txtPressure3h.Text = Math.Round(CDbl(tblDaily.Rows(0)("PressureSynop18")), 2)
            Catch LOGerr As Exception
                WriteLog(" read PressureSynop18 err" & LOGerr.Message)

            End Try
        End If

        Try
            ' Only an empty box triggers this fallback: the pressure sample from 195 to 180
            ' minutes before Now, copied unrounded. The box is not cleared at the start of this
            ' method, so text left from an earlier call also skips it.
            If txtPressure3h.Text = "" Then
                DatabaseLayer.tblFRC_Pressure_1_2_3_NoQuality(tblsamplig, stWmocode, "Air Pressure", DateTime.Now.AddMinutes(-195), DateTime.Now.AddMinutes(-180))
                txtPressure3h.Text = tblsamplig.Rows(0)("Value")
            End If
        Catch ex As Exception

        End Try

        Try

            Dim d1, d2 As String

            ' The stored total radiation is the sample taken between 17:40 and 17:51 today.
            d1 = Format(Now, "yyyy/MM/dd  17:40:00")
            d2 = Format(Now, "yyyy/MM/dd  17:51:00")
            WriteLog("Total Radiation in synop")


            DatabaseLayer.tblSamplings_BySensors(tblVal, stWmocode, "Total Radiation", d1, d2)

            txtTotalRadiation.Text = tblVal.Rows(0)("Value")
        Catch exRadiat As Exception
            ' Only when that read fails and the hour is 17 or 18 are radiation samples integrated
            ' over the 24 hours ending at 18:00 today; at other hours the box keeps its text.
            If Now.Hour = 18 Or Now.Hour = 17 Then
                Dim strR As String

                Dim myDateTime, NewDate As Date
                strR = Format(Now, "yyyy/MM/dd  " & 18 & ":00:00")


                myDateTime = Convert.ToDateTime(strR)
                NewDate = myDateTime.AddHours(-24)

                Try
                    DatabaseLayer.usp_tblsampling_Radiation(tblValue, stWmocode, NewDate, myDateTime)
                    ReDim arrValT(0)
                    ReDim arrDateT(0)
                    For index = 0 To tblValue.Rows.Count - 1
                        ReDim Preserve arrValT(index)
                        arrValT(index) = tblValue.Rows(index)("Value")

                        ReDim Preserve arrDateT(index)
                        arrDateT(index) = tblValue.Rows(index)("SampleDateTime")
                    Next
                    Dim IndraditionSum As Double = 0
                    Dim DiffrinceSecond As Long = 0

                    If arrDateT.Length <= 1 Then
                    Else
                        Try
                            ' Each step multiplies the seconds between two consecutive samples by
                            ' the later sample's value. When i + 1 passes the last index, the
                            ' inner Catch ends the loop and keeps the sum built so far.
                            For i As Integer = 0 To arrDateT.Count - 1
                                DiffrinceSecond = DateDiff(DateInterval.Second, arrDateT(i), arrDateT(i + 1))
                                IndraditionSum += DiffrinceSecond * arrValT(i + 1)
                            Next

                        Catch err As Exception

                        End Try

                        ' Dividing by 10000 and multiplying by 10 is a division by 1000. For
                        ' example, samples 600 s apart with a later value of 500 add 300000, which
                        ' shows as 300.
                        txtTotalRadiation.Text = IndraditionSum / 10000 * 10
                        WriteLog("SynopRadiation:" & IndraditionSum / 10000)

                    End If

                Catch ex As Exception
                    WriteLog("Radiation:" & exRadiat.Message)
                End Try

            End If

        End Try

        Try
            ' The radiation, soil temperature and soil humidity values below are each the latest
            ' stored value, copied unrounded except the 10 cm soil temperature. Each has its own
            ' Try, so a missing sensor leaves only its own box unchanged.
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "ReflectedRad")
            txtReflectedRad.Text = tblVal.Rows(0)("SensorValue")
        Catch exSynocDirect As Exception
            WriteLog("Direct:" & exSynocDirect.Message)
        End Try
        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "Direct")
            txtDirect.Text = tblVal.Rows(0)("SensorValue")

        Catch exSynocDirect As Exception
            WriteLog("Direct:" & exSynocDirect.Message)
        End Try
        Try

            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "NetShortwave")
            txtNetShortwave.Text = tblVal.Rows(0)("SensorValue")
        Catch exSynocNetShortwave As Exception
            WriteLog("NetShortwave:" & exSynocNetShortwave.Message)
        End Try
        Try

            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "Shortwave")
            txtShortwave.Text = tblVal.Rows(0)("SensorValue")
        Catch exSynocShortwave As Exception
            WriteLog("Shortwave:" & exSynocShortwave.Message)
        End Try
        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "Upward")
            txtUpward.Text = tblVal.Rows(0)("SensorValue")

        Catch exSynocUpward As Exception
            WriteLog("Upward:" & exSynocUpward.Message)
        End Try
        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "Downward")
            txtDownward.Text = tblVal.Rows(0)("SensorValue")


        Catch exSynocDownward As Exception
            WriteLog("Downward:" & exSynocDownward.Message)
        End Try

        Try

            Dim d1, d2 As String
            ' The diffused value is read only at hours 17 and 18, from the 17:30–17:51 window of
            ' today.
            If Now.Hour = 18 Or Now.Hour = 17 Then
                d1 = Format(Now, "yyyy/MM/dd  17:30:00")
                d2 = Format(Now, "yyyy/MM/dd  17:51:00")

                DatabaseLayer.tblSamplings_BySensors(tblVal, stWmocode, "Diffused", d1, d2)
                txtDiffused.Text = tblVal.Rows(0)("Value")
            End If

        Catch exSynocDiffused As Exception
        End Try

        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "NegativeNet")
            txtNegativeNet.Text = tblVal.Rows(0)("SensorValue")
        Catch exSynocNegativeNet As Exception
            WriteLog("NegativeNet:" & exSynocNegativeNet.Message)
        End Try
        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "PositiveNet")
            txtPositiveNet.Text = tblVal.Rows(0)("SensorValue")
        Catch exSynocPositiveNet As Exception
            WriteLog("PositiveNet:" & exSynocPositiveNet.Message)
        End Try
        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "Soil Temperature 5cm")
            txtST5.Text = tblVal.Rows(0)("SensorValue")

        Catch exSynocSoilTemperature5cm As Exception
            WriteLog("SoilTemperature5cm:" & exSynocSoilTemperature5cm.Message)
        End Try
        Try

            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "Soil Temperature 10cm")
            txtST10.Text = Math.Round(tblVal.Rows(0)("SensorValue"), 2)

        Catch exSynocSoilTemperature10cm As Exception
            WriteLog("Soil Temperature10cm:" & exSynocSoilTemperature10cm.Message)
        End Try
        Try


            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "Soil Temperature 20cm")
            txtST20.Text = tblVal.Rows(0)("SensorValue")

        Catch exSynocSoilTemperature20cm As Exception
            WriteLog("SoilTemperature20cm:" & exSynocSoilTemperature20cm.Message)
        End Try
        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "Soil Temperature 30cm")
            txtST30.Text = tblVal.Rows(0)("SensorValue")

        Catch exSynocSoilTemperature30cm As Exception
            WriteLog("SoilTemperature30cm:" & exSynocSoilTemperature30cm.Message)
        End Try
        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "Soil Temperature 50cm")
            txtST50.Text = tblVal.Rows(0)("SensorValue")

        Catch exSynocSoilTemperature50cm As Exception
            WriteLog("SoilTemperature50cm:" & exSynocSoilTemperature50cm.Message)
        End Try
        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "Soil Temperature 100cm")
            txtST100.Text = tblVal.Rows(0)("SensorValue")
        Catch exSynocSoilTemperature100cm As Exception
            WriteLog("SoilTemperature100cm:" & exSynocSoilTemperature100cm.Message)
        End Try
        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "Soil Humidity 5cm")
            txtSM5.Text = tblVal.Rows(0)("SensorValue")
        Catch exSynocSoilMoisture As Exception

            WriteLog("SoilMoisture5cm:" & exSynocSoilMoisture.Message)

        End Try
        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "Soil Humidity 10cm")
            txtSM10.Text = tblVal.Rows(0)("SensorValue")
        Catch exSynocSoilMoisture As Exception

            WriteLog("SoilMoisture10cm:" & exSynocSoilMoisture.Message)
        End Try

        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "Soil Humidity 20cm")
            txtSM20.Text = tblVal.Rows(0)("SensorValue")
        Catch exSynocSoilMoisture As Exception

            WriteLog("SoilMoisture20cm:" & exSynocSoilMoisture.Message)
        End Try
        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "Soil Humidity 30cm")
            txtSM30.Text = tblVal.Rows(0)("SensorValue")
        Catch exSynocSoilMoisture As Exception
            WriteLog("SoilMoisture30cm:" & exSynocSoilMoisture.Message)
        End Try
        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "Soil Humidity 50cm")
            txtSM50.Text = tblVal.Rows(0)("SensorValue")
        Catch exSynocSoilMoisture As Exception
            WriteLog("SoilMoisture50cm:" & exSynocSoilMoisture.Message)
        End Try
        Try
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "Soil Humidity 70cm")
            txtSM70.Text = tblVal.Rows(0)("SensorValue")
        Catch exSynocSoilMoisture As Exception
            WriteLog("SoilMoisture70cm:" & exSynocSoilMoisture.Message)
        End Try

        Try

            Dim dtFrom, dtTo As String
            ' Surface temperature shows the minimum between 06:00 yesterday and 06:00 today.
            dtFrom = Format(DateAdd(DateInterval.Day, -1, Date.Now), "yyyy/MM/dd  06:00:00")
            dtTo = Format(Now(), "yyyy/MM/dd  06:00:00")
            DatabaseLayer.usp_tblFRC_DateTime_TextBoxsWD_withQuality(tblVal, stWmocode, "Surface Temperature", dtFrom, dtTo)
            txtSurfaceTemp.Text = tblVal.Rows(0)("minval")

        Catch exSurfaceTemp As Exception

            WriteLog("SurfaceTemperature:" & exSurfaceTemp.Message)
        End Try
        Try

            ' Evaporation and water temperature are filled only when the 06 report is selected.
            If comboTime.SelectedItem = "06" Then

                If DatabaseLayer.IsExistSensor("Water Level") Then
                    Try
                        Dim tblbegin, tblfinish As DataTable
                        tblbegin = New DataTable
                        tblfinish = New DataTable
                        Dim wlDate1, wlDate2 As Date
                        ' tblbegin receives the level at 05:50 today and tblfinish the level at
                        ' 05:50 yesterday; this query takes no station code.
                        wlDate1 = Format(Now(), "yyyy/MM/dd  05:50:00")
                        DatabaseLayer.usp_tblSamplings_Lambrecht_WaterLevel(tblbegin, wlDate1)
                        wlDate2 = wlDate1.AddDays(-1)

                        WriteLog("dt1=" & wlDate1 & "dt2=" & wlDate2)
                        DatabaseLayer.usp_tblSamplings_Lambrecht_WaterLevel(tblfinish, wlDate2)

                        ' Evaporation is yesterday's level minus today's, rounded to three
                        ' decimals. For example, 120.5 then 118.2 gives 2.3, and a rise in level
                        ' gives a negative value.
                        txtEvaporation.Text = Math.Round(tblfinish.Rows(0)("Value") - tblbegin.Rows(0)("Value"), 3)
                        WriteLog(" Water Level.Text1=" & txtEvaporation.Text)
                    Catch exWS As Exception
                        WriteLog("Water Level:" & exWS.Message)
                    End Try

                Else

                    Dim begin, finish As String
                    begin = ""
                    finish = ""
                    tblsamplig = New DataTable
                    Try
                        Try
                            begin = Format(Now, "yyyy/MM/dd  05:37:00")
                            finish = Format(Now, "yyyy/MM/dd  05:50:00")

                        Catch exted As Exception
                            WriteLog("err tblminmax")
                        End Try


                        WriteLog("d1" & begin & "d2" & finish)

                        ' Without a water level sensor, the computed "Evaporation" value between
                        ' 05:37 and 05:50 today is used.
                        DatabaseLayer.tblFRC_ComputingSensors(tblsamplig, stWmocode, begin, finish, "Evaporation")
                        txtEvaporation.Text = tblsamplig.Rows(0)("Value")
                        WriteLog("SynopEvaporation:" & tblsamplig.Rows(0)("Value").ToString)

                    Catch exWS As Exception
                    End Try

                    Try
                        ' When mysyn.Evaporation equals -99999, the _iE value of _5EEEiE is set to
                        ' an empty string; any other value sets it to 1.
                        If mysyn.Evaporation = -99999 Then
                            mysyn._5EEEiE._iE.Value = ""

                        Else

                            mysyn._5EEEiE._iE.Value = 1
                        End If

                    Catch errSNY As Exception
                        WriteLog("  mysyn._5EEEiE._iE.Value err" & errSNY.Message)
                    End Try

                End If

                Try
                    ' The same 06:00-to-06:00 water temperature query runs twice, once for the
                    ' maximum and once for the minimum, so either can fail without affecting the
                    ' other.
                    DatabaseLayer.usp_tblFRC_DateTime_TextBoxsWD_withQuality(tblsamplig, stWmocode, "WaterTemp", Format(DateTime.Now.AddDays(-1), "yyyy/MM/dd  06:00:00"), Format(Now, "yyyy/MM/dd  06:00:00"))

                    txtMaxTempE.Text = Math.Round(tblsamplig.Rows(0)("maxval"), 2)
                    WriteLog("maxval WaterTemp :" & Math.Round(tblsamplig.Rows(0)("maxval"), 2))
                Catch exInsert As Exception
                    WriteLog("maxval WaterTemp err :" & exInsert.Message)

                End Try
                Try
                    DatabaseLayer.usp_tblFRC_DateTime_TextBoxsWD_withQuality(tblsamplig, stWmocode, "WaterTemp", Format(DateTime.Now.AddDays(-1), "yyyy/MM/dd  06:00:00"), Format(Now, "yyyy/MM/dd  06:00:00"))

                    txtMinTempE.Text = Math.Round(tblsamplig.Rows(0)("minval"), 2)
                    WriteLog("minval WaterTemp :" & Math.Round(tblsamplig.Rows(0)("minval"), 2))

                Catch exInsert As Exception
                    WriteLog("minval WaterTemp err :" & exInsert.Message)

                End Try
            End If
        Catch ex As Exception
            WriteLog("Evaporation2:" & ex.Message)
        End Try
        Try
            ' The query runs if either visibility sensor exists. "Visibility" is tried first, and
            ' "Previling Visibility" only when the first returns no rows; the unit combo is set to
            ' "m" only when a value is written.
            If DatabaseLayer.ISSensorExist("Visibility") Or DatabaseLayer.ISSensorExist("Previling Visibility") Then
                DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "Visibility")
                If tblVal.Rows.Count = 0 Then

                    DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "Previling Visibility")
                    If Not tblVal.Rows.Count = 0 Then
                        txtHorizontalVisibility.Text = tblVal.Rows(0)("SensorValue")
                        CmbVisibility.SelectedItem = "m"
                    End If
                Else

                    txtHorizontalVisibility.Text = tblVal.Rows(0)("SensorValue")
                    CmbVisibility.SelectedItem = "m"

                End If

            End If


        Catch ex As Exception

        End Try

        Try
            ' A wind speed shown as exactly "0" forces the direction to "0", overriding the
            ' direction read above.
            If txtWindSpeed.Text = "0" Then

                txtWindDirection.Text = "0"

            End If
        Catch ex As Exception

        End Try

        Dim gusetS, gust_D As Double
        Dim pre_SensorTime As DateTime
        Try
            ' Gusts cover 21:00 yesterday to 21:00 today. A return of 1 from GenerateGusty blanks
            ' both boxes; any other return shows the speed rounded and the direction rounded to
            ' the nearest ten degrees, as for the maximum wind.
            If GenerateGusty(DateAdd(DateInterval.Day, -1, Date.Now).ToString("yyyy/MM/dd 21:00:00"), Now.ToString("yyyy/MM/dd 21:00:00"), gusetS, gust_D, pre_SensorTime) = 1 Then
                txtWSgust24.Text = ""
                txtWDgust24.Text = ""

            Else
                txtWSgust24.Text = Math.Round(gusetS)
                txtWDgust24.Text = Math.Round(gust_D / 10) * 10

            End If
        Catch exGen As Exception
            WriteLog("GenerateGusty err" & exGen.Message)
        End Try
        ' alltextchanges runs after every box has been filled, and the update time is stamped
        ' last.
        alltextchanges()
        lblupdateDateTime.Text = DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss")

        ' QFF is blanked whenever no 12-hour-old temperature was found. The blanking applies even
        ' when QFF came from its own sensor, since the computed QFF depends on that temperature.
        If txtTemp12h.Text = "" Then
            txtQFF.Text = ""
        End If

    End Sub

#End Region

End Class
