' Builds an automatic METAR for the station from the latest sensor readings, turns it into a text
' bulletin and stores it with the station's reports, and can also store a BUFR record.
' Metar_Create first checks that sensor data is recent, then picks a half-hour or hourly run from
' the start minute. It fills a fresh cMETAR one parameter at a time, then calls GenerateReport,
' wraps the text in a ZCZC…NNNN envelope and inserts it. Each sensor has its own Try block, so one
' missing or bad reading drops only that group. Class-level tables and station fields are shared
' with the rest of the partial class, and registry keys supply flags and defaults.
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Timers
Imports System.Globalization.CultureInfo
Imports Microsoft.Win32

Partial Public Class AWS_StandardReportService
    Inherits System.ServiceProcess.ServiceBase

    ''' <summary>
    ''' Runs one METAR cycle. Err_num is a coarse progress marker: 0 before the METAR object exists,
    ''' 4 and 5 while it is being set up, and 6 or 7 from the wind catches. The outer catch logs it,
    ''' so a failure report shows roughly how far the run got. Most per-sensor failures are logged
    ''' and swallowed, so a run can store a report that lacks some groups.
    ''' </summary>
    Sub Metar_Create()
        Dim _MaxTime As Date
        Dim _MaxWindSpeed, _GustyWindSpeed As Double
        Dim tblSensors_Name As New DataTable

        Dim Err_num As Integer = 0
        Try

            ' Loads the station's known sensors. If this fails, the table stays empty, and the
            ' freshness check below then throws. That sends control to the outer catch, which logs
            ' "metar 2".
            DatabaseLayer.GetKnownSensors_Of_Station(tblSensors_Name, stWmocode)
        Catch ex As Exception
            WriteLogStandardReports("GetKnownSensors_Of_Staion   : " & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
     Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "GetKnownSensors_Of_Staion   : " & ex.Message)

        End Try

        Try
            Dim _TimeNow As Date = Date.Now

            ' Freshness gate: only the first sensor row's LastValueUpdatedDateTime is checked, and
            ' it must be no older than ten minutes. Example: a run at 14:50 needs a timestamp of
            ' 14:40 or later. A null value or an empty table raises an exception here, and the
            ' whole run falls to the outer catch.
            If CDate(tblSensors_Name.Rows(0)("LastValueUpdatedDateTime")) >= _TimeNow.AddMinutes(-10) Then

                DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                    Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "Start to create metar ...")

                ' A new cMETAR each run, so no parameter from an earlier cycle carries into this
                ' report.
                mymetar = New cMETAR
                Err_num = 4
                WriteLogStandardReports("*******************Metar start*******************")
                ' date_ca fixes the run's start time. The same value decides the branch here and
                ' again when the bulletin is built, so both choices agree.
                Dim date_ca As Date = Date.Now
                Try
                    mymetar.Day = date_ca.Day
                    ' Minutes 28 and 29 mean a half-hour report. Any other minute gives the hourly
                    ' report, whose minute comes from the registry.
                    If date_ca.Minute = 28 Or date_ca.Minute = 29 Then


                        Dim chbxMetarHalfAutomatic As String = GetRegKey("Software\Lordabex\AWS\Config", "chbxMetarHalfAutomatic")
                        ' MetShouldBeGen gets the next hour and the half-hour automatic flag. Only
                        ' when it returns True are Minute and Hour set to HH:30 of the current
                        ' hour. Otherwise they keep cMETAR's defaults.
                        If MetShouldBeGen(Now.AddHours(1).Hour, chbxMetarHalfAutomatic) Then
                            mymetar.Minute = 30
                            mymetar.Hour = Val(Date.Now.Hour)
                        End If

                    Else

                        Try
                            ' A missing or empty CreateReport value is replaced by 50. If reading
                            ' the key throws, the catch writes the same default, so the CInt read
                            ' below always has a value to convert.
                            If CStr(GetRegKey("Software\Lordabex\AWS\Config", "CreateReport")) = "" Then
                                SetRegKey("Software\Lordabex\AWS\Config", "CreateReport", 50)
                            End If
                        Catch ex As Exception
                            SetRegKey("Software\Lordabex\AWS\Config", "CreateReport", 50)
                        End Try

                        mymetar.Minute = CInt(GetRegKey("Software\Lordabex\AWS\Config", "CreateReport"))
                        ' Adding 24 and taking Mod 24 leaves the current hour unchanged. For
                        ' example, hour 23 gives (23+24) Mod 24 = 23, and hour 0 gives 0. The
                        ' hourly METAR is therefore stamped HH:mm of the current hour, with mm
                        ' from CreateReport.
                        mymetar.Hour = ((DateAndTime.Now.Hour + 23 + 1) Mod 24)


                    End If

                Catch ex As Exception
                    WriteLogStandardReports(" CreateReport err" & ex.Message)
                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                    Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "CreateReport err : " & ex.Message)
                End Try

                Try
                    Err_num = 5


                    mymetar.StationID = stIKoCode
                    mymetar.IsAuto = True
                    mymetar.IsCorrection = False
                    mymetar.Title = cMETAR.Titles.METAR
                Catch ex As Exception
                    WriteLogStandardReports("err3" & ex.Message)
                End Try

                Try
                    ' Choose(1, …) returns its first choice, so the speed unit is always knots.
                    ' The other two arguments are never selected.
                    mymetar.SetParameter(cMETAR.Parameters.SpeedUnit, Choose(1, cMETAR.SpeedUnits.KT, cMETAR.SpeedUnits.MPS, cMETAR.SpeedUnits.KMH))
                Catch ex As Exception
                    WriteLogStandardReports("SpeedUnit: " & ex.Message)
                End Try
                Try
                    mymetar.IsVRB_VariableWindDirection = False
                    ' tblValue is a shared class table. It is cleared here so that the
                    ' wind-direction query below starts from no rows.
                    tblValue.Rows.Clear()

                Catch ex As Exception
                    Err_num = 6
                End Try
                Dim value_WD(0) As Single
                ' When the station has an "Avg Wind Direction 10" sensor, its latest value is used
                ' directly. Otherwise the direction is computed from the last ten minutes of raw
                ' readings.
                If DatabaseLayer.ISSensorExist("Avg Wind Direction 10") Then


                    WriteLogStandardReports("use Avg Wind direction 10 for wind of synop")

                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                    Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", " use Avg Wind direction 10 for wind of synop")
                    Try


                        ' Fills tbls with the latest row for that alias. Only Rows(0) is read, and
                        ' an empty result throws into the catch below.
                        DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tbls, stWmocode, "Avg Wind Direction 10")

                        tblminmax = New DataTable
                        ' Choose_MinMax returns a table whose first row holds MonthlySensormin and
                        ' MonthlySensormax. Every SetParameter call that has a matching
                        ' Choose_MinMax uses these as its range arguments.
                        tblminmax = Choose_MinMax("Wind Direction")


                        ' CDec then Math.Round on a Decimal rounds halves to the even neighbour.
                        ' So 224.5 gives 224 and 225.5 gives 226.
                        mymetar.SetParameter(cMETAR.Parameters.WindDirection, Convert.ToInt32(Math.Round(CDec(tbls.Rows(0)("SensorValue")))), tblminmax.Rows(0)("MonthlySensormin"), tblminmax.Rows(0)("MonthlySensormax"))

                        WriteLogStandardReports("metar wind direction :" & Convert.ToInt32(Math.Round(CDec(tbls.Rows(0)("SensorValue")))).ToString)

                        DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                       Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "metar wind direction :" & Convert.ToInt32(Math.Round(CDec(tbls.Rows(0)("SensorValue")))).ToString)
                    Catch ex As Exception
                        WriteLogStandardReports("metar wind direction  err 2" & ex.Message)

                        DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                    Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "metar wind direction  err 2" & ex.Message)
                    End Try

                Else

                    Try
                        tblminmax = New DataTable
                        tblminmax = Choose_MinMax("Wind Direction")


                        ' Gets the wind-direction readings from the last ten minutes into
                        ' tblValue. Each row's "Value" feeds the array averaged by RadMean.
                        DatabaseLayer.usp_tblFRC_RadMean(tblValue, stWmocode, "Wind Direction", Format(Date.Now.AddMinutes(-10), "yyyy/MM/dd HH:mm:ss"), Format(Date.Now, "yyyy/MM/dd HH:mm:ss"))


                        ' ReDim Preserve grows value_WD one slot per row. With n rows the array
                        ' ends with n elements. With no rows it keeps its single initial element,
                        ' which is 0.
                        For i As Integer = 0 To tblValue.Rows.Count - 1
                            ReDim Preserve value_WD(i)
                            value_WD(i) = tblValue.Rows(i)("Value")
                        Next

                        ' The direction is set only when more than one reading was collected. With
                        ' zero or one row, value_WD.Length is 1, and the METAR gets no computed
                        ' direction from this path.
                        If value_WD.Length <= 1 Then

                        Else
                            mymetar.SetParameter(cMETAR.Parameters.WindDirection, CInt(Math.Round(RadMean(value_WD))), tblminmax.Rows(0)("MonthlySensormin"), tblminmax.Rows(0)("MonthlySensormax"))

                            ' The log shows the rounded Double, while the METAR received the same
                            ' value converted to Integer.
                            WriteLogStandardReports("metar wind direction :" & Math.Round(RadMean(value_WD)).ToString)
                            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                            Now.ToString("yyyy/MM/dd HH:mm:ss"), "Debug", "metar wind direction :" & Math.Round(RadMean(value_WD)).ToString)
                        End If
                    Catch ex As Exception
                        Err_num = 7
                        WriteLogStandardReports("metar wind direction err :" & ex.Message)
                        DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                    Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "metar wind direction err :" & ex.Message)
                        ' Fallback after an error: if the readings were collected, the averaged
                        ' direction is retried with a fixed 0–360 range instead of the monthly
                        ' limits. Any error here is ignored.
                        Try
                            If value_WD.Length > 1 Then
                                mymetar.SetParameter(cMETAR.Parameters.WindDirection, CInt(Math.Round(RadMean(value_WD))), 0, 360)
                            End If
                        Catch ex6 As Exception

                        End Try


                    End Try
                End If
                ' Same choice for speed: the "Avg Wind Speed 10" sensor if present, otherwise a
                ' ten-minute aggregate from the raw "wind speed" readings.
                If DatabaseLayer.ISSensorExist("Avg Wind Speed 10") Then
                    WriteLogStandardReports("use Avg Wind Speed 10 for wind of synop")

                    Try

                        DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tbls, stWmocode, "Avg Wind Speed 10")

                        tblminmax = New DataTable
                        tblminmax = Choose_MinMax("Wind speed")


                        ' Speed is rounded to a whole number before it is passed on. Math.Round on
                        ' a Double rounds halves to even, so 2.5 gives 2 and 3.5 gives 4.
                        mymetar.SetParameter(cMETAR.Parameters.WindSpeed_mps, CInt(Math.Round(CDbl(tbls.Rows(0)("SensorValue")))), tblminmax.Rows(0)("MonthlySensormin"), tblminmax.Rows(0)("MonthlySensormax"))
                        WriteLogStandardReports("metar wind speed :" & Math.Round(CDbl(tbls.Rows(0)("SensorValue"))))
                        DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                        Now.ToString("yyyy/MM/dd HH:mm:ss"), "Debug", "metar wind speed :" & Math.Round(CDbl(tbls.Rows(0)("SensorValue"))))
                    Catch ex As Exception
                        WriteLogStandardReports("metar wind speed  err 2" & ex.Message)
                        DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                    Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "metar wind speed  err 2" & ex.Message)

                    End Try
                Else
                    Try

                        tblminmax = New DataTable
                        tblminmax = Choose_MinMax("Wind speed")

                        ' This query returns the aggregate in an "avgval" column. Only the first
                        ' row is read.
                        DatabaseLayer.tblFRC_DateTime_TextBoxsWD_NoQulity(tblValue, stWmocode, "wind speed", Format(Date.Now.AddMinutes(-10), "yyyy/MM/dd HH:mm:ss"), Format(Date.Now, "yyyy/MM/dd HH:mm:ss"))


                        mymetar.SetParameter(cMETAR.Parameters.WindSpeed_mps, CInt(Math.Round(CDbl(tblValue.Rows(0)("avgval")))), tblminmax.Rows(0)("MonthlySensormin"), tblminmax.Rows(0)("MonthlySensormax"))
                        WriteLogStandardReports("metar wind speed :" & Math.Round(CDbl(tblValue.Rows(0)("avgval"))))
                        DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                   Now.ToString("yyyy/MM/dd HH:mm:ss"), "Debug", "metar wind speed :" & Math.Round(CDbl(tblValue.Rows(0)("avgval"))))
                    Catch ex As Exception
                        WriteLogStandardReports("metar wind speed err:" & ex.Message)
                        DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                    Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "metar wind speed err:" & ex.Message)
                        ' Fallback keeps the aggregated speed but replaces the monthly limits with
                        ' a fixed 0–60 range. A second failure is ignored, and the speed stays
                        ' unset.
                        Try
                            mymetar.SetParameter(cMETAR.Parameters.WindSpeed_mps, CInt(Math.Round(CDbl(tblValue.Rows(0)("avgval")))), 0, 60)
                        Catch ex2 As Exception

                        End Try


                    End Try
                End If

                Try


                    ' GenerateGusty is given the last ten-minute window as formatted strings. A
                    ' return of 1 leaves the gust out of the report. Any other return passes
                    ' _GustyWindSpeed with a fixed 0–60 range.
                    If GenerateGusty(Now.AddMinutes(-10).ToString("yyyy/MM/dd HH:mm:ss"), DateAndTime.Now.ToString("yyyy/MM/dd HH:mm:ss"), _GustyWindSpeed, _MaxWindSpeed, _MaxTime) = 1 Then

                    Else
                        mymetar.SetParameter(cMETAR.Parameters.GustyWindSpeed_mps, _GustyWindSpeed, 0, 60)
                    End If
                Catch ex As Exception
                    WriteLogStandardReports("GenerateGusty err" & ex.Message)

                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
     Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "GenerateGusty err" & ex.Message)
                End Try


                Try

                    tblminmax = New DataTable
                    tblminmax = Choose_MinMax("Air Temperature")

                    ' tblValueT is filled here and read again by the dewpoint comparison below.
                    ' That comparison depends on this fetch having produced a row.
                    DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueT, stWmocode, "Air Temperature")

                    mymetar.SetParameter(cMETAR.Parameters.AirTemperature, CSng(tblValueT.Rows(0)("SensorValue")), tblminmax.Rows(0)("MonthlySensormin"), tblminmax.Rows(0)("MonthlySensormax"))
                    WriteLogStandardReports("AirTemperature: " & tblValueT.Rows(0)("SensorValue"))

                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                  Now.ToString("yyyy/MM/dd HH:mm:ss"), "Debug", "AirTemperature: " & tblValueT.Rows(0)("SensorValue"))

                Catch ex2 As Exception
                    WriteLogStandardReports("AirTemperature: " & ex2.Message)
                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                  Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "AirTemperature: " & ex2.Message)
                    Try
                        ' Second try for temperature with a fixed −50 to 50 range. It is reached
                        ' when the monthly limits could not be read or were rejected.
                        mymetar.SetParameter(cMETAR.Parameters.AirTemperature, CSng(tblValueT.Rows(0)("SensorValue")), -50, 50)

                        WriteLogStandardReports("AirTemperature : " & CSng(tblValueT.Rows(0)("SensorValue")))
                        DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                     Now.ToString("yyyy/MM/dd HH:mm:ss"), "Debug", "AirTemperature: " & tblValueT.Rows(0)("SensorValue"))
                    Catch ex As Exception

                    End Try

                End Try

                Try

                    ' tblValueRH is fetched here but is read only by the dewpoint calculation,
                    ' which fetches it again. A failure here is only written to the text log.
                    DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueRH, stWmocode, "rel. Humidity")

                Catch ex As Exception
                    WriteLogStandardReports("Metar rel. Humidity :" & ex.Message)
                End Try
                Try

                    ' tblValueP holds station pressure, the input for the computed QNH and the QNH
                    ' in inches further down.
                    DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueP, stWmocode, "Air Pressure")

                Catch ex As Exception
                    WriteLogStandardReports(" Metar Air Pressure :" & ex.Message)
                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                  Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", " Metar Air Pressure error :" & ex.Message)
                End Try
                Try
                    tblminmax = New DataTable
                    tblminmax = Choose_MinMax("Dewpoint")

                    DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "Dewpoint")

                    ' A measured dewpoint above the air temperature is not passed to the METAR, so
                    ' that group stays unset. Example: dewpoint 12.3 and temperature 11.8 is only
                    ' logged. The debug log line below still records the sensor value.
                    If CSng(tblValue.Rows(0)("SensorValue")) > CSng(tblValueT.Rows(0)("SensorValue")) Then
                        WriteLogStandardReports("DewPoint :" & tblValue.Rows(0)("SensorValue") & " Temperature = " & tblValueT.Rows(0)("SensorValue"))
                        WriteLogStandardReports("Dewpoint is more than Tempreture and should be code ///")
                    Else
                        mymetar.SetParameter(cMETAR.Parameters.DewPoint, CSng(tblValue.Rows(0)("SensorValue")), tblminmax.Rows(0)("MonthlySensormin"), tblminmax.Rows(0)("MonthlySensormax"))
                        WriteLogStandardReports(" MetarDewPoint :" & tblValue.Rows(0)("SensorValue"))

                    End If

                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
              Now.ToString("yyyy/MM/dd HH:mm:ss"), "Debug", " MetarDewPoint :" & tblValue.Rows(0)("SensorValue"))
                    WriteLogStandardReports(" there is dewpoint sensor")
                Catch ex6 As Exception
                    WriteLogStandardReports(" there is not dewpoint sensor")

                    ' The calculation from temperature and RH runs only when the Dewpoint table
                    ' had no row, which raises IndexOutOfRangeException. Any other failure skips
                    ' the calculation.
                    If TypeOf ex6 Is IndexOutOfRangeException Then

                        Try
                            ' Both tables are fetched again here, so the calculation has its own
                            ' copies even if the earlier reads failed. A failure is logged, and
                            ' the row-count check below decides whether to go on.
                            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueRH, stWmocode, "rel. Humidity")

                            WriteLogStandardReports("rel. Humidity :" & CDbl(tblValueRH.Rows(0)("SensorValue")))

                            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValueT, stWmocode, "Air Temperature")
                        Catch ex4 As Exception
                            WriteLogStandardReports("rel. Humidity& Temp :" & ex4.Message)
                        End Try
                        WriteLogStandardReports("rel. Humidity& Temp cont :" & tblValueRH.Rows.Count & tblValueT.Rows.Count)
                        ' The calculation needs at least one row in both tables. If either is
                        ' empty, no dewpoint is set.
                        If tblValueRH.Rows.Count = 0 Or tblValueT.Rows.Count = 0 Then

                        Else
                            Try

                                ' Computes vapour pressure from temperature and relative humidity,
                                ' then passes it with the temperature to DEWPOINT. All three
                                ' inputs come from the first rows of the two tables.
                                Dim dew As Double = DEWPOINT(CDbl(tblValueT.Rows(0)("SensorValue")), VAPORPRESSURE(CDbl(tblValueT.Rows(0)("SensorValue")), CDbl(tblValueRH.Rows(0)("SensorValue"))))
                                WriteLogStandardReports("dew= " & dew)
                                ' The same rule as for a measured dewpoint: a computed value above
                                ' the temperature is logged and not set.
                                If dew > CDbl(tblValueT.Rows(0)("SensorValue")) Then
                                    WriteLogStandardReports("DewPoint :" & dew & " Temperature = " & tblValueT.Rows(0)("SensorValue"))
                                    WriteLogStandardReports("Dewpoint is more than Tempreture and should be code ///")
                                Else

                                    mymetar.SetParameter(cMETAR.Parameters.DewPoint, dew, -50, 50)
                                    WriteLogStandardReports(" MetarDewPoint3 :" & dew)
                                End If

                                DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                                    Now.ToString("yyyy/MM/dd HH:mm:ss"), "Debug", " dewpint calculated= :" & dew)

                            Catch ex5 As Exception
                                WriteLogStandardReports("MetarDewPoint4 :" & ex5.Message)

                                Try
                                    ' Last fallback: it retries with whatever tblValue holds and a
                                    ' −50 to 50 range. Any error here is ignored.
                                    mymetar.SetParameter(cMETAR.Parameters.DewPoint, CSng(tblValue.Rows(0)("SensorValue")), -50, 50)
                                Catch ex26 As Exception

                                End Try

                            End Try

                        End If
                    End If

                End Try

                Try
                    ' A direct QNH sensor is preferred. Its value is rounded to one decimal and
                    ' passed with a fixed 600–1400 range instead of monthly limits.
                    DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblValue, stWmocode, "QNH")
                    mymetar.SetParameter(cMETAR.Parameters.QNH_pressure, Math.Round(CSng(tblValue.Rows(0)("SensorValue")), 1), 600, 1400)

                    WriteLogStandardReports(" metarQNH:" & Math.Round(CSng(tblValue.Rows(0)("SensorValue")), 1))
                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
              Now.ToString("yyyy/MM/dd HH:mm:ss"), "Debug", " metarQNH:" & Math.Round(CSng(tblValue.Rows(0)("SensorValue")), 1))

                Catch ex1 As Exception

                    Try

                        tblminmax = New DataTable
                        tblminmax = Choose_MinMax("Air Pressure")

                        ' Without a usable QNH sensor, QNH is computed from station pressure and
                        ' stHeight and rounded to two decimals. The Air Pressure monthly min and
                        ' max are used as its range.
                        mymetar.SetParameter(cMETAR.Parameters.QNH_pressure, Math.Round(QNH(CDbl(tblValueP.Rows(0)("SensorValue")), stHeight), 2), tblminmax.Rows(0)("MonthlySensormin"), tblminmax.Rows(0)("MonthlySensormax"))
                        WriteLogStandardReports("MetarQNH_Pressure1: " & Math.Round(QNH(CDbl(tblValueP.Rows(0)("SensorValue")), stHeight), 2) & " MonthlySensormax = " & tblminmax.Rows(0)("MonthlySensormax").ToString)

                        DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                           Now.ToString("yyyy/MM/dd HH:mm:ss"), "Debug", "MetarQNH calculated : " & Math.Round(QNH(CDbl(tblValueP.Rows(0)("SensorValue")), stHeight), 2) & " MonthlySensormax = " & tblminmax.Rows(0)("MonthlySensormax").ToString)
                    Catch ex2 As Exception
                        WriteLogStandardReports("MetarQNH_Pressure2: " & ex2.Message)
                        DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                     Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "MetarQNH calculated error:" & ex2.Message)
                        Try
                            ' Final QNH attempt with a narrower fixed 900–1200 range. A failure
                            ' leaves QNH unset.
                            mymetar.SetParameter(cMETAR.Parameters.QNH_pressure, Math.Round(QNH(CDbl(tblValueP.Rows(0)("SensorValue")), stHeight), 2), 900, 1200)

                        Catch ex5 As Exception

                        End Try


                    End Try
                End Try
                Try
                    ' A zero wind speed forces the direction to 0. This must come after both wind
                    ' groups are filled, or a later direction assignment would undo it.
                    If mymetar.WindSpeed_mps = 0 Then
                        mymetar.WindDirection = 0
                    End If
                Catch ex As Exception
                    WriteLogStandardReports("MetarWindSpeed_mps ,MetarWindDirection =0: " & ex.Message)
                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                     Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "MetarWindSpeed_mps ,MetarWindDirection =0: " & ex.Message)

                End Try

                Try

                    tblminmax = New DataTable
                    tblminmax = Choose_MinMax("Air Pressure")

                    ' The inch value is always derived from station pressure through QNH and
                    ' QNH_Inch, even when a QNH sensor supplied the hPa value. It is rounded to
                    ' two decimals and checked against the Air Pressure monthly limits.
                    mymetar.SetParameter(cMETAR.Parameters.QNH_pressure_Inch, Math.Round(QNH_Inch(QNH(CDbl(tblValueP.Rows(0)("SensorValue")), stHeight)), 2), tblminmax.Rows(0)("MonthlySensormin"), tblminmax.Rows(0)("MonthlySensormax"))

                Catch ex As Exception
                    WriteLogStandardReports("QNH_Pressure_Inch: " & ex.Message)
                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                    Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "QNH_Pressure_Inch: " & ex.Message)
                    Try
                        ' Fallback with a fixed 10–50 range. An error here is ignored.
                        mymetar.SetParameter(cMETAR.Parameters.QNH_pressure_Inch, Math.Round(QNH_Inch(QNH(CDbl(tblValueP.Rows(0)("SensorValue")), stHeight)), 2), 10, 50)

                        DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                       Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "metar qnh inch= " & Math.Round(QNH_Inch(QNH(CDbl(tblValueP.Rows(0)("SensorValue")), stHeight)), 2))
                    Catch ex6 As Exception

                    End Try

                End Try

                Try


                    ' Visibility is reported only if either alias exists. "Visibility" is tried
                    ' first, and "Previling Visibility" with its own limits is used only when the
                    ' first query returns no rows.
                    If DatabaseLayer.ISSensorExist("Visibility") Or DatabaseLayer.ISSensorExist("Previling Visibility") Then


                        tblminmax = New DataTable
                        tblminmax = Choose_MinMax("Visibility")

                        DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "Visibility")

                        If tblVal.Rows.Count = 0 Then
                            tblminmax = New DataTable
                            tblminmax = Choose_MinMax("Previling Visibility")

                            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tblVal, stWmocode, "Previling Visibility")

                            If tblVal.Rows.Count <> 0 Then

                                mymetar.SetParameter(cMETAR.Parameters.HorisontalVisibility, tblVal.Rows(0)("SensorValue"), tblminmax.Rows(0)("MonthlySensormin"), tblminmax.Rows(0)("MonthlySensormax"))
                            End If
                        Else

                            mymetar.SetParameter(cMETAR.Parameters.HorisontalVisibility, tblVal.Rows(0)("SensorValue"), tblminmax.Rows(0)("MonthlySensormin"), tblminmax.Rows(0)("MonthlySensormax"))
                        End If

                        ' When neither query returns a row, this read raises, and the catch below
                        ' logs a visibility error instead.
                        DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                  Now.ToString("yyyy/MM/dd HH:mm:ss"), "Debug", "metar visibility that read from sensor = " & tblVal.Rows(0)("SensorValue").ToString)
                        WriteLogStandardReports("metar visibility that read from sensor = " & tblVal.Rows(0)("SensorValue").ToString)
                    End If

                Catch ex As Exception
                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
           Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "metar visibility error =" & ex.Message)
                    WriteLogStandardReports("metar visibility error =" & ex.Message)
                End Try

                Try

                    ' A default ServerIcaocode is written before any bulletin header reads the
                    ' key, so the header never gets an empty code.
                    If CStr(GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode")) = "" Then
                        SetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode", "OIII")
                    End If
                    ' Turns everything set on mymetar so far into the report text. Groups whose
                    ' setting failed are simply not set at this point.
                    Dim _result As String = mymetar.GenerateReport(0)
                    WriteLogStandardReports("_result" & _result)

                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
              Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "Metar Code:" & _result)


                    ' The minute is taken from the run's start time, so a run that began at :29
                    ' and reaches this line at :30 still takes the half-hour branch.
                    If date_ca.Minute = 28 Or date_ca.Minute = 29 Then
                        Dim chbxMetarHalfAutomatic As String = GetRegKey("Software\Lordabex\AWS\Config", "chbxMetarHalfAutomatic")
                        If MetShouldBeGen(Now.AddHours(1).Hour, chbxMetarHalfAutomatic) Then
                            ' Half-hour bulletin layout: "ZCZC n", a header line of SAIR42, the
                            ' ICAO code and DDHH30, the report ending in "=", and then "NNNN".
                            ' Example: day 7 at hour 14 gives the time group 071430.
                            Dim code As String = "ZCZC " & GetZCZCNumber() & vbNewLine & "SAIR42 " & CStr(GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode")) & " " & Format(DateAndTime.Now.Date.Day, "00") & Format(Date.Now.Hour, "00") & "30" & vbNewLine & _result & "=" & vbNewLine & "NNNN"

                            Try
                                DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, CStr(stWmocode))
                                ' The StationID column is read as text and assigned to an Integer,
                                ' so a non-numeric value throws into the catch below. An empty
                                ' station lookup does the same.
                                Dim StationID As Integer = tblSensors_Main_Refff.Rows(0).Item("StationID").ToString
                                ' The half-hour report is keyed on the current hour with minutes
                                ' 00. For example, a run at 14:29 stores under ...1400 with type
                                ' METARHALFHOUR.
                                DatabaseLayer.usp_tblReports_Insert_Automatic(CStr(stWmocode), Format(Now, "yyyyMMddHH00"), "METARHALFHOUR", StationID, code, _
                                Date.Now, True, False, "System", True, "NO Error")
                                DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                              Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "Metar Half hour saved")

                                WriteLogStandardReports("متار نیم ساعته ذخیره شد" & stWmocode & Format(Now, "yyyyMMddHH00"))

                            Catch ex6 As Exception
                                WriteLogStandardReports("metarhalf: " & ex6.Message)
                            End Try
                        End If

                        ' The registry value is used directly as a Boolean. An empty or
                        ' non-Boolean value throws into the outer "metar auto" catch, and the run
                        ' stores nothing more.
                        If GetRegKey("Software\Lordabex\AWS\Config", "chbxBufferMetarHalfAutomatic") Then
                            Dim mybufer As New MDL_BUFR_CODES.CLS_METAR_BUFR(MDL_BUFR_CODES.CLS_BUFR_CODEC.BUFR_Edition.Edition_4)
                            Dim usrname As String
                            ' An empty UserName is replaced by a single space before the BUFR
                            ' insert.
                            If CStr(GetRegKey("Software\Lordabex\AWS\Config", "UserName")) = "" Then
                                usrname = " "
                            Else
                                usrname = GetRegKey("Software\Lordabex\AWS\Config", "UserName")
                            End If
                            Try

                                Try
                                    Dim datetimen As String = Format(Now, "yyyyMMddHH00")

                                    DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, CStr(stWmocode))
                                    Dim StationID As Integer = tblSensors_Main_Refff.Rows(0).Item("StationID").ToString

                                    ' The BUFR record is built by ToFullReport from stIKoCode and
                                    ' stored under the same hour key as the text report, with type
                                    ' METARHALFHOUR_BUFR.
                                    DatabaseLayer.usp_tblReports_Insert_Bufr_Automatic(CStr(stWmocode), datetimen, "METARHALFHOUR_BUFR", StationID, mybufer.ToFullReport(stIKoCode, False, 1), Date.Now, True, False, usrname, False, "NO Error")

                                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                        Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "Metar Half hour Bufer saved")
                                    WriteLogStandardReports("بافر متارنیم ساعته ذخیره شد")
                                Catch ex As Exception
                                    WriteLogStandardReports(" buffer metarHalf: " & ex.Message)
                                End Try

                            Catch ex As Exception

                            End Try

                        End If
                    Else
                        Try
                            Dim code As String
                            Dim chbxMetarAutomatic As String = GetRegKey("Software\Lordabex\AWS\Config", "chbxMetarAutomatic")
                            ' The hourly path is gated the same way as the half-hour one, but
                            ' through the chbxMetarAutomatic flag.
                            If MetShouldBeGen(Now.AddHours(1).Hour, chbxMetarAutomatic) Then

                                ' mymetar.Hour holds the current hour, so at hour 23 the header
                                ' names the next day at 0000. Example: a run at 23:50 on the 31st
                                ' gives the time group 010000, because AddDays(1).Day rolls over
                                ' to 1.
                                If mymetar.Hour = 23 Then
                                    code = "ZCZC " & GetZCZCNumber() & vbNewLine & "SAIR42 " & CStr(GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode")) & " " & Format(DateAndTime.Now.Date.AddDays(1).Day, "00") & "0000" & vbNewLine & _result & "=" & vbNewLine & "NNNN"

                                Else
                                    WriteLogStandardReports("step2: ")
                                    ' For hours 0–22 the header uses the current day and the next
                                    ' hour. Example: day 7 at 14:50 gives 071500.
                                    code = "ZCZC " & GetZCZCNumber() & vbNewLine & "SAIR42 " & CStr(GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode")) & " " & Format(DateAndTime.Now.Date.Day, "00") & Format(Date.Now.Hour + 1, "00") & "00" & vbNewLine & _result & "=" & vbNewLine & "NNNN"

                                End If

                                Try


                                    DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, CStr(stWmocode))
                                    Dim StationID As Integer = tblSensors_Main_Refff.Rows(0).Item("StationID").ToString
                                    Try
                                        WriteLogStandardReports("metar code= " & code)
                                        WriteLogStandardReports("metar id= " & StationID)
                                    Catch ex As Exception

                                    End Try
                                    ' The hourly report is keyed on the next hour. A run at 14:50
                                    ' stores under ...1500 with type METAR, which matches the
                                    ' header time.
                                    DatabaseLayer.usp_tblReports_Insert_Automatic(CStr(stWmocode), Format(Now.AddHours(1), "yyyyMMddHH00"), "METAR", StationID, code, _
                                                             Date.Now, True, False, "System", True, "NO Error")
                                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                              Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "Metar saved")

                                    WriteLogStandardReports("متار ذخیره شد" & stWmocode & "," & Format(Now.AddHours(1), "yyyyMMddHH00"))
                                    ' LastCreationReportTimeMETAR is updated only after the insert
                                    ' succeeds, to the next hour in yyyyMMddHH form.
                                    SetRegKey("Software\Lordabex\AWS\Config", "LastCreationReportTimeMETAR", Format(Now.AddHours(1), "yyyyMMddHH"))

                                Catch ex6 As Exception
                                    WriteLogStandardReports("metar: " & ex6.Message)
                                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                             Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "metar saving error: " & ex6.Message)
                                End Try

                                ' The optional hourly BUFR record uses the same registry flag
                                ' pattern, username default and next-hour key, with type
                                ' METAR_BUFR.
                                If GetRegKey("Software\Lordabex\AWS\Config", "chbxBufferMetarAutomatic") Then
                                    Dim mybufer As New MDL_BUFR_CODES.CLS_METAR_BUFR(MDL_BUFR_CODES.CLS_BUFR_CODEC.BUFR_Edition.Edition_4)
                                    Dim usrname As String
                                    If CStr(GetRegKey("Software\Lordabex\AWS\Config", "UserName")) = "" Then
                                        usrname = " "
                                    Else
                                        usrname = GetRegKey("Software\Lordabex\AWS\Config", "UserName")
                                    End If
                                    Try
                                        DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, CStr(stWmocode))
                                        Dim StationID As Integer = tblSensors_Main_Refff.Rows(0).Item("StationID").ToString


                                        WriteLogStandardReports(" buffer stWmocode: " & stWmocode)
                                        WriteLogStandardReports(" buffer Format(Now, yyyyMMddHH00: " & Format(Now.AddHours(1), "yyyyMMddHH00"))
                                        WriteLogStandardReports(" buffer id: " & StationID)
                                        WriteLogStandardReports(" buffer username: " & usrname)

                                        DatabaseLayer.usp_tblReports_Insert_Bufr_Automatic(CStr(stWmocode), Format(Now.AddHours(1), "yyyyMMddHH00"), "METAR_BUFR", StationID, mybufer.ToFullReport(stIKoCode, False, 1), Date.Now, True, False, usrname, False, "NO Error")
                                        DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
                              Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "Metar bufr saved")
                                        WriteLogStandardReports("بافر متار ذخیره شد")
                                    Catch ex As Exception
                                        WriteLogStandardReports(" buffer metar: " & ex.Message)
                                    End Try

                                End If
                            End If
                        Catch ex As Exception
                            WriteLogStandardReports("metar err4: " & ex.Message)
                        End Try
                    End If

                Catch ex As Exception
                    WriteLogStandardReports("metar auto: " & ex.Message)
                End Try

            Else
                ' Stale data: no METAR is built or stored this cycle, and only an info log entry
                ' is written.
                WriteLogStandardReports("date time is not update")
                DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
           Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "date time is not update for creating metar")
            End If
        Catch ex1 As Exception
            ' Catches anything not handled inside, such as an empty sensor table at the freshness
            ' check. The text log adds Err_num to show how far the run got.
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
    Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "metar 2" & ex1.Message)
            WriteLogStandardReports("metar2: " & ex1.Message & "errnum=" & Err_num)
        End Try

        ' The end marker is written on every path, including stale data and outer failures,
        ' because it sits after the outer Try.
        WriteLogStandardReports("*******************Metar end************************")

        DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", _
            Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "*******************Metar end************************")
    End Sub 'Metar_Create

End Class
