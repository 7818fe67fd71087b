' Normalises one METAR value and stores it in the matching descriptor field of CLS_METAR_BUFR,
' with four code-table enums alongside. SetParameter turns blank text and numeric placeholders
' into Nothing. For string input it then takes a six-digit descriptor from the enum member's name,
' finds that descriptor's row in MDL_BUFR_Tables.TBL_B2, and keeps the text only when the row
' marks character data, otherwise reducing it to a Double. A Select then writes the result into at
' most one field, through Value(1) or Value(index, append). Those fields are the shared state, and
' replication counts are separate fields that need their own calls.
Partial Public Module MDL_BUFR_CODES


    Partial Public Class CLS_METAR_BUFR
        ''' <summary>
        ''' Set value to the BUFR decriptor.
        ''' </summary>
        ''' <param name="parameter">Specify BUFR based ATOM Weather parameter.</param>
        ''' <param name="value">Specify value you want to set to the parameter.</param>
        ''' <param name="index">You can specify index number if the parameter take array; if you hadn't specify index, the valu was setted or appended to the last row.</param>
        ''' <param name="append">Specify you want to append value to the existing value or you want to replace value with existing value.</param>
        Sub SetParameter(ByVal parameter As Parameters,
                         ByVal value As Object,
                         Optional ByVal index As Integer = 1,
                         Optional ByVal append As Boolean = True)

            ' A value counts as missing when it is Nothing, blank or whitespace only, or when it
            ' reads as one of the five placeholders 99999, 999999, -9999, -99999 or -999999. Val
            ' compares as a Double and reads only a leading number, so 99999.0, "99999" and "99999
            ' m" all count as missing. Values such as 9999 and -999 pass through unchanged. OrElse
            ' stops at the first true test, so the Nothing check has to stay first and CStr and
            ' Val never run on Nothing.
            If (value Is Nothing OrElse
                CStr(value).Trim = "" OrElse
                Val(value) = 99999 OrElse
                Val(value) = 999999 OrElse
                Val(value) = -9999 OrElse
                Val(value) = -99999 OrElse
                Val(value) = -999999) Then
                ' A missing value is not skipped. Nothing is still handed to the field by the
                ' Select below, so a placeholder replaces whatever was passed before it rather
                ' than leaving it in place.
                value = Nothing
            End If
            ' Only strings go through the descriptor lookup. Nothing fails TypeOf, so missing
            ' values skip it. Numbers passed as numbers are stored as given, even for text fields.
            If TypeOf value Is String Then
                ' The descriptor is the last six characters of the enum member name once
                ' underscores and any trailing i, ii or iii suffix are removed. For example, Year_307051_307045_301011_004001 becomes
                ' Year307051307045301011004001, which gives 004001. Removing underscores first is
                ' what lets names ending in _ still give six digits. Enum.GetName returns Nothing
                ' for a value with no member, and the Replace call then fails.
                Dim descriptorCode As String = System.Enum.GetName(GetType(Parameters), parameter).Replace("_", "").TrimEnd("i"c).Substring((System.Enum.GetName(GetType(Parameters), parameter)).Replace("_", "").TrimEnd("i"c).Length - 6)
                ' The code is split into F (one digit), X (two digits) and Y (three digits), so
                ' 004001 gives 0, 4 and 1. Val compares numerically, so leading zeros in the table
                ' cells do not matter. First throws when no row matches, so every member that can
                ' reach here with a string needs its descriptor in TBL_B2. Column 4 of the matched
                ' row is the text tested for CCITT below.
                Dim B2_03 = MDL_BUFR_Tables.TBL_B2.First(Function(row) Val(row(0)) = Val(descriptorCode(0)) AndAlso
                                                                       Val(row(1)) = Val(descriptorCode.Substring(1, 2)) AndAlso
                                                                       Val(row(2)) = Val(descriptorCode.Substring(3, 3)))(4)
                ' Fields whose column 4 contains CCITT hold character data, as in BUFR Table B,
                ' and keep the string exactly as passed, untrimmed. Every other field is numeric,
                ' so its string is reduced to a number here.
                If Not B2_03.Contains("CCITT") Then
                    ' A string with no digit at all becomes Nothing, for example "VRB" or "NSC".
                    ' Otherwise Val reads only the leading number of the trimmed text and yields a
                    ' Double: " 12.5 " gives 12.5, "15KT" gives 15, and "M05" gives 0 because its
                    ' digits follow a letter. IIf evaluates both branches, so Val always runs
                    ' here.
                    value = IIf(CStr(value).Any(Function(ch) Char.IsNumber(ch)), Val(CStr(value).Trim), Nothing)
                End If
            End If
            ' Members whose names end in an underscore are replicated fields and write through
            ' Value(index, append). All other members always write slot 1 and ignore index and
            ' append. A parameter with no Case here is dropped without error, after the string
            ' lookup above has already run for it.
            Select Case parameter
                ' For a string, this member looks up F 0, X 1, Y 63. Whether an indicator is kept
                ' as text depends only on column 4 of that TBL_B2 row. Unless the row is marked
                ' CCITT, an indicator made only of letters has no digit and is stored as Nothing.
                Case Parameters.ICAO_location_indicator_307051_307045_001063
                    ICAO_location_indicator_307051_307045_001063.Value(1) = value

                ' If row 0, 8, 79 is not CCITT, the string "1" arrives here as the Double 1, while
                ' the Integer 1 arrives as an Integer. The field's stored type follows how the
                ' caller passed the value.
                Case Parameters.Aviation_product_status___routine_special_corrected_not_available___307051_307045_008079
                    Aviation_product_status___routine_special_corrected_not_available___307051_307045_008079.Value(1) = value

                ' A code of 0 is stored, because zero is neither blank nor one of the five
                ' placeholders.
                Case Parameters.Type_of_station_307051_307045_002001
                    Type_of_station_307051_307045_002001.Value(1) = value

                Case Parameters.Year_307051_307045_301011_004001
                    Year_307051_307045_301011_004001.Value(1) = value

                Case Parameters.Month_307051_307045_301011_004002
                    Month_307051_307045_301011_004002.Value(1) = value

                Case Parameters.Day_307051_307045_301011_004003
                    Day_307051_307045_301011_004003.Value(1) = value

                ' This Hour and the Minute below write slot 1. The Hour and Minute in the 307048
                ' cases further down share descriptors 004004 and 004005 but are separate, indexed
                ' fields, so writing one pair never touches the other.
                Case Parameters.Hour_307051_307045_301012_004004
                    Hour_307051_307045_301012_004004.Value(1) = value

                Case Parameters.Minute_307051_307045_301012_004005
                    Minute_307051_307045_301012_004005.Value(1) = value

                ' A string such as "-6.12" is stored as -6.12. If a hemisphere letter comes first,
                ' as in "S6.12", Val stops at the S and gives 0, so the sign has to be carried by
                ' a leading minus.
                Case Parameters.Latitude___coarse_accuracy___307051_307045_301023_005002
                    Latitude___coarse_accuracy___307051_307045_301023_005002.Value(1) = value

                Case Parameters.Longitude___coarse_accuracy___307051_307045_301023_006002
                    Longitude___coarse_accuracy___307051_307045_301023_006002.Value(1) = value

                ' A height of exactly -9999 or -99999 is read as missing and stored as Nothing,
                ' whatever the caller meant by it.
                Case Parameters.Height_of_station_ground_above_mean_sea_level_307051_307045_007030
                    Height_of_station_ground_above_mean_sea_level_307051_307045_007030.Value(1) = value

                Case Parameters.Height_of_barometer_above_mean_sea_level_307051_307045_007031
                    Height_of_barometer_above_mean_sea_level_307051_307045_007031.Value(1) = value

                ' The descriptor for this member comes out as "…007032i", and TrimEnd then drops
                ' the i to give 007032. The i, ii and iii members here and in the two later 007032
                ' cases are three separate fields sharing that descriptor, and each call writes
                ' only its own.
                Case Parameters.Height_of_sensor_above_local_ground____10m___if_the_actual_value_is_not_available___307051_307045_007032i
                    Height_of_sensor_above_local_ground____10m___if_the_actual_value_is_not_available___307051_307045_007032i.Value(1) = value

                ' A direction of 0 is kept, since zero is not a placeholder. A numeric string such
                ' as "240" is stored as the Double 240.
                Case Parameters.Wind_direction_307051_307045_011001
                    Wind_direction_307051_307045_011001.Value(1) = value

                ' A combined group such as "180V240" stores 180 here, because Val stops at the V.
                ' The clockwise extreme in the next case needs its own call with "240".
                Case Parameters.Extreme_counterclockwise_wind_direction_of_a_variable_wind_307051_307045_011016
                    Extreme_counterclockwise_wind_direction_of_a_variable_wind_307051_307045_011016.Value(1) = value

                Case Parameters.Extreme_clockwise_wind_direction_of_a_variable_wind_307051_307045_011017
                    Extreme_clockwise_wind_direction_of_a_variable_wind_307051_307045_011017.Value(1) = value

                ' This i field, the ii field and the iii field further down all resolve to
                ' descriptor 008054 and are stored independently.
                Case Parameters.Qualifier_for_wind_speed_or_wind_gusts_307051_307045_008054i
                    Qualifier_for_wind_speed_or_wind_gusts_307051_307045_008054i.Value(1) = value

                ' VB names are case-insensitive, so the enum member's see_note_5 refers to the
                ' same field as the field's see_Note_5.
                Case Parameters.Wind_speed___km_or_h_____see_note_5___307051_307045_011083
                    Wind_speed___km_or_h_____see_Note_5___307051_307045_011083.Value(1) = value

                Case Parameters.Wind_speed___knots_____see_Note_5___307051_307045_011084
                    ' A string such as "15G25" stores only 15 here. The gust has to be passed
                    ' separately to one of the Maximum_wind_speed cases.
                    Wind_speed___knots_____see_Note_5___307051_307045_011084.Value(1) = value

                Case Parameters.Wind_speed___m_or_s_____see_Note_5___307051_307045_011002
                    Wind_speed___m_or_s_____see_Note_5___307051_307045_011002.Value(1) = value

                Case Parameters.Qualifier_for_wind_speed_or_wind_gusts_307051_307045_008054ii
                    Qualifier_for_wind_speed_or_wind_gusts_307051_307045_008054ii.Value(1) = value

                Case Parameters.Maximum_wind_speed___gusts_____km_or_h_____see_Note_6___307051_307045_011085
                    Maximum_wind_speed___gusts_____km_or_h_____see_Note_6___307051_307045_011085.Value(1) = value

                Case Parameters.Maximum_wind_speed___gusts_____knots_____see_Note_6___307051_307045_011086
                    Maximum_wind_speed___gusts_____knots_____see_Note_6___307051_307045_011086.Value(1) = value

                Case Parameters.Maximum_wind_speed___gusts_____m_or_s_____see_Note_6___307051_307045_011041
                    Maximum_wind_speed___gusts_____m_or_s_____see_Note_6___307051_307045_011041.Value(1) = value

                Case Parameters.Qualifier_for_wind_speed_or_wind_gusts____missing___to_cancel_the_previous_value___307051_307045_008054iii
                    Qualifier_for_wind_speed_or_wind_gusts____missing___to_cancel_the_previous_value___307051_307045_008054iii.Value(1) = value

                Case Parameters.Height_of_sensor_above_local_ground____2m___if_the_actual_value_is_not_available___307051_307045_007032ii
                    Height_of_sensor_above_local_ground____2m___if_the_actual_value_is_not_available___307051_307045_007032ii.Value(1) = value

                ' Only the exact placeholders clear a temperature, so a value such as -99.9 or 999
                ' is stored as given.
                Case Parameters.Temperature___Celsius___307051_307045_012023
                    Temperature___Celsius___307051_307045_012023.Value(1) = value

                Case Parameters.Dew_point___Celsius___307051_307045_012024
                    Dew_point___Celsius___307051_307045_012024.Value(1) = value

                Case Parameters.Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307051_307045_007032iii
                    Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307051_307045_007032iii.Value(1) = value

                ' "1013" becomes the Double 1013. A prefixed form such as "Q1013" gives 0, because
                ' Val meets the letter before any digit.
                Case Parameters.Altimeter_setting___QNH___307051_307045_010052
                    Altimeter_setting___QNH___307051_307045_010052.Value(1) = value

                Case Parameters.General_Weather_Indicator_TAF_or_METAR_307051_307045_020009
                    General_Weather_Indicator_TAF_or_METAR_307051_307045_020009.Value(1) = value

                Case Parameters.Prevailing_visibility_307051_307046_020060
                    Prevailing_visibility_307051_307046_020060.Value(1) = value

                ' Setting values in the indexed fields below does not change this count.
                ' SetParameter writes only the named field, so the count must be set with a
                ' separate call. Passed as the string "2" on a non-CCITT row, it is stored as the
                ' Double 2.
                Case Parameters.Number_of_replication___up_to_2___307051_307046_031001
                    Number_of_replication___up_to_2___307051_307046_031001.Value(1) = value

                ' With the defaults this writes through Value(1, True), and index and append are
                ' handed on unchanged. How a slot is chosen or extended is decided inside Value,
                ' not here. A second direction needs a call with index 2.
                Case Parameters.Bearing_or_azimuth___direction_of_minimum_visibility_observed___307051_307046_005021_
                    Bearing_or_azimuth___direction_of_minimum_visibility_observed___307051_307046_005021_.Value(index, append) = value

                Case Parameters.Minimum_visibility_307051_307046_020059_
                    Minimum_visibility_307051_307046_020059_.Value(index, append) = value

                ' Like the other counts outside the 307048 group, this one ends in digits rather
                ' than an underscore, so it always writes slot 1.
                Case Parameters.Number_of_replication___up_to_4___307051_307013_031001
                    Number_of_replication___up_to_4___307051_307013_031001.Value(1) = value

                ' If row 0, 1, 64 is not CCITT, "27R" is stored as 27 and the letter is lost, and
                ' "09L" becomes 9. If the row is CCITT, the text is kept whole.
                Case Parameters.Runway_designator_307051_307013_001064_
                    Runway_designator_307051_307013_001064_.Value(index, append) = value

                ' The descriptor comes from "…008014i_". The underscore goes first, leaving
                ' "…008014i", and TrimEnd then gives 008014. The ii variant further down resolves
                ' the same way.
                Case Parameters.Qualification_for_runway_visual_range_307051_307013_008014i_
                    Qualification_for_runway_visual_range_307051_307013_008014i_.Value(index, append) = value

                ' Nothing here links a range to its runway designator. Only the index the caller
                ' passes to each field lines them up.
                Case Parameters.Runway_visual_range_307051_307013_020061i_
                    Runway_visual_range_307051_307013_020061i_.Value(index, append) = value

                Case Parameters.Qualification_for_runway_visual_range_307051_307013_008014ii_
                    Qualification_for_runway_visual_range_307051_307013_008014ii_.Value(index, append) = value

                Case Parameters.Runway_visual_range_307051_307013_020061ii_
                    Runway_visual_range_307051_307013_020061ii_.Value(index, append) = value

                Case Parameters.Tendency_of_runway_visual_range_307051_307013_020018_
                    Tendency_of_runway_visual_range_307051_307013_020018_.Value(index, append) = value

                Case Parameters.Number_of_replication___up_to_3___307051_307014_031001
                    Number_of_replication___up_to_3___307051_307014_031001.Value(1) = value

                ' If row 0, 20, 19 is CCITT, a code such as "-RA" is kept exactly as passed.
                ' Otherwise it has no digit and becomes Nothing.
                Case Parameters.Significant_present_weather_307051_307014_020019_
                    Significant_present_weather_307051_307014_020019_.Value(index, append) = value

                Case Parameters.Number_of_replications_307051_307047_031001
                    Number_of_replications_307051_307047_031001.Value(1) = value

                Case Parameters.Vertical_significance_307051_307047_008002_
                    Vertical_significance_307051_307047_008002_.Value(index, append) = value

                ' Each cloud field here is indexed on its own. A layer's amount, type and base
                ' line up only when the caller uses the same index for each of them.
                Case Parameters.Cloud_amount_307051_307047_020011_
                    Cloud_amount_307051_307047_020011_.Value(index, append) = value

                Case Parameters.Cloud_type_307051_307047_020012_
                    Cloud_type_307051_307047_020012_.Value(index, append) = value

                ' The metre and feet bases are separate fields. Writing one does not convert or
                ' clear the other.
                Case Parameters.Height_of_base_of_cloud___m___307051_307047_020013_
                    Height_of_base_of_cloud___m___307051_307047_020013_.Value(index, append) = value

                Case Parameters.Height_of_base_of_cloud___feet___307051_307047_020092_
                    Height_of_base_of_cloud___feet___307051_307047_020092_.Value(index, append) = value

                ' These vertical visibility fields write slot 1. Their counterparts in the 307048
                ' group are indexed.
                Case Parameters.Vertical_visibility___m___307051_307047_020002
                    Vertical_visibility___m___307051_307047_020002.Value(1) = value

                Case Parameters.Vertical_visibility___feet___307051_307047_020091
                    Vertical_visibility___feet___307051_307047_020091.Value(1) = value

                Case Parameters.Number_of_replication___up_to_3___307051_307016_031001
                    Number_of_replication___up_to_3___307051_307016_031001.Value(1) = value

                Case Parameters.Significant_recent_weather_phenomena_307051_307016_020020_
                    Significant_recent_weather_phenomena_307051_307016_020020_.Value(index, append) = value

                Case Parameters.Number_of_replication_307051_307017_031001
                    Number_of_replication_307051_307017_031001.Value(1) = value

                Case Parameters.Runway_designator_of_the_runway_affected_by_wind_shear___including_ALL___307051_307017_011070_
                    Runway_designator_of_the_runway_affected_by_wind_shear___including_ALL___307051_307017_011070_.Value(index, append) = value

                ' This factor and the one for 307050 share descriptor 031000, but they are
                ' separate single-slot fields.
                Case Parameters.Short_delayed_replication_factor___0_or_1___307051_307049_031000
                    Short_delayed_replication_factor___0_or_1___307051_307049_031000.Value(1) = value

                Case Parameters.Sea_or_water_temperature_307051_307049_022043_
                    Sea_or_water_temperature_307051_307049_022043_.Value(index, append) = value

                Case Parameters.Height_of_waves_307051_307049_022021_
                    Height_of_waves_307051_307049_022021_.Value(index, append) = value

                Case Parameters.Short_delayed_replication_factor___0_or_1___307051_307050_031000
                    Short_delayed_replication_factor___0_or_1___307051_307050_031000.Value(1) = value

                Case Parameters.General_condition_of_runway_307051_307050_020085i_
                    General_condition_of_runway_307051_307050_020085i_.Value(index, append) = value

                ' This member ends in i, not an underscore, so it writes slot 1 even though it
                ' sits among indexed runway fields. "…031001i" trims to 031001.
                Case Parameters.Number_of_replications_307051_307050_031001i
                    Number_of_replications_307051_307050_031001i.Value(1) = value

                ' "…001064i_" loses its underscore and then its i, giving 001064, the same lookup
                ' row as the earlier runway designator.
                Case Parameters.Runway_designator_307051_307050_001064i_
                    Runway_designator_307051_307050_001064i_.Value(index, append) = value

                Case Parameters.General_condition_of_runway_307051_307050_020085ii_
                    General_condition_of_runway_307051_307050_020085ii_.Value(index, append) = value

                ' "…031001ii" has both trailing i characters removed by TrimEnd, since it strips
                ' every trailing i, and gives 031001.
                Case Parameters.Number_of_replications_307051_307050_031001ii
                    Number_of_replications_307051_307050_031001ii.Value(1) = value

                Case Parameters.Runway_designator_307051_307050_001064ii_
                    Runway_designator_307051_307050_001064ii_.Value(index, append) = value

                Case Parameters.Runway_deposits_307051_307050_020086_
                    Runway_deposits_307051_307050_020086_.Value(index, append) = value

                Case Parameters.Runway_contamination_307051_307050_020087_
                    Runway_contamination_307051_307050_020087_.Value(index, append) = value

                Case Parameters.Depth_of_runway_deposits_307051_307050_020088_
                    Depth_of_runway_deposits_307051_307050_020088_.Value(index, append) = value

                Case Parameters.Runway_friction_coefficient_307051_307050_020089_
                    Runway_friction_coefficient_307051_307050_020089_.Value(index, append) = value

                ' This name carries one sequence number fewer than its neighbours, but the lookup
                ' still uses only the last six digits, 031001.
                Case Parameters.Replication_count___0_to_3_normally___307051_031001
                    Replication_count___0_to_3_normally___307051_031001.Value(1) = value

                ' Every member from here to the end of the Select belongs to 307048 and ends in an
                ' underscore. So each one, counts included, writes through Value(index, append).
                Case Parameters.Change_qualifier_for_trend_type_forecast_307051_307048_008016_
                    Change_qualifier_for_trend_type_forecast_307051_307048_008016_.Value(index, append) = value

                ' Unlike the counts outside this group, this count is indexed, so each trend entry
                ' can hold its own count.
                Case Parameters.Number_of_replications___0_1_or_2___307051_307048_031001_
                    Number_of_replications___0_1_or_2___307051_307048_031001_.Value(index, append) = value

                Case Parameters.Qualifier_for_time_of_forecast_change_307051_307048_008017_
                    Qualifier_for_time_of_forecast_change_307051_307048_008017_.Value(index, append) = value

                Case Parameters.Hour_307051_307048_301012_004004_
                    Hour_307051_307048_301012_004004_.Value(index, append) = value

                Case Parameters.Minute_307051_307048_301012_004005_
                    Minute_307051_307048_301012_004005_.Value(index, append) = value

                ' "…031000i_" gives 031000 after the underscore and the i are removed. The ii
                ' variant further down resolves the same way.
                Case Parameters.Short_delayed_replication_count___0_or_1___307051_307048_031000i_
                    Short_delayed_replication_count___0_or_1___307051_307048_031000i_.Value(index, append) = value

                Case Parameters.Height_of_sensor_above_local_ground____10m___if_the_actual_value_is_not_available___307051_307048_007032i_
                    Height_of_sensor_above_local_ground____10m___if_the_actual_value_is_not_available___307051_307048_007032i_.Value(index, append) = value

                Case Parameters.Wind_direction_307051_307048_011001_
                    Wind_direction_307051_307048_011001_.Value(index, append) = value

                Case Parameters.Qualifier_for_wind_speed_or_wind_gusts_307051_307048_008054i_
                    Qualifier_for_wind_speed_or_wind_gusts_307051_307048_008054i_.Value(index, append) = value

                Case Parameters.Wind_speed___km_or_h_____see_Note_5___307051_307048_011083_
                    Wind_speed___km_or_h_____see_Note_5___307051_307048_011083_.Value(index, append) = value

                Case Parameters.Wind_speed___knots_____see_Note_5___307051_307048_011084_
                    Wind_speed___knots_____see_Note_5___307051_307048_011084_.Value(index, append) = value

                Case Parameters.Wind_speed___m_or_s_____see_Note_5___307051_307048_011002_
                    Wind_speed___m_or_s_____see_Note_5___307051_307048_011002_.Value(index, append) = value

                Case Parameters.Qualifier_for_wind_speed_or_wind_gusts_307051_307048_008054ii_
                    Qualifier_for_wind_speed_or_wind_gusts_307051_307048_008054ii_.Value(index, append) = value

                Case Parameters.Maximum_wind_speed___gusts_____km_or_h_____see_Note_6___307051_307048_011085_
                    Maximum_wind_speed___gusts_____km_or_h_____see_Note_6___307051_307048_011085_.Value(index, append) = value

                Case Parameters.Maximum_wind_speed___gusts_____knots_____see_Note_6___307051_307048_011086_
                    Maximum_wind_speed___gusts_____knots_____see_Note_6___307051_307048_011086_.Value(index, append) = value

                Case Parameters.Maximum_wind_speed___gusts_____m_or_s_____see_Note_6___307051_307048_011041_
                    Maximum_wind_speed___gusts_____m_or_s_____see_Note_6___307051_307048_011041_.Value(index, append) = value

                ' "…008054iii_" loses its underscore, then all three i characters, leaving 008054.
                Case Parameters.Qualifier_for_wind_speed_or_wind_gusts____missing___to_cancel_the_previous_value___307051_307048_008054iii_
                    Qualifier_for_wind_speed_or_wind_gusts____missing___to_cancel_the_previous_value___307051_307048_008054iii_.Value(index, append) = value

                Case Parameters.Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307051_307048_007032ii_
                    Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307051_307048_007032ii_.Value(index, append) = value

                ' The same descriptor 020009 is also written earlier as a single-slot field. That
                ' field and this indexed one are separate.
                Case Parameters.General_weather_indicator_307051_307048_020009_
                    General_weather_indicator_307051_307048_020009_.Value(index, append) = value

                Case Parameters.Short_delayed_replication_count___0_or_1___307051_307048_031000ii_
                    Short_delayed_replication_count___0_or_1___307051_307048_031000ii_.Value(index, append) = value

                Case Parameters.Prevailing_visibility_307051_307048_020060_
                    Prevailing_visibility_307051_307048_020060_.Value(index, append) = value

                ' Here the name holds two sequence numbers before 031001, but as with every case
                ' only the trailing six digits are used for the lookup.
                Case Parameters.Number_of_replication___up_to_3___307051_307048_307014_031001_
                    Number_of_replication___up_to_3___307051_307048_307014_031001_.Value(index, append) = value

                Case Parameters.Significant_present_weather_307051_307048_307014_020019_
                    Significant_present_weather_307051_307048_307014_020019_.Value(index, append) = value

                Case Parameters.Number_of_replications_307051_307048_307047_031001_
                    Number_of_replications_307051_307048_307047_031001_.Value(index, append) = value

                Case Parameters.Vertical_significance_307051_307048_307047_008002_
                    Vertical_significance_307051_307048_307047_008002_.Value(index, append) = value

                Case Parameters.Cloud_amount_307051_307048_307047_020011_
                    Cloud_amount_307051_307048_307047_020011_.Value(index, append) = value

                Case Parameters.Cloud_type_307051_307048_307047_020012_
                    Cloud_type_307051_307048_307047_020012_.Value(index, append) = value

                Case Parameters.Height_of_base_of_cloud___m___307051_307048_307047_020013_
                    Height_of_base_of_cloud___m___307051_307048_307047_020013_.Value(index, append) = value

                Case Parameters.Height_of_base_of_cloud___feet___307051_307048_307047_020092_
                    Height_of_base_of_cloud___feet___307051_307048_307047_020092_.Value(index, append) = value

                ' Indexed here, unlike the single-slot vertical visibility fields outside the
                ' trend group.
                Case Parameters.Vertical_visibility___m___307051_307048_307047_020002_
                    Vertical_visibility___m___307051_307048_307047_020002_.Value(index, append) = value

                Case Parameters.Vertical_visibility___feet___307051_307048_307047_020091_
                    Vertical_visibility___feet___307051_307048_307047_020091_.Value(index, append) = value
            End Select
        End Sub

        ''' <summary>
        ''' Codes 0 to 8 and 15 are named. Codes 9 to 14 have no member, so converting one of them
        ''' gives an unnamed enum value whose ToString is just the number.
        ''' </summary>
        Public Enum Change_qualifier_of_a_trend_type_forecast_or_an_aerodrome_forecast
            ''' <summary>
            ''' A VB identifier cannot start with a digit, so names that begin with a number carry a
            ''' leading underscore. Enum.GetName returns that underscore as part of the name.
            ''' </summary>
            _10_minute_mean_value___normal_value = 0
            _10_minute_mean_value___above_the_upper_limit_for_assessments_of_RVR___P__ = 1
            _10_minute_mean_value__below_the_lower_limit_for_assessments_of_RVR___M__ = 2
            ''' <summary>
            ''' Codes 0 to 8 follow a three-by-three pattern in their names. code \ 3 picks the
            ''' 10-minute mean, one-minute minimum or one-minute maximum (0, 1, 2), and code Mod 3
            ''' picks normal, above or below. For 7, 7 \ 3 = 2 gives maximum and 7 Mod 3 = 1 gives
            ''' above.
            ''' </summary>
            one_minute_minimum_value___normal_value = 3
            one_minute_minimum_value___above_the_upper_limit_for_assessments_of_RVR___P__ = 4
            one_minute_minimum_value___below_the_lower_limit_for_assessments_of_RVR___M__ = 5
            one_minute_maximum_value___normal_value = 6
            one_minute_maximum_value___above_the_upper_limit_for_assessments_of_RVR___P__ = 7
            one_minute_maximum_value___below_the_lower_limit_for_assessments_of_RVR___M__ = 8
            ''' <summary>
            ''' 15 is 2^4 − 1, all four bits set, which is the value BUFR uses for a missing 4-bit
            ''' code.
            ''' </summary>
            Missing_value = 15
        End Enum
        ''' <summary>
        ''' Codes 0 to 13 and 15 are named; 14 has no member.
        ''' </summary>
        Public Enum Cloud_type
            ''' <summary>
            ''' For 0 to 8, the number that begins each name equals the member's value; for example
            ''' _3_oktas is 3.
            ''' </summary>
            _0____0__ = 0
            _1_okta_or_less_but_not_zero____1_or_10_or_less_but_not_zero__ = 1
            _2_oktas____2_or_10___3_or_10__ = 2
            _3_oktas____4_or_10__ = 3
            _4_oktas____5_or_10__ = 4
            _5_oktas____6_or_10__ = 5
            _6_oktas____7_or_10___8_or_10__ = 6
            _7_oktas_or_more_but_not_8_oktas____9_or_10_or_more_but_not_10_or_10__ = 7
            _8_oktas____10_or_10__ = 8
            ''' <summary>
            ''' From 9 on, the values are not okta counts, so treating the value as a count only
            ''' holds for 0 to 8.
            ''' </summary>
            Sky_obscured_by_fog_and_or_or_other_meteorological_phenomena = 9
            Sky_partially_obscured_by_fog_and_or_or_other_meteorological_phenomena = 10
            Scattered = 11
            Broken = 12
            Few = 13
            ''' <summary>
            ''' 15 = 2^4 − 1 again. The value 14 sits between this member and Few and has no name.
            ''' </summary>
            Cloud_cover_is_indiscernible_for_reasons_other_than_fog_or_other_meteorological_phenomena_or_observation_is_not_made = 15
        End Enum

        ''' <summary>
        ''' Only 1 to 4 and 15 are named; 0 and 5 to 14 have no member.
        ''' </summary>
        Public Enum Cloud_amount
            ''' <summary>
            ''' [Enum].IsDefined returns False for 0 and for 5 to 14, while a plain CType conversion
            ''' still accepts those numbers.
            ''' </summary>
            NSC_Nil_Significant_Cloud = 1
            CAVOK = 2
            SKC_Sky_Clear = 3
            NSW_Nil_Significant_Weather = 4
            ''' <summary>
            ''' This enum, Cloud_type and the change-qualifier enum all mark missing with 15, the
            ''' all-ones value of four bits.
            ''' </summary>
            Missing_value = 15
        End Enum

        ''' <summary>
        ''' Codes 0 to 42 and 59 to 63 are named, with 63 as Missing_value. Codes 43 to 58 have no
        ''' member.
        ''' </summary>
        Public Enum Cloud_top_description
            ''' <summary>
            ''' 0 to 9 are ten single genera. From 10 on, the values form blocks of ten.
            ''' </summary>
            Cirrus___Ci__ = 0
            Cirrocumulus___Cc__ = 1
            Cirrostratus___Cs__ = 2
            Altocumulus___Ac__ = 3
            Altostratus___As__ = 4
            Nimbostratus___Ns__ = 5
            Stratocumulus___Sc__ = 6
            Stratus__St__ = 7
            Cumulus___Cu__ = 8
            Cumulonimbus___Cb__ = 9
            ''' <summary>
            ''' This member opens the block 10 to 19, No_CM_clouds opens 20 to 29 and No_CL_clouds
            ''' opens 30 to 39. For 10 to 39, value \ 10 gives the block, so 27 \ 10 = 2 falls in
            ''' the CM block.
            ''' </summary>
            No_CH_clouds = 10
            Cirrus_fibratus_sometimes_uncinus_not_progressively_invading_the_sky = 11
            Cirrus_spissatus_in_patches_or_entangled_sheaves_which_usually_do_not_increase_and_sometimes_seem_to_be_the_remains_of_the_upper_part_of_a_Cumulonimbus_or_Cirrus_castellanus_or_floccus = 12
            Cirrus_spissatus_cumulonimbogenitus = 13
            Cirrus_uncinus_or_fibratus_or_both_progressively_invading_the_sky_they_generally_thicken_as_a_whole = 14
            Cirrus___often_in_bands___and_Cirrostratus_or_Cirrostratus_alone_progressively_invading_the_sky_they_generally_thicken_as_a_whole_but_the_continuous_veil_does_not_reach_45_degrees_above_the_horizon = 15
            Cirrus___often_in_bands___and_Cirrostratus_or_Cirrostratus_alone_progressively_Invading_the_sky_they_generally_thicken_as_a_whole_the_continuous_veil_extends_more_than_45_degrees_above_the_horizon_without_the_sky_being_totally_covered = 16
            Cirrostratus_covering_the_whole_sky = 17
            Cirrostratus_not_progressively_invading_the_sky_and_not_entirely_covering_It = 18
            Cirrocumulus_alone_or_Cirrocumulus_predominant_among_the_CH_clouds = 19
            No_CM_clouds = 20
            Altostratus_translucidus = 21
            Altostratus_opacus_or_Nimbostratus = 22
            Altocumulus_translucidus_at_a_single_level = 23
            Patches___often_Lenticular___of_Altocumulus_translucidus_continually_changing_and_occurring_at_one_or_more_levels = 24
            Altocumulus_translucidus_in_bands_or_one_or_more_layers_of_Altocumulus_translucidus_or_opacus_progressively_Invading_the_skythese_Altocumulus_clouds_generally_thicken_as_a_whole = 25
            Altocumulus_cumulogenitus___or_cumulonimbogenitus__ = 26
            Altocumulus_translucidus_or_opacus_In_two_or_more_layers_or_Altocumulus_opacus_In_a_single_layer_not_progressively_Invading_the_sky_or_Altocumulus_with_Altostratus_or_Nimbostratus = 27
            Altocumulus_castellanus_or_floccus = 28
            Altocumulus_of_a_chaotic_sky_generally_at_several_levels = 29
            No_CL_clouds = 30
            Cumulus_humilis_or_Cumulus_fractus_other_than_of_bad_weather_or_both = 31
            Cumulus_mediocris_or_congestus_Towering_cumulus___TCU___with_or_without_Cumulus_of_species_fractus_or_humilis_or_Stratocumulus_all_having_their_bases_at_the_same_level = 32
            Cumulonimbus_calvus_with_or_without_Cumulus_Stratocumulus_or_Stratus = 33
            Stratocumulus_cumulogenitus = 34
            Stratocumulus_other_than_Stratocumulus = 35
            Stratus_nebulosus_or_Stratus_fractus_other_than_of_bad_weather_or_both = 36
            Stratus_fractus_or_Cumulus_fractus_of_bad_weather_or_both___pannus__usually_below_Altostratus_or_Nimbostratus = 37
            Cumulus_and_Stratocumulus_other_than_Stratocumulus_cumulogenitus_with_bases_at_different_levels = 38
            Cumulonimbus_capillatus___often_with_an_anvil___with_or_without_Cumulonimbus_calvus_Cumulus_Stratocumulus_Stratus_or_pannus = 39
            ''' <summary>
            ''' 40, 41 and 42 follow the same CH, CM, CL order as the blocks, so each one is 39 plus
            ''' the block number.
            ''' </summary>
            CH = 40
            CM = 41
            CL = 42
            Cloud_not_visible_owing_to_darkness_fog_duststorm_sandstorm_or_other_analogous_phenomena = 59
            ''' <summary>
            ''' 60, 61 and 62 are 40, 41 and 42 plus 20, so each invisible-layer code is its layer
            ''' code plus 20. For example, 61 − 20 = 41, which is CM.
            ''' </summary>
            CH_clouds_Invisible_owing_to_darkness_fog_blowing_dust_or_sand_or_other_similar_phenomena_or_because_of_a_continuous_layer_of_lower_clouds = 60
            CM_clouds_Invisible_owing_to_darkness_fog_blowing_dust_or_sand_or_other_similar_phenomena_or_because_of_continuous_layer_of_lower_clouds = 61
            CL_clouds_invisible_owing_to_darkness_fog_blowing_dust_or_sand_or_other_similar_phenomena = 62
            ''' <summary>
            ''' 63 is 2^6 − 1, all six bits set, so this table uses a six-bit missing value where
            ''' the other enums use four.
            ''' </summary>
            Missing_value = 63
        End Enum

    End Class


End Module
