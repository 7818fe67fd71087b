' Pushes the readings currently shown on the Sonati form into the database in a fixed sequence.
' Today's day row is checked first. Each sensor's text box is then written in turn, some with
' hour-gated or compared daily fields. The day row is checked again to choose between two
' identical blocks of fixed-hour fields, and the running averages come last. Every value travels
' as the raw text box string, and every time key is rebuilt from Date.Now at the moment of each
' call. Option Compare Text makes the string comparisons written with = and <> in this file
' compare as text rather than binary.
Option Compare Text

Partial Public Class frmSynop
    Inherits Form

    ''' <summary>
    ''' When the station is in Sonati mode, this writes each non-empty reading on the form three
    ''' ways: as the sensor's latest value, as an FRCs row and as a Samplings row. At set hours it
    ''' also updates the day's tblDaily fields. Every database call except the later day-row check
    ''' sits in its own Try, mostly with an empty Catch, so one failed write does not
    ''' stop the remaining sensors.
    ''' </summary>
    Public Sub Insert_Sensor_For_Sonati()
        ' Nothing at all is written unless the rbSonati configuration value compares equal to
        ' True.
        If GetRegKey("Software\Lordabex\AWS\Config", "rbSonati") = True Then
            ' The day row is ensured before any tblDaily update below is sent.
            Try
                ' The existence check receives the date alone, formatted as year/month/day, plus
                ' the WMOCode value read again through GetRegKey. The insert below receives
                ' stWmocode and Date.Now.Date, which is today at midnight. If either call throws,
                ' the message goes to the log and the sensor writes that follow still run.
                If Not DatabaseLayer.IsDateExist(Format(Date.Now, "yyyy/MM/dd"), GetRegKey("Software\Lordabex\AWS\Config", "WMOCode")) Then
                    ' This log line is written only when the check reports that no row exists for
                    ' today's formatted date under that code.
                    WriteLog("Inser date")
                    ' Date.Now.Date strips the time of day, so the new row is keyed by the
                    ' calendar date alone. A run at 00:05 and a run at 23:55 on the same day hand
                    ' the insert the same value.
                    DatabaseLayer.InserttblDailyFirstTime(stWmocode, Date.Now.Date)
                End If
            Catch ex As Exception
                ' Apart from the rain history fallbacks further down, this is the only Catch in
                ' the sensor section that logs what it caught. Every other Catch discards its
                ' exception without a trace.
                WriteLog(ex.Message)
            End Try
            ' Only a blank text box is skipped. Any other text, including spaces or non-numeric
            ' input, is passed to the database as-is.
            If txtWindDirection.Text <> "" Then
                ' Each of the three writes for a sensor sits in its own Try. If the latest-value
                ' update throws, the FRCs and Samplings inserts for the same reading are still
                ' attempted, and the next sensor block runs regardless of how many of the three
                ' failed.
                Try
                    ' The latest-value update carries seconds, while the FRCs and Samplings rows
                    ' use the minute with seconds forced to 00, so history rows from one run share
                    ' a minute key. Date.Now is read again on every call, so a run that crosses a
                    ' minute boundary can spread its rows over two minutes. The "/" and ":" in
                    ' these formats are replaced by the current culture's date and time
                    ' separators.
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Wind Direction", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtWindDirection.Text)
                Catch ex As Exception
                End Try
                Try
                    ' The history inserts take stWmocode, the minute key, the raw text and the
                    ' sensor name, in that order. The latest-value update above takes no station
                    ' code at all, only the name, time and text.
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtWindDirection.Text, "Wind Direction")
                Catch ex As Exception
                End Try
                Try
                    ' Samplings receives exactly the arguments just sent to FRCs, so the two
                    ' history tables get one row each per reading under the same station, minute
                    ' and name, unless the clock passes a minute boundary between the two calls.
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtWindDirection.Text, "Wind Direction")
                Catch ex As Exception
                End Try
            End If
            ' Wind speed follows the wind direction pattern. The latest-value call passes the name
            ' in lower case as "wind speed", while both history inserts pass "Wind speed". Each
            ' string reaches its procedure unchanged.
            If txtWindSpeed.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("wind speed", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtWindSpeed.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtWindSpeed.Text, "Wind speed")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtWindSpeed.Text, "Wind speed")
                Catch ex As Exception
                End Try
            End If
            ' The daily wind maximum and gust fields are written only during hours 20 and 21, and
            ' every run in those two hours overwrites them with the 24-hour values currently
            ' shown.
            If Date.Now.Hour = 21 Or Date.Now.Hour = 20 Then ' Wmax
                ' Each of the four daily wind fields checks its own text box for blank text. A
                ' filled WSMax box with an empty WDMax box writes only WSMax, and the empty field
                ' keeps whatever it held before.
                If txtWSmax24.Text <> "" Then
                    Try
                        ' Example: at 20:10 a shown 24-hour maximum of 14.2 sets WSMax to "14.2".
                        ' A run at 21:50 showing 15.0 replaces it with "15.0", and a run at 22:05
                        ' no longer enters this block, so 15.0 remains from this method's side.
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "WSMax", txtWSmax24.Text)
                    Catch ex As Exception
                    End Try
                End If
                If txtWDmax24.Text <> "" Then
                    Try
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "WDMax", txtWDmax24.Text)
                    Catch ex As Exception
                    End Try
                End If
                'Gust 
                If txtWDgust24.Text <> "" Then
                    Try
                        ' Gust direction is written before gust speed here, the reverse of the
                        ' maximum pair above. The writes are independent, so the order decides
                        ' only which call is sent first.
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "GustyWD", txtWDgust24.Text)
                    Catch ex As Exception
                    End Try
                End If
                If txtWSgust24.Text <> "" Then
                    Try
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "GustyWS", txtWSgust24.Text)
                    Catch ex As Exception
                    End Try
                End If

            End If
            ' Relative humidity and air temperature are the only two readings whose daily extremes
            ' are compared with values read back from the stored day row before writing. Every
            ' other daily field in this method is either overwritten inside an hour window or on
            ' every run.
            If txtRelativeHumidity.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("rel. Humidity", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtRelativeHumidity.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtRelativeHumidity.Text, "rel. Humidity")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtRelativeHumidity.Text, "rel. Humidity")
                Catch ex As Exception
                End Try

                ' No hour gate here: every run reads the stored HumidityMax and HumidityMin and
                ' keeps a stored extreme the current humidity does not pass. If the stored values
                ' cannot be read or the reading does not parse, the reading is written as-is.
                Dim HumTable As New DataTable
                ' storedHum first holds the parsed maximum and is then overwritten by the parsed
                ' minimum. Each comparison reads it right after its own TryParse, so the two uses
                ' do not interfere.
                Dim storedHum As Double
                Dim currentHum As Double
                ' TryParse uses the current culture. For text such as "n/a" it returns False and
                ' leaves currentHum at 0. Because AndAlso stops at the first False, neither keep
                ' flag then reaches Rows(0).
                Dim hasCurrentHum As Boolean = Double.TryParse(txtRelativeHumidity.Text, currentHum)
                Dim keepMax As Boolean = False
                Dim keepMin As Boolean = False
                Try
                    ' Only Rows(0) of the returned table is read. If the procedure returns several
                    ' rows, the first one decides both comparisons, and an empty table throws on
                    ' Rows(0) and lands in the Catch with both flags still False.
                    DatabaseLayer.usp_tblDaily_selectall(HumTable, stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:ss"))
                    ' Example: a stored HumidityMax of 80 with a reading of 85 gives 80 >= 85,
                    ' which is False, so keepMax stays False and 85 is written. Convert.ToString
                    ' turns a DBNull column into an empty string, which fails TryParse and also
                    ' forces the write.
                    keepMax = hasCurrentHum AndAlso Double.TryParse(Convert.ToString(HumTable.Rows(0).Item("HumidityMax")), storedHum) AndAlso storedHum >= currentHum
                    ' With a stored HumidityMin of 40 and a reading of 85, 40 <= 85 is True and
                    ' the minimum is kept. If this line throws after the maximum line succeeded,
                    ' keepMax keeps its computed value and keepMin stays False.
                    keepMin = hasCurrentHum AndAlso Double.TryParse(Convert.ToString(HumTable.Rows(0).Item("HumidityMin")), storedHum) AndAlso storedHum <= currentHum
                Catch ex As Exception
                End Try
                ' An equal reading does not pass a stored extreme. With 80 stored in both fields
                ' and 80 read, both flags are True and neither HumidityMax nor HumidityMin is
                ' rewritten.
                Try
                    If Not keepMax Then
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "HumidityMax", txtRelativeHumidity.Text)
                    End If
                Catch ex As Exception
                End Try
                ' The minimum update has its own Try, so a failed HumidityMax write does not stop
                ' HumidityMin from being sent on the same run.
                Try
                    If Not keepMin Then
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "HumidityMin", txtRelativeHumidity.Text)
                    End If
                Catch ex As Exception
                End Try
            End If
            ' Besides its extremes, air temperature also feeds the Temperature03, 09 and 15 fields
            ' and AirTemperatureAvg near the end. One filled reading can therefore touch up to
            ' four tblDaily fields in a single run: maximum, minimum, one fixed-hour field and the
            ' average.
            If txtAirTemperature.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Air Temperature", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtAirTemperature.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtAirTemperature.Text, "Air Temperature")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtAirTemperature.Text, "Air Temperature")
                Catch ex As Exception
                End Try

                ' StTable receives the station's daily row used for the air temperature extreme
                ' comparison below.
                Dim StTable As New DataTable
                Dim Maxx As New DataTable

                Dim Maxtablee As String = ""
                Dim Mintablee As String = ""
                Dim maxValue As Double
                Dim minValue As Double
                Dim currentValue As Double

                Try
                    ' This is a second fetch of the day row in the same run, separate from
                    ' HumTable. It takes place after the humidity extreme writes above have been
                    ' sent.
                    DatabaseLayer.usp_tblDaily_selectall(StTable, stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:ss"))
                    ' Any failure here leaves both strings empty: no daily row for the station and
                    ' time, an empty table (Rows(0) throws) or a null column. With empty strings,
                    ' both extreme checks below skip their writes, so on those runs neither
                    ' AirTemperatureMax nor AirTemperatureMin is written. The rounded Double is
                    ' stored into a String by implicit conversion and parsed back below.
                    Mintablee = Math.Round(StTable.Rows(0).Item("AirTemperatureMin"), 2)
                    ' Example: a stored maximum of 31.456 is rounded to 31.46 and held as the text
                    ' "31.46" in the current culture's number format. The TryParse below reads it
                    ' back with that same culture before comparing.
                    Maxtablee = Math.Round(StTable.Rows(0).Item("AirTemperatureMax"), 2)

                Catch ex As Exception
                    Mintablee = ""
                    Maxtablee = ""
                End Try

                If txtAirTemperature.Text <> "" Then
                    If (Maxtablee <> "") Then
                        ' The write happens only in the Else branch. The stored maximum is kept
                        ' when both values parse and stored max >= current. For example, stored
                        ' 31.4 with reading 32.0 writes 32.0, and stored 31.4 with reading 30.9
                        ' writes nothing. If the reading text does not parse as a Double, the
                        ' condition is False and the raw text is written anyway.
                        If Double.TryParse(Maxtablee, maxValue) AndAlso Double.TryParse(txtAirTemperature.Text, currentValue) AndAlso maxValue >= currentValue Then
                        Else
                            ' The raw reading text is written, not a parsed or rounded value.
                            ' "32.04" is stored as typed even though the comparison used the
                            ' stored maximum rounded to two places.
                            Try
                                ' This call passes Date.Now itself, while the minimum update below
                                ' passes a formatted string. Both carry seconds, unlike the minute
                                ' keys used elsewhere.
                                DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Date.Now, "AirTemperatureMax", txtAirTemperature.Text)
                            Catch ex As Exception

                            End Try
                        End If
                    End If
                End If

                If txtAirTemperature.Text <> "" Then
                    If Mintablee <> "" Then
                        ' Mirror of the maximum check. The stored minimum is kept when both values
                        ' parse and stored min <= current. For example, stored 12.3 with reading
                        ' 11.8 writes 11.8. An unparsable reading also falls through to the write.
                        If Double.TryParse(Mintablee, minValue) AndAlso Double.TryParse(txtAirTemperature.Text, currentValue) AndAlso minValue <= currentValue Then
                        Else
                            Try
                                ' Example: a stored minimum of 12.3 with a reading of 12.3
                                ' satisfies 12.3 <= 12.3 and is kept. Only a strictly lower
                                ' reading, or text that does not parse, replaces it.
                                DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Date.Now.ToString("yyyy/MM/dd HH:mm:ss"), "AirTemperatureMin", txtAirTemperature.Text)
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                End If
            End If
            ' Air pressure has no extreme tracking in this section. Its daily use is the
            ' AirPressure03, 09 and 15 fields and AirPressureAvg near the end of the method.
            If txtAirPressure.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Air Pressure", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtAirPressure.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtAirPressure.Text, "Air Pressure")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtAirPressure.Text, "Air Pressure")
                Catch ex As Exception
                End Try
            End If
            ' This first ReflectedRad pass stamps the latest value with the current seconds. When
            ' the second pass further down succeeds, it overwrites that value with the same text
            ' at a zero-second time.
            If txtReflectedRad.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("ReflectedRad", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtReflectedRad.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtReflectedRad.Text, "ReflectedRad")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtReflectedRad.Text, "ReflectedRad")
                Catch ex As Exception
                End Try
            End If
            ' As with ReflectedRad, Diffused is written here with seconds in the latest-value time
            ' and again later in the method with the seconds zeroed.
            If txtDiffused.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Diffused", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtDiffused.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtDiffused.Text, "Diffused")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtDiffused.Text, "Diffused")
                Catch ex As Exception
                End Try
            End If
            ' The dew point text is reused later for the DewPoint03, 09 and 15 fields and for
            ' DewPointAvg, all receiving the same raw string.
            If txtDewPoint.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("dewpoint", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtDewPoint.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtDewPoint.Text, "dewpoint")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtDewPoint.Text, "dewpoint")
                Catch ex As Exception
                End Try
            End If
            ' QNH never reaches a tblDaily field in this method. Only its latest value and its two
            ' history rows are written.
            If txtQNH.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("QNH", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtQNH.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtQNH.Text, "QNH")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtQNH.Text, "QNH")
                Catch ex As Exception
                End Try
            End If
            ' QFF also feeds QFF03, 09 and 15 and QFFAvg near the end, in addition to these three
            ' writes.
            If txtQFF.Text <> "" Then
                Try
                    ' From QFF onward, most latest-value updates zero the seconds the same way the
                    ' history rows do.
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("QFF", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtQFF.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtQFF.Text, "QFF")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtQFF.Text, "QFF")
                Catch ex As Exception
                End Try
            End If
            If txtAg.Text <> "" Then
                Try
                    ' txtAg is stored under the sensor name "QNH Inch".
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("QNH Inch", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtAg.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtAg.Text, "QNH Inch")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtAg.Text, "QNH Inch")
                Catch ex As Exception
                End Try
            End If
            ' The sunshine reading is stored here on every run. Its daily field is handled by the
            ' separate hour gate right after this block, which checks the same text box again.
            If txtSunshine.Text <> "" Then 'sunshine duration
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("SunShine", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSunshine.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSunshine.Text, "SunShine")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSunshine.Text, "SunShine")
                Catch ex As Exception
                End Try
            End If
            ' The daily SunShine field is overwritten by every run during hours 17 and 18.
            If Date.Now.Hour = 18 Or Date.Now.Hour = 17 Then
                If txtSunshine.Text <> "" Then
                    Try
                        ' Example: runs at 17:10 and 18:55 showing sunshine of 6.5 and then 7.2
                        ' leave SunShine at "7.2". A run at 19:00 does not touch it.
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SunShine", txtSunshine.Text)
                    Catch ex As Exception
                    End Try
                End If
            End If
            ' The vapour pressure value comes from txtSP. Like the soil temperatures, it updates
            ' its daily field on every run with no hour gate.
            If txtSP.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("VAPOR PRESSURE", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSP.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSP.Text, "VAPOR PRESSURE")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSP.Text, "VAPOR PRESSURE")
                Catch ex As Exception
                End Try

                Try
                    ' The inner blank check repeats the outer one, so the daily write is sent
                    ' exactly on the runs where the three sensor writes above were attempted.
                    If txtSP.Text <> "" Then
                        ' The field name strings are passed unchanged to the stored procedure, so
                        ' this spelling has to match what it expects.
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "WaperPressure", txtSP.Text)
                    End If
                Catch ex As Exception
                End Try
            End If
            ' The wet temperature text is copied later into the WetTemp03, 09 and 15 fields and
            ' sent to WetTempAvg.
            If txtWetTemperature.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("wet temperature", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtWetTemperature.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtWetTemperature.Text, "wet temperature")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtWetTemperature.Text, "wet temperature")
                Catch ex As Exception
                End Try
            End If
            ' The 850 height value is kept only as a latest value and as history rows. Nothing in
            ' this method writes it to tblDaily.
            If txtHeightOf850.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("HEIGHT_OF_850", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtHeightOf850.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtHeightOf850.Text, "HEIGHT_OF_850")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtHeightOf850.Text, "HEIGHT_OF_850")
                Catch ex As Exception
                End Try
            End If
            ' Total Radiation gets its three writes here, and the block that follows repeats them
            ' under the name "Radiation". Each run with this box filled therefore sends six
            ' radiation writes, plus the daily one during hours 17 and 18.
            If txtTotalRadiation.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Total Radiation", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtTotalRadiation.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtTotalRadiation.Text, "Total Radiation")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtTotalRadiation.Text, "Total Radiation")
                Catch ex As Exception
                End Try
            End If
            ' The same txtTotalRadiation value is stored under a second sensor name, "Radiation",
            ' in addition to "Total Radiation" above. Only this name feeds the daily Radiation
            ' field.
            If txtTotalRadiation.Text <> "" Then  'radation
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Radiation", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtTotalRadiation.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtTotalRadiation.Text, "Radiation")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtTotalRadiation.Text, "Radiation")
                Catch ex As Exception
                End Try
                ' The daily Radiation field is overwritten by every run during hours 17 and 18.
                If Date.Now.Hour = 17 Or Date.Now.Hour = 18 Then
                    ' The blank check inside the Try repeats the enclosing one, so inside this
                    ' block the hour is the only real condition.
                    Try
                        If txtTotalRadiation.Text <> "" Then
                            ' Example: at 17:30 a total of 512 sets Radiation to "512". A run at
                            ' 18:45 showing 530 replaces it, and no run after 18:59 changes it
                            ' from here.
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Radiation", txtTotalRadiation.Text)
                        End If
                    Catch ex As Exception
                    End Try
                End If
            End If
            ' The same three writes for ReflectedRad already ran earlier in this method. This
            ' second pass repeats them with seconds zeroed in the latest-value time.
            If txtReflectedRad.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("ReflectedRad", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtReflectedRad.Text)
                Catch ex As Exception
                End Try
                Try
                    ' These history inserts use the same minute key, station and name as the first
                    ' ReflectedRad pass, so a second insert for that minute is sent within one
                    ' run.
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtReflectedRad.Text, "ReflectedRad")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtReflectedRad.Text, "ReflectedRad")
                Catch ex As Exception
                End Try
            End If
            ' Direct, NetShortwave, Shortwave, Upward, Downward, NegativeNet and PositiveNet each
            ' follow the plain three-write pattern, with zero-second latest-value times and no
            ' daily field.
            If txtDirect.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Direct", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtDirect.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtDirect.Text, "Direct")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtDirect.Text, "Direct")
                Catch ex As Exception
                End Try
            End If
            If txtNetShortwave.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("NetShortwave", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtNetShortwave.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtNetShortwave.Text, "NetShortwave")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtNetShortwave.Text, "NetShortwave")
                Catch ex As Exception
                End Try
            End If
            If txtShortwave.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Shortwave", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtShortwave.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtShortwave.Text, "Shortwave")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtShortwave.Text, "Shortwave")
                Catch ex As Exception
                End Try
            End If
            If txtUpward.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Upward", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtUpward.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtUpward.Text, "Upward")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtUpward.Text, "Upward")
                Catch ex As Exception
                End Try
            End If
            If txtDownward.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Downward", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtDownward.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtDownward.Text, "Downward")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtDownward.Text, "Downward")
                Catch ex As Exception
                End Try
            End If
            ' The same three writes for Diffused already ran earlier in this method. This second
            ' pass repeats them with seconds zeroed in the latest-value time.
            If txtDiffused.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Diffused", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtDiffused.Text)
                Catch ex As Exception
                End Try
                Try
                    ' As with ReflectedRad, this FRCs insert repeats the station, minute and name
                    ' already sent in the first Diffused pass.
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtDiffused.Text, "Diffused")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtDiffused.Text, "Diffused")
                Catch ex As Exception
                End Try
            End If
            If txtNegativeNet.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("NegativeNet", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtNegativeNet.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtNegativeNet.Text, "NegativeNet")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtNegativeNet.Text, "NegativeNet")
                Catch ex As Exception
                End Try
            End If
            If txtPositiveNet.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("PositiveNet", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtPositiveNet.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtPositiveNet.Text, "PositiveNet")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtPositiveNet.Text, "PositiveNet")
                Catch ex As Exception
                End Try
            End If
            ' Each soil temperature depth pairs its three writes with a daily field named after
            ' the depth: SoilTemp5, 10, 20, 30, 50 and 100.
            If txtST5.Text <> "" Then '5
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Soil Temperature 5cm", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtST5.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtST5.Text, "Soil Temperature 5cm")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtST5.Text, "Soil Temperature 5cm")
                Catch ex As Exception
                End Try
            End If
            ' Soil temperature daily fields have no hour gate: every run overwrites them with the
            ' current reading. The blank check is inside the Try rather than around it.
            Try
                If txtST5.Text <> "" Then
                    ' Example: runs at 09:00 and 09:10 with readings of 18.1 and 18.4 leave
                    ' SoilTemp5 at "18.4". The field follows the latest reading, not a daily
                    ' extreme.
                    DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp5", txtST5.Text)
                End If
            Catch ex As Exception
            End Try
            If txtST10.Text <> "" Then '10
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Soil Temperature 10cm", Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtST10.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtST10.Text, "Soil Temperature 10cm")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtST10.Text, "Soil Temperature 10cm")
                Catch ex As Exception
                End Try
            End If
            ' Like SoilTemp5, this daily write sits outside the sensor block and carries its own
            ' blank check, so it is attempted even if all three sensor writes above failed.
            Try
                If txtST10.Text <> "" Then
                    DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp10", txtST10.Text)
                End If
            Catch ex As Exception
            End Try
            If txtST20.Text <> "" Then '20
                Try
                    ' From the 20 cm depth to the end of the sensor list, every latest-value time
                    ' carries seconds again, while the history rows keep the zero-second minute
                    ' key.
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Soil Temperature 20cm", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtST20.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtST20.Text, "Soil Temperature 20cm")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtST20.Text, "Soil Temperature 20cm")
                Catch ex As Exception
                End Try
            End If
            Try
                If txtST20.Text <> "" Then
                    DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp20", txtST20.Text)
                End If
            Catch ex As Exception
            End Try
            If txtST30.Text <> "" Then '30
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Soil Temperature 30cm", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtST30.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtST30.Text, "Soil Temperature 30cm")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtST30.Text, "Soil Temperature 30cm")
                Catch ex As Exception
                End Try
            End If
            Try
                If txtST30.Text <> "" Then
                    DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp30", txtST30.Text)
                End If
            Catch ex As Exception
            End Try
            If txtST50.Text <> "" Then '50
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Soil Temperature 50cm", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtST50.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtST50.Text, "Soil Temperature 50cm")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtST50.Text, "Soil Temperature 50cm")
                Catch ex As Exception
                End Try
            End If
            Try
                If txtST50.Text <> "" Then
                    DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp50", txtST50.Text)
                End If
            Catch ex As Exception
            End Try
            If txtST100.Text <> "" Then '100
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Soil Temperature 100cm", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtST100.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtST100.Text, "Soil Temperature 100cm")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtST100.Text, "Soil Temperature 100cm")
                Catch ex As Exception
                End Try
            End If
            Try
                If txtST100.Text <> "" Then
                    DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SoilTemp100", txtST100.Text)
                End If
            Catch ex As Exception
            End Try
            ' The soil humidity depths get only latest values and history rows, with no daily
            ' field. Their depth list also includes 70 cm, which the soil temperature list does
            ' not.
            If txtSM5.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Soil Humidity 5cm", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtSM5.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSM5.Text, "Soil Humidity 5cm")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSM5.Text, "Soil Humidity 5cm")
                Catch ex As Exception
                End Try
            End If
            If txtSM10.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Soil Humidity 10cm", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtSM10.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSM10.Text, "Soil Humidity 10cm")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSM10.Text, "Soil Humidity 10cm")
                Catch ex As Exception
                End Try
            End If
            If txtSM20.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Soil Humidity 20cm", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtSM20.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSM20.Text, "Soil Humidity 20cm")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSM20.Text, "Soil Humidity 20cm")
                Catch ex As Exception
                End Try
            End If
            If txtSM30.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Soil Humidity 30cm", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtSM30.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSM30.Text, "Soil Humidity 30cm")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSM30.Text, "Soil Humidity 30cm")
                Catch ex As Exception
                End Try
            End If
            If txtSM50.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Soil Humidity 50cm", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtSM50.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSM50.Text, "Soil Humidity 50cm")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSM50.Text, "Soil Humidity 50cm")
                Catch ex As Exception
                End Try
            End If
            If txtSM70.Text <> "" Then
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Soil Humidity 70cm", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtSM70.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSM70.Text, "Soil Humidity 70cm")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSM70.Text, "Soil Humidity 70cm")
                Catch ex As Exception
                End Try
            End If
            If txtSM100.Text <> "" Then 'sonati
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Soil Humidity 100cm", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtSM100.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSM100.Text, "Soil Humidity 100cm")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSM100.Text, "Soil Humidity 100cm")
                Catch ex As Exception
                End Try
            End If
            ' Surface temperature is written on every run. The separate gate after this block
            ' reads the same text box for the daily SurfaceTempMin field.
            If txtSurfaceTemp.Text <> "" Then 'sonati
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Surface Temperature", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtSurfaceTemp.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSurfaceTemp.Text, "Surface Temperature")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtSurfaceTemp.Text, "Surface Temperature")
                Catch ex As Exception
                End Try
            End If
            ' SurfaceTempMin receives the current surface reading during hours 5 and 6. No minimum
            ' is computed here; the last run in that window wins.
            If Date.Now.Hour = 6 Or Date.Now.Hour = 5 Then
                Try
                    If txtSurfaceTemp.Text <> "" Then
                        ' Example: readings of -2.1 at 05:10 and -1.4 at 06:50 leave
                        ' SurfaceTempMin at "-1.4", even though the earlier value was lower.
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "SurfaceTempMin", txtSurfaceTemp.Text)
                    End If
                Catch ex As Exception
                End Try
            End If
            ' Evaporation's three sensor writes run whenever the box is filled. Its daily field is
            ' gated separately by hour just below.
            If txtEvaporation.Text <> "" Then 'evapolayer
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Evaporation", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtEvaporation.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtEvaporation.Text, "Evaporation")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtEvaporation.Text, "Evaporation")
                Catch ex As Exception
                End Try
            End If
            ' The daily Evaporation field is overwritten by every run during hours 5 and 6.
            If Date.Now.Hour = 6 Or Date.Now.Hour = 5 Then
                Try
                    If txtEvaporation.Text <> "" Then
                        ' Example: a run at 05:15 showing 3.2 and one at 06:40 showing 3.4 leave
                        ' Evaporation at "3.4". Runs from 07:00 onward skip this write.
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Evaporation", txtEvaporation.Text)
                    End If
                Catch ex As Exception
                End Try
            End If
            ' txtWindFlow is stored under the sensor name "WindRun" and has no daily field in this
            ' method.
            If txtWindFlow.Text <> "" Then   'WindRun
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("WindRun", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtWindFlow.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtWindFlow.Text, "WindRun")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtWindFlow.Text, "WindRun")
                Catch ex As Exception
                End Try
            End If
            ' The daily WaterTempMin field is gated to hours 5 and 6, but the latest-value and
            ' history writes below run on every call whenever the box is filled.
            If txtMinTempE.Text <> "" Then
                If Date.Now.Hour = 6 Or Date.Now.Hour = 5 Then
                    Try
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "WaterTempMin", txtMinTempE.Text)
                    Catch ex As Exception
                    End Try
                End If
                Try
                    ' Both water temperature fields write to the same sensor name "WaterTemp" with
                    ' the same minute key. When both are filled, the max block runs last, so the
                    ' latest value ends as txtMaxTempE, and the history inserts for that minute
                    ' are attempted twice.
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("WaterTemp", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtMinTempE.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtMinTempE.Text, "WaterTemp")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtMinTempE.Text, "WaterTemp")
                Catch ex As Exception
                End Try
            End If
            If txtMaxTempE.Text <> "" Then
                ' WaterTempMax is written in the same hours 5 and 6 window as WaterTempMin. Both
                ' daily water fields take whatever the two boxes show during those hours, without
                ' any comparison.
                If Date.Now.Hour = 6 Or Date.Now.Hour = 5 Then
                    Try
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "WaterTempMax", txtMaxTempE.Text)
                    Catch ex As Exception
                    End Try
                End If

                ' When only txtMaxTempE is filled, this is the only WaterTemp latest-value write
                ' of the run.
                Try
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("WaterTemp", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtMaxTempE.Text)
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtMaxTempE.Text, "WaterTemp")
                Catch ex As Exception
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), txtMaxTempE.Text, "WaterTemp")
                Catch ex As Exception
                End Try
            End If
            ' txtPrecipitation_3 is the only reading whose history writes fall back to an update
            ' when the insert fails. For every other sensor, a failed insert is dropped without
            ' logging.
            If txtPrecipitation_3.Text <> "" Then  'Rain
                Try
                    ' The latest rain value keeps the true minute and seconds. Only the history
                    ' rows are pinned to minute 50.
                    DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("Rain", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), txtPrecipitation_3.Text)
                Catch ex As Exception

                End Try
                Try
                    ' Rain rows use minute 50 instead of the current minute, so every run within
                    ' one hour produces the same FRCs and Samplings time key. For example, runs at
                    ' 14:05 and 14:40 both send "…14:50:00". The first run inserts the row; later
                    ' runs in that hour hit the duplicate key and go through the update path
                    ' below, so the row ends up holding the latest 3-hour rain value for that
                    ' hour.
                    DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:50:00"), txtPrecipitation_3.Text, "Rain")
                Catch ex As Exception
                    ' String.Contains is an ordinal, case-sensitive match and is not affected by
                    ' Option Compare Text. An error whose message does not contain this text is
                    ' logged, and the update is tried after any insert error.
                    If Not ex.Message.Contains("Cannot insert duplicate") Then
                        ' The duplicate-key message is the usual outcome for every run after the
                        ' first in an hour, so skipping it leaves only other insert errors in the
                        ' log.
                        WriteLog(ex.Message)
                    End If
                    ' The update has its own Try, so a failure is logged and the writes below
                    ' it in this run still go ahead.
                    Try
                        ' The update receives the same four arguments as the failed insert, so it
                        ' targets the row at that hour's :50:00 key for this station and the name
                        ' "Rain".
                        DatabaseLayer.usp_tblFrcs_Update_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:50:00"), txtPrecipitation_3.Text, "Rain")
                        ' A successful update logs this line on every such run. With runs every
                        ' ten minutes, the five runs after the first in an hour produce five of
                        ' these lines.
                        WriteLog("update frc rain finish")
                    Catch exUpdate As Exception
                        WriteLog(exUpdate.Message)
                    End Try
                End Try
                Try
                    ' Samplings follows the same insert-then-update route as FRCs, but
                    ' independently. One table can take the insert while the other falls back to
                    ' its update in the same run.
                    DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:50:00"), txtPrecipitation_3.Text, "Rain")
                Catch ex As Exception
                    If Not ex.Message.Contains("Cannot insert duplicate") Then
                        WriteLog(ex.Message)
                    End If
                    Try
                        DatabaseLayer.usp_tblSamplings_Update_For_Station_Sonati(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:50:00"), txtPrecipitation_3.Text, "Rain")
                        WriteLog("update sampling rain finish")
                    Catch exUpdate As Exception
                        WriteLog(exUpdate.Message)
                    End Try
                End Try
                ' Each 3-hour rain field is written during the hour before, the hour of and the
                ' hour after its closing synoptic hour. Hours 23, 0 and 1 write Rain210; 2, 3 and
                ' 4 write Rain03; 5, 6 and 7 write Rain36; and so on up to 20, 21 and 22 for
                ' Rain1821. Every run inside a window overwrites the field with the current 3-hour
                ' value. At 00:xx and 01:xx the time sent is moved back one day, so all three
                ' hours write the Rain210 field of the same day row as 23:xx.
                If Date.Now.Hour = 0 Or Date.Now.Hour = 23 Or Date.Now.Hour = 1 Then ' rain summary
                    Try
                        ' Example: a run at 00:20 formats the previous day with 00:20:00, and a
                        ' run at 23:40 formats the current day with 23:40:00. Both therefore carry
                        ' the same date part for the Rain210 write.
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(If(Date.Now.Hour = 23, Date.Now, Date.Now.AddDays(-1)), "yyyy/MM/dd HH:mm:00"), "Rain210", txtPrecipitation_3.Text)
                    Catch ex As Exception
                    End Try
                End If
                If Date.Now.Hour = 4 Or Date.Now.Hour = 3 Or Date.Now.Hour = 2 Then
                    Try
                        ' Example: runs from 02:00 through 04:59 all write Rain03, each one
                        ' overwriting the last. A run at 05:00 switches to Rain36.
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Rain03", txtPrecipitation_3.Text)
                    Catch ex As Exception
                    End Try
                End If
                If Date.Now.Hour = 7 Or Date.Now.Hour = 6 Or Date.Now.Hour = 5 Then
                    Try
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Rain36", txtPrecipitation_3.Text)
                    Catch ex As Exception
                    End Try
                End If
                If Date.Now.Hour = 10 Or Date.Now.Hour = 9 Or Date.Now.Hour = 8 Then
                    Try
                        ' Hours 8, 9 and 10 write Rain69, so the 09:00 closing hour sits in the
                        ' middle of its three-hour window.
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Rain69", txtPrecipitation_3.Text)
                    Catch ex As Exception
                    End Try
                End If
                If Date.Now.Hour = 13 Or Date.Now.Hour = 12 Or Date.Now.Hour = 11 Then
                    Try
                        ' No hour falls into two rain windows. The eight three-hour windows, from
                        ' 23 to 1 up to 20 to 22, cover all 24 hours exactly once.
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Rain912", txtPrecipitation_3.Text)
                    Catch ex As Exception
                    End Try
                End If
                If Date.Now.Hour = 16 Or Date.Now.Hour = 15 Or Date.Now.Hour = 14 Then
                    Try
                        ' Rain1215 is written during hours 14, 15 and 16, around the 15:00 closing
                        ' hour.
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Rain1215", txtPrecipitation_3.Text)
                    Catch ex As Exception
                    End Try
                End If
                If Date.Now.Hour = 19 Or Date.Now.Hour = 18 Or Date.Now.Hour = 17 Then
                    Try
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Rain1518", txtPrecipitation_3.Text)
                    Catch ex As Exception
                    End Try
                End If
                If Date.Now.Hour = 22 Or Date.Now.Hour = 21 Or Date.Now.Hour = 20 Then
                    Try
                        ' Rain1821 shares hours 20 and 21 with the wind maximum and gust writes
                        ' earlier in this method.
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Rain1821", txtPrecipitation_3.Text)
                    Catch ex As Exception
                    End Try
                End If
            End If
            ' RainSum takes the 24-hour precipitation field and is overwritten by every run during
            ' hours 5 and 6.
            If txtPrecipitation_24.Text <> "" Then
                If Date.Now.Hour = 6 Or Date.Now.Hour = 5 Then
                    Try
                        ' Example: a 24-hour total of 12.4 shown at 05:20 and 12.6 shown at 06:58
                        ' leaves RainSum at "12.6". A run at 07:00 leaves it as it is.
                        DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "RainSum", txtPrecipitation_24.Text)
                    Catch ex As Exception
                    End Try
                End If
            End If
            ' The day row is first ensured at the start of this method, before the earlier
            ' tblDaily updates; this check repeats it in case that attempt failed. The existence check
            ' uses the WMOCode registry value, while the insert and all other calls use stWmocode. Neither
            ' call is wrapped in Try, so a failure here ends the method before the fixed-hour and
            ' average writes.
            If Not DatabaseLayer.IsDateExist(Format(Date.Now, "yyyy/MM/dd"), GetRegKey("Software\Lordabex\AWS\Config", "WMOCode")) Then
                ' This branch runs only when this check still finds no day row for today. Later
                ' runs take the Else branch once IsDateExist returns True.
                WriteLog("Inser date")
                DatabaseLayer.InserttblDailyFirstTime(stWmocode, Date.Now.Date)
                ' Same fixed-hour writes as in the Else branch, issued right after the day row is
                ' created on the first run of a date.
                If Date.Now.Hour = 3 Or Date.Now.Hour = 2 Then
                    If txtRelativeHumidity.Text <> "" Then
                        Try
                            ' Example: a run at 02:40 with humidity 72 sets Humidity03 to "72". A
                            ' run at 03:55 showing 75 overwrites it, and from 04:00 the field is
                            ' left alone.
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Humidity03", txtRelativeHumidity.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtAirTemperature.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Temperature03", txtAirTemperature.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtAirPressure.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "AirPressure03", txtAirPressure.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtQFF.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "QFF03", txtQFF.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtWetTemperature.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "WetTemp03", txtWetTemperature.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtDewPoint.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "DewPoint03", txtDewPoint.Text)
                        Catch ex As Exception
                        End Try
                    End If
                End If
                ' Hours 8 and 9 fill the 09 fields. Unlike the three-hour rain windows, a run at
                ' 10:xx does not write them.
                If Date.Now.Hour = 9 Or Date.Now.Hour = 8 Then
                    If txtRelativeHumidity.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Humidity09", txtRelativeHumidity.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtAirTemperature.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Temperature09", txtAirTemperature.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtAirPressure.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "AirPressure09", txtAirPressure.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtQFF.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "QFF09", txtQFF.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtWetTemperature.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "WetTemp09", txtWetTemperature.Text)
                        Catch ex As Exception
                        End Try
                    End If

                    If txtDewPoint.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "DewPoint09", txtDewPoint.Text)
                        Catch ex As Exception
                        End Try
                    End If
                End If
                ' A run at 16:00 or later no longer touches the 15 fields in this branch.
                If Date.Now.Hour = 15 Or Date.Now.Hour = 14 Then
                    If txtRelativeHumidity.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Humidity15", txtRelativeHumidity.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtAirTemperature.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Temperature15", txtAirTemperature.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtAirPressure.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "AirPressure15", txtAirPressure.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtQFF.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "QFF15", txtQFF.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtWetTemperature.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "WetTemp15", txtWetTemperature.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtDewPoint.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "DewPoint15", txtDewPoint.Text)
                        Catch ex As Exception
                        End Try
                    End If
                End If
            Else
                ' This branch writes exactly the same fixed-hour fields as the branch above that
                ' creates the day row; a change to either block has to be mirrored in the other.
                ' Hours 2 and 3 fill the "03" fields, 8 and 9 the "09" fields, and 14 and 15 the
                ' "15" fields.
                If Date.Now.Hour = 3 Or Date.Now.Hour = 2 Then '3 to 9
                    If txtRelativeHumidity.Text <> "" Then
                        Try
                            ' Humidity03 receives the raw humidity text, the same string already
                            ' used earlier in this run for the history rows and the extreme
                            ' comparison.
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Humidity03", txtRelativeHumidity.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtAirTemperature.Text <> "" Then
                        Try
                            ' Temperature03 takes the reading as typed, not the value rounded for
                            ' the AirTemperatureMax comparison.
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Temperature03", txtAirTemperature.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtAirPressure.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "AirPressure03", txtAirPressure.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtQFF.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "QFF03", txtQFF.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtWetTemperature.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "WetTemp03", txtWetTemperature.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtDewPoint.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "DewPoint03", txtDewPoint.Text)
                        Catch ex As Exception
                        End Try
                    End If
                End If
                ' The gate matches hours 8 and 9 only, so a run at 10:xx falls through all three
                ' fixed-hour blocks.
                If Date.Now.Hour = 9 Or Date.Now.Hour = 8 Then '9 to 15
                    If txtRelativeHumidity.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Humidity09", txtRelativeHumidity.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtAirTemperature.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Temperature09", txtAirTemperature.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtAirPressure.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "AirPressure09", txtAirPressure.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtQFF.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "QFF09", txtQFF.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtWetTemperature.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "WetTemp09", txtWetTemperature.Text)
                        Catch ex As Exception
                        End Try
                    End If

                    If txtDewPoint.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "DewPoint09", txtDewPoint.Text)
                        Catch ex As Exception
                        End Try
                    End If
                End If
                ' Only hours 14 and 15 match here. A run at 16:00 or later writes none of the 03,
                ' 09 or 15 fields until 02:00.
                If Date.Now.Hour = 15 Or Date.Now.Hour = 14 Then 'from 15 to 21
                    If txtRelativeHumidity.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Humidity15", txtRelativeHumidity.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtAirTemperature.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "Temperature15", txtAirTemperature.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtAirPressure.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "AirPressure15", txtAirPressure.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtQFF.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "QFF15", txtQFF.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtWetTemperature.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "WetTemp15", txtWetTemperature.Text)
                        Catch ex As Exception
                        End Try
                    End If
                    If txtDewPoint.Text <> "" Then
                        Try
                            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "DewPoint15", txtDewPoint.Text)
                        Catch ex As Exception
                        End Try
                    End If
                End If
            End If
            ' Running averages are sent on every run with the current reading. They are issued
            ' after the day row has been ensured to exist for this date, and how each value is
            ' folded into the average is left to the _Avg procedure.
            If txtAirTemperature.Text <> "" Then
                ' The six averages cover exactly the six readings used by the 03, 09 and 15
                ' fields. Each call is made once per run whenever its box is filled, so with runs
                ' every ten minutes it is issued six times an hour.
                Try
                    DatabaseLayer.usp_tblDaily_Update_Sonati_Parameters_Avg(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "AirTemperatureAvg", txtAirTemperature.Text)
                Catch ex As Exception
                End Try
            End If

            ' Averages use the same empty-text gate as the other writes, so a blank field
            ' contributes nothing on that run.
            If txtQFF.Text <> "" Then
                Try

                    ' QFFAvg is sent with the zero-second minute key, like the daily field
                    ' updates, not the seconds format used by some latest-value writes.
                    DatabaseLayer.usp_tblDaily_Update_Sonati_Parameters_Avg(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "QFFAvg", txtQFF.Text)

                Catch ex As Exception
                End Try
            End If
            If txtRelativeHumidity.Text <> "" Then
                Try
                    ' HumidityAvg receives the same raw humidity text that was compared against
                    ' HumidityMax and HumidityMin earlier in this run.
                    DatabaseLayer.usp_tblDaily_Update_Sonati_Parameters_Avg(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "HumidityAvg", txtRelativeHumidity.Text)
                Catch ex As Exception
                End Try
            End If
            If txtAirPressure.Text <> "" Then
                Try
                    ' AirPressureAvg is the only daily use of air pressure outside the hours 2 and
                    ' 3, 8 and 9, and 14 and 15 windows.
                    DatabaseLayer.usp_tblDaily_Update_Sonati_Parameters_Avg(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "AirPressureAvg", txtAirPressure.Text)
                Catch ex As Exception
                End Try
            End If
            If txtWetTemperature.Text <> "" Then
                Try

                    ' WetTempAvg, like the other averages, sits in its own Try, so a failure here
                    ' does not stop DewPointAvg below.
                    DatabaseLayer.usp_tblDaily_Update_Sonati_Parameters_Avg(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "WetTempAvg", txtWetTemperature.Text)

                Catch ex As Exception
                End Try
            End If
            If txtDewPoint.Text <> "" Then
                Try
                    ' DewPointAvg is the last write of the method, and nothing follows it inside
                    ' the rbSonati check.
                    DatabaseLayer.usp_tblDaily_Update_Sonati_Parameters_Avg(stWmocode, Format(Date.Now, "yyyy/MM/dd HH:mm:00"), "DewPointAvg", txtDewPoint.Text)
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub


End Class
