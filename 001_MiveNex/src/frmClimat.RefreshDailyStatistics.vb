' Refreshes the monthly climate summary on the form for the current station and the month and year
' picked in the two combo boxes. One averages query fills tblss, and its first row supplies the
' averages, sums and extremes. For each extreme, a count query fills tblMoreDay and a day lookup
' fills tbls to find the day it happened. Later queries reuse tbls and tblcount, each block
' overwriting them, to count missing-data days, weather events and threshold days. Each box has
' its own Try, so a failing query or missing value clears only that box, and Option Compare Text
' makes the file's string comparisons case-insensitive.
Option Compare Text
Imports Chart
Partial Public Class frmClimat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing here checks that a month and year are selected. If one is missing, Date.DaysInMonth
    ''' throws before the missing-data blocks, the outer Catch logs it, and every box after that
    ''' point keeps its old text.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' The status label is set first, so it shows even if the registry switch below skips the
        ' whole refresh.
        lblstatus.Text = "..."
        ' stWmocode is passed as the station argument to every query below, so the station code
        ' shown always matches the data being loaded.
        txtStationCode.Text = stWmocode
        txtStationName.Text = stName
        ' This box is refilled from the registry value on every click, whatever the rbSonati
        ' switch holds.
        txt2SumSunShine.Text = GetRegKey("Software\Lordabex\AWS\Config", "Sn")
        Dim daysinmonth As Integer
        Try
            ' The registry value is compared with True. When it matches, the button is disabled
            ' and none of the queries run, so a later click cannot happen until something
            ' re-enables the button.
            If GetRegKey("Software\Lordabex\AWS\Config", "rbSonati") = True Then
                btnRefresh.Enabled = False
            Else
                Try
                    ' This call and the first box share one Try. If the query fails, txtAvgQFF is
                    ' cleared and the remaining blocks still read the first row of tblss, each
                    ' clearing its own box if that fails.
                    DatabaseLayer.usp_tblDaily_AVG_Climat(tblss, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem)
                    ' Math.Round to two places, for example 1013.456 gives 1013.46. A DBNull
                    ' column cannot convert to Double, so it throws and this box is cleared.
                    txtAvgQFF.Text = Math.Round(tblss.Rows(0)("avgqff"), 2)
                Catch ex As Exception
                    txtAvgQFF.Text = ""

                End Try
                Try
                    txtAvgPressure.Text = Math.Round(tblss.Rows(0)("avgairpressure"), 2)
                Catch ex As Exception
                    txtAvgPressure.Text = ""

                End Try
                Try
                    txtAvgTemp.Text = Math.Round(tblss.Rows(0)("avgairtemperature"), 2)
                Catch ex As Exception
                    txtAvgTemp.Text = ""

                End Try
                Try
                    txtSumSunShine.Text = Math.Round(tblss.Rows(0)("sumsunshine"), 2)
                    ' The report section receives the same text as the box, and is cleared with it
                    ' on failure.
                    clsCLIMATSSSS.Section1.SunShine = txtSumSunShine.Text
                Catch ex As Exception
                    txtSumSunShine.Text = ""
                    clsCLIMATSSSS.Section1.SunShine = txtSumSunShine.Text

                End Try
                Try
                    txtAvgMaxTemp.Text = Math.Round(tblss.Rows(0)("tempmaxavg"), 2)
                Catch ex As Exception
                    txtAvgMaxTemp.Text = ""

                End Try
                Try
                    txtAvgMinTemp.Text = Math.Round(tblss.Rows(0)("tempminavg"), 2)
                Catch ex As Exception
                    txtAvgMinTemp.Text = ""

                End Try
                Try
                    txtAvgVaper.Text = Math.Round(tblss.Rows(0)("avgVaper"), 2)
                Catch ex As Exception
                    txtAvgVaper.Text = ""

                End Try
                Try
                    txtSumRain.Text = Math.Round(tblss.Rows(0)("rainsum"), 2)
                Catch ex As Exception
                    txtSumRain.Text = ""

                End Try
                Try
                    ' The extreme average temperature is rounded to one place, for example 23.46
                    ' gives 23.5. The same tblss value is passed unrounded to the count and day
                    ' queries that follow.
                    txt4MaxAvgTemp.Text = Math.Round(tblss.Rows(0)("maxavgairtemperature"), 1)

                Catch ex As Exception
                    txt4MaxAvgTemp.Text = ""

                End Try

                Try
                    ' The column name and the extreme value are passed so the query can count the
                    ' days with that value. The test below reads the result from the
                    ' AirTemperatureAvgCount column.
                    DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblMoreDay, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "AirTemperatureAvg", tblss.Rows(0)("maxavgairtemperature"))
                Catch ex As Exception

                End Try
                Try
                    ' The count is compared as text against 1, so VB converts it to a number
                    ' first: "2" > 1 is True. A DBNull count becomes "", which fails to convert
                    ' and throws. The outer Catch then clears the day box.
                    If tblMoreDay.Rows(0)("AirTemperatureAvgCount").ToString > 1 Then
                        Try
                            ' The day lookup is sent the same extreme value, and only the first
                            ' row returned is used for the date.
                            DatabaseLayer.usp_tblDaily_GetMaxAvgTempDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0)("maxavgairtemperature"))
                            ' Format with "dd" gives a two-digit day such as "07", CDbl turns it
                            ' into 7, and adding 50 shows 57. This marks that the extreme occurred
                            ' on more than one day.
                            txt4MaxAvgTempDay.Text = CDbl(Format(tbls.Rows(0)("DateTimeMilady"), "dd")) + 50
                        Catch ex As Exception
                            txt4MaxAvgTempDay.Text = ""
                        End Try
                    Else
                        Try
                            DatabaseLayer.usp_tblDaily_GetMaxAvgTempDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0)("maxavgairtemperature"))
                            ' With a count of 1 or less, the raw "dd" text is shown, keeping its
                            ' leading zero, for example 07.
                            txt4MaxAvgTempDay.Text = Format(tbls.Rows(0)("DateTimeMilady"), "dd")
                        Catch ex As Exception
                            txt4MaxAvgTempDay.Text = ""
                        End Try
                    End If
                Catch ex As Exception
                    txt4MaxAvgTempDay.Text = ""
                End Try

                Try
                    txt4MinAvgTemp.Text = Math.Round(tblss.Rows(0)("minavgairtemperature"), 1)
                Catch ex As Exception
                    txt4MinAvgTemp.Text = ""
                End Try
                Try
                    ' The minimum average temperature reuses the AirTemperatureAvg field and the
                    ' AirTemperatureAvgCount column, with the minimum value in place of the
                    ' maximum.
                    DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblMoreDay, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "AirTemperatureAvg", tblss.Rows(0)("minavgairtemperature"))
                Catch ex As Exception

                End Try
                Try
                    If tblMoreDay.Rows(0)("AirTemperatureAvgCount").ToString > 1 Then
                        Try
                            DatabaseLayer.usp_tblDaily_GetMinAvgTempDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0)("minavgairtemperature"))
                            ' Same plus-50 rule as the maximum: a day-3 minimum that occurs on
                            ' several days shows as 53.
                            txt4MinAvgTempDay.Text = CDbl(Format(tbls.Rows(0)("DateTimeMilady"), "dd")) + 50
                        Catch ex As Exception
                            txt4MinAvgTempDay.Text = ""
                        End Try
                    Else
                        Try

                            DatabaseLayer.usp_tblDaily_GetMinAvgTempDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0)("minavgairtemperature"))
                            txt4MinAvgTempDay.Text = Format(tbls.Rows(0)("DateTimeMilady"), "dd")
                        Catch ex As Exception
                            txt4MinAvgTempDay.Text = ""
                        End Try
                    End If
                Catch ex As Exception

                End Try
                Try
                    ' The rain extreme comes from the maxRainSum column, and its count test below
                    ' reads a differently named column, RainCount.
                    txt4MaxRain.Text = Math.Round(tblss.Rows(0)("maxRainSum"), 2)
                Catch ex As Exception
                    txt4MaxRain.Text = ""
                End Try
                Try
                    ' The field passed is RainSum while the column read back is RainCount. If the
                    ' query renames that column, the lookup throws and the day box silently keeps
                    ' its previous text.
                    DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblMoreDay, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "RainSum", tblss.Rows(0)("maxRainSum"))
                Catch ex As Exception

                End Try
                Try
                    If tblMoreDay.Rows(0)("RainCount").ToString > 1 Then
                        Try
                            DatabaseLayer.usp_tblDaily_GetMaxRainDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0)("maxRainSum"))
                            txt4MaxRainDay.Text = CDbl(Format(tbls.Rows(0)("DateTimeMilady"), "dd")) + 50
                        Catch ex As Exception
                            txt4MaxRainDay.Text = ""
                        End Try
                    Else
                        Try
                            DatabaseLayer.usp_tblDaily_GetMaxRainDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0)("maxRainSum"))
                            txt4MaxRainDay.Text = Format(tbls.Rows(0)("DateTimeMilady"), "dd")
                        Catch ex As Exception
                            txt4MaxRainDay.Text = ""
                        End Try
                    End If
                Catch ex As Exception

                End Try
                Try
                    txt4Gasti.Text = Math.Round(tblss.Rows(0)("maxwsmax"), 2)

                Catch ex As Exception
                    txt4Gasti.Text = ""
                End Try

                Try
                    ' For wind, the field wsmax pairs with the wsmaxCount column. Each extreme has
                    ' its own field and column pair, and these must match what the query returns.
                    DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblMoreDay, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "wsmax", tblss.Rows(0)("maxwsmax"))
                Catch ex As Exception

                End Try
                Try
                    If tblMoreDay.Rows(0)("wsmaxCount").ToString > 1 Then
                        Try
                            DatabaseLayer.usp_tblDaily_GetMaxMaxWSDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0)("maxwsmax"))
                            ' The first returned row gives the day. For a maximum gust first
                            ' reached on the 15th and repeated later, the box shows 65.
                            txt4MaxWSDay.Text = CDbl(Format(tbls.Rows(0)("DateTimeMilady"), "dd")) + 50
                        Catch ex As Exception
                            txt4MaxWSDay.Text = ""
                        End Try
                    Else
                        Try
                            DatabaseLayer.usp_tblDaily_GetMaxMaxWSDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0)("maxwsmax"))
                            txt4MaxWSDay.Text = Format(tbls.Rows(0)("DateTimeMilady"), "dd")
                        Catch ex As Exception
                            txt4MaxWSDay.Text = ""
                        End Try
                    End If
                Catch ex As Exception

                End Try
                Try
                    txt4MaxTemp.Text = Math.Round(tblss.Rows(0)("tempmaxmax"), 2)
                Catch ex As Exception
                    txt4MaxTemp.Text = ""
                End Try
                Try
                    ' The maximum temperature count is read from AirTemperatureMaxcont, the same
                    ' column that the threshold counts further down read.
                    DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblMoreDay, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "AirTemperatureMax", tblss.Rows(0)("tempmaxmax"))
                Catch ex As Exception

                End Try
                Try
                    If tblMoreDay.Rows(0)("AirTemperatureMaxcont").ToString > 1 Then
                        Try
                            DatabaseLayer.usp_tblDaily_GetMaxMaxTempDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0)("tempmaxmax"))
                            txt4MaxTempDay.Text = CDbl(Format(tbls.Rows(0)("DateTimeMilady"), "dd")) + 50
                        Catch ex As Exception
                            txt4MaxTempDay.Text = ""
                        End Try
                    Else
                        Try
                            DatabaseLayer.usp_tblDaily_GetMaxMaxTempDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0)("tempmaxmax"))
                            txt4MaxTempDay.Text = Format(tbls.Rows(0)("DateTimeMilady"), "dd")
                        Catch ex As Exception
                            txt4MaxTempDay.Text = ""
                        End Try
                    End If
                Catch ex As Exception

                End Try
                Try
                    txt4MinTemp.Text = Math.Round(tblss.Rows(0)("tempminmin"), 2)
                Catch ex As Exception
                    txt4MinTemp.Text = ""
                End Try
                Try
                    ' The minimum temperature count reads the AirTemperatureMincount column,
                    ' spelled differently from the other count columns.
                    DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblMoreDay, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "AirTemperatureMin", tblss.Rows(0)("tempminmin"))
                Catch ex As Exception

                End Try
                Try
                    If tblMoreDay.Rows(0)("AirTemperatureMincount").ToString > 1 Then
                        Try
                            DatabaseLayer.usp_tblDaily_GetMinMinTempDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0)("tempminmin"))
                            txt4MinTempDay.Text = CDbl(Format(tbls.Rows(0)("DateTimeMilady"), "dd")) + 50
                        Catch ex As Exception
                            txt4MinTempDay.Text = ""
                        End Try
                    Else
                        Try
                            DatabaseLayer.usp_tblDaily_GetMinMinTempDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0)("tempminmin"))
                            txt4MinTempDay.Text = Format(tbls.Rows(0)("DateTimeMilady"), "dd")
                        Catch ex As Exception
                            txt4MinTempDay.Text = ""
                        End Try
                    End If
                Catch ex As Exception

                End Try
                Try
                    ' The value 1 is passed to the rainy-days query. If no row comes back, the box
                    ' shows 0 rather than being cleared.
                    DatabaseLayer.GettblDaily_GetRainDaysBYValue(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, 1)
                    If tbls.Rows.Count <> 0 Then
                        txtRain1.Text = tbls.Rows(0)("rainyCount")
                    Else
                        txtRain1.Text = 0
                    End If
                Catch ex As Exception
                    txtRain1.Text = ""
                End Try
                ' daysinmonth is the base for the missing-data counts below. It is reset on each
                ' refresh so the previous month's value is never reused.
                daysinmonth = 0
                ' The year is formatted to four digits before comparison. For the current month
                ' and year, only the days elapsed so far count, so on the 12th daysinmonth is 12.
                If cmbYear.SelectedItem = Format(Date.Now.Year, "0000") And cmbMonth.SelectedItem = Date.Now.Month Then
                    daysinmonth = Date.Now.Day
                Else
                    ' For any earlier or later month the full length is used, for example 29 for
                    ' February 2024 and 30 for April.
                    daysinmonth = Date.DaysInMonth(cmbYear.SelectedItem, cmbMonth.SelectedItem)
                End If

                Try
                    DatabaseLayer.GettblDaily_GetDaysdonotHaveSunShine(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem)
                    If tbls.Rows.Count <> 0 Then
                        ' Days without sunshine are the period length minus the SunShine count,
                        ' for example 30 - 27 = 3. With no row returned, the whole period counts
                        ' as missing.
                        txtNoDaysSunShine.Text = daysinmonth - Math.Round(CInt(tbls.Rows(0)("SunShine")), 1)
                    Else
                        txtNoDaysSunShine.Text = daysinmonth
                    End If
                Catch ex As Exception
                    txtNoDaysSunShine.Text = ""
                End Try
                Try
                    DatabaseLayer.GettblDaily_GetDaysdonotHavePressure(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem)
                    If tbls.Rows.Count <> 0 Then
                        ' Same subtraction using PressureCount. CInt already gives a whole number,
                        ' so Math.Round to one place leaves the value unchanged.
                        txtNoDaysPressure.Text = daysinmonth - Math.Round(CInt(tbls.Rows(0)("PressureCount")), 1)
                    Else
                        txtNoDaysPressure.Text = daysinmonth
                    End If
                Catch ex As Exception
                    txtNoDaysPressure.Text = ""
                End Try
                Try
                    DatabaseLayer.GettblDaily_GetDaysdonotHaveRain(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem)
                    If tbls.Rows.Count <> 0 Then

                        txtNoDaysRain.Text = daysinmonth - Math.Round(CInt(tbls.Rows(0)("RainCount")), 1)
                    Else
                        txtNoDaysRain.Text = daysinmonth
                    End If
                Catch ex As Exception
                    txtNoDaysRain.Text = ""
                End Try
                Try
                    DatabaseLayer.GettblDaily_GetDaysdonotHaveTemp(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem)
                    If tbls.Rows.Count <> 0 Then

                        ' The temperature, maximum-temperature and minimum-temperature queries all
                        ' return their count in a column named tempCount. Each is subtracted from
                        ' the same daysinmonth.
                        txtNoDaysTemp.Text = daysinmonth - Math.Round(CInt(tbls.Rows(0)("tempCount")), 1)
                    Else
                        txtNoDaysTemp.Text = daysinmonth
                    End If
                Catch ex As Exception
                    txtNoDaysTemp.Text = ""
                End Try
                Try
                    DatabaseLayer.GettblDaily_GetDaysdonotHaveMaxTemp(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem)
                    If tbls.Rows.Count <> 0 Then

                        txtNoDaysTempMax.Text = daysinmonth - Math.Round(CInt(tbls.Rows(0)("tempCount")), 1)
                    Else
                        txtNoDaysTempMax.Text = daysinmonth
                    End If
                Catch ex As Exception
                    txtNoDaysTempMax.Text = ""
                End Try
                Try
                    DatabaseLayer.GettblDaily_GetDaysdonotHaveMinTemp(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem)
                    If tbls.Rows.Count <> 0 Then

                        txtNoDaysTempMin.Text = daysinmonth - Math.Round(CInt(tbls.Rows(0)("tempCount")), 1)
                    Else
                        txtNoDaysTempMin.Text = daysinmonth
                    End If
                Catch ex As Exception
                    txtNoDaysTempMin.Text = ""
                End Try
                Try
                    DatabaseLayer.GettblDaily_GetDaysdonotHaveVAperPressure(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem)
                    If tbls.Rows.Count <> 0 Then

                        ' A DBNull vaperCount makes CInt throw, which clears the box instead of
                        ' showing the full period.
                        txtNoDaysVaper.Text = daysinmonth - Math.Round(CInt(tbls.Rows(0)("vaperCount")), 1)
                    Else
                        txtNoDaysVaper.Text = daysinmonth
                    End If

                Catch ex As Exception
                    txtNoDaysVaper.Text = ""
                End Try


                Try
                    ' The number of sampling rows returned for the Hail alias in the month becomes
                    ' the count. Both branches leave the same value, since zero rows shows 0.
                    DatabaseLayer.tblSamplings_DateTime_Monthly(tbls, stWmocode, "Hail", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                    If tbls.Rows.Count <> 0 Then
                        txt4DayTagarg.Text = tbls.Rows.Count
                    Else
                        txt4DayTagarg.Text = 0
                    End If
                Catch ex As Exception
                    txt4DayTagarg.Text = ""
                End Try
                Try
                    ' The event alias is passed exactly as written, Thunder Storme. A different
                    ' spelling would be sent to the query unchanged.
                    DatabaseLayer.tblSamplings_DateTime_Monthly(tbls, stWmocode, "Thunder Storme", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                    If tbls.Rows.Count <> 0 Then
                        txt4DayToofan.Text = tbls.Rows.Count
                    Else
                        txt4DayToofan.Text = 0
                    End If
                Catch ex As Exception
                    txt4DayToofan.Text = ""
                End Try


                ' As in the blocks above, a failed count clears its box rather than leaving the
                ' value from the previous refresh.
                Try
                    ' The count procedure used for the extremes above gets a fixed threshold of 25
                    ' here instead of an extreme value. Its AirTemperatureMaxcont column is read
                    ' directly into the box.
                    DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "AirTemperatureMax", 25)
                    txt3DayTemp25.Text = tblcount.Rows(0)("AirTemperatureMaxcont")
                Catch ex As Exception
                    txt3DayTemp25.Text = ""
                End Try

                Try
                    DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "AirTemperatureMax", 30)
                    txt3DayTemp30.Text = tblcount.Rows(0)("AirTemperatureMaxcont")
                Catch ex As Exception
                    txt3DayTemp30.Text = ""
                End Try
                Try
                    DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "AirTemperatureMax", 35)
                    txt3DayTemp35.Text = tblcount.Rows(0)("AirTemperatureMaxcont")
                Catch ex As Exception
                    txt3DayTemp35.Text = ""
                End Try
                Try
                    DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "AirTemperatureMax", 40)
                    txt3DayTemp40.Text = tblcount.Rows(0)("AirTemperatureMaxcont")
                Catch ex As Exception
                    txt3DayTemp40.Text = ""
                End Try

                Try
                    ' Visibility counts use the row count of the returned table, not a column
                    ' value. The thresholds are 50, 100 and 1000.
                    DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count_koochektar(tblcount, 50, stWmocode, "Visibility", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                    txt3DayDid50.Text = tblcount.Rows.Count
                Catch ex As Exception
                    txt3DayDid50.Text = ""
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count_koochektar(tblcount, 100, stWmocode, "Visibility", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                    txt3DayDid100.Text = tblcount.Rows.Count
                Catch ex As Exception
                    txt3DayDid100.Text = ""
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count_koochektar(tblcount, 1000, stWmocode, "Visibility", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                    txt3DayDid1000.Text = tblcount.Rows.Count
                Catch ex As Exception
                    txt3DayDid1000.Text = ""
                End Try
                Try
                    ' Snow depth uses a separate count procedure from the visibility blocks, with
                    ' thresholds 0, 1, 10 and 50. The result is again the number of rows returned.
                    DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count(tblcount, 0, stWmocode, "Snow Depth", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                    txt3DayBarf0.Text = tblcount.Rows.Count
                Catch ex As Exception
                    txt3DayBarf0.Text = ""
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count(tblcount, 1, stWmocode, "Snow Depth", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                    txt3DayBarf1.Text = tblcount.Rows.Count
                Catch ex As Exception
                    txt3DayBarf1.Text = ""
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count(tblcount, 10, stWmocode, "Snow Depth", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                    txt3DayBarf10.Text = tblcount.Rows.Count
                Catch ex As Exception
                    txt3DayBarf10.Text = ""
                End Try
                Try
                    DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count(tblcount, 50, stWmocode, "Snow Depth", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                    txt3DayBarf50.Text = tblcount.Rows.Count
                Catch ex As Exception
                    txt3DayBarf50.Text = ""
                End Try
                Try
                    ' Wind thresholds of 10, 20 and 30 go through GettblDaily_AVG_Climat_MoreDay,
                    ' and the result is read from the wsmaxCount column.
                    DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "WSMax", 10)
                    txt3DayWS10.Text = tblcount.Rows(0)("wsmaxCount")
                Catch ex As Exception
                    txt3DayWS10.Text = ""
                End Try
                Try
                    DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "WSMax", 20)
                    txt3DayWS20.Text = tblcount.Rows(0)("wsmaxCount")
                Catch ex As Exception
                    txt3DayWS20.Text = ""
                End Try
                Try
                    DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "WSMax", 30)
                    txt3DayWS30.Text = tblcount.Rows(0)("wsmaxCount")
                Catch ex As Exception
                    txt3DayWS30.Text = ""
                End Try
                Try
                    ' RainSumCount is both the field name passed and the column read back. The
                    ' thresholds run 1, 5, 10, 50, 100 and 150.
                    DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "RainSumCount", 1)
                    txt3DayRain1.Text = tblcount.Rows(0)("RainSumCount")
                Catch ex As Exception
                    txt3DayRain1.Text = ""
                End Try
                Try
                    DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "RainSumCount", 5)
                    txt3DayRain5.Text = tblcount.Rows(0)("RainSumCount")
                Catch ex As Exception
                    txt3DayRain5.Text = ""
                End Try
                Try
                    DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "RainSumCount", 10)
                    txt3DayRain10.Text = tblcount.Rows(0)("RainSumCount")
                Catch ex As Exception
                    txt3DayRain10.Text = ""
                End Try
                Try
                    DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "RainSumCount", 50)
                    txt3DayRain50.Text = tblcount.Rows(0)("RainSumCount")
                Catch ex As Exception
                    txt3DayRain50.Text = ""
                End Try
                Try
                    DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "RainSumCount", 100)
                    txt3DayRain100.Text = tblcount.Rows(0)("RainSumCount")
                Catch ex As Exception
                    txt3DayRain100.Text = ""
                End Try
                Try
                    DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "RainSumCount", 150)
                    txt3DayRain150.Text = tblcount.Rows(0)("RainSumCount")
                Catch ex As Exception
                    txt3DayRain150.Text = ""
                End Try
                Try
                    ' CInt rounds to the nearest integer, with halves going to even, so 2.5 shows
                    ' as 2. A DBNull value throws and clears the box.
                    DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "AirTemperatureMinMIN", 0)
                    txt3DayTempMin0.Text = CInt(tblcount.Rows(0)("AirTemperatureMinMIN"))
                Catch ex As Exception
                    txt3DayTempMin0.Text = ""
                End Try
                Try
                    ' With the AirTemperatureMaxMAX field, a value of 0 is passed, and the result
                    ' column has the same name as the field.
                    DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "AirTemperatureMaxMAX", 0)
                    txt3DayTempMax0.Text = CInt(tblcount.Rows(0)("AirTemperatureMaxMAX"))
                Catch ex As Exception
                    txt3DayTempMax0.Text = ""
                End Try

                ' The timestamp is set only when the whole sequence finishes without reaching the
                ' outer Catch, so a stale time shows that the last refresh stopped early.
                lblupdateDateTime.Text = Date.Now.ToString
            End If
        Catch ex As Exception
            ' Only failures outside the per-box Try blocks arrive here, such as the registry read
            ' or the days-in-month calculation. They are logged, not shown.
            WriteLog("climatload err:" & ex.Message)
        End Try

    End Sub


End Class
