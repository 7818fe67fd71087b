Imports WindowsService1.MDL_BUFR_CODES.CLS_BUFR_CODEC ' Import the BUFR classes, to make things simplier

Partial Public Module MDL_BUFR_CODES

#Region "Climat BUFR"

        ''' <summary>
        ''' Class for Climat
        ''' </summary>
        ''' <remarks></remarks>
        Partial Public Class CLS_CLIMAT_BUFR
            ''' <summary>
            ''' Descriptor Codes - 8 digit
            ''' </summary>
            ''' <remarks></remarks>
            Public Enum Parameters As Integer

                ''' <summary>
                ''' Each name ends with the sequence path and element descriptor of its entry.
                ''' Trailing i, ii, iii and so on tell repeated descriptors apart in the order they
                ''' occur. Values rise by 2 in that same order, and no two members share a value.
                ''' </summary>
                WMO_block_number_307073_307071_301090_301004_001001 = 2
                WMO_station_number_307073_307071_301090_301004_001002 = 4
                Station_or_site_name_307073_307071_301090_301004_001015 = 6
                Type_of_station_307073_307071_301090_301004_002001 = 8
                Year_307073_307071_301090_301011_004001 = 10
                Month_307073_307071_301090_301011_004002 = 12
                Day_307073_307071_301090_301011_004003 = 14
                Hour_307073_307071_301090_301012_004004 = 16
                Minute_307073_307071_301090_301012_004005 = 18
                Latitude___high_accuracy___307073_307071_301090_301021_005001 = 20
                Longitude___high_accuracy___307073_307071_301090_301021_006001 = 22
                Height_of_station_ground_above_mean_sea_level_307073_307071_301090_007030 = 24
                Height_of_barometer_above_mean_sea_level_307073_307071_301090_007031 = 26
                Short_time_displacement______UTC___LST_____see_Note_1___307073_307071_004074 = 28
                Time_period______number_of_days_in_the_month___307073_307071_004023i = 30
                First_order_statistics______4_mean_value___307073_307071_008023i = 32
                Pressure_307073_307071_010004 = 34
                Pressure_reduced_to_mean_sea_level_307073_307071_010051 = 36
                Pressure___standard_level_____for_lowland_stations____missing_value___307073_307071_007004 = 38
                Geopotential_height_of_the_standard_level___for_lowland_stations____missing_value___307073_307071_010009 = 40
                Height_of_sensor_above_local_ground___see_Note_3___307073_307071_007032i = 42
                Temperature_or_dry_bulb_temperature_307073_307071_012101i = 44
                Indicator_to_specify_observing_method_for_extreme_temperatures_307073_307071_002051 = 46
                Principal_time_of_daily_reading_of_maximum_temperature_307073_307071_004051 = 48
                Maximum_temperature_at_height_specified_past_24_hours_307073_307071_012118 = 50
                Principal_time_of_daily_reading_of_minimum_temperature_307073_307071_004052 = 52
                Minimum_temperature_at_height_specified_past_24_hours_307073_307071_012119 = 54
                Vapour_pressure_307073_307071_013004 = 56
                First_order_statistics______63_missing_value___307073_307071_008023ii = 58
                Standard_deviation_of_daily_mean_temperature_307073_307071_012151 = 60
                Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_307073_307071_007032ii = 62
                Qualifier_for_number_of_missing_values_in_calculation_of_statistic___1___pressure_____2___temperature_____4___vapour_pressure_____7___maximum_temperature_____8___minimum_temperature___307073_307071_008050i_ = 64
                Total_number_of_missing_entities___days___307073_307071_008020i_ = 66
                Total_sunshine_307073_307071_014032 = 68
                Total_sunshine_307073_307071_014033 = 70
                Qualifier_for_number_of_missing_values_in_calculation_of_statistic___6___sunshine_duration___307073_307071_008050ii = 72
                Total_number_of_missing_entities___days___307073_307071_008020ii = 74
                Conditions_for_which_number_of_days_of_occurrence_follows_307073_307071_008052i_ = 76
                Total_number___of_days___307073_307071_008022i_ = 78
                Height_of_sensor_above_local_ground___see_Note_3___307073_307071_007032iii = 80
                Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053i = 82
                Day_307073_307071_004003i = 84
                Highest_daily_mean_temperature_307073_307071_012152 = 86
                Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053ii = 88
                Day_307073_307071_004003ii = 90
                Lowest_daily_mean_temperature_307073_307071_012153 = 92
                Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053iii = 94
                Day_307073_307071_004003iii = 96
                First_order_statistics______2_maximum_value___307073_307071_008023iii = 98
                Temperature_or_dry_bulb_temperature_307073_307071_012101ii = 100
                Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053iiii = 102
                Day_307073_307071_004003iiii = 104
                First_order_statistics______3_minimum_value___307073_307071_008023iiii = 106
                Temperature_or_dry_bulb_temperature_307073_307071_012101iii = 108
                First_order_statistics______63_missing_value___307073_307071_008023iiiii = 110
                Height_of_sensor_above_local_ground___see_Note_3___307073_307071_007032iiii = 112
                Type_of_instrumentation_for_wind_measurement_307073_307071_002002 = 114
                Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053iiiii = 116
                Day_307073_307071_004003iiiii = 118
                Maximum_instantaneous_wind_speed_307073_307071_011046 = 120
                Day_of_occurrence_qualifier___set_to_missing____3_to_cancel_the_previous_value___307073_307071_008053iiiiii = 122
                Day______1_____see_Note_2___307073_307071_004003iiiiii = 124
                Hour______6_____see_Note_2___307073_307071_004004 = 126
                Time_period______number_of_days_in_the_month_____see_Note_2___307073_307071_004023ii = 128
                Height_of_sensor_above_local_ground___see_Note_3___307073_307071_007032iiiii = 130
                Total_accumulated_precipitation_307073_307071_013060 = 132
                Frequency_group_precipitation_307073_307071_013051 = 134
                Number_of_days_with_precipitation_equal_to_or_more_than_1_mm_307073_307071_004053 = 136
                Qualifier_for_number_of_missing_values_in_calculation_of_statistic___5_307073_307071_008050iii = 138
                Total_number_of_missing_entities___days___307073_307071_008020iii = 140
                Conditions_for_which_number_of_days_of_occurrence_follows_307073_307071_008052ii_ = 142
                Total_number___of_days___307073_307071_008022ii_ = 144
                Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053iiiiiii = 146
                Day_307073_307071_004003iiiiiii = 148
                Highest_daily_amount_of_precipitation_307073_307071_013052 = 150
                Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307073_307071_007032iiiiii = 152
                ''' <summary>
                ''' The entries from here on belong to 3 07 072, the reference-period block; the
                ''' entries above belong to 3 07 071. Repeated elements are numbered again from i
                ''' within this block.
                ''' </summary>
                Year___of_beginning_of_the_reference_period___307073_307072_004001i = 154
                Year___of_ending_of_the_reference_period___307073_307072_004001ii = 156
                Month_307073_307072_004002i = 158
                Day______1_____see_Note_1___307073_307072_004003i = 160
                Hour______0_____see_Note_1___307073_307072_004004i = 162
                Short_time_displacement______UTC___LST_____see_Note_1___307073_307072_004074 = 164
                Time_period______1___307073_307072_004022i = 166
                First_order_statistics______4_mean_value___307073_307072_008023i = 168
                Pressure_307073_307072_010004 = 170
                Pressure_reduced_to_Mean_Sea_Level_307073_307072_010051 = 172
                Pressure___standard_level___307073_307072_007004 = 174
                Geopotential_height_of_the_standard_level_307073_307072_010009 = 176
                Height_of_sensor_above_local_ground___see_Note_3___307073_307072_007032i = 178
                Temperature_or_dry_bulb_temperature_307073_307072_012101 = 180
                Indicator_to_specify_observing_method_for_extreme_temperatures____2_307073_307072_002051 = 182
                Principal_time_of_daily_reading_of_maximum_temperature_307073_307072_004051 = 184
                Maximum_temperature_at_height_specified_past_24_hours_307073_307072_012118 = 186
                Principal_time_of_daily_reading_of_minimum_temperature_307073_307072_004052 = 188
                Minimum_temperature_at_height_specified_past_24_hours_307073_307072_012119 = 190
                Vapour_pressure_307073_307072_013004 = 192
                Standard_deviation_of_daily_mean_temperature_307073_307072_012151 = 194
                Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307073_307072_007032ii = 196
                Total_sunshine_307073_307072_014032 = 198
                First_order_statistics______63_missing_value___307073_307072_008023ii = 200
                Year___of_beginning_of_the_reference_period___307073_307072_004001iii = 202
                Year___of_ending_of_the_reference_period___307073_307072_004001iiii = 204
                Month_307073_307072_004002ii = 206
                Day______1_____see_Note_2___307073_307072_004003ii = 208
                Hour______6_____see_Note_2___307073_307072_004004ii = 210
                Time_period______1___307073_307072_004022ii = 212
                Height_of_sensor_above_local_ground___see_Note_3___307073_307072_007032iii = 214
                First_order_statistics______4_mean_value___307073_307072_008023iii = 216
                Total_accumulated_precipitation_307073_307072_013060 = 218
                Number_of_days_with_precipitation_equal_to_or_more_than_1_mm_307073_307072_004053 = 220
                First_order_statistics______63_missing_value___307073_307072_008023iiii = 222
                Qualifier_for_number_of_missing_values_in_calculation_of_statistic___1___pressure_____2___temperature_____3___extreme_temperatures_____see_Note_4_____4___vapour_pressure_____5___precipitation_____6___sunshine_duration_____7___maximum_temperature_____see_Note_4___307073_307072_008050_ = 224
                Total_number_of_missing_entities___years_____see_Note_4___307073_307072_008020_ = 226

            End Enum


            ''' <summary>
            ''' Code Table 0-20-044 Qualifier for number of missing values in calculation
            ''' of statistic
            ''' </summary>
            ''' <remarks></remarks>
            Enum Qualifier_for_number_of_missing_values_in_calculation_of_statistic
                ''' <summary>
                ''' Members carry the code table figures as their values. 10 to 14 have no member
                ''' here, and 15 is the missing value.
                ''' </summary>
                Pressure = 1
                Temperature = 2
                Extreme_temperature = 3
                Vapour_pressure = 4
                Precipitation = 5
                Sunshine_duration = 6
                Maximum_temperature = 7
                Minimum_temperature = 8
                Wind = 9
                Missing_value = 15
            End Enum

            ''' <summary>
            ''' Code Table 0-02-002 Type of instrumentation for wind measurement
            ''' </summary>
            ''' <remarks></remarks>
            Enum Type_of_instrumentation_for_wind_measurement
                ''' <summary>
                ''' Values follow Code Table 0-02-002. 3 is the missing value, and 0 to 2 are the
                ''' defined codes.
                ''' </summary>
                Automatic = 0
                Manned = 1
                Hybrid___both_manned_and_automatic = 2
                Missing_value = 3
            End Enum

            ''' <summary>
            ''' Code Table 0-08-054 Qualifier for wind speed or wind gusts
            ''' </summary>
            ''' <remarks></remarks>
            Enum Qualifier_for_wind_speed_or_wind_gusts
                ''' <summary>
                ''' 2 has no member here, and 3 is the missing value.
                ''' </summary>
                Value_occurred_on_only_one_day_in_the_month = 0
                Value_occurred_on_more_than_one_day_in_the_month = 1
                Missing_value = 3
            End Enum

            ''' <summary>
            ''' Code Table 0-02-002 Type of instrumentation for wind measurement
            ''' </summary>
            ''' <remarks></remarks>
            Enum Type_of_measuring_equipment_used
                ''' <summary>
                ''' Numbering starts at 1, and 4 is the missing value.
                ''' </summary>
                Certified_Instruments = 1
                Originally_measured_in_knots = 2
                Originally_measured_in_km_h_1 = 3
                Missing_value = 4
            End Enum
        End Class
#End Region

#Region "METAR TAF - BUFR"

        ''' <summary>
        ''' BUFR Class for the Metar Gateway
        ''' </summary>
        ''' <remarks></remarks>
        Partial Public Class CLS_METAR_BUFR


            ''' <summary>
            ''' Initialize the BUfr code
            ''' </summary>
            ''' <remarks></remarks>
            Sub New(ByVal edition As BUFR_Edition)

                ' The codec is created for the chosen edition, and all the Section 1 and Section 3
                ' defaults below are then set on it. A codec assigned later through the BUFR
                ' property does not receive these defaults.
                _bufr = New CLS_BUFR_CODEC(edition)

                'Set the default BUFR parameters
                _bufr.Section_1.Originating_Or_Generating_Centre = 117

                _bufr.Section_1.Version_Number_Of_Master_Table = 16

                ' Mod 100 keeps only the last two digits of the current year, as the edition-3
                ' field name calls for. A year ending in 05 is stored as 5.
                _bufr.Section_1.Year_Of_Century_Edition3_Only = Now.Year Mod 100
                _bufr.Section_1.Year_4digits_Edition4_Only = Now.Year

                ' Now is local machine time, so the Section 1 month, day, hour and minute follow
                ' the server clock and time zone at the moment this object is built, not the
                ' observation time.
                _bufr.Section_1.Month = Now.Month

                _bufr.Section_1.Day = Now.Day

                _bufr.Section_1.Hour = Now.TimeOfDay.Hours

                _bufr.Section_1.Minute = Now.Minute

                _bufr.Section_1.Optional_Section = False

                ' One subset per message. Every accessor below reads occurrence 1 of the top
                ' sequence, so one object carries one observation.
                _bufr.Section_3.Number_Of_Data_Subsets = 1

                _bufr.Section_3.Observed_Data = True

                'Add the parameters to the table
                Dim ADS As CLS_Descriptor = Create_Descriptor(3, 7, 51)
                ' 3 07 051 is the only top-level descriptor added. It expands into 3 07 045 and 3
                ' 07 046 as listed in the layout comment, and every property below starts its path
                ' from this entry.
                _bufr.Descriptors.Add(ADS)

            End Sub

            ''' <summary>
            ''' Gets or sets the BUFR message
            ''' </summary>
            ''' <remarks></remarks>
            Public Property BUFR() As CLS_BUFR_CODEC
                Get
                    Return _bufr
                End Get
                Set(ByVal value As CLS_BUFR_CODEC)
                    ' The accessors below index into _bufr by the 3 07 051 path. A codec assigned
                    ' here must hold that sequence at its top level for them to reach their
                    ' descriptors.
                    _bufr = value
                End Set
            End Property
            ''' <summary>
            ''' Serialize BUFR to array of byte
            ''' </summary>
            ''' <returns></returns>
            ''' <remarks></remarks>
            Public Function ToBinary() As Byte()
                ' The output is only the encoded message. ToFullReport wraps it in the index,
                ' heading, trailer and length prefix.
                Return _bufr.ToBinary()
            End Function
            ''' <summary>
            ''' Add the standard message header to the code
            ''' </summary>
            ''' <param name="STATION_CODE">The message station code ussualy 4 digit</param>
            ''' <param name="SPECI">Tells if the report is SPECI</param>
            ''' <remarks></remarks>
            Public Function ToFullReport(ByVal STATION_CODE As String, ByVal SPECI As Boolean, Optional ByVal INDEX As Integer = 1) As Byte()
                ' Bytes are gathered in a list because two pieces, the leading CRLF and the length
                ' prefix, can only be placed at the front once everything after them is known.
                Dim DATA_ As New List(Of Byte)
                ' Format pads the index to at least four digits, so 1 becomes "0001". It does not
                ' cut longer values, so an index of 10000 or more writes five or more characters
                ' and shifts every later byte. When the caller passes no index, the default of 1
                ' is used.
                DATA_.AddRange(System.Text.Encoding.ASCII.GetBytes(Format(INDEX, "0000")))

                DATA_.AddRange(System.Text.Encoding.ASCII.GetBytes(vbCrLf))

                ' The heading is "ISPD45 " for a special report and "ISAD42 " otherwise, then the
                ' station code as given, a space, and the day, hour and minute as two digits each.
                ' For example, day 5, hour 9, minute 30 gives "050930". These values come from the
                ' observation's own date and time descriptors, not from the Section 1 time set in
                ' the constructor. Math.Max prints a day below 1 as "01" and an hour or minute
                ' below 0 as "00", so a negative value never puts a minus sign in the heading. The
                ' station code is neither checked nor padded, so its length goes straight into the
                ' heading and into the total length.
                DATA_.AddRange(System.Text.Encoding.ASCII.GetBytes(IIf(SPECI, "ISPD45 ", _
                                                                       "ISAD42 ") & STATION_CODE & " " & _
                                                                   Format(Math.Max(1, Day_307051_307045_301011_004003.Value(1)), "00") & _
                                                                   Format(Math.Max(0, Hour_307051_307045_301012_004004.Value(1)), "00") & _
                                                                   Format(Math.Max(0, Minute_307051_307045_301012_004005.Value(1)), "00")))


                DATA_.AddRange(System.Text.Encoding.ASCII.GetBytes(vbCrLf))

                ' The encoded message is copied in between two CRLFs as raw bytes. Any byte value,
                ' including CR or LF, can therefore appear inside this part.
                DATA_.AddRange(Me.ToBinary)

                DATA_.AddRange(System.Text.Encoding.ASCII.GetBytes(vbCrLf))

                ' This trailer is counted in the length prefix, so changing its text changes the
                ' prefix value.
                DATA_.AddRange(System.Text.Encoding.ASCII.GetBytes(" 0000000000"))

                ' This CRLF is placed at position 0 before the length is taken, so it sits between
                ' the length prefix and the index and is included in that length. If this line and
                ' the next were swapped, the CRLF would land ahead of the prefix and be left out
                ' of the count.
                DATA_.InsertRange(0, System.Text.Encoding.ASCII.GetBytes(vbCrLf))

                ' The length prefix is inserted last so that DATA_.Count covers every byte already
                ' in the list, including the leading CRLF added on the line above. It does not
                ' count its own ten characters. It is written as eight zero-padded digits followed
                ' by a literal "00". Example: index 1, station "ABCD" and a 100-byte BUFR body
                ' give 2 + 4 + 2 + 18 + 2 + 100 + 2 + 11 = 141 bytes, so the prefix is
                ' "0000014100" and 151 bytes are returned. A count above 99,999,999 would print
                ' more than eight digits and widen the prefix.
                DATA_.InsertRange(0, System.Text.Encoding.ASCII.GetBytes(Format(DATA_.Count, "00000000") + "00"))

                Return DATA_.ToArray
            End Function

            '3 07 051
            '  3 07 045
            '    0 01 063 ICAO LOCATION INDICATOR
            '    0 08 079 Aviation product status (routine, special, corrected, not available)
            '    0 02 001 Type of station  
            '    3 01 011 Date
            '      0 04 001 Year
            '      0 04 002 Month
            '      0 04 003 Day
            '    3 01 012 Time
            '      0 04 004 Hour
            '      0 04 005 Minute
            '    3 01 023 Latitude/longitude
            '      0 05 002 Latitude (COARSE ACCURACY)
            '      0 06 002 Longitude (COARSE ACCURACY)
            '    0 07 030 Height of station ground above mean sea level
            '    0 07 031 Height of barometer above mean sea level
            '    0 07 032 Height of sensor above local ground (10m if the actual value is not available)
            '    0 11 001 Wind direction  
            '    0 11 016 Extreme counterclockwise wind direction of a variable wind
            '    0 11 017 Extreme clockwise wind direction of a variable wind
            '    0 08 054 Qualifier for wind speed or wind gusts 
            '    0 11 083 Wind speed, (km/h to be reported as m/s in coding)
            '    0 11 084 Wind speed, (knot to be reported as m/s in coding)
            '    0 11 002 Wind speed (m/s)
            '    0 08 054 Qualifier for wind speed or wind gusts 
            '    0 11 085 Maximum wind speed (gusts), (km/h to be reported as m/s in coding)
            '    0 11 086 Maximum wind speed (gusts), (knot to be reported as m/s in coding)
            '    0 11 041 Maximum wind speed (gusts) (m/s)
            '    0 08 054 Qualifier for wind speed or wind gusts (missing, to cancel the previous value)
            '    0 07 032 Height of sensor above local ground (2m if the actual value is not available)
            '    0 12 023 Temperature (Celsius)
            '    0 12 024 Dew-point temperature (Celsius)
            '    0 07 032 Height of sensor above local ground (missing, to cancel the previous value)
            '    0 10 052 Altimeter setting (QNH)
            '    0 20 009 General Weather Indicator (@ for TAF or = for METAR)
            '  3 07 046
            '    0 20 060 Prevailing visibility

            ''' <summary>
            ''' Represents ICAO LOCATION INDICATOR
            ''' </summary>
            ''' <remarks></remarks>
            Public Property ICAO_location_indicator_307051_307045_001063() As CLS_Descriptor
                Get
                    ' Each accessor walks the nested sequence path. The last of the four numbers
                    ' picks which occurrence of that descriptor inside its parent sequence is
                    ' meant, starting at 1. Getter and setter use the same path, so setting a
                    ' property replaces the descriptor at that position.
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 1, 63, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 1, 63, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Aviation product status (routine special corrected not available)
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Aviation_product_status___routine_special_corrected_not_available___307051_307045_008079() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 8, 79, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 8, 79, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Type of station
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Type_of_station_307051_307045_002001() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 2, 1, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 2, 1, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Year
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Year_307051_307045_301011_004001() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(3, 1, 11, 1)(0, 4, 1, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(3, 1, 11, 1)(0, 4, 1, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Month
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Month_307051_307045_301011_004002() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(3, 1, 11, 1)(0, 4, 2, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(3, 1, 11, 1)(0, 4, 2, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Day
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Day_307051_307045_301011_004003() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(3, 1, 11, 1)(0, 4, 3, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(3, 1, 11, 1)(0, 4, 3, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Hour
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Hour_307051_307045_301012_004004() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(3, 1, 12, 1)(0, 4, 4, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(3, 1, 12, 1)(0, 4, 4, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Minute
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Minute_307051_307045_301012_004005() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(3, 1, 12, 1)(0, 4, 5, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(3, 1, 12, 1)(0, 4, 5, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Latitude (COARSE ACCURACY)
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Latitude___coarse_accuracy___307051_307045_301023_005002() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(3, 1, 23, 1)(0, 5, 2, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(3, 1, 23, 1)(0, 5, 2, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Longitude (COARSE ACCURACY)
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Longitude___coarse_accuracy___307051_307045_301023_006002() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(3, 1, 23, 1)(0, 6, 2, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(3, 1, 23, 1)(0, 6, 2, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Height of station ground above mean sea level
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Height_of_station_ground_above_mean_sea_level_307051_307045_007030() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 7, 30, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 7, 30, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Height of barometer above mean sea level
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Height_of_barometer_above_mean_sea_level_307051_307045_007031() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 7, 31, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 7, 31, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Height of sensor above local ground 10m if the actual value is not available
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Height_of_sensor_above_local_ground____10m___if_the_actual_value_is_not_available___307051_307045_007032i() As CLS_Descriptor
                Get
                    ' 0 07 032 appears three times in 3 07 045. Occurrence 1 comes before the wind
                    ' group, 2 before the temperatures, and 3 after the dew point.
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 7, 32, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 7, 32, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Wind direction
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Wind_direction_307051_307045_011001() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 11, 1, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 11, 1, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Extreme counterclockwise wind direction of a variable wind
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Extreme_counterclockwise_wind_direction_of_a_variable_wind_307051_307045_011016() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 11, 16, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 11, 16, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Extreme clockwise wind direction of a variable wind
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Extreme_clockwise_wind_direction_of_a_variable_wind_307051_307045_011017() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 11, 17, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 11, 17, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Qualifier for wind speed or wind gusts 
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Qualifier_for_wind_speed_or_wind_gusts_307051_307045_008054i() As CLS_Descriptor
                Get
                    ' 0 08 054 appears three times in 3 07 045. Occurrence 1 comes before the mean
                    ' wind speeds, 2 before the gust speeds, and 3 after them.
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 8, 54, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 8, 54, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Wind speed (km/h to be reported as m/s in coding)
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Wind_speed___km_or_h_____see_Note_5___307051_307045_011083() As CLS_Descriptor
                Get
                    ' Per the layout comment, km/h and knot speeds are reported as m/s in coding.
                    ' The three slots for km/h, knots and m/s are separate descriptors.
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 11, 83, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 11, 83, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Wind speed (knot to be reported as m/s in coding)
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Wind_speed___knots_____see_Note_5___307051_307045_011084() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 11, 84, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 11, 84, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Wind speed (m/s) 
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Wind_speed___m_or_s_____see_Note_5___307051_307045_011002() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 11, 2, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 11, 2, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Qualifier for wind speed or wind gusts
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Qualifier_for_wind_speed_or_wind_gusts_307051_307045_008054ii() As CLS_Descriptor
                Get
                    ' Occurrence 2 is the qualifier placed before the three gust speed slots.
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 8, 54, 2)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 8, 54, 2) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Maximum wind speed (gusts) (km/h to be reported as m/s in coding)
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Maximum_wind_speed___gusts_____km_or_h_____see_Note_6___307051_307045_011085() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 11, 85, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 11, 85, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Maximum wind speed (gusts) (knot to be reported as m/s in coding)
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Maximum_wind_speed___gusts_____knots_____see_Note_6___307051_307045_011086() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 11, 86, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 11, 86, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Maximum wind speed (gusts) (m/s) 
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Maximum_wind_speed___gusts_____m_or_s_____see_Note_6___307051_307045_011041() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 11, 41, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 11, 41, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Qualifier for wind speed or wind gusts (missing, to cancel the previous value)
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Qualifier_for_wind_speed_or_wind_gusts____missing___to_cancel_the_previous_value___307051_307045_008054iii() As CLS_Descriptor
                Get
                    ' Occurrence 3 follows the gust speeds. The layout comment gives it as
                    ' missing, to cancel the previous qualifier.
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 8, 54, 3)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 8, 54, 3) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Height of sensor above local ground 2m if the actual value is not available
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Height_of_sensor_above_local_ground____2m___if_the_actual_value_is_not_available___307051_307045_007032ii() As CLS_Descriptor
                Get
                    ' Occurrence 2 is the sensor height for temperature and dew point. The layout
                    ' comment gives 2m when the real value is not known.
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 7, 32, 2)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 7, 32, 2) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Temperature/dry-bulb temperature (Celsius) 
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Temperature___Celsius___307051_307045_012023() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 12, 23, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 12, 23, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Dew-point temperature (Celsius) 
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Dew_point___Celsius___307051_307045_012024() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 12, 24, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 12, 24, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Height of sensor above local ground (missing, to cancel the previous value)
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307051_307045_007032iii() As CLS_Descriptor
                Get
                    ' Occurrence 3 follows the dew point. The layout comment gives it as missing,
                    ' to cancel the earlier sensor height.
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 7, 32, 3)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 7, 32, 3) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Altimeter setting (QNH) 
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Altimeter_setting___QNH___307051_307045_010052() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 10, 52, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 10, 52, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents General Weather Indicator (@ for TAF or = for METAR)
            ''' </summary>
            ''' <remarks></remarks>
            Public Property General_Weather_Indicator_TAF_or_METAR_307051_307045_020009() As CLS_Descriptor
                Get
                    Return _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 20, 9, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 45, 1)(0, 20, 9, 1) = value
                End Set
            End Property
            ''' <summary>
            ''' Represents Prevailing visibility
            ''' </summary>
            ''' <remarks></remarks>
            Public Property Prevailing_visibility_307051_307046_020060() As CLS_Descriptor
                Get
                    ' Visibility sits in 3 07 046, the second member of 3 07 051, not in 3 07 045
                    ' like every field above.
                    Return _bufr(3, 7, 51, 1)(3, 7, 46, 1)(0, 20, 60, 1)
                End Get
                Set(ByVal value As CLS_Descriptor)
                    _bufr(3, 7, 51, 1)(3, 7, 46, 1)(0, 20, 60, 1) = value
                End Set
            End Property
        End Class

#End Region

End Module
