' Defines code tables for TAF encoding and builds a coastal SYNOP BUFR message around a
' CLS_BUFR_CODEC instance. CLS_TAF_BUFR gains enumerations: one lists TAF data items with fixed
' numeric keys, and the others hold code-table values. In CLS_SYNOP_COASTAL_BUFR, the constructor
' fills section 1 and section 3 metadata and adds the root sequence descriptor 3 07 079. Each
' property then reaches one element by walking down from that root. ToBinary and ToFullReport
' serialise whatever the codec holds at that moment. All members share the single _bufr field, so
' replacing it through the BUFR property redirects every property and both output methods to the
' new codec.
#Region "Imports"

Imports System.Text
Imports System.Math

#End Region

Partial Public Module MDL_BUFR_CODES

#Region "Classes"

    Partial Public Class CLS_TAF_BUFR
        ''' <summary>
        ''' Keys for the TAF data items, rising by two from 2 to 192 over 96 members with no gaps or
        ''' repeats. Each name ends with the chain of descriptors that leads to the element. The
        ''' element with the same descriptor can occur several times in one sequence (0 08 054, 0 08
        ''' 039, 0 07 032), so the suffixes i, ii and iii keep those names distinct. A trailing
        ''' underscore marks the copies that sit under 3 07 055.
        ''' </summary>
        Public Enum Parameters
            ICAO_location_identifier_307056_307052_001063 = 2
            Time_significance____0___Issue_time_of_forecast___307056_307052_008039i = 4
            Year_307056_307052_301011i_004001 = 6
            Month_307056_307052_301011i_004002 = 8
            Day_307056_307052_301011i_004003 = 10
            Hour_307056_307052_301012i_004004 = 12
            Minute_307056_307052_301012i_004005 = 14
            Aviation_product_status_307056_307052_008079 = 16
            Time_significance____1___Time_of_commencement_of_period_of_the_forecast___307056_307052_008039ii = 18
            Year_307056_307052_301011ii_004001 = 20
            Month_307056_307052_301011ii_004002 = 22
            Day_307056_307052_301011ii_004003 = 24
            Hour_307056_307052_301012ii_004004 = 26
            Minute_307056_307052_301012ii_004005 = 28
            Time_significance____2___Time_of_ending_of_period_of_the_forecast___307056_307052_008039iii = 30
            Year_307056_307052_301011iii_004001 = 32
            Month_307056_307052_301011iii_004002 = 34
            Day_307056_307052_301011iii_004003 = 36
            Hour_307056_307052_301012iii_004004 = 38
            Minute_307056_307052_301012iii_004005 = 40
            Latitude___coarse_accuracy___307056_307052_301023_005002 = 42
            Longitude___coarse_accuracy___307056_307052_301023_006002 = 44
            Height_of_station_ground_above_mean_sea_level_307056_307052_007030 = 46
            Height_of_barometer_above_mean_sea_level_307056_307052_007031 = 48
            Height_of_sensor_above_local_ground____10m___if_the_actual_value_is_not_available___307056_307053_007032i = 50
            Wind_direction_307056_307053_011001 = 52
            Qualifier_for_wind_speed_or_wind_gusts_307056_307053_008054i = 54
            Wind_speed___km_or_h_____see_Note_5___307056_307053_011083 = 56
            Wind_speed___knots_____see_Note_5___307056_307053_011084 = 58
            Wind_speed___m_or_s_____see_Note_5___307056_307053_011002 = 60
            Qualifier_for_wind_speed_or_wind_gusts_307056_307053_008054ii = 62
            Maximum_wind_speed___gusts_____km_or_h_____see_Note_6___307056_307053_011085 = 64
            Maximum_wind_speed___gusts_____knots_____see_Note_6___307056_307053_011086 = 66
            Maximum_wind_speed___gusts_____m_or_s_____see_Note_6___307056_307053_011041 = 68
            Qualifier_for_wind_speed_or_wind_gusts____missing___to_cancel_the_previous_value___307056_307053_008054iii = 70
            Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307056_307053_007032ii = 72
            General_weather_indicator_307056_307053_020009 = 74
            Prevailing_visibility_307056_307053_020060 = 76
            Number_of_replication___up_to_3___307056_307053_307014_031001 = 78
            Significant_present_weather_307056_307053_307014_020019_ = 80
            Number_of_replications_307056_307053_307047_031001 = 82
            Vertical_significance_307056_307053_307047_008002_ = 84
            Cloud_amount_307056_307053_307047_020011_ = 86
            Cloud_type_307056_307053_307047_020012_ = 88
            Height_of_base_of_cloud___m___307056_307053_307047_020013_ = 90
            Height_of_base_of_cloud___feet___307056_307053_307047_020092_ = 92
            Vertical_visibility___m___307056_307053_307047_020002 = 94
            Vertical_visibility___feet___307056_307053_307047_020091 = 96
            Height_of_sensor_above_local_ground____2m___if_the_actual_value_is_not_available___307056_307054_007032i = 98
            Time_significance____3___Forecast_time_of_maximum_temperature___307056_307054_008039i = 100
            Day_307056_307054_004003i = 102
            Hour_307056_307054_004004i = 104
            First_order_statistics____3___Minimum___307056_307054_008023i = 106
            Temperature___Celsius___307056_307054_012023i = 108
            Time_significance____4___Forecast_time_of_minimum_temperature___307056_307054_008039ii = 110
            Day_307056_307054_004003ii = 112
            Hour_307056_307054_004004ii = 114
            First_order_statistics____2___Maximum___307056_307054_008023ii = 116
            Temperature___Celsius___307056_307054_012023ii = 118
            First_order_statistics____missing___to_cancel_the_previous_value___307056_307054_008023iii = 120
            Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307056_307054_007032ii = 122
            ''' <summary>
            ''' This entry sits directly under 3 07 056 rather than inside a nested sequence. The 3
            ''' 07 055 entries that follow it repeat the wind, weather and cloud items of 3 07 053,
            ''' each with a trailing underscore.
            ''' </summary>
            Replication_factor_307056_031001 = 124
            Probability_of_following_event_307056_307055_033045_ = 126
            Change_qualifier_for_an_aerodrome_forecast_307056_307055_008016_ = 128
            Time_significance____5___Time_of_beginning_of_the_forecast_change___307056_307055_008039i_ = 130
            Day_307056_307055_004003i_ = 132
            Hour_307056_307055_301012i_004004_ = 134
            Minute_307056_307055_301012i_004005_ = 136
            Time_significance____6___Time_of_ending_of_the_forecast_change___307056_307055_008039ii_ = 138
            Day_307056_307055_004003ii_ = 140
            Hour_307056_307055_301012ii_004004_ = 142
            Minute_307056_307055_301012ii_004005_ = 144
            Height_of_sensor_above_local_ground____10m___if_the_actual_value_is_not_available___307056_307055_307053_007032i_ = 146
            Wind_direction_307056_307055_307053_011001_ = 148
            Qualifier_for_wind_speed_or_wind_gusts_307056_307055_307053_008054i_ = 150
            Wind_speed___km_or_h_____see_Note_5___307056_307055_307053_011083_ = 152
            Wind_speed___knots_____see_Note_5___307056_307055_307053_011084_ = 154
            Wind_speed___m_or_s_____see_Note_5___307056_307055_307053_011002_ = 156
            Qualifier_for_wind_speed_or_wind_gusts_307056_307055_307053_008054ii_ = 158
            Maximum_wind_speed___gusts_____km_or_h_____see_Note_6___307056_307055_307053_011085_ = 160
            Maximum_wind_speed___gusts_____knots_____see_Note_6___307056_307055_307053_011086_ = 162
            Maximum_wind_speed___gusts_____m_or_s_____see_Note_6___307056_307055_307053_011041_ = 164
            Qualifier_for_wind_speed_or_wind_gusts____missing___to_cancel_the_previous_value___307056_307055_307053_008054iii_ = 166
            Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307056_307055_307053_007032ii_ = 168
            General_weather_indicator_307056_307055_307053_020009_ = 170
            Prevailing_visibility_307056_307055_307053_020060_ = 172
            Number_of_replication___up_to_3___307056_307055_307053_307014_031001_ = 174
            Significant_present_weather_307056_307055_307053_307014_020019_ = 176
            Number_of_replications_307056_307055_307053_307047_031001_ = 178
            Vertical_significance_307056_307055_307053_307047_008002_ = 180
            Cloud_amount_307056_307055_307053_307047_020011_ = 182
            Cloud_type_307056_307055_307053_307047_020012_ = 184
            Height_of_base_of_cloud___m___307056_307055_307053_307047_020013_ = 186
            Height_of_base_of_cloud___feet___307056_307055_307053_307047_020092_ = 188
            Vertical_visibility___m___307056_307055_307053_307047_020002_ = 190
            Vertical_visibility___feet___307056_307055_307053_307047_020091_ = 192

        End Enum

        ''' <summary>
        ''' Despite the enum's name, its members are report-status codes: normal issue, COR, AMD,
        ''' COR AMD, CNL, NIL, SPECI and SPECI COR. Values 8 to 14 have no member. Casting such a
        ''' number to this enum still succeeds in Visual Basic, but the result has no name.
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
            ''' <summary>
            ''' Missing is 15, not the next free number, so code that tests for missing must compare
            ''' against this member rather than against the count of members.
            ''' </summary>
            Missing_or_not_applicable = 15
        End Enum

        ''' <summary>
        ''' Change-group qualifiers: 0 NOSIG, 1 BECMG, 2 TEMPO, 3 FM, and 7 for missing. Values 4 to
        ''' 6 are unnamed.
        ''' </summary>
        Public Enum Qualifier_of_the_time_when_the_forecast_change_is_expected
            NOSIG = 0
            BECMG = 1
            TEMPO = 2
            FM = 3
            Missing_value = 7
        End Enum

        ''' <summary>
        ''' Despite the enum's name, its members qualify a reported wind speed or gust. Either the
        ''' value is as reported, or the true speed is greater, shown as P in METAR, TAF or SPECI.
        ''' Value 7 means missing.
        ''' </summary>
        Public Enum Sample_scanning_mode_significance
            Wind_speed_or_gust_is_as_reported = 0
            Wind_speed_is_greater_than_that_reported___P_in_METAR_or_TAF_or_SPECI__ = 1
            Missing_value = 7
        End Enum

        ''' <summary>
        ''' Vertical significance codes: 0 to 11 for observer-reported layers and cloud classes, 20
        ''' to 24 for instrument-detected layers, 62 for not applicable and 63 for missing. The gaps
        ''' 12 to 19 and 25 to 61 have no members.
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
    End Class

    Partial Public Class CLS_SYNOP_COASTAL_BUFR

        ''' <summary>
        ''' The one codec that holds section metadata and the descriptor tree. Every property,
        ''' ToBinary and ToFullReport read through this field.
        ''' </summary>
        Private _bufr As CLS_BUFR_CODEC
        ''' <summary>
        ''' The edition is handed straight to the codec. Section 1 and 3 settings and the root
        ''' descriptor are then applied in this order, so a new instance is ready for values and
        ''' encoding.
        ''' </summary>
        Public Sub New(ByVal edition As CLS_BUFR_CODEC.BUFR_Edition)

            _bufr = New CLS_BUFR_CODEC(edition)

            'Section 1 - Meta Data
            'Initialise to the correct WMO section 1 meta data
            _bufr.Section_1.Originating_Or_Generating_Centre = 117
            ' The originating centre just above and this master table version are fixed numbers.
            ' They are the same for every message built by this class.
            _bufr.Section_1.Version_Number_Of_Master_Table = 14
            ' Holds only the last two digits of the year: a year ending in 07 gives 7. The
            ' four-digit year is set on the next line. Both fields are filled whatever edition was
            ' passed in.
            _bufr.Section_1.Year_Of_Century_Edition3_Only = Now.Year Mod 100
            _bufr.Section_1.Year_4digits_Edition4_Only = Now.Year
            _bufr.Section_1.Month = Now.Month
            _bufr.Section_1.Day = Now.Day
            ' TimeOfDay.Hours gives the same 0–23 hour as Now.Hour. Each of these lines calls Now
            ' separately.
            _bufr.Section_1.Hour = Now.TimeOfDay.Hours
            _bufr.Section_1.Minute = Now.Minute
            _bufr.Section_1.Optional_Section = False

            'Section 3 - Data Description Section

            'Mandatory values
            _bufr.Section_3.Number_Of_Data_Subsets = 1
            ' Marks the single subset as observed data rather than other data.
            _bufr.Section_3.Observed_Data = True

            'Create a new descriptor and add it to the descriptor list
            Dim d = CLS_BUFR_CODEC.Create_Descriptor(3, 7, 79)

            ' Every property in this class starts its path at (3, 7, 79). This root entry must
            ' therefore be in the list before any property getter or setter is used.
            _bufr.Descriptors.Add(d)

        End Sub

        ''' <summary>
        ''' Exposes the whole codec. Assigning a new one replaces _bufr, so all descriptor
        ''' properties and ToBinary then work on the new instance.
        ''' </summary>
        Public Property BUFR As CLS_BUFR_CODEC
            Get
                Return _bufr
            End Get
            Set(ByVal value As CLS_BUFR_CODEC)
                _bufr = value
            End Set
        End Property

        ''' <summary>
        ''' Passes encoding straight to the codec. The bytes reflect the descriptor values set at
        ''' the time of the call.
        ''' </summary>
        Public Function ToBinary() As Byte()
            Return _bufr.ToBinary
        End Function
        ''' <summary>
        ''' Wraps the BUFR bytes in a text envelope built in a list. First come the index, a CRLF,
        ''' the heading line, a CRLF, the binary, a CRLF and the tail " 0000000000". Then a CRLF and
        ''' a ten-character length field are placed in front. Example: INDEX 1, a 5-character
        ''' station code and 100 BUFR bytes give 4+2+7+5+1+6+2+100+2+11 = 140 bytes. The leading
        ''' CRLF brings this to 142, so the result begins "0000014200" and is 152 bytes long.
        ''' </summary>
        Public Function ToFullReport(ByVal STATION_CODE As String, ByVal MAIN_SYNOP_REPORT As Boolean, Optional ByVal INDEX As Integer = 1) As Byte()
            'Function to convert the data into a BUFR report with 
            'a. Data classification indicator, 
            'b. Date time group, 
            'c. BUFR
            'd. Final tailing

            'see Note 4 of the XML description
            '         Report date 
            '                  ddhh/mm
            'Is represented as DDHHMM as a string starting character positions 6-11 
            'where the XXXX represents the system index if there are multiple reports for a single synoptic hour


            'Construct the final data report...
            'b. Date time group, 
            Dim MSG As New List(Of Byte)

            'Message header
            'Message start
            MSG.AddRange(System.Text.Encoding.ASCII.GetBytes(Format(INDEX, "0000")))
            ' The index written just above is padded to four digits, so 7 becomes "0007". Values
            ' above 9999 come out longer, and negative values gain a sign, which moves the heading
            ' that follows. The heading is "ISMD40 " for a main synoptic report and "ISID41 "
            ' otherwise, then the station code, a space and DDHHMM. The day is clamped by Max(1, ...)
            ' and the hour and minute by Max(0, ...), so hour 00 and minute 00 stay 00.
            MSG.AddRange(System.Text.Encoding.ASCII.GetBytes(vbCrLf))

            'ID - IDENTIFIER
            MSG.AddRange(System.Text.Encoding.ASCII.GetBytes(IIf(MAIN_SYNOP_REPORT, "ISMD40 ", "ISID41 ") & STATION_CODE & " " &
                                                             Format(Max(1, Day_307079_301090_301011_004003.Value(1)), "00") &
                                                             Format(Max(0, Hour_307079_301090_301012_004004.Value(1)), "00") &
                                                             Format(Max(0, Minute_307079_301090_301012_004005.Value(1)), "00")))
            'Data (encoded in binary) 
            MSG.AddRange(System.Text.Encoding.ASCII.GetBytes(vbCrLf))
            ' The encoded bytes can hold any byte values, CR and LF included. The length field at
            ' the front is therefore what fixes the message size, not the line breaks.
            MSG.AddRange(Me.ToBinary)
            ' Line break that separates the binary block from the tail.
            MSG.AddRange(System.Text.Encoding.ASCII.GetBytes(vbCrLf))

            'c. Final tailing...
            MSG.AddRange(System.Text.Encoding.ASCII.GetBytes(" 0000000000"))

            ' The leading CRLF is inserted before the length is computed on the next line. The
            ' count therefore includes these two bytes.
            MSG.InsertRange(0, System.Text.Encoding.ASCII.GetBytes(vbCrLf))
            ' MSG.Count is read here, before the length field itself is added. The ten-character
            ' field thus covers everything after it: eight zero-padded digits of the count plus a
            ' literal "00". A count above 99,999,999 would print more digits and lengthen the
            ' field.
            MSG.InsertRange(0, System.Text.Encoding.ASCII.GetBytes(Format(MSG.Count, "00000000") & "00"))
            ' Returns a new array. Later changes to the codec do not alter bytes already returned.
            Return MSG.ToArray
        End Function


        'Properties to make the BUFR data easier to read and access
        '0 01 001 WMO blocknumber
        Public Property WMO_block_number_307079_301090_301004_001001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Each (f, x, y) call on the codec or a descriptor selects the child descriptor
                ' with those three parts. The path runs 3 07 079, then 3 01 090, then 3 01 004,
                ' then 0 01 001, the same chain as the digits in the property name. The getter
                ' returns the descriptor object, not a plain value.
                Return _bufr(3, 7, 79)(3, 1, 90)(3, 1, 4)(0, 1, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' The setter puts the given descriptor at the end of the chain in place of the
                ' existing one. The intermediate sequences are left as they are.
                _bufr(3, 7, 79)(3, 1, 90)(3, 1, 4)(0, 1, 1) = value
            End Set
        End Property
        '0 01 002 WMO station number
        Public Property WMO_station_number_307079_301090_301004_001002() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Same route as the block number, with the final child 0 01 002 chosen inside 3 01
                ' 004.
                Return _bufr(3, 7, 79)(3, 1, 90)(3, 1, 4)(0, 1, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 1, 90)(3, 1, 4)(0, 1, 2) = value
            End Set
        End Property
        '0 01 015 Station or site name
        Public Property Station_or_site_name_307079_301090_301004_001015() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Reaches the name element 0 01 015 inside the same 3 01 004 group.
                Return _bufr(3, 7, 79)(3, 1, 90)(3, 1, 4)(0, 1, 15)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 1, 90)(3, 1, 4)(0, 1, 15) = value
            End Set
        End Property
        '0 02 001 Type of station
        Public Property Type_of_station_307079_301090_301004_002001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Reaches the type-of-station element 0 02 001, the fourth item read from the 3 01
                ' 004 group.
                Return _bufr(3, 7, 79)(3, 1, 90)(3, 1, 4)(0, 2, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 1, 90)(3, 1, 4)(0, 2, 1) = value
            End Set
        End Property
        '    Date 
        '0, 4, 1        Year Year
        Public Property Year_307079_301090_301011_004001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The date group is 3 01 011, a sibling of 3 01 004 under 3 01 090. Year, month
                ' and day all resolve through it.
                Return _bufr(3, 7, 79)(3, 1, 90)(3, 1, 11)(0, 4, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 1, 90)(3, 1, 11)(0, 4, 1) = value
            End Set
        End Property
        '0, 4, 2        Month Month
        Public Property Month_307079_301090_301011_004002() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 79)(3, 1, 90)(3, 1, 11)(0, 4, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 1, 90)(3, 1, 11)(0, 4, 2) = value
            End Set
        End Property
        '0, 4, 3        Day 	Day
        Public Property Day_307079_301090_301011_004003() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' ToFullReport reads Value(1) of this descriptor for the DD part of the heading.
                Return _bufr(3, 7, 79)(3, 1, 90)(3, 1, 11)(0, 4, 3)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 1, 90)(3, 1, 11)(0, 4, 3) = value
            End Set
        End Property
        '   Time
        '0, 4, 4        Hour 	Hour
        Public Property Hour_307079_301090_301012_004004() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The time group is 3 01 012. ToFullReport reads Value(1) here for the HH part of
                ' the heading.
                Return _bufr(3, 7, 79)(3, 1, 90)(3, 1, 12)(0, 4, 4)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 1, 90)(3, 1, 12)(0, 4, 4) = value
            End Set
        End Property
        '0, 4, 5        Minute 	Minute
        Public Property Minute_307079_301090_301012_004005() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Supplies the MM part of the heading through Value(1).
                Return _bufr(3, 7, 79)(3, 1, 90)(3, 1, 12)(0, 4, 5)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 1, 90)(3, 1, 12)(0, 4, 5) = value
            End Set
        End Property
        '   Position
        '0, 5, 1        Latitude (high accuracy) Latitude/Y coordinate (high accuracy)
        Public Property Latitude___high_accuracy___307079_301090_301021_005001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Position comes from the group 3 01 021. Latitude and longitude are both resolved
                ' inside it.
                Return _bufr(3, 7, 79)(3, 1, 90)(3, 1, 21)(0, 5, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 1, 90)(3, 1, 21)(0, 5, 1) = value
            End Set
        End Property
        '0, 6, 1        Longitude (high accuracy) Longitude/X coordinate (high accuracy)
        Public Property Longitude___high_accuracy___307079_301090_301021_006001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Longitude 0 06 001 is in the same 3 01 021 group as the latitude above.
                Return _bufr(3, 7, 79)(3, 1, 90)(3, 1, 21)(0, 6, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 1, 90)(3, 1, 21)(0, 6, 1) = value
            End Set
        End Property
        '0, 7, 30       Height of station ground above mean sea level	
        Public Property Height_of_station_ground_above_mean_sea_level_307079_301090_007030() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The path is only three steps long. This height is a direct child of 3 01 090,
                ' not part of a nested group.
                Return _bufr(3, 7, 79)(3, 1, 90)(0, 7, 30)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 1, 90)(0, 7, 30) = value
            End Set
        End Property
        '0, 7, 31       Height of barometer above mean sea level
        Public Property Height_of_barometer_above_mean_sea_level_307079_301090_007031() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Also a direct child of 3 01 090, next to the station ground height.
                Return _bufr(3, 7, 79)(3, 1, 90)(0, 7, 31)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 1, 90)(0, 7, 31) = value
            End Set
        End Property
        ''Pressure data   
        '    Pressure
        '0, 10, 4        Pressure
        Public Property Pressure___at_station_level___307079_302031_302001_010004() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Pressure data sits under the second top-level group, 3 02 031. Station pressure
                ' is inside its nested group 3 02 001.
                Return _bufr(3, 7, 79)(3, 2, 31)(3, 2, 1)(0, 10, 4)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 2, 31)(3, 2, 1)(0, 10, 4) = value
            End Set
        End Property
        '0, 10, 51       Pressure reduced to mean sea level
        Public Property Pressure_reduced_to_mean_sea_level_307079_302031_302001_010051() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Uses the same 3 02 001 group as station pressure, picking element 0 10 051.
                Return _bufr(3, 7, 79)(3, 2, 31)(3, 2, 1)(0, 10, 51)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 2, 31)(3, 2, 1)(0, 10, 51) = value
            End Set
        End Property
        '    Pressure change
        '0, 10, 61      3-hour pressure change
        Public Property _3_hour_pressure_change_307079_302031_302001_010061() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The 3-hour change and its tendency characteristic both sit in 3 02 001.
                Return _bufr(3, 7, 79)(3, 2, 31)(3, 2, 1)(0, 10, 61)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 2, 31)(3, 2, 1)(0, 10, 61) = value
            End Set
        End Property
        '0, 10, 63 Characteristic of pressure tendency
        Public Property Characteristic_of_pressure_tendency_307079_302031_302001_010063() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Picks element 0 10 063 from the same 3 02 001 group.
                Return _bufr(3, 7, 79)(3, 2, 31)(3, 2, 1)(0, 10, 63)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 2, 31)(3, 2, 1)(0, 10, 63) = value
            End Set
        End Property
        '0, 10, 62      24-hour pressure change
        Public Property _24_hour_pressure_change_307079_302031_010062() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Unlike the 3-hour change, the 24-hour change is a direct child of 3 02 031 and
                ' not of 3 02 001.
                Return _bufr(3, 7, 79)(3, 2, 31)(0, 10, 62)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 2, 31)(0, 10, 62) = value
            End Set
        End Property
        '    Standard level
        '0, 7, 4        Pressure
        Public Property Pressure___standard_level___307079_302031_007004() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Standard-level pressure and its geopotential height are direct children of 3 02
                ' 031.
                Return _bufr(3, 7, 79)(3, 2, 31)(0, 7, 4)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 2, 31)(0, 7, 4) = value
            End Set
        End Property
        '0, 10, 9       Geopotential height (non-standard)
        Public Property Geopotential_height_of_the_standard_level_307079_302031_010009() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Picks element 0 10 009 directly under 3 02 031, next to the standard-level
                ' pressure.
                Return _bufr(3, 7, 79)(3, 2, 31)(0, 10, 9)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 2, 31)(0, 10, 9) = value
            End Set
        End Property
        '    Air temperature/humidity
        '0, 7, 32       Height of sensor above local ground (for temperature and humidity measurement)
        Public Property Height_of_sensor_above_local_ground___for_temperature_and_humidity_measurement___307079_302035_302032_007032() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Element 0 07 032 appears four times in this class. Only the parent sequence
                ' tells them apart. Here it is 3 02 032 under 3 02 035, the temperature and
                ' humidity group.
                Return _bufr(3, 7, 79)(3, 2, 35)(3, 2, 32)(0, 7, 32)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 2, 35)(3, 2, 32)(0, 7, 32) = value
            End Set
        End Property
        ' 0, 12, 101     Temperature/dry-bulb temperature (TTT - OR - TxTxTx)
        Public Property Temperature_or_dry_bulb_temperature___scale_2___307079_302035_302032_012101() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The temperature, dew point and humidity properties share the 3 02 032 parent
                ' with the sensor height above.
                Return _bufr(3, 7, 79)(3, 2, 35)(3, 2, 32)(0, 12, 101)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 2, 35)(3, 2, 32)(0, 12, 101) = value
            End Set
        End Property
        '0, 12, 103     Dew-point temperature (TdTdTd)
        Public Property Dew_point_temperature___scale_2___307079_302035_302032_012103() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Picks element 0 12 103 from the same 3 02 032 group.
                Return _bufr(3, 7, 79)(3, 2, 35)(3, 2, 32)(0, 12, 103)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 2, 35)(3, 2, 32)(0, 12, 103) = value
            End Set
        End Property
        '0, 13, 3 Relative humidity	
        Public Property Relative_humidity_307079_302035_302032_013003() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Picks element 0 13 003 from the same 3 02 032 group.
                Return _bufr(3, 7, 79)(3, 2, 35)(3, 2, 32)(0, 13, 3)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 2, 35)(3, 2, 32)(0, 13, 3) = value
            End Set
        End Property
        '    Horizontal visibility
        '0, 7, 32       Height of sensor above local ground (for visibility measurement)
        Public Property Height_of_sensor_above_local_ground___for_visibility_measurement___307079_302035_302033_007032() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Second 0 07 032, found through group 3 02 033. The visibility element is its
                ' sibling.
                Return _bufr(3, 7, 79)(3, 2, 35)(3, 2, 33)(0, 7, 32)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 2, 35)(3, 2, 33)(0, 7, 32) = value
            End Set
        End Property
        '0, 20, 1       Horizontal visibility
        Public Property Horizontal_visibility_307079_302035_302033_020001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Resolved inside 3 02 033, the same parent as the visibility sensor height.
                Return _bufr(3, 7, 79)(3, 2, 35)(3, 2, 33)(0, 20, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 2, 35)(3, 2, 33)(0, 20, 1) = value
            End Set
        End Property
        '    Total precipitation/total snow depth
        '0, 7, 32       Height of sensor above local ground (for precipitation measurement)
        Public Property Height_of_sensor_above_local_ground___for_precipitation_measurement___307079_302035_302034_007032() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Third 0 07 032, found through group 3 02 034, which also holds the 24-hour
                ' precipitation total.
                Return _bufr(3, 7, 79)(3, 2, 35)(3, 2, 34)(0, 7, 32)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 2, 35)(3, 2, 34)(0, 7, 32) = value
            End Set
        End Property
        '0, 13, 23 Total precipitation past 24 hours	
        Public Property Total_precipitation_past_24_hours_307079_302035_302034_013023() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Picks element 0 13 023 from the same 3 02 034 group.
                Return _bufr(3, 7, 79)(3, 2, 35)(3, 2, 34)(0, 13, 23)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 2, 35)(3, 2, 34)(0, 13, 23) = value
            End Set
        End Property
        '0, 7, 32       Height of sensor above local ground (set to missing to cancel the previous value)
        Public Property Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307079_302035_007032() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth 0 07 032, a direct child of 3 02 035 with no nested group in between.
                ' This is why its path is one step shorter than the other three.
                Return _bufr(3, 7, 79)(3, 2, 35)(0, 7, 32)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 2, 35)(0, 7, 32) = value
            End Set
        End Property
        '    Cloud cover at specified vertical sig.
        '0, 20, 10      Cloud cover (total)
        Public Property Cloud_cover___total_in_percent___307079_302035_302004_020010() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Cloud data is found through group 3 02 004 under 3 02 035. Total cover, vertical
                ' significance and cloud amount all share this parent.
                Return _bufr(3, 7, 79)(3, 2, 35)(3, 2, 4)(0, 20, 10)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 2, 35)(3, 2, 4)(0, 20, 10) = value
            End Set
        End Property
        '0, 8, 2        Vertical significance (surface observation)
        Public Property Vertical_significance_307079_302035_302004_008002() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Picks element 0 08 002 from the same 3 02 004 group.
                Return _bufr(3, 7, 79)(3, 2, 35)(3, 2, 4)(0, 8, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 2, 35)(3, 2, 4)(0, 8, 2) = value
            End Set
        End Property
        '0, 20, 11      Cloud amount
        Public Property Cloud_amount_307079_302035_302004_020011() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Picks element 0 20 011 from the same 3 02 004 group.
                Return _bufr(3, 7, 79)(3, 2, 35)(3, 2, 4)(0, 20, 11)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 79)(3, 2, 35)(3, 2, 4)(0, 20, 11) = value
            End Set
        End Property

    End Class

#End Region


End Module
