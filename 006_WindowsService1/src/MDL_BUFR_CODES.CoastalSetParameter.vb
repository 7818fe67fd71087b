' Holds two code tables for the coastal SYNOP BUFR class and the SetParameter routine that stores
' one input value in the matching descriptor field. SetParameter first turns blank input and a
' fixed set of numeric markers into Nothing. For any other string, it looks up the descriptor's
' units in TBL_B2 and turns the string into a number unless the units mark it as text. It then
' dispatches on the Parameters member. Members whose names end in an underscore are written
' through the indexed Value(index, append) property; every other member gets a single Value
' assignment. The Parameters enum, the TBL_B2 rows and the descriptor fields must agree on names
' and descriptor codes for the lookup and the dispatch to line up.
Partial Public Module MDL_BUFR_CODES
#Region "SYNOP COASTAL"
    Partial Public Class CLS_SYNOP_COASTAL_BUFR
        ''' <summary>
        ''' Named code figures for the cause of ice accretion. Figures 5 and 6 have no member, so
        ''' casting those integers to this enum yields an unnamed value rather than an error.
        ''' </summary>
        Public Enum Cause_of_ice_accretion
            Ice_not_building_up = 0
            Ice_building_up_slowly = 1
            Ice_building_up_rapidly = 2
            Ice_melting_or_breaking_up_slowly = 3
            Ice_melting_or_breaking_up_rapidly = 4
            ''' <summary>
            ''' Missing_value sits apart from the ordinary figures 0 to 4, so code that loops over
            ''' the named members meets it as well as the real causes.
            ''' </summary>
            Missing_value = 7
        End Enum
        ''' <summary>
        ''' Named code figures for the amount and type of ice. The long names keep the table wording
        ''' with punctuation turned into underscores, and a name starting with a fraction gets a
        ''' leading underscore because a Visual Basic identifier cannot begin with a digit.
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
            ''' Figures 10 to 13 and 15 to 30 have no member, so 14 and 31 are the only named values
            ''' above 9.
            ''' </summary>
            Unable_to_report_because_of_darkness_lack_of_visibility_or_because_ship_is_more_than_05_nautical_mile_away_from_ice_edge____Sea_ice_concentration_is_not_uniform_in_the_observation______Ship_in_ice_or_within_05_nautical_mile_of_ice_edge__ = 14
            ''' <summary>
            ''' Missing_value is 31, unlike Cause_of_ice_accretion, where it is 7. Code that tests
            ''' for missing must therefore compare against the member of the enum in use, not
            ''' against a shared number.
            ''' </summary>
            Missing_value = 31
        End Enum


        ''' <summary>
        ''' Normalises one raw value and writes it to the field chosen by parameter. The index and
        ''' append arguments reach only the replicated members, whose names end in an underscore.
        ''' For scalar members they are ignored, so calling with index 3 on a scalar field still
        ''' overwrites its single value. Null and marker inputs end up stored as Nothing instead of
        ''' being skipped, so a later call with a missing value clears what an earlier call set.
        ''' </summary>
        Public Sub SetParameter(ByVal parameter As Parameters, ByVal value As Object, Optional ByVal index As Integer = 1, Optional ByVal append As Boolean = True)
            ' Missing markers are matched after Val, so the string "-9999.0" and the number 99999
            ' both become Nothing, while 99999.5 does not. A non-numeric string such as "N/A"
            ' gives Val 0, so it passes this test and is handled by the conversion below. OrElse
            ' short-circuits, so CStr and Val never see Nothing.
            If value Is Nothing OrElse CStr(value).Trim = "" OrElse
               Val(value) = 99999 OrElse Val(value) = 999999 OrElse Val(value) = -9999 OrElse
                Val(value) = -99999 OrElse Val(value) = -999999 Then
                ' Because value is now Nothing, the TypeOf test below is False. Missing input
                ' therefore never reaches the TBL_B2 lookup and cannot make it throw.
                value = Nothing
            End If
            ' Only strings are converted. Integer, Double or other non-string inputs go straight
            ' to the Select Case unchanged, so the marker test above is the only check they get.
            If TypeOf value Is String Then
                ' Takes the last six characters of the enum member name once underscores and any
                ' trailing "i" suffix letters are removed, which is the descriptor the field
                ' encodes. For example,
                ' Wind_speed_307079_302043_302042_011002 becomes "011002". Removing underscores
                ' also drops the trailing underscore carried by replicated members.
                Dim name = System.Enum.GetName(GetType(Parameters), parameter).Replace("_", "").TrimEnd("i"c).Substring(System.Enum.GetName(GetType(Parameters), parameter).Replace("_", "").TrimEnd("i"c).Length - 6)
                ' Matches the F, X and Y parts of the descriptor numerically against the first
                ' three columns of a TBL_B2 row, then takes the fifth column as the units. For
                ' example, "011002" gives Val("0") = 0, Val("11") = 11 and Val("002") = 2, so a
                ' row holding "0", "11" or "011", and "2" or "002" matches. First throws
                ' InvalidOperationException when no row matches, so every Parameters member that
                ' can receive a string needs a row in TBL_B2.
                Dim units = TBL_B2.First(Function(a) Val(a(0)) = Val(name(0)) AndAlso
                                               Val(a(1)) = Val(name.Substring(1, 2)) AndAlso
                                               Val(a(2)) = Val(name.Substring(3, 3))).ElementAtOrDefault(4)
                ' Units containing "CCITT" mark character-valued descriptors. Their text is kept
                ' as given, including spaces and digits, instead of being parsed as a number.
                If Not units.Contains("CCITT") Then
                    ' A string with at least one digit becomes the Double from Val of the trimmed
                    ' text. For example, " 23.4 hPa" gives 23.4 and "1,013" gives 1, because Val
                    ' stops at the comma. A string with no digit, such as "calm", becomes Nothing.
                    ' IIf evaluates both branches, so Val runs even when Nothing is chosen; this
                    ' has no side effect here.
                    value = IIf(CStr(value).Any(Function(a As Char) Char.IsNumber(a)), Val(CStr(value).Trim), Nothing)
                End If
            End If

            ' One Case per Parameters member, with no Case Else. A member not listed here is
            ' silently ignored, and its value is not stored anywhere.
            Select Case parameter

                ' Scalar cases assign the already normalised value as is, so the field receives
                ' Nothing, a Double from string input, a kept text string, or whatever non-string
                ' object the caller passed.
                Case Parameters.WMO_block_number_307079_301090_301004_001001
                    WMO_block_number_307079_301090_301004_001001.Value = value


                Case Parameters.WMO_station_number_307079_301090_301004_001002
                    WMO_station_number_307079_301090_301004_001002.Value = value


                Case Parameters.Station_or_site_name_307079_301090_301004_001015
                    Station_or_site_name_307079_301090_301004_001015.Value = value


                Case Parameters.Type_of_station_307079_301090_301004_002001
                    Type_of_station_307079_301090_301004_002001.Value = value


                Case Parameters.Year_307079_301090_301011_004001
                    Year_307079_301090_301011_004001.Value = value


                Case Parameters.Month_307079_301090_301011_004002
                    Month_307079_301090_301011_004002.Value = value


                Case Parameters.Day_307079_301090_301011_004003
                    Day_307079_301090_301011_004003.Value = value


                Case Parameters.Hour_307079_301090_301012_004004
                    Hour_307079_301090_301012_004004.Value = value


                Case Parameters.Minute_307079_301090_301012_004005
                    Minute_307079_301090_301012_004005.Value = value


                Case Parameters.Latitude___high_accuracy___307079_301090_301021_005001
                    Latitude___high_accuracy___307079_301090_301021_005001.Value = value


                Case Parameters.Longitude___high_accuracy___307079_301090_301021_006001
                    Longitude___high_accuracy___307079_301090_301021_006001.Value = value


                Case Parameters.Height_of_station_ground_above_mean_sea_level_307079_301090_007030
                    Height_of_station_ground_above_mean_sea_level_307079_301090_007030.Value = value


                Case Parameters.Height_of_barometer_above_mean_sea_level_307079_301090_007031
                    Height_of_barometer_above_mean_sea_level_307079_301090_007031.Value = value


                Case Parameters.Pressure___at_station_level___307079_302031_302001_010004
                    Pressure___at_station_level___307079_302031_302001_010004.Value = value


                Case Parameters.Pressure_reduced_to_mean_sea_level_307079_302031_302001_010051
                    Pressure_reduced_to_mean_sea_level_307079_302031_302001_010051.Value = value


                ' The leading underscore is needed only because the name begins with a digit.
                ' Because the descriptor extraction removes all underscores and keeps the last six
                ' characters, "010061" is still found for the lookup.
                Case Parameters._3_hour_pressure_change_307079_302031_302001_010061
                    _3_hour_pressure_change_307079_302031_302001_010061.Value = value


                Case Parameters.Characteristic_of_pressure_tendency_307079_302031_302001_010063
                    Characteristic_of_pressure_tendency_307079_302031_302001_010063.Value = value


                Case Parameters._24_hour_pressure_change_307079_302031_010062
                    _24_hour_pressure_change_307079_302031_010062.Value = value


                Case Parameters.Pressure___standard_level___307079_302031_007004
                    Pressure___standard_level___307079_302031_007004.Value = value


                Case Parameters.Geopotential_height_of_the_standard_level_307079_302031_010009
                    Geopotential_height_of_the_standard_level_307079_302031_010009.Value = value


                ' The triple underscores and long wording do not affect the lookup, which keeps
                ' only the trailing six characters. The same descriptor 007032 therefore resolves
                ' to one TBL_B2 row for each of the sensor-height members.
                Case Parameters.Height_of_sensor_above_local_ground___for_temperature_and_humidity_measurement___307079_302035_302032_007032
                    Height_of_sensor_above_local_ground___for_temperature_and_humidity_measurement___307079_302035_302032_007032.Value = value


                Case Parameters.Temperature_or_dry_bulb_temperature___scale_2___307079_302035_302032_012101
                    Temperature_or_dry_bulb_temperature___scale_2___307079_302035_302032_012101.Value = value


                Case Parameters.Dew_point_temperature___scale_2___307079_302035_302032_012103
                    Dew_point_temperature___scale_2___307079_302035_302032_012103.Value = value


                Case Parameters.Relative_humidity_307079_302035_302032_013003
                    Relative_humidity_307079_302035_302032_013003.Value = value


                Case Parameters.Height_of_sensor_above_local_ground___for_visibility_measurement___307079_302035_302033_007032
                    Height_of_sensor_above_local_ground___for_visibility_measurement___307079_302035_302033_007032.Value = value


                Case Parameters.Horizontal_visibility_307079_302035_302033_020001
                    Horizontal_visibility_307079_302035_302033_020001.Value = value


                Case Parameters.Height_of_sensor_above_local_ground___for_precipitation_measurement___307079_302035_302034_007032
                    Height_of_sensor_above_local_ground___for_precipitation_measurement___307079_302035_302034_007032.Value = value


                Case Parameters.Total_precipitation_past_24_hours_307079_302035_302034_013023
                    Total_precipitation_past_24_hours_307079_302035_302034_013023.Value = value


                ' A member meant to cancel an earlier height is filled by passing Nothing, a blank
                ' string or one of the markers, all of which arrive here as Nothing.
                Case Parameters.Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307079_302035_007032
                    Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307079_302035_007032.Value = value


                Case Parameters.Cloud_cover___total_in_percent___307079_302035_302004_020010
                    Cloud_cover___total_in_percent___307079_302035_302004_020010.Value = value


                Case Parameters.Vertical_significance_307079_302035_302004_008002
                    Vertical_significance_307079_302035_302004_008002.Value = value


                Case Parameters.Cloud_amount_307079_302035_302004_020011
                    Cloud_amount_307079_302035_302004_020011.Value = value


                Case Parameters.Height_of_base_of_cloud_307079_302035_302004_020013
                    Height_of_base_of_cloud_307079_302035_302004_020013.Value = value


                ' The i, ii and iii suffixes make three separate fields for one descriptor.
                ' TrimEnd("i"c) removes the suffix before the last six characters are taken, so
                ' all three look up units for 020012.
                Case Parameters.Cloud_type_307079_302035_302004_020012i
                    Cloud_type_307079_302035_302004_020012i.Value = value


                Case Parameters.Cloud_type_307079_302035_302004_020012ii
                    Cloud_type_307079_302035_302004_020012ii.Value = value


                Case Parameters.Cloud_type_307079_302035_302004_020012iii
                    Cloud_type_307079_302035_302004_020012iii.Value = value


                ' The replication factor is a plain scalar. It is set independently of the indexed
                ' Value calls for the group that follows, and nothing here checks that the count
                ' matches how many indexes were written.
                Case Parameters.Delayed_descriptor_replication_factor_307079_302035_031001
                    Delayed_descriptor_replication_factor_307079_302035_031001.Value = value


                ' The first replicated member. The value goes to slot index of the field's indexed
                ' Value property, with append passed through unchanged. The defaults are slot 1
                ' and append True when the caller omits them.
                Case Parameters.Vertical_significance_307079_302035_302005_008002_
                    Vertical_significance_307079_302035_302005_008002_.Value(index, append) = value


                Case Parameters.Cloud_amount_307079_302035_302005_020011_
                    Cloud_amount_307079_302035_302005_020011_.Value(index, append) = value


                Case Parameters.Cloud_type_307079_302035_302005_020012_
                    Cloud_type_307079_302035_302005_020012_.Value(index, append) = value


                Case Parameters.Height_of_base_of_cloud_307079_302035_302005_020013_
                    Height_of_base_of_cloud_307079_302035_302005_020013_.Value(index, append) = value


                ' A second delayed replication factor with its own scalar field, separate from the
                ' one above. It precedes the 302036 members, which use the same indexed form.
                Case Parameters.Delayed_descriptor_replication_factor_307079_302036_031001
                    Delayed_descriptor_replication_factor_307079_302036_031001.Value = value


                Case Parameters.Vertical_significance_307079_302036_008002_
                    Vertical_significance_307079_302036_008002_.Value(index, append) = value


                Case Parameters.Cloud_amount_307079_302036_020011_
                    Cloud_amount_307079_302036_020011_.Value(index, append) = value


                Case Parameters.Cloud_type_307079_302036_020012_
                    Cloud_type_307079_302036_020012_.Value(index, append) = value


                Case Parameters.Height_of_top_of_cloud_307079_302036_020014_
                    Height_of_top_of_cloud_307079_302036_020014_.Value(index, append) = value


                Case Parameters.Cloud_top_description_307079_302036_020017_
                    Cloud_top_description_307079_302036_020017_.Value(index, append) = value


                ' The short delayed replication factors are numbered by i suffixes, from i up to
                ' iiiiii. After suffix trimming each one resolves to descriptor 031000, yet each
                ' case writes a different field.
                Case Parameters.Short_delayed_descriptor_replication_factor_307079_031000i
                    Short_delayed_descriptor_replication_factor_307079_031000i.Value = value


                Case Parameters.Vertical_significance_307079_302047_008002_
                    Vertical_significance_307079_302047_008002_.Value(index, append) = value


                Case Parameters.True_direction_from_which_clouds_are_moving_307079_302047_020054_
                    True_direction_from_which_clouds_are_moving_307079_302047_020054_.Value(index, append) = value


                ' This vertical significance is scalar, unlike the replicated 008002 members just
                ' above. A call here ignores index even though it sits between two replicated
                ' groups.
                Case Parameters.Vertical_significance_307079_008002
                    Vertical_significance_307079_008002.Value = value


                Case Parameters.Short_delayed_descriptor_replication_factor_307079_031000ii
                    Short_delayed_descriptor_replication_factor_307079_031000ii.Value = value


                ' Here the suffix comes before the trailing underscore. Underscores are removed
                ' first, so "005021i_" becomes "...005021i" and TrimEnd can then strip the i. In
                ' the other order the trailing underscore would block the trim, and the six
                ' characters would end in "i".
                Case Parameters.Bearing_or_azimuth_307079_302048_005021i_
                    Bearing_or_azimuth_307079_302048_005021i_.Value(index, append) = value


                Case Parameters.Elevation_angle_307079_302048_007021i_
                    Elevation_angle_307079_302048_007021i_.Value(index, append) = value


                Case Parameters.Cloud_type_307079_302048_020012_
                    Cloud_type_307079_302048_020012_.Value(index, append) = value


                ' These are indexed like the bearing and elevation above, so a cancelling Nothing
                ' is written only to the slot given by index, not to every occurrence.
                Case Parameters.Bearing_or_azimuth______missing_to_cancel_the_previous_value___307079_302048_005021ii_
                    Bearing_or_azimuth______missing_to_cancel_the_previous_value___307079_302048_005021ii_.Value(index, append) = value


                Case Parameters.Elevation_angle______missing_to_cancel_the_previous_value___307079_302048_007021ii_
                    Elevation_angle______missing_to_cancel_the_previous_value___307079_302048_007021ii_.Value(index, append) = value


                Case Parameters.State_of_ground___with_or_without_snow___307079_302037_020062
                    State_of_ground___with_or_without_snow___307079_302037_020062.Value = value


                Case Parameters.Total_snow_depth_307079_302037_013013
                    Total_snow_depth_307079_302037_013013.Value = value


                Case Parameters.Ground_minimum_temperature___scale_2___past_12_hours_307079_302037_012113
                    Ground_minimum_temperature___scale_2___past_12_hours_307079_302037_012113.Value = value


                Case Parameters.Short_delayed_descriptor_replication_factor_307079_031000iii
                    Short_delayed_descriptor_replication_factor_307079_031000iii.Value = value


                ' Sea state and seaward visibility are replicated under the preceding short
                ' replication factor. A caller writing several occurrences passes increasing index
                ' values with the same append setting.
                Case Parameters.State_of_the_sea_307079_022061_
                    State_of_the_sea_307079_022061_.Value(index, append) = value


                Case Parameters.Visibility_seawards_from_a_coastal_station_307079_020058_
                    Visibility_seawards_from_a_coastal_station_307079_020058_.Value(index, append) = value


                Case Parameters.Short_delayed_descriptor_replication_factor_307079_031000iiii
                    Short_delayed_descriptor_replication_factor_307079_031000iiii.Value = value


                ' The four 302056 members share one index. The depth, temperature and cancelling
                ' depth for a single measurement are tied together only by the caller using the
                ' same index for each.
                Case Parameters.Method_of_sea_or_water_temperature_measurement_307079_302056_002038_
                    Method_of_sea_or_water_temperature_measurement_307079_302056_002038_.Value(index, append) = value


                Case Parameters.Depth_below_sea_or_water_surface___for_sea_surface_temperature_measurement___307079_302056_007063i_
                    Depth_below_sea_or_water_surface___for_sea_surface_temperature_measurement___307079_302056_007063i_.Value(index, append) = value


                Case Parameters.Sea_or_water_temperature_307079_302056_022043_
                    Sea_or_water_temperature_307079_302056_022043_.Value(index, append) = value


                Case Parameters.Depth_below_sea_or_water_surface___set_to_missing_to_cancel_the_previous_value___307079_302056_007063ii_
                    Depth_below_sea_or_water_surface___set_to_missing_to_cancel_the_previous_value___307079_302056_007063ii_.Value(index, append) = value


                Case Parameters.Short_delayed_descriptor_replication_factor_307079_031000iiiii
                    Short_delayed_descriptor_replication_factor_307079_031000iiiii.Value = value


                ' All ice members are replicated, including cause of ice accretion and amount and
                ' type of ice. Values for the enums declared above arrive here like any other
                ' value; SetParameter never converts them through those enums.
                Case Parameters.Ice_deposit___thickness___307079_302055_020031_
                    Ice_deposit___thickness___307079_302055_020031_.Value(index, append) = value


                Case Parameters.Rate_of_ice_accretion_307079_302055_020032_
                    Rate_of_ice_accretion_307079_302055_020032_.Value(index, append) = value


                Case Parameters.Cause_of_ice_accretion_307079_302055_020033_
                    Cause_of_ice_accretion_307079_302055_020033_.Value(index, append) = value


                Case Parameters.Sea_ice_concentration_307079_302055_020034_
                    Sea_ice_concentration_307079_302055_020034_.Value(index, append) = value


                Case Parameters.Amount_and_type_of_ice_307079_302055_020035_
                    Amount_and_type_of_ice_307079_302055_020035_.Value(index, append) = value


                Case Parameters.Ice_situation_307079_302055_020036_
                    Ice_situation_307079_302055_020036_.Value(index, append) = value


                Case Parameters.Ice_development_307079_302055_020037_
                    Ice_development_307079_302055_020037_.Value(index, append) = value


                Case Parameters.Bearing_of_ice_edge_307079_302055_020038_
                    Bearing_of_ice_edge_307079_302055_020038_.Value(index, append) = value


                ' Present and past weather, and the 302038 time period, are scalar. The 302039 and
                ' 302040 periods further down are indexed, although they share descriptor 004024.
                Case Parameters.Present_weather_307079_302043_302038_020003
                    Present_weather_307079_302043_302038_020003.Value = value


                Case Parameters.Time_period_in_hours_307079_302043_302038_004024
                    Time_period_in_hours_307079_302043_302038_004024.Value = value


                Case Parameters.Past_weather___1___307079_302043_302038_020004
                    Past_weather___1___307079_302043_302038_020004.Value = value


                Case Parameters.Past_weather___2___307079_302043_302038_020005
                    Past_weather___2___307079_302043_302038_020005.Value = value


                Case Parameters.Time_period_in_hours_307079_302043_302039_004024_
                    Time_period_in_hours_307079_302043_302039_004024_.Value(index, append) = value


                Case Parameters.Total_sunshine_307079_302043_302039_014031_
                    Total_sunshine_307079_302043_302039_014031_.Value(index, append) = value


                Case Parameters.Height_of_sensor_above_local_ground___for_precipitation_measurement___307079_302043_302040_007032
                    Height_of_sensor_above_local_ground___for_precipitation_measurement___307079_302043_302040_007032.Value = value


                Case Parameters.Time_period_in_hours_307079_302043_302040_004024_
                    Time_period_in_hours_307079_302043_302040_004024_.Value(index, append) = value


                Case Parameters.Total_precipitation__or__total_water_equivalent_of_snow_307079_302043_302040_013011_
                    Total_precipitation__or__total_water_equivalent_of_snow_307079_302043_302040_013011_.Value(index, append) = value


                Case Parameters.Height_of_sensor_above_local_ground___for_temperature_measurement___307079_302043_302041_007032
                    Height_of_sensor_above_local_ground___for_temperature_measurement___307079_302043_302041_007032.Value = value


                ' The four Time_period_or_displacement members differ only by suffix and bracketed
                ' notes. Each is its own scalar field, and all four look up 004024 units.
                Case Parameters.Time_period_or_displacement_307079_302043_302041_004024i
                    Time_period_or_displacement_307079_302043_302041_004024i.Value = value


                Case Parameters.Time_period_or_displacement___see_Notes_1_and_2___307079_302043_302041_004024ii
                    Time_period_or_displacement___see_Notes_1_and_2___307079_302043_302041_004024ii.Value = value


                Case Parameters.Maximum_temperature___scale_2___at_height_and_over_period_specified_307079_302043_302041_012111
                    Maximum_temperature___scale_2___at_height_and_over_period_specified_307079_302043_302041_012111.Value = value


                Case Parameters.Time_period_or_displacement_307079_302043_302041_004024iii
                    Time_period_or_displacement_307079_302043_302041_004024iii.Value = value


                Case Parameters.Time_period_or_displacement___see_Note_2___307079_302043_302041_004024iiii
                    Time_period_or_displacement___see_Note_2___307079_302043_302041_004024iiii.Value = value


                Case Parameters.Minimum_temperature___scale_2___at_height_and_over_period_specified_307079_302043_302041_012112
                    Minimum_temperature___scale_2___at_height_and_over_period_specified_307079_302043_302041_012112.Value = value


                Case Parameters.Height_of_sensor_above_local_ground___for_wind_measurement___307079_302043_302042_007032
                    Height_of_sensor_above_local_ground___for_wind_measurement___307079_302043_302042_007032.Value = value


                Case Parameters.Type_of_instrumentation_for_wind_measurement_307079_302043_302042_002002
                    Type_of_instrumentation_for_wind_measurement_307079_302043_302042_002002.Value = value


                ' The i and ii variants of 008021 and 004025 separate the averaged-wind block from
                ' the later gust block. Only 004025ii, which ends in an underscore, is replicated.
                Case Parameters.Time_significance______2___time_averaged_____307079_302043_302042_008021i
                    Time_significance______2___time_averaged_____307079_302043_302042_008021i.Value = value


                Case Parameters.Time_period_______10_minutes_or_number_of_minutes_after_a_significant_change_ofwind___307079_302043_302042_004025i
                    Time_period_______10_minutes_or_number_of_minutes_after_a_significant_change_ofwind___307079_302043_302042_004025i.Value = value


                Case Parameters.Wind_direction_307079_302043_302042_011001
                    Wind_direction_307079_302043_302042_011001.Value = value


                Case Parameters.Wind_speed_307079_302043_302042_011002
                    Wind_speed_307079_302043_302042_011002.Value = value


                Case Parameters.Time_significance______missing_value___307079_302043_302042_008021ii
                    Time_significance______missing_value___307079_302043_302042_008021ii.Value = value


                ' The gust period, direction and speed are replicated. The period for one gust
                ' must be written at the same index as that gust's direction and speed.
                Case Parameters.Time_period_in_minutes_307079_302043_302042_004025ii_
                    Time_period_in_minutes_307079_302043_302042_004025ii_.Value(index, append) = value


                Case Parameters.Maximum_wind_gust_direction_307079_302043_302042_011043_
                    Maximum_wind_gust_direction_307079_302043_302042_011043_.Value(index, append) = value


                Case Parameters.Maximum_wind_gust_speed_307079_302043_302042_011041_
                    Maximum_wind_gust_speed_307079_302043_302042_011041_.Value(index, append) = value


                Case Parameters.Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307079_302043_007032
                    Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307079_302043_007032.Value = value


                Case Parameters.Time_period_in_hours_307079_302044_004024
                    Time_period_in_hours_307079_302044_004024.Value = value


                Case Parameters.Type_of_instrument_for_evaporation_or_crop_type_for_evapotranspiration_307079_302044_002004
                    Type_of_instrument_for_evaporation_or_crop_type_for_evapotranspiration_307079_302044_002004.Value = value


                Case Parameters.Evaporation__or_evapotranspiration_307079_302044_013033
                    Evaporation__or_evapotranspiration_307079_302044_013033.Value = value


                ' This delayed replication factor is scalar and precedes the radiation members.
                ' Each radiation field below is indexed, so several integration periods can be
                ' stored side by side.
                Case Parameters.Delayed_descriptor_replication_factor_307079_031001
                    Delayed_descriptor_replication_factor_307079_031001.Value = value


                Case Parameters.Time_period_in_hours_307079_302045_004024_
                    Time_period_in_hours_307079_302045_004024_.Value(index, append) = value


                Case Parameters.Long_wave_radiation_integrated_over_period_specified_307079_302045_014002_
                    Long_wave_radiation_integrated_over_period_specified_307079_302045_014002_.Value(index, append) = value


                Case Parameters.Short_wave_radiation_integrated_over_period_specified_307079_302045_014004_
                    Short_wave_radiation_integrated_over_period_specified_307079_302045_014004_.Value(index, append) = value


                Case Parameters.Net_radiation_integrated_over_period_specified_307079_302045_014016_
                    Net_radiation_integrated_over_period_specified_307079_302045_014016_.Value(index, append) = value


                Case Parameters.Global_solar_radiation___high_accuracy___integrated_over_period_specified_307079_302045_014028_
                    Global_solar_radiation___high_accuracy___integrated_over_period_specified_307079_302045_014028_.Value(index, append) = value


                Case Parameters.Diffuse_solar_radiation___high_accuracy___integrated_over_period_specified_307079_302045_014029_
                    Diffuse_solar_radiation___high_accuracy___integrated_over_period_specified_307079_302045_014029_.Value(index, append) = value


                Case Parameters.Direct_solar_radiation___high_accuracy___integrated_over_period_specified_307079_302045_014030_
                    Direct_solar_radiation___high_accuracy___integrated_over_period_specified_307079_302045_014030_.Value(index, append) = value


                ' The last short replication factor is followed by the 302046 temperature-change
                ' group, whose three members are all replicated.
                Case Parameters.Short_delayed_descriptor_replication_factor_307079_031000iiiiii
                    Short_delayed_descriptor_replication_factor_307079_031000iiiiii.Value = value


                Case Parameters.Time_period_or_displacement_307079_302046_004024i_
                    Time_period_or_displacement_307079_302046_004024i_.Value(index, append) = value


                Case Parameters.Time_period_or_displacement___see_Note_3___307079_302046_004024ii_
                    Time_period_or_displacement___see_Note_3___307079_302046_004024ii_.Value(index, append) = value


                ' The final Case. Values for Parameters members beyond this point fall through the
                ' Select Case and are dropped without error.
                Case Parameters.Temperature_change_over_period_specified_307079_302046_012049_
                    Temperature_change_over_period_specified_307079_302046_012049_.Value(index, append) = value


            End Select
        End Sub
    End Class
#End Region
End Module
