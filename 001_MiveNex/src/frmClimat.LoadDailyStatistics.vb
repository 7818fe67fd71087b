' Fills the monthly climate summary form for the chosen station when the form loads. It picks the
' interface language from a registry value and sets the month and year selectors to today. It then
' runs a long series of database-layer queries keyed by station code, month and year. One
' aggregate query fills tblss, and its first row supplies the averages, sums and extremes shown in
' the text boxes. For each extreme, a count query into tblMoreDay decides how the day of that
' extreme is written. Later blocks work out missing-day counts from a day total c and count the
' days that pass fixed thresholds.
Option Compare Text
Option Explicit On
Imports System.Data.SqlClient
Imports Microsoft.Win32
Partial Public Class frmClimat
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each query and text box sits in its own Try, so a failed query, a missing column or a null
    ''' value only blanks or skips that one box. The outer Try catches what escapes, mainly the
    ''' day-total step, and logs it.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Option Compare Text makes this comparison ignore case, so "english" also selects
            ' English. If the registry read throws, the catch below leaves the interface language
            ' as it was.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try
        Try


            txtClimat.Text = ""
            ' The month is formatted as two digits ("05") and the year as four, so each can equal
            ' an item of its combo. Every later query reads these two SelectedItem values.
            cmbMonth.SelectedItem = Format(Date.Now.Month, "00")
            cmbYear.SelectedItem = Format(Date.Now.Year, "0000")

            ' stWmocode is the station key passed to every query below. stName is only displayed.
            txtStationCode.Text = stWmocode

            txtStationName.Text = stName
            ' This sunshine box is filled from a registry value, not from the database.
            txt2SumSunShine.Text = GetRegKey("Software\Lordabex\AWS\Config", "Sn")

        Catch ex As Exception

        End Try

        Try

            Try
                ' This is the only call that fills tblss. Every later block that reads
                ' tblss.Rows(0) uses its result without querying again. If this call fails, those
                ' reads throw and their boxes are blanked by their own catches.
                DatabaseLayer.usp_tblDaily_AVG_Climat(tblss, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem)
                ' Math.Round on the late-bound cell turns, for example, 1013.456 into 1013.46. A
                ' DBNull cell cannot be converted, so the catch leaves the box empty.
                txtAvgQFF.Text = Math.Round(tblss.Rows(0).Item("avgqff"), 2)

            Catch ex As Exception
                txtAvgQFF.Text = ""
            End Try


            Try
                txtAvgPressure.Text = Math.Round(tblss.Rows(0).Item("avgairpressure"), 2)
            Catch ex As Exception
                txtAvgPressure.Text = ""

            End Try

            Try
                txtAvgTemp.Text = Math.Round(tblss.Rows(0).Item("avgairtemperature"), 2)
            Catch ex As Exception
                txtAvgTemp.Text = ""

            End Try

            Try
                txtSumSunShine.Text = Math.Round(tblss.Rows(0).Item("sumsunshine"), 2)
                ' The sum is copied into clsCLIMATSSSS.Section1.SunShine as the displayed string.
                ' This happens only when the rounding above succeeded, because an exception skips
                ' this line.
                clsCLIMATSSSS.Section1.SunShine = txtSumSunShine.Text
            Catch ex As Exception
                txtSumSunShine.Text = ""

            End Try

            Try
                txtAvgMaxTemp.Text = Math.Round(tblss.Rows(0).Item("tempmaxavg"), 2)
            Catch ex As Exception
                txtAvgMaxTemp.Text = ""

            End Try

            Try
                txtAvgMinTemp.Text = Math.Round(tblss.Rows(0).Item("tempminavg"), 2)
            Catch ex As Exception
                txtAvgMinTemp.Text = ""

            End Try

            Try
                txtAvgVaper.Text = Math.Round(tblss.Rows(0).Item("avgVaper"), 2)
            Catch ex As Exception
                txtAvgVaper.Text = ""

            End Try


            Try
                txtSumRain.Text = Math.Round(tblss.Rows(0).Item("rainsum"), 2)
            Catch ex As Exception
                txtSumRain.Text = ""

            End Try


            Try
                ' The extremes of the daily average are rounded to one decimal, while most other
                ' values use two.
                txt4MaxAvgTemp.Text = Math.Round(tblss.Rows(0).Item("maxavgairtemperature"), 1)
            Catch ex As Exception
                txt4MaxAvgTemp.Text = ""

            End Try

            Try
                ' This runs before the If below because that If reads the count this call leaves
                ' in tblMoreDay. If the call throws, the If reads whatever tblMoreDay held before.
                DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblMoreDay, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "AirTemperatureAvg", tblss.Rows(0).Item("maxavgairtemperature"))
            Catch ex As Exception

            End Try


            Try
                ' The string from ToString is compared with the number 1 as a number, so "2"
                ' counts as a tie but "1" does not. A null cell gives "", which cannot be
                ' converted. The outer catch of this block then leaves the day box unchanged.
                If tblMoreDay.Rows(0).Item("AirTemperatureAvgCount").ToString > 1 Then

                    Try
                        DatabaseLayer.usp_tblDaily_GetMaxAvgTempDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0).Item("maxavgairtemperature"))
                        ' Both branches run the same lookup and differ only in the + 50. Format
                        ' gives a two-digit day string such as "07", and + 50 turns it numerically
                        ' into 57. With one matching day it stays "07".
                        txt4MaxAvgTempDay.Text = Format(tbls.Rows(0).Item("DateTimeMilady"), "dd") + 50
                    Catch ex As Exception
                        txt4MaxAvgTempDay.Text = ""

                    End Try

                Else
                    Try
                        DatabaseLayer.usp_tblDaily_GetMaxAvgTempDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0).Item("maxavgairtemperature"))
                        ' When the lookup returns no rows or a null date, the catch blanks the day
                        ' box.
                        txt4MaxAvgTempDay.Text = Format(tbls.Rows(0).Item("DateTimeMilady"), "dd")
                    Catch ex As Exception
                        txt4MaxAvgTempDay.Text = ""
                    End Try

                End If

            Catch ex As Exception

            End Try

            Try
                txt4MinAvgTemp.Text = Math.Round(tblss.Rows(0).Item("minavgairtemperature"), 1)
            Catch ex As Exception
                txt4MinAvgTemp.Text = ""

            End Try

            Try
                ' The same count procedure is called again with the minimum average as the value.
                ' Its result overwrites tblMoreDay, which the next If reads.
                DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblMoreDay, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "AirTemperatureAvg", tblss.Rows(0).Item("minavgairtemperature"))
            Catch ex As Exception

            End Try

            Try

                If tblMoreDay.Rows(0).Item("AirTemperatureAvgCount").ToString > 1 Then

                    Try
                        DatabaseLayer.usp_tblDaily_GetMinAvgTempDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0).Item("minavgairtemperature"))
                        ' As with the maximum, a tie adds 50 to the day, so day "15" is shown as
                        ' 65.
                        txt4MinAvgTempDay.Text = Format(tbls.Rows(0).Item("DateTimeMilady"), "dd") + 50

                    Catch ex As Exception
                        txt4MinAvgTempDay.Text = ""

                    End Try

                Else
                    Try
                        DatabaseLayer.usp_tblDaily_GetMinAvgTempDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0).Item("minavgairtemperature"))
                        txt4MinAvgTempDay.Text = Format(tbls.Rows(0).Item("DateTimeMilady"), "dd")

                    Catch ex As Exception
                        txt4MinAvgTempDay.Text = ""
                    End Try

                End If

            Catch ex As Exception

            End Try
            Try
                txt4MaxRain.Text = Math.Round(tblss.Rows(0).Item("maxRainSum"), 2)
            Catch ex As Exception
                txt4MaxRain.Text = ""

            End Try

            Try
                ' The column argument changes to "RainSum", and the If below reads a column named
                ' "RainCount". Those names must match what the procedure returns, or the If throws
                ' and the day box keeps its old text.
                DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblMoreDay, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "RainSum", tblss.Rows(0).Item("maxRainSum"))
            Catch ex As Exception

            End Try

            Try

                If tblMoreDay.Rows(0).Item("RainCount").ToString > 1 Then

                    Try

                        DatabaseLayer.usp_tblDaily_GetMaxRainDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0).Item("maxRainSum"))
                        ' The day of the largest rain sum, with 50 added when more than one day
                        ' reached that sum.
                        txt4MaxRainDay.Text = Format(tbls.Rows(0).Item("DateTimeMilady"), "dd") + 50
                    Catch ex As Exception
                        txt4MaxRainDay.Text = ""
                    End Try

                Else
                    Try
                        DatabaseLayer.usp_tblDaily_GetMaxRainDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0).Item("maxRainSum"))
                        txt4MaxRainDay.Text = Format(tbls.Rows(0).Item("DateTimeMilady"), "dd")
                    Catch ex As Exception
                        txt4MaxRainDay.Text = ""

                    End Try

                End If



            Catch ex As Exception

            End Try


            Try
                ' The largest daily wsmax from the aggregate row, rounded to two decimals.
                txt4Gasti.Text = Math.Round(tblss.Rows(0).Item("maxwsmax"), 2)
            Catch ex As Exception
                txt4Gasti.Text = ""

            End Try

            Try
                ' This call decides whether the max wind day below gets the + 50 marking.
                DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblMoreDay, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "wsmax", tblss.Rows(0).Item("maxwsmax"))
            Catch ex As Exception

            End Try


            Try
                If tblMoreDay.Rows(0).Item("wsmaxCount").ToString > 1 Then

                    Try
                        DatabaseLayer.usp_tblDaily_GetMaxMaxWSDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0).Item("maxwsmax"))
                        ' The max wind day is handled the same way: day "03" becomes 53 when the
                        ' maximum occurs on more than one day.
                        txt4MaxWSDay.Text = Format(tbls.Rows(0).Item("DateTimeMilady"), "dd") + 50
                    Catch ex As Exception
                        txt4MaxWSDay.Text = ""
                    End Try

                Else
                    Try
                        DatabaseLayer.usp_tblDaily_GetMaxMaxWSDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0).Item("maxwsmax"))
                        txt4MaxWSDay.Text = Format(tbls.Rows(0).Item("DateTimeMilady"), "dd")
                    Catch ex As Exception
                        txt4MaxWSDay.Text = ""

                    End Try

                End If


            Catch ex As Exception

            End Try


            Try
                txt4MaxTemp.Text = Math.Round(tblss.Rows(0).Item("tempmaxmax"), 2)
            Catch ex As Exception
                txt4MaxTemp.Text = ""

            End Try

            Try
                ' The If below reads "AirTemperatureMaxcont" from this result, spelled as it is
                ' here, so it must match the procedure's output column.
                DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblMoreDay, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "AirTemperatureMax", tblss.Rows(0).Item("tempmaxmax"))
            Catch ex As Exception

            End Try

            Try
                If tblMoreDay.Rows(0).Item("AirTemperatureMaxcont").ToString > 1 Then

                    Try

                        DatabaseLayer.usp_tblDaily_GetMaxMaxTempDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0).Item("tempmaxmax"))
                        ' The highest maximum temperature's day, with 50 added on a tie.
                        txt4MaxTempDay.Text = Format(tbls.Rows(0).Item("DateTimeMilady"), "dd") + 50
                    Catch ex As Exception
                        txt4MaxTempDay.Text = ""

                    End Try

                Else
                   
                    Try
                        DatabaseLayer.usp_tblDaily_GetMaxMaxTempDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0).Item("tempmaxmax"))
                        txt4MaxTempDay.Text = Format(tbls.Rows(0).Item("DateTimeMilady"), "dd")
                    Catch ex As Exception
                        txt4MaxTempDay.Text = ""

                    End Try

                End If


            Catch ex As Exception

            End Try


            Try
                txt4MinTemp.Text = Math.Round(tblss.Rows(0).Item("tempminmin"), 2)
            Catch ex As Exception
                txt4MinTemp.Text = ""

            End Try

            Try
                ' The If below reads "AirTemperatureMincount", so changing the column here needs
                ' the matching change there.
                DatabaseLayer.usp_tblDaily_AVG_Climat_MoreDay_count(tblMoreDay, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "AirTemperatureMin", tblss.Rows(0).Item("tempminmin"))
            Catch ex As Exception

            End Try


            Try
                If tblMoreDay.Rows(0).Item("AirTemperatureMincount").ToString > 1 Then

                    Try

                        DatabaseLayer.usp_tblDaily_GetMinMinTempDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0).Item("tempminmin"))
                        ' The lowest minimum temperature's day, with 50 added on a tie.
                        txt4MinTempDay.Text = Format(tbls.Rows(0).Item("DateTimeMilady"), "dd") + 50

                    Catch ex As Exception
                        txt4MinTempDay.Text = ""

                    End Try

                Else
                    Try
                        DatabaseLayer.usp_tblDaily_GetMinMinTempDay(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, tblss.Rows(0).Item("tempminmin"))
                        txt4MinTempDay.Text = Format(tbls.Rows(0).Item("DateTimeMilady"), "dd")

                    Catch ex As Exception
                        txt4MinTempDay.Text = ""
                    End Try

                End If

            Catch ex As Exception

            End Try

            Try
                ' The count comes from the rainyCount column of the first row. An empty result
                ' shows 0, and a failed query blanks the box.
                DatabaseLayer.GettblDaily_GetRainDaysBYValue(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, 1)
                If tbls.Rows.Count <> 0 Then
                    txtRain1.Text = tbls.Rows(0).Item("rainyCount")
                Else
                    txtRain1.Text = 0
                End If
                
            Catch ex As Exception
                txtRain1.Text = ""

            End Try


            ' c is the number of days in the reporting window that the missing-day counts below
            ' are taken from.
            Dim c As Integer = 0

            ' And evaluates both sides. The month comparison is late-bound, so the item "05"
            ' equals the integer 5. For the current month, only the days up to today count. For
            ' example, on the 12th, c is 12.
            If cmbYear.SelectedItem = Format(Date.Now.Year, "0000") And cmbMonth.SelectedItem = Date.Now.Month Then
                c = Date.Now.Day
            Else
                ' For any other month, c is the full length of the month, for example 29 for
                ' February of a leap year. If the selected items cannot be converted, this throws
                ' to the outer catch. All the blocks below are then skipped, and so is the update
                ' time.
                c = Date.DaysInMonth(cmbYear.SelectedItem, cmbMonth.SelectedItem)
            End If

            Try
               
                DatabaseLayer.GettblDaily_GetDaysdonotHaveSunShine(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem)
                If tbls.Rows.Count <> 0 Then
                    ' The missing days are c minus the count returned. For example, c = 30 and
                    ' SunShine = 27 gives 3. CInt turns the cell into an integer first, so the
                    ' Round does not change it.
                    txtNoDaysSunShine.Text = (c) - Math.Round(CInt(tbls.Rows(0).Item("SunShine")), 1)
                Else
                    ' With no rows, every day in the window counts as missing.
                    txtNoDaysSunShine.Text = c
                End If
               
            Catch ex As Exception
                txtNoDaysSunShine.Text = ""
            End Try


            Try
                DatabaseLayer.GettblDaily_GetDaysdonotHavePressure(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem)
                If tbls.Rows.Count <> 0 Then
                    ' Missing pressure days are c minus PressureCount, worked out the same way as
                    ' for sunshine.
                    txtNoDaysPressure.Text = (c) - Math.Round(CInt(tbls.Rows(0).Item("PressureCount")), 1)
                Else
                    txtNoDaysPressure.Text = c
                End If

            Catch ex As Exception
                txtNoDaysPressure.Text = ""
            End Try

            Try
                DatabaseLayer.GettblDaily_GetDaysdonotHaveRain(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem)
                If tbls.Rows.Count <> 0 Then
                    ' Missing rain days are c minus RainCount from this query's own result.
                    txtNoDaysRain.Text = (c) - Math.Round(CInt(tbls.Rows(0).Item("RainCount")), 1)
                Else
                    txtNoDaysRain.Text = c
                End If

            Catch ex As Exception
                txtNoDaysRain.Text = ""
            End Try

            Try
                DatabaseLayer.GettblDaily_GetDaysdonotHaveTemp(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem)
                If tbls.Rows.Count <> 0 Then
                    ' The temperature, maximum and minimum blocks all read a column named
                    ' tempCount, each from the result of its own query.
                    txtNoDaysTemp.Text = (c) - Math.Round(CInt(tbls.Rows(0).Item("tempCount")), 1)
                Else
                    txtNoDaysTemp.Text = c
                End If

            Catch ex As Exception
                txtNoDaysTemp.Text = ""
            End Try

            Try
                DatabaseLayer.GettblDaily_GetDaysdonotHaveMaxTemp(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem)
                If tbls.Rows.Count <> 0 Then
                    txtNoDaysTempMax.Text = (c) - Math.Round(CInt(tbls.Rows(0).Item("tempCount")), 1)
                Else
                    txtNoDaysTempMax.Text = c
                End If

            Catch ex As Exception
                txtNoDaysTempMax.Text = ""
            End Try

            Try
                DatabaseLayer.GettblDaily_GetDaysdonotHaveMinTemp(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem)
                If tbls.Rows.Count <> 0 Then
                    txtNoDaysTempMin.Text = (c) - Math.Round(CInt(tbls.Rows(0).Item("tempCount")), 1)
                Else
                    txtNoDaysTempMin.Text = c
                End If

            Catch ex As Exception
                txtNoDaysTempMin.Text = ""
            End Try


            Try
                DatabaseLayer.GettblDaily_GetDaysdonotHaveVAperPressure(tbls, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem)
                If tbls.Rows.Count <> 0 Then
                    ' Missing vapour days are c minus vaperCount. A failed query blanks the box.
                    txtNoDaysVaper.Text = (c) - Math.Round(CInt(tbls.Rows(0).Item("vaperCount")), 1)
                Else
                    txtNoDaysVaper.Text = c
                End If

            Catch ex As Exception
                txtNoDaysVaper.Text = ""
            End Try


            Try
                ' The count shown is the number of rows the sampling query returns for the "Hail"
                ' label. An empty result gives 0, the same as Rows.Count would.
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
                ' The label "Thunder Storme" is passed exactly as written and must match the
                ' stored label, or the query finds no rows and 0 is shown.
                DatabaseLayer.tblSamplings_DateTime_Monthly(tbls, stWmocode, "Thunder Storme", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                If tbls.Rows.Count <> 0 Then
                    txt4DayToofan.Text = tbls.Rows.Count
                Else
                    txt4DayToofan.Text = 0
                End If

            Catch ex As Exception
                txt4DayToofan.Text = ""
            End Try

            Try
                ' Each threshold count is the number of rows returned for the given threshold and
                ' sensor label. These catches are empty, so on failure the box keeps its earlier
                ' text instead of being blanked.
                DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count(tblcount, 25, stWmocode, "Air Temperature", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                txt3DayTemp25.Text = tblcount.Rows.Count
            Catch ex As Exception

            End Try

            Try
                DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count(tblcount, 30, stWmocode, "Air Temperature", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                txt3DayTemp30.Text = tblcount.Rows.Count
            Catch ex As Exception

            End Try

            Try
                DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count(tblcount, 35, stWmocode, "Air Temperature", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                txt3DayTemp35.Text = tblcount.Rows.Count
            Catch ex As Exception

            End Try
            Try
                DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count(tblcount, 40, stWmocode, "Air Temperature", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                txt3DayTemp40.Text = tblcount.Rows.Count
            Catch ex As Exception

            End Try

            Try
                ' These visibility counts use the _koochektar procedure with thresholds 50, 100
                ' and 1000. The count is again the number of rows returned.
                DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count_koochektar(tblcount, 50, stWmocode, "Visibility", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                txt3DayDid50.Text = tblcount.Rows.Count
            Catch ex As Exception

            End Try
            Try
                DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count_koochektar(tblcount, 100, stWmocode, "Visibility", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                txt3DayDid100.Text = tblcount.Rows.Count
            Catch ex As Exception

            End Try
            Try
                DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count_koochektar(tblcount, 1000, stWmocode, "Visibility", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                txt3DayDid1000.Text = tblcount.Rows.Count
            Catch ex As Exception

            End Try

            ''barf
            Try
                ' The "Snow Depth" counts use thresholds 0, 1, 10 and 50, each written to the box
                ' named with the same number.
                DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count(tblcount, 0, stWmocode, "Snow Depth", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                txt3DayBarf0.Text = tblcount.Rows.Count
            Catch ex As Exception

            End Try
            Try
                DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count(tblcount, 1, stWmocode, "Snow Depth", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                txt3DayBarf1.Text = tblcount.Rows.Count
            Catch ex As Exception

            End Try
            Try
                DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count(tblcount, 10, stWmocode, "Snow Depth", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                txt3DayBarf10.Text = tblcount.Rows.Count
            Catch ex As Exception

            End Try

            Try
                DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count(tblcount, 50, stWmocode, "Snow Depth", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                txt3DayBarf50.Text = tblcount.Rows.Count
            Catch ex As Exception

            End Try

            Try
                ' The wind speed thresholds passed are 9.5, 19.5 and 29.5, written to the boxes
                ' named WS10, WS20 and WS30.
                DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count(tblcount, 9.5, stWmocode, "Wind Speed", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                txt3DayWS10.Text = tblcount.Rows.Count
            Catch ex As Exception

            End Try

            Try
                DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count(tblcount, 19.5, stWmocode, "Wind Speed", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                txt3DayWS20.Text = tblcount.Rows.Count
            Catch ex As Exception

            End Try

            Try
                DatabaseLayer.usp_tblSamplings_SensorAlias_Value_Count(tblcount, 29.5, stWmocode, "Wind Speed", cmbMonth.SelectedItem, cmbYear.SelectedItem)
                txt3DayWS30.Text = tblcount.Rows.Count
            Catch ex As Exception

            End Try
            Try
                ' This procedure returns a single row whose column is named after the fifth
                ' argument. The next line reads the same name, so the two strings must stay equal.
                DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "RainSumCount", 1)
                txt3DayRain1.Text = tblcount.Rows(0).Item("RainSumCount")
            Catch ex As Exception

            End Try

            Try
                ' The rain thresholds 1, 5, 10, 50, 100 and 150 each go to the box with the
                ' matching number.
                DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "RainSumCount", 5)
                txt3DayRain5.Text = tblcount.Rows(0).Item("RainSumCount")
            Catch ex As Exception

            End Try

            Try
                DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "RainSumCount", 10)
                txt3DayRain10.Text = tblcount.Rows(0).Item("RainSumCount")
            Catch ex As Exception

            End Try

            Try
                DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "RainSumCount", 50)
                txt3DayRain50.Text = tblcount.Rows(0).Item("RainSumCount")
            Catch ex As Exception

            End Try

            Try
                DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "RainSumCount", 100)
                txt3DayRain100.Text = tblcount.Rows(0).Item("RainSumCount")
            Catch ex As Exception

            End Try

            Try
                DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "RainSumCount", 150)
                txt3DayRain150.Text = tblcount.Rows(0).Item("RainSumCount")
            Catch ex As Exception

            End Try


            Try
                DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "AirTemperatureMinMIN", 0)
                ' CInt rounds half to even, so 2.5 is shown as 2 and 3.5 as 4. A DBNull cell
                ' throws, and the box keeps its text.
                txt3DayTempMin0.Text = CInt(tblcount.Rows(0).Item("AirTemperatureMinMIN"))
            Catch ex As Exception

            End Try

            Try
                DatabaseLayer.GettblDaily_AVG_Climat_MoreDay(tblcount, cmbMonth.SelectedItem, stWmocode, cmbYear.SelectedItem, "AirTemperatureMaxMAX", 0)
                ' The count for the "AirTemperatureMaxMAX" column is found with threshold 0 and
                ' converted in the same way.
                txt3DayTempMax0.Text = CInt(tblcount.Rows(0).Item("AirTemperatureMaxMAX"))
            Catch ex As Exception

            End Try
            ' This line is reached only if the day-total step did not throw, so the time shown
            ' marks the last load that got this far.
            lblupdateDateTime.Text = Date.Now.ToString
        Catch ex As Exception
            ' Only errors outside the per-box Try blocks get here. They are logged rather than
            ' shown to the user.
            WriteLog("climatload err:" & ex.Message)
        End Try
    End Sub

End Class
