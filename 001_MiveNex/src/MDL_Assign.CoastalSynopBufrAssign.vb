' Walks the coastal SYNOP BUFR descriptor sequence 3 07 079 group by group and calls SetParameter
' on the given CLS_SYNOP_COASTAL_BUFR once for each element, always with Nothing as the value and
' True as the last argument. The string line_No is set to the descriptor path of the group being
' written and cleared to Nothing after it, so the calls read as the template's nesting. Elements
' that occur once pass 1 as the third argument. Fixed replications loop 1 To 2 and pass the loop
' counter, so their entries land at 1 and 2. Delayed replications loop 1 To 0 and run no passes.
' All effects go into bufr, and the method returns nothing. Option Compare Text makes any string
' comparison in this file case-insensitive.
Option Compare Text
Imports MiveNex.MDL_BUFR_CODES
Partial Module MDL_Assign

    ''' <summary>
    ''' Every step calls a method on bufr, so passing Nothing makes the first SetParameter call
    ''' throw NullReferenceException before any element is written. Each enum member name ends with
    ''' its descriptor path. For example, WMO_block_number_307079_301090_301004_001001 is element 0
    ''' 01 001 reached through 3 07 079, 3 01 090 and 3 01 004.
    ''' </summary>
    Private Sub _assign_bufr_parameters(ByVal bufr As CLS_SYNOP_COASTAL_BUFR)
        ' Each assignment replaces the last one, so after the next two lines line_No holds the
        ' deepest level, "3 07 079 / 3 01 090 / 3 01 004", for the station identification calls
        ' below.
        Dim line_No = "  3 07 079  "
        line_No = "  3 07 079 / 3 01 090  "
        line_No = "  3 07 079 / 3 01 090 / 3 01 004  "
        ' A single occurrence is written with 1 as the third argument. The same pattern holds for
        ' every non-replicated element in this method.
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.WMO_block_number_307079_301090_301004_001001, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.WMO_station_number_307079_301090_301004_001002, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Station_or_site_name_307079_301090_301004_001015, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Type_of_station_307079_301090_301004_002001, Nothing, 1, True)
        ' Clearing line_No before giving the next label marks the end of the 3 01 004 group. The
        ' same pair of lines separates every later group.
        line_No = Nothing
        line_No = "  3 07 079 / 3 01 090 / 3 01 011  "
        ' Year, month and day come from 3 01 011, each written once.
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Year_307079_301090_301011_004001, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Month_307079_301090_301011_004002, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Day_307079_301090_301011_004003, Nothing, 1, True)
        line_No = Nothing
        line_No = "  3 07 079 / 3 01 090 / 3 01 012  "
        ' Hour and minute from 3 01 012 follow the date in template order.
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Hour_307079_301090_301012_004004, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Minute_307079_301090_301012_004005, Nothing, 1, True)
        line_No = Nothing
        line_No = "  3 07 079 / 3 01 090 / 3 01 021  "
        ' Latitude and longitude from 3 01 021 complete the location part of 3 01 090.
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Latitude___high_accuracy___307079_301090_301021_005001, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Longitude___high_accuracy___307079_301090_301021_006001, Nothing, 1, True)
        line_No = Nothing
        ' Both heights sit directly under 3 01 090 with no nested sequence, so no label is given
        ' here and line_No stays Nothing from the line above.
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Height_of_station_ground_above_mean_sea_level_307079_301090_007030, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Height_of_barometer_above_mean_sea_level_307079_301090_007031, Nothing, 1, True)
        line_No = Nothing
        line_No = "  3 07 079 / 3 02 031  "
        line_No = "  3 07 079 / 3 02 031 / 3 02 001  "
        ' The station pressure, sea-level pressure, 3-hour change and tendency characteristic form
        ' 3 02 001, nested in 3 02 031.
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Pressure___at_station_level___307079_302031_302001_010004, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Pressure_reduced_to_mean_sea_level_307079_302031_302001_010051, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters._3_hour_pressure_change_307079_302031_302001_010061, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Characteristic_of_pressure_tendency_307079_302031_302001_010063, Nothing, 1, True)
        line_No = Nothing
        ' These three elements follow the closed 3 02 001 block and belong directly to 3 02 031,
        ' so they carry no deeper label.
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters._24_hour_pressure_change_307079_302031_010062, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Pressure___standard_level___307079_302031_007004, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Geopotential_height_of_the_standard_level_307079_302031_010009, Nothing, 1, True)
        line_No = Nothing
        line_No = "  3 07 079 / 3 02 035  "
        line_No = "  3 07 079 / 3 02 035 / 3 02 032  "
        ' Sensor height 0 07 032 is written before the readings it qualifies. Each sensor group
        ' has its own enum member for 0 07 032, so the temperature, visibility and precipitation
        ' heights use separate slots even though the descriptor is the same.
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Height_of_sensor_above_local_ground___for_temperature_and_humidity_measurement___307079_302035_302032_007032, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Temperature_or_dry_bulb_temperature___scale_2___307079_302035_302032_012101, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Dew_point_temperature___scale_2___307079_302035_302032_012103, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Relative_humidity_307079_302035_302032_013003, Nothing, 1, True)
        line_No = Nothing
        line_No = "  3 07 079 / 3 02 035 / 3 02 033  "
        ' Visibility group 3 02 033 has its own sensor height followed by horizontal visibility.
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Height_of_sensor_above_local_ground___for_visibility_measurement___307079_302035_302033_007032, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Horizontal_visibility_307079_302035_302033_020001, Nothing, 1, True)
        line_No = Nothing
        line_No = "  3 07 079 / 3 02 035 / 3 02 034  "
        ' Precipitation group 3 02 034 writes its sensor height and then the 24-hour total.
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Height_of_sensor_above_local_ground___for_precipitation_measurement___307079_302035_302034_007032, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Total_precipitation_past_24_hours_307079_302035_302034_013023, Nothing, 1, True)
        line_No = Nothing
        ' This height entry is written while line_No is still Nothing. It lies between the
        ' precipitation group and the cloud group directly under 3 02 035, and the label for 3 02
        ' 004 is set only afterwards.
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307079_302035_007032, Nothing, 1, True)
        line_No = "  3 07 079 / 3 02 035 / 3 02 004  "
        ' The cloud group 3 02 004 holds descriptor 0 20 012 three times. The suffixes i, ii and
        ' iii keep the three cloud types as distinct members, each at 1.
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Cloud_cover___total_in_percent___307079_302035_302004_020010, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Vertical_significance_307079_302035_302004_008002, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Cloud_amount_307079_302035_302004_020011, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Height_of_base_of_cloud_307079_302035_302004_020013, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Cloud_type_307079_302035_302004_020012i, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Cloud_type_307079_302035_302004_020012ii, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Cloud_type_307079_302035_302004_020012iii, Nothing, 1, True)
        line_No = Nothing
        'loop
        line_No = " Delayed replication "
        ' With a start of 1, an end of 0 and the default step of +1, this loop runs zero passes,
        ' so neither the replication factor nor any individual cloud-layer element is set. Raising
        ' the upper bound to n would write layers 1 to n.
        For i = 1 To 0

            ' Inside the loop the replication factor always goes to 1, so every pass writes the
            ' same slot. The layer members, whose names end in an underscore, use i instead.
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Delayed_descriptor_replication_factor_307079_302035_031001, Nothing, 1, True)
            line_No = "  3 07 079 / 3 02 035 / 3 02 005  "

            ' Within one pass the four 3 02 005 members share index i. For example, on pass 2 the
            ' vertical significance, amount, type and base height of layer 2 are all written at 2.
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Vertical_significance_307079_302035_302005_008002_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Cloud_amount_307079_302035_302005_020011_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Cloud_type_307079_302035_302005_020012_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Height_of_base_of_cloud_307079_302035_302005_020013_, Nothing, i, True)
            line_No = Nothing
        Next
        line_No = Nothing
        line_No = Nothing

        line_No = "  3 07 079 / 3 02 036  "
        line_No = " Delayed replication of 5 descriptors "
        ' The 3 02 036 block also loops 1 To 0 and runs zero passes. One pass would write the
        ' factor at 1 and five members at i.
        For i = 1 To 0
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Delayed_descriptor_replication_factor_307079_302036_031001, Nothing, 1, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Vertical_significance_307079_302036_008002_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Cloud_amount_307079_302036_020011_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Cloud_type_307079_302036_020012_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Height_of_top_of_cloud_307079_302036_020014_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Cloud_top_description_307079_302036_020017_, Nothing, i, True)
        Next
        line_No = Nothing
        line_No = Nothing
        line_No = " Delayed replication of 1 descriptor "
        ' The outer loop runs zero passes, so the nested 3-pass loop below is never reached and no
        ' cloud-drift pair is written.
        For i = 1 To 0
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Short_delayed_descriptor_replication_factor_307079_031000i, Nothing, 1, True)
            line_No = "  3 07 079 / 3 02 047  "
            line_No = " Replicate 2 descriptors 3 times "
            ' The inner loop passes k, not i, so if it ran, the three vertical significance and
            ' direction pairs would land at 1, 2 and 3.
            For k = 1 To 3
                bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Vertical_significance_307079_302047_008002_, Nothing, k, True)
                bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.True_direction_from_which_clouds_are_moving_307079_302047_020054_, Nothing, k, True)
            Next
            line_No = Nothing
            line_No = Nothing
        Next
        line_No = Nothing
        ' This single vertical significance lies directly under 3 07 079, between two delayed
        ' groups, and is written once at 1.
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Vertical_significance_307079_008002, Nothing, 1, True)
        line_No = " Delayed replication of 1 descriptor "
        ' The direction and elevation block 3 02 048 loops 1 To 0 and writes nothing. Its bearing
        ' and elevation members with the ii suffix are separate from the i ones written first.
        For i = 1 To 0
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Short_delayed_descriptor_replication_factor_307079_031000ii, Nothing, 1, True)
            line_No = "  3 07 079 / 3 02 048  "
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Bearing_or_azimuth_307079_302048_005021i_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Elevation_angle_307079_302048_007021i_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Cloud_type_307079_302048_020012_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Bearing_or_azimuth______missing_to_cancel_the_previous_value___307079_302048_005021ii_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Elevation_angle______missing_to_cancel_the_previous_value___307079_302048_007021ii_, Nothing, i, True)
            line_No = Nothing
        Next
        line_No = Nothing
        line_No = "  3 07 079 / 3 02 037  "
        ' State of ground, snow depth and ground minimum temperature from 3 02 037 are each
        ' written once.
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.State_of_ground___with_or_without_snow___307079_302037_020062, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Total_snow_depth_307079_302037_013013, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Ground_minimum_temperature___scale_2___past_12_hours_307079_302037_012113, Nothing, 1, True)
        line_No = Nothing
        line_No = " Delayed replication of 2 descriptors "
        ' The sea state and seaward visibility pair loops 1 To 0, so neither element is set.
        For i = 1 To 0
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Short_delayed_descriptor_replication_factor_307079_031000iii, Nothing, 1, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.State_of_the_sea_307079_022061_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Visibility_seawards_from_a_coastal_station_307079_020058_, Nothing, i, True)
        Next
        line_No = Nothing
        line_No = " Delayed replication of 1 descriptor "
        ' Sea surface temperature group 3 02 056 loops 1 To 0, so its four members, including both
        ' depth entries, stay unset.
        For i = 1 To 0
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Short_delayed_descriptor_replication_factor_307079_031000iiii, Nothing, 1, True)
            line_No = "  3 07 079 / 3 02 056  "
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Method_of_sea_or_water_temperature_measurement_307079_302056_002038_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Depth_below_sea_or_water_surface___for_sea_surface_temperature_measurement___307079_302056_007063i_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Sea_or_water_temperature_307079_302056_022043_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Depth_below_sea_or_water_surface___set_to_missing_to_cancel_the_previous_value___307079_302056_007063ii_, Nothing, i, True)
            line_No = Nothing
        Next
        line_No = Nothing
        line_No = " Delayed replication of 1 descriptor "
        ' Ice group 3 02 055 loops 1 To 0, so none of its eight members is written.
        For i = 1 To 0
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Short_delayed_descriptor_replication_factor_307079_031000iiiii, Nothing, 1, True)
            line_No = "  3 07 079 / 3 02 055  "
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Ice_deposit___thickness___307079_302055_020031_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Rate_of_ice_accretion_307079_302055_020032_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Cause_of_ice_accretion_307079_302055_020033_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Sea_ice_concentration_307079_302055_020034_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Amount_and_type_of_ice_307079_302055_020035_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Ice_situation_307079_302055_020036_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Ice_development_307079_302055_020037_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Bearing_of_ice_edge_307079_302055_020038_, Nothing, i, True)
            line_No = Nothing
        Next
        line_No = Nothing
        line_No = "  3 07 079 / 3 02 043  "
        line_No = "  3 07 079 / 3 02 043 / 3 02 038  "
        ' Present weather, its time period and the two past-weather elements from 3 02 038 are
        ' written once each.
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Present_weather_307079_302043_302038_020003, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Time_period_in_hours_307079_302043_302038_004024, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Past_weather___1___307079_302043_302038_020004, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Past_weather___2___307079_302043_302038_020005, Nothing, 1, True)
        line_No = Nothing
        line_No = " Replicate 1 descriptors 2 times "
        ' This fixed replication runs exactly two passes. On pass 1 the time period and total
        ' sunshine go to 1, and on pass 2 both go to 2. The label is set again on each pass to the
        ' same text.
        For i = 1 To 2
            line_No = "  3 07 079 / 3 02 043 / 3 02 039  "
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Time_period_in_hours_307079_302043_302039_004024_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Total_sunshine_307079_302043_302039_014031_, Nothing, i, True)
            line_No = Nothing
        Next
        line_No = Nothing
        line_No = "  3 07 079 / 3 02 043 / 3 02 040  "
        ' The precipitation sensor height is written once at 1, before the loop that pairs time
        ' periods with totals at 1 and 2.
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Height_of_sensor_above_local_ground___for_precipitation_measurement___307079_302043_302040_007032, Nothing, 1, True)
        line_No = " Replicate next 2 descriptors 2 times "
        For i = 1 To 2
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Time_period_in_hours_307079_302043_302040_004024_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Total_precipitation__or__total_water_equivalent_of_snow_307079_302043_302040_013011_, Nothing, i, True)
        Next
        line_No = Nothing
        line_No = Nothing
        line_No = "  3 07 079 / 3 02 043 / 3 02 041  "
        ' Group 3 02 041 holds 0 04 024 four times. The suffixes i to iiii separate the two period
        ' bounds before the maximum temperature from the two before the minimum.
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Height_of_sensor_above_local_ground___for_temperature_measurement___307079_302043_302041_007032, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Time_period_or_displacement_307079_302043_302041_004024i, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Time_period_or_displacement___see_Notes_1_and_2___307079_302043_302041_004024ii, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Maximum_temperature___scale_2___at_height_and_over_period_specified_307079_302043_302041_012111, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Time_period_or_displacement_307079_302043_302041_004024iii, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Time_period_or_displacement___see_Note_2___307079_302043_302041_004024iiii, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Minimum_temperature___scale_2___at_height_and_over_period_specified_307079_302043_302041_012112, Nothing, 1, True)
        line_No = Nothing
        line_No = "  3 07 079 / 3 02 043 / 3 02 042  "
        ' In wind group 3 02 042, time significance appears twice, once before the averaged wind
        ' and once after it, so i and ii keep the two apart.
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Height_of_sensor_above_local_ground___for_wind_measurement___307079_302043_302042_007032, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Type_of_instrumentation_for_wind_measurement_307079_302043_302042_002002, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Time_significance______2___time_averaged_____307079_302043_302042_008021i, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Time_period_______10_minutes_or_number_of_minutes_after_a_significant_change_ofwind___307079_302043_302042_004025i, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Wind_direction_307079_302043_302042_011001, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Wind_speed_307079_302043_302042_011002, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Time_significance______missing_value___307079_302043_302042_008021ii, Nothing, 1, True)
        line_No = " Replicate next 3 descriptors 2 times "
        ' This loop runs two passes. Each pass writes the gust period, direction and speed at i,
        ' giving two gust entries at 1 and 2.
        For i = 1 To 2
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Time_period_in_minutes_307079_302043_302042_004025ii_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Maximum_wind_gust_direction_307079_302043_302042_011043_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Maximum_wind_gust_speed_307079_302043_302042_011041_, Nothing, i, True)
        Next
        line_No = Nothing
        line_No = Nothing
        ' After 3 02 043 closes, this height entry directly under 3 07 079 is written once with no
        ' group label.
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307079_302043_007032, Nothing, 1, True)
        line_No = Nothing
        line_No = "  3 07 079 / 3 02 044  "
        ' Evaporation group 3 02 044 writes its time period, instrument type and amount once each.
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Time_period_in_hours_307079_302044_004024, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Type_of_instrument_for_evaporation_or_crop_type_for_evapotranspiration_307079_302044_002004, Nothing, 1, True)
        bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Evaporation__or_evapotranspiration_307079_302044_013033, Nothing, 1, True)
        line_No = Nothing
        line_No = " Delayed replication of 1 descriptor "
        ' Radiation group 3 02 045 loops 1 To 0, so neither the replication factor nor any of the
        ' six radiation members is written.
        For i = 1 To 0
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Delayed_descriptor_replication_factor_307079_031001, Nothing, 1, True)
            line_No = "  3 07 079 / 3 02 045  "
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Time_period_in_hours_307079_302045_004024_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Long_wave_radiation_integrated_over_period_specified_307079_302045_014002_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Short_wave_radiation_integrated_over_period_specified_307079_302045_014004_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Net_radiation_integrated_over_period_specified_307079_302045_014016_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Global_solar_radiation___high_accuracy___integrated_over_period_specified_307079_302045_014028_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Diffuse_solar_radiation___high_accuracy___integrated_over_period_specified_307079_302045_014029_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Direct_solar_radiation___high_accuracy___integrated_over_period_specified_307079_302045_014030_, Nothing, i, True)
            line_No = Nothing
        Next
        line_No = Nothing
        line_No = " Delayed replication of 1 descriptor "
        ' Temperature change group 3 02 046 loops 1 To 0, leaving its two period bounds and the
        ' change value unset.
        For i = 1 To 0
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Short_delayed_descriptor_replication_factor_307079_031000iiiiii, Nothing, 1, True)
            line_No = "  3 07 079 / 3 02 046  "
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Time_period_or_displacement_307079_302046_004024i_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Time_period_or_displacement___see_Note_3___307079_302046_004024ii_, Nothing, i, True)
            bufr.SetParameter(CLS_SYNOP_COASTAL_BUFR.Parameters.Temperature_change_over_period_specified_307079_302046_012049_, Nothing, i, True)
            line_No = Nothing
        Next
        ' Clearing line_No is the last step. The method returns no value, and every effect of the
        ' call is what SetParameter has stored in bufr.
        line_No = Nothing
        line_No = Nothing
    End Sub
End Module
