' Copies one observation from the synop entry form, the coastal form, station configuration and
' registry values into two outputs: the shared mysyn report object, through SynopParameters, and
' the BUFR object passed in, through its Parameters enumeration. Most quantities are written
' twice. The report copy is bounded by per-sensor monthly limits from Choose_MinMax, and the BUFR
' copy is converted to BUFR units. After the station and time block, almost every step has its own
' Try, so one bad field is logged and skipped while the rest still run. The method also rewrites
' some form fields in place and ends with two consistency warnings. Option Compare Text makes
' every string comparison below case-insensitive.
Option Compare Text

Partial Module MDL_Assign
    ''' <summary>
    ''' Needs mysyn to exist already and frmSynopptr to be filled; frmCoastal is needed too when the
    ''' coastal box is checked. Results go only into mysyn and bufr. For bufr, the third
    ''' SetParameter argument is the occurrence number, since the replication loops pass their
    ''' counters there; single elements use 1. BUFR elements are mostly written whatever a control's
    ''' Enabled state, while report values are usually gated by Enabled.
    ''' </summary>
    Public Sub _assign_bufr_parameters_synop(ByVal bufr As MDL_BUFR_CODES.CLS_SYNOP_BUFR)
        ' These hold latitude and longitude in decimal degrees. The Double sums computed below are
        ' turned into text when assigned here, and that text is what SetParameter receives.
        Dim lat As String
        Dim lng As String
        ' The report's day of month comes from the local clock, and any failure here is swallowed
        ' with no log entry.
        Try
            mysyn.SetParameter(SynopParameters.Day, Now.Day)
        Catch ex As Exception

        End Try

        ' The yweghale strings play no part in the values sent. They spell out which BUFR
        ' descriptor sequence the next assignments belong to, using the same numbers that end each
        ' Parameters name. Each is reset to vbNullString where its block ends, so a declaration
        ' and its reset bracket one section of the template.
        Dim yweghale As String = "  3 07 080  "                                                                             '1
        Dim yweghale_zamin As String = "  3 07 080 / 3 01 090  "
        Dim yweghale_mahal As String = "  3 07 080 / 3 01 090 / 3 01 004  "
        ' Station identity and time. None of the statements from here through the BUFR minute is
        ' inside a Try, so a conversion failure in this stretch leaves the method before any
        ' weather value is set.
        mysyn.SetParameter(SynopParameters.StationCode, mdlConfig.stWmocode)
        ' The first two characters of the WMO code become the block number, and the whole code
        ' modulo 1000 becomes the station number. A code of 12345 gives block 12 and station 345.
        ' Both steps need the code to be numeric text.
        Dim wmoblock As Integer = Mid(mdlConfig.stWmocode, 1, 2)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.WMO_block_number_307080_301090_301004_001001, wmoblock, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.WMO_station_number_307080_301090_301004_001002, CInt(mdlConfig.stWmocode Mod 1000), 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Station_or_site_name_307080_301090_301004_001015, mdlConfig.stName, 1, True)
        ' Station type is a fixed value here, not read from configuration or the form.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Type_of_station_307080_301090_301004_002001, 2, 1, True)
        ' The station-identity label closes once name, numbers and type are set, while
        ' yweghale_zamin stays open until the station heights below.
        yweghale_mahal = vbNullString
        Dim yweghale_tarikh As String = "  3 07 080 / 3 01 090 / 3 01 011  "                                              '2
        ' The report's time is the combo text and is set only while the combo is enabled. The BUFR
        ' hour below reads SelectedItem whatever the Enabled state.
        If frmSynopptr.comboTime.Enabled Then mysyn.SetParameter(SynopParameters.Time, frmSynopptr.comboTime.Text)


        ' The BUFR date is also taken from the local clock when this runs, not from any form
        ' field. The 00 term made during hour 23 is dated tomorrow, as its text and report ID are.
        Dim _date As Date = If(Now.Hour = 23 AndAlso frmSynopptr.comboTime.SelectedItem = "00", Now.AddDays(1), Now)
        ' Because year, month and day all come from _date, a 00 report prepared at 23:40 on 31
        ' December is stamped with the next year, month 1 and day 1.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Year_307080_301090_301011_004001, _date.Year, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Month_307080_301090_301011_004002, _date.Month, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Day_307080_301090_301011_004003, _date.Day, 1, True)
        yweghale_tarikh = vbNullString
        Dim yweghale_saat As String = "  3 07 080 / 3 01 090 / 3 01 012  "                                               '3 
        ' CInt of the selected item turns '06' into hour 6. The minute is fixed at 0, so the BUFR
        ' time is the top of the selected hour, not the moment of entry.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Hour_307080_301090_301012_004004, CInt(frmSynopptr.comboTime.SelectedItem), 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Minute_307080_301090_301012_004005, 0, 1, True)
        yweghale_saat = vbNullString

        Dim yweghale_mokhtasat As String = "  3 07 080 / 3 01 090 / 3 01 021  "                                                '4
        ' Latitude and longitude share one Try with an empty catch. A failure while reading
        ' latitude therefore also skips longitude, and nothing is logged.
        Try
            ' The configured value is read as degrees.minutes, not decimal degrees. '35.41' gives
            ' 35 + 41/60 ≈ 35.683. '35.5' gives 35 + 5/60 ≈ 35.083, because the digits after the
            ' point are taken as whole minutes. Appending '.0' guarantees a second part exists
            ' when there is no point, so '35' gives 35 + 0/60.
            lat = CDbl((mdlConfig.stLattittude).Split(".").First) + Val(((mdlConfig.stLattittude) & ".0").Split(".")(1)) / 60

            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Latitude___high_accuracy___307080_301090_301021_005001, lat, 1, True)
            ' Longitude uses the same degrees.minutes reading, so '51.30' gives 51 + 30/60 = 51.5.
            lng = CDbl((mdlConfig.stLongtude).Split(".").First) + Val(((mdlConfig.stLongtude) & ".0").Split(".")(1)) / 60
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Longitude___high_accuracy___307080_301090_301021_006001, lng, 1, True)
        Catch ex As Exception

        End Try
        yweghale_mokhtasat = vbNullString
        ' The value argument is omitted here, so this element gets whatever SetParameter assigns
        ' when no value is given. The same pattern recurs below for each element the station does
        ' not supply.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Height_of_station_ground_above_mean_sea_level_307080_301090_007030, , 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Height_of_barometer_above_mean_sea_level_307080_301090_007031, mdlConfig.stHeight, 1, True)
        ' Closing yweghale_zamin after the barometer height ends the 301090 station block.
        ' Latitude, longitude and both heights are its last members.
        yweghale_zamin = vbNullString

        ' Pressure section. Each quantity is written in two separate Try blocks, first to the
        ' report and then to BUFR, so a rejected report value does not stop the BUFR value and the
        ' reverse.
        Dim yweghale_fshar_ava As String = "  3 07 080 / 3 02 031  "   '1
        Dim yweghale_fshar_avaiii As String = "  3 07 080 / 3 02 031 / 3 02 001  "

        ' This bounds pattern is used throughout. Choose_MinMax returns a table whose first row
        ' holds MonthlySensormin and MonthlySensormax for the named sensor. If the lookup fails,
        ' the table has no rows, or the bounded call itself throws, the catch logs the error and
        ' repeats the call with fixed bounds, here 680 to 1100. The New DataTable created just
        ' before is replaced at once by the returned table.
        Try
            tblminmax = New DataTable()
            tblminmax = Choose_MinMax("Air Pressure")
            If frmSynopptr.txtAirPressure.Enabled Then mysyn.SetParameter(SynopParameters.AirPressure, frmSynopptr.txtAirPressure.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog(" synop Air pressure" & ex.Message)
            Try
                If frmSynopptr.txtAirPressure.Enabled Then mysyn.SetParameter(SynopParameters.AirPressure, frmSynopptr.txtAirPressure.Text, 680, 1100)
            Catch ex2 As Exception
                WriteLog("bufr Air pressure 1" & ex2.Message)

            End Try
        End Try

        Try
            ' Pressure is typed in hPa and sent in pascals, so 1013.2 becomes 101320. Empty or
            ' non-numeric text fails the multiplication, which is logged, and the element is not
            ' assigned. This step runs even when the textbox is disabled.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Pressure___at_station_level___307080_302031_302001_010004, frmSynopptr.txtAirPressure.Text * 100, 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 1" & ex.Message)
        End Try
        Try

            ' QFF has fixed bounds of 900 to 1300 and no monthly lookup. The catch below repeats
            ' the same call with the same bounds.
            If frmSynopptr.txtQFF.Enabled Then mysyn.SetParameter(SynopParameters.QFF, frmSynopptr.txtQFF.Text, 900, 1300)

        Catch ex As Exception
            WriteLog("bufr synop 3" & ex.Message)
            Try
                If frmSynopptr.txtQFF.Enabled Then mysyn.SetParameter(SynopParameters.QFF, frmSynopptr.txtQFF.Text, 900, 1300)
            Catch ex4 As Exception

            End Try
        End Try
        Try
            ' Sea-level pressure is converted from hPa to Pa like station pressure, so 1018.4
            ' becomes 101840. As with station pressure, it is sent even when txtQFF is disabled.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Pressure_reduced_to_mean_sea_level_307080_302031_302001_010051, frmSynopptr.txtQFF.Text * 100, 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 2" & ex.Message)
        End Try
        Try
            ' The 3-hour change amount goes to the report trimmed and bounded 0 to 9. It is not
            ' gated by Enabled.
            mysyn.SetParameter(SynopParameters.PressureTendencyChange_ppp, frmSynopptr.txtPressureChangeValue.Text.Trim, 0, 9)
        Catch ex As Exception
            WriteLog(" synop PressureTendencyChange_ppp" & ex.Message)
        End Try
        ' Val of an empty or non-numeric characteristic gives 0, which is below 5, so the change
        ' amount is then sent as positive.
        Try
            ' BUFR takes the change in pascals, signed: a tendency a of 5 to 8 means lower than 3
            ' hours ago, so 1.2 with a = 7 is sent as -120.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters._3_hour_pressure_change_307080_302031_302001_010061, frmSynopptr.txtPressureChangeValue.Text * IIf(Val(frmSynopptr.txtPressureChange.Text) >= 5, -100, 100), 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 4" & ex.Message)
        End Try
        Try
            tblminmax = New DataTable()
            tblminmax = Choose_MinMax("Air Pressure")
            ' The characteristic a goes to the report trimmed, bounded 0 to 8, and with no Enabled
            ' check. A failure logs and retries the identical call once.
            mysyn.SetParameter(SynopParameters.PressureTendencyCharacteristic_a, frmSynopptr.txtPressureChange.Text.Trim, 0, 8)
        Catch ex As Exception
            WriteLog(" synop Air pressure change" & ex.Message)
            Try
                mysyn.SetParameter(SynopParameters.PressureTendencyCharacteristic_a, frmSynopptr.txtPressureChange.Text.Trim, 0, 8)

            Catch ex3 As Exception

            End Try
        End Try
        Try
            ' BUFR takes the same trimmed characteristic digit directly as its code value, so a
            ' typed 7 is sent as 7.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Characteristic_of_pressure_tendency_307080_302031_302001_010063, frmSynopptr.txtPressureChange.Text.Trim, 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 5" & ex.Message)
        End Try
        yweghale_fshar_avaiii = vbNullString

        ' The 24-hour change, standard-level pressure and geopotential height elements get no
        ' value. Each has its own Try and log tag, so one failure does not affect the other two.
        Try
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters._24_hour_pressure_change_307080_302031_010062, , 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 6" & ex.Message)
        End Try
        Try
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Pressure___standard_level___307080_302031_007004, , 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 7" & ex.Message)
        End Try
        Try
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Geopotential_height_of_the_standard_level_307080_302031_010009, , 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 8" & ex.Message)

        End Try
        yweghale_fshar_ava = vbNullString
        Dim yweghale_dama_havashenasi_math1 As String = "  3 07 080 / 3 02 035  "                                              '2
        Dim yweghale_dama_havashenasi_math2 As String = "  3 07 080 / 3 02 035 / 3 02 032  "
        ' The height of the temperature and humidity sensor is fixed at 2 for BUFR, whatever the
        ' station's configuration.
        Try
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Height_of_sensor_above_local_ground___for_temperature_and_humidity_measurement___307080_302035_302032_007032, 2, 1, True)
        Catch ex As Exception

            WriteLog("bufr synop 9" & ex.Message)
        End Try
        Try
            ' Bufr Synop Parameters :
            '      10, Temperature_or_dry_bulb_temperature___scale_2___307080_302035_302032_012101
            '      11, Dew_point_temperature___scale_2___307080_302035_302032_012103
            '      12, Relative_humidity_307080_302035_302032_013003
            tblminmax = New DataTable()
            ' The Air Temperature monthly limits bound the report value. On any failure the catch
            ' retries with fixed bounds of -50 to 50, and a second failure is dropped silently.
            tblminmax = Choose_MinMax("Air Temperature")
            If frmSynopptr.txtAirTemperature.Enabled Then mysyn.SetParameter(SynopParameters.AirTemperature, frmSynopptr.txtAirTemperature.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))
        Catch ex As Exception
            WriteLog(" synop Air Temperature" & ex.Message)
            Try
                If frmSynopptr.txtAirTemperature.Enabled Then mysyn.SetParameter(SynopParameters.AirTemperature, frmSynopptr.txtAirTemperature.Text, -50, 50)
            Catch ex2 As Exception

            End Try
        End Try
        Try
            ' Temperature is typed in Celsius and sent in kelvin. The text is added to 273.15 as a
            ' number, so '12.5' becomes 285.65. The log line repeats the same sum so the sent
            ' value can be checked later.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Temperature_or_dry_bulb_temperature___scale_2___307080_302035_302032_012101, frmSynopptr.txtAirTemperature.Text + 273.15, 1, True)
            WriteLog("Temperature_or_dry_bulb_temperature__ " & frmSynopptr.txtAirTemperature.Text + 273.15)
        Catch ex As Exception
            WriteLog("bufr synop 10" & ex.Message)
        End Try
        Try
            ' Dew point and wet-bulb temperature use fixed -50 to 50 bounds with no monthly
            ' lookup, and each is gated by its own textbox's Enabled state.
            If frmSynopptr.txtDewPoint.Enabled Then mysyn.SetParameter(SynopParameters.DewPoint, frmSynopptr.txtDewPoint.Text, -50, 50)
        Catch ex As Exception
            WriteLog(" synop txtDewPoint err" & ex.Message)

        End Try
        Try
            If frmSynopptr.txtWetTemperature.Enabled Then mysyn.SetParameter(SynopParameters.WetTemperature, frmSynopptr.txtWetTemperature.Text, -50, 50)
        Catch ex As Exception
            WriteLog(" synop WetTemperature err" & ex.Message)

        End Try
        Try
            ' Dew point goes to BUFR in kelvin, so -3.2 becomes 269.95. It is written even when
            ' the dew-point box is disabled, provided the text converts.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Dew_point_temperature___scale_2___307080_302035_302032_012103, frmSynopptr.txtDewPoint.Text + 273.15, 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 11" & ex.Message)
        End Try
        Try
            tblminmax = New DataTable()
            ' Relative humidity falls back to bounds of 1 to 100, so a lower bound of 0 percent
            ' can only come from the monthly table.
            tblminmax = Choose_MinMax("rel. Humidity")
            If frmSynopptr.txtRelativeHumidity.Enabled Then mysyn.SetParameter(SynopParameters.RelativeHumidity, frmSynopptr.txtRelativeHumidity.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))
        Catch ex As Exception
            WriteLog(" synop rel. Humidity" & ex.Message)
            Try
                If frmSynopptr.txtRelativeHumidity.Enabled Then mysyn.SetParameter(SynopParameters.RelativeHumidity, frmSynopptr.txtRelativeHumidity.Text, 1, 100)
            Catch ex3 As Exception

            End Try
        End Try
        Try
            ' Humidity goes to BUFR as the typed percentage, with no scaling.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Relative_humidity_307080_302035_302032_013003, frmSynopptr.txtRelativeHumidity.Text, 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 12" & ex.Message)
        End Try
        yweghale_dama_havashenasi_math2 = vbNullString
        Dim yweghale_dama_havashenasi_did As String = "  3 07 080 / 3 02 035 / 3 02 033  "                                          '3
        Try
            ' The visibility sensor height is given no value.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Height_of_sensor_above_local_ground___for_visibility_measurement___307080_302035_302033_007032, , 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 13" & ex.Message)
        End Try
        ' Bufr Synop Parameters :
        '      14, Horizontal_visibility_307080_302035_302033_020001
        Try
            ' Vertical and horizontal visibility go to the SYNOP in metres (Km is scaled), with no
            ' range limits.
            If frmSynopptr.txtVerticalVisibility.Enabled Then mysyn.SetParameter(SynopParameters.VerticalVisibility, frmSynopptr.txtVerticalVisibility.Text)

        Catch ex As Exception
            WriteLog(" synop 65" & ex.Message)

        End Try
        Try
            ' Under Option Compare Text the unit test also matches 'km' or 'KM'. Any other
            ' selection, including none, keeps the number as metres: 8 with Km gives 8000, and 800
            ' with m gives 800.
            If frmSynopptr.txtHorizontalVisibility.Enabled Then mysyn.SetParameter(SynopParameters.HorizontalVisibility, frmSynopptr.txtHorizontalVisibility.Text * IIf(frmSynopptr.CmbVisibility.SelectedItem = "Km", 1000, 1))

        Catch ex As Exception
            WriteLog(" synop 66" & ex.Message)

        End Try
        Try
            ' BUFR gets the same metre value as the report, computed again from the textbox and
            ' the unit combo. A change to the unit handling must therefore be made in both places.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Horizontal_visibility_307080_302035_302033_020001, frmSynopptr.txtHorizontalVisibility.Text * IIf(frmSynopptr.CmbVisibility.SelectedItem = "Km", 1000, 1), 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 14" & ex.Message)
        End Try
        yweghale_dama_havashenasi_did = vbNullString

        Dim yweghaleh_bareshhh As String = "  3 07 080 / 3 02 035 / 3 02 034  "
        ' The 24-hour precipitation group, including its sensor height, is filled only when the
        ' selected term is 06. For every other term nothing in this block is assigned, though its
        ' label is still cleared after it.
        If frmSynopptr.comboTime.SelectedItem = "06" Then
            Try
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Height_of_sensor_above_local_ground___for_precipitation_measurement___307080_302035_302034_007032, 1, 1, True)
            Catch ex As Exception
                WriteLog("bufr synop 15" & ex.Message)
            End Try
            Try
                ' Bounds cascade in three steps: the Rain limits, then the Rain Sum limits, then
                ' fixed 0 to 60. The first two failures are logged before the next attempt.
                tblminmax = New DataTable()
                tblminmax = Choose_MinMax("Rain")
                If frmSynopptr.txtPrecipitation_24.Enabled Then mysyn.SetParameter(SynopParameters.Precipitation_24h, frmSynopptr.txtPrecipitation_24.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))
            Catch ex As Exception
                WriteLog("bufr synop 16" & ex.Message)
                Try
                    tblminmax = New DataTable()
                    tblminmax = Choose_MinMax("Rain Sum")
                    If frmSynopptr.txtPrecipitation_24.Enabled Then mysyn.SetParameter(SynopParameters.Precipitation_24h, frmSynopptr.txtPrecipitation_24.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))
                Catch exS As Exception
                    WriteLog("bufr synop 17" & exS.Message)
                    Try
                        If frmSynopptr.txtPrecipitation_24.Enabled Then mysyn.SetParameter(SynopParameters.Precipitation_24h, frmSynopptr.txtPrecipitation_24.Text, 0, 60)

                    Catch ex3 As Exception

                    End Try
                End Try
            End Try
            Try
                ' The text TR, in any letter case, is sent as -0.1 instead of a number. Anything
                ' else is passed through as typed, and empty text fails the conversion and is
                ' logged.
                If frmSynopptr.txtPrecipitation_24.Text = "TR" Then
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Total_precipitation_past_24_hours_307080_302035_302034_013023, -0.1, 1, True)
                Else
                    bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Total_precipitation_past_24_hours_307080_302035_302034_013023, frmSynopptr.txtPrecipitation_24.Text, 1, True)
                End If
            Catch ex As Exception
                WriteLog("bufr synop 18" & ex.Message)
            End Try
        End If
        yweghaleh_bareshhh = vbNullString
        Try
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307080_302035_007032, 2, 1, True)

        Catch ex As Exception
            WriteLog("bufr synop 19" & ex.Message)
        End Try
        Dim yweghaleh_abar_ha_abr As String = "  3 07 080 / 3 02 035 / 3 02 004  "
        Try
            ' Total cover in percent. Indexes 10, 11 and 12 are special entries, sent as 113, as
            ' no value and as 12.5. Any other item is read as oktas, scaled by 100/8 and stored in
            ' an Integer with round-half-to-even: 5 gives 62.5 and then 62, 3 gives 37.5 and then
            ' 38, 8 gives 100.
            If frmSynopptr.comboCloudAmount.SelectedIndex = 10 Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_cover___total_in_percent___307080_302035_302004_020010, 113, 1, True)
            ElseIf frmSynopptr.comboCloudAmount.SelectedIndex = 11 Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_cover___total_in_percent___307080_302035_302004_020010, , 1, True)  '/
            ElseIf frmSynopptr.comboCloudAmount.SelectedIndex = 12 Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_cover___total_in_percent___307080_302035_302004_020010, 12.5, 1, True)
            Else
                Dim state As Integer = frmSynopptr.comboCloudAmount.SelectedItem / 8 * 100
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_cover___total_in_percent___307080_302035_302004_020010, state, 1, True)
            End If
        Catch ex As Exception
            WriteLog("bufr synop 20" & ex.Message)
        End Try
        Try
            ' Vertical significance and cloud amount follow the first cloud-type combo with a
            ' non-zero index, checked low, then middle, then high. When none is chosen, both
            ' elements get no value.
            If frmSynopptr.combo8CL.SelectedIndex >= 1 Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Vertical_significance_307080_302035_302004_008002, Vertical_significance_Enum.Low_cloud, 1, True)
                Try
                    ' For low cloud, a TR amount is sent as 1 and any other amount as the selected
                    ' Nh item. The middle-cloud branch applies the same rule.
                    If frmSynopptr.combo8Nh.SelectedItem = "TR" Then
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_amount_307080_302035_302004_020011, 1, 1, True)
                    Else
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_amount_307080_302035_302004_020011, frmSynopptr.combo8Nh.SelectedItem, 1, True)
                    End If

                Catch ex As Exception
                    WriteLog("bufr synop 22-1" & ex.Message)
                End Try
            ElseIf frmSynopptr.combo8CM.SelectedIndex >= 1 Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Vertical_significance_307080_302035_302004_008002, Vertical_significance_Enum.Middle_cloud, 1, True)
                Try
                    If frmSynopptr.combo8Nh.SelectedItem = "TR" Then
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_amount_307080_302035_302004_020011, 1, 1, True)
                    Else
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_amount_307080_302035_302004_020011, frmSynopptr.combo8Nh.SelectedItem, 1, True)
                    End If

                Catch ex As Exception
                    WriteLog("bufr synop 22-2" & ex.Message)
                End Try
            ElseIf frmSynopptr.combo8CH.SelectedIndex >= 1 Then
                ' With only high cloud chosen, significance and amount are both sent as 0, except
                ' that a TR amount still gives 1.
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Vertical_significance_307080_302035_302004_008002, 0, 1, True)
                Try
                    If frmSynopptr.combo8Nh.SelectedItem = "TR" Then
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_amount_307080_302035_302004_020011, 1, 1, True)
                    Else
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_amount_307080_302035_302004_020011, 0, 1, True)
                    End If

                Catch ex As Exception
                    WriteLog("bufr synop 22-3" & ex.Message)
                End Try
            Else
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Vertical_significance_307080_302035_302004_008002, , 1, True)
                Try

                    bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_amount_307080_302035_302004_020011, , 1, True)

                Catch ex As Exception
                    WriteLog("bufr synop 22-3" & ex.Message)
                End Try

            End If
        Catch ex As Exception
            WriteLog("bufr synop 21" & ex.Message)
        End Try

        Try
            ' Low cloud type: digit items 0 to 9 map to 30 plus the digit, so item 4 gives 34.
            ' When nothing matches, the element is not assigned.
            If frmSynopptr.combo8CL.SelectedItem = 0 Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012i, 30, 1, True)
            ElseIf frmSynopptr.combo8CL.SelectedItem = 1 Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012i, 31, 1, True)
            ElseIf frmSynopptr.combo8CL.SelectedItem = 2 Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012i, 32, 1, True)
            ElseIf frmSynopptr.combo8CL.SelectedItem = 3 Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012i, 33, 1, True)
            ElseIf frmSynopptr.combo8CL.SelectedItem = 4 Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012i, 34, 1, True)
            ElseIf frmSynopptr.combo8CL.SelectedItem = 5 Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012i, 35, 1, True)
            ElseIf frmSynopptr.combo8CL.SelectedItem = 6 Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012i, 36, 1, True)
            ElseIf frmSynopptr.combo8CL.SelectedItem = 7 Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012i, 37, 1, True)
            ElseIf frmSynopptr.combo8CL.SelectedItem = 8 Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012i, 38, 1, True)
            ElseIf frmSynopptr.combo8CL.SelectedItem = 9 Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012i, 39, 1, True)
            ElseIf frmSynopptr.combo8CL.SelectedItem = "/" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012i, 62, 1, True)


            End If
        Catch ex As Exception
            WriteLog("bufr synop 24" & ex.Message)
        End Try


        Try
            ' Middle cloud type from the comboCM text. '-' gives 20, each named type gives 20 plus
            ' its trailing digit (AC5 gives 25), and '/' gives 61. AS2 and NS2 share 22, and AC7
            ' and AC,AS7 share 27, so each pair looks the same in BUFR.
            If frmSynopptr.comboCM.SelectedItem = "-" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012ii, 20, 1, True)
            ElseIf frmSynopptr.comboCM.SelectedItem = "AS1" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012ii, 21, 1, True)
            ElseIf frmSynopptr.comboCM.SelectedItem = "AS2" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012ii, 22, 1, True)

            ElseIf frmSynopptr.comboCM.SelectedItem = "NS2" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012ii, 22, 1, True)

            ElseIf frmSynopptr.comboCM.SelectedItem = "AC3" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012ii, 23, 1, True)

            ElseIf frmSynopptr.comboCM.SelectedItem = "AC4" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012ii, 24, 1, True)

            ElseIf frmSynopptr.comboCM.SelectedItem = "AC5" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012ii, 25, 1, True)

            ElseIf frmSynopptr.comboCM.SelectedItem = "AC6" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012ii, 26, 1, True)


            ElseIf frmSynopptr.comboCM.SelectedItem = "AC7" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012ii, 27, 1, True)
            ElseIf frmSynopptr.comboCM.SelectedItem = "AC,AS7" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012ii, 27, 1, True)

            ElseIf frmSynopptr.comboCM.SelectedItem = "AC8" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012ii, 28, 1, True)
            ElseIf frmSynopptr.comboCM.SelectedItem = "AC9" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012ii, 29, 1, True)
            ElseIf frmSynopptr.comboCM.SelectedItem = "/" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012ii, 61, 1, True)

            End If
        Catch ex As Exception
            WriteLog("bufr synop 25" & ex.Message)
        End Try

        Try
            ' High cloud type uses the same rule with a base of 10. '-' gives 10, CI1 to CC9 give
            ' 10 plus the digit (CS6 gives 16), and '/' gives 60.
            If frmSynopptr.comboCH.SelectedItem = "-" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012iii, 10, 1, True)
            ElseIf frmSynopptr.comboCH.SelectedItem = "CI1" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012iii, 11, 1, True)
            ElseIf frmSynopptr.comboCH.SelectedItem = "CI2" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012iii, 12, 1, True)
            ElseIf frmSynopptr.comboCH.SelectedItem = "CI3" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012iii, 13, 1, True)
            ElseIf frmSynopptr.comboCH.SelectedItem = "CI4" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012iii, 14, 1, True)
            ElseIf frmSynopptr.comboCH.SelectedItem = "CS5" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012iii, 15, 1, True)
            ElseIf frmSynopptr.comboCH.SelectedItem = "CS6" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012iii, 16, 1, True)
            ElseIf frmSynopptr.comboCH.SelectedItem = "CS7" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012iii, 17, 1, True)
            ElseIf frmSynopptr.comboCH.SelectedItem = "CS8" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012iii, 18, 1, True)
            ElseIf frmSynopptr.comboCH.SelectedItem = "CC9" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012iii, 19, 1, True)


            ElseIf frmSynopptr.comboCH.SelectedItem = "/" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302035_302004_020012iii, 60, 1, True)

            End If
        Catch ex As Exception
            WriteLog("bufr synop 26" & ex.Message)
        End Try
        yweghaleh_abar_ha_abr = vbNullString
        Dim yweghale_tahriri_ta As String = " Delayed replication "
        yweghale_tahriri_ta = vbNullString
        yweghale_dama_havashenasi_math1 = vbNullString
        Dim yweghaleh_kod_ha_havashenasi_shomare_sotoon_mamoli As String = "  3 07 080 / 3 02 036  "                '2
        Dim yweghaleh_kod_ha_havashenasi_shomare_sotoon_mamoli_ha As String = " Delayed replication of 5 descriptors "
        Try
            For noThrough As Integer = 1 To 0
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Delayed_descriptor_replication_factor_307080_302036_031001, , 1, True)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Vertical_significance_307080_302036_008002_, , noThrough, True)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_amount_307080_302036_020011_, , noThrough, True)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302036_020012_, , noThrough, True)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Height_of_top_of_cloud_307080_302036_020014_, , noThrough, True)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_top_description_307080_302036_020017_, , noThrough, True)
            Next
        Catch ex As Exception
            WriteLog("bufr synop 28" & ex.Message)
        End Try

        yweghaleh_kod_ha_havashenasi_shomare_sotoon_mamoli_ha = vbNullString

        yweghaleh_kod_ha_havashenasi_shomare_sotoon_mamoli = vbNullString

        Dim yweghaleh_kod_ha_havashenasi_tekrar_koln As String = "  3 07 080 / 3 02 047  "
        Dim yweghaleh_kod_ha_havashenasi_tekrar_koln_ha As String = " Replicate 2 descriptors 3 times "
        ' Six-hour precipitation for the report, bounded by the Rain limits with a fixed 0 to 50
        ' fallback. Unlike most fallbacks, this one has no inner Try, so an exception from it
        ' propagates to the caller and nothing after it is set.
        Try
            tblminmax = New DataTable()
            tblminmax = Choose_MinMax("Rain")
            If frmSynopptr.txtPrecipitation_6.Enabled Then mysyn.SetParameter(SynopParameters.Precipitation_6h, frmSynopptr.txtPrecipitation_6.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))
        Catch ex As Exception
            WriteLog(" synop comboPrecipitation_6 " & ex.Message)
            If frmSynopptr.txtPrecipitation_6.Enabled Then mysyn.SetParameter(SynopParameters.Precipitation_6h, frmSynopptr.txtPrecipitation_6.Text, 0, 50)

        End Try
        Try
            ' Cloud direction is replicated three times. Vertical significance and direction get
            ' no value in each occurrence, with the loop counter as the occurrence number.
            For noCL As Integer = 1 To 3
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Vertical_significance_307080_302047_008002_, , noCL, True)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.True_direction_from_which_clouds_are_moving_307080_302047_020054_, , noCL, True)
            Next
        Catch ex As Exception
            WriteLog("bufr synop 29" & ex.Message)
        End Try
        yweghaleh_kod_ha_havashenasi_tekrar_koln_ha = vbNullString
        yweghaleh_kod_ha_havashenasi_tekrar_koln = vbNullString
        Try
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Vertical_significance_307080_008002, , 1, True)   '1
        Catch ex As Exception
            WriteLog("bufr synop 30" & ex.Message)
        End Try

        ' Each element of the 302048 block gets no value, each in its own Try with its own log
        ' tag.
        Dim yweghaleh_jahat_ha_olovie As String = "  3 07 080 / 3 02 048  "                                                       '4
        Try
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Bearing_or_azimuth_307080_302048_005021i, , 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 31" & ex.Message)
        End Try
        Try
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Elevation_angle_307080_302048_007021i, , 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 32" & ex.Message)
        End Try
        Try
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Cloud_type_307080_302048_020012, , 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 33" & ex.Message)
        End Try
        Try
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Bearing_or_azimuth______missing_to_cancel_the_previous_value___307080_302048_005021ii, , 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 34" & ex.Message)
        End Try
        Try
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Elevation_angle______missing_to_cancel_the_previous_value___307080_302048_007021ii, , 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 35" & ex.Message)
        End Try
        yweghaleh_jahat_ha_olovie = vbNullString
        Dim yweghaleh_shakhes_poshshe_zamin As String = "  3 07 080 / 3 02 037  "                                                        '5

        Try
            ' State of ground for the report. When a snow height is typed, the digit is stored as
            ' E' instead of E, so codes with and without snow land in different report fields. The
            ' snow test reads the text even if that textbox is disabled.
            If frmSynopptr.txtGroundStatus.Enabled Then
                If frmSynopptr.txtSnowHeight.Text.Trim <> "" Then
                    mysyn.SetParameter(SynopParameters.GroundStatus_E_prime, frmSynopptr.txtGroundStatus.Text)
                Else
                    mysyn.SetParameter(SynopParameters.GroundStatus_E, frmSynopptr.txtGroundStatus.Text)

                End If
            End If
        Catch ex As Exception
            WriteLog(" GroundStatus_E_prime 5" & ex.Message)

        End Try
        Dim state2 As Integer
        Try
            ' BUFR uses one element for ground with or without snow. When the fresh-snow box is
            ' enabled, the typed digit is offset by 10, so 4 becomes 14; otherwise the digit is
            ' sent as it is. Val turns an empty field into 10 in the first case, while in the
            ' second case the direct conversion throws and is logged.
            If frmSynopptr.txtSnowHFresh.Enabled Then
                state2 = Val(frmSynopptr.txtGroundStatus.Text) + 10
            Else
                state2 = frmSynopptr.txtGroundStatus.Text
            End If
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.State_of_ground___with_or_without_snow___307080_302037_020062, state2, 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 36" & ex.Message)
        End Try
        Try
            ' Snow depth is typed in centimetres and sent in metres, so 25 becomes 0.25. The
            ' values 997, 998 and 999 are handled as codes rather than depths, and 999 gets no
            ' value. The report call shares this Try, so if it throws, the BUFR depth is skipped
            ' as well.
            If frmSynopptr.txtSnowHeight.Enabled Then mysyn.SetParameter(SynopParameters.SnowHeight, frmSynopptr.txtSnowHeight.Text)
            If frmSynopptr.txtSnowHeight.Text = "997" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Total_snow_depth_307080_302037_013013, -0.01, 1, True)

            ElseIf frmSynopptr.txtSnowHeight.Text = "998" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Total_snow_depth_307080_302037_013013, -0.02, 1, True)

            ElseIf frmSynopptr.txtSnowHeight.Text = "999" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Total_snow_depth_307080_302037_013013, , 1, True)

            Else
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Total_snow_depth_307080_302037_013013, frmSynopptr.txtSnowHeight.Text / 100, 1, True)

            End If
        Catch ex As Exception
            WriteLog("bufr synop 37" & ex.Message)

        End Try
        Try
            tblminmax = New DataTable()
            ' The surface-temperature fallback passes no bounds at all. Like the six-hour
            ' precipitation fallback, it runs without an inner Try.
            tblminmax = Choose_MinMax("Surface Temperature")
            If frmSynopptr.txtSurfaceTemp.Enabled Then mysyn.SetParameter(SynopParameters.SurfaceTemperature, frmSynopptr.txtSurfaceTemp.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))
        Catch ex As Exception
            WriteLog(" synop Surface Temperature" & ex.Message)
            If frmSynopptr.txtSurfaceTemp.Enabled Then mysyn.SetParameter(SynopParameters.SurfaceTemperature, frmSynopptr.txtSurfaceTemp.Text)
        End Try
        Try
            ' The ground-minimum element is filled from txtSurfaceTemp and converted to kelvin the
            ' same way as air temperature, so 1.5 becomes 274.65.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Ground_minimum_temperature___scale_2___past_12_hours_307080_302037_012113, frmSynopptr.txtSurfaceTemp.Text + 273.15, 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 38" & ex.Message)

        End Try
        yweghaleh_shakhes_poshshe_zamin = vbNullString
        Dim yweghale_waide_havashi_mavarendabi As String = "  3 07 080 / 3 02 043  "
        Dim yweghale_waide_havashi_mavarendabi_ha As String = "  3 07 080 / 3 02 043 / 3 02 038  "
        Try
            If frmSynopptr.txtPresentWeather.Enabled Then mysyn.SetParameter(SynopParameters.PresentWeather, frmSynopptr.txtPresentWeather.Text)

        Catch ex As Exception
            WriteLog(" synop 67" & ex.Message)

        End Try
        Try
            ' The evaporation instrument is reported only when an evaporation amount is typed and
            ' the instrument box is enabled. The empty-text branch assigns nothing.
            If frmSynopptr.txtEvaporation.Text = "" Then
            Else
                If frmSynopptr.txtEvpInst.Enabled Then mysyn.SetParameter(SynopParameters.EvaporationInstrument_iE, frmSynopptr.txtEvpInst.Text)

            End If
        Catch ex As Exception
            WriteLog(" synop txtEvpInst" & ex.Message)
        End Try
        Try
            tblminmax = New DataTable()
            ' Minimum and maximum temperature share one Air Temperature lookup and one Try. If the
            ' minimum call throws, the maximum is skipped and both are redone with -50 to 50
            ' bounds.
            tblminmax = Choose_MinMax("Air Temperature")

            If frmSynopptr.txtMinTemperature.Enabled Then mysyn.SetParameter(SynopParameters.MinTemperature, frmSynopptr.txtMinTemperature.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))
            If frmSynopptr.txtMaxTemperature.Enabled Then mysyn.SetParameter(SynopParameters.MaxTemperature, frmSynopptr.txtMaxTemperature.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog(" synop Air minmax Temperature" & ex.Message)
            Try

                If frmSynopptr.txtMinTemperature.Enabled Then mysyn.SetParameter(SynopParameters.MinTemperature, frmSynopptr.txtMinTemperature.Text, -50, 50)
                If frmSynopptr.txtMaxTemperature.Enabled Then mysyn.SetParameter(SynopParameters.MaxTemperature, frmSynopptr.txtMaxTemperature.Text, -50, 50)

            Catch ex2 As Exception

            End Try
        End Try

        Try
            If frmSynopptr.txtSnowHFresh.Enabled Then mysyn.SetParameter(SynopParameters.Fresh_Snow, frmSynopptr.txtSnowHFresh.Text)

        Catch ex As Exception
            WriteLog(" synop  txtSnowHFresh" & ex.Message)

        End Try
        Try
            ' Blank present weather is sent as the fixed code 508; otherwise the typed code goes
            ' through unchanged.
            If frmSynopptr.txtPresentWeather.Text = "" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Present_weather_307080_302043_302038_020003, 508, 1, True)
            Else
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Present_weather_307080_302043_302038_020003, frmSynopptr.txtPresentWeather.Text, 1, True)
            End If

        Catch ex As Exception
            WriteLog("bufr synop 39" & ex.Message)
        End Try
        Try
            ' The past-weather period is -6 for the main terms 00, 06, 12 and 18, and -3 for the
            ' intermediate terms. Any other selection leaves it unassigned.
            If frmSynopptr.comboTime.SelectedItem = "00" Or frmSynopptr.comboTime.SelectedItem = "06" Or frmSynopptr.comboTime.SelectedItem = "12" Or frmSynopptr.comboTime.SelectedItem = "18" Then

                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Time_period_in_hours_307080_302043_302038_004024, -6, 1, True)
            ElseIf frmSynopptr.comboTime.SelectedItem = "03" Or frmSynopptr.comboTime.SelectedItem = "09" Or frmSynopptr.comboTime.SelectedItem = "15" Or frmSynopptr.comboTime.SelectedItem = "21" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Time_period_in_hours_307080_302043_302038_004024, -3, 1, True)
            End If
        Catch ex As Exception
            WriteLog("bufr synop 40" & ex.Message)
        End Try
        Try
            ' Orders the past-weather pair so the first is not smaller, and writes the swap back
            ' into the form. The comparison is on text, which orders single digits like numbers,
            ' so W1 '2' and W2 '6' become '6' and '2'. An empty W1 also counts as smaller, so it
            ' takes W2's value and W2 is left empty.
            If frmSynopptr.txtPastWeather1.Text < frmSynopptr.txtPastWeather2.Text Then
                Dim temp As String = frmSynopptr.txtPastWeather1.Text
                frmSynopptr.txtPastWeather1.Text = frmSynopptr.txtPastWeather2.Text
                frmSynopptr.txtPastWeather2.Text = temp
            End If
        Catch ex As Exception
            WriteLog(" synop txtPastWeather2" & ex.Message)
        End Try

        Try
            If frmSynopptr.txtPastWeather1.Enabled Then mysyn.SetParameter(SynopParameters.PastWeather1, frmSynopptr.txtPastWeather1.Text)
            ' Blank past weather is sent as 10 rather than left without a value, and W2 below
            ' follows the same rule. This runs after the swap, so the report and BUFR see the same
            ' order.
            If frmSynopptr.txtPastWeather1.Text = "" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Past_weather___1___307080_302043_302038_020004, 10, 1, True)
            Else
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Past_weather___1___307080_302043_302038_020004, frmSynopptr.txtPastWeather1.Text, 1, True)
            End If

        Catch ex As Exception
            WriteLog("bufr synop 41" & ex.Message)
        End Try
        Try
            If frmSynopptr.txtPastWeather2.Enabled Then mysyn.SetParameter(SynopParameters.PastWeather2, frmSynopptr.txtPastWeather2.Text)

        Catch ex As Exception
            WriteLog(" synop 68" & ex.Message)

        End Try
        Try
            If frmSynopptr.txtPastWeather2.Text = "" Then
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Past_weather___2___307080_302043_302038_020005, 10, 1, True)
            Else
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Past_weather___2___307080_302043_302038_020005, frmSynopptr.txtPastWeather2.Text, 1, True)
            End If
        Catch ex As Exception
            WriteLog("bufr synop 42" & ex.Message)
        End Try
        yweghale_waide_havashi_mavarendabi_ha = vbNullString
        Dim yweghale_waide_havashi_mavarendabi_vaghat_saat_khershid_tekrar_sotoon As String = " Replicate 1 descriptors 2 times "
        Try
            Dim yweghale_waide_havashi_mavarendabi_vaghat_saat_khershid As String = "  3 07 080 / 3 02 043 / 3 02 039  "
            ' Sunshine is replicated twice. Occurrence 1 covers a -1 hour period, and occurrence 2
            ' covers -24 hours.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Time_period_in_hours_307080_302043_302039_004024_, -1, 1, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Time_period_in_hours_307080_302043_302039_004024_, -24, 2, True)
            Try
                tblminmax = New DataTable()
                tblminmax = Choose_MinMax("Sun Shine")
                If frmSynopptr.txtSunshine.Enabled Then mysyn.SetParameter(SynopParameters.TotalSunshine, frmSynopptr.txtSunshine.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))
            Catch ex As Exception
                ' This fallback has no Enabled check and no inner Try. If it throws, control goes
                ' to the outer catch, which logs 'bufr synop 43' and skips both BUFR sunshine
                ' values.
                mysyn.SetParameter(SynopParameters.TotalSunshine, frmSynopptr.txtSunshine.Text, 0, 20)
                WriteLog(" synop frmSynopptr.txtSunshine" & ex.Message)
            End Try
            Try
                ' Occurrence 1 gets no sunshine amount. Occurrence 2 gets the typed hours times
                ' 60, so 8.5 hours becomes 510 minutes.
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Total_sunshine_307080_302043_302039_014031_, , 1, True)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Total_sunshine_307080_302043_302039_014031_, frmSynopptr.txtSunshine.Text * 60, 2, True)
            Catch ex As Exception
                WriteLog("bufr synop 33" & ex.Message)
            End Try

            yweghale_waide_havashi_mavarendabi_vaghat_saat_khershid = vbNullString


        Catch ex As Exception
            WriteLog("bufr synop 43" & ex.Message)
        End Try

        yweghale_waide_havashi_mavarendabi_vaghat_saat_khershid_tekrar_sotoon = vbNullString

        Dim yweghaleh_bareshhh_2 As String = "  3 07 080 / 3 02 043 / 3 02 040  "
        Try
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Height_of_sensor_above_local_ground___for_precipitation_measurement___307080_302043_302040_007032, , 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 44" & ex.Message)
        End Try
        Dim yweghaleh_bareshhh_2_sotoon As String = " Replicate next 2 descriptors 2 times "
        Try
            ' Only occurrence 1 is written: a -6 hour period with the six-hour amount, where TR in
            ' any case is sent as -0.1 and other text as typed.
            For noPrecipitationTime As Integer = 1 To 1
                If noPrecipitationTime = 1 Then

                    bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Time_period_in_hours_307080_302043_302040_004024_, -6, noPrecipitationTime, True)
                    If frmSynopptr.txtPrecipitation_6.Text = "TR" Then
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Total_precipitation__or__total_water_equivalent_of_snow_307080_302043_302040_013011_, -0.1, noPrecipitationTime, True)
                    Else
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Total_precipitation__or__total_water_equivalent_of_snow_307080_302043_302040_013011_, frmSynopptr.txtPrecipitation_6.Text, noPrecipitationTime, True)
                    End If
                End If
                If noPrecipitationTime = 2 Then

                    bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Time_period_in_hours_307080_302043_302040_004024_, , noPrecipitationTime, True)
                    If frmSynopptr.txtPrecipitation_6.Text = "TR" Then
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Total_precipitation__or__total_water_equivalent_of_snow_307080_302043_302040_013011_, , noPrecipitationTime, True)
                    Else
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Total_precipitation__or__total_water_equivalent_of_snow_307080_302043_302040_013011_, , noPrecipitationTime, True)
                    End If
                End If
            Next
        Catch ex As Exception
            WriteLog("bufr synop 45" & ex.Message)
        End Try
        yweghaleh_bareshhh_2_sotoon = vbNullString
        yweghaleh_bareshhh_2 = vbNullString

        ' Extreme temperatures go to BUFR only at the 03 and 15 terms, both over a -12 hour period
        ' and converted to kelvin. One Try covers the group, so a bad maximum also keeps the
        ' minimum elements from being set.
        If frmSynopptr.comboTime.SelectedItem = "03" Or frmSynopptr.comboTime.SelectedItem = "15" Then

            Dim yweghaleh_dama_havashenasi_math As String = "  3 07 080 / 3 02 043 / 3 02 041  "                                              '2
            Try
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Height_of_sensor_above_local_ground___for_temperature_measurement___307080_302043_302041_007032, 2, 1, True)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Time_period_or_displacement_307080_302043_302041_004024i, -12, 1, True)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Time_period_or_displacement___see_Notes_1_and_2___307080_302043_302041_004024ii, , 1, True)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Maximum_temperature___scale_2___at_height_and_over_period_specified_307080_302043_302041_012111, frmSynopptr.txtMaxTemperature.Text + 273.15, 1, True)

                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Time_period_or_displacement_307080_302043_302041_004024iii, -12, 1, True)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Time_period_or_displacement___see_Note_2___307080_302043_302041_004024iiii, , 1, True)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Minimum_temperature___scale_2___at_height_and_over_period_specified_307080_302043_302041_012112, frmSynopptr.txtMinTemperature.Text + 273.15, 1, True)

            Catch ex As Exception
                WriteLog("bufr synop 46" & ex.Message)
            End Try
            yweghaleh_dama_havashenasi_math = vbNullString


        End If


        Dim yweghaleh_bad_ha_shakhes As String = "  3 07 080 / 3 02 043 / 3 02 042  "
        Try
            ' Wind sensor height is fixed at 10. The instrument type is read from the IW registry
            ' value, and the averaging period is -10 minutes.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Height_of_sensor_above_local_ground___for_wind_measurement___307080_302043_302042_007032, 10, 1, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Type_of_instrumentation_for_wind_measurement_307080_302043_302042_002002, mdlConfig.getRegKey("Software\Lordabex\AWS\Config", "IW"), 1, True) 'IW
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Time_significance______2___time_averaged_____307080_302043_302042_008021i, , 1, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Time_period_______10_minutes_or_number_of_minutes_after_a_significant_change_ofwind___307080_302043_302042_004025i, -10, 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 47" & ex.Message)
        End Try
        Try
            tblminmax = New DataTable()
            ' Wind direction is bounded by the Wind Direction limits, with a fallback of 0 to 360.
            tblminmax = Choose_MinMax("Wind Direction")

            If frmSynopptr.txtWindDirection.Enabled Then mysyn.SetParameter(SynopParameters.WindDirection, frmSynopptr.txtWindDirection.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog(" synop Wind Direction" & ex.Message)
            Try
                If frmSynopptr.txtWindDirection.Enabled Then mysyn.SetParameter(SynopParameters.WindDirection, frmSynopptr.txtWindDirection.Text, 0, 360)

            Catch ex2 As Exception

            End Try

        End Try
        Try

            ' The direction goes to BUFR as typed, even when the textbox is disabled.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Wind_direction_307080_302043_302042_011001, frmSynopptr.txtWindDirection.Text, 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 48" & ex.Message)
        End Try
        Try
            ' The wind-speed unit for the report comes from the Windunit registry value, and a
            ' failure here is silent.
            mysyn.SetParameter(SynopParameters.WindSpeedUnit_iw, mdlConfig.getRegKey("Software\Lordabex\AWS\Config", "Windunit"))

        Catch ex As Exception

        End Try
        Try
            tblminmax = New DataTable()
            ' Wind speed is bounded by the Wind Speed limits, with a 0 to 60 fallback. BUFR then
            ' takes the typed value, not converted by the registry unit.
            tblminmax = Choose_MinMax("Wind Speed")

            If frmSynopptr.txtWindSpeed.Enabled Then mysyn.SetParameter(SynopParameters.WindSpeed, frmSynopptr.txtWindSpeed.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog("bufr synop Wind Speed" & ex.Message)
            Try
                If frmSynopptr.txtWindSpeed.Enabled Then mysyn.SetParameter(SynopParameters.WindSpeed, frmSynopptr.txtWindSpeed.Text, 0, 60)
            Catch ex2 As Exception

            End Try

        End Try
        Try
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Wind_speed_307080_302043_302042_011002, frmSynopptr.txtWindSpeed.Text, 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 49" & ex.Message)
        End Try
        Try
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Time_significance______missing_value___307080_302043_302042_008021ii, , 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 50" & ex.Message)
        End Try
        Try
            Dim yweghale_bishine_bad_saresh_vazash As String = " Replicate next 3 descriptors 2 times "
            ' Both occurrences get a -10 minute period. Gust direction and speed are written only
            ' when the local clock hour is 20 or 21, not the selected term. A report prepared at
            ' another hour therefore has no gusts, and when gusts are written, both occurrences
            ' carry the same values.
            For noWind As Integer = 1 To 2             ' 1  taghirat challeh  2 bishineh
                bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Time_period_in_minutes_307080_302043_302042_004025ii_, -10, noWind, True)
                If Now.Hour = 20 Or Now.Hour = 21 Then
                    Try
                        tblminmax = New DataTable()
                        tblminmax = Choose_MinMax("Wind Direction")
                        If frmSynopptr.txtWDgust24.Enabled Then mysyn.SetParameter(SynopParameters.WindDirectionGust24h, frmSynopptr.txtWDgust24.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

                    Catch ex As Exception

                    End Try

                    Try
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Maximum_wind_gust_direction_307080_302043_302042_011043_, frmSynopptr.txtWDgust24.Text, noWind, True)

                    Catch ex As Exception
                        WriteLog("bufr synop 39" & ex.Message)
                    End Try

                    Try
                        tblminmax = New DataTable()
                        tblminmax = Choose_MinMax("Wind Speed")
                        If frmSynopptr.txtWSgust24.Enabled Then mysyn.SetParameter(SynopParameters.WindSpeedGust24h, frmSynopptr.txtWSgust24.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))
                    Catch ex As Exception
                        WriteLog(" synop Wind Speed gust" & ex.Message)
                    End Try

                    Try
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Maximum_wind_gust_speed_307080_302043_302042_011041_, frmSynopptr.txtWSgust24.Text, noWind, True)
                    Catch ex5 As Exception
                        WriteLog("bufr synop 51" & ex5.Message)
                    End Try
                End If

            Next
            yweghale_bishine_bad_saresh_vazash = vbNullString
        Catch ex As Exception
            WriteLog("bufr synop 52" & ex.Message)

        End Try
        yweghaleh_bad_ha_shakhes = vbNullString
        Try
            ' The precipitation and wind sensor height is given no value once the 302043 elements
            ' are done.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307080_302043_007032, , 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 53" & ex.Message)

        End Try
        yweghale_waide_havashi_mavarendabi = vbNullString
        Dim yweghale_duare As String = "  3 07 080 / 3 02 044  "
        Try
            ' Evaporation covers -24 hours, and the instrument type comes from the TashtType
            ' registry value.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Time_period_in_hours_307080_302044_004024, -24, 1, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Type_of_instrument_for_evaporation_or_crop_type_for_evapotranspiration_307080_302044_002004, mdlConfig.getRegKey("Software\Lordabex\AWS\Config", "TashtType"), 1, True) 'Tasht

        Catch ex As Exception
            WriteLog("bufr synop 54" & ex.Message)

        End Try
        Try
            tblminmax = New DataTable()
            ' Evaporation is bounded by its monthly limits with a 0 to 50 fallback. BUFR then
            ' takes the typed amount unchanged.
            tblminmax = Choose_MinMax("Evaporation")
            If frmSynopptr.txtEvaporation.Enabled Then mysyn.SetParameter(SynopParameters.Evaporation, frmSynopptr.txtEvaporation.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog("bufr synop 41" & ex.Message)
            Try
                If frmSynopptr.txtEvaporation.Enabled Then mysyn.SetParameter(SynopParameters.Evaporation, frmSynopptr.txtEvaporation.Text, 0, 50)

            Catch exx As Exception

            End Try

        End Try
        Try
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Evaporation__or_evapotranspiration_307080_302044_013033, frmSynopptr.txtEvaporation.Text, 1, True)

        Catch ex As Exception
            WriteLog("bufr synop 55" & ex.Message)

        End Try

        yweghale_duare = vbNullString

        Dim yweghale_tekrar_ghataat_sotoon As String = " Replicate next descriptor 2 times "
        Try
            ' Radiation is replicated twice. Occurrence 1 covers -1 hour and receives longwave,
            ' shortwave, net, global, diffuse and direct. Occurrence 2 covers -24 hours and
            ' receives only longwave, shortwave and net. Both take the same typed amounts
            ' multiplied by 10000, so 1.5 becomes 15000. The second pass repeats the report calls
            ' with the same arguments.
            For noWaveradiation As Integer = 1 To 2
                Dim yweghale_tabsh_moje As String = "  3 07 080 / 3 02 045  "
                If noWaveradiation = 1 Then
                    Try
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Time_period_in_hours_307080_302045_004024_, -1, 1, True)
                    Catch ex As Exception
                        WriteLog("Time_period_in_hours_307080_302045_004024_ " & ex.Message)
                    End Try

                    Try
                        tblminmax = New DataTable()
                        tblminmax = Choose_MinMax("Upward")

                        If frmSynopptr.txtUpward.Enabled Then mysyn.SetParameter(SynopParameters.UpwardLongwaveRadiation, frmSynopptr.txtUpward.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

                    Catch ex As Exception
                        WriteLog(" synop Upward" & ex.Message)
                        Try
                            If frmSynopptr.txtUpward.Enabled Then mysyn.SetParameter(SynopParameters.UpwardLongwaveRadiation, frmSynopptr.txtUpward.Text, 0, 4000)

                        Catch ex2 As Exception

                        End Try

                    End Try
                    Try

                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Long_wave_radiation_integrated_over_period_specified_307080_302045_014002_, frmSynopptr.txtUpward.Text * 10000, noWaveradiation, True)

                    Catch ex As Exception
                        WriteLog("bufr synop 56" & ex.Message)

                    End Try
                    Try
                        tblminmax = New DataTable()
                        tblminmax = Choose_MinMax("Shortwave")

                        If frmSynopptr.txtShortwave.Enabled Then mysyn.SetParameter(SynopParameters.ShortwaveRadiation, frmSynopptr.txtShortwave.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

                    Catch ex As Exception
                        WriteLog(" synop Shortwave" & ex.Message)
                        Try
                            If frmSynopptr.txtShortwave.Enabled Then mysyn.SetParameter(SynopParameters.ShortwaveRadiation, frmSynopptr.txtShortwave.Text, 0, 4000)
                        Catch ex2 As Exception

                        End Try

                    End Try
                    Try
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Short_wave_radiation_integrated_over_period_specified_307080_302045_014004_, frmSynopptr.txtShortwave.Text * 10000, noWaveradiation, True)

                    Catch ex As Exception
                        WriteLog("bufr synop 57" & ex.Message)

                    End Try
                    Try
                        tblminmax = New DataTable()
                        tblminmax = Choose_MinMax("NetShortwave")

                        If frmSynopptr.txtNetShortwave.Enabled Then mysyn.SetParameter(SynopParameters.NetShortwaveRadiation, frmSynopptr.txtNetShortwave.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

                    Catch ex As Exception
                        WriteLog(" synop NetShortwave" & ex.Message)
                        Try
                            If frmSynopptr.txtNetShortwave.Enabled Then mysyn.SetParameter(SynopParameters.NetShortwaveRadiation, frmSynopptr.txtNetShortwave.Text, 0, 4000)
                        Catch ex2 As Exception

                        End Try

                    End Try
                    Try
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Net_radiation_integrated_over_period_specified_307080_302045_014016_, frmSynopptr.txtNetShortwave.Text * 10000, noWaveradiation, True)

                    Catch ex As Exception
                        WriteLog("bufr synop 58" & ex.Message)

                    End Try
                    Try
                        tblminmax = New DataTable()
                        tblminmax = Choose_MinMax("Total Radiation")

                        ' The report gets a tenth of the typed total, rounded half-to-even by
                        ' Math.Round: 1234 gives 123.4 and then 123, and 125 gives 12.5 and then
                        ' 12. Limits are tried from Total Radiation, then Radiation, then fixed 0
                        ' to 4000, and none of these failures is logged.
                        If frmSynopptr.txtTotalRadiation.Enabled Then mysyn.SetParameter(SynopParameters.TotalRadiation, Math.Round(frmSynopptr.txtTotalRadiation.Text * 0.1), tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

                    Catch ex As Exception
                        Try
                            tblminmax = New DataTable()
                            tblminmax = Choose_MinMax("Radiation")

                            If frmSynopptr.txtTotalRadiation.Enabled Then mysyn.SetParameter(SynopParameters.TotalRadiation, Math.Round(frmSynopptr.txtTotalRadiation.Text * 0.1), tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))
                        Catch ex5 As Exception
                            Try
                                If frmSynopptr.txtTotalRadiation.Enabled Then mysyn.SetParameter(SynopParameters.TotalRadiation, Math.Round(frmSynopptr.txtTotalRadiation.Text * 0.1), 0, 4000)
                            Catch ex2 As Exception

                            End Try

                        End Try
                    End Try
                    Try
                        ' BUFR takes the typed total times 10000 without the tenth applied to the
                        ' report, so 1234 is sent as 12340000.
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Global_solar_radiation___high_accuracy___integrated_over_period_specified_307080_302045_014028_, frmSynopptr.txtTotalRadiation.Text * 10000, noWaveradiation, True)

                    Catch ex As Exception
                        WriteLog("bufr synop 59" & ex.Message)

                    End Try
                    Try
                        tblminmax = New DataTable()
                        tblminmax = Choose_MinMax("Diffused")

                        If frmSynopptr.txtDiffused.Enabled Then mysyn.SetParameter(SynopParameters.DiffusedSolarRadiation, frmSynopptr.txtDiffused.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

                    Catch ex As Exception
                        WriteLog(" synop Diffused" & ex.Message)
                        Try
                            If frmSynopptr.txtDiffused.Enabled Then mysyn.SetParameter(SynopParameters.DiffusedSolarRadiation, frmSynopptr.txtDiffused.Text, 0, 4000)

                        Catch ex2 As Exception

                        End Try

                    End Try
                    Try
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Diffuse_solar_radiation___high_accuracy___integrated_over_period_specified_307080_302045_014029_, frmSynopptr.txtDiffused.Text * 10000, noWaveradiation, True)

                    Catch ex As Exception
                        WriteLog("bufr synop 60" & ex.Message)

                    End Try

                    Try
                        tblminmax = New DataTable()
                        tblminmax = Choose_MinMax("Direct")

                        If frmSynopptr.txtDirect.Enabled Then mysyn.SetParameter(SynopParameters.DirectSolarRadiation, frmSynopptr.txtDirect.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

                    Catch ex As Exception
                        WriteLog(" synop Direct" & ex.Message)
                        Try
                            If frmSynopptr.txtDirect.Enabled Then mysyn.SetParameter(SynopParameters.DirectSolarRadiation, frmSynopptr.txtDirect.Text, 0, 4000)

                        Catch ex2 As Exception

                        End Try
                    End Try
                    Try
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Direct_solar_radiation___high_accuracy___integrated_over_period_specified_307080_302045_014030_, frmSynopptr.txtDirect.Text * 10000, noWaveradiation, True)

                    Catch ex As Exception
                        WriteLog("bufr synop 61" & ex.Message)

                    End Try
                Else


                    Try
                        ' The occurrence 2 period uses the literal 2, which equals the loop
                        ' counter in this branch.
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Time_period_in_hours_307080_302045_004024_, -24, 2, True)

                    Catch ex As Exception
                        WriteLog("Time_period_in_hours_307080_302045_004024_ " & ex.Message)
                    End Try

                    Try
                        tblminmax = New DataTable()
                        tblminmax = Choose_MinMax("Upward")

                        If frmSynopptr.txtUpward.Enabled Then mysyn.SetParameter(SynopParameters.UpwardLongwaveRadiation, frmSynopptr.txtUpward.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

                    Catch ex As Exception
                        WriteLog(" synop Upward" & ex.Message)
                        Try
                            If frmSynopptr.txtUpward.Enabled Then mysyn.SetParameter(SynopParameters.UpwardLongwaveRadiation, frmSynopptr.txtUpward.Text, 0, 4000)

                        Catch ex2 As Exception

                        End Try

                    End Try
                    Try

                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Long_wave_radiation_integrated_over_period_specified_307080_302045_014002_, frmSynopptr.txtUpward.Text * 10000, noWaveradiation, True)

                    Catch ex As Exception
                        WriteLog("bufr synop 56" & ex.Message)

                    End Try
                    Try
                        tblminmax = New DataTable()
                        tblminmax = Choose_MinMax("Shortwave")

                        If frmSynopptr.txtShortwave.Enabled Then mysyn.SetParameter(SynopParameters.ShortwaveRadiation, frmSynopptr.txtShortwave.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

                    Catch ex As Exception
                        WriteLog(" synop Shortwave" & ex.Message)
                        Try
                            If frmSynopptr.txtShortwave.Enabled Then mysyn.SetParameter(SynopParameters.ShortwaveRadiation, frmSynopptr.txtShortwave.Text, 0, 4000)
                        Catch ex2 As Exception

                        End Try

                    End Try
                    Try
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Short_wave_radiation_integrated_over_period_specified_307080_302045_014004_, frmSynopptr.txtShortwave.Text * 10000, noWaveradiation, True)

                    Catch ex As Exception
                        WriteLog("bufr synop 57" & ex.Message)

                    End Try
                    Try
                        tblminmax = New DataTable()
                        tblminmax = Choose_MinMax("NetShortwave")

                        If frmSynopptr.txtNetShortwave.Enabled Then mysyn.SetParameter(SynopParameters.NetShortwaveRadiation, frmSynopptr.txtNetShortwave.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

                    Catch ex As Exception
                        WriteLog(" synop NetShortwave" & ex.Message)
                        Try
                            If frmSynopptr.txtNetShortwave.Enabled Then mysyn.SetParameter(SynopParameters.NetShortwaveRadiation, frmSynopptr.txtNetShortwave.Text, 0, 4000)
                        Catch ex2 As Exception

                        End Try

                    End Try
                    Try
                        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Net_radiation_integrated_over_period_specified_307080_302045_014016_, frmSynopptr.txtNetShortwave.Text * 10000, noWaveradiation, True)

                    Catch ex As Exception
                        WriteLog("bufr synop 58" & ex.Message)

                    End Try

                End If
                yweghale_tabsh_moje = vbNullString
            Next
        Catch ex As Exception
            WriteLog("bufr synop 62" & ex.Message)
        End Try
        yweghale_tekrar_ghataat_sotoon = vbNullString

        Dim yweghale_taghirat_dama As String = "  3 07 080 / 3 02 046  "
        Try
            ' The temperature-change elements get no value.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Time_period_or_displacement_307080_302046_004024i, , 1, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Time_period_or_displacement___see_Note_3___307080_302046_004024ii, , 1, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Temperature_change_over_period_specified_307080_302046_012049, , 1, True)
        Catch ex As Exception
            WriteLog("bufr synop 63" & ex.Message)
        End Try
        yweghale_taghirat_dama = vbNullString

        ' The outermost label is cleared here. From here on, values feed only the report, and the
        ' two closing checks only show messages.
        yweghale = vbNullString
        Try
            tblminmax = New DataTable()
            tblminmax = Choose_MinMax("PositiveNet")
            ' Positive net, negative net and downward radiation each use their own monthly limits
            ' with a 0 to 4000 fallback, and each has no BUFR counterpart in this method.
            If frmSynopptr.txtPositiveNet.Enabled Then mysyn.SetParameter(SynopParameters.PositiveNetRadiation, frmSynopptr.txtPositiveNet.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog(" synop PositiveNet" & ex.Message)
            Try
                If frmSynopptr.txtPositiveNet.Enabled Then mysyn.SetParameter(SynopParameters.PositiveNetRadiation, frmSynopptr.txtPositiveNet.Text, 0, 4000)
            Catch ex2 As Exception

            End Try
        End Try
        Try
            tblminmax = New DataTable()
            tblminmax = Choose_MinMax("NegativeNet")
            If frmSynopptr.txtNegativeNet.Enabled Then mysyn.SetParameter(SynopParameters.NegativeNetRadiation, frmSynopptr.txtNegativeNet.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog(" synop NegativeNet" & ex.Message)
            Try
                If frmSynopptr.txtNegativeNet.Enabled Then mysyn.SetParameter(SynopParameters.NegativeNetRadiation, frmSynopptr.txtNegativeNet.Text, 0, 4000)
            Catch ex2 As Exception

            End Try
        End Try

        Try

            tblminmax = New DataTable()
            tblminmax = Choose_MinMax("Downward")
            If frmSynopptr.txtDownward.Enabled Then mysyn.SetParameter(SynopParameters.DownwardLongwaveRadiation, frmSynopptr.txtDownward.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog(" synop Downward" & ex.Message)
            Try
                If frmSynopptr.txtDownward.Enabled Then mysyn.SetParameter(SynopParameters.DownwardLongwaveRadiation, frmSynopptr.txtDownward.Text, 0, 4000)
            Catch ex2 As Exception

            End Try

        End Try
        Try
            tblminmax = New DataTable()
            tblminmax = Choose_MinMax("Wind Direction")

            ' The 24-hour maximum wind direction and speed go to the report, with fallbacks of 0
            ' to 360 and 0 to 60.
            If frmSynopptr.txtWDmax24.Enabled Then mysyn.SetParameter(SynopParameters.WindDirectionMax24h, frmSynopptr.txtWDmax24.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog(" synop Wind Direction" & ex.Message)
            Try
                If frmSynopptr.txtWDmax24.Enabled Then mysyn.SetParameter(SynopParameters.WindDirectionMax24h, frmSynopptr.txtWDmax24.Text, 0, 360)
            Catch ex2 As Exception

            End Try
        End Try
        Try
            tblminmax = New DataTable()
            tblminmax = Choose_MinMax("Wind Speed")

            If frmSynopptr.txtWSmax24.Enabled Then mysyn.SetParameter(SynopParameters.WindSpeedMax24h, frmSynopptr.txtWSmax24.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog(" synop Wind Speed" & ex.Message)
            Try
                If frmSynopptr.txtWSmax24.Enabled Then mysyn.SetParameter(SynopParameters.WindSpeedMax24h, frmSynopptr.txtWSmax24.Text, 0, 60)
            Catch ex2 As Exception

            End Try
        End Try


        Try
            tblminmax = New DataTable()
            tblminmax = Choose_MinMax("Soil Temperature 5cm")

            ' Soil temperatures are set at six depths. The fallback is -60 to 60 at 5 cm and -50
            ' to 60 at the deeper depths.
            If frmSynopptr.txtST5.Enabled Then mysyn.SetParameter(SynopParameters.SoilTemperature5cm, frmSynopptr.txtST5.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog(" synop Soil Temperature 5" & ex.Message)
            Try
                If frmSynopptr.txtST5.Enabled Then mysyn.SetParameter(SynopParameters.SoilTemperature5cm, frmSynopptr.txtST5.Text, -60, 60)
            Catch ex2 As Exception

            End Try

        End Try
        Try
            tblminmax = New DataTable()
            tblminmax = Choose_MinMax("Soil Temperature 10cm")
            If frmSynopptr.txtST10.Enabled Then mysyn.SetParameter(SynopParameters.SoilTemperature10cm, frmSynopptr.txtST10.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog(" synop Soil Temperature 10" & ex.Message)
            Try
                If frmSynopptr.txtST10.Enabled Then mysyn.SetParameter(SynopParameters.SoilTemperature10cm, frmSynopptr.txtST10.Text, -50, 60)
            Catch ex2 As Exception

            End Try
        End Try
        Try
            tblminmax = New DataTable()
            tblminmax = Choose_MinMax("Soil Temperature 20cm")
            If frmSynopptr.txtST20.Enabled Then mysyn.SetParameter(SynopParameters.SoilTemperature20cm, frmSynopptr.txtST20.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog(" synop Soil Temperature 20" & ex.Message)
            Try
                If frmSynopptr.txtST20.Enabled Then mysyn.SetParameter(SynopParameters.SoilTemperature20cm, frmSynopptr.txtST20.Text, -50, 60)
            Catch ex2 As Exception

            End Try
        End Try
        Try
            tblminmax = New DataTable()
            tblminmax = Choose_MinMax("Soil Temperature 30cm")
            If frmSynopptr.txtST30.Enabled Then mysyn.SetParameter(SynopParameters.SoilTemperature30cm, frmSynopptr.txtST30.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog(" synop Soil Temperature 30" & ex.Message)
            Try
                If frmSynopptr.txtST30.Enabled Then mysyn.SetParameter(SynopParameters.SoilTemperature30cm, frmSynopptr.txtST30.Text, -50, 60)
            Catch ex2 As Exception

            End Try
        End Try
        Try
            tblminmax = New DataTable()
            tblminmax = Choose_MinMax("Soil Temperature 50cm")
            If frmSynopptr.txtST50.Enabled Then mysyn.SetParameter(SynopParameters.SoilTemperature50cm, frmSynopptr.txtST50.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog(" synop Soil Temperature 50" & ex.Message)
            Try
                If frmSynopptr.txtST50.Enabled Then mysyn.SetParameter(SynopParameters.SoilTemperature50cm, frmSynopptr.txtST50.Text, -50, 60)
            Catch ex2 As Exception

            End Try
        End Try
        Try
            tblminmax = New DataTable()
            tblminmax = Choose_MinMax("Soil Temperature 100cm")
            If frmSynopptr.txtST100.Enabled Then mysyn.SetParameter(SynopParameters.SoilTemperature100cm, frmSynopptr.txtST100.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog(" synop Soil Temperature 100" & ex.Message)
            Try
                If frmSynopptr.txtST100.Enabled Then mysyn.SetParameter(SynopParameters.SoilTemperature100cm, frmSynopptr.txtST100.Text, -50, 60)
            Catch ex2 As Exception

            End Try
        End Try


        Try
            tblminmax = New DataTable()
            tblminmax = Choose_MinMax("Soil Humidity 5cm")
            ' Soil moisture is set at seven depths, with a fallback of 1 to 100 for each.
            If frmSynopptr.txtSM5.Enabled Then mysyn.SetParameter(SynopParameters.SoilMoisture5cm, frmSynopptr.txtSM5.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog(" synop Soil Humidity 5" & ex.Message)
            Try
                If frmSynopptr.txtSM5.Enabled Then mysyn.SetParameter(SynopParameters.SoilMoisture5cm, frmSynopptr.txtSM5.Text, 1, 100)
            Catch ex2 As Exception

            End Try
        End Try
        Try
            tblminmax = New DataTable()
            tblminmax = Choose_MinMax("Soil Humidity 10cm")
            If frmSynopptr.txtSM10.Enabled Then mysyn.SetParameter(SynopParameters.SoilMoisture10cm, frmSynopptr.txtSM10.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog(" synop Soil Humidity 10" & ex.Message)
            Try
                If frmSynopptr.txtSM10.Enabled Then mysyn.SetParameter(SynopParameters.SoilMoisture10cm, frmSynopptr.txtSM10.Text, 1, 100)
            Catch ex2 As Exception

            End Try
        End Try
        Try
            tblminmax = New DataTable()
            tblminmax = Choose_MinMax("Soil Humidity 20cm")
            If frmSynopptr.txtSM20.Enabled Then mysyn.SetParameter(SynopParameters.SoilMoisture20cm, frmSynopptr.txtSM20.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog(" synop Soil Humidity 20" & ex.Message)
            Try
                If frmSynopptr.txtSM20.Enabled Then mysyn.SetParameter(SynopParameters.SoilMoisture20cm, frmSynopptr.txtSM20.Text, 1, 100)
            Catch ex2 As Exception

            End Try
        End Try
        Try
            tblminmax = New DataTable()
            tblminmax = Choose_MinMax("Soil Humidity 30cm")
            If frmSynopptr.txtSM30.Enabled Then mysyn.SetParameter(SynopParameters.SoilMoisture30cm, frmSynopptr.txtSM30.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog(" synop Soil Humidity 30" & ex.Message)
            Try
                If frmSynopptr.txtSM30.Enabled Then mysyn.SetParameter(SynopParameters.SoilMoisture30cm, frmSynopptr.txtSM30.Text, 1, 100)
            Catch ex2 As Exception

            End Try
        End Try

        Try
            tblminmax = New DataTable()
            tblminmax = Choose_MinMax("Soil Humidity 50cm")
            If frmSynopptr.txtSM50.Enabled Then mysyn.SetParameter(SynopParameters.SoilMoisture50cm, frmSynopptr.txtSM50.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog(" synop Soil Humidity 50" & ex.Message)
            Try
                If frmSynopptr.txtSM50.Enabled Then mysyn.SetParameter(SynopParameters.SoilMoisture50cm, frmSynopptr.txtSM50.Text, 1, 100)
            Catch ex2 As Exception

            End Try
        End Try

        Try
            tblminmax = New DataTable()
            tblminmax = Choose_MinMax("Soil Humidity 70cm")
            If frmSynopptr.txtSM70.Enabled Then mysyn.SetParameter(SynopParameters.SoilMoisture70cm, frmSynopptr.txtSM70.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog(" synop Soil Humidity 70" & ex.Message)
            Try
                If frmSynopptr.txtSM70.Enabled Then mysyn.SetParameter(SynopParameters.SoilMoisture70cm, frmSynopptr.txtSM70.Text, 1, 100)
            Catch ex2 As Exception

            End Try
        End Try

        Try
            tblminmax = Choose_MinMax("Soil Humidity 100cm")
            If frmSynopptr.txtSM100.Enabled Then mysyn.SetParameter(SynopParameters.SoilMoisture100cm, frmSynopptr.txtSM100.Text, tblminmax.Rows(0).Item("MonthlySensormin"), tblminmax.Rows(0).Item("MonthlySensormax"))

        Catch ex As Exception
            WriteLog(" synop Soil Humidity 100" & ex.Message)
            Try
                If frmSynopptr.txtSM100.Enabled Then mysyn.SetParameter(SynopParameters.SoilMoisture100cm, frmSynopptr.txtSM100.Text, 1, 100)
            Catch ex2 As Exception

            End Try
        End Try

        Try
            ' Vertical visibility is set a second time from the same text. iR, ix and the
            ' cloud-base height are set with no Enabled check. All the remaining cloud steps share
            ' this Try, so the first failure skips everything after it.
            If frmSynopptr.txtVerticalVisibility.Enabled Then mysyn.SetParameter(SynopParameters.VerticalVisibility, frmSynopptr.txtVerticalVisibility.Text)
            mysyn.SetParameter(SynopParameters.RainReport_iR, frmSynopptr.txtIR.Text)
            mysyn.SetParameter(SynopParameters.StationType_ix, frmSynopptr.txtIx.Text)
            mysyn.SetParameter(SynopParameters.HeightOfBaseCloud_h, frmSynopptr.comboCloudBaseHeight.Text)

            If frmSynopptr.comboCloudAmount.Enabled Then mysyn.SetParameter(SynopParameters.CloudCoverage_N, frmSynopptr.comboCloudAmount.Text)

            ' Sorts the three low cloud layers by height, lowest first, with three pairwise swaps
            ' (1-2, then 1-3, then 2-3). Each swap moves amount text, type index and height
            ' together and writes them back to the form. Heights 900, 300, 600 become 300, 900,
            ' 600, then stay the same, then become 300, 600, 900. A pair is compared only when the
            ' later height is non-empty.
            If (frmSynopptr.txtCLh2.Text.Trim() <> "" AndAlso Val(frmSynopptr.txtCLh1.Text) > Val(frmSynopptr.txtCLh2.Text)) Then
                Dim temp As String = frmSynopptr.combo_CL1.Text
                frmSynopptr.combo_CL1.Text = frmSynopptr.combo_CL2.Text
                frmSynopptr.combo_CL2.Text = temp

                Dim ini As Integer = frmSynopptr.comboCL1.SelectedIndex
                frmSynopptr.comboCL1.SelectedIndex = frmSynopptr.comboCL2.SelectedIndex
                frmSynopptr.comboCL2.SelectedIndex = ini
                temp = frmSynopptr.txtCLh1.Text
                frmSynopptr.txtCLh1.Text = frmSynopptr.txtCLh2.Text
                frmSynopptr.txtCLh2.Text = temp
            End If

            ' Val turns an empty earlier height into 0, so a blank layer is never moved after a
            ' filled one.
            If (frmSynopptr.txtCLh3.Text.Trim() <> "" AndAlso Val(frmSynopptr.txtCLh1.Text) > Val(frmSynopptr.txtCLh3.Text)) Then
                Dim temp As String = frmSynopptr.combo_CL1.Text
                frmSynopptr.combo_CL1.Text = frmSynopptr.combo_CL3.Text
                frmSynopptr.combo_CL3.Text = temp

                Dim ini As Integer = frmSynopptr.comboCL1.SelectedIndex
                frmSynopptr.comboCL1.SelectedIndex = frmSynopptr.comboCL3.SelectedIndex
                frmSynopptr.comboCL3.SelectedIndex = ini
                temp = frmSynopptr.txtCLh1.Text
                frmSynopptr.txtCLh1.Text = frmSynopptr.txtCLh3.Text
                frmSynopptr.txtCLh3.Text = temp
            End If
            If (frmSynopptr.txtCLh3.Text.Trim() <> "" AndAlso Val(frmSynopptr.txtCLh2.Text) > Val(frmSynopptr.txtCLh3.Text)) Then
                Dim temp As String = frmSynopptr.combo_CL2.Text
                frmSynopptr.combo_CL2.Text = frmSynopptr.combo_CL3.Text
                frmSynopptr.combo_CL3.Text = temp

                Dim ini As Integer = frmSynopptr.comboCL2.SelectedIndex
                frmSynopptr.comboCL2.SelectedIndex = frmSynopptr.comboCL3.SelectedIndex
                frmSynopptr.comboCL3.SelectedIndex = ini
                temp = frmSynopptr.txtCLh2.Text
                frmSynopptr.txtCLh2.Text = frmSynopptr.txtCLh3.Text
                frmSynopptr.txtCLh3.Text = temp
            End If
            ' Nh for group 8 is the typed number, forced to 1 when it is TR. When it is not TR,
            ' but the three low amounts sum to 0 and any low or middle amount is TR, it is also 1.
            ' For example, Nh '0' with CL1 'TR' gives 1, since Val('TR') is 0.
            Dim state As Integer = Val(frmSynopptr.combo8Nh.Text)
            If frmSynopptr.combo8Nh.Text <> "TR" Then
                If Val(frmSynopptr.combo_CL1.Text) + Val(frmSynopptr.combo_CL2.Text) + Val(frmSynopptr.combo_CL3.Text) = 0 _
                            AndAlso (frmSynopptr.combo_CL1.Text = "TR" OrElse frmSynopptr.combo_CL2.Text = "TR" OrElse frmSynopptr.combo_CL3.Text = "TR" _
                            OrElse frmSynopptr.combo_CM.Text = "TR") Then

                    state = 1

                End If

            Else
                state = 1
            End If

            mysyn.SetParameter(SynopParameters.CloudsGroup8_Nh, IIf(state >= 0, state, ""))
            ' CL, CM and CH in group 8 are sent as the selected index, or as '/' when that is the
            ' text.
            mysyn.SetParameter(SynopParameters.CloudsGroup8_CL, IIf(frmSynopptr.combo8CL.Text = "/", "/", frmSynopptr.combo8CL.SelectedIndex))

            mysyn.SetParameter(SynopParameters.CloudsGroup8_CM, IIf(frmSynopptr.combo8CM.Text = "/", "/", frmSynopptr.combo8CM.SelectedIndex))
            mysyn.SetParameter(SynopParameters.CloudsGroup8_CH, IIf(frmSynopptr.combo8CH.Text = "/", "/", frmSynopptr.combo8CH.SelectedIndex))

            ' A total cover of 9 sets the extended cover to 9, and TR replaces the N set above
            ' with 1. Only for other amounts are the layers passed to _fillCloud: low layers
            ' first, then middle, then high, with the same cloudNo and ExtractedCloudAmount
            ' variables passed to each call.
            If Val(frmSynopptr.comboCloudAmount.Text) = 9 Then
                mysyn.SetParameter(SynopParameters.ExtendedCloudCoverage_1_Ns, 9)

            ElseIf frmSynopptr.comboCloudAmount.Text = "TR" Then
                mysyn.SetParameter(SynopParameters.CloudCoverage_N, 1)

            Else
                Dim ExtractedCloudAmount As Integer = 1
                Dim cloudNo As Integer = 1

                frmSynopptr._fillCloud(cloudNo, frmSynopptr.combo_CL1.Text, frmSynopptr._extractedCloud(frmSynopptr.comboCL1.SelectedIndex, 1), frmSynopptr.txtCLh1.Text, ExtractedCloudAmount, frmSynopptr.comboCL1.SelectedIndex)
                frmSynopptr._fillCloud(cloudNo, frmSynopptr.combo_CL2.Text, frmSynopptr._extractedCloud(frmSynopptr.comboCL2.SelectedIndex, 1), frmSynopptr.txtCLh2.Text, ExtractedCloudAmount, frmSynopptr.comboCL2.SelectedIndex)
                frmSynopptr._fillCloud(cloudNo, frmSynopptr.combo_CL3.Text, frmSynopptr._extractedCloud(frmSynopptr.comboCL3.SelectedIndex, 1), frmSynopptr.txtCLh3.Text, ExtractedCloudAmount, frmSynopptr.comboCL3.SelectedIndex)

                ' Ndictionary turns the middle-cloud combo index into the last _fillCloud
                ' argument. Indexes 0 to 2 map to themselves, 3 also gives 2, 4 to 8 give 3 to 7,
                ' 9 also gives 7, and 10 to 13 give 8 to 11. An index outside 0 to 13, including
                ' -1 for no selection, throws and ends this Try.
                Dim Ndictionary() As Integer = {0, 1, 2, 2, 3, 4, 5, 6, 7, 7, 8, 9, 10, 11}

                frmSynopptr._fillCloud(cloudNo, frmSynopptr.combo_CM.Text, frmSynopptr._extractedCloud(frmSynopptr.comboCM.SelectedIndex, 2), frmSynopptr.txtCMh.Text, ExtractedCloudAmount, Ndictionary(frmSynopptr.comboCM.SelectedIndex))

                frmSynopptr._fillCloud(cloudNo, frmSynopptr.combo_CH.Text, frmSynopptr._extractedCloud(frmSynopptr.comboCH.SelectedIndex, 3), frmSynopptr.txtCHh.Text, ExtractedCloudAmount, frmSynopptr.comboCH.SelectedIndex)
            End If

        Catch ex As Exception
            WriteLog(" synop some" & ex.Message)
        End Try


        Try
            ' Coastal groups are filled only when the coastal box is checked. The Coastal flag is
            ' set to match in both branches.
            If frmSynopptr.chkCoastal.Checked Then
                mysyn.Coastal = True


                ' Sea temperature: '-', '/' or blank gives '////'. Otherwise the first digit is
                ' twice the ss index plus 1 for a negative value, followed by the absolute tenths
                ' in three digits. For example, ss index 1 and -3.4 give 2 + 1 = 3 and '034', so
                ' '3034'.
                If frmCoastal.txtTwTwTw.Text.Trim = "-" Or frmCoastal.txtTwTwTw.Text.Trim = "/" Then
                    mysyn.SetParameter(SynopParameters.ssTwTwTw_SignAndTypeAndSeaSurfaceTemperature, "////")
                ElseIf frmCoastal.txtTwTwTw.Text.Trim <> "" Then
                    mysyn.SetParameter(SynopParameters.ssTwTwTw_SignAndTypeAndSeaSurfaceTemperature, ((frmCoastal.combo_ss.SelectedIndex * 2 + Math.Abs(CInt(frmCoastal.txtTwTwTw.Text < 0))) & Format(MyMath.round(Math.Abs(frmCoastal.txtTwTwTw.Text * 10), 0, CType(2, MidpointRounding)), "000")))


                Else
                    mysyn.SetParameter(SynopParameters.ssTwTwTw_SignAndTypeAndSeaSurfaceTemperature, "////")
                End If

                ' Instrumental waves: a height typed as zero forces both period and height to
                ' '00'. Otherwise, if either is typed, the period is rounded to whole seconds and
                ' the height is doubled into half-metre units, so 1.5 m gives '03'; a missing one
                ' becomes '//'. With both blank, neither is set.
                If (frmCoastal.txtHwaHwa.Text.Trim <> "" AndAlso Val(frmCoastal.txtHwaHwa.Text) = 0) Then
                    mysyn.SetParameter(SynopParameters.PwaPwa_PeriodOfWavesObtainedByInstrumentalMethodsInSeconds, "00")
                    mysyn.SetParameter(SynopParameters.HwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfHalfMetre, "00")
                ElseIf (frmCoastal.txtPwaPwa.Text.Trim <> "" OrElse frmCoastal.txtHwaHwa.Text.Trim <> "") Then
                    If frmCoastal.txtPwaPwa.Text.Trim <> "" Then
                        mysyn.SetParameter(SynopParameters.PwaPwa_PeriodOfWavesObtainedByInstrumentalMethodsInSeconds, Format(MyMath.round(frmCoastal.txtPwaPwa.Text, 0, CType(2, MidpointRounding)), "00"))
                    Else
                        mysyn.SetParameter(SynopParameters.PwaPwa_PeriodOfWavesObtainedByInstrumentalMethodsInSeconds, "//")
                    End If
                    If frmCoastal.txtHwaHwa.Text.Trim <> "" Then
                        mysyn.SetParameter(SynopParameters.HwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfHalfMetre, Format(MyMath.round(frmCoastal.txtHwaHwa.Text * 2, 0, CType(2, MidpointRounding)), "00"))
                    Else
                        mysyn.SetParameter(SynopParameters.HwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfHalfMetre, "//")

                    End If

                End If
                ' Wind waves follow the same rule, but the height is decided only after the period
                ' is stored. A stored period of '99' turns the height into '//', and the check
                ' reads that period back from mysyn.Section_2, so the period call must stay first.
                If (frmCoastal.txtHwHw.Text.Trim <> "" AndAlso Val(frmCoastal.txtHwHw.Text) = 0) Then
                    mysyn.SetParameter(SynopParameters.PwPw_PeriodOfWindWavesInSeconds, "00")
                    mysyn.SetParameter(SynopParameters.HwHw_HeightOfWindWavesInUnitsOfHalfMetre, "00")
                ElseIf (frmCoastal.txtPwPw.Text.Trim <> "" OrElse frmCoastal.txtHwHw.Text.Trim <> "") Then
                    If frmCoastal.txtPwPw.Text.Trim <> "" Then
                        mysyn.SetParameter(SynopParameters.PwPw_PeriodOfWindWavesInSeconds, Format(MyMath.round(frmCoastal.txtPwPw.Text, 0, CType(2, MidpointRounding)), "00"))

                    Else
                        mysyn.SetParameter(SynopParameters.PwPw_PeriodOfWindWavesInSeconds, "//")

                    End If
                    If (frmCoastal.txtHwHw.Text.Trim <> "") Then
                        If (mysyn.Section_2.PwPw_PeriodOfWindWavesInSeconds <> "99") Then
                            mysyn.SetParameter(SynopParameters.HwHw_HeightOfWindWavesInUnitsOfHalfMetre, Format(MyMath.round(frmCoastal.txtHwHw.Text * 2, 0, CType(2, MidpointRounding)), "00"))
                        Else
                            mysyn.SetParameter(SynopParameters.HwHw_HeightOfWindWavesInUnitsOfHalfMetre, "//")
                        End If
                    Else
                        mysyn.SetParameter(SynopParameters.HwHw_HeightOfWindWavesInUnitsOfHalfMetre, "//")
                    End If
                End If
                ' Swell directions are given in tens of degrees, so 250 gives '25'. The pair is
                ' skipped when both are blank, and a blank one of the two becomes '//'.
                If (frmCoastal.txt_dw1dw1.Text.Trim = "" AndAlso frmCoastal.txt_dw2dw2.Text.Trim = "") Then
                Else


                    If frmCoastal.txt_dw1dw1.Text.Trim <> "" Then
                        mysyn.SetParameter(SynopParameters.dw1dw1_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing, Format(MyMath.round(frmCoastal.txt_dw1dw1.Text / 10, 0, CType(2, MidpointRounding)), "00"))
                    Else
                        mysyn.SetParameter(SynopParameters.dw1dw1_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing, "//")
                    End If

                    If frmCoastal.txt_dw2dw2.Text.Trim <> "" Then
                        mysyn.SetParameter(SynopParameters.dw2dw2_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing, Format(MyMath.round(frmCoastal.txt_dw2dw2.Text / 10, 0, CType(2, MidpointRounding)), "00"))
                    Else
                        mysyn.SetParameter(SynopParameters.dw2dw2_TrueDirectionInTensOfDegreesFromWhichSwellWavesAreComing, "//")
                    End If


                End If
                ' Swell periods and heights use the same '99' rule as wind waves. Each again reads
                ' the period just stored in Section_2, so the period must be set before the
                ' height.
                If (frmCoastal.txtPw1Pw1.Text.Trim = "" AndAlso frmCoastal.txtHw1Hw1.Text.Trim = "") Then
                Else

                    If frmCoastal.txtPw1Pw1.Text.Trim <> "" Then
                        mysyn.SetParameter(SynopParameters.Pw1Pw1_PeriodOfSwellWavesInSeconds, Format(MyMath.round(frmCoastal.txtPw1Pw1.Text, 0, CType(2, MidpointRounding)), "00"))
                    Else
                        mysyn.SetParameter(SynopParameters.Pw1Pw1_PeriodOfSwellWavesInSeconds, "//")
                    End If
                    If frmCoastal.txtHw1Hw1.Text.Trim <> "" AndAlso mysyn.Section_2.Pw1Pw1_PeriodOfSwellWavesInSeconds <> "99" Then
                        mysyn.SetParameter(SynopParameters.Hw1Hw1_HeightOfSwellWavesInUnitsOfHalfMetre, Format(MyMath.round(frmCoastal.txtHw1Hw1.Text * 2, 0, CType(2, MidpointRounding)), "00"))
                    Else
                        mysyn.SetParameter(SynopParameters.Hw1Hw1_HeightOfSwellWavesInUnitsOfHalfMetre, "//")
                    End If
                End If
                If (frmCoastal.txtPw2Pw2.Text.Trim = "" AndAlso frmCoastal.txtHw2Hw2.Text.Trim = "") Then
                Else
                    If frmCoastal.txtPw2Pw2.Text.Trim <> "" Then
                        mysyn.SetParameter(SynopParameters.Pw2Pw2_PeriodOfSwellWavesInSeconds, Format(MyMath.round(frmCoastal.txtPw2Pw2.Text, 0, CType(2, MidpointRounding)), "00"))
                    Else
                        mysyn.SetParameter(SynopParameters.Pw2Pw2_PeriodOfSwellWavesInSeconds, "//")
                    End If

                    If frmCoastal.txtHw2Hw2.Text.Trim <> "" AndAlso mysyn.Section_2.Pw2Pw2_PeriodOfSwellWavesInSeconds <> "99" Then
                        mysyn.SetParameter(SynopParameters.Hw2Hw2_HeightOfSwellWavesInUnitsOfHalfMetre, Format(MyMath.round(frmCoastal.txtHw2Hw2.Text * 2, 0, CType(2, MidpointRounding)), "00"))
                    Else
                        mysyn.SetParameter(SynopParameters.Hw2Hw2_HeightOfSwellWavesInUnitsOfHalfMetre, "//")
                    End If
                End If
                ' High-resolution instrumental wave height is in tenths of a metre, so 2.5 gives
                ' '025'. It is set only when typed.
                If (frmCoastal.txtHwaHwaHwa.Text.Trim <> "") Then
                    mysyn.SetParameter(SynopParameters.HwaHwaHwa_HeightOfWavesObtainedByInstrumentalMethodsInUnitsOfTenthOfMetre, Format(MyMath.round(frmCoastal.txtHwaHwaHwa.Text * 10, 0, CType(2, MidpointRounding)), "000"))
                End If
                If (frmCoastal.txtTbTbTb.Text.Trim) <> "" Then
                    ' Wet-bulb group: the first character is sw, or '/' when sw is blank thanks to
                    ' the appended '/', followed by the absolute tenths. sw '1' with -2.5 gives
                    ' '1025'.
                    mysyn.SetParameter(SynopParameters.swTbTbTb_SignAndTypeAndWetBulbTemperatureInTenthsOfDegreesCelsius, CStr((frmCoastal.txt_sw.Text & "/")(0)) & Format(MyMath.round(Math.Abs(frmCoastal.txtTbTbTb.Text * 10), 0, CType(2, MidpointRounding)), "000"))

                End If
            Else
                mysyn.Coastal = False
            End If
        Catch ex As Exception
            WriteLog(" synop Coastal err " & ex.Message)
        End Try
        Try
            ' Ground-versus-minimum check at the 06 term. With both temperatures present and not
            ' -99999, a warning shows when the surface value (rounded by CLng) is at least the
            ' minimum, or more than 6 below it. Minimum 2 with surface 3 warns; minimum 10 with
            ' surface 3 warns, since 10 - 3 = 7; minimum 5 with surface 1 does not. Any conversion
            ' failure skips the check silently.
            If (frmSynopptr.txtSurfaceTemp.Text <> -99999 AndAlso frmSynopptr.txtAirTemperature.Text <> -99999 AndAlso frmSynopptr.txtSurfaceTemp.Text <> "" AndAlso frmSynopptr.txtAirTemperature.Text <> "") Then
                If frmSynopptr.comboTime.SelectedItem = "06" Then
                    If CLng(frmSynopptr.txtSurfaceTemp.Text) >= Val(frmSynopptr.txtMinTemperature.Text) OrElse Val(frmSynopptr.txtMinTemperature.Text) - Val(frmSynopptr.txtSurfaceTemp.Text) > 6 Then
                        ' The warning text is looked up by message code in the language stored in
                        ' the registry, and it only informs; nothing in mysyn or bufr changes.
                        MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0567", mdlConfig.getRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                    End If
                End If
            End If

        Catch ex As Exception

        End Try
        Try
            ' The precipitation check depends on local clock hours 5 and 6, not the selected term.
            ' When comboPrecipitation_6 is at index 0 and the 24-hour amount is below the six-hour
            ' one, a warning shows; for example, 2 against 5 warns.
            If Now.Hour = 5 Or Now.Hour = 6 Then
                If frmSynopptr.comboPrecipitation_6.SelectedIndex = 0 Then
                    If Val(frmSynopptr.txtPrecipitation_24.Text) < Val(frmSynopptr.txtPrecipitation_6.Text) Then
                        MsgBox(mdlMSGBox.GetMsgByCode_Lang("_0568", mdlConfig.getRegKey("Software\Lordabex\AWS\Config", "language")), vbInformation)
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
End Module
