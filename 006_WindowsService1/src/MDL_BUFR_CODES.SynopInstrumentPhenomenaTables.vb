' Gives names to the numeric code values of several SYNOP BUFR code tables as enums nested in
' CLS_SYNOP_BUFR, so encoding or decoding code can write symbolic values instead of raw integers.
' Each enum only maps names to numbers and holds no state or logic.
Partial Public Module MDL_BUFR_CODES
    Partial Public Class CLS_SYNOP_BUFR

        ''' <summary>
        ''' Missing_value is 3, which is both bits set in a two-bit field. This follows the BUFR
        ''' rule that a value with every bit set means missing.
        ''' </summary>
        Public Enum Type_of_instrumentation_for_wind_measurement
            Automatic = 0
            Manned = 1
            Hybrid___both_manned_and_automatic = 2
            Missing_value = 3
        End Enum
        ''' <summary>
        ''' The codes start at 1 and nothing is named for 0. Converting 0 to this enum gives an
        ''' unnamed value rather than an error, and its ToString prints "0".
        ''' </summary>
        Public Enum Type_of_measuring_equipment_used
            Certified_Instruments = 1
            Originally_measured_in_knots = 2
            Originally_measured_in_km_h_1 = 3
            Missing_value = 4
        End Enum
        ''' <summary>
        ''' Values 0–9 describe ground without snow or measurable ice, and 10–19 describe ground
        ''' with snow or ice. Checking a value of 10 or more, while excluding 31, therefore tells
        ''' whether snow or ice is present.
        ''' </summary>
        Public Enum Special_phenomena
            Surface_of_ground_dry___without_cracks_and_no_appreciable_amount_of_dust_or_loose_sand______without_snow_or_measurable_ice_cover__ = 0
            Surface_of_ground_moist____without_snow_or_measurable_ice_cover__ = 1
            Surface_of_ground_wet___standing_water_in_small_or_large_pools_on_surface______without_snow_or_measurable_ice_cover__ = 2
            Flooded_____without_snow_or_measurable_ice_cover__ = 3
            Surface_of_ground_frozen____without_snow_or_measurable_ice_cover__ = 4
            Glaze_on_ground____without_snow_or_measurable_ice_cover__ = 5
            Loose_dry_dust_or_sand_not_covering_ground____without_snow_or_measurable_ice_cover__ = 6
            Thin_cover_of_loose_dry_dust_or_sand_covering_ground_completely____without_snow_or_measurable_ice_cover__ = 7
            Moderate_or_thick_cover_of_loose_dry_dust_or_sand_covering_ground_completely____without_snow_or_measurable_ice_cover__ = 8
            Extremely_dry_with_cracks____without_snow_or_measurable_ice_cover__ = 9
            Ground_predominantly_covered_by_ice____with_snow_or_measurable_ice_cover__ = 10
            Compact_or_wet_snow___with_or_without_ice___covering_less_than_one_half_of_the_ground____with_snow_or_measurable_ice_cover__ = 11
            Compact_or_wet_snow___with_or_without_ice___covering_at_least_one_half_of_the_ground_but_ground_not_completely_covered____with_snow_or_measurable_ice_cover__ = 12
            Even_layer_of_compact_or_wet_snow_covering_ground_completely____with_snow_or_measurable_ice_cover__ = 13
            Uneven_layer_of_compact_or_wet_snow_covering_ground_completely____with_snow_or_measurable_ice_cover__ = 14
            Loose_dry_snow_covering_less_than_one_half_of_the_ground___but_not_completely______with_snow_or_measurable_ice_cover__ = 15
            Loose_dry_snow_covering_at_least_one_half_of_the_ground___but_not_completely______with_snow_or_measurable_ice_cover__ = 16
            Even_layer_of_loose_dry_snow_covering_ground____with_snow_or_measurable_ice_cover__ = 17
            Uneven_layer_of_loose_dry_snow_covering_ground_completely____with_snow_or_measurable_ice_cover__ = 18
            Snow_covering_ground_completely_deep_drifts____with_snow_or_measurable_ice_cover__ = 19
            ''' <summary>
            ''' 31 is binary 11111, all bits set in a five-bit field, which marks the value as
            ''' missing. Values 20–30 have no names.
            ''' </summary>
            Missing_value = 31
        End Enum
        ''' <summary>
        ''' The members describe cloud layer forms. Values 0–6 combine continuity and break size
        ''' with flat or undulating tops, and 7–9 cover towering waves or several layers.
        ''' </summary>
        Public Enum Tendency_of_runway_visual_range
            Isolated_cloud_fragments_of_clouds = 0
            Continuous_cloud____flat_tops__ = 1
            Broken_cloud___small_breaks____flat_tops__ = 2
            Broken_cloud___large_breaks____flat_tops__ = 3
            Continuous_cloud____undulating_tops__ = 4
            Broken_cloud___small_breaks____undulating_tops__ = 5
            Broken_cloud___large_breaks____undulating_tops__ = 6
            Continuous_or_almost_continuous_waves_with_towering_clouds_above_the_top_of_the_layer = 7
            Groups_of_waves_with_towering_clouds_above_the_top_of_the_layer = 8
            Two_or_more_layers_at_different_levels = 9
            ''' <summary>
            ''' 15 is binary 1111, all bits set in a four-bit field.
            ''' </summary>
            Missing_value = 15
        End Enum
        ''' <summary>
        ''' Values 0–11 classify observed or satellite-derived layers, and 20–24 classify
        ''' instrument-detected layers. Values 12–19 and 25–61 have no names, so a cast from them
        ''' yields an unnamed value.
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
            ''' <summary>
            ''' 62 and 63 fill the top of a six-bit field. 63 is all six bits set, meaning missing,
            ''' while 62 separately marks a value that does not apply.
            ''' </summary>
            Value_not_applicable = 62
            Missing_value = 63
        End Enum

    End Class
End Module
