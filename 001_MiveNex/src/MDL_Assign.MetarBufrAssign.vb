' Copies the METAR entry form into two outputs in one pass. The first is the shared mymetar
' object, filled through SetParameter and AddCloudGroup. The second is the BUFR object passed in,
' filled through SetParameter with an element id, a value and a replication index. Most steps
' first store a form value on mymetar, checked against limits from mdlSelectMinMax.Choose_MinMax
' or against fixed fallback limits, and then write the raw or scaled text into the matching BUFR
' element. Nearly every step has its own Try, so a failure is logged through WriteLog and the
' later steps still run. The header block must run first, because the BUFR day, hour and minute
' are read back from mymetar. Option Compare Text makes the = and <> string tests here ignore
' case.
Option Compare Text

Partial Module MDL_Assign


#Region "Assign parameter Metar to Bufr"
    ''' <summary>
    ''' mymetar and tblminmax are not declared in this method but are written by it, so any other
    ''' code that reads them sees the values left here. bufr gets every BUFR element this method
    ''' sets.
    ''' </summary>
    Public Sub _assign_bufr_parameters_metar(ByVal bufr As MDL_BUFR_CODES.CLS_METAR_BUFR)
        Dim st_bufr_param As String = "  3 07 051  "
        Dim sd_bufr_param As String = "  3 07 051 / 3 07 045  "
        Dim st_law_param As String
        Dim sd_law_param As String
        ' Holds the wind speed qualifier code, then is overwritten with the gust qualifier code;
        ' each value is passed to bufr before the next overwrite.
        Dim Code_activeelementnum As Integer
        ' Set to 0 or 1 at the minimum visibility step, then reused as that loop's counter.
        Dim NumberReplica As Integer

        Try
            ' The header block writes only to mymetar. The BUFR day, hour and minute steps read
            ' those values back from it, so this block has to stay ahead of them.
            With mymetar
                Try
                    ' The station id has its own Try so that a failure here still lets the flags
                    ' and time below be set; otherwise the outer Try would skip the rest of the
                    ' block.
                    .SetParameter(cMETAR.Parameters.StationID, mdlConfig.stIKoCode)
                Catch ex As Exception

                End Try
                ' AUTO, COR and SPECI are copied independently from the form, so a corrected
                ' special report sets both IsCorrection and IsSpecial.
                .SetParameter(cMETAR.Parameters.IsAuto, mdlConfig.MetarFrmptr.chkAuto.Checked)
                .SetParameter(cMETAR.Parameters.IsCorrection, mdlConfig.MetarFrmptr.chkCOR.Checked)
                .SetParameter(cMETAR.Parameters.IsSpecial, mdlConfig.MetarFrmptr.radioSpeci.Checked)
                .SetParameter(cMETAR.Parameters.Title, cMETAR.Titles.METAR)
                ' Choose is 1-based. SelectedIndex 0 gives KT, 1 gives MPS and 2 gives KMH. With
                ' nothing selected, SelectedIndex is -1, Math.Max(1, 0) is 1, and the unit falls
                ' back to KT.
                .SetParameter(cMETAR.Parameters.SpeedUnit, Choose(Math.Max(1, mdlConfig.MetarFrmptr.comboWindSpeedUnit.SelectedIndex + 1), cMETAR.SpeedUnits.KT, cMETAR.SpeedUnits.MPS, cMETAR.SpeedUnits.KMH))
                ' Day comes from Now, which is the machine's local clock.
                .SetParameter(cMETAR.Parameters.Day, Now.Day)
                Try
                    ' An empty remark box skips the call entirely, so no RMK value is passed for
                    ' it.
                    If mdlConfig.MetarFrmptr.txtRMK.Text <> "" Then
                        .SetParameter(cMETAR.Parameters.RMK, mdlConfig.MetarFrmptr.txtRMK.Text)
                    End If
                Catch ex As Exception

                End Try
                ' In half-hour mode the hour is whatever comboUTC shows and only the minute comes
                ' from the clock. Otherwise both are read from Now as two-digit text, e.g. 07 and
                ' 30.
                If mdlConfig.MetarFrmptr.radioMetarHalf.Checked Then
                    .SetParameter(cMETAR.Parameters.Minute, Now.ToString("mm"))
                    .SetParameter(cMETAR.Parameters.Hour, mdlConfig.MetarFrmptr.comboUTC.Text)
                Else
                    .SetParameter(cMETAR.Parameters.Minute, Now.ToString("mm"))
                    .SetParameter(cMETAR.Parameters.Hour, Now.ToString("HH"))
                End If

            End With
        Catch ex As Exception
            ' An exception outside the two inner Try blocks ends the header block at that call;
            ' the BUFR steps below still run.
            WriteLog(" Metarrrr " & ex.Message)
        End Try


        '-----------Bufr Metar----------------------
        '1

        Try
            ' The third argument is the replication index. Calls outside replication loops pass 1,
            ' and calls inside a loop pass its counter.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.ICAO_location_indicator_307051_307045_001063, mdlConfig.stIKoCode, 1)

        Catch ex As Exception
            WriteLog(" metar bufr 1 " & ex.Message)
        End Try
        '2
        Try
            ' The COR cases are tested first: COR with SPECI gives 14, COR with METAR gives 1,
            ' SPECI alone gives 6, and anything else gives 0. And evaluates both sides, which is
            ' harmless here because both are plain checkbox reads.
            If mdlConfig.MetarFrmptr.chkCOR.Checked And mdlConfig.MetarFrmptr.radioSpeci.Checked Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Aviation_product_status___routine_special_corrected_not_available___307051_307045_008079, 14, 1)
            ElseIf mdlConfig.MetarFrmptr.chkCOR.Checked And mdlConfig.MetarFrmptr.radioMetar.Checked Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Aviation_product_status___routine_special_corrected_not_available___307051_307045_008079, 1, 1)
            ElseIf mdlConfig.MetarFrmptr.radioSpeci.Checked Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Aviation_product_status___routine_special_corrected_not_available___307051_307045_008079, 6, 1)
            Else
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Aviation_product_status___routine_special_corrected_not_available___307051_307045_008079, 0, 1)
            End If
        Catch ex As Exception
            WriteLog(" metar bufr 2 " & ex.Message)
        End Try

        '3
        Try

            ' The station type is written as the fixed value 1 on every call.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Type_of_station_307051_307045_002001, 1, 1)
        Catch ex As Exception
            WriteLog(" metar bufr 3 " & ex.Message)
        End Try

        'Next ->  3.07051 / 3.07045 / 3.01011
        st_bufr_param = "  3 07 051 / 3 07 045 / 3 01 011  "
        '4
        Try
            ' Year and month are read from Now directly, while day, hour and minute below are read
            ' back from mymetar.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Year_307051_307045_301011_004001, Now.Year, 1)
        Catch ex As Exception
            WriteLog(" metar bufr 4 " & ex.Message)
        End Try
        '5
        Try
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Month_307051_307045_301011_004002, Now.Month, 1)
        Catch ex As Exception
            WriteLog(" metar bufr 5 " & ex.Message)
        End Try
        '51
        Try
            ' Reads mymetar.Day, so it relies on the header block having stored Now.Day earlier in
            ' this call.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Day_307051_307045_301011_004003, mymetar.Day, 1)
        Catch ex As Exception
            WriteLog(" metar bufr 51 " & ex.Message)
        End Try

        st_bufr_param = ""
        ' Next 3.07051/3.07045/3.01012
        st_bufr_param = "  3 07 051 / 3 07 045 / 3 01 012  "
        '6
        Try
            ' In half-hour mode this is the hour typed in comboUTC, not the clock hour, because
            ' the header block stored that value on mymetar.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Hour_307051_307045_301012_004004, mymetar.Hour, 1)
        Catch ex As Exception
            WriteLog(" metar bufr 6 " & ex.Message)
        End Try
        '7
        Try
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Minute_307051_307045_301012_004005, mymetar.Minute, 1)
        Catch ex As Exception
            WriteLog("bufr Metar 7 " & ex.Message)
        End Try
        st_bufr_param = ""
        'Next 3.07051/3.07045/3.01023
        st_bufr_param = "  3 07 051 / 3 07 045 / 3 01 023  "
        '11
        Try
            ' Latitude and longitude are passed exactly as held in mdlConfig, with no conversion
            ' in this method.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Latitude___coarse_accuracy___307051_307045_301023_005002, mdlConfig.stLattittude, 1)
        Catch ex As Exception
            WriteLog("bufr Metar 11 " & ex.Message)
        End Try
        '12
        Try
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Longitude___coarse_accuracy___307051_307045_301023_006002, mdlConfig.stLongtude, 1)
        Catch ex As Exception
            WriteLog("bufr Metar 12 " & ex.Message)
        End Try
        st_bufr_param = ""
        '13
        Try
            ' Station height also comes straight from mdlConfig.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Height_of_station_ground_above_mean_sea_level_307051_307045_007030, mdlConfig.stHeight, 1)
        Catch ex As Exception
            WriteLog("bufr Metar 13 " & ex.Message)
        End Try
        '14
        Try
            ' The value argument is left out, so SetParameter receives its optional default for
            ' this element. The same pattern is used wherever a call has an empty value slot.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Height_of_barometer_above_mean_sea_level_307051_307045_007031, , 1)
        Catch ex As Exception
            WriteLog("bufr Metar 14 " & ex.Message)
        End Try
        '15
        Try
            ' The sensor height for the wind group is the fixed value 10, not a configured value.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Height_of_sensor_above_local_ground____10m___if_the_actual_value_is_not_available___307051_307045_007032i, 10, 1)
        Catch ex As Exception
            WriteLog("bufr Metar 15 " & ex.Message)
        End Try
        '16
        ' If IsVRB_VariableWindDirection=1 Then WindDirection should Be  between min And Max and value should be number otherwise error WindDirection0 between 0 And 360
        Try
            ' With VRB ticked, the direction is stored on mymetar without limits. Without it, the
            ' direction is checked against table limits or, failing that, 0 to 360.
            If mdlConfig.MetarFrmptr.chkVRB.Checked Then
                mymetar.SetParameter(cMETAR.Parameters.IsVRB_VariableWindDirection, True)
                ' The new DataTable is replaced at once by the lookup result. tblminmax then holds
                ' the wind direction limits until the next lookup replaces it.
                tblminmax = New DataTable
                tblminmax = mdlSelectMinMax.Choose_MinMax("Wind Direction")

                If mdlConfig.MetarFrmptr.txtWindDirection.Enabled Then
                    Call mymetar.SetParameter(cMETAR.Parameters.WindDirection, mdlConfig.MetarFrmptr.txtWindDirection.Text)
                End If
            Else
                mymetar.SetParameter(cMETAR.Parameters.IsVRB_VariableWindDirection, False)
                Try

                    tblminmax = New DataTable
                    tblminmax = mdlSelectMinMax.Choose_MinMax("Wind Direction")
                    If mdlConfig.MetarFrmptr.txtWindDirection.Enabled Then
                        ' Limits come from row 0, columns MonthlySensormin and MonthlySensormax.
                        ' An empty table makes Rows(0) throw, and the catch retries with 0 to 360.
                        Call mymetar.SetParameter(cMETAR.Parameters.WindDirection, mdlConfig.MetarFrmptr.txtWindDirection.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))
                    End If
                Catch ex As Exception
                    Try
                        If mdlConfig.MetarFrmptr.txtWindDirection.Enabled Then
                            ' This retry runs on any exception from the try above, whether it came
                            ' from the lookup or from SetParameter rejecting the value against the
                            ' table limits.
                            Call mymetar.SetParameter(cMETAR.Parameters.WindDirection, mdlConfig.MetarFrmptr.txtWindDirection.Text, 0, 360)
                        End If
                    Catch ex2 As Exception

                    End Try

                End Try

            End If
        Catch ex As Exception
            ' A failure in the VRB branch or in setting the flag also ends here, so the 0 to 360
            ' retry runs for either branch.
            WriteLog("IsVRB_VariableWindDirection err " & ex.Message)
            Try
                If mdlConfig.MetarFrmptr.txtWindDirection.Enabled Then
                    Call mymetar.SetParameter(cMETAR.Parameters.WindDirection, mdlConfig.MetarFrmptr.txtWindDirection.Text, 0, 360)
                End If
            Catch ex2 As Exception

            End Try

        End Try

        Try
            ' The BUFR direction takes the textbox text whether or not the box is enabled and
            ' whether or not VRB is ticked.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Wind_direction_307051_307045_011001, mdlConfig.MetarFrmptr.txtWindDirection.Text, 1)
        Catch ex As Exception
            WriteLog("bufr Metar 16 " & ex.Message)
        End Try

        '17
        Try
            ' The variable-wind extremes are written to BUFR here, before the same textboxes are
            ' stored on mymetar at the visibility step.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Extreme_counterclockwise_wind_direction_of_a_variable_wind_307051_307045_011016, mdlConfig.MetarFrmptr.txtdndndn.Text, 1)
        Catch ex As Exception
            WriteLog("bufr Metar 17 " & ex.Message)
        End Try
        '18
        Try
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Extreme_clockwise_wind_direction_of_a_variable_wind_307051_307045_011017, mdlConfig.MetarFrmptr.txtdxdxdx.Text, 1)
        Catch ex As Exception
            WriteLog("bufr Metar 18 " & ex.Message)
        End Try
        '19
        Try
            ' The qualifier is 7 for an empty box, 1 at 52 or above, and 0 otherwise; e.g. "60"
            ' gives 1 and "12.5" gives 0. Non-numeric text makes CDbl throw, so the qualifier is
            ' not written and the step only logs.
            If mdlConfig.MetarFrmptr.txtWindSpeed_mps.Text = "" Then
                Code_activeelementnum = 7
            ElseIf CDbl(mdlConfig.MetarFrmptr.txtWindSpeed_mps.Text) >= 52 Then
                Code_activeelementnum = 1
            Else
                Code_activeelementnum = 0
            End If
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Qualifier_for_wind_speed_or_wind_gusts_307051_307045_008054i, Code_activeelementnum, 1)

        Catch ex As Exception
            WriteLog("bufr Metar 19 " & ex.Message)
        End Try
        '20
        Try
            ' Only the m/s wind speed element gets a value. The km/h and knots elements are
            ' written with the omitted default.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Wind_speed___km_or_h_____see_Note_5___307051_307045_011083, , 1)
        Catch ex As Exception
            WriteLog("bufr Metar 20 " & ex.Message)
        End Try
        '21
        ''If SpeedUnit= 1.And Not IsCalm Then WindSpeed: (numeric → 0.0:999) If SpeedUnit= 2.And Not IsCalm Then WindSpeed: (numeric→ 0.0:308)
        ''If(Not IsCalm) Then WindSpeed should be number bet min And max
        Try
            ' The wind speed row loaded here stays in tblminmax until the air temperature lookup
            ' replaces it.
            tblminmax = New DataTable
            tblminmax = mdlSelectMinMax.Choose_MinMax("wind speed")
            If mdlConfig.MetarFrmptr.txtWindSpeed_mps.Enabled Then
                Call mymetar.SetParameter(cMETAR.Parameters.WindSpeed_mps, mdlConfig.MetarFrmptr.txtWindSpeed_mps.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))
            End If
        Catch ex As Exception
            Try
                If mdlConfig.MetarFrmptr.txtWindSpeed_mps.Enabled Then
                    ' Any exception from the lookup or from the limit check leads to a second
                    ' attempt with the fixed range 0 to 60.
                    Call mymetar.SetParameter(cMETAR.Parameters.WindSpeed_mps, mdlConfig.MetarFrmptr.txtWindSpeed_mps.Text, 0, 60)
                End If
            Catch ex2 As Exception

            End Try

        End Try
        Try
            ' The speed textbox is written to the m/s element as typed, with no unit conversion
            ' in this method.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Wind_speed___m_or_s_____see_Note_5___307051_307045_011002, mdlConfig.MetarFrmptr.txtWindSpeed_mps.Text, 1)
        Catch ex As Exception
            WriteLog("bufr Metar 21 " & ex.Message)
        End Try

        '22
        Try
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Wind_speed___knots_____see_Note_5___307051_307045_011084, , 1)
        Catch ex As Exception
            WriteLog("bufr Metar 22 " & ex.Message)
        End Try
        '23
        Try
            ' Same qualifier rule as for the mean wind, applied to the gust box; e.g. a gust of
            ' "55" gives 1 and an empty box gives 7.
            If mdlConfig.MetarFrmptr.txtGustWindSpeed_mps.Text = "" Then
                Code_activeelementnum = 7
            ElseIf CDbl(mdlConfig.MetarFrmptr.txtGustWindSpeed_mps.Text) >= 52 Then
                Code_activeelementnum = 1
            Else
                Code_activeelementnum = 0
            End If
            ' The gust qualifier goes to the second qualifier element, so it does not replace the
            ' value written for the mean wind.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Qualifier_for_wind_speed_or_wind_gusts_307051_307045_008054ii, Code_activeelementnum, 1)
        Catch ex As Exception
            WriteLog("bufr Metar 23 " & ex.Message)
        End Try


        '24
        Try
            ' As with the mean wind, only the m/s gust element gets a value; the km/h and knots
            ' gust elements get the omitted default.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Maximum_wind_speed___gusts_____km_or_h_____see_Note_6___307051_307045_011085, , 1)
        Catch ex As Exception
            WriteLog("bufr Metar 24 " & ex.Message)
        End Try
        '25
        ''If(Gust) Then GustyWindSpeed should be number bet min And max
        Try
            If mdlConfig.MetarFrmptr.txtGustWindSpeed_mps.Enabled Then
                ' Gust limits are not looked up again. tblminmax still holds the "wind speed" row
                ' loaded for step 21, so that step must keep running first. If that lookup failed,
                ' tblminmax has no rows and Rows(0) throws. The catch then retries with 0 to 60.
                Call mymetar.SetParameter(cMETAR.Parameters.GustyWindSpeed_mps, mdlConfig.MetarFrmptr.txtGustWindSpeed_mps.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))
            End If
        Catch ex As Exception
            ' The log label here is reused by the knots gust step below, so "25" in the log can
            ' come from either step.
            WriteLog("bufr Metar 25 " & ex.Message)
            Try
                If mdlConfig.MetarFrmptr.txtGustWindSpeed_mps.Enabled Then
                    Call mymetar.SetParameter(cMETAR.Parameters.GustyWindSpeed_mps, mdlConfig.MetarFrmptr.txtGustWindSpeed_mps.Text, 0, 60)
                End If
            Catch ex2 As Exception

            End Try
        End Try
        Try
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Maximum_wind_speed___gusts_____knots_____see_Note_6___307051_307045_011086, , 1)
        Catch ex As Exception
            WriteLog("bufr Metar 25 " & ex.Message)
        End Try
        '26
        Try
            ' The gust m/s element takes the textbox text as typed, even when the box is disabled.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Maximum_wind_speed___gusts_____m_or_s_____see_Note_6___307051_307045_011041, mdlConfig.MetarFrmptr.txtGustWindSpeed_mps.Text, 1)
        Catch ex As Exception
            WriteLog("bufr Metar 26 " & ex.Message)
        End Try
        '27
        Try
            ' The third qualifier element is written with the omitted default.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Qualifier_for_wind_speed_or_wind_gusts____missing___to_cancel_the_previous_value___307051_307045_008054iii, , 1)
        Catch ex As Exception
            WriteLog("bufr Metar 27 " & ex.Message)
        End Try

        '28
        Try
            ' The sensor height ahead of the temperature elements is the fixed value 2.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Height_of_sensor_above_local_ground____2m___if_the_actual_value_is_not_available___307051_307045_007032ii, 2, 1)
        Catch ex As Exception
            WriteLog("bufr Metar 28 " & ex.Message)
        End Try

        '-----Air trmperature
        '29
        ''If(Not IsAirTemp_Missing) Then should be bet min And max
        Try
            ' Air temperature limits come from the "Air Temperature" row. On any failure the value
            ' is checked again against the fixed range -50 to 50.
            tblminmax = New DataTable
            tblminmax = mdlSelectMinMax.Choose_MinMax("Air Temperature")
            If mdlConfig.MetarFrmptr.txtAirTemp.Enabled Then
                Call mymetar.SetParameter(cMETAR.Parameters.AirTemperature, mdlConfig.MetarFrmptr.txtAirTemp.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))
            End If


        Catch ex As Exception
            WriteLog("txtAirTemp Metar  " & ex.Message)
            Try
                If mdlConfig.MetarFrmptr.txtAirTemp.Enabled Then
                    Call mymetar.SetParameter(cMETAR.Parameters.AirTemperature, mdlConfig.MetarFrmptr.txtAirTemp.Text, -50, 50)
                End If
            Catch ex2 As Exception

            End Try

        End Try

        Try
            ' The BUFR temperature takes the textbox text in Celsius as typed, whether or not it
            ' passed the mymetar check.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Temperature___Celsius___307051_307045_012023, mdlConfig.MetarFrmptr.txtAirTemp.Text, 1)
        Catch ex As Exception
            WriteLog("bufr Metar 29 " & ex.Message)
        End Try

        ' ------------------DewPOint T Td
        Try
            If mdlConfig.MetarFrmptr.txtDewPoint.Enabled Then
                ' The dew point uses only fixed limits of -50 to 50, with no table lookup and no
                ' retry.
                Call mymetar.SetParameter(cMETAR.Parameters.DewPoint, mdlConfig.MetarFrmptr.txtDewPoint.Text, -50, 50)
            End If
        Catch ex As Exception
            WriteLog("txtDewPoint Metar46 " & ex.Message)
        End Try
        '30
        Try
            ' As with temperature, the dew point text goes to BUFR unchanged even if mymetar
            ' rejected it.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Dew_point___Celsius___307051_307045_012024, mdlConfig.MetarFrmptr.txtDewPoint.Text, 1)
        Catch ex As Exception
            WriteLog("bufr Metar 30 " & ex.Message)
        End Try
        '31
        Try
            ' The sensor height element after the temperature pair is written with the omitted
            ' default.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307051_307045_007032iii, , 1)
        Catch ex As Exception
            WriteLog("bufr Metar 31 " & ex.Message)
        End Try
        '32
        ''If(Not IsQNHinch_Missing) Then QNH_INCH should be number
        Try
            ' The inch QNH is handled only when its checkbox is ticked. An enabled box is checked
            ' against 0 to 50, and a disabled box stores -1.
            If mdlConfig.MetarFrmptr.chkQNH_Inch.Checked Then
                mduMain.WriteLog("chkQNH_Inch.Checked ")
                If mdlConfig.MetarFrmptr.txtQNH_inch.Enabled Then
                    mduMain.WriteLog("txtQNH_inch.Enabled")
                    Try
                        ' The inner Try catches a rejected inch value, so the outer catch only
                        ' sees failures from the checks around it. Both catches log the same text.
                        mymetar.SetParameter(cMETAR.Parameters.QNH_pressure_Inch, mdlConfig.MetarFrmptr.txtQNH_inch.Text, 0, 50)
                    Catch ex As Exception
                        WriteLog("txtQNH_i  nch Metar48 " & ex.Message)
                    End Try
                Else
                    mduMain.WriteLog("chkQNH_Inch.enabled Else ")
                    mymetar.SetParameter(cMETAR.Parameters.QNH_pressure_Inch, -1)

                End If
            End If
        Catch ex As Exception
            WriteLog("txtQNH_i  nch Metar48 " & ex.Message)
        End Try

        '33
        Try
            If mdlConfig.MetarFrmptr.txtQNH.Enabled Then
                ' Hectopascal QNH is checked against the fixed range 800 to 1200, and the catch
                ' repeats the same call with the same limits.
                Call mymetar.SetParameter(cMETAR.Parameters.QNH_pressure, mdlConfig.MetarFrmptr.txtQNH.Text, 800, 1200)
            End If
        Catch ex As Exception
            WriteLog("txtQNH Metar 17 " & ex.Message)
            Try
                If mdlConfig.MetarFrmptr.txtQNH.Enabled Then
                    Call mymetar.SetParameter(cMETAR.Parameters.QNH_pressure, mdlConfig.MetarFrmptr.txtQNH.Text, 800, 1200)
                End If
            Catch ex2 As Exception

            End Try

        End Try
        '34
        Try
            ' The string is converted implicitly and multiplied by 100, so "1013" becomes 101300,
            ' hectopascals to pascals. An empty or non-numeric box throws on conversion, the
            ' element is not written, and the step only logs.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Altimeter_setting___QNH___307051_307045_010052, mdlConfig.MetarFrmptr.txtQNH.Text * 100, 1)
        Catch ex As Exception
            WriteLog("bufr Metar 32 " & ex.Message)
        End Try
        '35
        Try
            ' The general weather indicator is written with the omitted default.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.General_Weather_Indicator_TAF_or_METAR_307051_307045_020009, , 1)
        Catch ex As Exception
            WriteLog("bufr Metar 33 " & ex.Message)
        End Try
        '36
        st_bufr_param = ""
        st_bufr_param = "  3 07 051 / 3 07 046  "
        Try  ''''VVV
            If mdlConfig.MetarFrmptr.txtdndndn.Enabled Then
                ' The variable-wind extremes go to mymetar without limits. They are the same boxes
                ' already written to BUFR in the wind steps.
                Call mymetar.SetParameter(cMETAR.Parameters.WindDirection_dndndn, mdlConfig.MetarFrmptr.txtdndndn.Text)
            End If
            If mdlConfig.MetarFrmptr.txtdxdxdx.Enabled Then
                Call mymetar.SetParameter(cMETAR.Parameters.WindDirection_dxdxdx, mdlConfig.MetarFrmptr.txtdxdxdx.Text)
            End If
            If mdlConfig.MetarFrmptr.txtHVisibility.Enabled Then
                ' With "over 10 km" ticked, mymetar gets 10000 in place of the textbox. The BUFR
                ' prevailing visibility below takes the textbox in metres, 10000 for 10 km or more.
                Call mymetar.SetParameter(cMETAR.Parameters.HorisontalVisibility, IIf(mdlConfig.MetarFrmptr.chkOver10k.Checked = True, 10000, mdlConfig.MetarFrmptr.txtHVisibility.Text))
            End If

        Catch ex As Exception
            WriteLog(" Metar txtHVisibility " & ex.Message)
        End Try
        '37
        Try
            ' Kilometres are scaled by 1000 and the result is capped at 10000; e.g. "5" with Km
            ' gives 5000, "12" with Km gives 10000, and "8000" in metres stays 8000. Under Option
            ' Compare Text, "KM" and "km" also match.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Prevailing_visibility_307051_307046_020060, Math.Min(10000, CDbl(mdlConfig.MetarFrmptr.txtHVisibility.Text * IIf(mdlConfig.MetarFrmptr.CmbVisibility.SelectedItem = "Km", 1000, 1))), 1)
        Catch ex As Exception
            WriteLog("bufr Metar 34 " & ex.Message)
        End Try
        st_bufr_param = ""
        '---------------------------------------
        st_bufr_param = " Delayed replication of two descriptors "
        ' An empty change box gives 0, so the loop below reads 1 To 0 and runs no times. Any text
        ' gives one pass with replica index 1.
        If mdlConfig.MetarFrmptr.txtVisibilityChange.Text = "" Then NumberReplica = 0 Else NumberReplica = 1
        ' The end value is read once at loop entry, before the counter is set to 1, so reusing
        ' NumberReplica as the counter does not change the number of passes.
        For NumberReplica = 1 To NumberReplica
            ''Number of replication (up to 2)	     = 1
            Try
                ' The replication count element is written with the omitted default.
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Number_of_replication___up_to_2___307051_307046_031001, , 1)
            Catch ex As Exception
                WriteLog("bufr Metar 35 " & ex.Message)
            End Try
            Try
                ' The combo index is shifted down by one, so index 1 stores 0, index 2 stores 1,
                ' and so on.
                mymetar.SetParameter(cMETAR.Parameters.MinimumVisibilityDirection, mdlConfig.MetarFrmptr.comboVisibilityDirection.SelectedIndex - 1)
            Catch ex As Exception
                WriteLog(" Metar comboVisibilityDirection err" & ex.Message)
            End Try
            Try
                ' Each combo step is 45 degrees: index 1 gives 0, index 3 gives 90 and index 8
                ' gives 315.
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Bearing_or_azimuth___direction_of_minimum_visibility_observed___307051_307046_005021_, (mdlConfig.MetarFrmptr.comboVisibilityDirection.SelectedIndex - 1) * 45, NumberReplica)
            Catch ex As Exception
                WriteLog("bufr Metar 36 " & ex.Message)
            End Try
            Try
                ' mymetar gets the minimum visibility only when the box is enabled. The BUFR
                ' element on the next line is written whenever the loop runs.
                If mdlConfig.MetarFrmptr.txtVisibilityChange.Enabled Then
                    Call mymetar.SetParameter(cMETAR.Parameters.MinimumVisibility, mdlConfig.MetarFrmptr.txtVisibilityChange.Text)
                End If
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Minimum_visibility_307051_307046_020059_, mdlConfig.MetarFrmptr.txtVisibilityChange.Text, NumberReplica)
            Catch ex As Exception
                WriteLog("bufr Metar 37 " & ex.Message)
            End Try

        Next
        st_bufr_param = ""
        st_bufr_param = ""
        '*********************************************
        st_bufr_param = "  3 07 051 / 3 07 013  "
        st_law_param = " Delayed replication of 6 descriptors "
        ' more classes according to Kazheme Value

        For z = 1 To 0
            Try
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Number_of_replication___up_to_4___307051_307013_031001, , 1)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Runway_designator_307051_307013_001064_, , z)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Qualification_for_runway_visual_range_307051_307013_008014i_, , z)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Runway_visual_range_307051_307013_020061i_, , z)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Qualification_for_runway_visual_range_307051_307013_008014ii_, , z)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Runway_visual_range_307051_307013_020061ii_, , z)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Tendency_of_runway_visual_range_307051_307013_020018_, , z)
            Catch ex As Exception
                WriteLog("bufr Metar 38 " & ex.Message)
            End Try
        Next
        st_law_param = ""
        st_bufr_param = ""

        st_bufr_param = "  3 07 051 / 3 07 014  "
        st_law_param = " Delayed replication of 1 descriptor "
        Try
            ''Problem
            If mdlConfig.MetarFrmptr.txtPhenomena.Enabled Then
                ' Present and recent weather go to mymetar as free text; the enabled state of each
                ' box decides whether it is passed.
                Call mymetar.SetParameter(cMETAR.Parameters.ObservedWeather_Text, mdlConfig.MetarFrmptr.txtPhenomena.Text)

            End If
            If mdlConfig.MetarFrmptr.txtPrePhenomena.Enabled Then
                Call mymetar.SetParameter(cMETAR.Parameters.RecentWeather_Text, mdlConfig.MetarFrmptr.txtPrePhenomena.Text)
            End If
        Catch ex As Exception
            WriteLog("bufr Metar 241 " & ex.Message)
        End Try
        For z = 1 To 0

            Try
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Number_of_replication___up_to_3___307051_307014_031001, , 1)
            Catch ex As Exception
                WriteLog("bufr Metar 39 " & ex.Message)
            End Try
            Try
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Significant_present_weather_307051_307014_020019_, mdlConfig.MetarFrmptr.txtPhenomena.Text, z)
            Catch ex As Exception
                WriteLog("bufr Metar 40 " & ex.Message)
            End Try

        Next
        st_law_param = ""
        st_bufr_param = ""

        st_bufr_param = "  3 07 051 / 3 07 047  "
        st_law_param = " Delayed replication of 5 descriptor "
        Try
            ' Five groups are added in order: three low layers, one middle and one high. The type
            ' is CB or TCU when the combo says so, in any case, and NOT_SET otherwise. All five
            ' share one Try, so an exception in one group skips the groups after it.
            mymetar.AddCloudGroup(mdlConfig.MetarFrmptr.txtLowCloudAmount1.Text, IIf(mdlConfig.MetarFrmptr.comboLowCloudType1.Text = "CB", cMETAR.CloudTypes.CB, IIf(mdlConfig.MetarFrmptr.comboLowCloudType1.Text = "TCU", cMETAR.CloudTypes.TCU, cMETAR.CloudTypes.NOT_SET)), mdlConfig.MetarFrmptr.txtLowCloudHeight1.Text)

            mymetar.AddCloudGroup(mdlConfig.MetarFrmptr.txtLowCloudAmount2.Text, IIf(mdlConfig.MetarFrmptr.comboLowCloudType2.Text = "CB", cMETAR.CloudTypes.CB, IIf(mdlConfig.MetarFrmptr.comboLowCloudType2.Text = "TCU", cMETAR.CloudTypes.TCU, cMETAR.CloudTypes.NOT_SET)), mdlConfig.MetarFrmptr.txtLowCloudHeight2.Text)
            mymetar.AddCloudGroup(mdlConfig.MetarFrmptr.txtLowCloudAmount3.Text, IIf(mdlConfig.MetarFrmptr.comboLowCloudType3.Text = "CB", cMETAR.CloudTypes.CB, IIf(mdlConfig.MetarFrmptr.comboLowCloudType3.Text = "TCU", cMETAR.CloudTypes.TCU, cMETAR.CloudTypes.NOT_SET)), mdlConfig.MetarFrmptr.txtLowCloudHeight3.Text)
            mymetar.AddCloudGroup(mdlConfig.MetarFrmptr.txtMidCloudAmount.Text, IIf(mdlConfig.MetarFrmptr.comboMidCloudType.Text = "CB", cMETAR.CloudTypes.CB, IIf(mdlConfig.MetarFrmptr.comboMidCloudType.Text = "TCU", cMETAR.CloudTypes.TCU, cMETAR.CloudTypes.NOT_SET)), mdlConfig.MetarFrmptr.txtMidCloudHeight.Text)
            mymetar.AddCloudGroup(mdlConfig.MetarFrmptr.txtHighCloudAmount.Text, IIf(mdlConfig.MetarFrmptr.comboHighCloudType.Text = "CB", cMETAR.CloudTypes.CB, IIf(mdlConfig.MetarFrmptr.comboHighCloudType.Text = "TCU", cMETAR.CloudTypes.TCU, cMETAR.CloudTypes.NOT_SET)), mdlConfig.MetarFrmptr.txtHighCloudHeight.Text)
        Catch ex As Exception
            WriteLog(" Metar AddCloudGroup " & ex.Message)
        End Try
        Try

            For a = 1 To 0
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Number_of_replications_307051_307047_031001, , 1)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Vertical_significance_307051_307047_008002_, , a)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Cloud_amount_307051_307047_020011_, , a)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Cloud_type_307051_307047_020012_, , a)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Height_of_base_of_cloud___m___307051_307047_020013_, , a)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Height_of_base_of_cloud___feet___307051_307047_020092_, , a)
            Next
        Catch ex As Exception
            WriteLog("bufr Metar 41 " & ex.Message)
        End Try
        st_law_param = ""
        '47

        Try

            ' A blank box stores -2 on mymetar and writes the BUFR metre element with the omitted
            ' default. Text containing "/" stores -1 and also writes the default. Any other text
            ' goes to both as typed.
            If mdlConfig.MetarFrmptr.txtVVisibility.Text.Trim = "" Then
                mymetar.SetParameter(cMETAR.Parameters.VerticalVisibility, -2)
                Try
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Vertical_visibility___m___307051_307047_020002, , 1)
                Catch ex As Exception

                    WriteLog("bufr Metar 42 " & ex.Message)
                End Try

            Else
                If mdlConfig.MetarFrmptr.txtVVisibility.Text.Contains("/") Then
                    mymetar.SetParameter(cMETAR.Parameters.VerticalVisibility, -1)
                    Try
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Vertical_visibility___m___307051_307047_020002, , 1)
                    Catch ex As Exception

                        WriteLog("bufr Metar 43 " & ex.Message)
                    End Try
                Else
                    mymetar.SetParameter(cMETAR.Parameters.VerticalVisibility, mdlConfig.MetarFrmptr.txtVVisibility.Text)

                    Try
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Vertical_visibility___m___307051_307047_020002, mdlConfig.MetarFrmptr.txtVVisibility.Text, 1)
                    Catch ex As Exception

                        WriteLog("bufr Metar 44 " & ex.Message)
                    End Try
                End If



            End If

        Catch ex As Exception
            WriteLog("bufr Metar 45 " & ex.Message)
        End Try

        Try
            ' The feet element is the text multiplied by 10/3, so "30" gives 100. For blank or
            ' slash text the string conversion throws, and this step only logs.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Vertical_visibility___feet___307051_307047_020091, mdlConfig.MetarFrmptr.txtVVisibility.Text * 3.3333333333333335, 1)
        Catch ex As Exception

            WriteLog("bufr Metar 46 " & ex.Message)
        End Try
        st_bufr_param = ""
        ' Next 3.07051/3.07016
        st_bufr_param = "  3 07 051 / 3 07 016  "
        st_law_param = " Delayed replication of 1 descriptor "
        For y = 1 To 0
            Try
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Number_of_replication___up_to_3___307051_307016_031001, , 1)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Significant_recent_weather_phenomena_307051_307016_020020_, mdlConfig.MetarFrmptr.txtPrePhenomena.Text, y)
            Catch ex As Exception
                WriteLog("bufr Metar 47 " & ex.Message)
            End Try

        Next
        st_bufr_param = ""
        st_law_param = ""
        '3070517 Runway designator
        st_bufr_param = "  3 07 051 / 3 07 017  "
        st_law_param = " Delayed replication of 1 descriptor "
        For d = 1 To 0
            Try

                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Number_of_replication_307051_307017_031001, , 1)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Runway_designator_of_the_runway_affected_by_wind_shear___including_ALL___307051_307017_011070_, , d)
            Catch ex As Exception
                WriteLog("bufr Metar 48 " & ex.Message)
            End Try


        Next
        st_law_param = ""
        st_bufr_param = ""
        '3070549 Sea. Surf . state agreedment with UN using
        st_bufr_param = "  3 07 051 / 3 07 049  "
        st_law_param = " Delayed replication of 2 descriptors "
        Try
            If mdlConfig.MetarFrmptr.txtSeaTemp.Enabled Then
                ' The sea temperature is passed to mymetar without limits when its box is enabled.
                Call mymetar.SetParameter(cMETAR.Parameters.SeaTemperature, mdlConfig.MetarFrmptr.txtSeaTemp.Text)
            End If
        Catch ex As Exception
            WriteLog(" Metar txtSeaTemp " & ex.Message)
        End Try
        Try
            ' Only index 1 or higher is stored, shifted down by one, so index 1 stores 0.
            If mdlConfig.MetarFrmptr.comboSeaState.Enabled AndAlso mdlConfig.MetarFrmptr.comboSeaState.SelectedIndex >= 1 Then
                Call mymetar.SetParameter(cMETAR.Parameters.SeaState, mdlConfig.MetarFrmptr.comboSeaState.SelectedIndex - 1)
            End If

        Catch ex As Exception
            WriteLog(" Metar comboSeaState " & ex.Message)
        End Try


        ' This loop always runs exactly once, with dd equal to 1, so the sea block is always
        ' written to BUFR.
        For dd = 1 To 1
            Try
                ' The replication factor is forced to 1 whether or not any sea fields are filled.
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Short_delayed_replication_factor___0_or_1___307051_307049_031000, 1, 1)
                Try
                    ' The sea temperature text goes to BUFR even when the box is disabled. The
                    ' inner Try lets the wave step run if this call fails.
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Sea_or_water_temperature_307051_307049_022043_, mdlConfig.MetarFrmptr.txtSeaTemp.Text, dd)
                Catch ex As Exception
                    WriteLog("bufr Metar 49 " & ex.Message)
                End Try
                Try
                    ' The wave value is the sea-state index minus one, the same shift used for
                    ' mymetar; e.g. index 3 writes 2. Unlike the mymetar call, it is written for
                    ' any index.
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Height_of_waves_307051_307049_022021_, mdlConfig.MetarFrmptr.comboSeaState.SelectedIndex - 1, dd)
                Catch ex As Exception
                    WriteLog("bufr Metar 50 " & ex.Message)
                End Try
            Catch ex As Exception
                WriteLog("bufr Metar 51 " & ex.Message)
            End Try

        Next
        st_law_param = ""
        st_bufr_param = ""
        '3070550 Glble Gen Cndtn of Rnway useless after lndng varifation = 1.07048 

        st_bufr_param = "  3 07 051 / 3 07 050  "
        st_law_param = " Delayed replication of one descriptor "
        For c = 1 To 0
            Try

                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Short_delayed_replication_factor___0_or_1___307051_307050_031000, , 1)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.General_condition_of_runway_307051_307050_020085i_, , c)
            Catch ex As Exception
                WriteLog("bufr Metar 38 " & ex.Message)
            End Try
        Next
        st_law_param = ""

        ' Rnway Depost desc Replication to all Climate
        st_bufr_param = ""
        st_law_param = " Delayed replication of two descriptors "
        For r = 1 To 0
            Try
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Number_of_replications_307051_307050_031001i, , 1)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Runway_designator_307051_307050_001064i_, , r)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.General_condition_of_runway_307051_307050_020085ii_, , r)
            Catch ex As Exception
                WriteLog("bufr Metar 39 " & ex.Message)
            End Try
        Next
        st_law_param = ""

        st_law_param = " Delayed replication of 5 descriptors "
        ' Rnway Detail all climate one line
        For E = 1 To 0
            Try
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Number_of_replications_307051_307050_031001ii, , 1)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Runway_designator_307051_307050_001064ii_, , E)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Runway_deposits_307051_307050_020086_, , E)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Runway_contamination_307051_307050_020087_, , E)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Depth_of_runway_deposits_307051_307050_020088_, , E)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Runway_friction_coefficient_307051_307050_020089_, , E)
            Catch ex As Exception
                WriteLog("bufr Metar 40 " & ex.Message)
            End Try
        Next
        st_law_param = ""
        st_bufr_param = ""
        st_law_param = " Delayed replication of one descriptor "

        st_bufr_param = ""
        For i = 1 To 0

            Try
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Replication_count___0_to_3_normally___307051_031001, , 1)
                st_bufr_param = "  3 07 051 / 3 07 048  "
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Change_qualifier_for_trend_type_forecast_307051_307048_008016_, , i)
                st_law_param = " Delayed replication of two descriptors "

                For z = 1 To 0
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Number_of_replications___0_1_or_2___307051_307048_031001_, , z)
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Qualifier_for_time_of_forecast_change_307051_307048_008017_, , z)

                    st_bufr_param = "  3 07 051 / 3 07 048 / 3 01 012  "
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Hour_307051_307048_301012_004004_, , z)
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Minute_307051_307048_301012_004005_, , z)
                    st_bufr_param = ""

                Next
                st_law_param = " Delayed replication of twelve descriptors "

                For t = 1 To 1
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Short_delayed_replication_count___0_or_1___307051_307048_031000i_, 1, t)
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Height_of_sensor_above_local_ground____10m___if_the_actual_value_is_not_available___307051_307048_007032i_, , t)
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Wind_direction_307051_307048_011001_, , t)
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Qualifier_for_wind_speed_or_wind_gusts_307051_307048_008054i_, , t)
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Wind_speed___km_or_h_____see_Note_5___307051_307048_011083_, , t)
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Wind_speed___knots_____see_Note_5___307051_307048_011084_, , t)
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Wind_speed___m_or_s_____see_Note_5___307051_307048_011002_, , t)
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Qualifier_for_wind_speed_or_wind_gusts_307051_307048_008054ii_, , t)
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Maximum_wind_speed___gusts_____km_or_h_____see_Note_6___307051_307048_011085_, , t)
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Maximum_wind_speed___gusts_____knots_____see_Note_6___307051_307048_011086_, , t)
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Maximum_wind_speed___gusts_____m_or_s_____see_Note_6___307051_307048_011041_, , t)
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Qualifier_for_wind_speed_or_wind_gusts____missing___to_cancel_the_previous_value___307051_307048_008054iii_, , t)
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307051_307048_007032ii_, , t)

                Next
                st_law_param = ""
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.General_weather_indicator_307051_307048_020009_, , i)
                st_law_param = " Delayed replication of one descriptor "

                For t = 1 To 0
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Short_delayed_replication_count___0_or_1___307051_307048_031000ii_, , t)
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Prevailing_visibility_307051_307048_020060_, , t)
                Next
                st_law_param = ""

                st_bufr_param = "  3 07 051 / 3 07 048 / 3 07 014  "
                st_law_param = " Delayed replication of 1 descriptor "
                For c = 1 To 0
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Number_of_replication___up_to_3___307051_307048_307014_031001_, , c)
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Significant_present_weather_307051_307048_307014_020019_, , c)
                Next
                st_law_param = ""
                st_bufr_param = ""


                st_bufr_param = "  3 07 051 / 3 07 048 / 3 07 047  "
                st_law_param = " Delayed replication of 5 descriptor "
                For f = 1 To 0
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Number_of_replications_307051_307048_307047_031001_, , f)
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Vertical_significance_307051_307048_307047_008002_, , f)
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Cloud_amount_307051_307048_307047_020011_, , f)
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Cloud_type_307051_307048_307047_020012_, , f)
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Height_of_base_of_cloud___m___307051_307048_307047_020013_, , f)
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Height_of_base_of_cloud___feet___307051_307048_307047_020092_, , f)
                Next
                st_law_param = ""
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Vertical_visibility___m___307051_307048_307047_020002_, , i)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_METAR_BUFR.Parameters.Vertical_visibility___feet___307051_307048_307047_020091_, , i)

                st_bufr_param = ""

            Catch ex As Exception
                WriteLog("bufr Metar last next " & ex.Message)
            End Try

        Next
        st_bufr_param = ""

        st_law_param = ""
        'End Metar Bufr
        st_bufr_param = ""
        ' The RVR, wind shear and runway state text groups are built only when this box is ticked.
        ' This section has no Try, so an exception here reaches the caller.
        If mdlConfig.MetarFrmptr.chkShowRVR.Checked Then
            ' Each group starts empty, so a section with no input passes an empty string to
            ' mymetar.
            Dim S_RVR As String = ""
            Dim S_WS As String = ""
            Dim S_band As String = ""
            '__________ RVR_______________________
            If mdlConfig.MetarFrmptr.txtRVR1band.Text.Trim <> "" Then
                S_RVR &= " R" & Format(Val(mdlConfig.MetarFrmptr.txtRVR1band.Text), "00")
                ' Combo index 0 counts as no selection, so only index 1 or higher appends the
                ' combo text. The same rule applies to every combo in this section.
                If mdlConfig.MetarFrmptr.comboRVR1parallel.SelectedIndex >= 1 Then S_RVR &= mdlConfig.MetarFrmptr.comboRVR1parallel.Text
                S_RVR &= "/"
                If mdlConfig.MetarFrmptr.comboRVR1minVis.SelectedIndex >= 1 Then S_RVR &= mdlConfig.MetarFrmptr.comboRVR1minVis.Text
                ' A mean value above 0 gives the single four-digit form, e.g. 550 becomes 0550.
                ' Otherwise the min V max form is built from the two range boxes.
                If Val(mdlConfig.MetarFrmptr.txtRVR1meanVis.Text) > 0 Then
                    If mdlConfig.MetarFrmptr.txtRVR1meanVis.Text.Contains("/") = True Then
                        S_RVR &= "////"
                    Else
                        S_RVR &= Format(Val(mdlConfig.MetarFrmptr.txtRVR1meanVis.Text), "0000")
                    End If
                    ' Only the first character of the tendency combo text is appended.
                    If mdlConfig.MetarFrmptr.comboRVR1changeVis.SelectedIndex >= 1 Then S_RVR &= mdlConfig.MetarFrmptr.comboRVR1changeVis.Text(0)
                Else
                    If mdlConfig.MetarFrmptr.txtRVR1minVis.Text.Contains("/") = True Then
                        S_RVR &= "////"
                    Else
                        S_RVR &= Format(Val(mdlConfig.MetarFrmptr.txtRVR1minVis.Text), "0000")
                    End If
                    ' The range form joins two four-digit values with V; e.g. min 400 and max 800
                    ' give 0400V0800, and a box containing "/" gives ////.
                    S_RVR &= "V"
                    If mdlConfig.MetarFrmptr.txtRVR1maxVis.Text.Contains("/") = True Then
                        S_RVR &= "////"
                    Else
                        S_RVR &= Format(Val(mdlConfig.MetarFrmptr.txtRVR1maxVis.Text), "0000")
                    End If
                    If mdlConfig.MetarFrmptr.comboRVR1changeVis2.SelectedIndex >= 1 Then S_RVR &= mdlConfig.MetarFrmptr.comboRVR1changeVis2.Text(0)
                End If
            End If
            ' Runway 2 repeats the runway 1 rules and appends its own group, which also starts
            ' with a space.
            If mdlConfig.MetarFrmptr.txtRVR2band.Text.Trim <> "" Then
                S_RVR &= " R" & Format(Val(mdlConfig.MetarFrmptr.txtRVR2band.Text), "00")
                If mdlConfig.MetarFrmptr.comboRVR2parallel.SelectedIndex >= 1 Then S_RVR &= mdlConfig.MetarFrmptr.comboRVR2parallel.Text
                S_RVR &= "/"
                If mdlConfig.MetarFrmptr.comboRVR2minVis.SelectedIndex >= 1 Then S_RVR &= mdlConfig.MetarFrmptr.comboRVR2minVis.Text
                If Val(mdlConfig.MetarFrmptr.txtRVR2meanVis.Text) > 0 Then
                    If mdlConfig.MetarFrmptr.txtRVR2meanVis.Text.Contains("/") = True Then
                        S_RVR &= "////"
                    Else
                        S_RVR &= Format(Val(mdlConfig.MetarFrmptr.txtRVR2meanVis.Text), "0000")
                    End If
                    If mdlConfig.MetarFrmptr.comboRVR2changeVis.SelectedIndex >= 1 Then S_RVR &= mdlConfig.MetarFrmptr.comboRVR2changeVis.Text(0)
                Else
                    If mdlConfig.MetarFrmptr.txtRVR2minVis.Text.Contains("/") = True Then
                        S_RVR &= "////"
                    Else
                        S_RVR &= Format(Val(mdlConfig.MetarFrmptr.txtRVR2minVis.Text), "0000")
                    End If
                    S_RVR &= "V"
                    If mdlConfig.MetarFrmptr.txtRVR2maxVis.Text.Contains("/") = True Then
                        S_RVR &= "////"
                    Else
                        S_RVR &= Format(Val(mdlConfig.MetarFrmptr.txtRVR2maxVis.Text), "0000")
                    End If
                    If mdlConfig.MetarFrmptr.comboRVR2changeVis2.SelectedIndex >= 1 Then S_RVR &= mdlConfig.MetarFrmptr.comboRVR2changeVis2.Text(0)
                End If
            End If
            ' Runway 3 follows the same rules and is appended after runways 1 and 2.
            If mdlConfig.MetarFrmptr.txtRVR3band.Text.Trim <> "" Then
                S_RVR &= " R" & Format(Val(mdlConfig.MetarFrmptr.txtRVR3band.Text), "00")
                If mdlConfig.MetarFrmptr.comboRVR3parallel.SelectedIndex >= 1 Then S_RVR &= mdlConfig.MetarFrmptr.comboRVR3parallel.Text
                S_RVR &= "/"
                If mdlConfig.MetarFrmptr.comboRVR3minVis.SelectedIndex >= 1 Then S_RVR &= mdlConfig.MetarFrmptr.comboRVR3minVis.Text
                If Val(mdlConfig.MetarFrmptr.txtRVR3meanVis.Text) > 0 Then
                    If mdlConfig.MetarFrmptr.txtRVR3meanVis.Text.Contains("/") = True Then
                        S_RVR &= "////"
                    Else
                        S_RVR &= Format(Val(mdlConfig.MetarFrmptr.txtRVR3meanVis.Text), "0000")
                    End If
                    If mdlConfig.MetarFrmptr.comboRVR3changeVis.SelectedIndex >= 1 Then S_RVR &= mdlConfig.MetarFrmptr.comboRVR3changeVis.Text(0)
                Else
                    If mdlConfig.MetarFrmptr.txtRVR3minVis.Text.Contains("/") = True Then
                        S_RVR &= "////"
                    Else
                        S_RVR &= Format(Val(mdlConfig.MetarFrmptr.txtRVR3minVis.Text), "0000")
                    End If
                    S_RVR &= "V"
                    If mdlConfig.MetarFrmptr.txtRVR3maxVis.Text.Contains("/") = True Then
                        S_RVR &= "////"
                    Else
                        S_RVR &= Format(Val(mdlConfig.MetarFrmptr.txtRVR3maxVis.Text), "0000")
                    End If
                    If mdlConfig.MetarFrmptr.comboRVR3changeVis2.SelectedIndex >= 1 Then S_RVR &= mdlConfig.MetarFrmptr.comboRVR3changeVis2.Text(0)
                End If
            End If
            ' Runway 4 is the last of the four groups, and the groups keep this order in S_RVR.
            If mdlConfig.MetarFrmptr.txtRVR4band.Text.Trim <> "" Then
                S_RVR &= " R" & Format(Val(mdlConfig.MetarFrmptr.txtRVR4band.Text), "00")
                If mdlConfig.MetarFrmptr.comboRVR4parallel.SelectedIndex >= 1 Then S_RVR &= mdlConfig.MetarFrmptr.comboRVR4parallel.Text
                S_RVR &= "/"
                If mdlConfig.MetarFrmptr.comboRVR4minVis.SelectedIndex >= 1 Then S_RVR &= mdlConfig.MetarFrmptr.comboRVR4minVis.Text
                If Val(mdlConfig.MetarFrmptr.txtRVR4meanVis.Text) > 0 Then
                    If mdlConfig.MetarFrmptr.txtRVR4meanVis.Text.Contains("/") = True Then
                        S_RVR &= "////"
                    Else
                        S_RVR &= Format(Val(mdlConfig.MetarFrmptr.txtRVR4meanVis.Text), "0000")
                    End If
                    If mdlConfig.MetarFrmptr.comboRVR4changeVis.SelectedIndex >= 1 Then S_RVR &= mdlConfig.MetarFrmptr.comboRVR4changeVis.Text(0)
                Else
                    If mdlConfig.MetarFrmptr.txtRVR4minVis.Text.Contains("/") = True Then
                        S_RVR &= "////"
                    Else
                        S_RVR &= Format(Val(mdlConfig.MetarFrmptr.txtRVR4minVis.Text), "0000")
                    End If
                    S_RVR &= "V"
                    If mdlConfig.MetarFrmptr.txtRVR4maxVis.Text.Contains("/") = True Then
                        S_RVR &= "////"
                    Else
                        S_RVR &= Format(Val(mdlConfig.MetarFrmptr.txtRVR4maxVis.Text), "0000")
                    End If
                    If mdlConfig.MetarFrmptr.comboRVR4changeVis2.SelectedIndex >= 1 Then S_RVR &= mdlConfig.MetarFrmptr.comboRVR4changeVis2.Text(0)
                End If
            End If
            ' S_RVR keeps its leading space, e.g. " R09/0550 R27/0400V0800", and is stored even
            ' when empty.
            mymetar.SetParameter(cMETAR.Parameters.RVR_Text, S_RVR)
            '___________ Wind Shear ________________________
            If mdlConfig.MetarFrmptr.chkWindshrAll.Checked Then
                S_WS = " WS ALL RWY"
            Else
                If mdlConfig.MetarFrmptr.txtWSband1.Text.Trim <> "" Then
                    ' The first group is assigned rather than appended; S_WS starts empty, so the
                    ' result is the same. Band "27" gives " WS R27".
                    S_WS = " WS R" & Format(Val(mdlConfig.MetarFrmptr.txtWSband1.Text), "00")
                    If mdlConfig.MetarFrmptr.comboWSparallel1.SelectedIndex >= 1 Then S_WS &= mdlConfig.MetarFrmptr.comboWSparallel1.Text
                End If
                If mdlConfig.MetarFrmptr.txtWSband2.Text.Trim <> "" Then
                    ' Groups 2 and 3 are appended, so bands 9 and 27 give " WS R09 WS R27".
                    S_WS = S_WS & " WS R" & Format(Val(mdlConfig.MetarFrmptr.txtWSband2.Text), "00")
                    If mdlConfig.MetarFrmptr.comboWSparallel2.SelectedIndex >= 1 Then S_WS &= mdlConfig.MetarFrmptr.comboWSparallel2.Text
                End If
                If mdlConfig.MetarFrmptr.txtWSband3.Text.Trim <> "" Then
                    S_WS = S_WS & " WS R" & Format(Val(mdlConfig.MetarFrmptr.txtWSband3.Text), "00")
                    If mdlConfig.MetarFrmptr.comboWSparallel3.SelectedIndex >= 1 Then S_WS &= mdlConfig.MetarFrmptr.comboWSparallel3.Text
                End If
            End If
            mymetar.SetParameter(cMETAR.Parameters.WindShear_Text, S_WS)
            '_____Running State Band_____________________
            If mdlConfig.MetarFrmptr.chkBandSnow.Checked Then
                S_band = " SNOCLO"
            Else
                If mdlConfig.MetarFrmptr.chkBandPolution.Checked Then
                    If mdlConfig.MetarFrmptr.txtBandNumber.Text.Trim <> "" Then
                        ' With the CLRD option ticked and a band number of 27, the group is "
                        ' R27/CLRD//". Without a band number, S_band stays empty.
                        S_band = " R" & Format(Val(mdlConfig.MetarFrmptr.txtBandNumber.Text), "00") & "/CLRD//"
                    End If
                Else
                    ' The full group is the band, the optional parallel suffix, "/", then one
                    ' character each for surface and extent, then two digits each for depth and
                    ' coefficient.
                    If mdlConfig.MetarFrmptr.txtBandNumber.Text.Trim <> "" Then
                        S_band = " R" & Format(Val(mdlConfig.MetarFrmptr.txtBandNumber.Text), "00")
                        If mdlConfig.MetarFrmptr.comboBandParallel.SelectedIndex >= 1 Then S_band &= mdlConfig.MetarFrmptr.comboBandParallel.Text
                        S_band &= "/"
                        ' A surface selection containing "/" writes a single "/", and no selection
                        ' also writes "/".
                        If mdlConfig.MetarFrmptr.comboBandSurface.SelectedIndex >= 1 Then
                            If mdlConfig.MetarFrmptr.comboBandSurface.Text.Contains("/") = False Then
                                S_band &= mdlConfig.MetarFrmptr.comboBandSurface.Text
                            Else
                                S_band &= "/"
                            End If
                        Else
                            S_band &= "/"
                        End If
                        ' The extent combo follows the surface rule: its text when chosen without
                        ' a slash, "/" otherwise.
                        If mdlConfig.MetarFrmptr.comboBandPolutionExt.SelectedIndex >= 1 Then
                            If mdlConfig.MetarFrmptr.comboBandPolutionExt.Text.Contains("/") = False Then
                                S_band &= mdlConfig.MetarFrmptr.comboBandPolutionExt.Text
                            Else
                                S_band &= "/"
                            End If
                        Else
                            S_band &= "/"
                        End If
                        ' An empty depth or one containing "/" writes "//", and a number is padded
                        ' to two digits, so "5" becomes 05.
                        If (mdlConfig.MetarFrmptr.txtBandPolution.Text.Trim = "") OrElse mdlConfig.MetarFrmptr.txtBandPolution.Text.Contains("/") Then
                            S_band &= "//"
                        Else
                            S_band &= Format(Val(mdlConfig.MetarFrmptr.txtBandPolution.Text), "00")
                        End If


                        ' The coefficient uses the same rule; e.g. band 27 with surface 5, extent
                        ' 9, depth 2 and coefficient 45 gives " R27/590245".
                        If (mdlConfig.MetarFrmptr.txtBandCoefficient.Text.Trim = "") OrElse mdlConfig.MetarFrmptr.txtBandCoefficient.Text.Contains("/") Then
                            S_band &= "//"
                        Else
                            S_band &= Format(Val(mdlConfig.MetarFrmptr.txtBandCoefficient.Text), "00")
                        End If
                    End If
                End If
            End If
            ' The runway state text is stored on mymetar even when it is empty.
            mymetar.SetParameter(cMETAR.Parameters.RunwayState_Text, S_band)
        End If

    End Sub
#End Region

End Module
