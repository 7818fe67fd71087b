' Fills a buoy BUFR object, one parameter at a time, from the buoy entry form frmBuoyptr, the
' module-level station values stLattittude, stLongtude and stHeight, and one read of the local
' clock. The calls follow the nested descriptor paths written in the marker strings. They start at
' 3 08 008 and run through identification, time and position, then 3 02 062 for pressure,
' temperature and humidity, then 3 02 063 for weather and wind. Only time, position, station
' height, pressure, air, wet-bulb and dew-point temperature and wind direction and speed receive
' values; every other entry is called with the parameter alone. Each delayed-replication loop runs
' from 1 to 0, so none of those groups is written.
Imports System.Data.SqlClient
Imports MiveNex.MDL_Buoys


Partial Module MDL_Assign



    Public Sub _assign_bufr_parameters_buoy(ByVal bufr As MDL_BUFR_CODES.CLS_BUOY_BUFR)

        ' Holds whatever WETBULBTEMP returns. It starts at 0.0 and has 273.15 added before it is
        ' written, the same as the form's Celsius temperatures.
        Dim _TWetBulb As Double
        Dim _TWetBulbOk As Boolean

        ' This and the strings like it spell the descriptor path that the calls after them belong
        ' to. Assigning Nothing to one marks where its group closes. The same path digits also end
        ' each parameter name, so the nesting can be checked against the names.
        Dim Table_Template_0 = _
        "  3 08 008  "

        Dim E1 = _
        "  3 08 008 / 3 01 093  "
        Dim TS1 = _
        "  3 08 008 / 3 01 093 / 3 01 036  "
        Dim Ship1 = _
        "  3 08 008 / 3 01 093 / 3 01 036 / 3 01 003  "
        ' The ship identification group of call sign, direction of motion and speed gets only the
        ' parameter, with no value taken from the form.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Ships_call_sign_308008_301093_301036_301003_001011)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Direction_of_motion_of_moving_observing_platform_308008_301093_301036_301003_001012)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Speed_of_motion_of_moving_observing_platform_308008_301093_301036_301003_001013)
        Ship1 = Nothing

        ' Type of station is likewise called with no value.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Type_of_station_308008_301093_301036_002001)

        Dim TS2 = _
        "  3 08 008 / 3 01 093 / 3 01 036 / 3 01 011  "
        ' Year, Month and Day come from a single read of the local clock Now, not from an
        ' observation time carried in with the data.
        Dim _clock As DateTime = Now.AddHours(1)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Year_308008_301093_301036_301011_004001, _clock.Year)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Month_308008_301093_301036_301011_004002, _clock.Month)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Day_308008_301093_301036_301011_004003, _clock.Day)
        TS2 = Nothing

        Dim TS3 = _
        "  3 08 008 / 3 01 093 / 3 01 036 / 3 01 012  "
        ' Hour and Minute come from the same clock read as the date fields, so all of them
        ' carry the same one-hour offset from the local clock.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Hour_308008_301093_301036_301012_004004, _clock.Hour)
        ' Seconds are dropped. A local time of 13:07:59 becomes 14:07:59 after the offset, which
        ' gives Hour 14 and Minute 7.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Minute_308008_301093_301036_301012_004005, _clock.Minute)
        TS3 = Nothing

        Dim Lat = _
        "  3 08 008 / 3 01 093 / 3 01 036 / 3 01 023  "
        ' Latitude and longitude go to bufr unchanged from the module-level values. Unlike
        ' pressure and temperature, no scaling or offset is applied here.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Latitude___coarse_accuracy___308008_301093_301036_301023_005002, stLattittude)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Longitude___coarse_accuracy___308008_301093_301036_301023_006002, stLongtude)


        Lat = Nothing
        TS1 = Nothing

        ' Station height comes from stHeight as is. Barometer height on the next line gets no
        ' value.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_station_platform_above_mean_sea_level_308008_301093_007030, stHeight)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_barometer_above_mean_sea_level_308008_301093_007031)
        E1 = Nothing


        Dim E2 = _
        "  3 08 008 / 3 02 062  "
        Dim A1 = _
        "  3 08 008 / 3 02 062 / 3 02 001  "
        ' A box holding only blanks gives Nothing. Otherwise Val reads the leading number with a
        ' period as the decimal mark, and the result is multiplied by 100: "1013.2" gives 101320,
        ' "1013,2" gives 101300, and "abc" gives 0 rather than Nothing. IIf evaluates both arms,
        ' but Val of empty text is 0, so the unused arm does not throw.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Pressure___at_station_level___308008_302062_302001_010004, IIf(frmBuoyptr.txtAirPressure.Text.Trim = "", Nothing, Val(frmBuoyptr.txtAirPressure.Text) * 100))
        ' The sea-level pressure box follows the same rule, so "1009.8" becomes 100980.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Pressure_reduced_to_mean_sea_level_308008_302062_302001_010051, IIf(frmBuoyptr.txtQFF.Text.Trim = "", Nothing, Val(frmBuoyptr.txtQFF.Text) * 100))
        ' The three-hour pressure change and the tendency characteristic on the next line get no
        ' value.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters._3_hour_pressure_change_308008_302062_302001_010061)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Characteristic_of_pressure_tendency_308008_302062_302001_010063)
        A1 = Nothing


        Dim B6 = _
        "  3 08 008 / 3 02 062 / 3 02 052  "
        ' Both sensor heights for the temperature and humidity group get no value.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_marine_deck_platform___for_temperature_and_humidity_measurement___308008_302062_302052_007032)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_water_surface___for_temperature_and_humidity_measurement___308008_302062_302052_007033)

        ' The Celsius text is turned into kelvin by adding 273.15, so "21.4" gives 294.55. A blank
        ' box gives Nothing, while non-numeric text gives Val 0 and so 273.15.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Temperature_or_dry_bulb_temperature___scale2___308008_302062_302052_012101, IIf(frmBuoyptr.txtAirTemperature.Text.Trim = "", Nothing, Val(frmBuoyptr.txtAirTemperature.Text) + 273.15))


        Try
            ' Inputs are the raw text of the air temperature, pressure and humidity boxes on
            ' frmBuoyptr. Any exception here is logged. An empty or non-numeric box leaves
            ' _TWetBulb at 0.0, and the wet-bulb entry of bufr is then given no value.
            _TWetBulb = (WETBULBTEMP(frmBuoyptr.txtAirTemperature.Text, frmBuoyptr.txtAirPressure.Text, frmBuoyptr.txtRH.Text))
            _TWetBulbOk = True

        Catch ex As Exception
            WriteLog(" buoy Wet Temperature err" & ex.Message)
        End Try

        Try
            ' If _buoy is Nothing or the call rejects the value, the exception is only logged and
            ' filling of bufr carries on. The time quality indicator stays the one typed, as the
            ' text report took it; the buoy text has no wet-bulb group.
            _buoy.SetParameter(CLS_BUOY.Parameters.S0_QualityControlIndicatorForTime, frmBuoyptr.txtQt.Text)
        Catch ex As Exception
            ' A failure on _buoy changes neither _TWetBulbOk nor anything already written to bufr.
            WriteLog(" synop Wet Temperature err" & ex.Message)
        End Try


        ' The measurement method is set with no value just before the wet-bulb entry, in the order
        ' the 3 02 052 path gives.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Method_of_wet_bulb_temperature_measurement_308008_302062_302052_002039)

        ' For example, WETBULBTEMP returning 15.2 writes 288.35. If it threw, the entry is called
        ' with the parameter alone.
        If _TWetBulbOk Then
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Wet_bulb_temperature___scale_2___308008_302062_302052_012102, _TWetBulb + 273.15)
        Else
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Wet_bulb_temperature___scale_2___308008_302062_302052_012102)
        End If

        ' Dew point uses the same blank-or-Val rule plus 273.15 as air temperature, so "-3.5"
        ' gives 269.65.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Dew_point_temperature___scale_2___308008_302062_302052_012103, IIf(frmBuoyptr.txtDewPoint.Text.Trim = "", Nothing, Val(frmBuoyptr.txtDewPoint.Text) + 273.15))

        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Relative_humidity_308008_302062_302052_013003)

        B6 = Nothing

        Dim B8 = _
        "  3 08 008 / 3 02 062 / 3 02 053  "
        ' The visibility group's two sensor heights and the horizontal visibility all get no
        ' value.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_marine_deck_platform___for_visibility_measurement___308008_302062_302053_007032)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_water_surface___for_visibility_measurement___308008_302062_302053_007033)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Horizontal_visibility_308008_302062_302053_020001)
        B8 = Nothing

        ' Named as the entry that cancels the previous water-surface height. Like its partner
        ' above, it is called without a value.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_water_surface___set_to_missing_to_cancel_the_previous_308008_302062_007033)
        Dim C88 = _
        " Delayed replication of 1 descriptor "
        ' With bounds 1 To 0 the body runs zero times, so neither the replication factor nor the
        ' precipitation entries are set. With an upper bound n, the factor call would repeat n
        ' times and each member would be indexed 1 through n.
        For i = 1 To 0

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Short_delayed_descriptor_replication_factor_308008_302062_031000i)
            Dim C9 = _
            "  3 08 008 / 3 02 062 / 3 02 034  "

            ' The third argument is the replica index i, and the second argument is left out, so
            ' no value is passed with it.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_local_ground___for_precipitation_measurement___308008_302062_302034_007032_, , i)

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Total_precipitation_past_24_hours_308008_302062_302034_013023_, , i)

            C9 = Nothing
        Next

        C88 = Nothing

        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_marine_deck_platform___set_to_missing_to_cancel_the_previous_value___308008_302062_007032)
        ' Total cloud cover, vertical significance and cloud-base height are called with no value.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Cloud_cover___total______________________________________________N_308008_302062_020010)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Vertical_significance_308008_302062_008002i)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_base_of_cloud_____________________________________h_308008_302062_020013)

        Dim C10 = _
        " Delayed replication of 4 descriptors "

        ' Same zero-run pattern. Each replica would carry four cloud entries, all indexed by i.
        For i = 1 To 0

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Short_delayed_descriptor_replication_factor_308008_302062_031000ii)

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Cloud_amount___of_low_or_middle_clouds_____________Nh_308008_302062_020011_, , i)

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Cloud_type___low_clouds______________________________________CL_308008_302062_020012i_, , i)

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Cloud_type___middle_clouds_________________________________CM_308008_302062_020012ii_, , i)

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Cloud_type___high_clouds_____________________________________CH_308008_302062_020012iii_, , i)
        Next
        C10 = Nothing


        Dim C11 = _
        " Delayed replication of 1 descriptor "

        ' This group uses the Delayed_ replication-factor parameter rather than a Short_ one. The
        ' loop still runs zero times.
        For i = 1 To 0

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Delayed_descriptor_replication_factor_308008_302062_031001)
            Dim C12 = _
            "  3 08 008 / 3 02 062 / 3 02 005  "

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Vertical_significance_308008_302062_302005_008002_, , i)

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Cloud_amount_308008_302062_302005_020011_, , i)

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Cloud_type_308008_302062_302005_020012_, , i)

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_base_of_cloud_308008_302062_302005_020013_, , i)

            C12 = Nothing
        Next
        C11 = Nothing

        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Vertical_significance___set_to_missing_to_cancel_the_previous_value___308008_302062_008002ii)
        Dim C13 = _
        " Delayed replication of 1 descriptor "
        ' The ice group is skipped the same way. A replica would hold eight ice entries indexed by
        ' i.
        For i = 1 To 0
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Short_delayed_descriptor_replication_factor_308008_302062_031000iii)

            Dim C15 = _
            "  3 08 008 / 3 02 062 / 3 02 055  "
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Ice_deposit___thickness___308008_302062_302055_020031_, , i)

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Rate_of_ice_accretion_308008_302062_302055_020032_, , i)

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Cause_of_ice_accretion_308008_302062_302055_020033_, , i)

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Sea_ice_concentration_308008_302062_302055_020034_, , i)

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Amount_and_type_of_ice_308008_302062_302055_020035_, , i)

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Ice_situation_308008_302062_302055_020036_, , i)

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Ice_development_308008_302062_302055_020037_, , i)


            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Bearing_of_ice_edge_308008_302062_302055_020038_, , i)

            C15 = Nothing
        Next
        C13 = Nothing


        Dim C16 = _
        " Delayed replication of 1 descriptor "
        ' Zero passes. A replica would set a measurement method, a depth, a temperature and then
        ' the cancelling depth, all with index i.
        For i = 1 To 0

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Short_delayed_descriptor_replication_factor_308008_302062_031000iiii)

            Dim C18 = _
            "  3 08 008 / 3 02 062 / 3 02 056  "

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Method_of_sea_or_water_temperature_measurement_308008_302062_302056_002038_, , i)

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Depth_below_sea_or_water_surface___for_sea_surface_temperature_measurement___308008_302062_302056_007063i_, , i)

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Sea_or_water_temperature_308008_302062_302056_022043_, , i)


            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Depth_below_sea_or_water_surface___set_to_missing_to_cancel_the_previous_value___308008_302062_302056_007063ii_, , i)


            C18 = Nothing
        Next
        C16 = Nothing

        Dim C19 = _
        " Delayed replication of 1 descriptor "
        ' The wave direction, period and height group also runs zero times.
        For i = 1 To 0
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Short_delayed_descriptor_replication_factor_308008_302062_031000iiiii)
            Dim C21 = _
            "  3 08 008 / 3 02 062 / 3 02 021  "
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Direction_of_waves_308008_302062_302021_022001_, , i)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Period_of_waves_308008_302062_302021_022011_, , i)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_waves_308008_302062_302021_022021_, , i)
            C21 = Nothing
        Next

        C19 = Nothing
        Dim C23 = _
        " Delayed replication of 1 descriptor "
        ' Zero passes. If it ran, each replica would set wind-wave entries with index i and then
        ' run the fixed two-pass swell loop inside it.
        For i = 1 To 0
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Short_delayed_descriptor_replication_factor_308008_302062_031000iiiiii)
            Dim C24 = _
            "  3 08 008 / 3 02 062 / 3 02 024  "
            Dim C25 = _
            "  3 08 008 / 3 02 062 / 3 02 024 / 3 02 022  "
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Direction_of_wind_waves_308008_302062_302024_302022_022002_, , i)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Period_of_wind_waves_308008_302062_302024_302022_022012_, , i)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_wind_waves_308008_302062_302024_302022_022022_, , i)
            C25 = Nothing
            Dim C26 = _
            " Replicate 1 descriptor 2 times "
            ' This is a fixed count of two, so swell entries would be indexed by ii as 1 and 2,
            ' not by i. It is reached only when the outer loop runs.
            For ii = 1 To 2
                Dim C27 = _
                "  3 08 008 / 3 02 062 / 3 02 024 / 3 02 023  "
                bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Direction_of_swell_waves_308008_302062_302024_302023_022003_, , ii)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Period_of_swell_waves_308008_302062_302024_302023_022013_, , ii)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_swell_waves_308008_302062_302024_302023_022023_, , ii)
                C27 = Nothing
            Next
            C26 = Nothing
            C24 = Nothing
        Next
        C23 = Nothing

        E2 = Nothing
        Dim D1 = _
        "  3 08 008 / 3 02 063  "

        Dim D1A = _
        "  3 08 008 / 3 02 063 / 3 02 038  "

        ' Present weather, its time period and both past-weather entries get no value.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Present_weather_308008_302063_302038_020003)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_period_in_hours_308008_302063_302038_004024)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Past_weather___1___308008_302063_302038_020004)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Past_weather___2___308008_302063_302038_020005)
        D1A = Nothing

        Dim D1B = _
        " Delayed replication of 1 descriptor "
        ' The precipitation group runs zero times. Inside it, the ii loop would write the time
        ' period and total precipitation twice, as indices 1 and 2.
        For i = 1 To 0
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Short_delayed_descriptor_replication_factor_308008_302063_031000i)
            Dim D1B2 = _
            "  3 08 008 / 3 02 063 / 3 02 040  "
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_local_ground___for_precipitation_measurement___308008_302063_302040_007032_ _
                              , , i)

            Dim D1B3 = _
            " Replicate next 2 descriptors 2 times "
            For ii = 1 To 2
                bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_period_in_hours_308008_302063_302040_004024_ _
                                  , , ii)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Total_precipitation__or__total_water_equivalent_of_snow_308008_302063_302040_013011_ _
                                  , , ii)
            Next

            D1B3 = Nothing
            D1B2 = Nothing
        Next

        D1B = Nothing

        Dim D2 = _
        " Delayed replication of 1 descriptor "
        ' The maximum and minimum temperature group, with its four time-period entries, runs zero
        ' times.
        For i = 1 To 0

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Short_delayed_descriptor_replication_factor_308008_302063_031000ii)
            Dim D3 = _
            "  3 08 008 / 3 02 063 / 3 02 058  "

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_marine_deck_platform___for_temperature_measurement___308008_302063_302058_007032_, , i)

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_water_surface___for_temperature_measurement___308008_302063_302058_007033_, , i)

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_period_or_displacement_308008_302063_302058_004024i_, , i)


            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_period_or_displacement___see_Notes_1_and_2___308008_302063_302058_004024ii_, , i)

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Maximum_temperature___scale_2___at_height_and_over_period_specified_308008_302063_302058_012111_, , i)

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_period_or_displacement_308008_302063_302058_004024iii_, , i)

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_period_or_displacement___see_Note_2___308008_302063_302058_004024iiii_, , i)

            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Minimum_temperature___scale_2___at_height_and_over_period_specified_308008_302063_302058_012112_, , i)
            D3 = Nothing
        Next

        D2 = Nothing
        Dim D5 = _
        "  3 08 008 / 3 02 063 / 3 02 064  "

        ' Both wind sensor heights and the instrumentation type get no value.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_marine_deck_platform___for_wind_measurement___308008_302063_302064_007032)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_water_surface___for_wind_measurement___308008_302063_302064_007033)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Type_of_instrumentation_for_wind_measurement___iw_308008_302063_302064_002002)


        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_significance______2___time_averaged_____308008_302063_302064_008021i)

        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_period_______10_minutes_or_number_of_minutes_after_a_significant_change_of_wind___308008_302063_302064_004025i)

        ' Wind direction and speed go through Val with no unit change, unlike pressure and
        ' temperature: "270" gives 270, a blank box gives Nothing, and "N" gives 0.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Wind_direction______________________________________________________dd_308008_302063_302064_011001, IIf(frmBuoyptr.txtWindDirection.Text.Trim = "", Nothing, Val(frmBuoyptr.txtWindDirection.Text)))
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Wind_speed__________________________________________________________ff_308008_302063_302064_011002, IIf(frmBuoyptr.txtWindSpeed.Text.Trim = "", Nothing, Val(frmBuoyptr.txtWindSpeed.Text)))
        ' The second time-significance entry, placed after the wind values, also gets no value.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_significance______missing_value___308008_302063_302064_008021ii)

        Dim D5F5 = _
        " Delayed replication of 3 descriptors "
        ' The gust group runs zero times. If it ran, it would set the Delayed_ factor and three
        ' gust entries indexed by i.
        For i = 1 To 0
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Delayed_descriptor_replication_factor_308008_302063_302064_031001)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_period_in_minutes_308008_302063_302064_004025ii_, , i)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Maximum_wind_gust_direction_308008_302063_302064_011043_, , i)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Maximum_wind_gust_speed___________________________________910fmfm_911fxfx_308008_302063_302064_011041_, , i)
        Next

        D5F5 = Nothing

        D5 = Nothing
        D1 = Nothing


        ' The outermost marker is cleared last, closing the 3 08 008 path opened at the top.
        Table_Template_0 = Nothing

        ' Nothing is returned. The result is whatever values the calls above have left in bufr.
        Return

    End Sub


End Module
