' Holds the code tables for aerodrome forecast BUFR elements and the one entry point that stores a
' value into a named element field of CLS_TAF_BUFR. SetParameter first turns blanks and the
' sentinel numbers 99999, 999999, -9999, -99999 and -999999 into Nothing. For text input, it then
' reads the element's six-digit F XX YYY descriptor out of the Parameters member name and looks up
' that descriptor in TBL_B2, to decide whether the text is kept or turned into a number. A Select
' Case then sends the value to the matching field: single-occurrence elements always write slot 1,
' while members whose names end in an underscore pass index and append along, so repeated groups
' can hold several entries. The enumerations list numeric code values for time significance,
' statistics, cloud amount and cloud type; SetParameter itself does not refer to them.
Partial Public Module MDL_BUFR_CODES

    Partial Public Class CLS_TAF_BUFR

#Region "BUFR SPECIFIC ENUMERATIONS"

        ''' <summary>
        ''' Codes 0 to 6 match the numbers written into the Time_significance member names of
        ''' Parameters, for example ____5___ for the beginning of a forecast change. 63 marks a
        ''' missing value, and 7 to 62 have no member, so casting any of those gives an unnamed
        ''' value.
        ''' </summary>
        Public Enum Flight_Level_significance
            Issue_time_of_forecast = 0
            Time_of_commencement_of_period_of_the_forecast = 1
            Time_of_ending_of_period_of_the_forecast = 2
            Forecast_time_of_maximum_temperature = 3
            Forecast_time_of_minimum_temperature = 4
            Time_of_beginning_of_the_forecast_change = 5
            Time_of_ending_of_the_forecast_change = 6
            Missing_value = 63


        End Enum

        ''' <summary>
        ''' Only some codes are named: 0, 1, 8 and 14 to 31 have no member. Maximum_value is 2 and
        ''' Minimum_value is 3, the same numbers written in the
        ''' First_order_statistics____2___Maximum and ____3___Minimum member names of Parameters. 63
        ''' marks missing.
        ''' </summary>
        Public Enum Difference_statistics


            Maximum_value = 2
            Minimum_value = 3
            Mean_value = 4
            Median_value = 5
            Modal_value = 6
            Mean_absolute_error = 7
            Best_estimate_of_standard_deviation___N_1__ = 9
            Standard_deviation___N__ = 10
            Harmonic_mean = 11
            Root_mean_square_vector_error = 12
            Root_mean_square = 13
            Vector_mean = 32
            Missing_value = 63


        End Enum


        ''' <summary>
        ''' Only 1 to 4 and 15 are named. A cast of 0 or of 5 to 14 gives a value with no name, so
        ''' ToString returns the bare number.
        ''' </summary>
        Public Enum Cloud_amount


            NSC_Nil_Significant_Cloud = 1
            CAVOK = 2
            SKC_Sky_Clear = 3
            NSW_Nil_Significant_Weather = 4
            Missing_value = 15

        End Enum

        ''' <summary>
        ''' Values 0 to 8 count oktas, and each name also gives the tenths equivalent; for example,
        ''' 6 is six oktas, or seven to eight tenths. 9 and 10 describe a sky hidden by fog or other
        ''' phenomena, 11 to 13 are Scattered, Broken and Few, 14 has no member, and 15 means the
        ''' cover could not be seen or was not observed.
        ''' </summary>
        Public Enum Cloud_type
            _0____0__ = 0
            _1_okta_or_less_but_not_zero____1_or_10_or_less_but_not_zero__ = 1
            _2_oktas____2_or_10___3_or_10__ = 2
            _3_oktas____4_or_10__ = 3
            _4_oktas____5_or_10__ = 4
            _5_oktas____6_or_10__ = 5
            _6_oktas____7_or_10___8_or_10__ = 6
            _7_oktas_or_more_but_not_8_oktas____9_or_10_or_more_but_not_10_or_10__ = 7
            _8_oktas____10_or_10__ = 8
            Sky_obscured_by_fog_and_or_or_other_meteorological_phenomena = 9
            Sky_partially_obscured_by_fog_and_or_or_other_meteorological_phenomena = 10
            Scattered = 11
            Broken = 12
            Few = 13
            Cloud_cover_is_indiscernible_for_reasons_other_than_fog_or_other_meteorological_phenomena_or_observation_is_not_made = 15


        End Enum


        ''' <summary>
        ''' Codes are grouped in decades: 0 to 9 are the cloud genera, 10 to 19 describe CH clouds,
        ''' 20 to 29 CM clouds and 30 to 39 CL clouds, with the first code of each level decade
        ''' meaning no clouds at that level.
        ''' </summary>
        Public Enum Cloud_top_description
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
            ''' 40, 41 and 42 name the CH, CM and CL levels as a whole, apart from the per-level
            ''' descriptions in 10 to 39.
            ''' </summary>
            CH = 40
            CM = 41
            CL = 42

            ''' <summary>
            ''' 59 to 62 cover clouds that cannot be seen, one general code and then one per level
            ''' in CH, CM, CL order. 43 to 58 have no member, and 63 is missing.
            ''' </summary>
            Cloud_not_visible_owing_to_darkness_fog_duststorm_sandstorm_or_other_analogous_phenomena = 59
            CH_clouds_Invisible_owing_to_darkness_fog_blowing_dust_or_sand_or_other_similar_phenomena_or_because_of_a_continuous_layer_of_lower_clouds = 60
            CM_clouds_Invisible_owing_to_darkness_fog_blowing_dust_or_sand_or_other_similar_phenomena_or_because_of_continuous_layer_of_lower_clouds = 61
            CL_clouds_invisible_owing_to_darkness_fog_blowing_dust_or_sand_or_other_similar_phenomena = 62
            Missing_value = 63


        End Enum

