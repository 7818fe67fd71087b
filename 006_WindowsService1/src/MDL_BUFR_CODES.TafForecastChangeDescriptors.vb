' Exposes one read/write property per descriptor in the forecast-change part of a TAF BUFR
' structure held in _bufr, so callers can use a name instead of walking the descriptor tree
' themselves. Each accessor walks a chain of indexers keyed by F, X, Y and an occurrence number.
' The chain starts at 3 07 056 and passes through 3 07 053 (wind, weather, visibility, cloud), 3
' 07 054 (forecast temperatures) or 3 07 055 (a change group that nests its own 3 07 053), down to
' a class-0 element. Every getter and its setter use the identical path, and no state is kept here
' apart from _bufr.
Partial Public Module MDL_BUFR_CODES
    Partial Public Class CLS_TAF_BUFR

        ''' <summary>
        ''' Occurrence 2 of 0 08 054 inside the 3 07 053 that sits directly under 3 07 056. The
        ''' fourth index tells repeats of one descriptor apart within a single parent, so
        ''' occurrences 1, 2 and 3 reach three separate qualifier slots, and the "iii" property
        ''' below is occurrence 3.
        ''' </summary>
        Public Property Qualifier_for_wind_speed_or_wind_gusts_307056_307053_008054ii() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The chain is evaluated left to right: each parenthesised tuple indexes whatever
                ' the previous step returned, so 3 07 056 and then 3 07 053 must resolve before
                ' the element can be reached.
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 8, 54, 2)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                ' Only the last index is an assignment; the 3 07 056 and 3 07 053 steps are reads
                ' through default-property getters. The setter therefore replaces one entry inside
                ' an existing parent and does not assign either parent sequence.
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 8, 54, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' Gust speed in km/h (0 11 085). The next two properties sit at the same depth with 0 11
        ''' 086 and 0 11 041, which the names give as knots and m/s, so a caller picks the element
        ''' by unit. All three use occurrence 1.
        ''' </summary>
        Public Property Maximum_wind_speed___gusts_____km_or_h_____see_Note_6___307056_307053_011085() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 11, 85, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 11, 85, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Knots variant of the gust speed. Only the Y argument differs from the km/h property (86
        ''' against 85), and the parent path stays the same.
        ''' </summary>
        Public Property Maximum_wind_speed___gusts_____knots_____see_Note_6___307056_307053_011086() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 11, 86, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 11, 86, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The m/s gust element is Y = 41, not 87, so the unit variants do not share consecutive Y
        ''' values. A change of unit means choosing the matching Y from this set rather than
        ''' incrementing it.
        ''' </summary>
        Public Property Maximum_wind_speed___gusts_____m_or_s_____see_Note_6___307056_307053_011041() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 11, 41, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 11, 41, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 3 of 0 08 054 in the same top-level 3 07 053. The name marks it as the slot
        ''' whose missing value cancels the earlier qualifier, but the accessor handles it like any
        ''' other element.
        ''' </summary>
        Public Property Qualifier_for_wind_speed_or_wind_gusts____missing___to_cancel_the_previous_value___307056_307053_008054iii() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 8, 54, 3)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 8, 54, 3) = value
            End Set
        End Property
        ''' <summary>
        ''' Same element (0 07 032) as the 2 m and 10 m sensor-height properties further down; the
        ''' three differ only in parent path and occurrence. This one is (3,7,53) then occurrence 2.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307056_307053_007032ii() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 7, 32, 2)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 7, 32, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' Single elements of the top-level 3 07 053 are addressed with occurrence 1. The same Y
        ''' codes reappear under 3 07 055, so the parent path is the only thing separating the two
        ''' properties.
        ''' </summary>
        Public Property General_weather_indicator_307056_307053_020009() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 20, 9, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 20, 9, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Prevailing visibility (0 20 060) is read at the same depth as the wind elements, one
        ''' level below 3 07 056.
        ''' </summary>
        Public Property Prevailing_visibility_307056_307053_020060() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 20, 60, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(0, 20, 60, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' In BUFR delayed replication, 0 31 001 holds how many times the following descriptors
        ''' repeat. This count lives inside 3 07 014, reached as occurrence 1 of that sequence.
        ''' </summary>
        Public Property Number_of_replication___up_to_3___307056_307053_307014_031001() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(3, 7, 14, 1)(0, 31, 1, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(3, 7, 14, 1)(0, 31, 1, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' This path ends in (0,20,19,1), so it reaches the first present-weather entry only. With
        ''' a count of 3, the second and third entries would be occurrences 2 and 3, and no property
        ''' here uses those.
        ''' </summary>
        Public Property Significant_present_weather_307056_307053_307014_020019_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(3, 7, 14, 1)(0, 20, 19, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                ' The setter assigns only this element. The 0 31 001 count beside it is a separate
                ' property with its own setter, so writing one leaves the other as it was in
                ' _bufr.
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(3, 7, 14, 1)(0, 20, 19, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' A second 0 31 001, this time inside 3 07 047, the cloud-layer sequence. It shares its
        ''' descriptor code with the present-weather count above, so only the path (3,7,47) against
        ''' (3,7,14) tells the two apart.
        ''' </summary>
        Public Property Number_of_replications_307056_307053_307047_031001() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 31, 1, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 31, 1, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The vertical significance, amount, type and base-height elements below all use
        ''' occurrence 1 of 3 07 047. They therefore describe the first cloud layer of the top-level
        ''' 3 07 053 only.
        ''' </summary>
        Public Property Vertical_significance_307056_307053_307047_008002_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 8, 2, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 8, 2, 1) = value
            End Set
        End Property
        Public Property Cloud_amount_307056_307053_307047_020011_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 11, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 11, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Cloud type (0 20 012) is addressed at the same depth and occurrence as cloud amount. The
        ''' two stay in the same layer only while both paths keep (3,7,47,1).
        ''' </summary>
        Public Property Cloud_type_307056_307053_307047_020012_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 12, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 12, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Base height has two sibling elements in the same layer: 0 20 013 (metres) and 0 20 092
        ''' (feet, next property). Each has its own getter and setter.
        ''' </summary>
        Public Property Height_of_base_of_cloud___m___307056_307053_307047_020013_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 13, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 13, 1) = value
            End Set
        End Property
        Public Property Height_of_base_of_cloud___feet___307056_307053_307047_020092_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 92, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 92, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Vertical visibility follows the same pattern as base height: 0 20 002 for metres here
        ''' and 0 20 091 for feet in the next property, both under the first 3 07 047.
        ''' </summary>
        Public Property Vertical_visibility___m___307056_307053_307047_020002() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 2, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 2, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' This is the last top-level 3 07 053 element. The corresponding change-group elements
        ''' further down prepend (3,7,55,1) to this same path.
        ''' </summary>
        Public Property Vertical_visibility___feet___307056_307053_307047_020091() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 91, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 91, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The temperature block 3 07 054 opens here. Sensor height 0 07 032 is occurrence 1, and
        ''' the cancelling property at the end of the block reaches occurrence 2 of the same element
        ''' in the same parent.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground____2m___if_the_actual_value_is_not_available___307056_307054_007032i() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 7, 32, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 7, 32, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' 3 07 054 holds two timed temperature forecasts built from the same five elements (0 08
        ''' 039, 0 04 003, 0 04 004, 0 08 023, 0 12 023). The first set uses occurrence 1 of each
        ''' and the second set uses occurrence 2.
        ''' </summary>
        Public Property Time_significance____3___Forecast_time_of_maximum_temperature___307056_307054_008039i() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 8, 39, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 8, 39, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' These temperature times carry day and hour only, as direct children of 3 07 054. The
        ''' change-group times further down get hour and minute through a nested 3 01 012 instead.
        ''' </summary>
        Public Property Day_307056_307054_004003i() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 4, 3, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 4, 3, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Hour of the first temperature time is (0,4,4,1); the second set's hour is (0,4,4,2) in
        ''' the same parent.
        ''' </summary>
        Public Property Hour_307056_307054_004004i() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 4, 4, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 4, 4, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 1 of 0 08 023, the statistic qualifier of the first temperature set. It
        ''' applies to the temperature element that follows it in this accessor list, also
        ''' occurrence 1.
        ''' </summary>
        Public Property First_order_statistics____3___Minimum___307056_307054_008023i() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 8, 23, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 8, 23, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' First forecast temperature, 0 12 023 occurrence 1. Its time comes from the occurrence-1
        ''' time significance, day and hour above.
        ''' </summary>
        Public Property Temperature___Celsius___307056_307054_012023i() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 12, 23, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 12, 23, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The second set begins at occurrence 2 of 0 08 039. For example, the second forecast's
        ''' day is (3,7,54,1)(0,4,3,2), and its temperature is (3,7,54,1)(0,12,23,2).
        ''' </summary>
        Public Property Time_significance____4___Forecast_time_of_minimum_temperature___307056_307054_008039ii() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 8, 39, 2)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 8, 39, 2) = value
            End Set
        End Property
        Public Property Day_307056_307054_004003ii() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 4, 3, 2)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 4, 3, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' Hour of the second temperature time. Only the final occurrence changes, from 1 to 2,
        ''' against the first set's hour.
        ''' </summary>
        Public Property Hour_307056_307054_004004ii() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 4, 4, 2)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 4, 4, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 2 of 0 08 023, the statistic qualifier for the second temperature.
        ''' </summary>
        Public Property First_order_statistics____2___Maximum___307056_307054_008023ii() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 8, 23, 2)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 8, 23, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' Second forecast temperature, 0 12 023 occurrence 2, paired by occurrence number with the
        ''' second day, hour and statistic.
        ''' </summary>
        Public Property Temperature___Celsius___307056_307054_012023ii() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 12, 23, 2)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 12, 23, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' A third use of 0 08 023 in 3 07 054 (occurrence 3). The name marks it as a missing value
        ''' that cancels the earlier statistic qualifier.
        ''' </summary>
        Public Property First_order_statistics____missing___to_cancel_the_previous_value___307056_307054_008023iii() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 8, 23, 3)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 8, 23, 3) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 2 of sensor height in 3 07 054. It has the same Y code as the 2 m property
        ''' that opens the block.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307056_307054_007032ii() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 7, 32, 2)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 54, 1)(0, 7, 32, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' A 0 31 001 held directly by 3 07 056, one level above every nested sequence in this
        ''' file. It is separate from the counts inside 3 07 014 and 3 07 047.
        ''' </summary>
        Public Property Replication_factor_307056_031001() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(0, 31, 1, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(0, 31, 1, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Change-group accessors start here. Every path begins (3,7,56,1)(3,7,55,1), so these
        ''' properties reach the first 3 07 055 only, and a further change group cannot be addressed
        ''' through them.
        ''' </summary>
        Public Property Probability_of_following_event_307056_307055_033045_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(0, 33, 45, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(0, 33, 45, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Change qualifier 0 08 016, a direct child of 3 07 055 alongside the probability element.
        ''' </summary>
        Public Property Change_qualifier_for_an_aerodrome_forecast_307056_307055_008016_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(0, 8, 16, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(0, 8, 16, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The begin time of a change is split across two levels. Time significance and day
        ''' (occurrence 1) sit directly in 3 07 055, while hour and minute sit inside the first 3 01
        ''' 012. So the begin time is Day (0,4,3,1) plus the hour and minute under (3,1,12,1).
        ''' </summary>
        Public Property Time_significance____5___Time_of_beginning_of_the_forecast_change___307056_307055_008039i_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(0, 8, 39, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(0, 8, 39, 1) = value
            End Set
        End Property
        Public Property Day_307056_307055_004003i_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(0, 4, 3, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(0, 4, 3, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Hour and minute inside each 3 01 012 always use occurrence 1. Begin and end are
        ''' distinguished by the 3 01 012 occurrence, not by the element's own index.
        ''' </summary>
        Public Property Hour_307056_307055_301012i_004004_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 1, 12, 1)(0, 4, 4, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 1, 12, 1)(0, 4, 4, 1) = value
            End Set
        End Property
        Public Property Minute_307056_307055_301012i_004005_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 1, 12, 1)(0, 4, 5, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 1, 12, 1)(0, 4, 5, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The end time mirrors the begin time. It uses occurrence 2 of 0 08 039 and 0 04 003
        ''' directly in 3 07 055, plus the second 3 01 012 for hour and minute.
        ''' </summary>
        Public Property Time_significance____6___Time_of_ending_of_the_forecast_change___307056_307055_008039ii_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(0, 8, 39, 2)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(0, 8, 39, 2) = value
            End Set
        End Property
        Public Property Day_307056_307055_004003ii_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(0, 4, 3, 2)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(0, 4, 3, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' Worked pair: the begin hour is (3,1,12,1)(0,4,4,1) and the end hour is
        ''' (3,1,12,2)(0,4,4,1). Only the third index of the 3 01 012 step differs.
        ''' </summary>
        Public Property Hour_307056_307055_301012ii_004004_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 1, 12, 2)(0, 4, 4, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 1, 12, 2)(0, 4, 4, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' End minute, (3,1,12,2)(0,4,5,1). Changing the 3 01 012 occurrence here to 1 would
        ''' overwrite the begin minute instead.
        ''' </summary>
        Public Property Minute_307056_307055_301012ii_004005_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 1, 12, 2)(0, 4, 5, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 1, 12, 2)(0, 4, 5, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' From here on the 3 07 053 block repeats one level deeper: each path inserts (3,7,55,1)
        ''' before (3,7,53,1). These properties therefore address the change group's conditions, not
        ''' the top-level ones. Sensor height is again occurrence 1.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground____10m___if_the_actual_value_is_not_available___307056_307055_307053_007032i_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 7, 32, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 7, 32, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Wind direction 0 11 001 exists at this nested level only; the top-level 3 07 053
        ''' accessors have no counterpart for it.
        ''' </summary>
        Public Property Wind_direction_307056_307055_307053_011001_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 11, 1, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 11, 1, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 1 of 0 08 054, grouped with the mean wind speeds. Occurrence 2 goes with the
        ''' gusts and occurrence 3 with the cancelling slot, the same numbering as the top-level 3
        ''' 07 053.
        ''' </summary>
        Public Property Qualifier_for_wind_speed_or_wind_gusts_307056_307055_307053_008054i_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 8, 54, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 8, 54, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Mean wind speed has three unit variants at this depth: 0 11 083 (km/h), 0 11 084 (knots,
        ''' next) and 0 11 002 (m/s, after that).
        ''' </summary>
        Public Property Wind_speed___km_or_h_____see_Note_5___307056_307055_307053_011083_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 11, 83, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 11, 83, 1) = value
            End Set
        End Property
        Public Property Wind_speed___knots_____see_Note_5___307056_307055_307053_011084_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 11, 84, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 11, 84, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The m/s wind speed uses Y = 2. As with the gust elements, the unit variants do not have
        ''' adjacent Y codes.
        ''' </summary>
        Public Property Wind_speed___m_or_s_____see_Note_5___307056_307055_307053_011002_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 11, 2, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 11, 2, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 2 of the qualifier in the change group's 3 07 053. It has the same element
        ''' and occurrence as the top-level gust qualifier, and only (3,7,55,1) separates the two.
        ''' </summary>
        Public Property Qualifier_for_wind_speed_or_wind_gusts_307056_307055_307053_008054ii_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 8, 54, 2)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 8, 54, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' The gust speeds in km/h, knots and m/s (Y = 85, 86, 41) repeat the top-level set beneath
        ''' the change group.
        ''' </summary>
        Public Property Maximum_wind_speed___gusts_____km_or_h_____see_Note_6___307056_307055_307053_011085_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 11, 85, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 11, 85, 1) = value
            End Set
        End Property
        Public Property Maximum_wind_speed___gusts_____knots_____see_Note_6___307056_307055_307053_011086_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 11, 86, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 11, 86, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The last gust unit variant. It shares the full path prefix
        ''' (3,7,56,1)(3,7,55,1)(3,7,53,1) with every wind property in this block.
        ''' </summary>
        Public Property Maximum_wind_speed___gusts_____m_or_s_____see_Note_6___307056_307055_307053_011041_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 11, 41, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 11, 41, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Third qualifier slot in the change group, the cancelling value according to the name.
        ''' </summary>
        Public Property Qualifier_for_wind_speed_or_wind_gusts____missing___to_cancel_the_previous_value___307056_307055_307053_008054iii_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 8, 54, 3)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 8, 54, 3) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 2 of sensor height in the nested 3 07 053; occurrence 1 is the 10 m property
        ''' that opens this block.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307056_307055_307053_007032ii_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 7, 32, 2)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 7, 32, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' General weather indicator for the change group, occurrence 1 under the nested 3 07 053.
        ''' </summary>
        Public Property General_weather_indicator_307056_307055_307053_020009_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 20, 9, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 20, 9, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Prevailing visibility for the change group, at the same nested depth as the wind
        ''' elements.
        ''' </summary>
        Public Property Prevailing_visibility_307056_307055_307053_020060_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 20, 60, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(0, 20, 60, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The change group's present-weather count sits at depth five:
        ''' (3,7,56)(3,7,55)(3,7,53)(3,7,14)(0,31,1). It is distinct from the top-level 3 07 014
        ''' count even though the last two steps match.
        ''' </summary>
        Public Property Number_of_replication___up_to_3___307056_307055_307053_307014_031001_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(3, 7, 14, 1)(0, 31, 1, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(3, 7, 14, 1)(0, 31, 1, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' This path reaches the first present-weather entry of the first change group only,
        ''' because every level uses occurrence 1.
        ''' </summary>
        Public Property Significant_present_weather_307056_307055_307053_307014_020019_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(3, 7, 14, 1)(0, 20, 19, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(3, 7, 14, 1)(0, 20, 19, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Cloud-layer count inside the change group's 3 07 047. It is independent of the top-level
        ''' cloud count and of both present-weather counts.
        ''' </summary>
        Public Property Number_of_replications_307056_307055_307053_307047_031001_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 31, 1, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 31, 1, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The nested cloud-layer elements below all use (3,7,47,1) and so describe the first layer
        ''' of the first change group.
        ''' </summary>
        Public Property Vertical_significance_307056_307055_307053_307047_008002_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 8, 2, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 8, 2, 1) = value
            End Set
        End Property
        Public Property Cloud_amount_307056_307055_307053_307047_020011_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 11, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 11, 1) = value
            End Set
        End Property
        Public Property Cloud_type_307056_307055_307053_307047_020012_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 12, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 12, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Base height in metres for the change group's first cloud layer; the feet variant 0 20
        ''' 092 follows at the same depth.
        ''' </summary>
        Public Property Height_of_base_of_cloud___m___307056_307055_307053_307047_020013_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 13, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 13, 1) = value
            End Set
        End Property
        Public Property Height_of_base_of_cloud___feet___307056_307055_307053_307047_020092_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 92, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 92, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Vertical visibility in metres, 0 20 002, under the change group's first 3 07 047.
        ''' </summary>
        Public Property Vertical_visibility___m___307056_307055_307053_307047_020002_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 2, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 2, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The deepest paths in the file run five levels: 3 07 056, 3 07 055, 3 07 053, 3 07 047,
        ''' then the element. A change to how any of these parents is keyed must be made in every
        ''' property that shares that prefix, in both its getter and its setter.
        ''' </summary>
        Public Property Vertical_visibility___feet___307056_307055_307053_307047_020091_() As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 91, 1)
            End Get
            Set(ByVal value As MDL_BUFR_CODES.CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 56, 1)(3, 7, 55, 1)(3, 7, 53, 1)(3, 7, 47, 1)(0, 20, 91, 1) = value
            End Set
        End Property
    End Class
End Module
