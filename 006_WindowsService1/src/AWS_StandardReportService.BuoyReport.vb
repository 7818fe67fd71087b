' Builds the hourly buoy report for station stWmocode, but only when the station's sensor data was
' updated within the last 30 minutes. Values come from the service's config registry key and from
' the latest sensor rows in the database, and they are loaded into a CLS_BUOY object and a
' CLS_BUOY_BUFR object. Most fields sit in their own Try, so a failure is logged and only that
' field is skipped; many fields retry with fixed bounds when the monthly min/max lookup fails. The
' class-level tables and fields filled early in the run (humidity, temperature, pressure,
' latitude) are reused later for dew point and sea-level pressure. The text report is saved under
' the next full hour, then the BUFR report if the registry flag allows it.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.ServiceProcess
Imports System.Net.NetworkInformation
Imports System.Timers
Imports WindowsService1.MDL_Buffer_Coder
Imports WindowsService1.MDL_BUFR_CODES
Imports WindowsService1.CLS_BUFR_CODEC
Imports WindowsService1.MDl_ObsSynop
Imports WindowsService1.ModTamin
Imports WindowsService1.clsDataBase
Imports WindowsService1.mdlMessaging
Imports WindowsService1.modCalc
Partial Public Class AWS_StandardReportService
    Inherits System.ServiceProcess.ServiceBase
    ''' <summary>
    ''' The whole body is wrapped in a Try whose Catch is empty, so any error not handled locally
    ''' ends the run without a log entry. Examples are an empty station table, a failing MASA
    ''' fallback, or a failing TypeOfBuoy fallback.
    ''' </summary>
    Public Sub Buoy()
        Dim tblStation_all As New DataTable
        Dim ws As String
        Dim wd As String
        Dim reportText As String

        Try
        ' Fills tblStation_all with the station's known sensors. Only the first row's
        ' LastValueUpdatedDateTime is used, as the freshness gate below.
        mduMain.DatabaseLayer.GetKnownSensors_Of_Station(tblStation_all, stWmocode)

        ' Freshness gate for the whole report. With a run at 10:50, an update at 10:25 passes and
        ' one at 10:15 skips everything. An empty table throws here and lands in the silent outer
        ' Catch.
        If CDate(tblStation_all.Rows(0)("LastValueUpdatedDateTime")) >= DateTime.Now.AddMinutes(-30) Then
            Try
                ' A failure here is only logged and clears _bufrBouy, so no message from an earlier
                ' run or only partly filled is saved. The coded text report still goes ahead.
                _bufrBouy = New CLS_BUOY_BUFR(BUFR_Edition.Edition_4)
                ' The new BUFR object is filled by _assign_bufr_parameters_buoy and is only read
                ' again at the end of the run, when the BUFR report is saved.
                _assign_bufr_parameters_buoy(_bufrBouy)
            Catch ex As Exception
                _bufrBouy = Nothing
                WriteLogStandardReports("_bufrBouy err " & ex.Message)
            End Try


            'ساخت بویه
            Dim _bouy As New CLS_BUOY

            Try

                ' The log line itself calls ToString on the registry value. So if the ID value is
                ' missing or its read throws, control goes to the Catch before the ID is set, and
                ' the MASA value is used instead.
                WriteLogStandardReports("GetRegKey(regAdd, ID)" & GetRegKey("Software\Lordabex\AWS\Config", "ID").ToString)
                _bouy.SetParameter(CLS_BUOY.Parameters.ID, GetRegKey("Software\Lordabex\AWS\Config", "ID"))

            Catch ex As Exception

                ' This fallback has no Try of its own, so an error here ends the whole run through
                ' the silent outer Catch.
                _bouy.SetParameter(CLS_BUOY.Parameters.ID, GetRegKey("Software\Lordabex\AWS\Config", "MASA"))
                WriteLogStandardReports("MASA" & ex.Message)
            End Try

            Try
                ' The zone, buoy number and the time groups below share one Try. The first failure
                ' leaves every later field in this block unset.
                WriteLogStandardReports("step1 ,BoyeA1bw= " & CType(GetRegKey("Software\Lordabex\AWS\Config", "BoyeA1bw"), String))
                _bouy.SetParameter(CLS_BUOY.Parameters.S0_MaritimeZone, GetRegKey("Software\Lordabex\AWS\Config", "BoyeA1bw"))
                _bouy.SetParameter(CLS_BUOY.Parameters.S0_BouyNumber, GetRegKey("Software\Lordabex\AWS\Config", "BoyeNum"))


                ' The report is stamped for the next full hour, so at 23:xx on the last day of a
                ' month the month must already be the next one. For example, at 23:10 on the 31st,
                ' tomorrow's day is 1 and the next month is used; in December AddMonths(1).Month
                ' gives 1.
                If (Now.Hour = 23 And Now.AddDays(1).Day = 1) Then

                    _bouy.SetParameter(CLS_BUOY.Parameters.S0_Month, Now.AddMonths(1).Month)

                Else
                    _bouy.SetParameter(CLS_BUOY.Parameters.S0_Month, Now.Month)

                End If
                ' The year is the last digit of the year of the next full hour. A year ending in
                ' 7 gives 7.
                _bouy.SetParameter(CLS_BUOY.Parameters.S0_Year, Now.AddHours(1).Year Mod 10)

                ' The day moves forward in hour 23, where the hour below becomes "00".
                If (Now.Hour = 23) Then

                    ' AddDays(1).Day wraps to 1 at a month's end, which matches the month change
                    ' made above for the same hour.
                    _bouy.SetParameter(CLS_BUOY.Parameters.S0_Day, Now.AddDays(1).Day)

                Else
                    _bouy.SetParameter(CLS_BUOY.Parameters.S0_Day, Now.Day)

                End If



                ' The hour is the next full hour, in two digits: 09:40 gives "10" and 23:40 gives
                ' "00". Together with minute "00", this matches the time key used when the report
                ' is saved.
                _bouy.SetParameter(CLS_BUOY.Parameters.S0_Hour, Format(Now.AddHours(1).Hour, "00"))
                _bouy.SetParameter(CLS_BUOY.Parameters.S0_Minute, "00")

            Catch ex As Exception
                WriteLogStandardReports("bouy error" & ex.Message)
            End Try
            Try
                ' If the WSUnit value cannot be read, the wind speed unit falls back to "1".
                _bouy.SetParameter(CLS_BUOY.Parameters.S0_WindSpeedUnit, GetRegKey("Software\Lordabex\AWS\Config", "WSUnit"))

            Catch ex As Exception
                _bouy.SetParameter(CLS_BUOY.Parameters.S0_WindSpeedUnit, "1")

            End Try
            'مختصات جهان

            Try


                ' The quadrant, latitude and longitude come from registry values. The Lat and Long
                ' values are rewritten from the GPS sensors near the end of each run, so this
                ' report uses the position stored by the previous run.
                _bouy.SetParameter(CLS_BUOY.Parameters.S0_QuadrantOfTheGlobe, GetRegKey("Software\Lordabex\AWS\Config", "Mogheyat"))
                _bouy.SetParameter(CLS_BUOY.Parameters.S0_Latitude, GetRegKey("Software\Lordabex\AWS\Config", "Lat"))
                _bouy.SetParameter(CLS_BUOY.Parameters.S0_Longitude, GetRegKey("Software\Lordabex\AWS\Config", "Long"))

                WriteLogStandardReports("long for generate buoy " & GetRegKey("Software\Lordabex\AWS\Config", "Long"))
            Catch ex As Exception
                WriteLogStandardReports("step6 " & ex.Message)
            End Try

            Try
                ' The monthly min/max row for the sensor gives the bounds passed to SetParameter.
                ' When this lookup or the value read fails, the Catch retries with fixed bounds.
                tblminmax = New System.Data.DataTable
                tblminmax = mdlSelectMinMax.Choose_MinMax("rel. Humidity")
                ' tblValueRH is shared class state. It is reused by the dew point fallback and by
                ' the sea-level pressure calculation further down.
                DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueRH, stWmocode, "rel. Humidity")
                ' An empty stored value skips the humidity field instead of converting it.
                If CStr(tblValueRH.Rows(0)("SensorValue")).Length > 0 Then
                    _bouy.SetParameter(CLS_BUOY.Parameters.S1_RelativeHumidity, CDec(tblValueRH.Rows(0)("SensorValue")), tblminmax.Rows(0)("MonthlySensormin"), tblminmax.Rows(0)("MonthlySensormax"))

                End If


            Catch ex As Exception
                WriteLogStandardReports("rel. Humidity_buoy :" & ex.Message)
                DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "rel. Humidity_buoy :" & ex.Message)
                ' Fallback with fixed bounds 1 to 100. If the humidity row itself is missing, this
                ' retry throws too and the field stays unset.
                Try
                    _bouy.SetParameter(CLS_BUOY.Parameters.S1_RelativeHumidity, CDec(tblValueRH.Rows(0)("SensorValue")), 1, 100)
                Catch ex1 As Exception
                End Try
            End Try


            Try
                tblminmax = New System.Data.DataTable
                tblminmax = mdlSelectMinMax.Choose_MinMax("wind speed")
                DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "Wind Speed")

                ' The speed is rounded to a whole number before it is bounded. Math.Round's
                ' default takes halves to even, so 2.5 gives 2 and 3.5 gives 4.
                _bouy.SetParameter(CLS_BUOY.Parameters.S1_WindSpeed, Math.Round(tblValue.Rows(0)("SensorValue")), tblminmax.Rows(0)("MonthlySensormin"), tblminmax.Rows(0)("MonthlySensormax"))
                ' ws keeps the rounded speed as text for the calm check below. A reading of 0.4
                ' becomes "0" and so counts as calm.
                ws = CStr(Math.Round(tblValue.Rows(0)("SensorValue")))
                WriteLogStandardReports("buoy ws = " & ws)

                DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "buoy ws = " & ws)
            Catch ex As Exception
                WriteLogStandardReports("Wind Speed _buoy err:" & ex.Message)
                DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "Wind Speed _buoy err:" & ex.Message)

                Try

                    ' Fallback with fixed bounds 0 to 60 when the min/max lookup or the logging
                    ' fails.
                    _bouy.SetParameter(CLS_BUOY.Parameters.S1_WindSpeed, Math.Round(tblValue.Rows(0)("SensorValue")), 0, 60)
                Catch ex1 As Exception

                End Try

            End Try
            Try
                tblminmax = New System.Data.DataTable
                tblminmax = mdlSelectMinMax.Choose_MinMax("Wind Direction")
                DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "Wind Direction")
                ' The direction is rounded to whole degrees the same way as the speed, and wd
                ' keeps it as text for the calm check.
                _bouy.SetParameter(CLS_BUOY.Parameters.S1_WindDirection, Math.Round(tblValue.Rows(0)("SensorValue")), tblminmax.Rows(0)("MonthlySensormin"), tblminmax.Rows(0)("MonthlySensormax"))
                wd = CStr(Math.Round(tblValue.Rows(0)("SensorValue")))
                WriteLogStandardReports("buoy wd = " & wd)
                DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "buoy wd = " & wd)
            Catch ex As Exception
                WriteLogStandardReports("Wind Direction_buoy :" & ex.Message)
                DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "Wind Direction_buoy :" & ex.Message)
                Try
                    ' Fallback with fixed bounds 0 to 360 for the wind direction.
                    _bouy.SetParameter(CLS_BUOY.Parameters.S1_WindDirection, Math.Round(tblValue.Rows(0)("SensorValue")), 0, 360)
                Catch ex1 As Exception

                End Try


            End Try
            Try

                WriteLogStandardReports("ws= " & ws & "wd= " & wd)
                ' Calm rule: a speed of "0" forces direction 0. A direction of 0 with a nonzero
                ' speed is recoded as 360, so 0 is left only for calm. For example, ws "5" with wd
                ' "0" gives 360.
                If (ws = "0") Then
                    wd = "0"
                    WriteLogStandardReports("wind speed=0 so wd=0")
                    _bouy.SetParameter(CLS_BUOY.Parameters.S1_WindDirection, wd, 0, 360)
                ElseIf (wd = "0") And (Not CDbl(ws) = 0) Then
                    WriteLogStandardReports("wind direction=0 but speed<>0 so wd=360")
                    _bouy.SetParameter(CLS_BUOY.Parameters.S1_WindDirection, 360, 0, 360)
                End If
                ' Logs the wind pair after the calm rule, so the direction shown is the one
                ' actually coded.
                DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "buoy wd,ws = " & wd & " ,  " & ws)
            Catch ex As Exception
                WriteLogStandardReports("WindSpeed_mps=0 ,WindDirection =0: " & ex.Message)
            End Try


            Try


                tblminmax = New System.Data.DataTable
                tblminmax = mdlSelectMinMax.Choose_MinMax("Air Temperature")

                ' tblValueT is shared and reused by the dew point fallback and by the sea-level
                ' pressure calculation.
                DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueT, stWmocode, "Air Temperature")
                If CStr(tblValueT.Rows(0)("SensorValue")).Length > 0 Then
                    ' The temperature is passed as text, and an empty stored value skips the
                    ' field.
                    _bouy.SetParameter(CLS_BUOY.Parameters.S1_Temperature, CStr(tblValueT.Rows(0)("SensorValue")), tblminmax.Rows(0)("MonthlySensormin"), tblminmax.Rows(0)("MonthlySensormax"))
                End If


            Catch ex As Exception
                WriteLogStandardReports("Air Temperature_buoy :" & ex.Message)

                Try
                    If CStr(tblValueT.Rows(0)("SensorValue")).Length > 0 Then
                        ' Fallback with fixed bounds -50 to 50, still skipping an empty value.
                        _bouy.SetParameter(CLS_BUOY.Parameters.S1_Temperature, CStr(tblValueT.Rows(0)("SensorValue")), -50, 50)
                    End If


                Catch

                End Try

            End Try


            Try
                ' btw 680 to 1100

                tblminmax = New System.Data.DataTable
                tblminmax = mdlSelectMinMax.Choose_MinMax("Air Pressure")
                ' tblValueP holds the station pressure that the sea-level pressure calculation
                ' reads later in this run.
                DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueP, stWmocode, "Air Pressure")
                ' The value is converted to Double before the length test. A non-numeric value
                ' therefore throws instead of being skipped, and the retry in the Catch meets the
                ' same conversion, so the field stays unset.
                If CStr(CDbl(tblValueP.Rows(0)("SensorValue"))).Length > 0 Then
                    _bouy.SetParameter(CLS_BUOY.Parameters.S1_StationLevelPressure, Val(CDbl(tblValueP.Rows(0)("SensorValue"))), tblminmax.Rows(0)("MonthlySensormin"), tblminmax.Rows(0)("MonthlySensormax"))
                End If
            Catch ex As Exception
                WriteLogStandardReports("S1_StationLevelPressure_buoy :" & ex.Message)
                Try
                    If CStr(CDbl(tblValueP.Rows(0)("SensorValue"))).Length > 0 Then
                        _bouy.SetParameter(CLS_BUOY.Parameters.S1_StationLevelPressure, Val(CDbl(tblValueP.Rows(0)("SensorValue"))), 680, 1100)
                    End If
                Catch

                End Try

            End Try


            Try
                tblminmax = New System.Data.DataTable
                tblminmax = mdlSelectMinMax.Choose_MinMax("Air Pressure")
                ' Pressure three hours earlier is taken from the first row whose time falls
                ' between 220 and 170 minutes before now. A run at 11:50 searches 08:10 to 09:00.
                ' The bounds are passed as DateTime text in the current culture.
                DatabaseLayer.tblFRC_Pressure_1_2_3_NoQuality(tblsamplig, stWmocode, "Air Pressure", CStr(DateTime.Now.AddMinutes(-220)), CStr(DateTime.Now.AddMinutes(-170)))
                ' The value is rounded to one decimal before it is bounded by the monthly min and
                ' max.
                _bouy.SetParameter(CLS_BUOY.Parameters.PressureAtStationLevel_ThreeHoursAgo, CStr(Math.Round(tblsamplig.Rows(0)("Value"), 1)), tblminmax.Rows(0)("MonthlySensormin"), tblminmax.Rows(0)("MonthlySensormax"))
                WriteLogStandardReports("PressureAtStationLevel_ThreeHoursAgo buoy= " & CStr(Math.Round(tblsamplig.Rows(0)("Value"), 1)))
                DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "PressureAtStationLevel_ThreeHoursAgo buoy= " & CStr(Math.Round(tblsamplig.Rows(0)("Value"), 1)))
            Catch ex As Exception
                WriteLogStandardReports("txtPressure3h_buoy :" & ex.Message)
                Try

                    ' The fallback passes the unrounded value with fixed bounds 680 to 1100.
                    _bouy.SetParameter(CLS_BUOY.Parameters.PressureAtStationLevel_ThreeHoursAgo, CStr(tblsamplig.Rows(0)("Value")), 680, 1100)

                Catch

                End Try
            End Try


            Try
                tblminmax = New System.Data.DataTable
                tblminmax = mdlSelectMinMax.Choose_MinMax("Dewpoint")
                DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "Dewpoint")
                ' A measured dew point is used directly, rounded to one decimal.
                _bouy.SetParameter(CLS_BUOY.Parameters.S1_DewPointTemperature, CStr(Math.Round(CDbl(tblValue.Rows(0)("SensorValue")), 1)), tblminmax.Rows(0)("MonthlySensormin"), tblminmax.Rows(0)("MonthlySensormax"))
            Catch ex As Exception
                ' Only the IndexOutOfRangeException of an empty table, which means no dew point row,
                ' triggers the fallback. Any other error leaves the dew point unset.
                If TypeOf ex Is IndexOutOfRangeException Then
                    Try
                        ' Humidity and temperature are read again into the shared tables. A
                        ' failure is only logged, and the row counts below then decide whether a
                        ' value can be computed.
                        DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueRH, stWmocode, "rel. Humidity")
                        DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueT, stWmocode, "Air Temperature")
                    Catch ex4 As Exception
                        WriteLogStandardReports("rel. Humidity& temp :" & ex4.Message)
                    End Try
                    ' If either table has no rows, the dew point is left unset.
                    If tblValueRH.Rows.Count = 0 Or tblValueT.Rows.Count = 0 Then
                    Else
                        Try

                            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueT, stWmocode, "Air Temperature")

                            ' The dew point is computed from the air temperature and from the
                            ' vapour pressure that mcCalc.VAPORPRESSURE derives from temperature
                            ' and humidity. It is rounded to one decimal and bounded to -50 to 50.
                            _bouy.SetParameter(CLS_BUOY.Parameters.S1_DewPointTemperature, CStr(Math.Round(ModuleWS.DEWPOINT(CDbl(tblValueT.Rows(0)("SensorValue")),
                                                                                               mcCalc.VAPORPRESSURE(CDbl(tblValueT.Rows(0)("SensorValue")),
                                                                                                                    CDbl(tblValueRH.Rows(0)("SensorValue")))), 1)), -50, 50)
                        Catch ex1 As Exception
                            WriteLogStandardReports("bouyDewPoint :" & ex1.Message)
                            Try
                                _bouy.SetParameter(CLS_BUOY.Parameters.S1_DewPointTemperature, CStr(Math.Round(CDbl(tblValue.Rows(0)("SensorValue")), 1)), -50, 50)
                            Catch
                            End Try
                        End Try
                    End If
                End If
            End Try

            ' qfff is declared outside the Try so the Catch and the log below can read it. It
            ' stays 0 when the calculation fails, and 0 makes both guards skip the field.
            Dim qfff As Double

            Try
                tblminmax = New System.Data.DataTable
                tblminmax = mdlSelectMinMax.Choose_MinMax("Air Pressure")
                ' Sea-level pressure is computed from the station pressure, stHeight, the current
                ' temperature, the temperature of 12 hours ago, the humidity and stLattittude,
                ' then rounded to two decimals. Any empty shared table throws here, leaving qfff
                ' at 0.
                qfff = Convert.ToDouble(Math.Round(QFF(CDec(CDbl(tblValueP.Rows(0)("SensorValue"))), CDec(stHeight), CDec(tblValueT.Rows(0)("SensorValue")), CDec(GetTempOf_12Hour_Ago_buoy), CDec(tblValueRH.Rows(0)("SensorValue")), CDec(stLattittude)), 2))

                ' Only a positive result is set. A failed or zero calculation leaves the field
                ' empty.
                If qfff > 0 Then
                    _bouy.SetParameter(CLS_BUOY.Parameters.S1_AirPressureAtMeanSeaLevel, qfff, tblminmax.Rows(0)("MonthlySensormin"), tblminmax.Rows(0)("MonthlySensormax"))
                End If

                ' GetTempOf_12Hour_Ago_buoy is called again just for this log line. If that call
                ' throws, the Catch runs and sets the already computed qfff again, this time with
                ' the 800 to 1300 bounds.
                WriteLogStandardReports("CDec(GetTempOf_12Hour_Ago_buoy()= " & CDec(GetTempOf_12Hour_Ago_buoy()))


            Catch ex As Exception
                WriteLogStandardReports("qfff1: " & ex.Message)

                Try
                    If qfff > 0 Then

                        ' Fallback with fixed bounds 800 to 1300. It is reached only when a
                        ' positive qfff was computed before the exception.
                        _bouy.SetParameter(CLS_BUOY.Parameters.S1_AirPressureAtMeanSeaLevel, qfff, 800, 1300)
                    End If
                Catch ex1 As Exception
                    WriteLogStandardReports("qfff2: " & ex.Message)

                End Try

            End Try
            Try
                ' Logs qfff even when it stayed 0, and a logging failure is ignored.
                DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "qfff buoy= " & qfff)
            Catch

            End Try

            Try
                ' These configuration values are set one after another in a single Try, so the
                ' first failing read skips the rest. The log line does not include the exception
                ' message.
                _bouy.SetParameter(CLS_BUOY.Parameters.S4_TypeOfDrogue, GetRegKey("Software\Lordabex\AWS\Config", "xtxt"))
                _bouy.SetParameter(CLS_BUOY.Parameters.S4_AnemometerHeightExpressedInDecimetres, GetRegKey("Software\Lordabex\AWS\Config", "WGaugeHeight")) 'دو رقم وارد شود بصورت عددی
                _bouy.SetParameter(CLS_BUOY.Parameters.S4_TypeOfAnemometer, GetRegKey("Software\Lordabex\AWS\Config", "BadNama"))
                _bouy.SetParameter(CLS_BUOY.Parameters.S4_InformationOnTheEngineeringStatusOfTheBuoy, GetRegKey("Software\Lordabex\AWS\Config", "Engineering"))
                _bouy.SetParameter(CLS_BUOY.Parameters.S4_LengthOfTheCableAtWhichTheDrogueIsAttached, GetRegKey("Software\Lordabex\AWS\Config", "KableMahari")) 'دو رقم وارد شود بصورت عددی


            Catch ex As Exception
                WriteLogStandardReports("step7 err ")
            End Try

            Try


                ' wsd and wdd are class-level drift values. Drift speed and direction are set only
                ' when wsd is greater than 0, and the speed is formatted to two digits.
                If wsd > 0 Then
                    _bouy.SetParameter(CLS_BUOY.Parameters.S4_DriftingSpeed, Format(MyMath.round(Val(wsd), 0, 2), "00"))

                    If Val(wsd) = 0 Then
                        _bouy.SetParameter(CLS_BUOY.Parameters.S4_DriftDirectionOfTheBuoy, "00")

                    Else
                        ' The drift direction is coded in tens of degrees: wdd / 10 is rounded
                        ' with ToEven for the halfway case and formatted to two digits. For
                        ' example, 245 gives 24.5 before rounding.
                        _bouy.SetParameter(CLS_BUOY.Parameters.S4_DriftDirectionOfTheBuoy, Format(MyMath.round(Val(wdd) / 10, 0, MidpointRounding.ToEven), "00"))

                    End If
                End If
            Catch ex As Exception
                WriteLogStandardReports("Buoy step 8 " & ex.Message)
            End Try
            Try
                DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "Sea Surface Temperature")
                WriteLogStandardReports("DB and now.add(-10)= " & CDate(tblValue.Rows(0)("LastValueUpdatedDateTime")) & "   " & CDate(DateTime.Now.AddMinutes(-30).ToString("yyyy/MM/dd H:mm:ss")))

                ' Sea surface temperature is used only if its row was updated within 30 minutes.
                ' The cutoff is formatted to text and parsed back with CDate, which drops
                ' fractions of a second.
                If CDate(tblValue.Rows(0)("LastValueUpdatedDateTime")) >= CDate(DateTime.Now.AddMinutes(-30).ToString("yyyy/MM/dd H:mm:ss")) Then

                    _bouy.SetParameter(CLS_BUOY.Parameters.S2_SeaSurfaceTemperature, tblValue.Rows(0)("SensorValue"))
                End If
                ' The value is logged even when it was too old to be used.
                WriteLogStandardReports("Sea Surface Temperature= " & tblValue.Rows(0)("SensorValue"))
            Catch ex As Exception
                WriteLogStandardReports("Sea Surface Temperature err" & ex.Message)
            End Try
            Try
                DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "wave period_L1")
                ' Same 30-minute freshness rule as the sea surface temperature, applied to the
                ' level-1 wave period row.
                If tblValue.Rows(0)("LastValueUpdatedDateTime") >= DateTime.Now.AddMinutes(-30).ToString("yyyy/MM/dd H:mm:ss") Then


                    ' The same period value goes into both wave period fields.
                    _bouy.SetParameter(CLS_BUOY.Parameters.S2_PeriodOfWaves_PwaPwa, tblValue.Rows(0)("SensorValue"))
                    _bouy.SetParameter(CLS_BUOY.Parameters.S2_PeriodOfWaves_PwaPwaPwa, tblValue.Rows(0)("SensorValue"))

                    WriteLogStandardReports("wave period_L1" & tblValue.Rows(0)("SensorValue"))
                End If
            Catch ex As Exception
                WriteLogStandardReports("wave period_L1" & ex.Message)

            End Try
            Try
                DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "wave height_L1")
                If tblValue.Rows(0)("LastValueUpdatedDateTime") >= DateTime.Now.AddMinutes(-30).ToString("yyyy/MM/dd H:mm:ss") Then
                    ' When ProtocolID reads "73", the wave height is stored as read. For any other
                    ' protocol it is scaled by 0.01, so a reading of 150 becomes 1.5.
                    If GetRegKey("Software\Lordabex\AWS\Config", "ProtocolID") = "73" Then
                        _bouy.SetParameter(CLS_BUOY.Parameters.S2_HeightOfWaves_HwaHwaHwa, tblValue.Rows(0)("SensorValue"))
                        _bouy.SetParameter(CLS_BUOY.Parameters.S2_HeightOfWaves_HwaHwa, tblValue.Rows(0)("SensorValue"))
                        WriteLogStandardReports("wave height_L1" & tblValue.Rows(0)("SensorValue"))
                        DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "wave height_L1" & tblValue.Rows(0)("SensorValue"))
                    Else
                        _bouy.SetParameter(CLS_BUOY.Parameters.S2_HeightOfWaves_HwaHwaHwa, tblValue.Rows(0)("SensorValue") * 0.01)
                        _bouy.SetParameter(CLS_BUOY.Parameters.S2_HeightOfWaves_HwaHwa, tblValue.Rows(0)("SensorValue") * 0.01)
                        WriteLogStandardReports("wave height_L1" & tblValue.Rows(0)("SensorValue") * 0.01)
                        DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "wave height_L1" & tblValue.Rows(0)("SensorValue") * 0.01)

                    End If
                End If
            Catch ex As Exception
                WriteLogStandardReports("wave height_L1" & ex.Message)

            End Try


            Try
                ' The omgh registry value is split on "|". Entry i pairs with the sensors of level
                ' i + 1, for example "Salinity_L1" for the first entry. With "5|10|" there are
                ' three entries, and the empty last one is skipped.
                Dim spl() As Object = Split(CStr(GetRegKey("Software\Lordabex\AWS\Config", "omgh")), "|", , CompareMethod.Binary)

                For i = 0 To spl.Count - 1
                    If Not spl(i).ToString = "" Then

                        Try

                            ' Both values default to empty text, so a level whose sensor row is
                            ' missing is still set, just with an empty value.
                            Dim salinity = "", seatemp = ""

                            Try
                                DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "Salinity_L" & CStr(i + 1))
                                salinity = CStr(tblValue.Rows(0)("SensorValue"))

                                WriteLogStandardReports(" Salinity = " & salinity)
                            Catch ex As Exception
                                WriteLogStandardReports(" Salinity err " & ex.Message)
                            End Try
                            Try
                                DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValuest, stWmocode, "Sea Temperature_L" & CStr(i + 1))
                                seatemp = CStr(tblValuest.Rows(0)("SensorValue"))

                                WriteLogStandardReports(" Sea Temperature  " & seatemp)
                            Catch ex As Exception
                                WriteLogStandardReports(" Sea Temperature err " & ex.Message)

                            End Try


                            ' Each level is passed as the triple of omgh entry, sea temperature
                            ' and salinity, in that order.
                            _bouy.SetParameter(CLS_BUOY.Parameters.S3_Salinity, New Object() {spl(i), seatemp, salinity})
                            WriteLogStandardReports("spl(i)=" & spl(i) & " seatemp=" & seatemp & " sal = " & salinity)
                        Catch ex As Exception
                            WriteLogStandardReports("spl(i), seatemp, sal err" & ex.Message)
                        End Try

                    End If
                Next

            Catch ex As Exception
                WriteLogStandardReports("koli spl(i), seatemp, sal  err" & ex.Message)
            End Try


            Try
                ' The same omgh entries drive the current profile. The level number i + 1 is
                ' appended to the alias text exactly as written.
                Dim spl() As Object = Split(CStr(GetRegKey("Software\Lordabex\AWS\Config", "omgh")), "|", , CompareMethod.Binary)

                For i = 0 To spl.Count - 1
                    If Not spl(i).ToString = "" Then

                        Dim cspeed = "", cdirection = ""

                        Try
                            Try
                                DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValuecd, stWmocode, "Current Direction " & CStr(i + 1))
                                cdirection = CStr(tblValuecd.Rows(0)("SensorValue"))


                            Catch ex As Exception
                                WriteLogStandardReports(" Current Directio err " & ex.Message)
                            End Try

                            Try
                                DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValuecs, stWmocode, "Current Speed  " & CStr(i + 1))
                                cspeed = CStr(tblValuecs.Rows(0)("SensorValue"))

                            Catch ex As Exception
                                WriteLogStandardReports(" Current Speed  err " & ex.Message)

                            End Try

                            ' Each current level is passed as the triple of omgh entry, direction
                            ' and speed.
                            _bouy.SetParameter(CLS_BUOY.Parameters.S3_Current, New Object() {spl(i), cdirection, cspeed})
                            WriteLogStandardReports("spl(i)= " & spl(i) & " cdirection= " & cdirection & " cspeed= " & cspeed)
                        Catch ex As Exception
                            WriteLogStandardReports("spl(i), cdirection, cspeed err" & ex.Message)
                        End Try
                        Try

                            WriteLogStandardReports("cspeed= " & cspeed & "cdirection= " & cdirection)
                            ' Same calm rule as the wind. A speed of 0 resets the level to
                            ' direction 0 and speed 0, and direction 0 with a nonzero speed
                            ' becomes 360. An empty or non-numeric speed makes this comparison
                            ' throw, so the triple set above stays.
                            If (cspeed = 0) Then
                                cdirection = CStr(0)
                                WriteLogStandardReports("cspeedd=0 so cdirection=0")
                                _bouy.SetParameter(CLS_BUOY.Parameters.S3_Current, New Object() {spl(i), 0, 0})
                            ElseIf (cdirection = 0) And (Not cspeed = 0) Then
                                WriteLogStandardReports("cdirection=0 but speed<>0 so cdirection=360")
                                _bouy.SetParameter(CLS_BUOY.Parameters.S3_Current, New Object() {spl(i), 360, cspeed})
                            End If

                        Catch ex As Exception
                            WriteLogStandardReports("WindSpeed_mps=0 ,WindDirection =0: " & ex.Message)
                        End Try
                    End If
                Next

            Catch ex As Exception
                WriteLogStandardReports("koli spl(i), cdirection, cspeed err" & ex.Message)
            End Try

            Try
                ' Duration and method of the current measurement come straight from the registry,
                ' and any failure is ignored.
                _bouy.SetParameter(CLS_BUOY.Parameters.S3_DurationAndTimeOfCurrentMeasurement, GetRegKey("Software\Lordabex\AWS\Config", "JaryanTime"))
                _bouy.SetParameter(CLS_BUOY.Parameters.S3_MethodOfRemovingTheVelocityAndMotionOfTheShipOrBuoyFromCurrentMeasurement, GetRegKey("Software\Lordabex\AWS\Config", "Hazf"))

            Catch ex As Exception

            End Try

            Try
                DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "GPS Longitude")
                ' The GPS longitude is written back to the registry with ".00" appended, so 52
                ' becomes "52.00". Because the report read Long earlier, the new position only
                ' reaches the next run.
                SetRegKey("Software\Lordabex\AWS\Config", "Long", tblValue.Rows(0)("SensorValue") & ".00")

                stLongtude = tblValue.Rows(0)("SensorValue")
                WriteLogStandardReports("Long=" & GetRegKey("Software\Lordabex\AWS\Config", "Long"))
                DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "Long=" & GetRegKey("Software\Lordabex\AWS\Config", "Long"))

            Catch ex As Exception
                WriteLogStandardReports("Long=" & ex.Message)

            End Try
            Try


                DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "GPS latitude")
                ' stLattittude is updated after the sea-level pressure has already used the
                ' previous value, so the new latitude applies from the next run.
                stLattittude = tblValue.Rows(0)("SensorValue")
                SetRegKey("Software\Lordabex\AWS\Config", "Lat", tblValue.Rows(0)("SensorValue") & ".00")

            Catch ex As Exception
                WriteLogStandardReports("Lat=" & ex.Message)

            End Try
            Try
                ' The quality fields are set to fixed 0. The cable pressure and cable length come
                ' from the registry, and a failure skips the rest silently.
                _bouy.SetParameter(CLS_BUOY.Parameters.S4_QualityOfThePressureMeasurement, 0)
                _bouy.SetParameter(CLS_BUOY.Parameters.S4_QualityOfTheHousekeepingParameter, 0)
                _bouy.SetParameter(CLS_BUOY.Parameters.S4_QualityOfTheMeasurementOfTheWaterSurfaceTemperature, 0)
                _bouy.SetParameter(CLS_BUOY.Parameters.S4_QualityOfTheMeasurementOfAirTemperature, 0)
                _bouy.SetParameter(CLS_BUOY.Parameters.S4_HydrostaticPressureOfLowerEndOfCable, GetRegKey("Software\Lordabex\AWS\Config", "CanblePressure"))
                _bouy.SetParameter(CLS_BUOY.Parameters.S4_LengthOfCable, GetRegKey("Software\Lordabex\AWS\Config", "CableLen"))

            Catch ex As Exception


            End Try

            Try
                ' The quadrant is set again from the same Mogheyat value, together with fixed
                ' quality-control, location-class and group-position codes.
                _bouy.SetParameter(CLS_BUOY.Parameters.S0_QuadrantOfTheGlobe, GetRegKey("Software\Lordabex\AWS\Config", "Mogheyat"))
                _bouy.SetParameter(CLS_BUOY.Parameters.S0_QualityControlIndicatorForPosition, 1)
                _bouy.SetParameter(CLS_BUOY.Parameters.S0_QualityControlIndicatorForTime, 1)
                _bouy.SetParameter(CLS_BUOY.Parameters.S0_LocationQualityClass, 3)

                _bouy.SetParameter(CLS_BUOY.Parameters.S1_QualityControlIndicator, 1)
                _bouy.SetParameter(CLS_BUOY.Parameters.S1_PositionOfTheGroup, 9)
            Catch ex As Exception


            End Try
            'S2 - drif and water teperature
            Try
                _bouy.SetParameter(CLS_BUOY.Parameters.S2_QualityControlIndicator, 1)
                _bouy.SetParameter(CLS_BUOY.Parameters.S2_PositionOfTheGroup, 9)

                'S3 - subsurface data
                _bouy.SetParameter(CLS_BUOY.Parameters.S3_QualityControlIndicatorForTemperatureOrSalinityProfile, 1)
                _bouy.SetParameter(CLS_BUOY.Parameters.S3_QualityControlIndicatorForCurrentProfile, 1)
                _bouy.SetParameter(CLS_BUOY.Parameters.S3_MethodOfSalinityOrDepthMeasurement, GetRegKey("Software\Lordabex\AWS\Config", "Shoori"))

            Catch ex As Exception

            End Try

            Try

                ' If BtBt cannot be read, the type falls back to "16". That fallback has no Try,
                ' so an error there ends the run silently.
                _bouy.SetParameter(CLS_BUOY.Parameters.S4_TypeOfBuoy, GetRegKey("Software\Lordabex\AWS\Config", "BtBt"))
            Catch ex As Exception

                _bouy.SetParameter(CLS_BUOY.Parameters.S4_TypeOfBuoy, "16")
            End Try
            ' The text report is built from every parameter set so far. A skipped field has simply
            ' never been set.
            reportText = _bouy.GenerateReport

            '==========save to database==============


            Try

                DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, stWmocode)
                ' StationID comes from the first station row found by WMO code, and an empty
                ' result throws into the Catch below.
                Dim StationID_ As Integer = CInt(tblSensors_Main_Refff.Rows(0)("StationID").ToString)
                ' The report is keyed by the next full hour with minutes "00". A run at 10:50
                ' gives a key ending in "1100", stored as type "BOUY" by user "System".
                DatabaseLayer.usp_tblReports_Insert_Automatic(stWmocode, Format(Now.AddHours(1), "yyyyMMddHH00"), "BOUY", StationID_, reportText, _
                                    DateTime.Now(), True, False, "System", True, "NO Error")

                DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "Buoy saved")
                WriteLogStandardReports("بویه ذخیره شد")
                ' Records the next-hour time of the last created buoy report in the registry as
                ' yyyyMMddHH.
                SetRegKey("Software\Lordabex\AWS\Config", "LastCreationReportTimeBUOY= ", Format(DateTime.Now.AddHours(1), "yyyyMMddHH"))
            Catch ex As Exception
                WriteLogStandardReports("Buoy err: " & ex.Message)

            End Try


            ' The BUFR copy is saved only when this registry flag is true. A missing or
            ' non-boolean value throws into the silent outer Catch, after the text report has
            ' already been saved.
            If CBool(GetRegKey("Software\Lordabex\AWS\Config", "chbxBufferBuoyAutomatic")) Then
                ' If building the BUFR object failed earlier, _bufrBouy is Nothing. Calling
                ' ToFullReport then throws, and the error is only logged below.
                Dim buoyBufr As CLS_BUOY_BUFR = _bufrBouy

                '____________________get ForcastID__________________________
                Dim strForcastID As String

                ' An empty UserName value is replaced by a single space as the forecaster ID.
                If (CStr(GetRegKey("Software\Lordabex\AWS\Config", "UserName")) = "") Then
                    strForcastID = " "
                Else
                    strForcastID = CType(GetRegKey("Software\Lordabex\AWS\Config", "UserName"), String)
                End If
                Try
                    Try

                        DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, stWmocode)
                        Dim StationID_ As Integer = CInt(tblSensors_Main_Refff.Rows(0)("StationID").ToString)
                        ' The BUFR report uses the same next-hour key as the text report, under
                        ' the type "BOUY_BUFR", and is encoded with stIKoCode.
                        DatabaseLayer.usp_tblReports_Insert_Bufr_Automatic(stWmocode, Format(Now.AddHours(1), "yyyyMMddHH00"), "BOUY_BUFR", StationID_, buoyBufr.ToFullReport(stIKoCode, 1),
                            DateTime.Now(), True, False, strForcastID, False, "NO Error")
                        DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "Buoy bufr saved")
                        WriteLogStandardReports("بافر بویه ذخیره شد")

                    Catch ex As Exception
                        WriteLogStandardReports(" buffer Bouy: " & ex.Message)

                    End Try
                Catch ex As Exception

                End Try
            End If
        End If
        Catch ex As Exception

        End Try
    End Sub

End Class
