' Builds and stores a MINMAX report for the configured station when its sensor data is fresh. It
' fills a clsMinMax object from database queries and registry values, then saves the text that
' object generates. Which values get filled depends on the current hour: hours 4 to 6 gather
' temperature, humidity and peak wind, hours 11 to 13 gather midday temperature, and other hours
' fill none of them. Each source sits in its own Try, so a failed query only leaves its own fields
' unset. The report is keyed to the next whole hour, and the registry's last-creation stamp is
' written only after the insert succeeds.
Partial Public Class AWS_StandardReportService
    Inherits System.ServiceProcess.ServiceBase


#Region "'Generate MINMAX '"

    Public Sub MinMax()
        ' Peak wind speed and direction from the FRC and sampling sources start at 0, so a failed
        ' or empty wind query makes that source compare as zero.
        Dim wdfrc As Double, wdsampling As Double, wsfrc As Double, wssampling As Double
        Dim dtin = New DataTable
        Try
            ' Fills dtin with the station's known sensors; only the first row's update time is
            ' used below.
            Call DatabaseLayer.GetKnownSensors_Of_Station(dtin, stWmocode)

            Dim __Now = Date.Now
            ' Nothing is built unless the first known sensor updated in the last 10 minutes. An
            ' empty sensor table makes Rows(0) throw, and the outer Catch logs it, so no
            ' report is stored and the last-creation time stays as it was.
            If CDate(dtin.Rows(0)("LastValueUpdatedDateTime")) >= __Now.AddMinutes(-10) Then

                Call DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "start to create minmax ...")

                Dim MINMAX = New clsMinMax
                Try
                    MINMAX.DAY = Now.Day
                    ' The report hour is the next hour, matching the time key used when the report
                    ' is stored.
                    MINMAX.Hour = Now.Hour + 1
                    MINMAX.StationCode = stWmocode

                    ' A failure reading the registry is swallowed and leaves ServerICAOCode unset;
                    ' the report is still generated and saved.
                    MINMAX.ServerICAOCode = GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode")
                Catch ex As Exception
                End Try


                ' Only these two hour bands fill measured values; at any other hour the report is
                ' still generated and stored with whatever clsMinMax holds by default.
                If (Now.Hour = 4) Or (Now.Hour = 5) Or (Now.Hour = 6) Then
                    'TEMPERATURE
                    Try
                        ' The temperature range runs from 06:00 the previous day to now. tblFRC is
                        ' a shared table refilled by each query, and if several rows are
                        ' Temperature, the last one wins.
                        DatabaseLayer.tblFRC_DateTime_TextBoxs(tblFRC, stWmocode, Format(Now.AddDays(-1), ("yyyy/MM/dd") & "  06:00:00"), Format(Date.Now, "yyyy/MM/dd  HH:mm:ss"))
                        For ii = 0 To tblFRC.Rows.Count - 1
                            If tblFRC.Rows(ii).Item("SensorTypeName") = "Temperature" Then
                                MINMAX.TempMax12 = Math.Round(tblFRC.Rows(ii).Item("maxval"), 1)
                                MINMAX.TempMin12 = Math.Round(tblFRC.Rows(ii).Item("minval"), 1)

                                DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "temp maxval at 5 = " & Math.Round(tblFRC.Rows(ii).Item("maxval"), 1) & "temp minval at 5 = " & Math.Round(tblFRC.Rows(ii).Item("minval"), 1))
                            End If
                        Next

                    Catch ex As Exception
                        WriteLogStandardReports("minmax temperature: " & ex.Message)
                    End Try
                    'Humidity
                    Try
                        ' Humidity uses a rolling 23-hour window ending now, and unlike
                        ' temperature its values are stored unrounded.
                        DatabaseLayer.tblFRC_DateTime_TextBoxs(tblFRC, stWmocode, Format(Now.AddHours(-23), "yyyy/MM/dd  HH:mm:ss"), Format(Date.Now, "yyyy/MM/dd  HH:mm:ss"))
                        For ii = 0 To tblFRC.Rows.Count - 1
                            If tblFRC.Rows(ii).Item("SensorTypeName") = "Humidity" Then
                                MINMAX.HumidityMax24 = tblFRC.Rows(ii).Item("maxval")
                                MINMAX.HumidityMin24 = tblFRC.Rows(ii).Item("minval")

                                DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "Humidity maxval at 5 = " & tblFRC.Rows(ii).Item("maxval") & "Humidity minval at 5 = " & tblFRC.Rows(ii).Item("minval"))
                            End If
                        Next
                    Catch ex As Exception
                        WriteLogStandardReports("minmax humidity: " & ex.Message)
                    End Try
                    Dim tblwindFrc = New DataTable
                    Dim tblwindsampling = New DataTable
                    Try
                        ' Both wind tables are queried for today's date. Rows are told apart by
                        ' SensorAliasName, only speed and direction rows are read, and the last
                        ' matching row of each kind wins.
                        DatabaseLayer.usp_tblFRC_WindSpeedMax_mimmax(tblwindFrc, stWmocode, Format(Date.Now, "yyyy/MM/dd"))
                        For i = 0 To tblwindFrc.Rows.Count - 1
                            If tblwindFrc.Rows(i)("SensorAliasName") = "Wind Speed" Then
                                wsfrc = CDbl(tblwindFrc.Rows(i)("Value"))
                            ElseIf tblwindFrc.Rows(i)("SensorAliasName") = "Wind Direction" Then
                                wdfrc = CDbl(tblwindFrc.Rows(i)("Value"))
                            End If
                            WriteLogStandardReports("wsfrc minmax" & wsfrc & "wdfrc minmax" & wdfrc)
                        Next
                    Catch ex As Exception
                        WriteLogStandardReports("tblwindFrc" & ex.Message)
                    End Try
                    Try

                        DatabaseLayer.usp_tblSampling_WindSpeedMax_minmax(tblwindsampling, stWmocode, Format(Date.Now, "yyyy/MM/dd"))
                        For i = 0 To tblwindsampling.Rows.Count - 1
                            If tblwindsampling.Rows(i)("SensorAliasName") = "Wind Speed" Then
                                wssampling = CDbl(tblwindsampling.Rows(i)("Value"))
                            ElseIf tblwindsampling.Rows(i)("SensorAliasName") = "Wind Direction" Then
                                wdsampling = CDbl(tblwindsampling.Rows(i)("Value"))
                            End If
                            WriteLogStandardReports("wssampling minmax" & wssampling & "wdsampling minmax" & wdsampling)
                        Next
                    Catch ex As Exception
                        WriteLogStandardReports("tblwindsampling" & ex.Message)
                    End Try

                    Try
                        ' The larger peak speed wins, ties go to the FRC source, and its paired
                        ' direction is taken with it. Example: wsfrc 12.4, wssampling 11 and wdfrc
                        ' 247 give maxws24 12 and maxwd24 Round(24.7)*10 = 250. Math.Round rounds
                        ' halves to even, so a direction of 245 becomes 240.
                        If (wsfrc >= wssampling) Then
                            MINMAX.maxws24 = Math.Round(wsfrc)
                            MINMAX.maxwd24 = Math.Round(wdfrc / 10) * 10
                        Else
                            MINMAX.maxws24 = Math.Round(wssampling)
                            MINMAX.maxwd24 = Math.Round(wdsampling / 10) * 10
                        End If
                        WriteLogStandardReports("wsfrc " & wsfrc & "wssampling " & wssampling)
                    Catch ex As Exception
                        WriteLogStandardReports("wsfrc >= wssampling" & ex.Message)
                    End Try
                    Try
                        ' Calm wind reports direction 0.
                        If (MINMAX.maxws24 = "0") Then
                            MINMAX.maxwd24 = "0"
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        ' A nonzero speed whose direction rounded to 0 (for example 3 degrees) is
                        ' reported as 360, so a direction of 0 only ever means calm.
                        If (MINMAX.maxws24 <> "0") And (MINMAX.maxwd24 = "0") Then
                            MINMAX.maxwd24 = "360"
                        End If
                    Catch ex As Exception

                    End Try

                    WriteLogStandardReports("wsfrc2 " & wsfrc & "wssampling2 " & wssampling)
                ElseIf (Now.Hour = 11) Or (Now.Hour = 12) Or (Now.Hour = 13) Then
                    Try
                        ' The rbSonati registry flag switches the midday source. When it is the
                        ' string True, only the minimum comes from the daily table, rounded to two
                        ' places, and TempMax12 is left unset. Otherwise both values come from
                        ' tblFRC over the last 12 hours.
                        If (GetRegKey("Software\Lordabex\AWS\Config", "rbSonati") = "True") Then
                            Dim tbltemp = New DataTable
                            DatabaseLayer.usp_tblDaily_selectall(tbltemp, stWmocode, Format(Now, "yyyy/MM/dd HH:mm:ss"))
                            ' An empty daily table throws on Rows(0); the enclosing Catch swallows
                            ' that and TempMin12 stays unset.
                            If tbltemp.Rows(0)("AirTemperatureMin") <> "" Then
                                MINMAX.TempMin12 = Math.Round(tbltemp.Rows(0)("AirTemperatureMin"), 2)
                            End If
                        Else
                            'TEMPERATURE
                            Try
                                DatabaseLayer.tblFRC_DateTime_TextBoxs(tblFRC, stWmocode, Format(Date.Now.AddHours(-12), "yyyy/MM/dd  HH:mm:ss"), Format(Date.Now, "yyyy/MM/dd  HH:mm:ss"))
                                For ii = 0 To tblFRC.Rows.Count - 1
                                    If tblFRC.Rows(ii).Item("SensorTypeName") = "Temperature" Then
                                        MINMAX.TempMax12 = Math.Round(tblFRC.Rows(ii).Item("maxval"), 1)
                                        MINMAX.TempMin12 = Math.Round(tblFRC.Rows(ii).Item("minval"), 1)

                                        DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "Humidity maxval at 12 = " & tblFRC.Rows(ii).Item("maxval") & "Humidity minval at 12 = " & tblFRC.Rows(ii).Item("minval"))

                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                        End If
                    Catch ex As Exception

                    End Try
                End If


                Dim Mmax As String
                ' Generate_MinMax turns the filled fields into the report text; it runs even when
                ' earlier queries failed.
                Mmax = MINMAX.Generate_MinMax()
                Try
                    DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, stWmocode)
                    ' The station ID comes from the first row returned for the WMO code; if no row
                    ' comes back this throws and the report is not saved.
                    Dim StationId As Integer = tblSensors_Main_Refff.Rows(0)("StationID").ToString
                    WriteLogStandardReports("Format(Now.AddHours(+1), yyyyMMddHH00)" & Format(Now.AddHours(+1), "yyyyMMddHH00"))
                    ' The time key is the next hour with minutes 00, so at 05:20 it ends in 0600;
                    ' the report is stored under type MINMAX.
                    DatabaseLayer.usp_tblReports_Insert_Automatic(stWmocode, Format(Now.AddHours(+1), "yyyyMMddHH00"), "MINMAX", StationId, Mmax, Date.Now, 1, 0, "System", 1, "NO Error")
                    DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", " MINMAX saved ")
                    WriteLogStandardReports("مینیمم ماکزیمم ذخیره شد")
                    ' The registry stamp uses the same next hour without minutes and is written
                    ' only after the insert and log calls succeed, so a failed insert leaves it
                    ' unchanged.
                    SetRegKey("Software\Lordabex\AWS\Config", "LastCreationReportTimeMINMAX", Format(Now.AddHours(+1), "yyyyMMddHH"))
                Catch ex As Exception
                    WriteLogStandardReports("minmax: " & ex.Message)
                End Try
            End If
        Catch ex As Exception
            WriteLogStandardReports("minmax run: " & ex.Message)
        End Try

    End Sub

#End Region

End Class
