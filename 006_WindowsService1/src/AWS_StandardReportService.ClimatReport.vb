' Builds the monthly CLIMAT report for the month before the current one from the station's daily
' and sampling tables and stores it as text, optionally with a BUFR copy. The climat routine fills
' a clsCLIMAT object section by section: Section0 holds the period and station code, Section1
' monthly means, sums and missing-day counts, Section3 threshold day counts and Section4 extremes
' with the day they occurred. Each value is queried and assigned inside its own Try block, so a
' failed query or a null column affects only that field and the run goes on. Class-level
' DataTables (tblss, tbls, tblMoreDay, tblcount) are refilled by each DatabaseLayer call and read
' right after it, so each read depends on the query just before it. Once averages backed by too
' many missing days are blanked, Generate_CLIMAT turns the object into text, and only non-empty
' text is inserted into the reports table.
Imports System.ServiceProcess
Imports System.Windows.Forms


Partial Public Class AWS_StandardReportService
    Inherits System.ServiceProcess.ServiceBase

    ''' <summary>
    ''' Takes no parameters: each query gets the month from Date.Now.AddMonths(-1) and the station
    ''' from stWmocode, and _YEarGREGORIAN, set below, supplies the year to every query.
    ''' </summary>
    Sub climat()

        Dim climatReport As New clsCLIMAT
        Dim _YEarGREGORIAN As String
        Try

            Dim nowyear As Date = Now
            ' Only the year depends on the January case, because last month is always used and in
            ' January that month belongs to the previous year. Run in January, Month_2Digit is
            ' "12" and the year is one less than now; run in March, the month is "02" and the year
            ' is the current one.
            If nowyear.Month = 1 Then
                climatReport.Section0.Month_2Digit = Format(Date.Now.AddMonths(-1).Month, "00")
                climatReport.Section0.Year_4Digit = Format(Date.Now.AddYears(-1).Year, "0000")
                _YEarGREGORIAN = Format(Date.Now.AddYears(-1).Year, "0000")

            Else
                climatReport.Section0.Month_2Digit = Format(Date.Now.AddMonths(-1).Month, "00")
                climatReport.Section0.Year_4Digit = Format(Date.Now.Year, "0000")
                _YEarGREGORIAN = Format(Date.Now.Year, "0000")
            End If
            ' A failure here abandons the whole report with no log entry, because the inner catch
            ' exits the routine before the outer catch can see the error.
            Try
                climatReport.Section0.WMOCode = stWmocode
            Catch ex As Exception
                Exit Sub
            End Try

        Catch ex As Exception
            ' The same message goes to the service's text log and to the database log table, with
            ' the current time formatted as the log timestamp.
            WriteLogStandardReports("بخش 0" & ex.Message)
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "بخش 0" & ex.Message)

        End Try
        Dim BeginDateMilady1 As Date = Date.Now.AddMonths(-1)
        Dim EndDateMilady1 As Date = Date.Now
        Dim MinDay As Boolean = False
        Dim ombaizasha As Boolean = False

        Try


            ' One call fills tblss with the month's aggregates, and every Section1 mean and
            ' Section4 extreme below is read from row 0 of it. If tblss ends up with no row or a
            ' column is DBNull, Math.Round throws and that field is set to an empty string
            ' instead.
            DatabaseLayer.usp_tblDaily_AVG_Climat(tblss, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN)
            climatReport.Section1.QFF_Monthly_Average = Math.Round(tblss.Rows(0)("avgqff"), 2)
        Catch ex As Exception
            climatReport.Section1.QFF_Monthly_Average = ""

        End Try
        Try

            ' No new query runs here; the QFE mean comes from the avgairpressure column of the row
            ' loaded above.
            climatReport.Section1.QFE_Monthly_Average = Math.Round(tblss.Rows(0)("avgairpressure"), 2)
        Catch ex As Exception
            climatReport.Section1.QFE_Monthly_Average = ""

        End Try

        Try
            climatReport.Section1.AirTemp_Monthly_Average = Math.Round(tblss.Rows(0)("avgairtemperature"), 2)
        Catch ex As Exception
            climatReport.Section1.AirTemp_Monthly_Average = ""

        End Try

        Try
            ' This two-decimal monthly sunshine sum is also the numerator for SunShinePercent
            ' further down, and it is blanked again later if too many sunshine days are missing.
            climatReport.Section1.SunShine = Math.Round(tblss.Rows(0)("sumsunshine"), 2)
        Catch ex As Exception
            climatReport.Section1.SunShine = ""

        End Try
        Try
            climatReport.Section1.AirTemp_Max_Monthly_Average = Math.Round(tblss.Rows(0)("tempmaxavg"), 2)
        Catch ex As Exception
            climatReport.Section1.AirTemp_Max_Monthly_Average = ""

        End Try
        Try
            climatReport.Section1.AirTemp_Min_Monthly_Average = Math.Round(tblss.Rows(0)("tempminavg"), 2)
        Catch ex As Exception
            climatReport.Section1.AirTemp_Min_Monthly_Average = ""

        End Try
        Try
            climatReport.Section1.Evaporation_Pressure_Monthly_Average = Math.Round(tblss.Rows(0)("avgVaper"), 2)
        Catch ex As Exception
            climatReport.Section1.Evaporation_Pressure_Monthly_Average = ""

        End Try
        Try
            climatReport.Section1.Rain_Amount_Monthly_Sum = Math.Round(tblss.Rows(0)("rainsum"), 2)
        Catch ex As Exception
            climatReport.Section1.Rain_Amount_Monthly_Sum = ""

        End Try
        Try
            ' All three later sections are flagged for inclusion before any of their values are
            ' set.
            climatReport.Section2.Section2_Insert = True
            climatReport.Section3.Section3_Insert = True
            climatReport.Section4.Section4_Insert = True
        Catch ex As Exception
            WriteLogStandardReports("Generate" & ex.Message)
        End Try

        Try

            ' Section4 average extremes are rounded to one decimal, unlike the two-decimal
            ' Section1 means, and the rounded value is written to the text log.
            climatReport.Section4.Max_Of_Avg_Temp_in_Month = Math.Round(tblss.Rows(0)("maxavgairtemperature"), 1)
            WriteLogStandardReports("Max_Of_Avg_Temp_in_Month=" & Math.Round(tblss.Rows(0)("maxavgairtemperature"), 1))

        Catch ex As Exception
            climatReport.Section4.Max_Of_Avg_Temp_in_Month = ""
        End Try

        Try
            ' Fetches the day count the procedure returns for the AirTemperatureAvg column at the
            ' unrounded monthly maximum, in AirTemperatureAvgCount, so the next block can tell
            ' whether that extreme occurred on more than one day.
            DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblMoreDay, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, "AirTemperatureAvg", tblss.Rows(0)("maxavgairtemperature"))
            WriteLogStandardReports("GettblDaily_AVG_Climat_MoreDay.AirTemperatureAvgCount=" & tblMoreDay.Rows(0)("AirTemperatureAvgCount").ToString)
        Catch ex As Exception
        End Try

        Try

            ' The count arrives as text and is compared to 1 through late binding, so "2" > 1 is
            ' True. With more than one day, 50 is added to the day of month in row 0 of the
            ' lookup: day "07" becomes 57, while a single occurrence stays "07". If tblMoreDay has
            ' no row, the outer catch leaves the day field as it was.
            If tblMoreDay.Rows(0)("AirTemperatureAvgCount").ToString > 1 Then

                Try
                    ' Both branches make the same lookup; they differ only in the +50 marker.
                    DatabaseLayer.usp_tblDaily_GetMaxAvgTempDay(tbls, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, tblss.Rows(0)("maxavgairtemperature"))

                    climatReport.Section4.Day_Of_Max_Avg_Temp = Format(tbls.Rows(0)("DateTimeMilady"), "dd") + 50
                    WriteLogStandardReports("Day_Of_Max_Avg_Temp1" & Format(tbls.Rows(0)("DateTimeMilady"), "dd"))
                Catch ex As Exception
                    climatReport.Section4.Day_Of_Max_Avg_Temp = ""
                    WriteLogStandardReports("Day_Of_Max_Avg_Temp1" & ex.Message)
                End Try
            Else
                Try
                    DatabaseLayer.usp_tblDaily_GetMaxAvgTempDay(tbls, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, tblss.Rows(0)("maxavgairtemperature"))

                    climatReport.Section4.Day_Of_Max_Avg_Temp = Format(tbls.Rows(0)("DateTimeMilady"), "dd")
                    WriteLogStandardReports("Day_Of_Max_Avg_Temp2" & Format(tbls.Rows(0)("DateTimeMilady"), "dd"))
                Catch ex As Exception
                    climatReport.Section4.Day_Of_Max_Avg_Temp = ""
                    WriteLogStandardReports("Day_Of_Max_Avg_Temp2" & ex.Message)
                End Try
            End If
        Catch ex As Exception
        End Try
        Try

            ' The lowest daily average is taken from the same tblss row and rounded to one decimal
            ' like its maximum counterpart.
            climatReport.Section4.Min_Of_Avg_Temp_in_Month = Math.Round(tblss.Rows(0)("minavgairtemperature"), 1)

        Catch ex As Exception
            climatReport.Section4.Min_Of_Avg_Temp_in_Month = ""

        End Try

        Try
            ' The database layer logs a failed query and returns without throwing, so the
            ' maximum's count is cleared first and cannot decide the minimum's marker.
            If tblMoreDay IsNot Nothing Then tblMoreDay.Clear()
            ' If this call throws, the day is blanked here, and because tblMoreDay was cleared
            ' just before, the check below finds no row and the day stays blank.
            DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblMoreDay, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, "AirTemperatureAvg", tblss.Rows(0)("minavgairtemperature"))
        Catch ex As Exception
            climatReport.Section4.Day_Of_Min_Avg_Temp = ""
        End Try
        Try
            ' Same rule as for the maximum: a count above 1 adds 50 to the day number found by the
            ' minimum lookup.
            If tblMoreDay.Rows(0)("AirTemperatureAvgCount").ToString > 1 Then

                Try
                    DatabaseLayer.usp_tblDaily_GetMinAvgTempDay(tbls, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, tblss.Rows(0)("minavgairtemperature"))

                    climatReport.Section4.Day_Of_Min_Avg_Temp = Format(tbls.Rows(0)("DateTimeMilady"), "dd") + 50
                Catch ex As Exception
                    climatReport.Section4.Day_Of_Min_Avg_Temp = ""

                End Try
            Else
                Try
                    DatabaseLayer.usp_tblDaily_GetMinAvgTempDay(tbls, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, tblss.Rows(0)("minavgairtemperature"))

                    climatReport.Section4.Day_Of_Min_Avg_Temp = Format(tbls.Rows(0)("DateTimeMilady"), "dd")
                Catch ex As Exception
                    climatReport.Section4.Day_Of_Min_Avg_Temp = ""

                End Try
            End If
        Catch ex As Exception
        End Try

        Try

            ' The largest daily rainfall of the month, rounded to two decimals, is also the value
            ' whose day is looked up below.
            climatReport.Section4.Max_Daily_Precipitation_in_Month = Math.Round(tblss.Rows(0)("maxRainSum"), 2)

        Catch ex As Exception
            climatReport.Section4.Max_Daily_Precipitation_in_Month = ""

        End Try
        Try
            ' The count for the RainSum column at the monthly maximum comes back in RainCount,
            ' which the day block further down reads.
            DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblMoreDay, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, "RainSum", tblss.Rows(0)("maxRainSum"))
        Catch ex As Exception
        End Try
        Try
            ' Threshold value 1 is passed; rainyCount from the first row becomes the number of
            ' rainy days, and an empty result is reported as "0" rather than as a missing value.
            DatabaseLayer.GettblDaily_GetRainDaysBYValue(tbls, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, 1)

            If tbls.Rows.Count <> 0 Then
                climatReport.Section1.Rainy_Days_Number = tbls.Rows(0)("rainyCount")
            Else
                climatReport.Section1.Rainy_Days_Number = "0"
            End If
        Catch ex As Exception
            climatReport.Section1.Rainy_Days_Number = ""

        End Try
        Try
            ' More than one day with the maximum rainfall adds 50 to the reported day, as for the
            ' temperature extremes.
            If tblMoreDay.Rows(0)("RainCount").ToString > 1 Then

                Try
                    DatabaseLayer.usp_tblDaily_GetMaxRainDay(tbls, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, tblss.Rows(0)("maxRainSum"))

                    climatReport.Section4.Day_Of_Max_Precipitation = Format(tbls.Rows(0)("DateTimeMilady"), "dd") + 50
                Catch ex As Exception
                    climatReport.Section4.Day_Of_Max_Precipitation = ""

                End Try
            Else
                Try
                    DatabaseLayer.usp_tblDaily_GetMaxRainDay(tbls, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, tblss.Rows(0)("maxRainSum"))

                    climatReport.Section4.Day_Of_Max_Precipitation = Format(tbls.Rows(0)("DateTimeMilady"), "dd")
                Catch ex As Exception
                    climatReport.Section4.Day_Of_Max_Precipitation = ""

                End Try
            End If
        Catch ex As Exception
        End Try
        Try

            ' The highest gust, from the maxwsmax column, is rounded to two decimals and is the
            ' value counted and located below.
            climatReport.Section4.Max_Gusty_in_Month = Math.Round(tblss.Rows(0)("maxwsmax"), 2)

        Catch ex As Exception
            climatReport.Section4.Max_Gusty_in_Month = ""

        End Try
        Try
            DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblMoreDay, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, "wsmax", tblss.Rows(0)("maxwsmax"))

        Catch ex As Exception
        End Try
        Try
            ' The gust count is read from wsmaxCount; a count above 1 adds 50 to the day of the
            ' gust.
            If tblMoreDay.Rows(0)("wsmaxCount").ToString > 1 Then

                Try
                    DatabaseLayer.usp_tblDaily_GetMaxMaxWSDay(tbls, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, tblss.Rows(0)("maxwsmax"))

                    climatReport.Section4.Day_Of_Max_Gusty = Format(tbls.Rows(0)("DateTimeMilady"), "dd") + 50
                Catch ex As Exception
                    climatReport.Section4.Day_Of_Max_Gusty = ""

                End Try
            Else
                Try
                    DatabaseLayer.usp_tblDaily_GetMaxMaxWSDay(tbls, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, tblss.Rows(0)("maxwsmax"))

                    climatReport.Section4.Day_Of_Max_Gusty = Format(tbls.Rows(0)("DateTimeMilady"), "dd")
                Catch ex As Exception
                    climatReport.Section4.Day_Of_Max_Gusty = ""

                End Try
            End If
        Catch ex As Exception
        End Try


        Try
            ' The absolute monthly maximum temperature keeps two decimals, unlike the one-decimal
            ' average extremes.
            climatReport.Section4.Max_Of_Temp_in_Month = Math.Round(tblss.Rows(0)("tempmaxmax"), 2)

        Catch ex As Exception
            climatReport.Section4.Max_Of_Temp_in_Month = ""

        End Try
        Try
            DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblMoreDay, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, "AirTemperatureMax", tblss.Rows(0)("tempmaxmax"))

        Catch ex As Exception
        End Try
        Try
            ' The count column for maximum temperature is spelled AirTemperatureMaxcont, and the
            ' same spelling is read by the threshold counts further down.
            If tblMoreDay.Rows(0)("AirTemperatureMaxcont").ToString > 1 Then
                Try
                    DatabaseLayer.usp_tblDaily_GetMaxMaxTempDay(tbls, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, tblss.Rows(0)("tempmaxmax"))

                    climatReport.Section4.Day_Of_Max_Temp = Format(tbls.Rows(0)("DateTimeMilady"), "dd") + 50
                Catch ex As Exception
                    climatReport.Section4.Day_Of_Max_Temp = ""

                End Try
            Else

                Try
                    DatabaseLayer.usp_tblDaily_GetMaxMaxTempDay(tbls, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, tblss.Rows(0)("tempmaxmax"))

                    climatReport.Section4.Day_Of_Max_Temp = Format(tbls.Rows(0)("DateTimeMilady"), "dd")
                Catch ex As Exception
                    climatReport.Section4.Day_Of_Max_Temp = ""

                End Try
            End If
        Catch ex As Exception
        End Try
        Try

            ' The absolute minimum temperature keeps two decimals and is the value counted and
            ' located below.
            climatReport.Section4.Min_Of_Temp_in_Month = Math.Round(tblss.Rows(0)("tempminmin"), 2)

        Catch ex As Exception
            climatReport.Section4.Min_Of_Temp_in_Month = ""

        End Try

        Try
            DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblMoreDay, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, "AirTemperatureMin", tblss.Rows(0)("tempminmin"))

        Catch ex As Exception
        End Try
        Try
            ' This block reads the column AirTemperatureMincount; above 1, the day of the minimum
            ' gets the +50 marker.
            If tblMoreDay.Rows(0)("AirTemperatureMincount").ToString > 1 Then

                Try
                    DatabaseLayer.usp_tblDaily_GetMinMinTempDay(tbls, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, tblss.Rows(0)("tempminmin"))

                    climatReport.Section4.Day_Of_Min_Temp = Format(tbls.Rows(0)("DateTimeMilady"), "dd") + 50
                Catch ex As Exception
                    climatReport.Section4.Day_Of_Min_Temp = ""

                End Try
            Else
                Try
                    DatabaseLayer.usp_tblDaily_GetMinMinTempDay(tbls, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, tblss.Rows(0)("tempminmin"))
                    climatReport.Section4.Day_Of_Min_Temp = Format(tbls.Rows(0)("DateTimeMilady"), "dd")
                Catch ex As Exception
                    climatReport.Section4.Day_Of_Min_Temp = ""

                End Try
            End If
        Catch ex As Exception
        End Try
        Try
            ' This sets the over-1 mm day count from rainyCount; the RainSum threshold query
            ' further down overwrites it when that query succeeds, so this value stays only if
            ' that later query fails. An empty tbls makes Rows(0) throw and the field becomes
            ' empty.
            DatabaseLayer.GettblDaily_GetRainDaysBYValue(tbls, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, 1)


            climatReport.Section3.Number_Of_Days_Rain_More_1mm = tbls.Rows(0)("rainyCount")

        Catch ex As Exception
            climatReport.Section3.Number_Of_Days_Rain_More_1mm = ""

        End Try
        Dim dype = 0
        ' Length of the reported month, the base for every missing-day figure below; the year
        ' string converts implicitly to an integer, so February gives 28 or 29 according to the
        ' year.
        dype = DateTime.DaysInMonth(_YEarGREGORIAN, Date.Now.AddMonths(-1).Month)
        Try
            DatabaseLayer.GettblDaily_GetDaysdonotHaveSunShine(tbls, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN)
            If tbls.Rows.Count <> 0 Then
                ' Missing days are the month length minus the count in the SunShine column: in a
                ' 30-day month with a count of 27, 3 are missing. An empty result counts the whole
                ' month as missing, and a failure leaves the field empty.
                climatReport.Section1.Lost_Days_From_Sunshine = dype - (Math.Round(CInt(tbls.Rows(0)("SunShine")), 1))
            Else

                climatReport.Section1.Lost_Days_From_Sunshine = dype
            End If

        Catch ex As Exception
            climatReport.Section1.Lost_Days_From_Sunshine = ""

        End Try

        Try
            DatabaseLayer.GettblDaily_GetDaysdonotHaveRain(tbls, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN)
            If tbls.Rows.Count <> 0 Then
                ' Same subtraction with the RainCount column; this figure later decides whether
                ' the monthly rain sum is kept.
                climatReport.Section1.Lost_Days_From_Rain = dype - (Math.Round(CInt(tbls.Rows(0)("RainCount")), 1))
            Else

                climatReport.Section1.Lost_Days_From_Rain = dype
            End If

        Catch ex As Exception
            climatReport.Section1.Lost_Days_From_Rain = ""

        End Try
        Try
            DatabaseLayer.GettblDaily_GetDaysdonotHaveMaxTemp(tbls, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN)
            If tbls.Rows.Count <> 0 Then
                ' Both temperature figures read a column named tempCount, each from its own
                ' query's result.
                climatReport.Section1.Lost_Days_From_Max_Temp = dype - (Math.Round(CInt(tbls.Rows(0)("tempCount")), 1))
            Else

                climatReport.Section1.Lost_Days_From_Max_Temp = dype
            End If

        Catch ex As Exception
            climatReport.Section1.Lost_Days_From_Max_Temp = ""

        End Try
        Try
            DatabaseLayer.GettblDaily_GetDaysdonotHaveMinTemp(tbls, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN)
            If tbls.Rows.Count <> 0 Then
                climatReport.Section1.Lost_Days_From_Min_Temp = dype - (Math.Round(CInt(tbls.Rows(0)("tempCount")), 1))
            Else

                climatReport.Section1.Lost_Days_From_Min_Temp = dype
            End If

        Catch ex As Exception
            ' Unlike most missing-day blocks, a failure here is also written to the text log
            ' before the field is blanked.
            WriteLogStandardReports("Lost_Days_From_Min_Temp err " & ex.Message)
            climatReport.Section1.Lost_Days_From_Min_Temp = ""

        End Try
        Try
            DatabaseLayer.GettblDaily_GetDaysdonotHaveVAperPressure(tbls, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN)
            If tbls.Rows.Count <> 0 Then
                ' Days missing vapour pressure data decide later whether
                ' Evaporation_Pressure_Monthly_Average is kept.
                climatReport.Section1.Lost_Days_From_Evaporation_Pressure = dype - (Math.Round(CInt(tbls.Rows(0)("vaperCount")), 1))
            Else
                climatReport.Section1.Lost_Days_From_Evaporation_Pressure = dype
            End If

        Catch ex As Exception
            climatReport.Section1.Lost_Days_From_Evaporation_Pressure = ""

        End Try

        Try
            ' The hail figure is the number of rows returned, not a column value; zero rows are
            ' reported as "0" and a failure as an empty string.
            DatabaseLayer.tblSamplings_DateTime_Monthly(tbls, stWmocode, "Hail", Date.Now.AddMonths(-1).Month, _YEarGREGORIAN)

            If tbls.Rows.Count <> 0 Then
                climatReport.Section4.Number_Of_Days_With_Hail = tbls.Rows.Count
            Else
                climatReport.Section4.Number_Of_Days_With_Hail = "0"
            End If
        Catch ex As Exception
            climatReport.Section4.Number_Of_Days_With_Hail = ""

        End Try
        Try

            ' Thunderstorm days follow the hail pattern with the sensor name passed exactly as
            ' written here.
            DatabaseLayer.tblSamplings_DateTime_Monthly(tbls, stWmocode, "Thunder Storme", Date.Now.AddMonths(-1).Month, _YEarGREGORIAN)

            If tbls.Rows.Count <> 0 Then
                climatReport.Section4.Number_Of_Days_With_Storm_Thunder = tbls.Rows.Count
            Else
                climatReport.Section4.Number_Of_Days_With_Storm_Thunder = "0"
            End If
        Catch ex As Exception
            climatReport.Section4.Number_Of_Days_With_Storm_Thunder = ""
        End Try


        Try
            ' Days over 25, 30, 35 and 40 are each a separate query that refills tblcount and
            ' reads AirTemperatureMaxcont from its first row; a failure leaves the field untouched
            ' rather than blanked.
            DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblcount, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, "AirTemperatureMax", 25)
            climatReport.Section3.Number_Of_Days_Temp_Greater_25 = tblcount.Rows(0)("AirTemperatureMaxcont")
        Catch ex As Exception
        End Try
        Try

            DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblcount, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, "AirTemperatureMax", 30)
            climatReport.Section3.Number_Of_Days_Temp_Greater_30 = tblcount.Rows(0)("AirTemperatureMaxcont")

        Catch ex As Exception
        End Try
        Try
            DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblcount, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, "AirTemperatureMax", 35)
            climatReport.Section3.Number_Of_Days_Temp_Greater_35 = tblcount.Rows(0)("AirTemperatureMaxcont")

        Catch ex As Exception
        End Try
        Try
            DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblcount, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, "AirTemperatureMax", 40)
            climatReport.Section3.Number_Of_Days_Temp_Greater_40 = tblcount.Rows(0)("AirTemperatureMaxcont")

        Catch ex As Exception
        End Try
        Try
            ' Visibility below 50, 100 and 1000 uses the _koochektar procedure and takes the
            ' number of returned rows as the day count, whereas the snow-depth counts below use
            ' the plain procedure.
            DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count_koochektar(tblcount, 50, stWmocode, "Visibility", Date.Now.AddMonths(-1).Month, _YEarGREGORIAN)
            climatReport.Section3.Number_Of_Days_Horiz_Saw_less_50m = tblcount.Rows.Count

        Catch ex As Exception
        End Try
        Try
            DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count_koochektar(tblcount, 100, stWmocode, "Visibility", Date.Now.AddMonths(-1).Month, _YEarGREGORIAN)
            climatReport.Section3.Number_Of_Days_Horiz_Saw_less_100m = tblcount.Rows.Count
        Catch ex As Exception
        End Try
        Try
            DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count_koochektar(tblcount, 1000, stWmocode, "Visibility", Date.Now.AddMonths(-1).Month, _YEarGREGORIAN)

            climatReport.Section3.Number_Of_Days_Horiz_Saw_less_1000m = tblcount.Rows.Count
        Catch ex As Exception
        End Try
        Try
            ' Snow depth thresholds 0, 1, 10 and 50 each take the returned row count as the number
            ' of days; failures leave the field untouched.
            DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count(tblcount, 0, stWmocode, "Snow Depth", Date.Now.AddMonths(-1).Month, _YEarGREGORIAN)
            climatReport.Section3.Number_Of_Days_Snow_Height_More_0cm = tblcount.Rows.Count
        Catch ex As Exception
        End Try
        Try
            DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count(tblcount, 1, stWmocode, "Snow Depth", Date.Now.AddMonths(-1).Month, _YEarGREGORIAN)
            climatReport.Section3.Number_Of_Days_Snow_Height_More_1cm = tblcount.Rows.Count

        Catch ex As Exception
        End Try
        Try

            DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count(tblcount, 10, stWmocode, "Snow Depth", Date.Now.AddMonths(-1).Month, _YEarGREGORIAN)
            climatReport.Section3.Number_Of_Days_Snow_Height_More_10cm = tblcount.Rows.Count

        Catch ex As Exception
        End Try
        Try

            DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count(tblcount, 50, stWmocode, "Snow Depth", Date.Now.AddMonths(-1).Month, _YEarGREGORIAN)
            climatReport.Section3.Number_Of_Days_Snow_Height_More_50cm = tblcount.Rows.Count

        Catch ex As Exception
        End Try
        Try

            ' Wind thresholds use GettblDaily_AVG_Climat_MoreDay, not the _count procedure above,
            ' and read the day count from the wsmaxCount column.
            DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, "WSMax", 10)
            climatReport.Section3.Number_Of_Days_Wind_Speed_Greater_10mpers = tblcount.Rows(0)("wsmaxCount")
        Catch ex As Exception
        End Try

        Try

            DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, "WSMax", 20)
            climatReport.Section3.Number_Of_Days_Wind_Speed_Greater_20mpers = tblcount.Rows(0)("wsmaxCount")
        Catch ex As Exception
        End Try
        Try
            DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, "WSMax", 30)
            climatReport.Section3.Number_Of_Days_Wind_Speed_Greater_30mpers = tblcount.Rows(0)("wsmaxCount")

        Catch ex As Exception
        End Try
        Try

            ' This replaces the value set earlier from rainyCount; the count comes from the
            ' RainSum column, while the log line records the number of rows in tblcount.
            DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, "RainSum", 1)
            climatReport.Section3.Number_Of_Days_Rain_More_1mm = tblcount.Rows(0)("RainSum")
            WriteLogStandardReports("Number_Of_Days_Rain_More_1mm" & tblcount.Rows.Count)
        Catch ex As Exception
        End Try
        Try

            ' The 5, 10, 50, 100 and 150 mm thresholds repeat the same call and read the RainSum
            ' column of the first row.
            DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, "RainSum", 5)
            climatReport.Section3.Number_Of_Days_Rain_More_5mm = tblcount.Rows(0)("RainSum")

        Catch ex As Exception
        End Try
        Try
            DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, "RainSum", 10)
            climatReport.Section3.Number_Of_Days_Rain_More_10mm = tblcount.Rows(0)("RainSum")
        Catch ex As Exception
        End Try
        Try

            DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, "RainSum", 50)
            climatReport.Section3.Number_Of_Days_Rain_More_50mm = tblcount.Rows(0)("RainSum")
        Catch ex As Exception
        End Try
        Try

            DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, "RainSum", 100)
            climatReport.Section3.Number_Of_Days_Rain_More_100mm = tblcount.Rows(0)("RainSum")
        Catch ex As Exception
        End Try
        Try

            DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, "RainSum", 150)
            climatReport.Section3.Number_Of_Days_Rain_More_150mm = tblcount.Rows(0)("RainSum")
        Catch ex As Exception
        End Try

        Try
            ' Freezing-day counts read a column named after the compared field and go through
            ' CInt, so a DBNull value throws and leaves the field untouched.
            DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, "AirTemperatureMinMIN", 0)
            climatReport.Section3.Number_Of_Days_Min_Temp_Less_0 = CInt(tblcount.Rows(0)("AirTemperatureMinMIN"))
        Catch ex As Exception
        End Try

        Try
            DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN, "AirTemperatureMaxMAX", 0)

            climatReport.Section3.Number_Of_Days_Max_Temp_Less_0 = CInt(tblcount.Rows(0)("AirTemperatureMaxMAX"))

        Catch ex As Exception
        End Try

        Try
            ' Both reading hours are always sent as empty strings; ombaizasha is set only if an
            ' assignment throws.
            climatReport.Section4.Hour_Of_Read_Max_Temp = ""
        Catch ex As Exception
            ombaizasha = True
        End Try
        Try
            climatReport.Section4.Hour_Of_Read_Min_Temp = ""
        Catch ex As Exception
            ombaizasha = True
        End Try
        Try
            ' The method of temperature reading, the wind measuring spec and the rain value come
            ' straight from registry values under the station config key, with no checking here.
            climatReport.Section4.Method_Of_Temperature_Reading = GetRegKey("Software\Lordabex\AWS\Config", "Harart")
        Catch ex As Exception
            ombaizasha = True

        End Try
        Try

            ' Makes sure both weather-day fields hold at least an empty string, not Nothing, when
            ' Generate_CLIMAT runs.
            If IsNothing(climatReport.Section4.Number_Of_Days_With_Hail) Then climatReport.Section4.Number_Of_Days_With_Hail = ""

        Catch ex As Exception
            ombaizasha = True

        End Try
        Try

            If IsNothing(climatReport.Section4.Number_Of_Days_With_Storm_Thunder) Then climatReport.Section4.Number_Of_Days_With_Storm_Thunder = ""
        Catch ex As Exception
            ombaizasha = True

        End Try
        Try
            climatReport.Section4.Wind_Measuring_Spec = GetRegKey("Software\Lordabex\AWS\Config", "IW")

        Catch ex As Exception
            ombaizasha = True

        End Try

        Try
            climatReport.Section1.AirTemp_Monthly_Standard_Daviation = ""
        Catch ex As Exception
            MinDay = True

        End Try

        Try
            climatReport.Section1.Rain_Redundancy = GetRegKey("Software\Lordabex\AWS\Config", "Panjak")
        Catch ex As Exception
            MinDay = True

        End Try
        Try
            Dim Sunshine_ As Double

            Try
                ' Sn from the registry is the divisor for the sunshine percentage, which is
                ' SunShine / Sn × 100 rounded to one decimal: 250 over 310 gives 80.6. If SunShine
                ' was already blanked, converting the empty string to Decimal throws and the
                ' percent is blanked too.
                Sunshine_ = GetRegKey("Software\Lordabex\AWS\Config", "Sn")

                climatReport.Section1.SunShinePercent = Math.Round((CType(climatReport.Section1.SunShine, Decimal) / Sunshine_) * 100, 1)
            Catch ex As Exception
                climatReport.Section1.SunShinePercent = ""

            End Try
        Catch ex As Exception
            MinDay = True

        End Try
        Try
            ' Pressure gaps are worked out like the other missing-day figures, and a failure is
            ' also written to the text log.
            DatabaseLayer.GettblDaily_GetDaysdonotHavePressure(tbls, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN)
            If tbls.Rows.Count <> 0 Then
                climatReport.Section1.Missing_Air_Pressure = dype - (Math.Round(CInt(tbls.Rows(0)("PressureCount")), 1))
            Else

                climatReport.Section1.Missing_Air_Pressure = dype
            End If

        Catch ex As Exception
            WriteLogStandardReports("Missing_Air_Pressure err " & ex.Message)
            climatReport.Section1.Missing_Air_Pressure = ""

        End Try


        Try

            ' The Missing_Temperature figure gates AirTemp_Monthly_Average in the checks below.
            DatabaseLayer.GettblDaily_GetDaysdonotHaveTemp(tbls, Date.Now.AddMonths(-1).Month, stWmocode, _YEarGREGORIAN)
            If tbls.Rows.Count <> 0 Then
                climatReport.Section1.Missing_Temperature = dype - (Math.Round(CInt(tbls.Rows(0)("tempCount")), 1))
            Else

                climatReport.Section1.Missing_Temperature = dype
            End If

        Catch ex As Exception
            WriteLogStandardReports("Missing_Temperature err " & ex.Message)
            climatReport.Section1.Missing_Temperature = ""

        End Try
        Try
            ' These checks must run after the missing-day figures: ten or more missing days blank
            ' the related averages, so 12 missing pressure days empty both QFF and QFE averages
            ' while 9 keep them. If a figure is itself an empty string, the numeric comparison
            ' throws and the average is kept.
            If climatReport.Section1.Missing_Air_Pressure >= 10 Then
                climatReport.Section1.QFF_Monthly_Average = ""
                climatReport.Section1.QFE_Monthly_Average = ""

            End If
        Catch ex As Exception
        End Try


        Try
            ' Ten or more days without rain data drop the monthly rain sum.
            If climatReport.Section1.m_Lost_Days_From_Rain >= 10 Then
                climatReport.Section1.Rain_Amount_Monthly_Sum = ""

            End If
        Catch ex As Exception
        End Try

        Try
            ' Sunshine gaps blank both the sum and the percentage derived from it.
            If climatReport.Section1.m_Lost_Days_From_Sunshine >= 10 Then
                climatReport.Section1.SunShine = ""
                climatReport.Section1.SunShinePercent = ""

            End If
        Catch ex As Exception
        End Try

        Try
            If climatReport.Section1.Missing_Temperature >= 10 Then
                climatReport.Section1.AirTemp_Monthly_Average = ""

            End If
        Catch ex As Exception
        End Try
        Try
            ' Maximum and minimum temperature gaps blank their averages through the m_ fields
            ' directly rather than the public properties used elsewhere.
            If climatReport.Section1.Lost_Days_From_Max_Temp >= 10 Then
                climatReport.Section1.m_AirTemp_Max_Monthly_Average = ""

            End If
        Catch ex As Exception
        End Try
        Try
            If climatReport.Section1.Lost_Days_From_Min_Temp >= 10 Then
                climatReport.Section1.m_AirTemp_Min_Monthly_Average = ""

            End If
        Catch ex As Exception
        End Try
        Try
            If climatReport.Section1.Lost_Days_From_Evaporation_Pressure >= 10 Then
                climatReport.Section1.Evaporation_Pressure_Monthly_Average = ""

            End If
        Catch ex As Exception
        End Try
        ' An empty result from Generate_CLIMAT means the parameters are not valid; nothing is
        ' stored and an error entry is logged instead.
        Dim CLimattotext As String = climatReport.Generate_CLIMAT()
        If CLimattotext = "" Then

            WriteLogStandardReports("کلیما  تولید نشد،پارامترها نادرست هستند ")
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "can not create climat ,prameter are not valid ")

        Else
            Try

                ' The station's numeric ID is looked up by WMO code, and the report key is the
                ' current time with minutes forced to 00, so a run at 14:37 is stored under the
                ' 1400 hour.
                DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, stWmocode)
                Dim StationID As Integer = tblSensors_Main_Refff.Rows(0)("StationID").ToString
                DatabaseLayer.usp_tblReports_Insert_Automatic(stWmocode, Format(Now, "yyyyMMddHH00"), "CLIMAT", StationID, CLimattotext, Date.Now, True, False, "System", True, "NO Error")
                DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "climt saved")
                WriteLogStandardReports("کلیما ذخیره شد")

            Catch ex As Exception
                WriteLogStandardReports("climat: " & ex.Message)
                DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "climt not saved because of :" & ex.Message)
            End Try

            ' The BUFR copy is made only when the registry flag converts to True, and it is
            ' attempted even if saving the text report just failed.
            If GetRegKey("Software\Lordabex\AWS\Config", "chbxBufferClimateAutomatic") Then
                ' Code to write the report to Databasse 
                Dim cityBuffer As New MDL_BUFR_CODES.CLS_CLIMAT_BUFR(MDL_BUFR_CODES.CLS_BUFR_CODEC.BUFR_Edition.Edition_4)

                Dim saveFllDialog As SaveFileDialog = New SaveFileDialog
                Try
                    saveFllDialog.DefaultExt = "BUFR_" & Format(Now, "yyyyMMddHHmm")
                Catch ex As Exception

                End Try
                ' An empty registry user name becomes a single space for the BUFR record, while
                ' the text report above is stored with the user "System".
                Dim repUserName As String
                If CStr(GetRegKey("Software\Lordabex\AWS\Config", "UserName")) = "" Then
                    repUserName = " "
                Else
                    repUserName = GetRegKey("Software\Lordabex\AWS\Config", "UserName")

                End If
                Try
                    Try

                        DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, stWmocode)
                        Dim StationID As Integer = tblSensors_Main_Refff.Rows(0)("StationID").ToString
                        ' The stored payload is whatever ToFullReport(stIKoCode, 1) returns from
                        ' the edition 4 encoder, saved as type CLIMAT_BUFR with an hour key built
                        ' the same way as the text report's.
                        DatabaseLayer.usp_tblReports_Insert_Bufr_Automatic(stWmocode, Format(Now, "yyyyMMddHH00"), "CLIMAT_BUFR", StationID, cityBuffer.ToFullReport(stIKoCode, 1), Date.Now, True, False, repUserName, False, "NO Error")
                        DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Info", "climt bufr saved")
                        WriteLogStandardReports("بافر کلیما ذخیره شد")

                    Catch ex As Exception
                        WriteLogStandardReports(" buffer Climat: " & ex.Message)
                        DatabaseLayer.usp_tblLogs_Insert(stWmocode, "AWS_StandardReportService", "AWS_StandardReportService_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "climt bufr not saved because of :" & ex.Message)
                    End Try
                Catch ex As Exception

                End Try
            End If

        End If


    End Sub

End Class