#End Region

        ''' <summary>
        ''' Stores one element value after normalising it. index picks the entry and append is
        ''' handed on only for replicated members, the ones whose names end in an underscore. Every
        ''' other member writes slot 1 and ignores both arguments, so their defaults of 1 and True
        ''' matter only for the replicated cases.
        ''' </summary>
        Public Sub SetParameter(parameter As Parameters, ByVal value As Object, Optional ByVal index As Integer = 1, Optional ByVal append As Boolean = True)
            ' Clears the value when it is Nothing, blank or whitespace, or when its leading number
            ' equals one of the five sentinels. OrElse stops at the first true test, so CStr and
            ' Val never run on Nothing. Val reads only a leading number, so text such as "BKN"
            ' gives 0 and passes through unchanged, while "99999" or -9999 becomes Nothing and is
            ' stored as such.
            If value Is Nothing OrElse CStr(value).Trim = "" OrElse Val(value) = 99999 OrElse Val(value) = 999999 OrElse Val(value) = -9999 OrElse Val(value) = -99999 OrElse Val(value) = -999999 Then value = Nothing
            ' Only strings are converted here. Numeric inputs keep their type, and a value cleared
            ' on the line above is no longer a String, so it skips this block.
            If TypeOf value Is String Then
                ' With underscores and trailing i's removed, the last six characters of the member
                ' name are the element descriptor in F XX YYY form. For example,
                ' Significant_present_weather_307056_307053_307014_020019_ gives "020019".
                Dim parameter_Name_ As String = [Enum].GetName(GetType(Parameters), parameter).Replace("_", "").TrimEnd("i"c).Substring([Enum].GetName(GetType(Parameters), parameter).Replace("_", "").TrimEnd("i"c).Length - 6)

                ' Finds the TBL_B2 row whose first three columns equal the descriptor's F, XX and
                ' YYY parts numerically, and takes its fifth column. For "008039" the match needs
                ' x(0)=0, x(1)=8 and x(2)=39; Val makes "08" and "8" compare equal. First throws
                ' InvalidOperationException when no row matches, so a descriptor missing from the
                ' table stops the call before anything is stored.
                Dim unit = TBL_B2.First(Function(x) Val(x(0)) = Val(parameter_Name_(0)) AndAlso Val(x(1)) = Val(parameter_Name_.Substring(1, 2)) AndAlso Val(x(2)) = Val(parameter_Name_.Substring(3, 3)))(4)
                ' For elements whose unit is not a CCITT character unit, the text becomes a
                ' number. Input with no digit at all becomes Nothing; otherwise Val of the trimmed
                ' text is kept, so " 12KT" becomes 12. Elements with a CCITT unit keep the string
                ' exactly as passed. IIf evaluates both branches, but only the chosen one is
                ' assigned.
                If Not unit.Contains("CCITT") Then value = IIf(CStr(value).Any(Function(c) Char.IsNumber(c)), Val(CStr(value).Trim), Nothing)
            End If

            ' Routes the normalised value to the field named like the enumeration member. There is
            ' no Case Else, so a Parameters member not listed below stores nothing and raises no
            ' error.
            Select Case parameter


                ' Header elements from here down to the temperature block each hold a single
                ' value, so they write slot 1 whatever index the caller gives.
                Case Parameters.ICAO_location_identifier_307056_307052_001063
                    ICAO_location_identifier_307056_307052_001063.Value(1) = value

                Case Parameters.Time_significance____0___Issue_time_of_forecast___307056_307052_008039i
                    Time_significance____0___Issue_time_of_forecast___307056_307052_008039i.Value(1) = value

                Case Parameters.Year_307056_307052_301011i_004001
                    Year_307056_307052_301011i_004001.Value(1) = value

                Case Parameters.Month_307056_307052_301011i_004002
                    Month_307056_307052_301011i_004002.Value(1) = value

                Case Parameters.Day_307056_307052_301011i_004003
                    Day_307056_307052_301011i_004003.Value(1) = value

                Case Parameters.Hour_307056_307052_301012i_004004
                    Hour_307056_307052_301012i_004004.Value(1) = value

                Case Parameters.Minute_307056_307052_301012i_004005
                    Minute_307056_307052_301012i_004005.Value(1) = value

                Case Parameters.Aviation_product_status_307056_307052_008079
                    Aviation_product_status_307056_307052_008079.Value(1) = value

                Case Parameters.Time_significance____1___Time_of_commencement_of_period_of_the_forecast___307056_307052_008039ii
                    Time_significance____1___Time_of_commencement_of_period_of_the_forecast___307056_307052_008039ii.Value(1) = value

                Case Parameters.Year_307056_307052_301011ii_004001
                    Year_307056_307052_301011ii_004001.Value(1) = value

                Case Parameters.Month_307056_307052_301011ii_004002
                    Month_307056_307052_301011ii_004002.Value(1) = value

                Case Parameters.Day_307056_307052_301011ii_004003
                    Day_307056_307052_301011ii_004003.Value(1) = value

                Case Parameters.Hour_307056_307052_301012ii_004004
                    Hour_307056_307052_301012ii_004004.Value(1) = value

                Case Parameters.Minute_307056_307052_301012ii_004005
                    Minute_307056_307052_301012ii_004005.Value(1) = value

                Case Parameters.Time_significance____2___Time_of_ending_of_period_of_the_forecast___307056_307052_008039iii
                    Time_significance____2___Time_of_ending_of_period_of_the_forecast___307056_307052_008039iii.Value(1) = value

                Case Parameters.Year_307056_307052_301011iii_004001
                    Year_307056_307052_301011iii_004001.Value(1) = value

                Case Parameters.Month_307056_307052_301011iii_004002
                    Month_307056_307052_301011iii_004002.Value(1) = value

                Case Parameters.Day_307056_307052_301011iii_004003
                    Day_307056_307052_301011iii_004003.Value(1) = value

                Case Parameters.Hour_307056_307052_301012iii_004004
                    Hour_307056_307052_301012iii_004004.Value(1) = value

                Case Parameters.Minute_307056_307052_301012iii_004005
                    Minute_307056_307052_301012iii_004005.Value(1) = value

                Case Parameters.Latitude___coarse_accuracy___307056_307052_301023_005002
                    Latitude___coarse_accuracy___307056_307052_301023_005002.Value(1) = value

                Case Parameters.Longitude___coarse_accuracy___307056_307052_301023_006002
                    Longitude___coarse_accuracy___307056_307052_301023_006002.Value(1) = value

                Case Parameters.Height_of_station_ground_above_mean_sea_level_307056_307052_007030
                    Height_of_station_ground_above_mean_sea_level_307056_307052_007030.Value(1) = value

                Case Parameters.Height_of_barometer_above_mean_sea_level_307056_307052_007031
                    Height_of_barometer_above_mean_sea_level_307056_307052_007031.Value(1) = value

                ' Sensor height and wind qualifier members store whatever arrives, like every
                ' other element. A blank or sentinel input reaches them as Nothing.
                Case Parameters.Height_of_sensor_above_local_ground____10m___if_the_actual_value_is_not_available___307056_307053_007032i
                    Height_of_sensor_above_local_ground____10m___if_the_actual_value_is_not_available___307056_307053_007032i.Value(1) = value

                Case Parameters.Wind_direction_307056_307053_011001
                    Wind_direction_307056_307053_011001.Value(1) = value

                Case Parameters.Qualifier_for_wind_speed_or_wind_gusts_307056_307053_008054i
                    Qualifier_for_wind_speed_or_wind_gusts_307056_307053_008054i.Value(1) = value

                ' The three wind speed members for km/h, knots and m/s are separate fields.
                ' Nothing here converts between them or clears the other two, so each holds only
                ' what was passed for it.
                Case Parameters.Wind_speed___km_or_h_____see_Note_5___307056_307053_011083
                    Wind_speed___km_or_h_____see_Note_5___307056_307053_011083.Value(1) = value

                Case Parameters.Wind_speed___knots_____see_Note_5___307056_307053_011084
                    Wind_speed___knots_____see_Note_5___307056_307053_011084.Value(1) = value

                Case Parameters.Wind_speed___m_or_s_____see_Note_5___307056_307053_011002
                    Wind_speed___m_or_s_____see_Note_5___307056_307053_011002.Value(1) = value

                Case Parameters.Qualifier_for_wind_speed_or_wind_gusts_307056_307053_008054ii
                    Qualifier_for_wind_speed_or_wind_gusts_307056_307053_008054ii.Value(1) = value

                Case Parameters.Maximum_wind_speed___gusts_____km_or_h_____see_Note_6___307056_307053_011085
                    Maximum_wind_speed___gusts_____km_or_h_____see_Note_6___307056_307053_011085.Value(1) = value

                Case Parameters.Maximum_wind_speed___gusts_____knots_____see_Note_6___307056_307053_011086
                    Maximum_wind_speed___gusts_____knots_____see_Note_6___307056_307053_011086.Value(1) = value

                Case Parameters.Maximum_wind_speed___gusts_____m_or_s_____see_Note_6___307056_307053_011041
                    Maximum_wind_speed___gusts_____m_or_s_____see_Note_6___307056_307053_011041.Value(1) = value

                ' This qualifier and the sensor height below go through the same normalisation.
                ' Passing a blank or a sentinel number is how they end up holding Nothing.
                Case Parameters.Qualifier_for_wind_speed_or_wind_gusts____missing___to_cancel_the_previous_value___307056_307053_008054iii
                    Qualifier_for_wind_speed_or_wind_gusts____missing___to_cancel_the_previous_value___307056_307053_008054iii.Value(1) = value

                Case Parameters.Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307056_307053_007032ii
                    Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307056_307053_007032ii.Value(1) = value

                Case Parameters.General_weather_indicator_307056_307053_020009
                    General_weather_indicator_307056_307053_020009.Value(1) = value

                Case Parameters.Prevailing_visibility_307056_307053_020060
                    Prevailing_visibility_307056_307053_020060.Value(1) = value

                ' This replication count is a scalar, while the weather codes it sits beside are
                ' indexed. Nothing here updates the count when entries are added, so the count and
                ' the entries are set by separate calls.
                Case Parameters.Number_of_replication___up_to_3___307056_307053_307014_031001
                    Number_of_replication___up_to_3___307056_307053_307014_031001.Value(1) = value

                ' The first replicated element of the main forecast. index and append go to the
                ' field's indexed Value, so several present-weather codes can be held at once.
                Case Parameters.Significant_present_weather_307056_307053_307014_020019_
                    Significant_present_weather_307056_307053_307014_020019_.Value(index, append) = value

                Case Parameters.Number_of_replications_307056_307053_307047_031001
                    Number_of_replications_307056_307053_307047_031001.Value(1) = value

                ' Vertical significance, cloud amount, cloud type and the two base-height fields
                ' each keep their own indexed list. The method does not link them, so one cloud
                ' layer lines up across these fields only when the caller passes the same index to
                ' each.
                Case Parameters.Vertical_significance_307056_307053_307047_008002_
                    Vertical_significance_307056_307053_307047_008002_.Value(index, append) = value

                Case Parameters.Cloud_amount_307056_307053_307047_020011_
                    Cloud_amount_307056_307053_307047_020011_.Value(index, append) = value

                Case Parameters.Cloud_type_307056_307053_307047_020012_
                    Cloud_type_307056_307053_307047_020012_.Value(index, append) = value

                Case Parameters.Height_of_base_of_cloud___m___307056_307053_307047_020013_
                    Height_of_base_of_cloud___m___307056_307053_307047_020013_.Value(index, append) = value

                Case Parameters.Height_of_base_of_cloud___feet___307056_307053_307047_020092_
                    Height_of_base_of_cloud___feet___307056_307053_307047_020092_.Value(index, append) = value

                ' Vertical visibility in this block writes slot 1 and ignores index and append,
                ' unlike the cloud-layer fields just above it.
                Case Parameters.Vertical_visibility___m___307056_307053_307047_020002
                    Vertical_visibility___m___307056_307053_307047_020002.Value(1) = value

                Case Parameters.Vertical_visibility___feet___307056_307053_307047_020091
                    Vertical_visibility___feet___307056_307053_307047_020091.Value(1) = value

                ' The temperature block is all scalar. It holds one maximum group and one minimum
                ' group, each made of a time significance, day, hour, statistic code and
                ' temperature, in separate members told apart by the i and ii suffixes.
                Case Parameters.Height_of_sensor_above_local_ground____2m___if_the_actual_value_is_not_available___307056_307054_007032i
                    Height_of_sensor_above_local_ground____2m___if_the_actual_value_is_not_available___307056_307054_007032i.Value(1) = value

                Case Parameters.Time_significance____3___Forecast_time_of_maximum_temperature___307056_307054_008039i
                    Time_significance____3___Forecast_time_of_maximum_temperature___307056_307054_008039i.Value(1) = value

                Case Parameters.Day_307056_307054_004003i
                    Day_307056_307054_004003i.Value(1) = value

                Case Parameters.Hour_307056_307054_004004i
                    Hour_307056_307054_004004i.Value(1) = value

                ' The statistic code stored is whatever the caller supplies. The number 3 in the
                ' member name matches Difference_statistics.Minimum_value, but SetParameter does
                ' not check the value against it.
                Case Parameters.First_order_statistics____3___Minimum___307056_307054_008023i
                    First_order_statistics____3___Minimum___307056_307054_008023i.Value(1) = value

                Case Parameters.Temperature___Celsius___307056_307054_012023i
                    Temperature___Celsius___307056_307054_012023i.Value(1) = value

                Case Parameters.Time_significance____4___Forecast_time_of_minimum_temperature___307056_307054_008039ii
                    Time_significance____4___Forecast_time_of_minimum_temperature___307056_307054_008039ii.Value(1) = value

                Case Parameters.Day_307056_307054_004003ii
                    Day_307056_307054_004003ii.Value(1) = value

                Case Parameters.Hour_307056_307054_004004ii
                    Hour_307056_307054_004004ii.Value(1) = value

                Case Parameters.First_order_statistics____2___Maximum___307056_307054_008023ii
                    First_order_statistics____2___Maximum___307056_307054_008023ii.Value(1) = value

                Case Parameters.Temperature___Celsius___307056_307054_012023ii
                    Temperature___Celsius___307056_307054_012023ii.Value(1) = value

                ' These members in the temperature block store their value in slot 1 like the rest
                ' of the block, with the same normalisation.
                Case Parameters.First_order_statistics____missing___to_cancel_the_previous_value___307056_307054_008023iii
                    First_order_statistics____missing___to_cancel_the_previous_value___307056_307054_008023iii.Value(1) = value

                Case Parameters.Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307056_307054_007032ii
                    Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307056_307054_007032ii.Value(1) = value

                ' A single count for the forecast change groups. The groups below are indexed, and
                ' this value is not derived from how many entries they hold.
                Case Parameters.Replication_factor_307056_031001
                    Replication_factor_307056_031001.Value(1) = value

                ' Every member of the change-group block, from here to the end, forwards index and
                ' append. One change group is therefore the entries written at the same index
                ' across these fields, as long as callers use matching indexes.
                Case Parameters.Probability_of_following_event_307056_307055_033045_
                    Probability_of_following_event_307056_307055_033045_.Value(index, append) = value

                Case Parameters.Change_qualifier_for_an_aerodrome_forecast_307056_307055_008016_
                    Change_qualifier_for_an_aerodrome_forecast_307056_307055_008016_.Value(index, append) = value

                Case Parameters.Time_significance____5___Time_of_beginning_of_the_forecast_change___307056_307055_008039i_
                    Time_significance____5___Time_of_beginning_of_the_forecast_change___307056_307055_008039i_.Value(index, append) = value

                ' Day, hour and minute for the start and end of a change are separate indexed
                ' fields, so a change period is only whole when all of them are written with the
                ' same index.
                Case Parameters.Day_307056_307055_004003i_
                    Day_307056_307055_004003i_.Value(index, append) = value

                Case Parameters.Hour_307056_307055_301012i_004004_
                    Hour_307056_307055_301012i_004004_.Value(index, append) = value

                Case Parameters.Minute_307056_307055_301012i_004005_
                    Minute_307056_307055_301012i_004005_.Value(index, append) = value

                Case Parameters.Time_significance____6___Time_of_ending_of_the_forecast_change___307056_307055_008039ii_
                    Time_significance____6___Time_of_ending_of_the_forecast_change___307056_307055_008039ii_.Value(index, append) = value

                Case Parameters.Day_307056_307055_004003ii_
                    Day_307056_307055_004003ii_.Value(index, append) = value

                Case Parameters.Hour_307056_307055_301012ii_004004_
                    Hour_307056_307055_301012ii_004004_.Value(index, append) = value

                Case Parameters.Minute_307056_307055_301012ii_004005_
                    Minute_307056_307055_301012ii_004005_.Value(index, append) = value

                Case Parameters.Height_of_sensor_above_local_ground____10m___if_the_actual_value_is_not_available___307056_307055_307053_007032i_
                    Height_of_sensor_above_local_ground____10m___if_the_actual_value_is_not_available___307056_307055_307053_007032i_.Value(index, append) = value

                ' The wind members in the change block mirror the main forecast's wind members but
                ' are indexed, one entry per change group. Unit variants again stay independent of
                ' each other.
                Case Parameters.Wind_direction_307056_307055_307053_011001_
                    Wind_direction_307056_307055_307053_011001_.Value(index, append) = value

                Case Parameters.Qualifier_for_wind_speed_or_wind_gusts_307056_307055_307053_008054i_
                    Qualifier_for_wind_speed_or_wind_gusts_307056_307055_307053_008054i_.Value(index, append) = value

                Case Parameters.Wind_speed___km_or_h_____see_Note_5___307056_307055_307053_011083_
                    Wind_speed___km_or_h_____see_Note_5___307056_307055_307053_011083_.Value(index, append) = value

                Case Parameters.Wind_speed___knots_____see_Note_5___307056_307055_307053_011084_
                    Wind_speed___knots_____see_Note_5___307056_307055_307053_011084_.Value(index, append) = value

                Case Parameters.Wind_speed___m_or_s_____see_Note_5___307056_307055_307053_011002_
                    Wind_speed___m_or_s_____see_Note_5___307056_307055_307053_011002_.Value(index, append) = value

                Case Parameters.Qualifier_for_wind_speed_or_wind_gusts_307056_307055_307053_008054ii_
                    Qualifier_for_wind_speed_or_wind_gusts_307056_307055_307053_008054ii_.Value(index, append) = value

                Case Parameters.Maximum_wind_speed___gusts_____km_or_h_____see_Note_6___307056_307055_307053_011085_
                    Maximum_wind_speed___gusts_____km_or_h_____see_Note_6___307056_307055_307053_011085_.Value(index, append) = value

                Case Parameters.Maximum_wind_speed___gusts_____knots_____see_Note_6___307056_307055_307053_011086_
                    Maximum_wind_speed___gusts_____knots_____see_Note_6___307056_307055_307053_011086_.Value(index, append) = value

                Case Parameters.Maximum_wind_speed___gusts_____m_or_s_____see_Note_6___307056_307055_307053_011041_
                    Maximum_wind_speed___gusts_____m_or_s_____see_Note_6___307056_307055_307053_011041_.Value(index, append) = value

                Case Parameters.Qualifier_for_wind_speed_or_wind_gusts____missing___to_cancel_the_previous_value___307056_307055_307053_008054iii_
                    Qualifier_for_wind_speed_or_wind_gusts____missing___to_cancel_the_previous_value___307056_307055_307053_008054iii_.Value(index, append) = value

                Case Parameters.Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307056_307055_307053_007032ii_
                    Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307056_307055_307053_007032ii_.Value(index, append) = value

                Case Parameters.General_weather_indicator_307056_307055_307053_020009_
                    General_weather_indicator_307056_307055_307053_020009_.Value(index, append) = value

                Case Parameters.Prevailing_visibility_307056_307055_307053_020060_
                    Prevailing_visibility_307056_307055_307053_020060_.Value(index, append) = value

                ' Unlike the scalar counts in the main forecast, the replication counts inside
                ' change groups are indexed, so each group carries its own count of weather codes
                ' and cloud layers.
                Case Parameters.Number_of_replication___up_to_3___307056_307055_307053_307014_031001_
                    Number_of_replication___up_to_3___307056_307055_307053_307014_031001_.Value(index, append) = value

                Case Parameters.Significant_present_weather_307056_307055_307053_307014_020019_
                    Significant_present_weather_307056_307055_307053_307014_020019_.Value(index, append) = value

                Case Parameters.Number_of_replications_307056_307055_307053_307047_031001_
                    Number_of_replications_307056_307055_307053_307047_031001_.Value(index, append) = value

                Case Parameters.Vertical_significance_307056_307055_307053_307047_008002_
                    Vertical_significance_307056_307055_307053_307047_008002_.Value(index, append) = value

                ' Cloud amount and cloud type in change groups hold numbers here, because text
                ' input for them is turned into a number above unless their TBL_B2 unit is a CCITT
                ' character unit.
                Case Parameters.Cloud_amount_307056_307055_307053_307047_020011_
                    Cloud_amount_307056_307055_307053_307047_020011_.Value(index, append) = value

                Case Parameters.Cloud_type_307056_307055_307053_307047_020012_
                    Cloud_type_307056_307055_307053_307047_020012_.Value(index, append) = value

                Case Parameters.Height_of_base_of_cloud___m___307056_307055_307053_307047_020013_
                    Height_of_base_of_cloud___m___307056_307055_307053_307047_020013_.Value(index, append) = value

                Case Parameters.Height_of_base_of_cloud___feet___307056_307055_307053_307047_020092_
                    Height_of_base_of_cloud___feet___307056_307055_307053_307047_020092_.Value(index, append) = value

                ' Vertical visibility in change groups is indexed, whereas its main-forecast
                ' counterpart writes only slot 1.
                Case Parameters.Vertical_visibility___m___307056_307055_307053_307047_020002_
                    Vertical_visibility___m___307056_307055_307053_307047_020002_.Value(index, append) = value

                Case Parameters.Vertical_visibility___feet___307056_307055_307053_307047_020091_
                    Vertical_visibility___feet___307056_307055_307053_307047_020091_.Value(index, append) = value


            End Select

        End Sub

    End Class

End Module
