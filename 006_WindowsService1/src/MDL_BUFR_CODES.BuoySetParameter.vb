' Cleans one value for a buoy BUFR report and stores it in the class field that matches the given
' Parameters member. SetParameter first turns missing-data input into Nothing: Nothing, blank
' text, or the numbers 99999, 999999, -9999, -99999 or -999999. For text input it then finds the
' parameter's Table B row in TBL_B2, using the six descriptor digits at the end of the enum name,
' and turns the text into a number unless that row's column 4 mentions CCITT. A Select Case then
' routes the value either to a chosen slot of a repeating-group field or to slot 1 of a single
' field. Two enums give the code values for ice amount and type and for ice accretion.
Option Explicit On

Partial Public Module MDL_BUFR_CODES
    Partial Public Class CLS_BUOY_BUFR

        ''' <summary>
        ''' *** WARNING : REPEATING GROUPS *** This function sets the value of a BUFR parameter.
        ''' </summary>
        ''' <param name="parameter">The BUFR parameter.</param>
        ''' <param name="value">The new value of the BUFR parameter </param>
        ''' <param name="index">*** WARNING : REPEATING GROUPS *** The index of the BUFR parameter (if in a repeating group)</param>
        Public Sub SetParameter(ByVal parameter As Parameters, ByVal value As Object, Optional ByVal index As Integer = 1, Optional ByVal append As Boolean = True)
            ' Val reads the leading number of the text form, so 99999, "99999", " -9999 " and
            ' "99999.0" are all caught, while text with no leading number gives 0 and passes. The
            ' Is Nothing test comes first, so CStr and Val never see Nothing. Only these five
            ' numbers count as missing; 9999 or -999 pass through unchanged.
            If value Is Nothing OrElse CStr(value).Trim = "" OrElse Val(value) = 99999 OrElse Val(value) = 999999 OrElse Val(value) = -9999 OrElse Val(value) = -99999 OrElse Val(value) = -999999 Then
                ' TypeOf Nothing Is String is False, so a value cleared here skips the table
                ' lookup below, and Nothing is what reaches the field.
                value = Nothing
            End If

            ' Only String input is converted; numbers or enum values that passed the check above
            ' are stored as they are.
            If TypeOf value Is String Then
                ' The descriptor is read from the end of the enum name. Underscores are removed
                ' and the last six characters are split as F, XX and YYY. For example,
                ' Amount_and_type_of_ice___022056_020035_ becomes Amountandtypeofice022056020035;
                ' the last six are 020035, so F=0, XX=20, YYY=035. Trailing i's that number repeats,
                ' as in ..._020012ii_, are trimmed first. Only the trailing six digits count, so
                ' earlier digit groups in the name play no part.
                Dim parameterShortName As String = [Enum].GetName(GetType(Parameters), parameter).Replace("_", "").TrimEnd("i"c).Substring([Enum].GetName(GetType(Parameters), parameter).Replace("_", "").TrimEnd("i"c).Length - 6)
                ' TBL_B2 rows are compared through Val on columns 0, 1 and 2, so leading zeros on
                ' either side do not matter. For Depth_..._007063i_ the short name is 007063,
                ' giving F 0, XX 7 and YYY 63, which matches a row holding either 0, 07, 063 or 0,
                ' 7, 63. Column 4 of the first match is kept. First throws if no row matches, so
                ' any member that receives text must have a row in TBL_B2.
                Dim cctttEntry As String = TBL_B2.First(Function(r) Val(r(0)) = Val(parameterShortName(0)) AndAlso Val(r(1)) = Val(parameterShortName.Substring(1, 2)) AndAlso Val(r(2)) = Val(parameterShortName.Substring(3, 3)))(4)
                ' Rows whose column 4 mentions CCITT keep the string exactly as given, untrimmed.
                ' Any other row needs a number: "12.5 m" becomes the Double 12.5, and "N/A" has no
                ' digit, so it becomes vbNullString and is stored as Nothing. Val stops at the
                ' first character it cannot read, so "3a7" becomes 3 and "AB12" becomes 0. IIf
                ' evaluates both branches, but Val on digit-free text only returns 0, which is
                ' discarded.
                If Not cctttEntry.Contains("CCITT") Then value = IIf(CType(value, String).Any(Function(c) Char.IsNumber(c)), Val(CType(value, String).Trim), vbNullString)
            End If

            ' Each Case writes to the field with the same name as the Parameters member. Members
            ' whose names end in an underscore pass index and append on to the field's Value. All
            ' other members assign slot 1 and ignore both arguments. A member with no Case here is
            ' ignored and raises no error.
            Select Case parameter

                ' Every ice entry in this Select passes index, so one call writes one occurrence
                ' of the group; filling several occurrences takes one call per index.
                Case Parameters.Amount_and_type_of_ice_308008_302062_302055_020035_
                    [Amount_and_type_of_ice_308008_302062_302055_020035_].Value(index, append) = value

                Case Parameters.Bearing_of_ice_edge_308008_302062_302055_020038_
                    [Bearing_of_ice_edge_308008_302062_302055_020038_].Value(index, append) = value

                Case Parameters.Cause_of_ice_accretion_308008_302062_302055_020033_
                    [Cause_of_ice_accretion_308008_302062_302055_020033_].Value(index, append) = value

                ' Single-slot field: slot 1 is assigned on every call, whatever index or append
                ' was passed.
                Case Parameters.Characteristic_of_pressure_tendency_308008_302062_302001_010063
                    [Characteristic_of_pressure_tendency_308008_302062_302001_010063].Value(1) = value

                Case Parameters.Cloud_amount_308008_302062_302005_020011_
                    [Cloud_amount_308008_302062_302005_020011_].Value(index, append) = value

                ' Shares descriptor 020011 with Cloud_amount above, so both resolve to the same
                ' TBL_B2 row; only the enum member and the target field tell them apart.
                Case Parameters.Cloud_amount___of_low_or_middle_clouds_____________Nh_308008_302062_020011_
                    [Cloud_amount___of_low_or_middle_clouds_____________Nh_308008_302062_020011_].Value(index, append) = value

                Case Parameters.Cloud_cover___total______________________________________________N_308008_302062_020010
                    [Cloud_cover___total______________________________________________N_308008_302062_020010].Value(1) = value

                Case Parameters.Cloud_type_308008_302062_302005_020012_
                    [Cloud_type_308008_302062_302005_020012_].Value(index, append) = value

                ' The CL, CM and CH cloud types end in 020012 followed by one to three i's.
                ' TrimEnd strips the i's, so all three, and Cloud_type above, look up the same
                ' row.
                Case Parameters.Cloud_type___low_clouds______________________________________CL_308008_302062_020012i_
                    [Cloud_type___low_clouds______________________________________CL_308008_302062_020012i_].Value(index, append) = value

                Case Parameters.Cloud_type___middle_clouds_________________________________CM_308008_302062_020012ii_
                    [Cloud_type___middle_clouds_________________________________CM_308008_302062_020012ii_].Value(index, append) = value

                Case Parameters.Cloud_type___high_clouds_____________________________________CH_308008_302062_020012iii_
                    [Cloud_type___high_clouds_____________________________________CH_308008_302062_020012iii_].Value(index, append) = value

                ' The two delayed replication factors differ only in the sequence digits before
                ' 031001. The lookup uses only 031001, so both read the same row, but each is
                ' stored in its own field at slot 1.
                Case Parameters.Delayed_descriptor_replication_factor_308008_302062_031001

                    [Delayed_descriptor_replication_factor_308008_302062_031001].Value(1) = value

                Case Parameters.Delayed_descriptor_replication_factor_308008_302063_302064_031001

                    [Delayed_descriptor_replication_factor_308008_302063_302064_031001].Value(1) = value

                ' Both depth entries end in 007063 and differ only by i or ii; both repeat and
                ' receive index and append.
                Case Parameters.Depth_below_sea_or_water_surface___for_sea_surface_temperature_measurement___308008_302062_302056_007063i_

                    [Depth_below_sea_or_water_surface___for_sea_surface_temperature_measurement___308008_302062_302056_007063i_].Value(index, append) = value

                Case Parameters.Depth_below_sea_or_water_surface___set_to_missing_to_cancel_the_previous_value___308008_302062_302056_007063ii_

                    [Depth_below_sea_or_water_surface___set_to_missing_to_cancel_the_previous_value___308008_302062_302056_007063ii_].Value(index, append) = value

                Case Parameters.Direction_of_motion_of_moving_observing_platform_308008_301093_301036_301003_001012

                    [Direction_of_motion_of_moving_observing_platform_308008_301093_301036_301003_001012].Value(1) = value

                ' All wave direction, height and period fields repeat. The 302021 entries cover
                ' waves, and the wind-wave and swell entries carry 302022 and 302023 after 302024;
                ' each occurrence is addressed by index.
                Case Parameters.Direction_of_swell_waves_308008_302062_302024_302023_022003_

                    [Direction_of_swell_waves_308008_302062_302024_302023_022003_].Value(index, append) = value

                Case Parameters.Direction_of_waves_308008_302062_302021_022001_

                    [Direction_of_waves_308008_302062_302021_022001_].Value(index, append) = value

                Case Parameters.Direction_of_wind_waves_308008_302062_302024_302022_022002_

                    [Direction_of_wind_waves_308008_302062_302024_302022_022002_].Value(index, append) = value

                Case Parameters.Dew_point_temperature___scale_2___308008_302062_302052_012103

                    [Dew_point_temperature___scale_2___308008_302062_302052_012103].Value(1) = value

                Case Parameters.Day_308008_301093_301036_301011_004003

                    [Day_308008_301093_301036_301011_004003].Value(1) = value

                Case Parameters.Height_of_base_of_cloud_308008_302062_302005_020013_

                    [Height_of_base_of_cloud_308008_302062_302005_020013_].Value(index, append) = value

                Case Parameters.Height_of_barometer_above_mean_sea_level_308008_301093_007031

                    [Height_of_barometer_above_mean_sea_level_308008_301093_007031].Value(1) = value

                ' Uses the same 020013 descriptor as the repeating cloud-base height above, but
                ' has no trailing underscore, so it writes only slot 1.
                Case Parameters.Height_of_base_of_cloud_____________________________________h_308008_302062_020013

                    [Height_of_base_of_cloud_____________________________________h_308008_302062_020013].Value(1) = value

                Case Parameters.Height_of_sensor_above_local_ground___for_precipitation_measurement___308008_302062_302034_007032_

                    [Height_of_sensor_above_local_ground___for_precipitation_measurement___308008_302062_302034_007032_].Value(index, append) = value

                Case Parameters.Height_of_sensor_above_local_ground___for_precipitation_measurement___308008_302063_302040_007032_

                    [Height_of_sensor_above_local_ground___for_precipitation_measurement___308008_302063_302040_007032_].Value(index, append) = value

                ' Marine-deck sensor heights end in 007032 and water-surface heights end in
                ' 007033. Of these, only the temperature entries under 302058 repeat; the
                ' temperature-and-humidity, visibility, wind and cancel entries are single-slot.
                Case Parameters.Height_of_sensor_above_marine_deck_platform___for_temperature_and_humidity_measurement___308008_302062_302052_007032

                    [Height_of_sensor_above_marine_deck_platform___for_temperature_and_humidity_measurement___308008_302062_302052_007032].Value(1) = value

                Case Parameters.Height_of_sensor_above_marine_deck_platform___for_temperature_measurement___308008_302063_302058_007032_

                    [Height_of_sensor_above_marine_deck_platform___for_temperature_measurement___308008_302063_302058_007032_].Value(index, append) = value

                Case Parameters.Height_of_sensor_above_marine_deck_platform___for_visibility_measurement___308008_302062_302053_007032

                    [Height_of_sensor_above_marine_deck_platform___for_visibility_measurement___308008_302062_302053_007032].Value(1) = value

                Case Parameters.Height_of_sensor_above_marine_deck_platform___for_wind_measurement___308008_302063_302064_007032

                    [Height_of_sensor_above_marine_deck_platform___for_wind_measurement___308008_302063_302064_007032].Value(1) = value

                ' The set_to_missing entries receive the cleaned value like any other field, so a
                ' real height given here is stored, not forced to Nothing.
                Case Parameters.Height_of_sensor_above_marine_deck_platform___set_to_missing_to_cancel_the_previous_value___308008_302062_007032

                    [Height_of_sensor_above_marine_deck_platform___set_to_missing_to_cancel_the_previous_value___308008_302062_007032].Value(1) = value

                Case Parameters.Height_of_sensor_above_water_surface___for_temperature_and_humidity_measurement___308008_302062_302052_007033

                    [Height_of_sensor_above_water_surface___for_temperature_and_humidity_measurement___308008_302062_302052_007033].Value(1) = value

                Case Parameters.Height_of_sensor_above_water_surface___for_temperature_measurement___308008_302063_302058_007033_

                    [Height_of_sensor_above_water_surface___for_temperature_measurement___308008_302063_302058_007033_].Value(index, append) = value

                Case Parameters.Height_of_sensor_above_water_surface___for_visibility_measurement___308008_302062_302053_007033

                    [Height_of_sensor_above_water_surface___for_visibility_measurement___308008_302062_302053_007033].Value(1) = value

                Case Parameters.Height_of_sensor_above_water_surface___for_wind_measurement___308008_302063_302064_007033

                    [Height_of_sensor_above_water_surface___for_wind_measurement___308008_302063_302064_007033].Value(1) = value

                Case Parameters.Height_of_sensor_above_water_surface___set_to_missing_to_cancel_the_previous_308008_302062_007033

                    [Height_of_sensor_above_water_surface___set_to_missing_to_cancel_the_previous_308008_302062_007033].Value(1) = value

                Case Parameters.Height_of_station_platform_above_mean_sea_level_308008_301093_007030

                    [Height_of_station_platform_above_mean_sea_level_308008_301093_007030].Value(1) = value

                Case Parameters.Height_of_waves_308008_302062_302021_022021_

                    [Height_of_waves_308008_302062_302021_022021_].Value(index, append) = value

                Case Parameters.Height_of_wind_waves_308008_302062_302024_302022_022022_

                    [Height_of_wind_waves_308008_302062_302024_302022_022022_].Value(index, append) = value

                Case Parameters.Height_of_swell_waves_308008_302062_302024_302023_022023_

                    [Height_of_swell_waves_308008_302062_302024_302023_022023_].Value(index, append) = value

                ' Brackets around a field name are optional in Visual Basic, so this unbracketed
                ' name refers to the field in the same way.
                Case Parameters.Hour_308008_301093_301036_301012_004004

                    Hour_308008_301093_301036_301012_004004.Value(1) = value

                Case Parameters.Horizontal_visibility_308008_302062_302053_020001

                    [Horizontal_visibility_308008_302062_302053_020001].Value(1) = value

                Case Parameters.Ice_deposit___thickness___308008_302062_302055_020031_

                    [Ice_deposit___thickness___308008_302062_302055_020031_].Value(index, append) = value

                Case Parameters.Ice_development_308008_302062_302055_020037_

                    [Ice_development_308008_302062_302055_020037_].Value(index, append) = value

                Case Parameters.Ice_situation_308008_302062_302055_020036_

                    [Ice_situation_308008_302062_302055_020036_].Value(index, append) = value

                ' Visual Basic names are case-insensitive, so .value here is the same Value
                ' property used in the other Cases.
                Case Parameters.Latitude___coarse_accuracy___308008_301093_301036_301023_005002

                    Latitude___coarse_accuracy___308008_301093_301036_301023_005002.value(1) = value

                Case Parameters.Longitude___coarse_accuracy___308008_301093_301036_301023_006002

                    Longitude___coarse_accuracy___308008_301093_301036_301023_006002.Value(1) = value

                Case Parameters.Maximum_temperature___scale_2___at_height_and_over_period_specified_308008_302063_302058_012111_

                    [Maximum_temperature___scale_2___at_height_and_over_period_specified_308008_302063_302058_012111_].Value(index, append) = value

                Case Parameters.Maximum_wind_gust_direction_308008_302063_302064_011043_

                    [Maximum_wind_gust_direction_308008_302063_302064_011043_].Value(index, append) = value

                Case Parameters.Maximum_wind_gust_speed___________________________________910fmfm_911fxfx_308008_302063_302064_011041_

                    [Maximum_wind_gust_speed___________________________________910fmfm_911fxfx_308008_302063_302064_011041_].Value(index, append) = value

                Case Parameters.Method_of_sea_or_water_temperature_measurement_308008_302062_302056_002038_

                    [Method_of_sea_or_water_temperature_measurement_308008_302062_302056_002038_].Value(index, append) = value

                Case Parameters.Method_of_wet_bulb_temperature_measurement_308008_302062_302052_002039

                    [Method_of_wet_bulb_temperature_measurement_308008_302062_302052_002039].Value(1) = value

                Case Parameters.Minimum_temperature___scale_2___at_height_and_over_period_specified_308008_302063_302058_012112_

                    [Minimum_temperature___scale_2___at_height_and_over_period_specified_308008_302063_302058_012112_].Value(index, append) = value

                Case Parameters.Minute_308008_301093_301036_301012_004005

                    [Minute_308008_301093_301036_301012_004005].Value(1) = value

                Case Parameters.Month_308008_301093_301036_301011_004002

                    [Month_308008_301093_301036_301011_004002].Value(1) = value

                ' Six short replication factors share 031000 and differ only in their count of
                ' trailing i's, which TrimEnd removes before the lookup. Each still has its own
                ' single-slot field.
                Case Parameters.Short_delayed_descriptor_replication_factor_308008_302062_031000i

                    [Short_delayed_descriptor_replication_factor_308008_302062_031000i].Value(1) = value

                Case Parameters.Short_delayed_descriptor_replication_factor_308008_302062_031000ii

                    [Short_delayed_descriptor_replication_factor_308008_302062_031000ii].Value(1) = value

                Case Parameters.Short_delayed_descriptor_replication_factor_308008_302062_031000iii

                    [Short_delayed_descriptor_replication_factor_308008_302062_031000iii].Value(1) = value

                Case Parameters.Short_delayed_descriptor_replication_factor_308008_302062_031000iiii

                    [Short_delayed_descriptor_replication_factor_308008_302062_031000iiii].Value(1) = value

                Case Parameters.Short_delayed_descriptor_replication_factor_308008_302062_031000iiiii

                    [Short_delayed_descriptor_replication_factor_308008_302062_031000iiiii].Value(1) = value

                Case Parameters.Short_delayed_descriptor_replication_factor_308008_302062_031000iiiiii

                    [Short_delayed_descriptor_replication_factor_308008_302062_031000iiiiii].Value(1) = value

                ' The 302063 pair is listed ii before i. The order of Cases has no effect, since
                ' each Case matches exactly one member.
                Case Parameters.Short_delayed_descriptor_replication_factor_308008_302063_031000ii

                    [Short_delayed_descriptor_replication_factor_308008_302063_031000ii].Value(1) = value

                Case Parameters.Short_delayed_descriptor_replication_factor_308008_302063_031000i

                    [Short_delayed_descriptor_replication_factor_308008_302063_031000i].Value(1) = value

                Case Parameters.Past_weather___1___308008_302063_302038_020004

                    [Past_weather___1___308008_302063_302038_020004].Value(1) = value

                Case Parameters.Past_weather___2___308008_302063_302038_020005

                    [Past_weather___2___308008_302063_302038_020005].Value(1) = value

                Case Parameters.Period_of_swell_waves_308008_302062_302024_302023_022013_

                    [Period_of_swell_waves_308008_302062_302024_302023_022013_].Value(index, append) = value

                Case Parameters.Period_of_waves_308008_302062_302021_022011_

                    [Period_of_waves_308008_302062_302021_022011_].Value(index, append) = value

                Case Parameters.Period_of_wind_waves_308008_302062_302024_302022_022012_

                    [Period_of_wind_waves_308008_302062_302024_302022_022012_].Value(index, append) = value

                Case Parameters.Present_weather_308008_302063_302038_020003

                    [Present_weather_308008_302063_302038_020003].Value(1) = value

                ' Station pressure, sea-level pressure, 3-hour change and its characteristic are
                ' all single-slot. When their rows are not CCITT, text such as "1013.2" arrives as
                ' the Double 1013.2.
                Case Parameters.Pressure___at_station_level___308008_302062_302001_010004

                    [Pressure___at_station_level___308008_302062_302001_010004].Value(1) = value

                Case Parameters.Pressure_reduced_to_mean_sea_level_308008_302062_302001_010051

                    [Pressure_reduced_to_mean_sea_level_308008_302062_302001_010051].Value(1) = value

                ' The leading underscore lets the name begin with the 3 of 3_hour. It plays no
                ' part in the lookup, which reads only the last six digits.
                Case Parameters._3_hour_pressure_change_308008_302062_302001_010061

                    [_3_hour_pressure_change_308008_302062_302001_010061].Value(1) = value

                Case Parameters.Rate_of_ice_accretion_308008_302062_302055_020032_

                    [Rate_of_ice_accretion_308008_302062_302055_020032_].Value(index, append) = value

                Case Parameters.Relative_humidity_308008_302062_302052_013003

                    [Relative_humidity_308008_302062_302052_013003].Value(1) = value

                Case Parameters.Sea_ice_concentration_308008_302062_302055_020034_

                    [Sea_ice_concentration_308008_302062_302055_020034_].Value(index, append) = value

                Case Parameters.Sea_or_water_temperature_308008_302062_302056_022043_

                    [Sea_or_water_temperature_308008_302062_302056_022043_].Value(index, append) = value

                ' The call sign keeps its text only if its TBL_B2 row's column 4 mentions CCITT.
                ' Otherwise "AB12" would contain a digit and be turned by Val into 0.
                Case Parameters.Ships_call_sign_308008_301093_301036_301003_001011

                    [Ships_call_sign_308008_301093_301036_301003_001011].Value(1) = value

                Case Parameters.Speed_of_motion_of_moving_observing_platform_308008_301093_301036_301003_001013

                    [Speed_of_motion_of_moving_observing_platform_308008_301093_301036_301003_001013].Value(1) = value

                Case Parameters.Temperature_or_dry_bulb_temperature___scale2___308008_302062_302052_012101

                    [Temperature_or_dry_bulb_temperature___scale2___308008_302062_302052_012101].Value(1) = value

                ' Time_period_in_hours appears under two sequences: the 302038 entry is
                ' single-slot and the 302040 entry, with its trailing underscore, repeats. Both
                ' look up descriptor 004024.
                Case Parameters.Time_period_in_hours_308008_302063_302038_004024

                    [Time_period_in_hours_308008_302063_302038_004024].Value(1) = value

                Case Parameters.Time_period_in_hours_308008_302063_302040_004024_

                    [Time_period_in_hours_308008_302063_302040_004024_].Value(index, append) = value

                ' The four Time_period_or_displacement entries all end in 004024 followed by one
                ' to four i's. All of them repeat, so each occurrence is addressed by index.
                Case Parameters.Time_period_or_displacement_308008_302063_302058_004024i_

                    [Time_period_or_displacement_308008_302063_302058_004024i_].Value(index, append) = value

                Case Parameters.Time_period_or_displacement___see_Notes_1_and_2___308008_302063_302058_004024ii_

                    [Time_period_or_displacement___see_Notes_1_and_2___308008_302063_302058_004024ii_].Value(index, append) = value

                Case Parameters.Time_period_or_displacement_308008_302063_302058_004024iii_

                    [Time_period_or_displacement_308008_302063_302058_004024iii_].Value(index, append) = value

                Case Parameters.Time_period_or_displacement___see_Note_2___308008_302063_302058_004024iiii_

                    [Time_period_or_displacement___see_Note_2___308008_302063_302058_004024iiii_].Value(index, append) = value

                ' In the 302064 wind set, the two Time_significance entries and the 10-minute time
                ' period are single-slot; only Time_period_in_minutes, with its trailing
                ' underscore, repeats.
                Case Parameters.Time_significance______2___time_averaged_____308008_302063_302064_008021i

                    [Time_significance______2___time_averaged_____308008_302063_302064_008021i].Value(1) = value

                Case Parameters.Time_period_______10_minutes_or_number_of_minutes_after_a_significant_change_of_wind___308008_302063_302064_004025i

                    [Time_period_______10_minutes_or_number_of_minutes_after_a_significant_change_of_wind___308008_302063_302064_004025i].Value(1) = value

                Case Parameters.Time_significance______missing_value___308008_302063_302064_008021ii

                    [Time_significance______missing_value___308008_302063_302064_008021ii].Value(1) = value

                Case Parameters.Time_period_in_minutes_308008_302063_302064_004025ii_

                    [Time_period_in_minutes_308008_302063_302064_004025ii_].Value(index, append) = value

                ' Both precipitation totals, under 302034 and 302040, repeat in step with their
                ' sensor-height fields above, which are also written by index.
                Case Parameters.Total_precipitation_past_24_hours_308008_302062_302034_013023_

                    [Total_precipitation_past_24_hours_308008_302062_302034_013023_].Value(index, append) = value

                Case Parameters.Total_precipitation__or__total_water_equivalent_of_snow_308008_302063_302040_013011_

                    [Total_precipitation__or__total_water_equivalent_of_snow_308008_302063_302040_013011_].Value(index, append) = value

                Case Parameters.Type_of_instrumentation_for_wind_measurement___iw_308008_302063_302064_002002

                    [Type_of_instrumentation_for_wind_measurement___iw_308008_302063_302064_002002].Value(1) = value

                Case Parameters.Type_of_station_308008_301093_301036_002001

                    Type_of_station_308008_301093_301036_002001.Value(1) = value

                ' Of the three vertical significance entries, only the 302005 one repeats; the i
                ' and ii variants directly under 302062 write slot 1.
                Case Parameters.Vertical_significance_308008_302062_008002i

                    [Vertical_significance_308008_302062_008002i].Value(1) = value

                Case Parameters.Vertical_significance_308008_302062_302005_008002_

                    [Vertical_significance_308008_302062_302005_008002_].Value(index, append) = value

                Case Parameters.Vertical_significance___set_to_missing_to_cancel_the_previous_value___308008_302062_008002ii

                    [Vertical_significance___set_to_missing_to_cancel_the_previous_value___308008_302062_008002ii].Value(1) = value

                Case Parameters.Wet_bulb_temperature___scale_2___308008_302062_302052_012102

                    [Wet_bulb_temperature___scale_2___308008_302062_302052_012102].Value(1) = value

                ' Wind direction and speed are single-slot. A reading of -9999 or 99999 arrives
                ' here as Nothing because of the missing-value check at the top.
                Case Parameters.Wind_direction______________________________________________________dd_308008_302063_302064_011001

                    [Wind_direction______________________________________________________dd_308008_302063_302064_011001].Value(1) = value

                Case Parameters.Wind_speed__________________________________________________________ff_308008_302063_302064_011002

                    [Wind_speed__________________________________________________________ff_308008_302063_302064_011002].Value(1) = value

                ' Year is the last Case. After End Select the method returns with no result or
                ' signal, whether or not any Case matched.
                Case Parameters.Year_308008_301093_301036_301011_004001

                    [Year_308008_301093_301036_301011_004001].Value(1) = value

            End Select
        End Sub

        ''' <summary>
        ''' Code values for the ice amount and type parameter, with each member name spelling out
        ''' its meaning. Codes 10 to 13 and 15 to 30 have no member, so casting such a number gives
        ''' an unnamed enum value rather than an error.
        ''' </summary>
        Public Enum Amount_and_type_of_ice
            No_sea_ice_in_sight = 0
            Ship_in_open_lead_more_than_10_nautical_mile_wide_or_ship_in_fast_ice_with_boundary_beyond_limit_of_visibility = 1
            Sea_ice_present_in_concentrations_less_than_3_or_10___3_or_8___open_water_or_very_open_pack_ice____Sea_ice_concentration_is_uniform_in_the_observation_______Ship_in_ice_or_within_05_nautical_mile_of_ice_edge__ = 2
            _4_or_10_to_6_or_10___3_or_8_to_less_than_6_or_8___open_pack_ice____Sea_ice_concentration_is_uniform_in_the_observation_______Ship_in_ice_or_within_05_nautical_mile_of_ice_edge__ = 3
            _7_or_10_to_8_or_10___6_or_8_to_less_7_or_8___close_pack_ice____Sea_ice_concentration_is_uniform_in_the_observation_______Ship_in_ice_or_within_05_nautical_mile_of_ice_edge__ = 4
            _9_or_10_or_more_but_not_10_or_10___7_or_8_to_less_than_8_or_8___very_close_pack_ice____Sea_ice_concentration_is_uniform_in_the_observation_______Ship_in_ice_or_within_05_nautical_mile_of_ice_edge__ = 5
            Strips_and_patches_of_pack_ice_with_open_water_with_open_water____Sea_ice_concentration_is_not_uniform_in_the_observation______Ship_in_ice_or_within_05_nautical_mile_of_ice_edge__ = 6
            Strips_and_patches_of_close_or_very_close_pack_ice_with_areas_of_lesser_concentration_between____Sea_ice_concentration_is_not_uniform_in_the_observation______Ship_in_ice_or_within_05_nautical_mile_of_ice_edge__ = 7
            Fast_ice_with_open_water_very_open_or_open_pack_Ice_to_seaward_of_the_ice_boundary____Sea_ice_concentration_is_not_uniform_in_the_observation______Ship_in_ice_or_within_05_nautical_mile_of_ice_edge__ = 8
            Fast_ice_with_close_or_very_close_pack_ice_to_seaward_of_the_boundary____Sea_ice_concentration_is_not_uniform_in_the_observation______Ship_in_ice_or_within_05_nautical_mile_of_ice_edge__ = 9
            ''' <summary>
            ''' The codes jump from 9 to 14; the values between them are left unnamed.
            ''' </summary>
            Unable_to_report_because_of_darkness_lack_of_visibility_or_because_ship_is_more_than_05_nautical_mile_away_from_ice_edge____Sea_ice_concentration_is_not_uniform_in_the_observation______Ship_in_ice_or_within_05_nautical_mile_of_ice_edge__ = 14
            ''' <summary>
            ''' 31 is all bits set in five bits, the form BUFR uses for a missing code value.
            ''' </summary>
            Missing_value = 31
        End Enum

        ''' <summary>
        ''' Code values for whether ice is building up or melting and how fast. Codes 5 and 6 have
        ''' no member.
        ''' </summary>
        Public Enum Cause_of_ice_accretion
            Ice_not_building_up = 0
            Ice_building_up_slowly = 1
            Ice_building_up_rapidly = 2
            Ice_melting_or_breaking_up_slowly = 3
            Ice_melting_or_breaking_up_rapidly = 4
            ''' <summary>
            ''' 7 is all bits set in three bits, the BUFR missing value for a field of that width.
            ''' </summary>
            Missing_value = 7
        End Enum

    End Class
End Module
