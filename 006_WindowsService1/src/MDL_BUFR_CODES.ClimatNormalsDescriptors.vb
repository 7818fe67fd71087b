' Gives every element descriptor inside the nested BUFR sequences 3-07-073 and 3-07-072 a
' read-write property of type CLS_Descriptor, so callers can use a name instead of walking _bufr
' by hand. Every accessor follows the same path. The first index (3, 7, 73, 1) is applied to
' _bufr, and the second index (3, 7, 72, 1) is applied to that result. The last index (0, X, Y, n)
' then picks element 0-X-Y, where n chooses which repetition of that element is meant. The digits
' after 307073_307072_ in each name spell this path, and a trailing i, ii, iii or iiii matches n.
Partial Public Module MDL_BUFR_CODES
    Partial Public Class CLS_CLIMAT_BUFR

#Region "Descriptors"


        ''' <summary>
        ''' The two leading indexes are only read, even in the setter. In Visual Basic the
        ''' assignment goes to the last indexer alone, so setting this property changes an entry of
        ''' the object returned for 3-07-072 and never replaces either sequence.
        ''' </summary>
        Public Property Hour______0_____see_Note_1___307073_307072_004004i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Element 0-04-004 has F=0, X=4 and Y=4, which the name writes as 004004. The
                ' final 1 selects its first occurrence, matching the single i suffix.
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 4, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 4, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' This uses the same path as the hour property, and only the last index changes, to
        ''' 0-04-074. Neighbouring properties in this file differ in a single argument each.
        ''' </summary>
        Public Property Short_time_displacement______UTC___LST_____see_Note_1___307073_307072_004074() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 74, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 74, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' This is the first of two 0-04-022 entries. Occurrence 2 is reached through the property
        ''' whose name ends in 004022ii.
        ''' </summary>
        Public Property Time_period______1___307073_307072_004022i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 22, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 22, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Element 0-08-023 is reached here with occurrences 1 to 4, and this is occurrence 1. The
        ''' mean value mentioned in the name is neither written nor checked by the accessor.
        ''' </summary>
        Public Property First_order_statistics______4_mean_value___307073_307072_008023i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 8, 23, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 8, 23, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Pressure 0-10-004 maps to the arguments (0, 10, 4, 1). An X of 10 becomes 010 and a Y of
        ''' 4 becomes 004 in the name.
        ''' </summary>
        Public Property Pressure_307073_307072_010004() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 10, 4, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 10, 4, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The arguments (0, 10, 51, 1) give 010051. Whatever the indexers of _bufr do when an
        ''' entry is absent applies here unchanged.
        ''' </summary>
        Public Property Pressure_reduced_to_Mean_Sea_Level_307073_307072_010051() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 10, 51, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 10, 51, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Although this is named for pressure, it reaches class 7 (0-07-004), not class 10.
        ''' Changing only the X argument would point it at a different element.
        ''' </summary>
        Public Property Pressure___standard_level___307073_307072_007004() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 7, 4, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 7, 4, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The arguments are (0, 10, 9, 1). The Y of 9 is zero-padded to 009 in the name, while the
        ''' call passes the plain integer.
        ''' </summary>
        Public Property Geopotential_height_of_the_standard_level_307073_307072_010009() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 10, 9, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 10, 9, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Element 0-07-032 is used with occurrences 1, 2 and 3, and this is occurrence 1. When
        ''' editing, keep the fourth argument and the roman suffix in step.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground___see_Note_3___307073_307072_007032i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 7, 32, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 7, 32, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Temperature 0-12-101 has a three-digit Y, so the name shows 012101 with no padding of Y.
        ''' </summary>
        Public Property Temperature_or_dry_bulb_temperature_307073_307072_012101() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 12, 101, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 12, 101, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The arguments (0, 2, 51, 1) point at class 2, element 051. The lone 2 before 307073 in
        ''' the name is descriptive text and not part of the path.
        ''' </summary>
        Public Property Indicator_to_specify_observing_method_for_extreme_temperatures____2_307073_307072_002051() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 2, 51, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 2, 51, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The properties for 0-04-051 and 0-04-052 differ only in Y, one for the
        ''' maximum-temperature reading time and one for the minimum.
        ''' </summary>
        Public Property Principal_time_of_daily_reading_of_maximum_temperature_307073_307072_004051() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 51, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 51, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The arguments are (0, 12, 118, 1). No other occurrence of 0-12-118 is reached in this
        ''' file.
        ''' </summary>
        Public Property Maximum_temperature_at_height_specified_past_24_hours_307073_307072_012118() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 12, 118, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 12, 118, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' This is the counterpart of the maximum-time property, using Y=52 instead of 51.
        ''' </summary>
        Public Property Principal_time_of_daily_reading_of_minimum_temperature_307073_307072_004052() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 52, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 52, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The arguments are (0, 12, 119, 1), paired with the 012118 accessor, which uses a Y one
        ''' lower.
        ''' </summary>
        Public Property Minimum_temperature_at_height_specified_past_24_hours_307073_307072_012119() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 12, 119, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 12, 119, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Vapour pressure is in class 13, giving (0, 13, 4, 1). It shares Y=4 with pressure and
        ''' hour, so only X tells these paths apart.
        ''' </summary>
        Public Property Vapour_pressure_307073_307072_013004() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 13, 4, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 13, 4, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The arguments are (0, 12, 151, 1): the same class as temperature but a different Y.
        ''' </summary>
        Public Property Standard_deviation_of_daily_mean_temperature_307073_307072_012151() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 12, 151, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 12, 151, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' This is occurrence 2 of 0-07-032. Only the last argument separates it from the
        ''' occurrence 1 and occurrence 3 properties.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307073_307072_007032ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 7, 32, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 7, 32, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' The arguments are (0, 14, 32, 1). This shares Y=32 with the sensor-height properties,
        ''' and class 14 is what keeps it apart from them.
        ''' </summary>
        Public Property Total_sunshine_307073_307072_014032() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 14, 32, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 14, 32, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' This is occurrence 2 of 0-08-023. The 63 in the name is descriptive text, and this
        ''' accessor does not write it into the descriptor.
        ''' </summary>
        Public Property First_order_statistics______63_missing_value___307073_307072_008023ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 8, 23, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 8, 23, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' Element 0-04-001 is fetched with occurrence 3 here and occurrence 4 for the ending year,
        ''' mirrored by the suffixes iii and iiii. No accessor in this file uses occurrences 1 or 2.
        ''' </summary>
        Public Property Year___of_beginning_of_the_reference_period___307073_307072_004001iii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 1, 3)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 1, 3) = value
            End Set
        End Property
        ''' <summary>
        ''' This is occurrence 4 of 0-04-001. Swapping this 4 with the 3 of the beginning-year
        ''' property would swap which year each property reads and writes.
        ''' </summary>
        Public Property Year___of_ending_of_the_reference_period___307073_307072_004001iiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 1, 4)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 1, 4) = value
            End Set
        End Property
        ''' <summary>
        ''' Month 0-04-002 is requested as occurrence 2, that is, the second 0-04-002 within the
        ''' 3-07-072 object.
        ''' </summary>
        Public Property Month_307073_307072_004002ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 2, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 2, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' Day 0-04-003 also uses occurrence 2. The 1 in the name is descriptive text, not the
        ''' occurrence.
        ''' </summary>
        Public Property Day______1_____see_Note_2___307073_307072_004003ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 3, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 3, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' This is occurrence 2 of 0-04-004, and the first occurrence is the hour property at the
        ''' top. The 6 in the name does not reach the call.
        ''' </summary>
        Public Property Hour______6_____see_Note_2___307073_307072_004004ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 4, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 4, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' This is occurrence 2 of 0-04-022, paired with the 004022i property earlier.
        ''' </summary>
        Public Property Time_period______1___307073_307072_004022ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 22, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 22, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' This is occurrence 3 of 0-07-032, the highest one reached here.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground___see_Note_3___307073_307072_007032iii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 7, 32, 3)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 7, 32, 3) = value
            End Set
        End Property
        ''' <summary>
        ''' This is occurrence 3 of 0-08-023. Occurrence 4 is reached after the precipitation
        ''' accessors.
        ''' </summary>
        Public Property First_order_statistics______4_mean_value___307073_307072_008023iii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 8, 23, 3)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 8, 23, 3) = value
            End Set
        End Property
        ''' <summary>
        ''' The arguments are (0, 13, 60, 1), in class 13 as with vapour pressure.
        ''' </summary>
        Public Property Total_accumulated_precipitation_307073_307072_013060() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 13, 60, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 13, 60, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The arguments are (0, 4, 53, 1), after Y values 51 and 52 of the reading-time
        ''' properties.
        ''' </summary>
        Public Property Number_of_days_with_precipitation_equal_to_or_more_than_1_mm_307073_307072_004053() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 53, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 53, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' This is occurrence 4 of 0-08-023, the last one this file uses.
        ''' </summary>
        Public Property First_order_statistics______63_missing_value___307073_307072_008023iiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 8, 23, 4)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 8, 23, 4) = value
            End Set
        End Property
        ''' <summary>
        ''' The long name embeds a list of numbered qualifiers, but the accessor only passes (0, 8,
        ''' 50, 1) and interprets none of them.
        ''' </summary>
        Public Property Qualifier_for_number_of_missing_values_in_calculation_of_statistic___1___pressure_____2___temperature_____3___extreme_temperatures_____see_Note_4_____4___vapour_pressure_____5___precipitation_____6___sunshine_duration_____7___maximum_temperature_____see_Note_4___307073_307072_008050_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 8, 50, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 8, 50, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The arguments are (0, 8, 20, 1). As everywhere here, the getter and setter repeat
        ''' identical arguments, so editing one without the other would make them address different
        ''' descriptors.
        ''' </summary>
        Public Property Total_number_of_missing_entities___years_____see_Note_4___307073_307072_008020_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 8, 20, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 8, 20, 1) = value
            End Set
        End Property


#End Region

    End Class
End Module
