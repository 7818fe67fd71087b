' Stores one observation value into the member of CLS_SYNOP_BUFR that matches a Parameters value,
' after normalizing the value. SetParameter first turns empty text and the sentinel numbers 99999,
' 999999, -9999, -99999 and -999999 into Nothing. For text input, it then takes the six-digit
' element code at the end of the enum member's name and looks up that code's unit in TBL_B2, which
' decides whether the text stays as characters or is parsed into a number. The Select Case writes
' the result into the member spelled exactly like the Parameters value. Members whose names end in
' "_" are written through an indexed Value using the caller's index and append flag; the others
' are written through a plain Value. Three enums sit alongside, naming the integer codes for cloud
' genera and species by level, cloud cover categories, and time significance.
Partial Public Module MDL_BUFR_CODES
    Partial Public Class CLS_SYNOP_BUFR
        ''' <summary>
        ''' Only the cases for members whose names end in "_" use index and append; every other case
        ''' ignores them. A Parameters value with no Case below is accepted and changes nothing,
        ''' without error. What gets stored is one of four things: Nothing, the caller's non-string
        ''' value unchanged, a Double parsed from text, or the original text for character elements.
        ''' </summary>
        Public Sub SetParameter(parameter As Parameters, value As Object, Optional index As Integer = 1, Optional append As Boolean = True)
            ' The sentinel check runs before any type test, so it applies to text as well.
            ' "99999", " -9999" and "999999.0" all become Nothing, even for a character element
            ' such as a station name. The Is Nothing test must stay first, because OrElse then
            ' skips CStr(value).Trim, which would fail on Nothing. Text with no leading number,
            ' such as "ABC", gives Val 0 and is kept. For example, Integer -99999 becomes Nothing,
            ' while Integer 1013 passes on unchanged.
            If value Is Nothing OrElse CStr(value).Trim = "" OrElse Val(value) = 99999 OrElse Val(value) = 999999 OrElse Val(value) = -9999 OrElse Val(value) = -99999 OrElse Val(value) = -999999 Then value = Nothing
            ' Only strings reach the table lookup. Nothing, including every value cleared above,
            ' skips it, as do values that are already numeric; those are stored as they are and
            ' keep their own type.
            If TypeOf value Is String Then
                ' The code is the last six characters of the enum name after removing underscores
                ' and then trailing "i" characters. The order matters. For
                ' Time_period_in_minutes_307080_302043_302042_004025ii_, removing the underscore
                ' first lets TrimEnd strip "ii" and leave "004025"; trimming first would stop at
                ' the "_". Likewise ..._020012iii and ..._004024iiii reduce to "020012" and
                ' "004024", so all variants of one element share one table row. Every case below
                ' ends in a six-digit group, which keeps the Substring start from going negative.
                Dim descriptor As String = [Enum].GetName(GetType(Parameters), parameter).Replace("_", "").TrimEnd("i"c).Substring([Enum].GetName(GetType(Parameters), parameter).Replace("_", "").TrimEnd("i"c).Length - 6)

                ' The six digits split as one, two and three: "020012" gives 0, 20 and 12. Each
                ' part is compared through Val with columns 0, 1 and 2 of a TBL_B2 row, so leading
                ' zeros in either the table or the name do not matter. Column 4 of the first
                ' matching row is taken as the unit text. First throws InvalidOperationException
                ' when no row matches, so each element code reaching this line has to exist in
                ' TBL_B2.
                Dim unit As String = TBL_B2.First(Function(a) Val(a(0)) = Val(descriptor(0)) AndAlso Val(a(1)) = Val(descriptor.Substring(1, 2)) AndAlso Val(a(2)) = Val(descriptor.Substring(3, 3)))(4)
                ' A unit containing "CCITT" marks character data, and the original string is kept
                ' untouched, not even trimmed. Any other unit means numeric. If the text contains
                ' at least one digit, it becomes the Double that Val reads from its start, so "
                ' 1013.2 hPa" gives 1013.2; otherwise it becomes Nothing, so "N/A" gives Nothing.
                ' Because Val reads only a leading number, "abc12" yields 0. IIf evaluates both
                ' branches, so the Val call always runs.
                If Not unit.Contains("CCITT") Then value = IIf(CStr(value).Any(Function(a) Char.IsNumber(a)), Val(CStr(value).Trim), Nothing)
            End If

            ' Each case writes into the member spelled exactly like its Parameters value. A new
            ' Parameters value has no effect until a matching Case is added here.
            Select Case parameter
                ' Every name starts with 307080, the numbers in between give the nesting of
                ' sequences, and the last six digits are the element used for the unit lookup
                ' above. This first group, under 301004, holds the station identifiers.
                Case Parameters.WMO_block_number_307080_301090_301004_001001
                    WMO_block_number_307080_301090_301004_001001.Value = value
                Case Parameters.WMO_station_number_307080_301090_301004_001002
                    WMO_station_number_307080_301090_301004_001002.Value = value
                Case Parameters.Station_or_site_name_307080_301090_301004_001015
                    Station_or_site_name_307080_301090_301004_001015.Value = value
                Case Parameters.Type_of_station_307080_301090_301004_002001
                    Type_of_station_307080_301090_301004_002001.Value = value
                ' Date and time parts from 301011 and 301012 are single scalar members. They are
                ' stored separately, and nothing here checks that they form a valid date.
                Case Parameters.Year_307080_301090_301011_004001
                    Year_307080_301090_301011_004001.Value = value
                Case Parameters.Month_307080_301090_301011_004002
                    Month_307080_301090_301011_004002.Value = value
                Case Parameters.Day_307080_301090_301011_004003
                    Day_307080_301090_301011_004003.Value = value
                Case Parameters.Hour_307080_301090_301012_004004
                    Hour_307080_301090_301012_004004.Value = value
                Case Parameters.Minute_307080_301090_301012_004005
                    Minute_307080_301090_301012_004005.Value = value
                Case Parameters.Latitude___high_accuracy___307080_301090_301021_005001
                    Latitude___high_accuracy___307080_301090_301021_005001.Value = value
                Case Parameters.Longitude___high_accuracy___307080_301090_301021_006001
                    Longitude___high_accuracy___307080_301090_301021_006001.Value = value
                Case Parameters.Height_of_station_ground_above_mean_sea_level_307080_301090_007030
                    Height_of_station_ground_above_mean_sea_level_307080_301090_007030.Value = value
                Case Parameters.Height_of_barometer_above_mean_sea_level_307080_301090_007031
                    Height_of_barometer_above_mean_sea_level_307080_301090_007031.Value = value
                ' The pressure elements under 302001 and the two direct children of 302031 are
                ' plain members. A pressure of 99999 would already have been cleared to Nothing by
                ' the sentinel check.
                Case Parameters.Pressure___at_station_level___307080_302031_302001_010004
                    Pressure___at_station_level___307080_302031_302001_010004.Value = value
                Case Parameters.Pressure_reduced_to_mean_sea_level_307080_302031_302001_010051
                    Pressure_reduced_to_mean_sea_level_307080_302031_302001_010051.Value = value
                Case Parameters._3_hour_pressure_change_307080_302031_302001_010061
                    _3_hour_pressure_change_307080_302031_302001_010061.Value = value
                Case Parameters.Characteristic_of_pressure_tendency_307080_302031_302001_010063
                    Characteristic_of_pressure_tendency_307080_302031_302001_010063.Value = value
                Case Parameters._24_hour_pressure_change_307080_302031_010062
                    _24_hour_pressure_change_307080_302031_010062.Value = value
                Case Parameters.Pressure___standard_level___307080_302031_007004
                    Pressure___standard_level___307080_302031_007004.Value = value
                Case Parameters.Geopotential_height_of_the_standard_level_307080_302031_010009
                    Geopotential_height_of_the_standard_level_307080_302031_010009.Value = value
                ' Three sensor-height members share element 007032 but live under different
                ' sequences (302032, 302033, 302034). Each holds its own value, while all of them
                ' resolve to the same TBL_B2 row.
                Case Parameters.Height_of_sensor_above_local_ground___for_temperature_and_humidity_measurement___307080_302035_302032_007032
                    Height_of_sensor_above_local_ground___for_temperature_and_humidity_measurement___307080_302035_302032_007032.Value = value
                Case Parameters.Temperature_or_dry_bulb_temperature___scale_2___307080_302035_302032_012101
                    Temperature_or_dry_bulb_temperature___scale_2___307080_302035_302032_012101.Value = value
                Case Parameters.Dew_point_temperature___scale_2___307080_302035_302032_012103
                    Dew_point_temperature___scale_2___307080_302035_302032_012103.Value = value
                Case Parameters.Relative_humidity_307080_302035_302032_013003
                    Relative_humidity_307080_302035_302032_013003.Value = value
                Case Parameters.Height_of_sensor_above_local_ground___for_visibility_measurement___307080_302035_302033_007032
                    Height_of_sensor_above_local_ground___for_visibility_measurement___307080_302035_302033_007032.Value = value
                Case Parameters.Horizontal_visibility_307080_302035_302033_020001
                    Horizontal_visibility_307080_302035_302033_020001.Value = value
                Case Parameters.Height_of_sensor_above_local_ground___for_precipitation_measurement___307080_302035_302034_007032
                    Height_of_sensor_above_local_ground___for_precipitation_measurement___307080_302035_302034_007032.Value = value
                Case Parameters.Total_precipitation_past_24_hours_307080_302035_302034_013023
                    Total_precipitation_past_24_hours_307080_302035_302034_013023.Value = value
                ' This "set to missing" height member is distinct from the three above; whatever
                ' arrives, Nothing included, is stored as given.
                Case Parameters.Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307080_302035_007032
                    Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307080_302035_007032.Value = value
                Case Parameters.Cloud_cover___total_in_percent___307080_302035_302004_020010
                    Cloud_cover___total_in_percent___307080_302035_302004_020010.Value = value
                Case Parameters.Vertical_significance_307080_302035_302004_008002
                    Vertical_significance_307080_302035_302004_008002.Value = value
                Case Parameters.Cloud_amount_307080_302035_302004_020011
                    Cloud_amount_307080_302035_302004_020011.Value = value
                Case Parameters.Height_of_base_of_cloud_307080_302035_302004_020013
                    Height_of_base_of_cloud_307080_302035_302004_020013.Value = value
                ' The three Cloud_type members differ only in their trailing "i" characters, and
                ' all resolve to 020012. The caller's choice of Parameters value selects which one
                ' receives the value; index plays no part.
                Case Parameters.Cloud_type_307080_302035_302004_020012i
                    Cloud_type_307080_302035_302004_020012i.Value = value
                Case Parameters.Cloud_type_307080_302035_302004_020012ii
                    Cloud_type_307080_302035_302004_020012ii.Value = value
                Case Parameters.Cloud_type_307080_302035_302004_020012iii
                    Cloud_type_307080_302035_302004_020012iii.Value = value
                ' The replication factor is a plain scalar. The indexed 302005 members that follow
                ' are written per position, and this method does not tie their positions to the
                ' count stored here.
                Case Parameters.Delayed_descriptor_replication_factor_307080_302035_031001
                    Delayed_descriptor_replication_factor_307080_302035_031001.Value = value
                ' From here, cases whose names end in "_" pass index and append to the member's
                ' indexed Value, with index 1 and append True by default. The trailing underscore
                ' does not change the lookup, since underscores are removed before the last six
                ' characters are taken.
                Case Parameters.Vertical_significance_307080_302035_302005_008002_
                    Vertical_significance_307080_302035_302005_008002_.Value(index, append) = value
                Case Parameters.Cloud_amount_307080_302035_302005_020011_
                    Cloud_amount_307080_302035_302005_020011_.Value(index, append) = value
                Case Parameters.Cloud_type_307080_302035_302005_020012_
                    Cloud_type_307080_302035_302005_020012_.Value(index, append) = value
                Case Parameters.Height_of_base_of_cloud_307080_302035_302005_020013_
                    Height_of_base_of_cloud_307080_302035_302005_020013_.Value(index, append) = value
                ' The 302036 group has its own replication factor and its own indexed members.
                ' Writing a position here does not touch the 302005 members above, even where the
                ' element codes match.
                Case Parameters.Delayed_descriptor_replication_factor_307080_302036_031001
                    Delayed_descriptor_replication_factor_307080_302036_031001.Value = value
                Case Parameters.Vertical_significance_307080_302036_008002_
                    Vertical_significance_307080_302036_008002_.Value(index, append) = value
                Case Parameters.Cloud_amount_307080_302036_020011_
                    Cloud_amount_307080_302036_020011_.Value(index, append) = value
                Case Parameters.Cloud_type_307080_302036_020012_
                    Cloud_type_307080_302036_020012_.Value(index, append) = value
                Case Parameters.Height_of_top_of_cloud_307080_302036_020014_
                    Height_of_top_of_cloud_307080_302036_020014_.Value(index, append) = value
                Case Parameters.Cloud_top_description_307080_302036_020017_
                    Cloud_top_description_307080_302036_020017_.Value(index, append) = value
                ' Vertical significance and cloud direction under 302047 are indexed. No
                ' replication factor for this group is set in this method.
                Case Parameters.Vertical_significance_307080_302047_008002_
                    Vertical_significance_307080_302047_008002_.Value(index, append) = value
                Case Parameters.True_direction_from_which_clouds_are_moving_307080_302047_020054_
                    True_direction_from_which_clouds_are_moving_307080_302047_020054_.Value(index, append) = value
                ' This 008002 member sits directly under 307080 and is separate from the 008002
                ' members in the cloud groups, although all of them share the same unit lookup.
                Case Parameters.Vertical_significance_307080_008002
                    Vertical_significance_307080_008002.Value = value
                ' Bearing and elevation come in "i" and "ii" pairs under 302048. Each pair
                ' resolves to 005021 or 007021, so the two members of a pair differ only in which
                ' one receives the value.
                Case Parameters.Bearing_or_azimuth_307080_302048_005021i
                    Bearing_or_azimuth_307080_302048_005021i.Value = value
                Case Parameters.Elevation_angle_307080_302048_007021i
                    Elevation_angle_307080_302048_007021i.Value = value
                Case Parameters.Cloud_type_307080_302048_020012
                    Cloud_type_307080_302048_020012.Value = value
                Case Parameters.Bearing_or_azimuth______missing_to_cancel_the_previous_value___307080_302048_005021ii
                    Bearing_or_azimuth______missing_to_cancel_the_previous_value___307080_302048_005021ii.Value = value
                Case Parameters.Elevation_angle______missing_to_cancel_the_previous_value___307080_302048_007021ii
                    Elevation_angle______missing_to_cancel_the_previous_value___307080_302048_007021ii.Value = value
                ' The ground-state, snow-depth and ground-minimum elements of 302037 are plain
                ' members. A numeric-text snow depth is parsed to a Double at the step above.
                Case Parameters.State_of_ground___with_or_without_snow___307080_302037_020062
                    State_of_ground___with_or_without_snow___307080_302037_020062.Value = value
                Case Parameters.Total_snow_depth_307080_302037_013013
                    Total_snow_depth_307080_302037_013013.Value = value
                Case Parameters.Ground_minimum_temperature___scale_2___past_12_hours_307080_302037_012113
                    Ground_minimum_temperature___scale_2___past_12_hours_307080_302037_012113.Value = value
                ' Present and past weather and their time period form the scalar 302038 block,
                ' stored as the caller supplied them after normalization.
                Case Parameters.Present_weather_307080_302043_302038_020003
                    Present_weather_307080_302043_302038_020003.Value = value
                Case Parameters.Time_period_in_hours_307080_302043_302038_004024
                    Time_period_in_hours_307080_302043_302038_004024.Value = value
                Case Parameters.Past_weather___1___307080_302043_302038_020004
                    Past_weather___1___307080_302043_302038_020004.Value = value
                Case Parameters.Past_weather___2___307080_302043_302038_020005
                    Past_weather___2___307080_302043_302038_020005.Value = value
                ' Period and sunshine total under 302039 are separate indexed members. Nothing
                ' here links them, so each is written independently at whatever index is passed.
                Case Parameters.Time_period_in_hours_307080_302043_302039_004024_
                    Time_period_in_hours_307080_302043_302039_004024_.Value(index, append) = value
                Case Parameters.Total_sunshine_307080_302043_302039_014031_
                    Total_sunshine_307080_302043_302039_014031_.Value(index, append) = value
                Case Parameters.Height_of_sensor_above_local_ground___for_precipitation_measurement___307080_302043_302040_007032
                    Height_of_sensor_above_local_ground___for_precipitation_measurement___307080_302043_302040_007032.Value = value
                ' Under 302040, the sensor height is a scalar, while the period and precipitation
                ' amount are indexed. Only the latter two use index and append.
                Case Parameters.Time_period_in_hours_307080_302043_302040_004024_
                    Time_period_in_hours_307080_302043_302040_004024_.Value(index, append) = value
                Case Parameters.Total_precipitation__or__total_water_equivalent_of_snow_307080_302043_302040_013011_
                    Total_precipitation__or__total_water_equivalent_of_snow_307080_302043_302040_013011_.Value(index, append) = value
                Case Parameters.Height_of_sensor_above_local_ground___for_temperature_measurement___307080_302043_302041_007032
                    Height_of_sensor_above_local_ground___for_temperature_measurement___307080_302043_302041_007032.Value = value
                ' The four Time_period_or_displacement members, "i" through "iiii", all resolve to
                ' 004024. They are kept apart so that the maximum and minimum temperature each
                ' have their own start and end displacement.
                Case Parameters.Time_period_or_displacement_307080_302043_302041_004024i
                    Time_period_or_displacement_307080_302043_302041_004024i.Value = value
                Case Parameters.Time_period_or_displacement___see_Notes_1_and_2___307080_302043_302041_004024ii
                    Time_period_or_displacement___see_Notes_1_and_2___307080_302043_302041_004024ii.Value = value
                Case Parameters.Maximum_temperature___scale_2___at_height_and_over_period_specified_307080_302043_302041_012111
                    Maximum_temperature___scale_2___at_height_and_over_period_specified_307080_302043_302041_012111.Value = value
                Case Parameters.Time_period_or_displacement_307080_302043_302041_004024iii
                    Time_period_or_displacement_307080_302043_302041_004024iii.Value = value
                Case Parameters.Time_period_or_displacement___see_Note_2___307080_302043_302041_004024iiii
                    Time_period_or_displacement___see_Note_2___307080_302043_302041_004024iiii.Value = value
                Case Parameters.Minimum_temperature___scale_2___at_height_and_over_period_specified_307080_302043_302041_012112
                    Minimum_temperature___scale_2___at_height_and_over_period_specified_307080_302043_302041_012112.Value = value
                Case Parameters.Height_of_sensor_above_local_ground___for_wind_measurement___307080_302043_302042_007032
                    Height_of_sensor_above_local_ground___for_wind_measurement___307080_302043_302042_007032.Value = value
                Case Parameters.Type_of_instrumentation_for_wind_measurement_307080_302043_302042_002002
                    Type_of_instrumentation_for_wind_measurement_307080_302043_302042_002002.Value = value
                ' Members ending in "i" here have "ii" partners further down: 008021ii is scalar,
                ' while 004025ii_ is indexed together with the gust elements.
                Case Parameters.Time_significance______2___time_averaged_____307080_302043_302042_008021i
                    Time_significance______2___time_averaged_____307080_302043_302042_008021i.Value = value
                Case Parameters.Time_period_______10_minutes_or_number_of_minutes_after_a_significant_change_ofwind___307080_302043_302042_004025i
                    Time_period_______10_minutes_or_number_of_minutes_after_a_significant_change_ofwind___307080_302043_302042_004025i.Value = value
                Case Parameters.Wind_direction_307080_302043_302042_011001
                    Wind_direction_307080_302043_302042_011001.Value = value
                Case Parameters.Wind_speed_307080_302043_302042_011002
                    Wind_speed_307080_302043_302042_011002.Value = value
                Case Parameters.Time_significance______missing_value___307080_302043_302042_008021ii
                    Time_significance______missing_value___307080_302043_302042_008021ii.Value = value
                ' Gust period, direction and speed are indexed. Passing the same index to all
                ' three is what places them at the same position in their members.
                Case Parameters.Time_period_in_minutes_307080_302043_302042_004025ii_
                    Time_period_in_minutes_307080_302043_302042_004025ii_.Value(index, append) = value
                Case Parameters.Maximum_wind_gust_direction_307080_302043_302042_011043_
                    Maximum_wind_gust_direction_307080_302043_302042_011043_.Value(index, append) = value
                Case Parameters.Maximum_wind_gust_speed_307080_302043_302042_011041_
                    Maximum_wind_gust_speed_307080_302043_302042_011041_.Value(index, append) = value
                ' This "set to missing" height member under 302043 is separate from the wind and
                ' temperature sensor heights above.
                Case Parameters.Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307080_302043_007032
                    Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307080_302043_007032.Value = value
                ' The evaporation group 302044 is all scalar.
                Case Parameters.Time_period_in_hours_307080_302044_004024
                    Time_period_in_hours_307080_302044_004024.Value = value
                Case Parameters.Type_of_instrument_for_evaporation_or_crop_type_for_evapotranspiration_307080_302044_002004
                    Type_of_instrument_for_evaporation_or_crop_type_for_evapotranspiration_307080_302044_002004.Value = value
                Case Parameters.Evaporation__or_evapotranspiration_307080_302044_013033
                    Evaporation__or_evapotranspiration_307080_302044_013033.Value = value
                ' In the radiation group 302045, the period and all six radiation totals are
                ' indexed, and each one is written independently at the given index.
                Case Parameters.Time_period_in_hours_307080_302045_004024_
                    Time_period_in_hours_307080_302045_004024_.Value(index, append) = value
                Case Parameters.Long_wave_radiation_integrated_over_period_specified_307080_302045_014002_
                    Long_wave_radiation_integrated_over_period_specified_307080_302045_014002_.Value(index, append) = value
                Case Parameters.Short_wave_radiation_integrated_over_period_specified_307080_302045_014004_
                    Short_wave_radiation_integrated_over_period_specified_307080_302045_014004_.Value(index, append) = value
                Case Parameters.Net_radiation_integrated_over_period_specified_307080_302045_014016_
                    Net_radiation_integrated_over_period_specified_307080_302045_014016_.Value(index, append) = value
                Case Parameters.Global_solar_radiation___high_accuracy___integrated_over_period_specified_307080_302045_014028_
                    Global_solar_radiation___high_accuracy___integrated_over_period_specified_307080_302045_014028_.Value(index, append) = value
                Case Parameters.Diffuse_solar_radiation___high_accuracy___integrated_over_period_specified_307080_302045_014029_
                    Diffuse_solar_radiation___high_accuracy___integrated_over_period_specified_307080_302045_014029_.Value(index, append) = value
                Case Parameters.Direct_solar_radiation___high_accuracy___integrated_over_period_specified_307080_302045_014030_
                    Direct_solar_radiation___high_accuracy___integrated_over_period_specified_307080_302045_014030_.Value(index, append) = value
                ' In the last group, 302046, the two 004024 variants and the temperature change
                ' are scalar. With no Case Else, any other parameter leaves the class unchanged.
                Case Parameters.Time_period_or_displacement_307080_302046_004024i
                    Time_period_or_displacement_307080_302046_004024i.Value = value
                Case Parameters.Time_period_or_displacement___see_Note_3___307080_302046_004024ii
                    Time_period_or_displacement___see_Note_3___307080_302046_004024ii.Value = value
                Case Parameters.Temperature_change_over_period_specified_307080_302046_012049
                    Temperature_change_over_period_specified_307080_302046_012049.Value = value
            End Select

        End Sub

        ''' <summary>
        ''' Values 0 to 9 name the ten cloud genera. Three blocks follow, for high (CH), middle (CM)
        ''' and low (CL) clouds. No member covers 43 to 58, so casting such an integer gives an enum
        ''' value with no name.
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
            ''' <summary>
            ''' The values 10, 20 and 30 each open a block and mean no clouds at that level. The
            ''' tens digit therefore gives the level: 15 is high, 27 is middle and 38 is low.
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
            ''' The values 40 to 42 name only the level itself, with no particular cloud form.
            ''' </summary>
            CH = 40
            CM = 41
            CL = 42
            ''' <summary>
            ''' Values 59 to 62 cover clouds that could not be seen: 59 in general, and 60, 61 and
            ''' 62 for CH, CM and CL respectively.
            ''' </summary>
            Cloud_not_visible_owing_to_darkness_fog_duststorm_sandstorm_or_other_analogous_phenomena = 59
            CH_clouds_Invisible_owing_to_darkness_fog_blowing_dust_or_sand_or_other_similar_phenomena_or_because_of_a_continuous_layer_of_lower_clouds = 60
            CM_clouds_Invisible_owing_to_darkness_fog_blowing_dust_or_sand_or_other_similar_phenomena_or_because_of_continuous_layer_of_lower_clouds = 61
            CL_clouds_invisible_owing_to_darkness_fog_blowing_dust_or_sand_or_other_similar_phenomena = 62
            ''' <summary>
            ''' 63 is six bits all set. The sentinel check in SetParameter does not treat 63 as
            ''' missing, so a 63 passed in is stored as 63.
            ''' </summary>
            Missing_value = 63
        End Enum

        ''' <summary>
        ''' Values 0 to 8 are oktas, with the tenths equivalent spelled in each name. 9 and 10 mean
        ''' fully or partly obscured sky, 11 to 13 are cover categories, and 15 means indiscernible;
        ''' 14 has no member.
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
            ''' <summary>
            ''' The order 11 Scattered, 12 Broken, 13 Few does not follow increasing cover, so these
            ''' codes should be compared by name, not by numeric size.
            ''' </summary>
            Scattered = 11
            Broken = 12
            Few = 13
            Cloud_cover_is_indiscernible_for_reasons_other_than_fog_or_other_meteorological_phenomena_or_observation_is_not_made = 15
        End Enum

        ''' <summary>
        ''' Values 1 to 16 describe statistical processing and 17 to 29 name specific instants or
        ''' periods. 30 has no member, and 31 is the missing value.
        ''' </summary>
        Public Enum First_order_statistics
            ''' <summary>
            ''' Apart from 1 to 3, the values run in blocks of four: 4 to 7 are forecast, 8 to 11
            ''' are ensemble mean, and 12 to 15 are ensemble mean forecast. Each block lists plain,
            ''' time series, time averaged and accumulated, so 14 is ensemble mean forecast time
            ''' averaged. Time_averaged = 2 matches the "2" spelled in the Time_significance
            ''' parameter name.
            ''' </summary>
            Time_series = 1
            Time_averaged = 2
            Accumulated = 3
            Forecast = 4
            Forecast_time_series = 5
            Forecast_time_averaged = 6
            Forecast_accumulated = 7
            Ensemble_mean = 8
            Ensemble_mean_time_series = 9
            Ensemble_mean_time_averaged = 10
            Ensemble_mean_accumulated = 11
            Ensemble_mean_forecast = 12
            Ensemble_mean_forecast_time_series = 13
            Ensemble_mean_forecast_time_averaged = 14
            Ensemble_mean_forecast_accumulated = 15
            Analysis = 16
            Start_of_phenomenon = 17
            Radiosonde_launch_time = 18
            Start_of_orbit = 19
            End_of_orbit = 20
            Time_of_ascending_node = 21
            Time_of_occurrence_of_wind_shift = 22
            Monitoring_period = 23
            Agreed_time_limit_for_report_reception = 24
            Nominal_reporting_time = 25
            Time_of_last_known_position = 26
            First_guess = 27
            Start_of_scan = 28
            End_of_scan = 29
            ''' <summary>
            ''' 31 is five bits all set. Like 63 above, it is not among the sentinels SetParameter
            ''' clears, so it is stored as passed.
            ''' </summary>
            Missing_value = 31
        End Enum

    End Class
End Module
