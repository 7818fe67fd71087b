' Exposes single descriptors of a SYNOP BUFR message as read/write properties, each bound to one
' fixed path through the nested descriptor tree held in _bufr. Every getter and setter starts at
' _bufr and calls Item once per level with four integers. The first three are the F, X and Y parts
' of a descriptor code, so the name suffix 307080_302043_302038_020004 becomes
' Item(3,7,80,1).Item(3,2,43,1).Item(3,2,38,1).Item(0,20,4,1): sequence levels (F = 3) lead down
' to an element (F = 0). The fourth integer tells apart repeats of one code under the same parent.
' The properties share only the _bufr tree and need no call order.
Partial Public Module MDL_BUFR_CODES

    Partial Public Class CLS_SYNOP_BUFR


        ''' <summary>
        ''' Path 307080 → 302043 → 302038 → element 0-20-4. The getter walks this chain again on
        ''' every call and keeps no reference between calls, so it returns whatever descriptor the
        ''' tree holds at that moment.
        ''' </summary>
        Public Property Past_weather___1___307080_302043_302038_020004() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The fourth argument is 1 at every level here. In this file, values above 1
                ' appear only where one code occurs more than once under the same parent, as
                ' 0-4-24 does under 302041.
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 38, 1).Item(0, 20, 4, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' The setter reaches the three sequence levels through ordinary Item reads. Only
                ' the innermost Item is assigned, so the value lands in the 0-20-4 slot of 302038
                ' and nowhere higher in the chain.
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 38, 1).Item(0, 20, 4, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Same parent chain as the previous property. The two leaves differ only in Y (4 here, 5
        ''' there), which is how the two past-weather slots are kept apart.
        ''' </summary>
        Public Property Past_weather___2___307080_302043_302038_020005() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 38, 1).Item(0, 20, 5, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 38, 1).Item(0, 20, 5, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Leaf 0-4-24 also sits under 302040, 302041, 302044, 302045 and 302046. Only the parent
        ''' sequence in the path, here 302039, tells this slot apart from those.
        ''' </summary>
        Public Property Time_period_in_hours_307080_302043_302039_004024_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 39, 1).Item(0, 4, 24, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 39, 1).Item(0, 4, 24, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Resolves the same 302039 node as the preceding property and then picks leaf 0-14-31. The
        ''' two values are read and written independently.
        ''' </summary>
        Public Property Total_sunshine_307080_302043_302039_014031_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 39, 1).Item(0, 14, 31, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 39, 1).Item(0, 14, 31, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Leaf 0-7-32 is reused under 302040, 302041 and 302042, and once directly under 302043.
        ''' The third path level alone decides which of these slots a property touches.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground___for_precipitation_measurement___307080_302043_302040_007032() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 40, 1).Item(0, 7, 32, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 40, 1).Item(0, 7, 32, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Same leaf code and index as the 302039 time period, but reached through 302040. The two
        ''' properties therefore address separate slots.
        ''' </summary>
        Public Property Time_period_in_hours_307080_302043_302040_004024_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 40, 1).Item(0, 4, 24, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 40, 1).Item(0, 4, 24, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Shares the 302040 parent with the two properties above, so sensor height, period and
        ''' amount all resolve within one sequence node.
        ''' </summary>
        Public Property Total_precipitation__or__total_water_equivalent_of_snow_307080_302043_302040_013011_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 40, 1).Item(0, 13, 11, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 40, 1).Item(0, 13, 11, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Opens the 302041 group. Here 0-4-24 occurs four times, so every property for it must
        ''' pass the right fourth argument.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground___for_temperature_measurement___307080_302043_302041_007032() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 41, 1).Item(0, 7, 32, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 41, 1).Item(0, 7, 32, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' The name suffixes i, ii, iii and iiii on this and the later 0-4-24 properties in 302041
        ''' match fourth arguments 1, 2, 3 and 4.
        ''' </summary>
        Public Property Time_period_or_displacement_307080_302043_302041_004024i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 41, 1).Item(0, 4, 24, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 41, 1).Item(0, 4, 24, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Index 2 of 0-4-24 in 302041. With index 1 this property would read and write the same
        ''' slot as the previous one.
        ''' </summary>
        Public Property Time_period_or_displacement___see_Notes_1_and_2___307080_302043_302041_004024ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 41, 1).Item(0, 4, 24, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 41, 1).Item(0, 4, 24, 2) = value
            End Set
        End Property

        ''' <summary>
        ''' Leaf 0-12-111 has no repeat in 302041, so its fourth argument stays 1 even though it
        ''' sits among the indexed time periods.
        ''' </summary>
        Public Property Maximum_temperature___scale_2___at_height_and_over_period_specified_307080_302043_302041_012111() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 41, 1).Item(0, 12, 111, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 41, 1).Item(0, 12, 111, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Index 3 of 0-4-24 in 302041. Because the property name ends in iii and the argument is
        ''' 3, the two can be checked against each other.
        ''' </summary>
        Public Property Time_period_or_displacement_307080_302043_302041_004024iii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 41, 1).Item(0, 4, 24, 3)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 41, 1).Item(0, 4, 24, 3) = value
            End Set
        End Property

        ''' <summary>
        ''' Index 4 is the highest fourth argument any path in this file uses.
        ''' </summary>
        Public Property Time_period_or_displacement___see_Note_2___307080_302043_302041_004024iiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 41, 1).Item(0, 4, 24, 4)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 41, 1).Item(0, 4, 24, 4) = value
            End Set
        End Property

        ''' <summary>
        ''' Leaf 0-12-112 differs from the maximum-temperature leaf only in Y (112 vs 111), under
        ''' the same 302041 parent.
        ''' </summary>
        Public Property Minimum_temperature___scale_2___at_height_and_over_period_specified_307080_302043_302041_012112() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 41, 1).Item(0, 12, 112, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 41, 1).Item(0, 12, 112, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Opens the 302042 group. In it, 0-8-21 and 0-4-25 each appear twice and are split by
        ''' index 1 and 2.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground___for_wind_measurement___307080_302043_302042_007032() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 42, 1).Item(0, 7, 32, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 42, 1).Item(0, 7, 32, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Leaf 0-2-2 under 302042. Its fourth argument is 1, as no second 0-2-2 is addressed
        ''' there.
        ''' </summary>
        Public Property Type_of_instrumentation_for_wind_measurement_307080_302043_302042_002002() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 42, 1).Item(0, 2, 2, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 42, 1).Item(0, 2, 2, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' First of two 0-8-21 slots in 302042. The property with suffix ii uses index 2 for the
        ''' second one.
        ''' </summary>
        Public Property Time_significance______2___time_averaged_____307080_302043_302042_008021i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 42, 1).Item(0, 8, 21, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 42, 1).Item(0, 8, 21, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Index 1 of 0-4-25. The Time_period_in_minutes property further down passes index 2 for
        ''' the same code.
        ''' </summary>
        Public Property Time_period_______10_minutes_or_number_of_minutes_after_a_significant_change_ofwind___307080_302043_302042_004025i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 42, 1).Item(0, 4, 25, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 42, 1).Item(0, 4, 25, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Wind direction 0-11-1 and wind speed 0-11-2 share the 302042 node and differ only in Y.
        ''' </summary>
        Public Property Wind_direction_307080_302043_302042_011001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 42, 1).Item(0, 11, 1, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 42, 1).Item(0, 11, 1, 1) = value
            End Set
        End Property

        Public Property Wind_speed_307080_302043_302042_011002() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 42, 1).Item(0, 11, 2, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 42, 1).Item(0, 11, 2, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Index 2 of 0-8-21. Passing 1 would alias the time-significance slot above.
        ''' </summary>
        Public Property Time_significance______missing_value___307080_302043_302042_008021ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 42, 1).Item(0, 8, 21, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 42, 1).Item(0, 8, 21, 2) = value
            End Set
        End Property

        ''' <summary>
        ''' Index 2 of 0-4-25, the second period code in 302042.
        ''' </summary>
        Public Property Time_period_in_minutes_307080_302043_302042_004025ii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 42, 1).Item(0, 4, 25, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 42, 1).Item(0, 4, 25, 2) = value
            End Set
        End Property

        ''' <summary>
        ''' The gust leaves use Y = 43 for direction and Y = 41 for speed, so their Y order is the
        ''' reverse of the plain wind pair (1 then 2).
        ''' </summary>
        Public Property Maximum_wind_gust_direction_307080_302043_302042_011043_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 42, 1).Item(0, 11, 43, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 42, 1).Item(0, 11, 43, 1) = value
            End Set
        End Property

        Public Property Maximum_wind_gust_speed_307080_302043_302042_011041_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 42, 1).Item(0, 11, 41, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(3, 2, 42, 1).Item(0, 11, 41, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Only three levels deep: 0-7-32 is taken straight from 302043, not from a nested 3-2-4x
        ''' sequence. It therefore addresses a slot separate from the three sensor heights above.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307080_302043_007032() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(0, 7, 32, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 43, 1).Item(0, 7, 32, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Opens the 302044 group, with two sequence levels before the element.
        ''' </summary>
        Public Property Time_period_in_hours_307080_302044_004024() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 44, 1).Item(0, 4, 24, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 44, 1).Item(0, 4, 24, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Leaf 0-2-4 under 302044, beside the period and evaporation leaves of the same node.
        ''' </summary>
        Public Property Type_of_instrument_for_evaporation_or_crop_type_for_evapotranspiration_307080_302044_002004() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 44, 1).Item(0, 2, 4, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 44, 1).Item(0, 2, 4, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Leaf 0-13-33. Its path differs from the previous property only in the last Item call.
        ''' </summary>
        Public Property Evaporation__or_evapotranspiration_307080_302044_013033() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 44, 1).Item(0, 13, 33, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 44, 1).Item(0, 13, 33, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Opens the 302045 group. The period and all five radiation leaves below resolve through
        ''' the same 307080 → 302045 chain.
        ''' </summary>
        Public Property Time_period_in_hours_307080_302045_004024_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 45, 1).Item(0, 4, 24, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 45, 1).Item(0, 4, 24, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Leaf 0-14-2. Like every leaf in 302045, it uses fourth argument 1.
        ''' </summary>
        Public Property Long_wave_radiation_integrated_over_period_specified_307080_302045_014002_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 45, 1).Item(0, 14, 2, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 45, 1).Item(0, 14, 2, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Leaf 0-14-4, differing from the long-wave leaf only in Y.
        ''' </summary>
        Public Property Short_wave_radiation_integrated_over_period_specified_307080_302045_014004_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 45, 1).Item(0, 14, 4, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 45, 1).Item(0, 14, 4, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Leaf 0-14-16 under 302045.
        ''' </summary>
        Public Property Net_radiation_integrated_over_period_specified_307080_302045_014016_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 45, 1).Item(0, 14, 16, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 45, 1).Item(0, 14, 16, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Leaves 0-14-28, 0-14-29 and 0-14-30 run on consecutive Y values under 302045.
        ''' </summary>
        Public Property Global_solar_radiation___high_accuracy___integrated_over_period_specified_307080_302045_014028_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 45, 1).Item(0, 14, 28, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 45, 1).Item(0, 14, 28, 1) = value
            End Set
        End Property

        Public Property Diffuse_solar_radiation___high_accuracy___integrated_over_period_specified_307080_302045_014029_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 45, 1).Item(0, 14, 29, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 45, 1).Item(0, 14, 29, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Last radiation leaf of 302045, with Y = 30.
        ''' </summary>
        Public Property Direct_solar_radiation___high_accuracy___integrated_over_period_specified_307080_302045_014030_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 45, 1).Item(0, 14, 30, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 45, 1).Item(0, 14, 30, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Opens the 302046 group, where 0-4-24 appears twice: index 1 here and index 2 in the next
        ''' property.
        ''' </summary>
        Public Property Time_period_or_displacement_307080_302046_004024i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 46, 1).Item(0, 4, 24, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 46, 1).Item(0, 4, 24, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Index 2 of 0-4-24 in 302046. Index 1 would reuse the previous property's slot.
        ''' </summary>
        Public Property Time_period_or_displacement___see_Note_3___307080_302046_004024ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 46, 1).Item(0, 4, 24, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 46, 1).Item(0, 4, 24, 2) = value
            End Set
        End Property

        ''' <summary>
        ''' Leaf 0-12-49 closes the 302046 group. Like the other leaves there, it is reached through
        ''' a two-level sequence path.
        ''' </summary>
        Public Property Temperature_change_over_period_specified_307080_302046_012049() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr.Item(3, 7, 80, 1).Item(3, 2, 46, 1).Item(0, 12, 49, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr.Item(3, 7, 80, 1).Item(3, 2, 46, 1).Item(0, 12, 49, 1) = value
            End Set
        End Property

    End Class


End Module
