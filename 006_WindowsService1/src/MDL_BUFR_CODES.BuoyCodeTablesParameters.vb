' Holds BUFR code tables and a parameter list for buoy and ship observation reports, as Public
' enums nested in a Partial class of a Partial module. The code tables map each code figure to a
' named member. Most tables end with a Missing_value whose number has every bit of the table's
' field width set, such as 63 for six bits, 31 for five, 15 for four and 7 for three. The
' Parameters enum gives each report element a distinct even number. Its member names carry the
' chain of BUFR descriptors that leads to that element. The enums hold no state and call nothing,
' so any order of use works.
Partial Public Module MDL_BUFR_CODES


    Partial Public Class CLS_BUOY_BUFR

        ''' <summary>
        ''' The High Level Cloud Type
        ''' </summary>
        Public Enum Cloud_top_description
            ''' <summary>
            ''' Values 0–9 name the cloud genera one by one. 10–19, 20–29 and 30–39 are three
            ''' ten-wide blocks for high (CH), middle (CM) and low (CL) cloud forms, so the tens
            ''' digit picks the block and the units digit the entry inside it. For example, 23 is
            ''' the third entry after No_CM_clouds at 20.
            ''' </summary>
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
            ''' Each block opens with its "No … clouds" member at a round ten (10, 20, 30), so
            ''' subtracting the block base gives the position inside the block, e.g. 14 − 10 = 4.
            ''' </summary>
            No_CH_clouds = 10 'In a synoptic weather station, when c = 0, h may have a value to be coded.
            Cirrus_fibratus_sometimes_uncinus_not_progressively_invading_the_sky = 11
            Cirrus_spissatus_in_patches_or_entangled_sheaves_which_usually_do_not_increase_and_sometimes_seem_to_be_the_remains_of_the_upper_part_of_a_Cumulonimbus_or_Cirrus_castellanus_or_floccus = 12
            Cirrus_spissatus_cumulonimbogenitus = 13
            Cirrus_uncinus_or_fibratus_or_both_progressively_invading_the_sky_they_generally_thicken_as_a_whole = 14
            Cirrus___often_in_bands___and_Cirrostratus_or_Cirrostratus_alone_progressively_invading_the_sky_they_generally_thicken_as_a_whole_but_the_continuous_veil_does_not_reach_45_degrees_above_the_horizon = 15
            Cirrus___often_in_bands___and_Cirrostratus_or_Cirrostratus_alone_progressively_Invading_the_sky_they_generally_thicken_as_a_whole_the_continuous_veil_extends_more_than_45_degrees_above_the_horizon_without_the_sky_being_totally_covered = 16
            Cirrostratus_covering_the_whole_sky = 17
            Cirrostratus_not_progressively_invading_the_sky_and_not_entirely_covering_It = 18
            Cirrocumulus_alone_or_Cirrocumulus_predominant_among_the_CH_clouds = 19
            No_CM_clouds = 20 'In a synoptic weather station, when c = 0, h may have a value to be coded.
            Altostratus_translucidus = 21
            Altostratus_opacus_or_Nimbostratus = 22
            Altocumulus_translucidus_at_a_single_level = 23
            Patches___often_Lenticular___of_Altocumulus_translucidus_continually_changing_and_occurring_at_one_or_more_levels = 24
            Altocumulus_translucidus_in_bands_or_one_or_more_layers_of_Altocumulus_translucidus_or_opacus_progressively_Invading_the_skythese_Altocumulus_clouds_generally_thicken_as_a_whole = 25
            Altocumulus_cumulogenitus___or_cumulonimbogenitus__ = 26
            Altocumulus_translucidus_or_opacus_In_two_or_more_layers_or_Altocumulus_opacus_In_a_single_layer_not_progressively_Invading_the_sky_or_Altocumulus_with_Altostratus_or_Nimbostratus = 27
            Altocumulus_castellanus_or_floccus = 28
            Altocumulus_of_a_chaotic_sky_generally_at_several_levels = 29
            No_CL_clouds = 30 'In a synoptic weather station, when c = 0, h may have a value to be coded.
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
            ''' 40, 41 and 42 name the three levels themselves. Nothing is defined for 43–58, so
            ''' casting one of those integers gives an enum value with no name, and Enum.IsDefined
            ''' returns False for it.
            ''' </summary>
            CH = 40
            CM = 41
            CL = 42
            Cloud_not_visible_owing_to_darkness_fog_duststorm_sandstorm_or_other_analogous_phenomena = 59 'no clouds are visible owing to dark-ness, fog, duststorm, sandstorm or other analogous phenomena; or in the case of a continuous layer of lower cloud(s).
            CH_clouds_Invisible_owing_to_darkness_fog_blowing_dust_or_sand_or_other_similar_phenomena_or_because_of_a_continuous_layer_of_lower_clouds = 60
            CM_clouds_Invisible_owing_to_darkness_fog_blowing_dust_or_sand_or_other_similar_phenomena_or_because_of_continuous_layer_of_lower_clouds = 61
            CL_clouds_invisible_owing_to_darkness_fog_blowing_dust_or_sand_or_other_similar_phenomena = 62
            ''' <summary>
            ''' 63 is 2^6 − 1, every bit of a six-bit field, so all defined values fit in 0–63.
            ''' </summary>
            Missing_value = 63
        End Enum


        Public Enum Cloud_type
            ''' <summary>
            ''' For 0 to 8 the member's value equals the number of oktas, with the tenths equivalent
            ''' in the name. For example, five oktas (6/10) is 5.
            ''' </summary>
            _0____0__ = 0
            _1_okta_or_less_but_not_zero____1_or_10_or_less_but_not_zero__ = 1
            _2_oktas____2_or_10___3_or_10__ = 2
            _3_oktas____4_or_10__ = 3
            _4_oktas____5_or_10__ = 4
            _5_oktas____6_or_10__ = 5
            _6_oktas____7_or_10___8_or_10__ = 6
            _7_oktas_or_more_but_not_8_oktas____9_or_10_or_more_but_not_10_or_10__ = 7
            _8_oktas____10_or_10__ = 8
            ''' <summary>
            ''' From 9 upward the members stop counting oktas: 9 and 10 report obscured sky and
            ''' 11–13 are descriptive amounts. No member is defined for 14.
            ''' </summary>
            Sky_obscured_by_fog_and_or_or_other_meteorological_phenomena = 9
            Sky_partially_obscured_by_fog_and_or_or_other_meteorological_phenomena = 10
            Scattered = 11
            Broken = 12
            Few = 13
            ''' <summary>
            ''' 15 is the largest value a four-bit field can hold. This table has no separate
            ''' Missing_value member, so 15 is also its highest entry.
            ''' </summary>
            Cloud_cover_is_indiscernible_for_reasons_other_than_fog_or_other_meteorological_phenomena_or_observation_is_not_made = 15
        End Enum

        ''' <summary>
        ''' Evolution of drift snow
        ''' </summary>
        Public Enum Evolution_of_drift_snow
            ''' <summary>
            ''' The members describe stages of sea ice. From 0 to 9 they run from new ice through
            ''' first-year ice to old ice, with the thickness ranges in the names.
            ''' </summary>
            New_ice_only___frazil_ice_grease_ice_slush_shuga__ = 0
            Nilas_or_ice_rind_less_than_10_cm_thick = 1
            Young_ice___grey_ice_grey_white_ice___10_30_cm_thick = 2
            Predominantly_new_and_or_or_young_ice_with_some_first_year_ice = 3
            Predominantly_thin_first_year_ice_with_some_new_and_or_or_young_ice = 4
            All_thin_first_year_ice___30_70_cm_thick__ = 5
            Predominantly_medium_first_year_ice___70_120_cm_thick___and_thick_first_year_ice___bigger_than_120_cm_thick___with_some_thinner___younger___first_year_ice = 6
            All_medium_and_thick_first_year_ice = 7
            Predominantly_medium_and_thick_first_year_ice_with_some_old_ice___usually_more_than_2_metres_thick__ = 8
            Predominantly_old_ice = 9
            ''' <summary>
            ''' Nothing is defined for 10–29. 30 reports that no observation was possible, and 31
            ''' (2^5 − 1) fills a five-bit field.
            ''' </summary>
            Unable_to_report_because_of_darkness_lack_of_visibility_or_because_only_ice_of_land_origin_is_visible_or_because_ship_is_more_than_05_nautical_mile_away = 30
            Missing_value = 31
        End Enum

        Public Enum First_order_statistics
            ''' <summary>
            ''' Numbering starts at 1, so 0, the default of an uninitialised variable of this enum
            ''' type, has no named member.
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
            ''' Nothing is defined for 30. Missing_value takes 31, all five bits set.
            ''' </summary>
            Missing_value = 31
        End Enum

        Public Enum Flight_Rules
            ''' <summary>
            ''' 0–2 grade cloud cover against half the sky, 3–9 name weather types and 10–19 form a
            ''' second weather list.
            ''' </summary>
            Cloud_covering_1_or_2_or_less_of_the_sky_throughout_the_appropriate_period = 0
            Cloud_covering_more_than_1_or_2_of_the_sky_during_part_of_the_appropriate_period_and_covering_1_or_2_or_less_during_part_of_the_period = 1
            Cloud_covering_more_than_1_or_2_of_the_sky_throughout_the_appropriate_period = 2
            Sandstorm_duststorm_or_blowing_snow = 3
            Fog_or_ice_fog_or_thick_haze = 4
            Drizzle = 5
            Rain = 6
            Snow_or_rain_and_snow_mixed = 7
            Shower__s__ = 8
            Thunderstorm__s___with_or_without_precipitation = 9
            No_significant_weather_observed = 10
            Visibility_REDUCED = 11
            Blowing_phenomena_visibility_reduced = 12
            FOG = 13
            PRECIPITATION = 14
            ''' <summary>
            ''' Enum member names must be unique, so entries repeated from the 3–9 list take a _2
            ''' suffix, e.g. Drizzle is 5 and Drizzle_2 is 15.
            ''' </summary>
            Drizzle_2 = 15
            Rain_2 = 16
            Snow_or_ice_pellets = 17
            Showers_or_intermittent_precipitation = 18
            Thunderstorm = 19
            ''' <summary>
            ''' Nothing is defined for 20–30, so any of those values cast into the enum has no name.
            ''' </summary>
            Missing_value = 31
        End Enum


        ''' <summary>
        ''' Table containing the Ice_development criterea.
        ''' </summary>
        Public Enum Ice_development
            ''' <summary>
            ''' 0–5 cross two ice conditions (easily penetrable, difficult) with improving,
            ''' unchanged and worsening trends. 6–9 then split the worsening difficult case by
            ''' cause.
            ''' </summary>
            Ship_in_open_water_with_floating_ice_in_sight = 0
            Ship_In_easily_penetrable_ice_conditions_improving = 1
            Ship_In_easily_penetrable_ice_conditions_not_changing = 2
            Ship_in_easily_penetrable_ice_conditions_worsening = 3
            Ship_in_ice_difficult_to_penetrate_conditions_improving = 4
            Ship_in_ice_difficult_to_penetrate_conditions_not_changing = 5
            Ship_in_ice_difficult_to_penetrate_and_conditions_worsening_Ice_forming_and_floe_freezing_together = 6
            Ship_in_ice_difficult_to_penetrate_and_conditions_worsening_Ice_under_slight_pressure = 7
            Ship_in_ice_difficult_to_penetrate_and_conditions_worsening_Ice_under_moderate_or_severe_pressure = 8
            Ship_in_ice_difficult_to_penetrate_and_conditions_worsening_Ship_beset = 9
            ''' <summary>
            ''' As in the other five-bit tables, 30 marks an observation that could not be made and
            ''' 31 fills every bit.
            ''' </summary>
            Unable_to_report_because_of_darkness_or_lack_of = 30
            Missing_value = 31
        End Enum

        ''' <summary>
        ''' Table containing the Ice_situation criterea.
        ''' </summary>
        Public Enum Ice_situation
            No_ice_of_land_origin = 0
            ''' <summary>
            ''' 1–3 count icebergs with no growlers. 6–8 repeat the same three counts with growlers
            ''' present, offset by five: 1→6, 2→7, 3→8.
            ''' </summary>
            _1_5_icebergs_no_growlers_or_bergy_bits = 1
            _6_10_icebergs_no_growlers_or_bergy_bits = 2
            _11_20_icebergs_no_growlers_or_bergy_bits = 3
            Up_to_and_including_10_growlers_and_bergy_bits___no_icebergs = 4
            More_than_10_growlers_and_bergy_bits___no_icebergs = 5
            _1_5_icebergs_with_growlers_and_bergy_bits = 6
            _6_10_icebergs_with_growlers_and_bergy_bits = 7
            _11_20_icebergs_with_growlers_and_bergy_bits = 8
            More_than_20_icebergs_with_growlers_and_bergy_bits___a_major_hazard_to_navigation = 9
            ''' <summary>
            ''' Nothing is defined for 10–13. Missing_value takes 15, the four-bit maximum.
            ''' </summary>
            Unable_to_report_because_of_darkness_lack_of_visibility_or_because_only_sea_ice_is_visible = 14
            Missing_value = 15 'not present in BUFR Code Table somehow
        End Enum

        ''' <summary>
        ''' Table containing the Method_of_removing_velocity_and_motion_of_platform_from_current criterea.
        ''' </summary>
        Public Enum Method_of_removing_velocity_and_motion_of_platform_from_current
            ''' <summary>
            ''' The members list wet-bulb temperature methods. In 0–3, bit 0 marks an iced bulb (1
            ''' and 3) and bit 1 a computed value (2 and 3), so Iced_bulb_computed is 1 + 2 = 3.
            ''' </summary>
            Measured_wet_bulb_temperature = 0
            Iced_bulb_measured_wet_bulb_temperature = 1
            Computed_wet_bulb_temperature = 2
            Iced_bulb_computed_wet_bulb_temperature = 3
            ''' <summary>
            ''' 7 is 2^3 − 1, all three bits of the field.
            ''' </summary>
            Missing_value = 7
        End Enum

        ''' <summary>
        ''' Table containing the Method_of_wet_bulb_temperature_measurement criterea.
        ''' </summary>
        Public Enum Method_of_wet_bulb_temperature_measurement
            ''' <summary>
            ''' Only Ship_intake has an explicit value. Each following member takes the previous
            ''' value plus one, so Bucket is 1 and Other is 14. Inserting or reordering a member
            ''' therefore changes every value after it.
            ''' </summary>
            Ship_intake = 0
            Bucket
            Hull_contact_sensor
            Reversing_Thermometer
            STD_or_CTD_sensor
            Mechanical_BT
            Expendable_BT
            Digital_BT
            Thermistor_chain
            Infra_red_scanner
            Micro_wave_scanner
            Infrared_radiometer
            In_line_thermosalinograph
            Towed_body
            Other
            ''' <summary>
            ''' The explicit 15 is one more than Other, the four-bit maximum, so it keeps the
            ''' implicit run unbroken.
            ''' </summary>
            Missing_value = 15
        End Enum

        ''' <summary>
        ''' Every member's value is twice its one-based position, e.g. Year is fifth and has 10. Odd
        ''' numbers are never used. Each name ends with a chain of six-digit descriptor numbers,
        ''' outermost sequence first. Roman-numeral suffixes (i, ii, iii …) keep names unique where
        ''' two members share the same chain.
        ''' </summary>
        Public Enum Parameters
            ''' <summary>
            ''' All values are explicit, so a new member needs its own number, and reusing an
            ''' existing number would make two names share one value.
            ''' </summary>
            Ships_call_sign_308008_301093_301036_301003_001011 = 2
            Direction_of_motion_of_moving_observing_platform_308008_301093_301036_301003_001012 = 4
            Speed_of_motion_of_moving_observing_platform_308008_301093_301036_301003_001013 = 6
            Type_of_station_308008_301093_301036_002001 = 8
            Year_308008_301093_301036_301011_004001 = 10
            Month_308008_301093_301036_301011_004002 = 12
            Day_308008_301093_301036_301011_004003 = 14
            Hour_308008_301093_301036_301012_004004 = 16
            Minute_308008_301093_301036_301012_004005 = 18
            Latitude___coarse_accuracy___308008_301093_301036_301023_005002 = 20
            Longitude___coarse_accuracy___308008_301093_301036_301023_006002 = 22
            Height_of_station_platform_above_mean_sea_level_308008_301093_007030 = 24
            Height_of_barometer_above_mean_sea_level_308008_301093_007031 = 26
            Pressure___at_station_level___308008_302062_302001_010004 = 28
            Pressure_reduced_to_mean_sea_level_308008_302062_302001_010051 = 30
            _3_hour_pressure_change_308008_302062_302001_010061 = 32
            Characteristic_of_pressure_tendency_308008_302062_302001_010063 = 34
            Height_of_sensor_above_marine_deck_platform___for_temperature_and_humidity_measurement___308008_302062_302052_007032 = 36
            Height_of_sensor_above_water_surface___for_temperature_and_humidity_measurement___308008_302062_302052_007033 = 38
            Temperature_or_dry_bulb_temperature___scale2___308008_302062_302052_012101 = 40
            Method_of_wet_bulb_temperature_measurement_308008_302062_302052_002039 = 42
            Wet_bulb_temperature___scale_2___308008_302062_302052_012102 = 44
            Dew_point_temperature___scale_2___308008_302062_302052_012103 = 46
            Relative_humidity_308008_302062_302052_013003 = 48
            Height_of_sensor_above_marine_deck_platform___for_visibility_measurement___308008_302062_302053_007032 = 50
            Height_of_sensor_above_water_surface___for_visibility_measurement___308008_302062_302053_007033 = 52
            Horizontal_visibility_308008_302062_302053_020001 = 54
            ''' <summary>
            ''' This member ends in 007033 like 38 and 52. The "set to missing to cancel" members
            ''' (56, 64, 92, 120) each repeat a descriptor already used by an earlier member, and
            ''' their value is meant to be missing.
            ''' </summary>
            Height_of_sensor_above_water_surface___set_to_missing_to_cancel_the_previous_308008_302062_007033 = 56
            ''' <summary>
            ''' The replication factor members (031000 short, 031001 delayed) sit directly before
            ''' the members that BUFR replication would repeat. Here 58 comes before the
            ''' precipitation pair at 60 and 62.
            ''' </summary>
            Short_delayed_descriptor_replication_factor_308008_302062_031000i = 58
            Height_of_sensor_above_local_ground___for_precipitation_measurement___308008_302062_302034_007032_ = 60
            Total_precipitation_past_24_hours_308008_302062_302034_013023_ = 62
            Height_of_sensor_above_marine_deck_platform___set_to_missing_to_cancel_the_previous_value___308008_302062_007032 = 64
            ''' <summary>
            ''' Cloud cover, vertical significance and base height (66–70) sit outside the
            ''' replicated cloud group. The cloud-type members 76, 78 and 80 all end in 020012 and
            ''' differ only by their roman suffix.
            ''' </summary>
            Cloud_cover___total______________________________________________N_308008_302062_020010 = 66
            Vertical_significance_308008_302062_008002i = 68
            Height_of_base_of_cloud_____________________________________h_308008_302062_020013 = 70
            Short_delayed_descriptor_replication_factor_308008_302062_031000ii = 72
            Cloud_amount___of_low_or_middle_clouds_____________Nh_308008_302062_020011_ = 74
            Cloud_type___low_clouds______________________________________CL_308008_302062_020012i_ = 76
            Cloud_type___middle_clouds_________________________________CM_308008_302062_020012ii_ = 78
            Cloud_type___high_clouds_____________________________________CH_308008_302062_020012iii_ = 80
            ''' <summary>
            ''' A delayed replication factor (031001) comes before 84–90, one layer group of
            ''' significance, amount, type and height. Member 92 then repeats 008002 to cancel the
            ''' significance.
            ''' </summary>
            Delayed_descriptor_replication_factor_308008_302062_031001 = 82
            Vertical_significance_308008_302062_302005_008002_ = 84
            Cloud_amount_308008_302062_302005_020011_ = 86
            Cloud_type_308008_302062_302005_020012_ = 88
            Height_of_base_of_cloud_308008_302062_302005_020013_ = 90
            Vertical_significance___set_to_missing_to_cancel_the_previous_value___308008_302062_008002ii = 92
            Short_delayed_descriptor_replication_factor_308008_302062_031000iii = 94
            ''' <summary>
            ''' The ice members 96–110 follow their own replication factor at 94 and take each
            ''' descriptor once.
            ''' </summary>
            Ice_deposit___thickness___308008_302062_302055_020031_ = 96
            Rate_of_ice_accretion_308008_302062_302055_020032_ = 98
            Cause_of_ice_accretion_308008_302062_302055_020033_ = 100
            Sea_ice_concentration_308008_302062_302055_020034_ = 102
            Amount_and_type_of_ice_308008_302062_302055_020035_ = 104
            Ice_situation_308008_302062_302055_020036_ = 106
            Ice_development_308008_302062_302055_020037_ = 108
            Bearing_of_ice_edge_308008_302062_302055_020038_ = 110
            Short_delayed_descriptor_replication_factor_308008_302062_031000iiii = 112
            Method_of_sea_or_water_temperature_measurement_308008_302062_302056_002038_ = 114
            ''' <summary>
            ''' 116 and 120 share descriptor 007063. The first sets the measurement depth and the
            ''' second cancels it after the temperature at 118.
            ''' </summary>
            Depth_below_sea_or_water_surface___for_sea_surface_temperature_measurement___308008_302062_302056_007063i_ = 116
            Sea_or_water_temperature_308008_302062_302056_022043_ = 118
            Depth_below_sea_or_water_surface___set_to_missing_to_cancel_the_previous_value___308008_302062_302056_007063ii_ = 120
            Short_delayed_descriptor_replication_factor_308008_302062_031000iiiii = 122
            Direction_of_waves_308008_302062_302021_022001_ = 124
            Period_of_waves_308008_302062_302021_022011_ = 126
            Height_of_waves_308008_302062_302021_022021_ = 128
            Short_delayed_descriptor_replication_factor_308008_302062_031000iiiiii = 130
            ''' <summary>
            ''' Wind waves (132–136) and swell (138–142) each carry direction, period and height in
            ''' the same order, so 138 − 132 = 6 separates matching entries.
            ''' </summary>
            Direction_of_wind_waves_308008_302062_302024_302022_022002_ = 132
            Period_of_wind_waves_308008_302062_302024_302022_022012_ = 134
            Height_of_wind_waves_308008_302062_302024_302022_022022_ = 136
            Direction_of_swell_waves_308008_302062_302024_302023_022003_ = 138
            Period_of_swell_waves_308008_302062_302024_302023_022013_ = 140
            Height_of_swell_waves_308008_302062_302024_302023_022023_ = 142
            ''' <summary>
            ''' From here on the chains open 308008_302063 instead of 308008_302062, with the
            ''' present and past weather group first.
            ''' </summary>
            Present_weather_308008_302063_302038_020003 = 144
            Time_period_in_hours_308008_302063_302038_004024 = 146
            Past_weather___1___308008_302063_302038_020004 = 148
            Past_weather___2___308008_302063_302038_020005 = 150
            Short_delayed_descriptor_replication_factor_308008_302063_031000i = 152
            Height_of_sensor_above_local_ground___for_precipitation_measurement___308008_302063_302040_007032_ = 154
            Time_period_in_hours_308008_302063_302040_004024_ = 156
            Total_precipitation__or__total_water_equivalent_of_snow_308008_302063_302040_013011_ = 158
            Short_delayed_descriptor_replication_factor_308008_302063_031000ii = 160
            Height_of_sensor_above_marine_deck_platform___for_temperature_measurement___308008_302063_302058_007032_ = 162
            Height_of_sensor_above_water_surface___for_temperature_measurement___308008_302063_302058_007033_ = 164
            ''' <summary>
            ''' Members 166–176 repeat descriptor 004024 four times, each time-period pair coming
            ''' just before the maximum (170) or minimum (176) temperature it bounds.
            ''' </summary>
            Time_period_or_displacement_308008_302063_302058_004024i_ = 166
            Time_period_or_displacement___see_Notes_1_and_2___308008_302063_302058_004024ii_ = 168
            Maximum_temperature___scale_2___at_height_and_over_period_specified_308008_302063_302058_012111_ = 170
            Time_period_or_displacement_308008_302063_302058_004024iii_ = 172
            Time_period_or_displacement___see_Note_2___308008_302063_302058_004024iiii_ = 174
            Minimum_temperature___scale_2___at_height_and_over_period_specified_308008_302063_302058_012112_ = 176
            Height_of_sensor_above_marine_deck_platform___for_wind_measurement___308008_302063_302064_007032 = 178
            Height_of_sensor_above_water_surface___for_wind_measurement___308008_302063_302064_007033 = 180
            Type_of_instrumentation_for_wind_measurement___iw_308008_302063_302064_002002 = 182
            ''' <summary>
            ''' 184 and 192 share descriptor 008021. The first sets a time significance for the wind
            ''' mean and the second resets it to missing.
            ''' </summary>
            Time_significance______2___time_averaged_____308008_302063_302064_008021i = 184
            Time_period_______10_minutes_or_number_of_minutes_after_a_significant_change_of_wind___308008_302063_302064_004025i = 186
            Wind_direction______________________________________________________dd_308008_302063_302064_011001 = 188
            Wind_speed__________________________________________________________ff_308008_302063_302064_011002 = 190
            Time_significance______missing_value___308008_302063_302064_008021ii = 192
            Delayed_descriptor_replication_factor_308008_302063_302064_031001 = 194
            Time_period_in_minutes_308008_302063_302064_004025ii_ = 196
            Maximum_wind_gust_direction_308008_302063_302064_011043_ = 198
            ''' <summary>
            ''' As the last of the 100 members, it has the value 2 × 100 = 200.
            ''' </summary>
            Maximum_wind_gust_speed___________________________________910fmfm_911fxfx_308008_302063_302064_011041_ = 200
        End Enum

    End Class


End Module
