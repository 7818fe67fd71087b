' Fills a buoy BUFR object by calling its SetParameter method once per parameter, in the order
' given by the descriptor paths in the comments. Only the date and time parts, latitude, longitude
' and station height get real values. The date and time come from one clock read, and the position
' and height come from fields of mduMain. Every other parameter gets Nothing at replication index
' 1. Each replicated group sits in a For loop whose bounds decide how many indexed entries are
' written. The enumeration lists the vertical significance codes by name.
Partial Module MDL_Assign

    ''' <summary>
    ''' Enumeration of Vertical significances 
    ''' </summary>
    ''' <remarks></remarks>
    Enum Vertical_significance_Enum
        ''' <summary>
        ''' Each member's number is the integer it stands for. The numbering has gaps, and Visual
        ''' Basic does not check enum casts, so casting an integer such as 15 or 40 still succeeds
        ''' but matches no member. ToString then returns just the digits.
        ''' </summary>
        Observing_rules_for_base_of_lowest_cloud_and_cloud_types_of_FM_12SYNOP_and_FM_13_SHIP_apply = 0
        First_non_Cb_significant_layer = 1
        Second_non_Cb_significant_layer = 2
        Third_non_Cb_significant_layer = 3
        Cumulonimbus_layer = 4
        Ceiling = 5
        Clouds_not_detected_below_the_following_height_s = 6
        Low_cloud = 7
        Middle_cloud = 8
        High_cloud = 9
        Cloud_layer_with_base_below_the_station_level_and_top_above_the_station_level = 10
        Cloud_layer_with_base_and_top_below_the_station_level = 11
        ''' <summary>
        ''' The numbering jumps here from 11 to 20, so 12 through 19 have no member.
        ''' </summary>
        No_clouds_detected_by_the_cloud_detection_system = 20
        First_instrument_detected_cloud_layer = 21
        Second_instrument_detected_cloud_layer = 22
        Third_instrument_detected_cloud_layer = 23
        Fourth_instrument_detected_cloud_layer = 24
        ''' <summary>
        ''' 25 through 61 have no member, and these last two members sit at 62 and 63.
        ''' </summary>
        Value_not_applicable = 62
        Missing_value = 63
    End Enum


    ''' <summary>
    ''' Writes straight into the caller's bufr object and returns nothing. The caller must pass a
    ''' constructed instance, because every statement dereferences it. The third argument is the
    ''' replication slot: 1 for single entries, and the loop counter for entries inside a replicated
    ''' group. The fourth argument is True on every call here. Nothing is read back from bufr, so
    ''' each call depends only on its own arguments and on the clock or mduMain.
    ''' </summary>
    Sub _assign_bufr_parameters_buoy(ByVal bufr As MDL_BUFR_CODES.CLS_BUOY_BUFR)

        '  3 08 008  
        '  3 08 008 / 3 01 093  
        '  3 08 008 / 3 01 093 / 3 01 036  
        '  3 08 008 / 3 01 093 / 3 01 036 / 3 01 003  
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Ships_call_sign_308008_301093_301036_301003_001011, Nothing, 1, True)
        ' Direction and speed of motion are not measured here, so they get Nothing in slot 1, like
        ' the call sign.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Direction_of_motion_of_moving_observing_platform_308008_301093_301036_301003_001012, Nothing, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Speed_of_motion_of_moving_observing_platform_308008_301093_301036_301003_001013, Nothing, 1, True)

        ' Type of station also gets Nothing in slot 1; this file sets no station type value.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Type_of_station_308008_301093_301036_002001, Nothing, 1, True)

        '  3 08 008 / 3 01 093 / 3 01 036 / 3 01 011  
        ' All date and time parts come from one read of the local clock Now, taken one hour
        ' ahead, so they agree with each other also across an hour or day boundary.
        Dim _clock As DateTime = Now.AddHours(1)
        ' Example: if Now is 23:30 on 31 December, _clock is 00:30 on 1 January of the next year.
        ' So year, month, day and hour all move on together.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Year_308008_301093_301036_301011_004001, _clock.Year, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Month_308008_301093_301036_301011_004002, _clock.Month, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Day_308008_301093_301036_301011_004003, _clock.Day, 1, True)

        '  3 08 008 / 3 01 093 / 3 01 036 / 3 01 012  
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Hour_308008_301093_301036_301012_004004, _clock.Hour, 1, True)
        ' AddHours leaves the minute unchanged. Example: 14:07:59 gives hour 15 and minute 7.
        ' Seconds are not passed at all.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Minute_308008_301093_301036_301012_004005, _clock.Minute, 1, True)

        '  3 08 008 / 3 01 093 / 3 01 036 / 3 01 023  
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Latitude___coarse_accuracy___308008_301093_301036_301023_005002, mduMain.stLattittude, 1, True)
        ' Latitude and longitude are passed exactly as held in mduMain, with no conversion here.
        ' Any scaling or range check is left to SetParameter.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Longitude___coarse_accuracy___308008_301093_301036_301023_006002, mduMain.stLongtude, 1, True)

        ' Station height also comes from mduMain. Barometer height on the next line gets Nothing
        ' instead.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_station_platform_above_mean_sea_level_308008_301093_007030, mduMain.stHeight, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_barometer_above_mean_sea_level_308008_301093_007031, Nothing, 1, True)

        '  3 08 008 / 3 02 062  
        '  3 08 008 / 3 02 062 / 3 02 001  
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Pressure___at_station_level___308008_302062_302001_010004, Nothing, 1, True)
        ' The whole pressure group under 302001, from station pressure to tendency characteristic,
        ' gets Nothing in slot 1.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Pressure_reduced_to_mean_sea_level_308008_302062_302001_010051, Nothing, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters._3_hour_pressure_change_308008_302062_302001_010061, Nothing, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Characteristic_of_pressure_tendency_308008_302062_302001_010063, Nothing, 1, True)

        '  3 08 008 / 3 02 062 / 3 02 052  
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_marine_deck_platform___for_temperature_and_humidity_measurement___308008_302062_302052_007032, Nothing, 1, True)
        ' Temperature and humidity sensor heights, the three temperatures and relative humidity
        ' under 302052 all get Nothing.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_water_surface___for_temperature_and_humidity_measurement___308008_302062_302052_007033, Nothing, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Temperature_or_dry_bulb_temperature___scale2___308008_302062_302052_012101, Nothing, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Wet_bulb_temperature___scale_2___308008_302062_302052_012102, Nothing, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Dew_point_temperature___scale_2___308008_302062_302052_012103, Nothing, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Relative_humidity_308008_302062_302052_013003, Nothing, 1, True)

        '  3 08 008 / 3 02 062 / 3 02 053  
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_marine_deck_platform___for_visibility_measurement___308008_302062_302053_007032, Nothing, 1, True)
        ' The visibility group under 302053 has the same shape as the temperature group: deck
        ' height, water-surface height, then the measured value.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_water_surface___for_visibility_measurement___308008_302062_302053_007033, Nothing, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Horizontal_visibility_308008_302062_302053_020001, Nothing, 1, True)

        ' This entry sits directly under 302062, not inside 302053, between the visibility group
        ' and the precipitation group.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_water_surface___set_to_missing_to_cancel_the_previous_308008_302062_007033, Nothing, 1, True)

        'Delayed replication of 1 descriptor 
        For precipitationIndex As Integer = 1 To 0
            ' The bounds 1 To 0 make this body run zero times, so none of these three calls
            ' happen. An upper bound of N would run it N times, and each pass would rewrite the
            ' factor in slot 1 and set slot N for the group.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Short_delayed_descriptor_replication_factor_308008_302062_031000i, Nothing, 1, True)
            '  3 08 008 / 3 02 062 / 3 02 034  
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_local_ground___for_precipitation_measurement___308008_302062_302034_007032_, Nothing, precipitationIndex, True)
            ' precipitationIndex picks the slot, so each pass of the loop writes its own entry.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Total_precipitation_past_24_hours_308008_302062_302034_013023_, Nothing, precipitationIndex, True)
        Next

        ' This single-entry cloud block uses slot 1 for total cover, vertical significance and
        ' base height.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_marine_deck_platform___set_to_missing_to_cancel_the_previous_value___308008_302062_007032, Nothing, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Cloud_cover___total______________________________________________N_308008_302062_020010, Nothing, 1, True)
        ' The trailing i separates this vertical significance from the one ending in ii further
        ' down. Both have the same path and descriptor number.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Vertical_significance_308008_302062_008002i, Nothing, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_base_of_cloud_____________________________________h_308008_302062_020013, Nothing, 1, True)

        'Delayed replication of 4 descriptors 
        For cloudIndex As Integer = 1 To 0
            ' The factor is always written to slot 1, whatever cloudIndex is. If the loop ran,
            ' each pass would overwrite that same slot.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Short_delayed_descriptor_replication_factor_308008_302062_031000ii, Nothing, 1, True)
            ' The cloud amount and the three cloud types share cloudIndex, so one pass sets one
            ' aligned set of four entries.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Cloud_amount___of_low_or_middle_clouds_____________Nh_308008_302062_020011_, Nothing, cloudIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Cloud_type___low_clouds______________________________________CL_308008_302062_020012i_, Nothing, cloudIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Cloud_type___middle_clouds_________________________________CM_308008_302062_020012ii_, Nothing, cloudIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Cloud_type___high_clouds_____________________________________CH_308008_302062_020012iii_, Nothing, cloudIndex, True)
        Next

        'Delayed replication of 1 descriptor 
        For cloudLayerIndex As Integer = 1 To 0
            ' This factor is the only 031001 under 302062; the other factors in this group end in
            ' 031000. Like them, it is written to slot 1 on every pass.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Delayed_descriptor_replication_factor_308008_302062_031001, Nothing, 1, True)
            '  3 08 008 / 3 02 062 / 3 02 005  
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Vertical_significance_308008_302062_302005_008002_, Nothing, cloudLayerIndex, True)
            ' Amount, type and base height follow the vertical significance of the same layer, all
            ' under cloudLayerIndex.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Cloud_amount_308008_302062_302005_020011_, Nothing, cloudLayerIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Cloud_type_308008_302062_302005_020012_, Nothing, cloudLayerIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_base_of_cloud_308008_302062_302005_020013_, Nothing, cloudLayerIndex, True)
        Next

        ' This second vertical significance comes after the layer loop and is set once in slot 1,
        ' whatever that loop does.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Vertical_significance___set_to_missing_to_cancel_the_previous_value___308008_302062_008002ii, Nothing, 1, True)

        'Delayed replication of 1 descriptor 
        For iceIndex As Integer = 1 To 0
            ' The ice group also runs zero times with 1 To 0. If it ran, each pass would set eight
            ' ice entries at iceIndex.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Short_delayed_descriptor_replication_factor_308008_302062_031000iii, Nothing, 1, True)
            '  3 08 008 / 3 02 062 / 3 02 055  
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Ice_deposit___thickness___308008_302062_302055_020031_, Nothing, iceIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Rate_of_ice_accretion_308008_302062_302055_020032_, Nothing, iceIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Cause_of_ice_accretion_308008_302062_302055_020033_, Nothing, iceIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Sea_ice_concentration_308008_302062_302055_020034_, Nothing, iceIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Amount_and_type_of_ice_308008_302062_302055_020035_, Nothing, iceIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Ice_situation_308008_302062_302055_020036_, Nothing, iceIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Ice_development_308008_302062_302055_020037_, Nothing, iceIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Bearing_of_ice_edge_308008_302062_302055_020038_, Nothing, iceIndex, True)
        Next

        'Delayed replication of 1 descriptor 
        For seaTemperatureIndex As Integer = 1 To 0
            ' This sea temperature group is also empty at 1 To 0. Its factor uses the suffix iiii
            ' to keep it apart from the other 031000 factors under 302062.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Short_delayed_descriptor_replication_factor_308008_302062_031000iiii, Nothing, 1, True)
            '  3 08 008 / 3 02 062 / 3 02 056  
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Method_of_sea_or_water_temperature_measurement_308008_302062_302056_002038_, Nothing, seaTemperatureIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Depth_below_sea_or_water_surface___for_sea_surface_temperature_measurement___308008_302062_302056_007063i_, Nothing, seaTemperatureIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Sea_or_water_temperature_308008_302062_302056_022043_, Nothing, seaTemperatureIndex, True)
            ' The second depth entry is inside the loop and uses the same slot as the temperature
            ' it follows, so each slot gets both depth entries.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Depth_below_sea_or_water_surface___set_to_missing_to_cancel_the_previous_value___308008_302062_302056_007063ii_, Nothing, seaTemperatureIndex, True)
        Next

        'Delayed replication of 1 descriptor 
        For waveIndex As Integer = 1 To 0
            ' The wave group writes direction, period and height at waveIndex whenever the loop
            ' runs; with 1 To 0 it never does.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Short_delayed_descriptor_replication_factor_308008_302062_031000iiiii, Nothing, 1, True)
            '  3 08 008 / 3 02 062 / 3 02 021  
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Direction_of_waves_308008_302062_302021_022001_, Nothing, waveIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Period_of_waves_308008_302062_302021_022011_, Nothing, waveIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_waves_308008_302062_302021_022021_, Nothing, waveIndex, True)
        Next

        'Delayed replication of 1 descriptor 
        For windWaveIndex As Integer = 1 To 0
            ' The swell loop is nested here, so it runs only on passes of this outer loop, and
            ' with 1 To 0 there are none.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Short_delayed_descriptor_replication_factor_308008_302062_031000iiiiii, Nothing, 1, True)
            '  3 08 008 / 3 02 062 / 3 02 024  
            '  3 08 008 / 3 02 062 / 3 02 024 / 3 02 022  
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Direction_of_wind_waves_308008_302062_302024_302022_022002_, Nothing, windWaveIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Period_of_wind_waves_308008_302062_302024_302022_022012_, Nothing, windWaveIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_wind_waves_308008_302062_302024_302022_022022_, Nothing, windWaveIndex, True)

            'Replicate 1 descriptor 2 times 
            For swellIndex As Integer = 1 To 2
                '  3 08 008 / 3 02 062 / 3 02 024 / 3 02 023  
                bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Direction_of_swell_waves_308008_302062_302024_302023_022003_, Nothing, swellIndex, True)
                ' swellIndex always runs 1 and 2, whatever windWaveIndex is. Example: with two
                ' outer passes, swell slots 1 and 2 would each be written twice, and the second
                ' pass would overwrite the first.
                bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Period_of_swell_waves_308008_302062_302024_302023_022013_, Nothing, swellIndex, True)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_swell_waves_308008_302062_302024_302023_022023_, Nothing, swellIndex, True)
            Next
        Next

        '  3 08 008 / 3 02 063  
        '  3 08 008 / 3 02 063 / 3 02 038  
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Present_weather_308008_302063_302038_020003, Nothing, 1, True)
        ' Present weather, the time period and both past weather entries under 302038 are single
        ' entries set to Nothing in slot 1.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_period_in_hours_308008_302063_302038_004024, Nothing, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Past_weather___1___308008_302063_302038_020004, Nothing, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Past_weather___2___308008_302063_302038_020005, Nothing, 1, True)

        'Delayed replication of 1 descriptor 
        For precipitationPeriodIndex As Integer = 1 To 0
            ' This loop runs zero times, so the precipitation periods below are never set. It is
            ' also the first 031000 factor under 302063, hence the suffix i.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Short_delayed_descriptor_replication_factor_308008_302063_031000i, Nothing, 1, True)
            '  3 08 008 / 3 02 063 / 3 02 040  
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_local_ground___for_precipitation_measurement___308008_302063_302040_007032_, Nothing, precipitationPeriodIndex, True)

            'Replicate next 2 descriptors 2 times 
            For periodIndex As Integer = 1 To 2
                ' periodIndex is 1 and 2 on each outer pass and does not include
                ' precipitationPeriodIndex. Every outer pass would therefore write the same two
                ' slots.
                bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_period_in_hours_308008_302063_302040_004024_, Nothing, periodIndex, True)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Total_precipitation__or__total_water_equivalent_of_snow_308008_302063_302040_013011_, Nothing, periodIndex, True)
            Next
        Next

        'Delayed replication of 1 descriptor 
        For extremeTemperatureIndex As Integer = 1 To 0
            ' The extreme temperature group is empty at 1 To 0. If it ran, each pass would write
            ' two sensor heights, then a pair of time entries and the maximum, then a pair of time
            ' entries and the minimum.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Short_delayed_descriptor_replication_factor_308008_302063_031000ii, Nothing, 1, True)
            '  3 08 008 / 3 02 063 / 3 02 058  
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_marine_deck_platform___for_temperature_measurement___308008_302063_302058_007032_, Nothing, extremeTemperatureIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_water_surface___for_temperature_measurement___308008_302063_302058_007033_, Nothing, extremeTemperatureIndex, True)
            ' Four time entries share descriptor 004024 in this group. The suffixes i to iiii tell
            ' them apart: the first two come before the maximum and the last two before the
            ' minimum.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_period_or_displacement_308008_302063_302058_004024i_, Nothing, extremeTemperatureIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_period_or_displacement___see_Notes_1_and_2___308008_302063_302058_004024ii_, Nothing, extremeTemperatureIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Maximum_temperature___scale_2___at_height_and_over_period_specified_308008_302063_302058_012111_, Nothing, extremeTemperatureIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_period_or_displacement_308008_302063_302058_004024iii_, Nothing, extremeTemperatureIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_period_or_displacement___see_Note_2___308008_302063_302058_004024iiii_, Nothing, extremeTemperatureIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Minimum_temperature___scale_2___at_height_and_over_period_specified_308008_302063_302058_012112_, Nothing, extremeTemperatureIndex, True)
        Next

        '  3 08 008 / 3 02 063 / 3 02 064  
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_marine_deck_platform___for_wind_measurement___308008_302063_302064_007032, Nothing, 1, True)
        ' The wind group under 302064 is set once, in slot 1, with Nothing: two sensor heights,
        ' then the instrument type.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_sensor_above_water_surface___for_wind_measurement___308008_302063_302064_007033, Nothing, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Type_of_instrumentation_for_wind_measurement___iw_308008_302063_302064_002002, Nothing, 1, True)
        ' The time significance ending in i and the one ending in ii at the end of the group
        ' bracket the 10-minute period, the direction and the speed.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_significance______2___time_averaged_____308008_302063_302064_008021i, Nothing, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_period_______10_minutes_or_number_of_minutes_after_a_significant_change_of_wind___308008_302063_302064_004025i, Nothing, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Wind_direction______________________________________________________dd_308008_302063_302064_011001, Nothing, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Wind_speed__________________________________________________________ff_308008_302063_302064_011002, Nothing, 1, True)
        ' This closing time significance is written after the speed and before the gust loop.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_significance______missing_value___308008_302063_302064_008021ii, Nothing, 1, True)

        'Delayed replication of 3 descriptors 
        For gustIndex As Integer = 1 To 0
            ' The gust factor always goes to slot 1. The period, direction and speed below use
            ' gustIndex, and 1 To 0 makes the loop run zero times.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Delayed_descriptor_replication_factor_308008_302063_302064_031001, Nothing, 1, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_period_in_minutes_308008_302063_302064_004025ii_, Nothing, gustIndex, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Maximum_wind_gust_direction_308008_302063_302064_011043_, Nothing, gustIndex, True)
            ' Maximum gust speed is the last parameter this method sets.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Maximum_wind_gust_speed___________________________________910fmfm_911fxfx_308008_302063_302064_011041_, Nothing, gustIndex, True)
        Next

    End Sub

End Module
