' Exposes each element of a buoy BUFR observation's 3-08-008 subtree as a read/write property, so
' callers can read or fill wave, weather, precipitation, temperature-extreme and wind values
' without walking the descriptor tree themselves. Every getter and setter starts at _bufr with (3,
' 8, 8, 1) and indexes one level per descriptor, each step taking four integers, until it reaches
' the element descriptor at the end of the path. The properties keep no state of their own: reads
' and writes go straight through to whatever _bufr holds at that moment, so two properties with
' the same path would always see the same descriptor. Setters assign through the indexer at the
' last step, while the levels above it are reached by reads.
Imports System.Runtime.InteropServices

Partial Public Module MDL_BUFR_CODES

#Region "CLASS: STANDARD BUFR: Buoy Observation (5 template)"
    Partial Public Class CLS_BUOY_BUFR

        '3-08-008 Sea or water temperature Dwwwwwwwdd
        Public Property Sea_or_water_temperature_308008_302062_302056_022043_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' At each step the first three arguments are the F, X and Y of a BUFR descriptor,
                ' matching the digit groups in the property name, and the fourth tells apart
                ' entries with the same F-X-Y under one parent; here the path descends 3-08-008,
                ' then 3-02-062, then 3-02-056 to element 0-22-043.
                Return _bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 56, 1)(0, 22, 43, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' The setter repeats the getter's path exactly; if one is edited without the
                ' other, values written would land on a different descriptor from the one read
                ' back.
                _bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 56, 1)(0, 22, 43, 1) = value
            End Set
        End Property

        '3-08-008 Depth below sea or water surface (-->set to missing to cancel the previous value) Dwwwwwwwdd 
        Public Property Depth_below_sea_or_water_surface___set_to_missing_to_cancel_the_previous_value___308008_302062_302056_007063ii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The fourth number 2 selects a second 0-07-063 entry inside 3-02-056, distinct
                ' from any entry numbered 1 with the same F-X-Y, so writing here leaves that other
                ' entry untouched.
                Return _bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 56, 1)(0, 7, 63, 2)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 56, 1)(0, 7, 63, 2) = value
            End Set
        End Property

        '3-08-008 Short delayed-descriptor replication factor Dwwwwwwwdd 
        Public Property Short_delayed_descriptor_replication_factor_308008_302062_031000iiiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' This replication factor hangs directly under 3-02-062 rather than inside a
                ' sub-sequence, so its path has three steps instead of four. Its fourth number is
                ' 5 here and 6 for the next factor, while the factors under 3-02-063 use 1 and 2,
                ' so the number cannot be worked out by counting within the parent and must be
                ' copied exactly.
                Return _bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 31, 0, 5)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 31, 0, 5) = value
            End Set
        End Property

        '3-08-008 Direction of waves Dwwwwwwwdd 
        Public Property Direction_of_waves_308008_302062_302021_022001_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The three wave properties share the prefix through 3-02-021 and differ only in
                ' the element at the last step: 0-22-001, 0-22-011 and 0-22-021, each with fourth
                ' number 1.
                Return _bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 21, 1)(0, 22, 1, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 21, 1)(0, 22, 1, 1) = value
            End Set
        End Property

        '3-08-008 Period of waves Dwwwwwwwdd 
        Public Property Period_of_waves_308008_302062_302021_022011_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 21, 1)(0, 22, 11, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 21, 1)(0, 22, 11, 1) = value
            End Set
        End Property

        '3-08-008 Height of waves Dwwwwwwwdd 
        Public Property Height_of_waves_308008_302062_302021_022021_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 21, 1)(0, 22, 21, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 21, 1)(0, 22, 21, 1) = value
            End Set
        End Property

        '3-08-008 Short delayed-descriptor replication factor Dwwwwwwwdd 
        Public Property Short_delayed_descriptor_replication_factor_308008_302062_031000iiiiii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Same F-X-Y and parent as the factor above; only the fourth number, 6 instead of
                ' 5, makes this a different descriptor.
                Return _bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 31, 0, 6)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 62, 1)(0, 31, 0, 6) = value
            End Set
        End Property

        '3-08-008 Direction of wind waves Dwwwwwwwdd 
        Public Property Direction_of_wind_waves_308008_302062_302024_302022_022002_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Wind-wave values sit one level deeper than the plain wave values: the path
                ' passes 3-02-024 and then 3-02-022 before the element, giving five steps in all.
                Return _bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 24, 1)(3, 2, 22, 1)(0, 22, 2, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 24, 1)(3, 2, 22, 1)(0, 22, 2, 1) = value
            End Set
        End Property

        '3-08-008 Period of wind waves Dwwwwwwwdd 
        Public Property Period_of_wind_waves_308008_302062_302024_302022_022012_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 24, 1)(3, 2, 22, 1)(0, 22, 12, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 24, 1)(3, 2, 22, 1)(0, 22, 12, 1) = value
            End Set
        End Property

        '3-08-008 Height of wind waves Dwwwwwwwdd 
        Public Property Height_of_wind_waves_308008_302062_302024_302022_022022_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 24, 1)(3, 2, 22, 1)(0, 22, 22, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 24, 1)(3, 2, 22, 1)(0, 22, 22, 1) = value
            End Set
        End Property

        '3-08-008 Direction of swell waves Dwwwwwwwdd 
        Public Property Direction_of_swell_waves_308008_302062_302024_302023_022003_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Swell values share 3-02-024 with the wind-wave values but branch to 3-02-023 at
                ' the fourth step, so the two groups never address the same descriptor even though
                ' their elements run in parallel (0-22-002/012/022 for wind waves,
                ' 0-22-003/013/023 for swell).
                Return _bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 24, 1)(3, 2, 23, 1)(0, 22, 3, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 24, 1)(3, 2, 23, 1)(0, 22, 3, 1) = value
            End Set
        End Property

        '3-08-008 Period of swell waves Dwwwwwwwdd 
        Public Property Period_of_swell_waves_308008_302062_302024_302023_022013_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 24, 1)(3, 2, 23, 1)(0, 22, 13, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 24, 1)(3, 2, 23, 1)(0, 22, 13, 1) = value
            End Set
        End Property

        '3-08-008 Height of swell waves Dwwwwwwwdd 
        Public Property Height_of_swell_waves_308008_302062_302024_302023_022023_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 24, 1)(3, 2, 23, 1)(0, 22, 23, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 62, 1)(3, 2, 24, 1)(3, 2, 23, 1)(0, 22, 23, 1) = value
            End Set
        End Property

        '3-08-008 Present weather Dwwwwwwwdd 
        Public Property Present_weather_308008_302063_302038_020003() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' From here the properties switch from the 3-02-062 branch to 3-02-063, the second
                ' child of 3-08-008 used in this file; the weather values sit under 3-02-038.
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 38, 1)(0, 20, 3, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 38, 1)(0, 20, 3, 1) = value
            End Set
        End Property

        '3-08-008 Time period (in hours) Dwwwwwwwdd 
        Public Property Time_period_in_hours_308008_302063_302038_004024() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Both this property and the precipitation time period below end in (0, 4, 24, 1);
                ' they stay distinct only because the third step differs, 3-02-038 here and
                ' 3-02-040 there.
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 38, 1)(0, 4, 24, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 38, 1)(0, 4, 24, 1) = value
            End Set
        End Property

        '3-08-008 Past weather (1) Dwwwwwwwdd 
        Public Property Past_weather___1___308008_302063_302038_020004() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Past weather 1 and 2 are different elements, 0-20-004 and 0-20-005, so each can
                ' use fourth number 1 without clashing.
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 38, 1)(0, 20, 4, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 38, 1)(0, 20, 4, 1) = value
            End Set
        End Property

        '3-08-008 Past weather (2) Dwwwwwwwdd 
        Public Property Past_weather___2___308008_302063_302038_020005() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 38, 1)(0, 20, 5, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 38, 1)(0, 20, 5, 1) = value
            End Set
        End Property

        '3-08-008 Short delayed-descriptor replication factor Dwwwwwwwdd 
        Public Property Short_delayed_descriptor_replication_factor_308008_302063_031000i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Unlike the weather values, this factor is a direct child of 3-02-063; it takes
                ' fourth number 1, the same number the weather elements use at their own level,
                ' which does not clash because the F-X-Y differs.
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(0, 31, 0, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(0, 31, 0, 1) = value
            End Set
        End Property

        '3-08-008 Height of sensor above local ground (for precipitation measurement) Dwwwwwwwdd 
        Public Property Height_of_sensor_above_local_ground___for_precipitation_measurement___308008_302063_302040_007032_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Precipitation sensor height uses 0-07-032, which also appears under 3-02-058 and
                ' 3-02-064; each occurrence is reached through its own parent, so the three never
                ' share a descriptor.
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 40, 1)(0, 7, 32, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 40, 1)(0, 7, 32, 1) = value
            End Set
        End Property

        '3-08-008 Time period (in hours) Dwwwwwwwdd 
        Public Property Time_period_in_hours_308008_302063_302040_004024_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 40, 1)(0, 4, 24, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 40, 1)(0, 4, 24, 1) = value
            End Set
        End Property

        '3-08-008 Total precipitation / total water equivalent of snow Dwwwwwwwdd 
        Public Property Total_precipitation__or__total_water_equivalent_of_snow_308008_302063_302040_013011_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 3-02-040 appears only in the three precipitation properties in this file, and
                ' total precipitation is the last of them.
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 40, 1)(0, 13, 11, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 40, 1)(0, 13, 11, 1) = value
            End Set
        End Property

        '3-08-008 Short delayed-descriptor replication factor Dwwwwwwwdd 
        Public Property Short_delayed_descriptor_replication_factor_308008_302063_031000ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Second short factor directly under 3-02-063, distinguished from the first only
                ' by fourth number 2.
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(0, 31, 0, 2)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(0, 31, 0, 2) = value
            End Set
        End Property

        '3-08-008 Height of sensor above marine deck platform (for temperature measurement) Dwwwwwwwdd 
        Public Property Height_of_sensor_above_marine_deck_platform___for_temperature_measurement___308008_302063_302058_007032_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Under 3-02-058 the sensor heights use 0-07-032 and 0-07-033, each with fourth
                ' number 1, followed by four time-period entries and the two temperature extremes.
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 58, 1)(0, 7, 32, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 58, 1)(0, 7, 32, 1) = value
            End Set
        End Property

        '3-08-008 Height of sensor above water surface (for temperature measurement) Dwwwwwwwdd 
        Public Property Height_of_sensor_above_water_surface___for_temperature_measurement___308008_302063_302058_007033_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 58, 1)(0, 7, 33, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 58, 1)(0, 7, 33, 1) = value
            End Set
        End Property

        '3-08-008 Time period or displacement Dwwwwwwwdd 
        Public Property Time_period_or_displacement_308008_302063_302058_004024i_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' The four 0-04-024 entries under 3-02-058 differ only in their fourth number, 1
                ' to 4; in this file entries 1 and 2 come before the maximum temperature and 3 and
                ' 4 before the minimum, and changing a number moves a property onto another of the
                ' four entries.
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 58, 1)(0, 4, 24, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 58, 1)(0, 4, 24, 1) = value
            End Set
        End Property

        '3-08-008 Time period or displacement (-->see Notes 1 and 2) Dwwwwwwwdd 
        Public Property Time_period_or_displacement___see_Notes_1_and_2___308008_302063_302058_004024ii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Entry 2 of the four, reached through the same three parents as entry 1 and
                ' differing from it only in the last argument.
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 58, 1)(0, 4, 24, 2)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 58, 1)(0, 4, 24, 2) = value
            End Set
        End Property

        '3-08-008 Maximum temperature (scale 2) at height and over period specified Dwwwwwwwdd 
        Public Property Maximum_temperature___scale_2___at_height_and_over_period_specified_308008_302063_302058_012111_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 58, 1)(0, 12, 111, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 58, 1)(0, 12, 111, 1) = value
            End Set
        End Property

        '3-08-008 Time period or displacement Dwwwwwwwdd 
        Public Property Time_period_or_displacement_308008_302063_302058_004024iii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Entry 3 of 0-04-024 under 3-02-058, which in this file precedes the
                ' minimum-temperature property rather than the maximum.
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 58, 1)(0, 4, 24, 3)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 58, 1)(0, 4, 24, 3) = value
            End Set
        End Property

        '3-08-008 Time period or displacement (-->see Note 2) Dwwwwwwwdd 
        Public Property Time_period_or_displacement___see_Note_2___308008_302063_302058_004024iiii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 58, 1)(0, 4, 24, 4)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 58, 1)(0, 4, 24, 4) = value
            End Set
        End Property

        '3-08-008 Minimum temperature (scale 2) at height and over period specified Dwwwwwwwdd 
        Public Property Minimum_temperature___scale_2___at_height_and_over_period_specified_308008_302063_302058_012112_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Minimum temperature uses 0-12-112, the counterpart of 0-12-111 above; both are
                ' single entries with fourth number 1 under 3-02-058.
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 58, 1)(0, 12, 112, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 58, 1)(0, 12, 112, 1) = value
            End Set
        End Property

        '3-08-008 Height of sensor above marine deck platform (for wind measurement) Dwwwwwwwdd 
        Public Property Height_of_sensor_above_marine_deck_platform___for_wind_measurement___308008_302063_302064_007032() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Wind properties descend through 3-02-064; its sensor heights reuse the element
                ' codes 0-07-032 and 0-07-033 already used under 3-02-058, separated only by the
                ' third step.
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 7, 32, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 7, 32, 1) = value
            End Set
        End Property

        '3-08-008 Height of sensor above water surface (for wind measurement) Dwwwwwwwdd 
        Public Property Height_of_sensor_above_water_surface___for_wind_measurement___308008_302063_302064_007033() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 7, 33, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 7, 33, 1) = value
            End Set
        End Property

        '3-08-008 Type of instrumentation for wind measurement / iw Dwwwwwwwdd 
        Public Property Type_of_instrumentation_for_wind_measurement___iw_308008_302063_302064_002002() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Instrumentation type 0-02-002 sits in the same 3-02-064 group as wind direction
                ' and speed, so all wind properties share their first three steps.
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 2, 2, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 2, 2, 1) = value
            End Set
        End Property

        '3-08-008 Time significance // = 2 (time averaged) Dwwwwwwwdd 
        Public Property Time_significance______2___time_averaged_____308008_302063_302064_008021i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Time significance appears twice under 3-02-064 as 0-08-021, with fourth numbers
                ' 1 and 2; this is entry 1, and entry 2 is a separate descriptor further down.
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 8, 21, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 8, 21, 1) = value
            End Set
        End Property

        '3-08-008 Time period // = -10 minutes (or number of minutes after a significant change of wind) Dwwwwwwwdd 
        Public Property Time_period_______10_minutes_or_number_of_minutes_after_a_significant_change_of_wind___308008_302063_302064_004025i() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' 0-04-025 also appears twice under 3-02-064; this entry 1 is separate from entry
                ' 2, which the minutes property uses after the replication factor.
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 4, 25, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 4, 25, 1) = value
            End Set
        End Property

        '3-08-008 Wind direction______________________________________________________dd Dwwwwwwwdd 
        Public Property Wind_direction______________________________________________________dd_308008_302063_302064_011001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 11, 1, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 11, 1, 1) = value
            End Set
        End Property

        '3-08-008 Wind speed__________________________________________________________ff Dwwwwwwwdd 
        Public Property Wind_speed__________________________________________________________ff_308008_302063_302064_011002() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 11, 2, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 11, 2, 1) = value
            End Set
        End Property

        '3-08-008 Time significance // = 0 (missing value) Dwwwwwwwdd 
        Public Property Time_significance______missing_value___308008_302063_302064_008021ii() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Entry 2 of 0-08-021; reading it never returns entry 1 above, since the fourth
                ' argument differs.
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 8, 21, 2)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 8, 21, 2) = value
            End Set
        End Property

        '3-08-008 Delayed-descriptor replication factor Dwwwwwwwdd 
        Public Property Delayed_descriptor_replication_factor_308008_302063_302064_031001() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' This delayed replication factor is 0-31-001, not the short 0-31-000 used
                ' elsewhere, and unlike those it sits inside a sub-sequence, one level below
                ' 3-02-063.
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 31, 1, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 31, 1, 1) = value
            End Set
        End Property

        '3-08-008 Time period (in minutes) // = 10 minutes Dwwwwwwwdd 
        Public Property Time_period_in_minutes_308008_302063_302064_004025ii_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Entry 2 of 0-04-025; like every property here its path is fixed, so it addresses
                ' a single descriptor whatever value the replication factor above holds.
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 4, 25, 2)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 4, 25, 2) = value
            End Set
        End Property

        '3-08-008 Maximum wind gust direction Dwwwwwwwdd 
        Public Property Maximum_wind_gust_direction_308008_302063_302064_011043_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                ' Gust direction and speed end the wind group, both with fourth number 1 under
                ' 3-02-064.
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 11, 43, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 11, 43, 1) = value
            End Set
        End Property

        '3-08-008 Maximum wind gust speed...........................................................910fmfm 911fxfx Dwwwwwwwdd 
        Public Property Maximum_wind_gust_speed___________________________________910fmfm_911fxfx_308008_302063_302064_011041_() As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 11, 41, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' The setter does no check of its own on value before handing it to the indexer at
                ' the end of the path.
                _bufr(3, 8, 8, 1)(3, 2, 63, 1)(3, 2, 64, 1)(0, 11, 41, 1) = value
            End Set
        End Property

    End Class
#End Region

End Module
