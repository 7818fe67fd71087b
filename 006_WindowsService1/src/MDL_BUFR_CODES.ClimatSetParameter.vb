' Stores one incoming value in the class member whose name matches a Parameters enum member, and
' declares four small code-table enums. SetParameter first turns blank input and sentinel numbers
' into Nothing. For string input only, it looks up the element's unit in TBL_B2 using the
' six-digit descriptor at the end of the enum name, then converts the text to a Double unless that
' unit marks a character element. A Select Case then writes the cleaned value to the member of the
' same name: slot 1 for most members, or the caller's index and append flag for members whose
' names end in an underscore. TBL_B2 and every target member must be populated before the first
' call, since each lookup and write uses them directly.
Imports System.IO


Partial Public Module MDL_BUFR_CODES

    Partial Public Class CLS_CLIMAT_BUFR

        ''' <summary>
        ''' Sets a value for a given parameter. The index is used if more that one parameter exists simultaneously.
        ''' </summary>
        ''' <param name="parameter">The parameter for which a value will be added.</param>
        ''' <param name="value">The value for the parameter.</param>
        ''' <param name="index">The number of times the parameter is repeated before.</param>
        ''' <remarks>Since some of the parameters are listed multiple times and in different subsets it becomes hard to track them. A better way especially
        ''' for code, data redundancy and maintenance would be to flatten the subsets, that is to say to create a list of all parameters as they are found in the .dat file.
        ''' That would also give the list an index from 1 to 226.
        ''' IMPORTANT: if the orders of parameters in the .dat file connected to a specific BUFR type changes then the indexes must be updated accordingly!
        ''' </remarks>
        Public Sub SetParameter(ByVal parameter As Parameters, ByVal value As Object, Optional ByVal index As Integer = 1, Optional append As Boolean = True)
            'too easy to be missing
            If value Is Nothing OrElse CStr(value).Trim = "" OrElse Val(value) = 99999 OrElse Val(value) = 999999 OrElse Val(value) = -9999 OrElse Val(value) = -99999 OrElse Val(value) = -999999 Then
                ' Setting Nothing here also skips the string clean-up below, because TypeOf
                ' Nothing Is String is False, so a missing value reaches its member slot as
                ' Nothing. The Is Nothing test must come first: OrElse stops there, so CStr and
                ' Trim never run on Nothing. Val reads only a leading number, so "99999" and
                ' "99999 hPa" both count as missing, while a text such as "abc" gives Val 0 and is
                ' kept. A value that CStr cannot convert raises InvalidCastException before any
                ' member is touched.
                value = Nothing
            End If
            'If the value is a string this is because there is no element which allows only characters. So we should clean it up a little.
            If TypeOf value Is String Then
                ' The descriptor is the last six characters of the enum member name after
                ' underscores and any trailing roman-numeral suffix are removed, e.g. Year_307073_307071_301090_301011_004001 becomes
                ' Year307073307071301090301011004001, and its last six characters are 004001. This
                ' runs only for string values, so non-string input never needs a table entry.
                Dim ___currentDescriptor As String = [Enum].GetName(GetType(Parameters), parameter).Replace("_", "").TrimEnd("i"c).Substring([Enum].GetName(GetType(Parameters), parameter).Replace("_", "").TrimEnd("i"c).Length - 6)
                ' The descriptor is split as one, two and three characters, and each part is
                ' compared with the first three columns of a TBL_B2 row. Val is used on both
                ' sides, so leading zeros do not matter: for 012101 a row must hold 0, 12 and 101.
                ' Column 4 of the first matching row is taken as the unit text. First throws
                ' InvalidOperationException when no row matches, so a string value for a parameter
                ' whose descriptor is absent from TBL_B2 aborts the call before anything is
                ' stored.
                Dim ___currentUnit As String = TBL_B2.First(Function(row As IEnumerable(Of String)) Val(row(0)) = Val(___currentDescriptor(0)) AndAlso Val(row(1)) = Val(___currentDescriptor.Substring(1, 2)) AndAlso Val(row(2)) = Val(___currentDescriptor.Substring(3, 3)))(4)
                ' Only a unit containing CCITT leaves the string exactly as passed in, with no
                ' trimming, because the earlier Trim applied only to the missing-value test. Any
                ' other unit sends the text to numeric conversion.
                If Not ___currentUnit.Contains("CCITT") Then
                    ' The result is a Double or Nothing, never a string. Val reads from the start
                    ' of the trimmed text: " 12.5 C" gives 12.5 and "-3" gives -3, while "n/a"
                    ' holds no digit and becomes Nothing. "x5" does hold a digit, but Val stops at
                    ' the x, so it becomes 0 rather than Nothing. IIf evaluates both branches
                    ' before choosing, which does no harm here because Val does not throw on text.
                    value = IIf(CStr(value).Any(Function(a) Char.IsNumber(a)), Val(CStr(value).Trim), Nothing)
                End If
            End If
            ' Each Case writes to the member named exactly like its enum member. For most members
            ' only slot 1 is written, and index and append are ignored. Only the Cases whose names
            ' end in an underscore pass index and append through. An enum value with no Case here
            ' falls past End Select, and the value is dropped without any error.
            Select Case parameter
                ' The Cases from here through the 007032iiiiii member all carry 307071 after
                ' 307073 in their names. Those that follow carry 307072 instead, so matching names
                ' in the two groups are still separate members.
                Case Parameters.WMO_block_number_307073_307071_301090_301004_001001
                    WMO_block_number_307073_307071_301090_301004_001001.Value(1) = value
                Case Parameters.WMO_station_number_307073_307071_301090_301004_001002
                    WMO_station_number_307073_307071_301090_301004_001002.Value(1) = value
                Case Parameters.Station_or_site_name_307073_307071_301090_301004_001015
                    Station_or_site_name_307073_307071_301090_301004_001015.Value(1) = value
                Case Parameters.Type_of_station_307073_307071_301090_301004_002001
                    Type_of_station_307073_307071_301090_301004_002001.Value(1) = value
                Case Parameters.Year_307073_307071_301090_301011_004001
                    Year_307073_307071_301090_301011_004001.Value(1) = value
                Case Parameters.Month_307073_307071_301090_301011_004002
                    Month_307073_307071_301090_301011_004002.Value(1) = value
                Case Parameters.Day_307073_307071_301090_301011_004003
                    Day_307073_307071_301090_301011_004003.Value(1) = value
                Case Parameters.Hour_307073_307071_301090_301012_004004
                    Hour_307073_307071_301090_301012_004004.Value(1) = value
                Case Parameters.Minute_307073_307071_301090_301012_004005
                    Minute_307073_307071_301090_301012_004005.Value(1) = value
                ' The runs of underscores in names like this one do not affect the unit lookup,
                ' because every underscore is removed before the last six characters are taken.
                ' That leaves 005001 here.
                Case Parameters.Latitude___high_accuracy___307073_307071_301090_301021_005001
                    Latitude___high_accuracy___307073_307071_301090_301021_005001.Value(1) = value
                Case Parameters.Longitude___high_accuracy___307073_307071_301090_301021_006001
                    Longitude___high_accuracy___307073_307071_301090_301021_006001.Value(1) = value
                ' Descriptors that follow 301090 directly, such as 007030 and 007031, still end
                ' the name, so the same six-character rule finds them.
                Case Parameters.Height_of_station_ground_above_mean_sea_level_307073_307071_301090_007030
                    Height_of_station_ground_above_mean_sea_level_307073_307071_301090_007030.Value(1) = value
                Case Parameters.Height_of_barometer_above_mean_sea_level_307073_307071_301090_007031
                    Height_of_barometer_above_mean_sea_level_307073_307071_301090_007031.Value(1) = value
                ' Short_time_displacement appears once in each group, here under 307071 and again
                ' under 307072. Writing one does not change the other.
                Case Parameters.Short_time_displacement______UTC___LST_____see_Note_1___307073_307071_004074
                    Short_time_displacement______UTC___LST_____see_Note_1___307073_307071_004074.Value(1) = value
                ' The trailing i letters only tell apart members that share descriptor 004023. The
                ' lookup trims them, so both members read the same TBL_B2 row when given a string.
                Case Parameters.Time_period______number_of_days_in_the_month___307073_307071_004023i
                    Time_period______number_of_days_in_the_month___307073_307071_004023i.Value(1) = value
                Case Parameters.First_order_statistics______4_mean_value___307073_307071_008023i
                    First_order_statistics______4_mean_value___307073_307071_008023i.Value(1) = value
                Case Parameters.Pressure_307073_307071_010004
                    Pressure_307073_307071_010004.Value(1) = value
                Case Parameters.Pressure_reduced_to_mean_sea_level_307073_307071_010051
                    Pressure_reduced_to_mean_sea_level_307073_307071_010051.Value(1) = value
                Case Parameters.Pressure___standard_level_____for_lowland_stations____missing_value___307073_307071_007004
                    Pressure___standard_level_____for_lowland_stations____missing_value___307073_307071_007004.Value(1) = value
                Case Parameters.Geopotential_height_of_the_standard_level___for_lowland_stations____missing_value___307073_307071_010009
                    Geopotential_height_of_the_standard_level___for_lowland_stations____missing_value___307073_307071_010009.Value(1) = value
                Case Parameters.Height_of_sensor_above_local_ground___see_Note_3___307073_307071_007032i
                    Height_of_sensor_above_local_ground___see_Note_3___307073_307071_007032i.Value(1) = value
                Case Parameters.Temperature_or_dry_bulb_temperature_307073_307071_012101i
                    Temperature_or_dry_bulb_temperature_307073_307071_012101i.Value(1) = value
                Case Parameters.Indicator_to_specify_observing_method_for_extreme_temperatures_307073_307071_002051
                    Indicator_to_specify_observing_method_for_extreme_temperatures_307073_307071_002051.Value(1) = value
                Case Parameters.Principal_time_of_daily_reading_of_maximum_temperature_307073_307071_004051
                    Principal_time_of_daily_reading_of_maximum_temperature_307073_307071_004051.Value(1) = value
                Case Parameters.Maximum_temperature_at_height_specified_past_24_hours_307073_307071_012118
                    Maximum_temperature_at_height_specified_past_24_hours_307073_307071_012118.Value(1) = value
                Case Parameters.Principal_time_of_daily_reading_of_minimum_temperature_307073_307071_004052
                    Principal_time_of_daily_reading_of_minimum_temperature_307073_307071_004052.Value(1) = value
                Case Parameters.Minimum_temperature_at_height_specified_past_24_hours_307073_307071_012119
                    Minimum_temperature_at_height_specified_past_24_hours_307073_307071_012119.Value(1) = value
                Case Parameters.Vapour_pressure_307073_307071_013004
                    Vapour_pressure_307073_307071_013004.Value(1) = value
                ' First_order_statistics members 008023i, 008023ii and later ones share one
                ' descriptor and one unit row. Only this Case decides which member receives the
                ' value.
                Case Parameters.First_order_statistics______63_missing_value___307073_307071_008023ii
                    First_order_statistics______63_missing_value___307073_307071_008023ii.Value(1) = value
                Case Parameters.Standard_deviation_of_daily_mean_temperature_307073_307071_012151
                    Standard_deviation_of_daily_mean_temperature_307073_307071_012151.Value(1) = value
                Case Parameters.Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_307073_307071_007032ii
                    Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_307073_307071_007032ii.Value(1) = value
                Case Parameters.Qualifier_for_number_of_missing_values_in_calculation_of_statistic___1___pressure_____2___temperature_____4___vapour_pressure_____7___maximum_temperature_____8___minimum_temperature___307073_307071_008050i_
                    ' The caller chooses the slot here: with the defaults this writes Value(1,
                    ' True), and a second call with index 2 addresses another slot of the same
                    ' member. For the descriptor rule, the name's trailing i_ reduces to 008050i
                    ' after underscore removal and then to 008050 after the i is trimmed.
                    Qualifier_for_number_of_missing_values_in_calculation_of_statistic___1___pressure_____2___temperature_____4___vapour_pressure_____7___maximum_temperature_____8___minimum_temperature___307073_307071_008050i_.Value(index, append) = value
                Case Parameters.Total_number_of_missing_entities___days___307073_307071_008020i_
                    ' This count member takes index and append the same way as the qualifier
                    ' above, so a caller pairing entries passes the same index to both.
                    Total_number_of_missing_entities___days___307073_307071_008020i_.Value(index, append) = value
                Case Parameters.Total_sunshine_307073_307071_014032
                    ' There are two Total_sunshine members, with descriptors 014032 and 014033.
                    ' They are distinct slots with separate unit rows, so the descriptor in the
                    ' enum name decides where the value lands.
                    Total_sunshine_307073_307071_014032.Value(1) = value
                Case Parameters.Total_sunshine_307073_307071_014033
                    Total_sunshine_307073_307071_014033.Value(1) = value
                Case Parameters.Qualifier_for_number_of_missing_values_in_calculation_of_statistic___6___sunshine_duration___307073_307071_008050ii
                    ' From this sunshine qualifier on, the 008050 and 008020 members use slot 1
                    ' only, unlike their underscore-suffixed counterparts above.
                    Qualifier_for_number_of_missing_values_in_calculation_of_statistic___6___sunshine_duration___307073_307071_008050ii.Value(1) = value
                Case Parameters.Total_number_of_missing_entities___days___307073_307071_008020ii
                    Total_number_of_missing_entities___days___307073_307071_008020ii.Value(1) = value
                Case Parameters.Conditions_for_which_number_of_days_of_occurrence_follows_307073_307071_008052i_
                    ' The occurrence-condition member and its day count on the next Case are both
                    ' indexed, so several conditions can be filled by calling once per index.
                    Conditions_for_which_number_of_days_of_occurrence_follows_307073_307071_008052i_.Value(index, append) = value
                Case Parameters.Total_number___of_days___307073_307071_008022i_
                    Total_number___of_days___307073_307071_008022i_.Value(index, append) = value
                Case Parameters.Height_of_sensor_above_local_ground___see_Note_3___307073_307071_007032iii
                    Height_of_sensor_above_local_ground___see_Note_3___307073_307071_007032iii.Value(1) = value
                Case Parameters.Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053i
                    Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053i.Value(1) = value
                ' Day members 004003i through 004003iiiiiii are separate slots that differ only in
                ' the number of trailing i letters. The caller must pick the right suffix, since
                ' all of them resolve to the same TBL_B2 row.
                Case Parameters.Day_307073_307071_004003i
                    Day_307073_307071_004003i.Value(1) = value
                Case Parameters.Highest_daily_mean_temperature_307073_307071_012152
                    Highest_daily_mean_temperature_307073_307071_012152.Value(1) = value
                Case Parameters.Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053ii
                    Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053ii.Value(1) = value
                Case Parameters.Day_307073_307071_004003ii
                    Day_307073_307071_004003ii.Value(1) = value
                Case Parameters.Lowest_daily_mean_temperature_307073_307071_012153
                    Lowest_daily_mean_temperature_307073_307071_012153.Value(1) = value
                Case Parameters.Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053iii
                    Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053iii.Value(1) = value
                Case Parameters.Day_307073_307071_004003iii
                    Day_307073_307071_004003iii.Value(1) = value
                Case Parameters.First_order_statistics______2_maximum_value___307073_307071_008023iii
                    First_order_statistics______2_maximum_value___307073_307071_008023iii.Value(1) = value
                Case Parameters.Temperature_or_dry_bulb_temperature_307073_307071_012101ii
                    Temperature_or_dry_bulb_temperature_307073_307071_012101ii.Value(1) = value
                Case Parameters.Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053iiii
                    Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053iiii.Value(1) = value
                Case Parameters.Day_307073_307071_004003iiii
                    Day_307073_307071_004003iiii.Value(1) = value
                Case Parameters.First_order_statistics______3_minimum_value___307073_307071_008023iiii
                    First_order_statistics______3_minimum_value___307073_307071_008023iiii.Value(1) = value
                Case Parameters.Temperature_or_dry_bulb_temperature_307073_307071_012101iii
                    Temperature_or_dry_bulb_temperature_307073_307071_012101iii.Value(1) = value
                ' This is another 008023 member, separate from 008023ii above. The numbers 4, 2, 3
                ' and 63 in these names match the Difference_statistics codes declared below.
                Case Parameters.First_order_statistics______63_missing_value___307073_307071_008023iiiii
                    First_order_statistics______63_missing_value___307073_307071_008023iiiii.Value(1) = value
                Case Parameters.Height_of_sensor_above_local_ground___see_Note_3___307073_307071_007032iiii
                    Height_of_sensor_above_local_ground___see_Note_3___307073_307071_007032iiii.Value(1) = value
                Case Parameters.Type_of_instrumentation_for_wind_measurement_307073_307071_002002
                    Type_of_instrumentation_for_wind_measurement_307073_307071_002002.Value(1) = value
                Case Parameters.Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053iiiii
                    Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053iiiii.Value(1) = value
                Case Parameters.Day_307073_307071_004003iiiii
                    Day_307073_307071_004003iiiii.Value(1) = value
                Case Parameters.Maximum_instantaneous_wind_speed_307073_307071_011046
                    Maximum_instantaneous_wind_speed_307073_307071_011046.Value(1) = value
                ' Members named "set to missing" still store whatever arrives. Nothing is forced
                ' here, so the caller must pass Nothing or a sentinel such as 99999 for the value
                ' to become Nothing.
                Case Parameters.Day_of_occurrence_qualifier___set_to_missing____3_to_cancel_the_previous_value___307073_307071_008053iiiiii
                    Day_of_occurrence_qualifier___set_to_missing____3_to_cancel_the_previous_value___307073_307071_008053iiiiii.Value(1) = value
                Case Parameters.Day______1_____see_Note_2___307073_307071_004003iiiiii
                    Day______1_____see_Note_2___307073_307071_004003iiiiii.Value(1) = value
                Case Parameters.Hour______6_____see_Note_2___307073_307071_004004
                    Hour______6_____see_Note_2___307073_307071_004004.Value(1) = value
                Case Parameters.Time_period______number_of_days_in_the_month_____see_Note_2___307073_307071_004023ii
                    Time_period______number_of_days_in_the_month_____see_Note_2___307073_307071_004023ii.Value(1) = value
                Case Parameters.Height_of_sensor_above_local_ground___see_Note_3___307073_307071_007032iiiii
                    Height_of_sensor_above_local_ground___see_Note_3___307073_307071_007032iiiii.Value(1) = value
                Case Parameters.Total_accumulated_precipitation_307073_307071_013060
                    Total_accumulated_precipitation_307073_307071_013060.Value(1) = value
                Case Parameters.Frequency_group_precipitation_307073_307071_013051
                    Frequency_group_precipitation_307073_307071_013051.Value(1) = value
                Case Parameters.Number_of_days_with_precipitation_equal_to_or_more_than_1_mm_307073_307071_004053
                    Number_of_days_with_precipitation_equal_to_or_more_than_1_mm_307073_307071_004053.Value(1) = value
                Case Parameters.Qualifier_for_number_of_missing_values_in_calculation_of_statistic___5_307073_307071_008050iii
                    Qualifier_for_number_of_missing_values_in_calculation_of_statistic___5_307073_307071_008050iii.Value(1) = value
                Case Parameters.Total_number_of_missing_entities___days___307073_307071_008020iii
                    Total_number_of_missing_entities___days___307073_307071_008020iii.Value(1) = value
                Case Parameters.Conditions_for_which_number_of_days_of_occurrence_follows_307073_307071_008052ii_
                    ' This is a second indexed condition-and-count pair, and its members are
                    ' separate from the 008052i_ and 008022i_ members earlier. Index 1 here and
                    ' index 1 there address different slots.
                    Conditions_for_which_number_of_days_of_occurrence_follows_307073_307071_008052ii_.Value(index, append) = value
                Case Parameters.Total_number___of_days___307073_307071_008022ii_
                    Total_number___of_days___307073_307071_008022ii_.Value(index, append) = value
                Case Parameters.Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053iiiiiii
                    Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053iiiiiii.Value(1) = value
                Case Parameters.Day_307073_307071_004003iiiiiii
                    Day_307073_307071_004003iiiiiii.Value(1) = value
                Case Parameters.Highest_daily_amount_of_precipitation_307073_307071_013052
                    Highest_daily_amount_of_precipitation_307073_307071_013052.Value(1) = value
                Case Parameters.Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307073_307071_007032iiiiii
                    Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307073_307071_007032iiiiii.Value(1) = value
                ' The 307072 group starts here. Year appears as i/ii and again as iii/iiii, and
                ' Month, Day and Hour each appear twice, with every copy a separate member written
                ' at slot 1.
                Case Parameters.Year___of_beginning_of_the_reference_period___307073_307072_004001i
                    Year___of_beginning_of_the_reference_period___307073_307072_004001i.Value(1) = value
                Case Parameters.Year___of_ending_of_the_reference_period___307073_307072_004001ii
                    Year___of_ending_of_the_reference_period___307073_307072_004001ii.Value(1) = value
                Case Parameters.Month_307073_307072_004002i
                    Month_307073_307072_004002i.Value(1) = value
                Case Parameters.Day______1_____see_Note_1___307073_307072_004003i
                    Day______1_____see_Note_1___307073_307072_004003i.Value(1) = value
                Case Parameters.Hour______0_____see_Note_1___307073_307072_004004i
                    Hour______0_____see_Note_1___307073_307072_004004i.Value(1) = value
                Case Parameters.Short_time_displacement______UTC___LST_____see_Note_1___307073_307072_004074
                    Short_time_displacement______UTC___LST_____see_Note_1___307073_307072_004074.Value(1) = value
                Case Parameters.Time_period______1___307073_307072_004022i
                    Time_period______1___307073_307072_004022i.Value(1) = value
                Case Parameters.First_order_statistics______4_mean_value___307073_307072_008023i
                    First_order_statistics______4_mean_value___307073_307072_008023i.Value(1) = value
                Case Parameters.Pressure_307073_307072_010004
                    Pressure_307073_307072_010004.Value(1) = value
                Case Parameters.Pressure_reduced_to_Mean_Sea_Level_307073_307072_010051
                    Pressure_reduced_to_Mean_Sea_Level_307073_307072_010051.Value(1) = value
                Case Parameters.Pressure___standard_level___307073_307072_007004
                    Pressure___standard_level___307073_307072_007004.Value(1) = value
                Case Parameters.Geopotential_height_of_the_standard_level_307073_307072_010009
                    Geopotential_height_of_the_standard_level_307073_307072_010009.Value(1) = value
                Case Parameters.Height_of_sensor_above_local_ground___see_Note_3___307073_307072_007032i
                    Height_of_sensor_above_local_ground___see_Note_3___307073_307072_007032i.Value(1) = value
                ' This 307072 temperature has no i suffix, so its name ends directly in the
                ' descriptor 012101, unlike the 307071 copies.
                Case Parameters.Temperature_or_dry_bulb_temperature_307073_307072_012101
                    Temperature_or_dry_bulb_temperature_307073_307072_012101.Value(1) = value
                Case Parameters.Indicator_to_specify_observing_method_for_extreme_temperatures____2_307073_307072_002051
                    Indicator_to_specify_observing_method_for_extreme_temperatures____2_307073_307072_002051.Value(1) = value
                Case Parameters.Principal_time_of_daily_reading_of_maximum_temperature_307073_307072_004051
                    Principal_time_of_daily_reading_of_maximum_temperature_307073_307072_004051.Value(1) = value
                Case Parameters.Maximum_temperature_at_height_specified_past_24_hours_307073_307072_012118
                    Maximum_temperature_at_height_specified_past_24_hours_307073_307072_012118.Value(1) = value
                Case Parameters.Principal_time_of_daily_reading_of_minimum_temperature_307073_307072_004052
                    Principal_time_of_daily_reading_of_minimum_temperature_307073_307072_004052.Value(1) = value
                Case Parameters.Minimum_temperature_at_height_specified_past_24_hours_307073_307072_012119
                    Minimum_temperature_at_height_specified_past_24_hours_307073_307072_012119.Value(1) = value
                Case Parameters.Vapour_pressure_307073_307072_013004
                    Vapour_pressure_307073_307072_013004.Value(1) = value
                Case Parameters.Standard_deviation_of_daily_mean_temperature_307073_307072_012151
                    Standard_deviation_of_daily_mean_temperature_307073_307072_012151.Value(1) = value
                Case Parameters.Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307073_307072_007032ii
                    Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307073_307072_007032ii.Value(1) = value
                Case Parameters.Total_sunshine_307073_307072_014032
                    Total_sunshine_307073_307072_014032.Value(1) = value
                Case Parameters.First_order_statistics______63_missing_value___307073_307072_008023ii
                    First_order_statistics______63_missing_value___307073_307072_008023ii.Value(1) = value
                Case Parameters.Year___of_beginning_of_the_reference_period___307073_307072_004001iii
                    Year___of_beginning_of_the_reference_period___307073_307072_004001iii.Value(1) = value
                Case Parameters.Year___of_ending_of_the_reference_period___307073_307072_004001iiii
                    Year___of_ending_of_the_reference_period___307073_307072_004001iiii.Value(1) = value
                Case Parameters.Month_307073_307072_004002ii
                    Month_307073_307072_004002ii.Value(1) = value
                Case Parameters.Day______1_____see_Note_2___307073_307072_004003ii
                    Day______1_____see_Note_2___307073_307072_004003ii.Value(1) = value
                Case Parameters.Hour______6_____see_Note_2___307073_307072_004004ii
                    Hour______6_____see_Note_2___307073_307072_004004ii.Value(1) = value
                Case Parameters.Time_period______1___307073_307072_004022ii
                    Time_period______1___307073_307072_004022ii.Value(1) = value
                Case Parameters.Height_of_sensor_above_local_ground___see_Note_3___307073_307072_007032iii
                    Height_of_sensor_above_local_ground___see_Note_3___307073_307072_007032iii.Value(1) = value
                Case Parameters.First_order_statistics______4_mean_value___307073_307072_008023iii
                    First_order_statistics______4_mean_value___307073_307072_008023iii.Value(1) = value
                ' Precipitation in the 307072 group has only the total and the day count. There
                ' are no indexed condition members for it as in the 307071 group.
                Case Parameters.Total_accumulated_precipitation_307073_307072_013060
                    Total_accumulated_precipitation_307073_307072_013060.Value(1) = value
                Case Parameters.Number_of_days_with_precipitation_equal_to_or_more_than_1_mm_307073_307072_004053
                    Number_of_days_with_precipitation_equal_to_or_more_than_1_mm_307073_307072_004053.Value(1) = value
                Case Parameters.First_order_statistics______63_missing_value___307073_307072_008023iiii
                    First_order_statistics______63_missing_value___307073_307072_008023iiii.Value(1) = value
                Case Parameters.Qualifier_for_number_of_missing_values_in_calculation_of_statistic___1___pressure_____2___temperature_____3___extreme_temperatures_____see_Note_4_____4___vapour_pressure_____5___precipitation_____6___sunshine_duration_____7___maximum_temperature_____see_Note_4___307073_307072_008050_
                    ' This qualifier and the years count on the next Case are the only indexed
                    ' members in the 307072 group. The qualifier names codes 1 to 7 inside a
                    ' single member, so different qualifiers go into different index slots of it
                    ' rather than into separate Cases. A trailing underscore with no i reduces
                    ' directly to 008050.
                    Qualifier_for_number_of_missing_values_in_calculation_of_statistic___1___pressure_____2___temperature_____3___extreme_temperatures_____see_Note_4_____4___vapour_pressure_____5___precipitation_____6___sunshine_duration_____7___maximum_temperature_____see_Note_4___307073_307072_008050_.Value(index, append) = value
                Case Parameters.Total_number_of_missing_entities___years_____see_Note_4___307073_307072_008020_
                    ' This member uses the same index and append handling as the qualifier above,
                    ' so paired entries should share an index.
                    Total_number_of_missing_entities___years_____see_Note_4___307073_307072_008020_.Value(index, append) = value
            End Select
        End Sub

#Region "enums"

        ''' <summary>
        ''' Codes 0 to 6 rank a value against a 30-year period, and 15 marks a missing value; 15 is
        ''' the largest number that four bits can hold. SetParameter never refers to this enum, so
        ''' stored values are not checked against it.
        ''' </summary>
        Public Enum Character_and_intensity_of_precipitation
            Smaller_than_any_value_in_the_30_year_period = 0
            In_the_first_quintile = 1
            In_the_second_quintile = 2
            In_the_third_quintile = 3
            In_the_fourth_quintile = 4
            In_the_fifth_quintile = 5
            Greater_than_any_value_in_the_30_year_period = 6
            Missing_value = 15
        End Enum

        ''' <summary>
        ''' Codes 0 to 24 name conditions and 31 marks a missing value, the largest number five bits
        ''' can hold. Codes 25 to 30 have no member, so casting one of those integers gives an
        ''' unnamed enum value rather than an error.
        ''' </summary>
        Public Enum Day_of_occurrence_qualifier
            Mean_wind_speed_over_a_10_minute_period_observed_or_recorded_equal_to_or_more_than_10_m_or_s_or_20_knots = 0
            Mean_wind_speed_over_a_10_minute_period_observed_or_recorded_equal_to_or_more_than_20_m_or_s_or_40_knots = 1
            Mean_wind_speed_over_a_10_minute_period_observed_or_recorded_equal_to_or_more_than_30_m_or_s_or_60_knots = 2
            Maximum_temperature_less_than_27315_K = 3
            Maximum_temperature_equal_to_or_more_than_29815_K = 4
            Maximum_temperature_equal_to_or_more_than_30315_K = 5
            Maximum_temperature_equal_to_or_more_than_30815_K = 6
            Maximum_temperature_equal_to_or_more_than_31315_K = 7
            Minimum_temperature_less_than_27315_K = 8
            Maximum_temperature_equal_to_or_more_than_27315_K = 9
            Precipitation_equal_to_or_more_than_10_kgm_2 = 10
            Precipitation_equal_to_or_more_than_50_kgm_2 = 11
            Precipitation_equal_to_or_more_than_100_kgm_2 = 12
            Precipitation_equal_to_or_more_than_500_kgm_2 = 13
            Precipitation_equal_to_or_more_than_1000_kgm_2 = 14
            Precipitation_equal_to_or_more_than_1500_kgm_2 = 15
            Snow_depth_more_than_000_m = 16
            Snow_depth_more_than_001_m = 17
            Snow_depth_more_than_010_m = 18
            Snow_depth_more_than_050_m = 19
            Horizontal_visibility_less_than_50_m = 20
            Horizontal_visibility_less_than_100_m = 21
            Horizontal_visibility_less_than_1000_m = 22
            Hail = 23
            Thunderstorm = 24
            Missing_value = 31
        End Enum

        ''' <summary>
        ''' The codes run from 2 to 13 with no 8, then jump to 32 and 63; 63 is the largest number
        ''' six bits can hold. Enum.IsDefined returns False for any value in the gaps.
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
        ''' Three named codes and 15 for a missing value, which is the same four-bit maximum as in
        ''' Character_and_intensity_of_precipitation.
        ''' </summary>
        Public Enum Geostationary_imager_satellite_channels_used
            Maximum_or_minimum_temperatures = 1
            Automated_instruments = 2
            Thermograph = 3
            Missing_value = 15
        End Enum

#End Region

    End Class
#Region "Functions"

#End Region

End Module
