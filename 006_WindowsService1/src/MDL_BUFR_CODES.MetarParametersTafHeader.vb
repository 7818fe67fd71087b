' Defines METAR code tables and a TAF message builder on top of CLS_BUFR_CODEC. CLS_METAR_BUFR
' declares enums here: one numbers the METAR descriptor entries by their path, and the others list
' coded values for single fields. CLS_TAF_BUFR owns one codec, fills its Section 1 and Section 3
' header fields at construction, and registers the sequence 3 07 056 as its top-level descriptor.
' Its properties reach into that descriptor tree through chained indexers. ToFullReport wraps the
' bytes from ToBinary in a length-prefixed text envelope headed by the station code and the issue
' day, hour and minute.
Option Strict Off
Option Explicit On

Partial Public Module MDL_BUFR_CODES
    Partial Public Class CLS_METAR_BUFR
        ''' <summary>
        ''' Members rise by two from 2 to 204 in declaration order, 102 in all. Each name ends in
        ''' the path to its entry, written as six-digit FXXYYY codes from the outermost sequence
        ''' inward. CLS_TAF_BUFR splits the same form into indexer arguments, such as 307056 into
        ''' (3, 7, 56, 1). A trailing i, ii or iii tells apart repeated occurrences of one
        ''' descriptor within the same sequence.
        ''' </summary>
        Public Enum Parameters
            ''' <summary>
            ''' The path segment, not the position, shows where an entry belongs. The first entries
            ''' lie in 307045 under 307051. Further down the path moves to 307046, 307013, 307014,
            ''' 307047, 307016, 307017, 307049 and 307050, then has one direct count, then 307048.
            ''' </summary>
            ICAO_location_indicator_307051_307045_001063 = 2
            Aviation_product_status___routine_special_corrected_not_available___307051_307045_008079 = 4
            Type_of_station_307051_307045_002001 = 6
            ''' <summary>
            ''' Year to minute carry an extra 301011 or 301012 segment because they sit one sequence
            ''' deeper, inside the date or time sequence. This is the same nesting the TAF
            ''' properties walk as (3, 1, 11, n) and (3, 1, 12, n).
            ''' </summary>
            Year_307051_307045_301011_004001 = 8
            Month_307051_307045_301011_004002 = 10
            Day_307051_307045_301011_004003 = 12
            Hour_307051_307045_301012_004004 = 14
            Minute_307051_307045_301012_004005 = 16
            Latitude___coarse_accuracy___307051_307045_301023_005002 = 18
            Longitude___coarse_accuracy___307051_307045_301023_006002 = 20
            Height_of_station_ground_above_mean_sea_level_307051_307045_007030 = 22
            Height_of_barometer_above_mean_sea_level_307051_307045_007031 = 24
            Height_of_sensor_above_local_ground____10m___if_the_actual_value_is_not_available___307051_307045_007032i = 26
            Wind_direction_307051_307045_011001 = 28
            Extreme_counterclockwise_wind_direction_of_a_variable_wind_307051_307045_011016 = 30
            Extreme_clockwise_wind_direction_of_a_variable_wind_307051_307045_011017 = 32
            ''' <summary>
            ''' Descriptor 008054 appears three times in this sequence, as values 34, 42 and 50. The
            ''' i, ii and iii suffixes keep the names distinct, and the third name marks the entry
            ''' that cancels the earlier value.
            ''' </summary>
            Qualifier_for_wind_speed_or_wind_gusts_307051_307045_008054i = 34
            ''' <summary>
            ''' Three speed members follow for km/h, knots and m/s (011083, 011084, 011002). The
            ''' gust members with values 44 to 48 repeat the same three-unit pattern.
            ''' </summary>
            Wind_speed___km_or_h_____see_Note_5___307051_307045_011083 = 36
            Wind_speed___knots_____see_Note_5___307051_307045_011084 = 38
            Wind_speed___m_or_s_____see_Note_5___307051_307045_011002 = 40
            Qualifier_for_wind_speed_or_wind_gusts_307051_307045_008054ii = 42
            Maximum_wind_speed___gusts_____km_or_h_____see_Note_6___307051_307045_011085 = 44
            Maximum_wind_speed___gusts_____knots_____see_Note_6___307051_307045_011086 = 46
            Maximum_wind_speed___gusts_____m_or_s_____see_Note_6___307051_307045_011041 = 48
            Qualifier_for_wind_speed_or_wind_gusts____missing___to_cancel_the_previous_value___307051_307045_008054iii = 50
            ''' <summary>
            ''' Sensor height 007032 likewise appears three times, as values 26, 52 and 58,
            ''' distinguished only by the i, ii and iii suffixes.
            ''' </summary>
            Height_of_sensor_above_local_ground____2m___if_the_actual_value_is_not_available___307051_307045_007032ii = 52
            Temperature___Celsius___307051_307045_012023 = 54
            Dew_point___Celsius___307051_307045_012024 = 56
            Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307051_307045_007032iii = 58
            Altimeter_setting___QNH___307051_307045_010052 = 60
            General_Weather_Indicator_TAF_or_METAR_307051_307045_020009 = 62
            Prevailing_visibility_307051_307046_020060 = 64
            ''' <summary>
            ''' Replication counts (031001, or 031000 for the short delayed ones) come before the
            ''' entries they repeat. The range in a name, such as up to 2, is only text in the name,
            ''' and nothing in the enum enforces it.
            ''' </summary>
            Number_of_replication___up_to_2___307051_307046_031001 = 66
            Bearing_or_azimuth___direction_of_minimum_visibility_observed___307051_307046_005021_ = 68
            Minimum_visibility_307051_307046_020059_ = 70
            Number_of_replication___up_to_4___307051_307013_031001 = 72
            Runway_designator_307051_307013_001064_ = 74
            Qualification_for_runway_visual_range_307051_307013_008014i_ = 76
            Runway_visual_range_307051_307013_020061i_ = 78
            Qualification_for_runway_visual_range_307051_307013_008014ii_ = 80
            Runway_visual_range_307051_307013_020061ii_ = 82
            Tendency_of_runway_visual_range_307051_307013_020018_ = 84
            Number_of_replication___up_to_3___307051_307014_031001 = 86
            Significant_present_weather_307051_307014_020019_ = 88
            Number_of_replications_307051_307047_031001 = 90
            Vertical_significance_307051_307047_008002_ = 92
            Cloud_amount_307051_307047_020011_ = 94
            Cloud_type_307051_307047_020012_ = 96
            Height_of_base_of_cloud___m___307051_307047_020013_ = 98
            Height_of_base_of_cloud___feet___307051_307047_020092_ = 100
            Vertical_visibility___m___307051_307047_020002 = 102
            Vertical_visibility___feet___307051_307047_020091 = 104
            Number_of_replication___up_to_3___307051_307016_031001 = 106
            Significant_recent_weather_phenomena_307051_307016_020020_ = 108
            Number_of_replication_307051_307017_031001 = 110
            Runway_designator_of_the_runway_affected_by_wind_shear___including_ALL___307051_307017_011070_ = 112
            Short_delayed_replication_factor___0_or_1___307051_307049_031000 = 114
            Sea_or_water_temperature_307051_307049_022043_ = 116
            Height_of_waves_307051_307049_022021_ = 118
            Short_delayed_replication_factor___0_or_1___307051_307050_031000 = 120
            General_condition_of_runway_307051_307050_020085i_ = 122
            Number_of_replications_307051_307050_031001i = 124
            Runway_designator_307051_307050_001064i_ = 126
            General_condition_of_runway_307051_307050_020085ii_ = 128
            Number_of_replications_307051_307050_031001ii = 130
            Runway_designator_307051_307050_001064ii_ = 132
            Runway_deposits_307051_307050_020086_ = 134
            Runway_contamination_307051_307050_020087_ = 136
            Depth_of_runway_deposits_307051_307050_020088_ = 138
            Runway_friction_coefficient_307051_307050_020089_ = 140
            ''' <summary>
            ''' This count has no sub-sequence segment: its path is 307051 followed directly by
            ''' 031001. It comes right before the 307048 entries.
            ''' </summary>
            Replication_count___0_to_3_normally___307051_031001 = 142
            ''' <summary>
            ''' From here to the end the entries lie under 307048. They repeat the wind, visibility,
            ''' present-weather and cloud members seen above, preceded by change and time fields.
            ''' Names differ from their earlier counterparts only in path segments and trailing
            ''' underscores, so copy them exactly.
            ''' </summary>
            Change_qualifier_for_trend_type_forecast_307051_307048_008016_ = 144
            Number_of_replications___0_1_or_2___307051_307048_031001_ = 146
            Qualifier_for_time_of_forecast_change_307051_307048_008017_ = 148
            Hour_307051_307048_301012_004004_ = 150
            Minute_307051_307048_301012_004005_ = 152
            Short_delayed_replication_count___0_or_1___307051_307048_031000i_ = 154
            Height_of_sensor_above_local_ground____10m___if_the_actual_value_is_not_available___307051_307048_007032i_ = 156
            Wind_direction_307051_307048_011001_ = 158
            Qualifier_for_wind_speed_or_wind_gusts_307051_307048_008054i_ = 160
            Wind_speed___km_or_h_____see_Note_5___307051_307048_011083_ = 162
            Wind_speed___knots_____see_Note_5___307051_307048_011084_ = 164
            ''' <summary>
            ''' Cloud members with values 92 to 104 follow this count. Base height and vertical
            ''' visibility each have separate m and feet members.
            ''' </summary>
            Wind_speed___m_or_s_____see_Note_5___307051_307048_011002_ = 166
            Qualifier_for_wind_speed_or_wind_gusts_307051_307048_008054ii_ = 168
            Maximum_wind_speed___gusts_____km_or_h_____see_Note_6___307051_307048_011085_ = 170
            Maximum_wind_speed___gusts_____knots_____see_Note_6___307051_307048_011086_ = 172
            Maximum_wind_speed___gusts_____m_or_s_____see_Note_6___307051_307048_011041_ = 174
            Qualifier_for_wind_speed_or_wind_gusts____missing___to_cancel_the_previous_value___307051_307048_008054iii_ = 176
            Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307051_307048_007032ii_ = 178
            General_weather_indicator_307051_307048_020009_ = 180
            Short_delayed_replication_count___0_or_1___307051_307048_031000ii_ = 182
            Prevailing_visibility_307051_307048_020060_ = 184
            Number_of_replication___up_to_3___307051_307048_307014_031001_ = 186
            Significant_present_weather_307051_307048_307014_020019_ = 188
            Number_of_replications_307051_307048_307047_031001_ = 190
            Vertical_significance_307051_307048_307047_008002_ = 192
            Cloud_amount_307051_307048_307047_020011_ = 194
            Cloud_type_307051_307048_307047_020012_ = 196
            Height_of_base_of_cloud___m___307051_307048_307047_020013_ = 198
            Height_of_base_of_cloud___feet___307051_307048_307047_020092_ = 200
            Vertical_visibility___m___307051_307048_307047_020002_ = 202
            Vertical_visibility___feet___307051_307048_307047_020091_ = 204
        End Enum

        ''' <summary>
        ''' Values match the change indicators written in METAR and TAF text: NOSIG, BECMG, TEMPO
        ''' and FM. 7, the all-ones pattern of three bits, marks missing. Values 4 to 6 have no
        ''' member.
        ''' </summary>
        Public Enum Qualifier_of_the_time_when_the_forecast_change_is_expected
            NOSIG = 0
            ''' <summary>
            ''' Short delayed factors 031000, named 0 or 1, head the sea-state group here and the
            ''' runway-state group at value 120.
            ''' </summary>
            BECMG = 1
            TEMPO = 2
            FM = 3
            Missing_value = 7
        End Enum

        ''' <summary>
        ''' 0 means the speed or gust is as reported, and 1 means it exceeds the reported value (the
        ''' P prefix in the text report). 7 is missing.
        ''' </summary>
        Public Enum Sample_scanning_mode_significance
            Wind_speed_or_gust_is_as_reported = 0
            Wind_speed_is_greater_than_that_reported___P_in_METAR_or_TAF_or_SPECI__ = 1
            Missing_value = 7
        End Enum

        ''' <summary>
        ''' Members are increasing (U), decreasing (D) and no distinct change (N). 3, all ones in
        ''' two bits, is missing.
        ''' </summary>
        Public Enum Type_of_precipitation
            Increasing___U__ = 0
            Decreasing___D__ = 1
            No_distinct_change___N__ = 2
            Missing_value = 3
        End Enum

        ''' <summary>
        ''' Members carry the trend time markers FM, TL and AT as values 0 to 2, with 3 for missing.
        ''' </summary>
        Public Enum SEAWINDS_land_or_ice_surface_type
            FM = 0
            TL = 1
            AT = 2
            Missing_value = 3
        End Enum

        ''' <summary>
        ''' Four values: automatic, manned and hybrid, with 3 for missing.
        ''' </summary>
        Public Enum Type_of_instrumentation_for_wind_measurement
            Automatic = 0
            Manned = 1
            Hybrid___both_manned_and_automatic = 2
            Missing_value = 3
        End Enum

        ''' <summary>
        ''' Values 12 to 19 and 25 to 61 have no member. Casting such an Integer to this enum still
        ''' compiles and yields an unnamed value, so code that branches on the members needs a
        ''' default path. 62 means not applicable and 63 means missing.
        ''' </summary>
        Public Enum Vertical_significance___satellite_observations__
            Observing_rules_for_base_of_lowest_cloud_and_cloud_types_of_FM_12SYNOP_and_FM_13_SHIP_apply = 0
            First_non___Cb_significant_layer = 1
            Second_non___Cb_significant_layer = 2
            Third_non___Cb_significant_layer = 3
            Cumulonimbus_layer = 4
            Ceiling = 5
            Clouds_not_detected_below_the_following_height__s__ = 6
            Low_cloud = 7
            Middle_cloud = 8
            High_cloud = 9
            Cloud_layer_with_base_below_the_station_level_and_top_above_the_station_level = 10
            Cloud_layer_with_base_and_top_below_the_station_level = 11
            No_clouds_detected_by_the_cloud_detection_system = 20
            First_instrument_detected_cloud_layer = 21
            Second_instrument_detected_cloud_layer = 22
            Third_instrument_detected_cloud_layer = 23
            Fourth_instrument_detected_cloud_layer = 24
            Value_not_applicable = 62
            Missing_value = 63
        End Enum

        ''' <summary>
        ''' Visual Basic identifiers cannot start with a digit, so 000, 001, 089 and 090 carry a
        ''' leading underscore. Only those four values below 91 are named. 91 to 95 grade braking
        ''' action from poor to good, 99 is unreliable and 127 is missing.
        ''' </summary>
        Public Enum Special_clouds
            _000 = 0
            _001 = 1
            _089 = 89
            _090 = 90
            Braking_action_poor = 91
            Braking_action_medium_to_poor = 92
            Braking_action_medium = 93
            Braking_action_medium_to_good = 94
            Braking_action_good = 95
            Unreliable = 99
            Missing_not_reported_and_or_or_runway_not_operational = 127
        End Enum

        ''' <summary>
        ''' Codes 0 to 9 describe the surface, from clear and dry to frozen ruts or ridges. 15 is
        ''' missing, and 10 to 14 are unnamed.
        ''' </summary>
        Public Enum Runway_contamination
            Clear_and_dry = 0
            Damp = 1
            Wet_with_water_patches = 2
            Rime_and_frost_covered___depth_normally_less_than_1_mm__ = 3
            Dry_snow = 4
            Wet_snow = 5
            Slush = 6
            Ice = 7
            Compacted_or_rolled_snow = 8
            Frozen_ruts_or_ridges = 9
            Missing_or_not_reported___eg_due_to_runway_clearance_in_progress__ = 15
        End Enum

        ''' <summary>
        ''' Besides 15 for missing, only two states are named: 0 for cleared and 1 for all runways
        ''' closed.
        ''' </summary>
        Public Enum Runway_deposits
            Cleared___CLRD_or__or___ = 0
            All_runways_closed___SNOCLO__ = 1
            Missing_value = 15
        End Enum

        ''' <summary>
        ''' The named values 1, 2, 5 and 9 give the share of runway covered in four bands, so the
        ''' members are not consecutive. 15 is missing.
        ''' </summary>
        Public Enum Runway_friction_coefficient
            Less_than_10percent_of_runway_covered = 1
            _11percent_to_25percent_of_runway_covered = 2
            _25percent_to_50percent_of_runway_covered = 5
            _51percent_to_100percent_of_runway_covered = 9
            Missing_or_not_reported___eg_due_to_runway_clearance_in_progress__ = 15
        End Enum

        ''' <summary>
        ''' Members list issue statuses from normal issue (0) to corrected special report (7), each
        ''' tagged in its name with its text abbreviation such as COR, AMD or CNL. 15 stands for
        ''' missing or not applicable.
        ''' </summary>
        Public Enum Qualifier_for_GTSPP_quality_flag
            Normal_issue = 0
            Correction_to_a_previously_issued_product___COR__ = 1
            Amendment_to_a_previously_issued_product___AMD__ = 2
            Correction_to_a_previously_issued_amended_product___COR_AMD__ = 3
            Cancellation_of_a_previously_issued_product___CNL__ = 4
            No_product_available___NIL__ = 5
            Special_report___SPECI__ = 6
            Corrected_special_report___SPECI_COR__ = 7
            Missing_or_not_applicable = 15
        End Enum
    End Class

    Partial Public Class CLS_TAF_BUFR



        ''' <summary>
        ''' Builds a one-subset message for the chosen edition and adds 3 07 056 as its one
        ''' descriptor, so every descriptor property below starts its path from this entry. The
        ''' originating centre (117) and master table version (16) are written exactly as given.
        ''' </summary>
        Public Sub New(edition As CLS_BUFR_CODEC.BUFR_Edition)
            _bufr = New CLS_BUFR_CODEC(edition)
            _bufr.Section_1.Originating_Or_Generating_Centre = 117
            _bufr.Section_1.Version_Number_Of_Master_Table = 16
            ' Edition 3 keeps the last two digits of the year, edition 4 all four. Each field reads
            ' Now separately, so all of them come from the moment of construction, not from the
            ' time the message is encoded.
            _bufr.Section_1.Year_Of_Century_Edition3_Only = Now.Year Mod 100
            _bufr.Section_1.Year_4digits_Edition4_Only = Now.Year
            _bufr.Section_1.Month = Now.Month
            _bufr.Section_1.Day = Now.Day
            _bufr.Section_1.Hour = Now.TimeOfDay.Hours
            _bufr.Section_1.Minute = Now.Minute
            ' With this flag False, the message is declared to have no optional Section 2.
            _bufr.Section_1.Optional_Section = False

            ' One subset is declared. None of the properties take a subset argument, and each
            ' addresses the single tree under 3 07 056.
            _bufr.Section_3.Number_Of_Data_Subsets = 1
            _bufr.Section_3.Observed_Data = True

            ' Create_Descriptor takes F, X and Y separately. Here 3, 7, 56 stands for the code
            ' 307056 that every property name carries as its first segment.
            Dim d = CLS_BUFR_CODEC.Create_Descriptor(3, 7, 56)
            _bufr.Descriptors.Add(d)

        End Sub

        ''' <summary>
        ''' This is the codec every member of the class reads and writes through. The constructor
        ''' assigns it and the BUFR setter can replace it.
        ''' </summary>
        Dim _bufr As CLS_BUFR_CODEC

        ''' <summary>
        ''' Setting this replaces the codec behind every descriptor property, ToBinary and
        ''' ToFullReport. If it is set to Nothing, each of them throws NullReferenceException on its
        ''' next access.
        ''' </summary>
        Public Property BUFR As CLS_BUFR_CODEC
            Get
                Return _bufr
            End Get
            Set(value As CLS_BUFR_CODEC)
                _bufr = value
            End Set
        End Property


        ''' <summary>
        ''' Encoding is delegated to the codec, so the bytes reflect whatever descriptor values have
        ''' been set by the time of the call.
        ''' </summary>
        Public Function ToBinary() As Byte()
            Return _bufr.ToBinary()
        End Function


        ''' <summary>
        ''' The envelope holds, in order: an eight-digit length followed by "00", CRLF, the
        ''' four-digit INDEX, CRLF, a header line with the station code and DDHHMM, CRLF, the BUFR
        ''' bytes, CRLF, and " 0000000000". Text parts go through ASCIIEncoding, which turns any
        ''' non-ASCII character in STATION_CODE into '?'.
        ''' </summary>
        Public Function ToFullReport(STATION_CODE As String, SPECI As Boolean, Optional INDEX As Integer = 1) As Byte()
            ' Parts are appended in order. The two prefixes are inserted at the front only once
            ' the rest exists, because the length prefix depends on the final size.
            Dim rtn As New List(Of Byte)

            ' The "0000" format pads to at least four digits: INDEX 1 gives "0001", while 12345
            ' keeps all five digits and widens the line.
            Dim index_ As String = Format(INDEX, "0000")


            rtn.AddRange(Text.Encoding.ASCII.GetBytes(index_))
            rtn.AddRange(Text.Encoding.ASCII.GetBytes(vbCrLf))

            ' The day is clamped to at least 1 and hour and minute to at least 0 before
            ' formatting, so hour 00 or minute 00 stays "00". Only the first entry of each
            ' descriptor's Value is read.
            Dim header() As String = {
                                        "????__ ",
                                        STATION_CODE, " ",
                                        Format(Math.Max(1, Day_307056_307052_301011i_004003.Value(1)), "00"),
                                        Format(Math.Max(0, Hour_307056_307052_301012i_004004.Value(1)), "00"),
                                        Format(Math.Max(0, Minute_307056_307052_301012i_004005.Value(1)), "00")
                        }

            ' The header joins "????__ " unchanged, the station code, one space, and the day, hour
            ' and minute from the first time block (the i properties), each as two digits. For
            ' example, day 5, hour 0 and minute 30 give "050030".
            rtn.AddRange(Text.Encoding.ASCII.GetBytes(String.Concat(header)))
            rtn.AddRange(Text.Encoding.ASCII.GetBytes(vbCrLf))
            ' ToBinary runs at this point, so later changes to descriptors do not affect the
            ' returned array.
            rtn.AddRange(ToBinary())
            rtn.AddRange(Text.Encoding.ASCII.GetBytes(vbCrLf))
            ' The trailer is a space and ten zeros, eleven bytes in all.
            rtn.AddRange(Text.Encoding.ASCII.GetBytes(" 0000000000"))

            ' Both inserts go at index 0, so they end up in reverse order: the CRLF goes in first
            ' and the length then lands in front of it.
            rtn.InsertRange(0, System.Text.Encoding.ASCII.GetBytes(vbCrLf))
            ' The count is taken after the leading CRLF is inserted but before this prefix exists,
            ' so it covers everything except these ten characters. With a four-character station
            ' and 200 BUFR bytes: 6 + 18 + 2 + 200 + 2 + 11 + 2 = 241. That gives "0000024100" and
            ' a 251-byte result.
            rtn.InsertRange(0, System.Text.Encoding.ASCII.GetBytes(Format(rtn.Count, "00000000") & "00"))

            Return rtn.ToArray

        End Function


#Region "Section 1"

#End Region

#Region "Section 3"
        ''' <summary>
        ''' Each indexer call takes F, X, Y and an occurrence number and steps one level down the
        ''' tree: from the root 3 07 056, into 3 07 052, then to element 0 01 063. The getter
        ''' returns the descriptor found there and the setter stores a new one at the same place.
        ''' </summary>
        Public Property ICAO_location_identifier_307056_307052_001063 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(0, 1, 63, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(0, 1, 63, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' The last argument picks which occurrence of a repeated descriptor is meant. 0 08 039
        ''' appears three times under 3 07 052; this property takes occurrence 1, and the ii and iii
        ''' properties pass 2 and 3.
        ''' </summary>
        Public Property Time_significance____0___Issue_time_of_forecast___307056_307052_008039i As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(0, 8, 39, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(0, 8, 39, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' The date and time sequences 3 01 011 and 3 01 012 repeat as well, and occurrence 1 here
        ''' corresponds to the i suffix. ToFullReport prints Day, Hour and Minute from this block,
        ''' but not Year or Month.
        ''' </summary>
        Public Property Year_307056_307052_301011i_004001 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 11, 1)(0, 4, 1, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 11, 1)(0, 4, 1, 1) = value
            End Set
        End Property

        Public Property Month_307056_307052_301011i_004002 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 11, 1)(0, 4, 2, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 11, 1)(0, 4, 2, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' ToFullReport reads Value(1) of the descriptor at this path. Replacing it through the
        ''' setter changes the day printed in the header.
        ''' </summary>
        Public Property Day_307056_307052_301011i_004003 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 11, 1)(0, 4, 3, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 11, 1)(0, 4, 3, 1) = value
            End Set
        End Property

        Public Property Hour_307056_307052_301012i_004004 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 12, 1)(0, 4, 4, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 12, 1)(0, 4, 4, 1) = value
            End Set
        End Property

        Public Property Minute_307056_307052_301012i_004005 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 12, 1)(0, 4, 5, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 12, 1)(0, 4, 5, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Product status sits directly under 3 07 052, like the ICAO identifier, with no nested
        ''' sequence in its path.
        ''' </summary>
        Public Property Aviation_product_status_307056_307052_008079 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(0, 8, 79, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(0, 8, 79, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' This is occurrence 2 of 0 08 039. The date and time properties that follow pass 2 at the
        ''' 3 01 011 and 3 01 012 level to match.
        ''' </summary>
        Public Property Time_significance____1___Time_of_commencement_of_period_of_the_forecast___307056_307052_008039ii As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(0, 8, 39, 2)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(0, 8, 39, 2) = value
            End Set
        End Property

        Public Property Year_307056_307052_301011ii_004001 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 11, 2)(0, 4, 1, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 11, 2)(0, 4, 1, 1) = value
            End Set
        End Property

        Public Property Month_307056_307052_301011ii_004002 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 11, 2)(0, 4, 2, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 11, 2)(0, 4, 2, 1) = value
            End Set
        End Property

        Public Property Day_307056_307052_301011ii_004003 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 11, 2)(0, 4, 3, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 11, 2)(0, 4, 3, 1) = value
            End Set
        End Property

        Public Property Hour_307056_307052_301012ii_004004 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 12, 2)(0, 4, 4, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 12, 2)(0, 4, 4, 1) = value
            End Set
        End Property

        Public Property Minute_307056_307052_301012ii_004005 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 12, 2)(0, 4, 5, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 12, 2)(0, 4, 5, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' This is occurrence 3. Its date and time properties pass 3 at the sequence level, while
        ''' the inner element keeps occurrence 1, because each date or time sequence holds each
        ''' element once.
        ''' </summary>
        Public Property Time_significance____2___Time_of_ending_of_period_of_the_forecast___307056_307052_008039iii As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(0, 8, 39, 3)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(0, 8, 39, 3) = value
            End Set
        End Property

        Public Property Year_307056_307052_301011iii_004001 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 11, 3)(0, 4, 1, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 11, 3)(0, 4, 1, 1) = value
            End Set
        End Property

        Public Property Month_307056_307052_301011iii_004002 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 11, 3)(0, 4, 2, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 11, 3)(0, 4, 2, 1) = value
            End Set
        End Property

        Public Property Day_307056_307052_301011iii_004003 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 11, 3)(0, 4, 3, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 11, 3)(0, 4, 3, 1) = value
            End Set
        End Property

        Public Property Hour_307056_307052_301012iii_004004 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 12, 3)(0, 4, 4, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 12, 3)(0, 4, 4, 1) = value
            End Set
        End Property

        Public Property Minute_307056_307052_301012iii_004005 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 12, 3)(0, 4, 5, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 12, 3)(0, 4, 5, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Latitude and longitude share one 3 01 023 sequence, so both pass occurrence 1 there and
        ''' differ only in the element: 0 05 002 versus 0 06 002.
        ''' </summary>
        Public Property Latitude___coarse_accuracy___307056_307052_301023_005002 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 23, 1)(0, 5, 2, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 23, 1)(0, 5, 2, 1) = value
            End Set
        End Property

        Public Property Longitude___coarse_accuracy___307056_307052_301023_006002 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 23, 1)(0, 6, 2, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(3, 1, 23, 1)(0, 6, 2, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Station and barometer heights sit directly under 3 07 052, so their path has no
        ''' intermediate sequence.
        ''' </summary>
        Public Property Height_of_station_ground_above_mean_sea_level_307056_307052_007030 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(0, 7, 30, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(0, 7, 30, 1) = value
            End Set
        End Property

        Public Property Height_of_barometer_above_mean_sea_level_307056_307052_007031 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 52, 1)(0, 7, 31, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 52, 1)(0, 7, 31, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' From here the path switches from 3 07 052 to the sibling sequence 3 07 053 under the
        ''' same root, which holds the wind entries.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground____10m___if_the_actual_value_is_not_available___307056_307053_007032i As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 7, 32, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 7, 32, 1) = value
            End Set
        End Property

        Public Property Wind_direction_307056_307053_011001 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 11, 1, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 11, 1, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' This is occurrence 1 of 0 08 054 within 3 07 053. A property for a later occurrence
        ''' would pass a higher last argument, as the time entries do.
        ''' </summary>
        Public Property Qualifier_for_wind_speed_or_wind_gusts_307056_307053_008054i As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 8, 54, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 8, 54, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Each of the three speed units is its own element (0 11 083 km/h, 0 11 084 knots, 0 11
        ''' 002 m/s). Setting one of these properties leaves the other two as they were.
        ''' </summary>
        Public Property Wind_speed___km_or_h_____see_Note_5___307056_307053_011083 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 11, 83, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 11, 83, 1) = value
            End Set
        End Property

        Public Property Wind_speed___knots_____see_Note_5___307056_307053_011084 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 11, 84, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 11, 84, 1) = value
            End Set
        End Property

        Public Property Wind_speed___m_or_s_____see_Note_5___307056_307053_011002 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 11, 2, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 11, 2, 1) = value
            End Set
        End Property

#End Region

    End Class
End Module
