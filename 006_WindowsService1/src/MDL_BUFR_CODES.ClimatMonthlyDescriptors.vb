' Gives each element of the descriptor sequence 3 07 073 its own read-write property on
' CLS_CLIMAT_BUFR, so callers can get or replace a CLS_Descriptor by name instead of spelling out
' its key chain. Each getter and its setter walk the same chain through _bufr: first the outer key
' (3, 7, 73, 1), then the 3 07 071 or 3 07 072 branch, sometimes deeper 3 01 0xx sequence keys,
' and last the element key. The properties hold no state of their own, and all reads and writes
' land in the structure behind _bufr. A value written through one property is therefore seen by
' any other property that names the same chain. No call order is needed between properties, but
' qualifier and value pairs only stay consistent when both are updated together.
Partial Public Module MDL_BUFR_CODES

    Partial Public Class CLS_CLIMAT_BUFR

        ''' <summary>
        ''' Each index group is (F, X, Y, occurrence). The six-digit codes in the property names are
        ''' the same F X Y, written FXXYYY. For example, 307073 is (3, 7, 73) and 004003 is (0, 4,
        ''' 3). The path runs from the outer sequence 3 07 073 down to the element, one indexer per
        ''' level.
        ''' </summary>
        Public Property Day_307073_307071_301090_301011_004003() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' This Day goes through 3 01 090 and then 3 01 011. It is a different element from
                ' Day_307073_307071_004003i, which sits directly under 3 07 071. Both use
                ' occurrence 1 because occurrence is counted within its own parent.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(3, 1, 11, 1)(0, 4, 3, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' The setter must name exactly the same path as the getter. If the two drift
                ' apart, a value read back will not be the one just written.
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(3, 1, 11, 1)(0, 4, 3, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Hour and Minute share the parent 3 01 012, while Day uses 3 01 011. Mixing the two
        ''' parents gives a path that does not match the sequence.
        ''' </summary>
        Public Property Hour_307073_307071_301090_301012_004004() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Shares its first three keys with the Day getter above, then turns to (3, 1, 12,
                ' 1) at the fourth level and ends on the element key (0, 4, 4, 1).
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(3, 1, 12, 1)(0, 4, 4, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Uses the same five keys as the getter, so assigning here replaces exactly the
                ' descriptor the getter returns.
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(3, 1, 12, 1)(0, 4, 4, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Sibling of Hour under the same 3 01 012 parent. The suffix 004005 gives the element key
        ''' (0, 4, 5).
        ''' </summary>
        Public Property Minute_307073_307071_301090_301012_004005() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Differs from the Hour getter only in the third number of the last group, 5
                ' instead of 4.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(3, 1, 12, 1)(0, 4, 5, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' The chain is identical to the getter's, so a value set here is what the getter
                ' returns next.
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(3, 1, 12, 1)(0, 4, 5, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Latitude and longitude are both first occurrences under 3 01 021. Only the last group
        ''' changes between them: (0, 5, 1) and (0, 6, 1).
        ''' </summary>
        Public Property Latitude___high_accuracy___307073_307071_301090_301021_005001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Five levels deep: 3 07 073, 3 07 071, 3 01 090, 3 01 021, then the element (0,
                ' 5, 1) at occurrence 1.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(3, 1, 21, 1)(0, 5, 1, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Writes through the same five-key chain the getter reads.
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(3, 1, 21, 1)(0, 5, 1, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix 006001 gives the element key (0, 6, 1). No other property in this class
        ''' reaches 0 06 001, so occurrence 1 is the only one used.
        ''' </summary>
        Public Property Longitude___high_accuracy___307073_307071_301090_301021_006001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Same parent chain as Latitude. A typo in the last group here would silently
                ' address Latitude's slot or an absent one instead.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(3, 1, 21, 1)(0, 6, 1, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Keeps the getter's path. Both must change together if the parent sequence is
                ' ever renumbered.
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(3, 1, 21, 1)(0, 6, 1, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The two heights hang directly off 3 01 090, one level shallower than the date, time and
        ''' position fields above, so their chains have four groups, not five.
        ''' </summary>
        Public Property Height_of_station_ground_above_mean_sea_level_307073_307071_301090_007030() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Four groups. The element (0, 7, 30, 1) is looked up right after 3 01 090, with
                ' no 3 01 0xx level between them.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(0, 7, 30, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' The setter reuses the getter's four-group chain. Adding a fifth group here would
                ' aim the write somewhere the getter never reads.
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(0, 7, 30, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix 007031 gives (0, 7, 31). It differs from the ground-height property only in
        ''' the third number, 31 against 30.
        ''' </summary>
        Public Property Height_of_barometer_above_mean_sea_level_307073_307071_301090_007031() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Same depth as the ground height: three sequence keys, then the element.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(0, 7, 31, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Mirrors the getter so a round trip through this property returns the written
                ' descriptor.
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(0, 7, 31, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' From here on, every field up to the reference-period block lies directly under 3 07 071.
        ''' Its chain is the two sequence groups plus the element.
        ''' </summary>
        Public Property Short_time_displacement______UTC___LST_____see_Note_1___307073_307071_004074() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Three groups: the two sequence keys, then the element (0, 4, 74) read from the
                ' suffix 004074.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 74, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Same three-key chain as the getter.
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 74, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' This is occurrence 1 of 0 04 023. Occurrence 2 is the property whose name ends 004023ii.
        ''' </summary>
        Public Property Time_period______number_of_days_in_the_month___307073_307071_004023i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The fourth argument 1 picks the first 0 04 023 under 3 07 071. Writing 2 here
                ' would address the later days-in-month slot instead.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 23, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Must keep occurrence 1 to stay in step with the getter.
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 23, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' In this format, qualifiers from class 08 and the sensor height 0 07 032 apply to the
        ''' elements that follow them in the sequence. Which occurrence is read therefore decides
        ''' which block of values it qualifies.
        ''' </summary>
        Public Property First_order_statistics______4_mean_value___307073_307071_008023i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 1 of 0 08 023, the first of five statistic qualifiers reached under 3
                ' 07 071.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 23, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Same chain as the getter. Changing the occurrence would move this write onto
                ' another statistic block.
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 23, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix 010004 gives the element key (0, 10, 4). It is the only 0 10 004 in this
        ''' class, so its occurrence is 1.
        ''' </summary>
        Public Property Pressure_307073_307071_010004() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Read from directly under 3 07 071, after statistic occurrence 1 in the listing.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 10, 4, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 10, 4, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix 010051 becomes (0, 10, 51). It is a different element from Pressure, not a
        ''' second occurrence of it.
        ''' </summary>
        Public Property Pressure_reduced_to_mean_sea_level_307073_307071_010051() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Same parent keys as Pressure; only the element group differs.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 10, 51, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 10, 51, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix 007004 gives (0, 7, 4), a class 07 element even though the name speaks of
        ''' pressure.
        ''' </summary>
        Public Property Pressure___standard_level_____for_lowland_stations____missing_value___307073_307071_007004() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Reads 0 07 004 at occurrence 1 under 3 07 071.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 7, 4, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 7, 4, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix 010009 gives (0, 10, 9), occurrence 1.
        ''' </summary>
        Public Property Geopotential_height_of_the_standard_level___for_lowland_stations____missing_value___307073_307071_010009() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Same two sequence keys as the neighbouring pressure fields.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 10, 9, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 10, 9, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' 0 07 032 appears six times under 3 07 071. The Roman suffix on each name matches the
        ''' occurrence number, so 007032iii is (0, 7, 32, 3).
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground___see_Note_3___307073_307071_007032i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' First of six 0 07 032 slots. The fourth argument is 1 here and climbs to 6 by
                ' the last sensor-height property.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 7, 32, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Must use occurrence 1, the same as the getter, or it overwrites another sensor
                ' height.
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 7, 32, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' First of three 0 12 101 occurrences. The suffix i maps to fourth argument 1.
        ''' </summary>
        Public Property Temperature_or_dry_bulb_temperature_307073_307071_012101i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 1 under 3 07 071. Occurrences 2 and 3 are reached by the properties
                ' ending ii and iii.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 12, 101, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 12, 101, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix 002051 gives (0, 2, 51), a class 02 element read at occurrence 1.
        ''' </summary>
        Public Property Indicator_to_specify_observing_method_for_extreme_temperatures_307073_307071_002051() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Two sequence keys, then the element.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 2, 51, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 2, 51, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix 004051 gives (0, 4, 51), which sits beside 0 04 052 for the minimum below.
        ''' </summary>
        Public Property Principal_time_of_daily_reading_of_maximum_temperature_307073_307071_004051() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The element key differs from the minimum reading time only in the third number,
                ' 51 against 52.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 51, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 51, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix 012118 gives (0, 12, 118), occurrence 1.
        ''' </summary>
        Public Property Maximum_temperature_at_height_specified_past_24_hours_307073_307071_012118() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Read directly under 3 07 071 like its neighbours.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 12, 118, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 12, 118, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix 004052 becomes (0, 4, 52).
        ''' </summary>
        Public Property Principal_time_of_daily_reading_of_minimum_temperature_307073_307071_004052() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 1 of 0 04 052.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 52, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 52, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix 012119 becomes (0, 12, 119), one past the maximum's 118.
        ''' </summary>
        Public Property Minimum_temperature_at_height_specified_past_24_hours_307073_307071_012119() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Same chain shape as the maximum-temperature getter.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 12, 119, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 12, 119, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix 013004 gives (0, 13, 4), occurrence 1.
        ''' </summary>
        Public Property Vapour_pressure_307073_307071_013004() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Two sequence keys, then the element.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 13, 4, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 13, 4, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 2 of 0 08 023. The occurrences rise 1 to 5 in the order the properties are
        ''' listed, matching the suffixes i to iiiii.
        ''' </summary>
        Public Property First_order_statistics______63_missing_value___307073_307071_008023ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 2 selects the second 0 08 023. Occurrence 1 is the statistic
                ' property near Pressure.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 23, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Must stay at occurrence 2 in step with the getter.
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 23, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix 012151 gives (0, 12, 151), a single occurrence.
        ''' </summary>
        Public Property Standard_deviation_of_daily_mean_temperature_307073_307071_012151() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Read under 3 07 071 after statistic occurrence 2 in the listing.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 12, 151, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 12, 151, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Second 0 07 032. Its name differs from the occurrence-1 property, but the element key is
        ''' the same and only the fourth argument changes.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_307073_307071_007032ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 2 keeps this slot apart from sensor height occurrence 1.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 7, 32, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 7, 32, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' Each 0 08 050 pairs with the 0 08 020 that follows it under the same occurrence number:
        ''' 1 with 1, 2 with 2, 3 with 3. Changing one of a pair without the other mixes up which
        ''' missing-day count goes with which qualifier.
        ''' </summary>
        Public Property Qualifier_for_number_of_missing_values_in_calculation_of_statistic___1___pressure_____2___temperature_____4___vapour_pressure_____7___maximum_temperature_____8___minimum_temperature___307073_307071_008050i_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 1 of 0 08 050. Its count partner is 0 08 020 occurrence 1, directly
                ' below.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 50, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Same chain as the getter. The occurrence here must match the partner 0 08 020's.
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 50, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 1 of 0 08 020, the count paired with qualifier 0 08 050 occurrence 1.
        ''' </summary>
        Public Property Total_number_of_missing_entities___days___307073_307071_008020i_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The fourth argument is 1 to line up with the qualifier above.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 20, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 20, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The two Total_sunshine properties share a name prefix but read different elements, 0 14
        ''' 032 here and 0 14 033 below. Only the numeric suffix tells them apart.
        ''' </summary>
        Public Property Total_sunshine_307073_307071_014032() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The suffix 014032 gives (0, 14, 32) at occurrence 1.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 14, 32, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Same chain as the getter.
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 14, 32, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' This is a separate element, 0 14 033, not a second occurrence of 0 14 032. Its fourth
        ''' argument is therefore 1.
        ''' </summary>
        Public Property Total_sunshine_307073_307071_014033() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Reads (0, 14, 33, 1). The third number, not the fourth, is what separates it
                ' from the other Total_sunshine.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 14, 33, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 14, 33, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 2 of 0 08 050, paired with 0 08 020 occurrence 2 just below.
        ''' </summary>
        Public Property Qualifier_for_number_of_missing_values_in_calculation_of_statistic___6___sunshine_duration___307073_307071_008050ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 2. Occurrence 1 is the qualifier before the first missing-days
                ' count.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 50, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 50, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 2 of 0 08 020, the count that goes with qualifier occurrence 2 above.
        ''' </summary>
        Public Property Total_number_of_missing_entities___days___307073_307071_008020ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Keep this occurrence equal to the qualifier's, 2.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 20, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 20, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' 0 08 052 and 0 08 022 come in pairs with matching occurrence numbers: 1 here with 1, and
        ''' 2 later with 2.
        ''' </summary>
        Public Property Conditions_for_which_number_of_days_of_occurrence_follows_307073_307071_008052i_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 1 of 0 08 052, followed by 0 08 022 occurrence 1.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 52, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Same chain as the getter.
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 52, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 1 of 0 08 022. The trailing underscore in the name does not change the key.
        ''' </summary>
        Public Property Total_number___of_days___307073_307071_008022i_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 1 to match the condition qualifier above.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 22, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 22, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Third 0 07 032. The suffix iii maps to fourth argument 3.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground___see_Note_3___307073_307071_007032iii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 3 under 3 07 071.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 7, 32, 3)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 7, 32, 3) = value
            End Set
        End Property
        ''' <summary>
        ''' Each 0 08 053 is followed by a Day (0 04 003) with the same occurrence number. The pairs
        ''' run from 1 to 7. Updating one without its partner leaves a day-of-occurrence qualifier
        ''' describing the wrong date.
        ''' </summary>
        Public Property Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 1 of 0 08 053. Its Day partner is Day_307073_307071_004003i below.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 53, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Same chain as the getter.
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 53, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 1 of 0 04 003 directly under 3 07 071. The Day reached through 3 01 011 is
        ''' counted separately under its own parent.
        ''' </summary>
        Public Property Day_307073_307071_004003i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Two sequence keys, then (0, 4, 3, 1). The 3 01 011 Day has five keys, so the two
                ' never collide.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 3, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Writing here leaves the Day reached through 3 01 090 and 3 01 011 unchanged.
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 3, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix 012152 gives (0, 12, 152), occurrence 1.
        ''' </summary>
        Public Property Highest_daily_mean_temperature_307073_307071_012152() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Read directly under 3 07 071.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 12, 152, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 12, 152, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Second 0 08 053. The suffix ii and the fourth argument 2 must agree, and Day occurrence
        ''' 2 follows.
        ''' </summary>
        Public Property Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 2 of the day-of-occurrence qualifier.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 53, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 53, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' Day occurrence 2, the partner of qualifier 0 08 053 occurrence 2.
        ''' </summary>
        Public Property Day_307073_307071_004003ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 2. A 1 here would address the Day paired with qualifier
                ' occurrence 1 instead.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 3, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 3, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix 012153 gives (0, 12, 153), one past the highest-daily-mean element's 152.
        ''' </summary>
        Public Property Lowest_daily_mean_temperature_307073_307071_012153() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Same chain shape as the highest-daily-mean getter.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 12, 153, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 12, 153, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Qualifier occurrence 3, paired with Day occurrence 3 below.
        ''' </summary>
        Public Property Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053iii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 3.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 53, 3)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 53, 3) = value
            End Set
        End Property
        ''' <summary>
        ''' Day occurrence 3, the partner of qualifier 0 08 053 occurrence 3.
        ''' </summary>
        Public Property Day_307073_307071_004003iii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Must stay at occurrence 3 in step with the qualifier.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 3, 3)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 3, 3) = value
            End Set
        End Property
        ''' <summary>
        ''' The maximum (0 08 023, occurrence 3) and the minimum (occurrence 4) each come before the
        ''' temperature occurrence they qualify: 0 12 101 occurrence 2 and occurrence 3.
        ''' </summary>
        Public Property First_order_statistics______2_maximum_value___307073_307071_008023iii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 3 selects the third 0 08 023.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 23, 3)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Same chain as the getter.
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 23, 3) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 2 of 0 12 101. Occurrence 1 is the plain temperature further up, and
        ''' occurrence 3 follows the minimum statistic.
        ''' </summary>
        Public Property Temperature_or_dry_bulb_temperature_307073_307071_012101ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 2 on 0 12 101.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 12, 101, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Keeps occurrence 2 so it does not overwrite the plain temperature at occurrence
                ' 1.
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 12, 101, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' Qualifier occurrence 4, paired with Day occurrence 4 below.
        ''' </summary>
        Public Property Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053iiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 4. The suffix iiii counts four.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 53, 4)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 53, 4) = value
            End Set
        End Property
        ''' <summary>
        ''' Day occurrence 4, the partner of qualifier occurrence 4.
        ''' </summary>
        Public Property Day_307073_307071_004003iiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 4.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 3, 4)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 3, 4) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix iiii gives the fourth 0 08 023, the minimum statistic.
        ''' </summary>
        Public Property First_order_statistics______3_minimum_value___307073_307071_008023iiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 4 on 0 08 023.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 23, 4)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 23, 4) = value
            End Set
        End Property
        ''' <summary>
        ''' Third and last 0 12 101. The suffix iii maps to fourth argument 3.
        ''' </summary>
        Public Property Temperature_or_dry_bulb_temperature_307073_307071_012101iii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 3 of the temperature element.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 12, 101, 3)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 12, 101, 3) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 5 of 0 08 023. It follows the last temperature occurrence and comes before
        ''' the wind block.
        ''' </summary>
        Public Property First_order_statistics______63_missing_value___307073_307071_008023iiiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 5, the highest 0 08 023 occurrence any property here uses.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 23, 5)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 23, 5) = value
            End Set
        End Property
        ''' <summary>
        ''' Fourth 0 07 032. The suffix iiii maps to occurrence 4.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground___see_Note_3___307073_307071_007032iiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 4 on the sensor-height element.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 7, 32, 4)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 7, 32, 4) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix 002002 gives (0, 2, 2), the only class 02 element here besides 0 02 051.
        ''' </summary>
        Public Property Type_of_instrumentation_for_wind_measurement_307073_307071_002002() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 1 under 3 07 071.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 2, 2, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 2, 2, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Qualifier occurrence 5, paired with Day occurrence 5 below.
        ''' </summary>
        Public Property Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053iiiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 5.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 53, 5)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 53, 5) = value
            End Set
        End Property
        ''' <summary>
        ''' Day occurrence 5, the partner of qualifier occurrence 5.
        ''' </summary>
        Public Property Day_307073_307071_004003iiiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 5. It must match the qualifier's.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 3, 5)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 3, 5) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix 011046 gives (0, 11, 46), occurrence 1.
        ''' </summary>
        Public Property Maximum_instantaneous_wind_speed_307073_307071_011046() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Read under 3 07 071 after the Day occurrence 5 property in the listing.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 11, 46, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 11, 46, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 6 of 0 08 053, paired with Day occurrence 6 just below.
        ''' </summary>
        Public Property Day_of_occurrence_qualifier___set_to_missing____3_to_cancel_the_previous_value___307073_307071_008053iiiiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 6. The name differs from the other qualifiers, but the element
                ' key is the same 0 08 053.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 53, 6)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 53, 6) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 6 of 0 04 003, paired with the 0 08 053 occurrence 6 above.
        ''' </summary>
        Public Property Day______1_____see_Note_2___307073_307071_004003iiiiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 6 on 0 04 003.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 3, 6)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 3, 6) = value
            End Set
        End Property
        ''' <summary>
        ''' No Roman suffix, but this is occurrence 1 of 0 04 004 under 3 07 071. It is not the same
        ''' element as the Hour reached through 3 01 012, even though both end in 004004.
        ''' </summary>
        Public Property Hour______6_____see_Note_2___307073_307071_004004() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Two sequence keys, then (0, 4, 4, 1). Writing here does not change the Hour
                ' under 3 01 012.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 4, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Same three-key chain as the getter.
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 4, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 2 of 0 04 023. Occurrence 1 is the days-in-month property near the start of 3
        ''' 07 071.
        ''' </summary>
        Public Property Time_period______number_of_days_in_the_month_____see_Note_2___307073_307071_004023ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 2 on 0 04 023.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 23, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Must stay at 2. A 1 here would overwrite the earlier days-in-month value.
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 23, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' Fifth 0 07 032. The suffix iiiii maps to occurrence 5.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground___see_Note_3___307073_307071_007032iiiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 5 on the sensor-height element.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 7, 32, 5)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 7, 32, 5) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix 013060 gives (0, 13, 60), occurrence 1.
        ''' </summary>
        Public Property Total_accumulated_precipitation_307073_307071_013060() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Read directly under 3 07 071.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 13, 60, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 13, 60, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix 013051 gives (0, 13, 51).
        ''' </summary>
        Public Property Frequency_group_precipitation_307073_307071_013051() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 1 of 0 13 051.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 13, 51, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 13, 51, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix 004053 gives (0, 4, 53), a separate element from 0 04 051 and 0 04 052 above.
        ''' </summary>
        Public Property Number_of_days_with_precipitation_equal_to_or_more_than_1_mm_307073_307071_004053() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Occurrence 1 of 0 04 053.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 53, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 53, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 3 of 0 08 050, paired with 0 08 020 occurrence 3 just below.
        ''' </summary>
        Public Property Qualifier_for_number_of_missing_values_in_calculation_of_statistic___5_307073_307071_008050iii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 3, the last 0 08 050 in this class.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 50, 3)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 50, 3) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 3 of 0 08 020, paired with qualifier 0 08 050 occurrence 3 above.
        ''' </summary>
        Public Property Total_number_of_missing_entities___days___307073_307071_008020iii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 3, matching the qualifier.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 20, 3)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 20, 3) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 2 of 0 08 052, paired with 0 08 022 occurrence 2 below.
        ''' </summary>
        Public Property Conditions_for_which_number_of_days_of_occurrence_follows_307073_307071_008052ii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 2.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 52, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 52, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 2 of 0 08 022, the count that follows condition qualifier occurrence 2.
        ''' </summary>
        Public Property Total_number___of_days___307073_307071_008022ii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 2, matching 0 08 052 above.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 22, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 22, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 7, the last 0 08 053 in 3 07 071, paired with Day occurrence 7.
        ''' </summary>
        Public Property Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053iiiiiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 7. The suffix has seven i's.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 53, 7)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 8, 53, 7) = value
            End Set
        End Property
        ''' <summary>
        ''' Day occurrence 7, the last 0 04 003 under 3 07 071 and the partner of qualifier
        ''' occurrence 7.
        ''' </summary>
        Public Property Day_307073_307071_004003iiiiiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 7 on 0 04 003.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 3, 7)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 4, 3, 7) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix 013052 gives (0, 13, 52), occurrence 1.
        ''' </summary>
        Public Property Highest_daily_amount_of_precipitation_307073_307071_013052() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Read under 3 07 071 after Day occurrence 7 in the listing.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 13, 52, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 13, 52, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' Occurrence 6, the last 0 07 032 under 3 07 071.
        ''' </summary>
        Public Property Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307073_307071_007032iiiiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 6 on 0 07 032.
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 7, 32, 6)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(0, 7, 32, 6) = value
            End Set
        End Property
        ''' <summary>
        ''' The reference-period fields sit under 3 07 072, a sibling of 3 07 071 inside 3 07 073.
        ''' Occurrence numbers start again at 1 here.
        ''' </summary>
        Public Property Year___of_beginning_of_the_reference_period___307073_307072_004001i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The second key switches to (3, 7, 72, 1). This property is the only
                ' sequence-level difference from the fields above.
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 1, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Same chain as the getter, under 3 07 072 rather than 3 07 071.
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 1, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' The beginning and ending years are both 0 04 001 and differ only by occurrence, 1 and 2.
        ''' Swapping the fourth arguments would reverse the period.
        ''' </summary>
        Public Property Year___of_ending_of_the_reference_period___307073_307072_004001ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Fourth argument 2 on 0 04 001 under 3 07 072.
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 1, 2)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Must stay at occurrence 2 in step with the getter.
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 1, 2) = value
            End Set
        End Property
        ''' <summary>
        ''' The suffix 004002i gives (0, 4, 2) at occurrence 1 under 3 07 072.
        ''' </summary>
        Public Property Month_307073_307072_004002i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Three groups: the outer sequence, the 3 07 072 branch, then the element.
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 2, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 2, 1) = value
            End Set
        End Property
        ''' <summary>
        ''' This Day is occurrence 1 under 3 07 072. It has no link to any Day under 3 07 071,
        ''' despite sharing the element and occurrence number.
        ''' </summary>
        Public Property Day______1_____see_Note_1___307073_307072_004003i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The key is (0, 4, 3, 1) as for Day_307073_307071_004003i, but the second group
                ' is (3, 7, 72, 1), so this is a different slot.
                Return _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 3, 1)
            End Get
            Set(ByVal value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Writing here leaves every Day under 3 07 071 untouched.
                _bufr(3, 7, 73, 1)(3, 7, 72, 1)(0, 4, 3, 1) = value
            End Set
        End Property
    End Class
End Module
