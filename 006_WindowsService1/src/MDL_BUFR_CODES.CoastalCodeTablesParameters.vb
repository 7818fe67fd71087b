' Defines code tables and a parameter index as enums nested in the coastal SYNOP BUFR class. Each
' code-table enum maps the text of a table entry, rewritten as an identifier, to its numeric code.
' A cast or CType converts a decoded integer to the enum and back, and ToString returns the
' identifier. Parameters gives each report element a fixed even number, and its member names carry
' the chain of BUFR descriptors that leads to each element. The file holds no methods. The enums
' have no access modifier, so they are Public members of the class.
Partial Public Module MDL_BUFR_CODES

    Partial Public Class CLS_SYNOP_COASTAL_BUFR

#Region "code_table"


#Region "0-08-004 Type of cloud as opposed to the height at which they are observed"


        ''' <summary>
        ''' The values here are amounts of cloud cover, not cloud genera. Codes 0 to 8 are oktas,
        ''' and each name also gives the matching tenths range. For example, code 2 reads as 2
        ''' oktas, or 2/10 to 3/10.
        ''' </summary>
        Enum Cloud_type
            ''' <summary>
            ''' Punctuation such as "/" and "(" cannot appear in an identifier, so each one becomes
            ''' underscores. A leading underscore lets a name start with a digit.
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
            ''' Codes 9 and 10 mean the sky is fully or partly hidden by fog or similar phenomena,
            ''' so no okta count can be given.
            ''' </summary>
            Sky_obscured_by_fog_and_or_or_other_meteorological_phenomena = 9
            Sky_partially_obscured_by_fog_and_or_or_other_meteorological_phenomena = 10
            ''' <summary>
            ''' Codes 11 to 13 are descriptive categories of amount rather than counts. 14 is not
            ''' defined, so casting 14 to this enum yields an unnamed value whose ToString is just
            ''' "14".
            ''' </summary>
            Scattered = 11
            Broken = 12
            Few = 13
            ''' <summary>
            ''' 15 is the largest value a four-bit field holds. This table uses it for
            ''' "indiscernible or not observed" in place of a separate missing member.
            ''' </summary>
            Cloud_cover_is_indiscernible_for_reasons_other_than_fog_or_other_meteorological_phenomena_or_observation_is_not_made = 15
        End Enum

#End Region


#Region "0-20-012 Cloud type"


        ''' <summary>
        ''' The codes fall into blocks. 0 to 9 are the ten genera, 10 to 19 are CH forms, 20 to 29
        ''' are CM forms, 30 to 39 are CL forms, 40 to 42 name the three levels, and 59 to 63 cover
        ''' invisible clouds and a missing value.
        ''' </summary>
        Enum Cloud_top_description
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
            ''' Each level's block starts with a "no clouds of this level" entry whose code is a
            ''' multiple of ten: 10 for CH, 20 for CM and 30 for CL.
            ''' </summary>
            No_CH_clouds = 10
            Cirrus_fibratus_sometimes_uncinus_not_progressively_invading_the_sky = 11
            Cirrus_spissatus_in_patches_or_entangled_sheaves_which_usually_do_not_increase_and_sometimes_seem_to_be_the_remains_of_the_upper_part_of_a_Cumulonimbus_or_Cirrus_castellanus_or_floccus = 12
            Cirrus_spissatus_cumulonimbogenitus = 13
            Cirrus_uncinus_or_fibratus_or_both_progressively_invading_the_sky_they_generally_thicken_as_a_whole = 14
            Cirrus___often_in_bands___and_Cirrostratus_or_Cirrostratus_alone_progressively_invading_the_sky_they_generally_thicken_as_a_whole_but_the_continuous_veil_does_not_reach_45_degrees_above_the_horizon = 15
            Cirrus___often_in_bands___and_Cirrostratus_or_Cirrostratus_alone_progressively_Invading_the_sky_they_generally_thicken_as_a_whole_the_continuous_veil_extends_more_than_45_degrees_above_the_horizon_without_the_sky_being_totally_covered = 16
            Cirrostratus_covering_the_whole_sky = 17
            Cirrostratus_not_progressively_invading_the_sky_and_not_entirely_covering_It = 18
            Cirrocumulus_alone_or_Cirrocumulus_predominant_among_the_CH_clouds = 19

            ''' <summary>
            ''' The CM block runs from 20 to 29. Adding 10 to a CH code does not give a related CM
            ''' code; the two blocks are separate lists.
            ''' </summary>
            No_CM_clouds = 20
            Altostratus_translucidus = 21
            Altostratus_opacus_or_Nimbostratus = 22
            Altocumulus_translucidus_at_a_single_level = 23
            Patches___often_Lenticular___of_Altocumulus_translucidus_continually_changing_and_occurring_at_one_or_more_levels = 24
            Altocumulus_translucidus_in_bands_or_one_or_more_layers_of_Altocumulus_translucidus_or_opacus_progressively_Invading_the_skythese_Altocumulus_clouds_generally_thicken_as_a_whole = 25
            Altocumulus_cumulogenitus___or_cumulonimbogenitus__ = 26
            Altocumulus_translucidus_or_opacus_In_two_or_more_layers_or_Altocumulus_opacus_In_a_single_layer_not_progressively_Invading_the_sky_or_Altocumulus_with_Altostratus_or_Nimbostratus = 27
            Altocumulus_castellanus_or_floccus = 28
            Altocumulus_of_a_chaotic_sky_generally_at_several_levels = 29

            ''' <summary>
            ''' The CL block runs from 30 to 39 and is the last block of per-level forms.
            ''' </summary>
            No_CL_clouds = 30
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
            ''' Codes 40 to 42 name only the level, CH, CM or CL, without a specific form.
            ''' </summary>
            CH = 40
            CM = 41
            CL = 42

            ''' <summary>
            ''' Codes 43 to 58 are not defined. Enum.IsDefined returns False for them, and a cast
            ''' still succeeds without raising an error.
            ''' </summary>
            Cloud_not_visible_owing_to_darkness_fog_duststorm_sandstorm_or_other_analogous_phenomena = 59
            CH_clouds_Invisible_owing_to_darkness_fog_blowing_dust_or_sand_or_other_similar_phenomena_or_because_of_a_continuous_layer_of_lower_clouds = 60
            CM_clouds_Invisible_owing_to_darkness_fog_blowing_dust_or_sand_or_other_similar_phenomena_or_because_of_continuous_layer_of_lower_clouds = 61
            CL_clouds_invisible_owing_to_darkness_fog_blowing_dust_or_sand_or_other_similar_phenomena = 62
            ''' <summary>
            ''' 63 is the largest value a six-bit field holds, which is why the missing value sits
            ''' here and not at 15 or 31.
            ''' </summary>
            Missing_value = 63
        End Enum

#End Region


#Region "0-20-040 Evolution of (snow) drift"


        ''' <summary>
        ''' The members describe stages and concentrations of sea ice, from new ice to old ice. They
        ''' do not describe snow drift. Use them by their values and not by the enum name.
        ''' </summary>
        Enum Evolution_of_drift_snow

            ''' <summary>
            ''' Thickness ranges are written into the names, such as 10_30_cm, with dashes and
            ''' brackets removed.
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
            ''' Codes 10 to 29 are not defined. 30 means the ice could not be reported, and 31 is
            ''' the all-ones missing value of a five-bit field.
            ''' </summary>
            Unable_to_report_because_of_darkness_lack_of_visibility_or_because_only_ice_of_land_origin_is_visible_or_because_ship_is_more_than_05_nautical_mile_away = 30
            Missing_value = 31
        End Enum

#End Region


#Region "0-08-021 Time significance"


        ''' <summary>
        ''' The members are time-significance codes: statistics such as time series, averaged or
        ''' accumulated, their forecast and ensemble-mean forms, and event times. Code 0 is not
        ''' defined, so a zero read from data maps to no named member.
        ''' </summary>
        Enum First_order_statistics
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
            ''' Code 30 is skipped, and 31 marks missing.
            ''' </summary>
            Missing_value = 31
        End Enum

#End Region


#Region "0-20-047 Flight rules"


        ''' <summary>
        ''' Codes 0 to 2 grade cloud cover as half the sky or less versus more than half over a
        ''' period. Codes 3 to 9 name weather types, and codes 10 to 19 are a second weather list.
        ''' </summary>
        Enum Flight_Rules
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
            ''' <summary>
            ''' FOG and PRECIPITATION are upper case as given. Enum names are not case-sensitive in
            ''' Visual Basic, so a member that differed only in case would clash with them.
            ''' </summary>
            FOG = 13
            PRECIPITATION = 14
            ''' <summary>
            ''' Drizzle and Rain appear twice in the table, and member names must be unique, so the
            ''' later entries carry a _2 suffix. Drizzle_2 is code 15, not 5.
            ''' </summary>
            Drizzle_2 = 15
            Rain_2 = 16
            Snow_or_ice_pellets = 17
            Showers_or_intermittent_precipitation = 18
            Thunderstorm = 19
            ''' <summary>
            ''' Codes 20 to 30 are not defined, and 31 is missing.
            ''' </summary>
            Missing_value = 31
        End Enum

#End Region


#Region "0-20-037 Ice development"


        ''' <summary>
        ''' The ship's ice situation is graded from open water (0) through easily penetrable ice (1
        ''' to 3) to ice that is difficult to penetrate (4 to 9). Within each group, improving,
        ''' unchanged and worsening come in increasing order.
        ''' </summary>
        Enum Ice_development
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
            ''' This entry's name ends at "lack_of" as written. Codes 10 to 29 are not defined, and
            ''' 31 marks missing.
            ''' </summary>
            Unable_to_report_because_of_darkness_or_lack_of = 30
            Missing_value = 31
        End Enum

#End Region


#Region "0-20-036 Ice situation"


        ''' <summary>
        ''' Icebergs are counted in bands of 1 to 5, 6 to 10 and 11 to 20. Codes 1 to 3 have no
        ''' growlers or bergy bits, 4 and 5 have only growlers and bergy bits, and 6 to 9 have both.
        ''' </summary>
        Enum Ice_situation

            No_ice_of_land_origin = 0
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
            ''' Codes 10 to 13 are not defined. 14 means the ice could not be reported, and 15 is
            ''' the four-bit missing value.
            ''' </summary>
            Unable_to_report_because_of_darkness_lack_of_visibility_or_because_only_sea_ice_is_visible = 14
            Missing_value = 15
        End Enum

#End Region


#Region "0-22-061 State of the sea"


        ''' <summary>
        ''' The members are sea-state codes, not instrument types. The names drop decimal points
        ''' from the wave heights, so code 4, Moderate ..._125___25, reads 1.25 to 2.5 metres, and
        ''' code 2 reads 0.1 to 0.5 metres.
        ''' </summary>
        Enum Instrument_type_for_water_temperature_profile_measurement

            Calm___glassy______Height_in_metres__0__ = 0
            Calm___rippled______Height_in_metres__0___01__ = 1
            Smooth___wavelets______Height_in_metres__01___05__ = 2
            Slight____Height_in_metres__05___125__ = 3
            Moderate____Height_in_metres__125___25__ = 4
            Rough____Height_in_metres__25___4__ = 5
            Very_rough_____Height_in_metres__4___6__ = 6
            High____Height_in_metres__6___9__ = 7
            Very_high____Height_in_metres__9___14__ = 8
            ''' <summary>
            ''' Code 9 has no upper bound. Codes 10 to 14 are not defined.
            ''' </summary>
            Phenomenal____Height_in_metres__Over_14__ = 9
            Missing_value = 15
        End Enum

#End Region


#Region "0-02-038 Method of water temperature and/or salinity measurement"


        ''' <summary>
        ''' The members list methods of measuring water temperature, from ship intake and bucket to
        ''' sensors, scanners and towed bodies. They do not list wet-bulb methods.
        ''' </summary>
        Enum Method_of_wet_bulb_temperature_measurement

            Ship_intake = 0
            Bucket = 1
            Hull_contact_sensor = 2
            Reversing_Thermometer = 3
            STD_or_CTD_sensor = 4
            Mechanical_BT = 5
            Expendable_BT = 6
            Digital_BT = 7
            Thermistor_chain = 8
            Infra_red_scanner = 9
            Micro_wave_scanner = 10
            Infrared_radiometer = 11
            In_line_thermosalinograph = 12
            Towed_body = 13
            Other = 14
            ''' <summary>
            ''' 15 is the four-bit missing value. The code just before it, Other (14), covers
            ''' methods not listed.
            ''' </summary>
            Missing_value = 15
        End Enum

#End Region
#End Region

#Region "enum variables REF to the code_table"

        ''' <summary>
        ''' Each member name joins the element's text to its descriptor chain. For example,
        ''' _307079_301090_301004_001001 runs from the outer sequence 307079 down to element 001001.
        ''' The value is the element's index in this scheme.
        ''' </summary>
        Enum Parameters
            ''' <summary>
            ''' Values start at 2 and rise by 2 with no gaps, up to 238, so the enum has 119 members
            ''' and none has an odd value.
            ''' </summary>
            WMO_block_number_307079_301090_301004_001001 = 2
            WMO_station_number_307079_301090_301004_001002 = 4
            Station_or_site_name_307079_301090_301004_001015 = 6
            Type_of_station_307079_301090_301004_002001 = 8

            Year_307079_301090_301011_004001 = 10
            Month_307079_301090_301011_004002 = 12
            Day_307079_301090_301011_004003 = 14
            Hour_307079_301090_301012_004004 = 16
            Minute_307079_301090_301012_004005 = 18

            Latitude___high_accuracy___307079_301090_301021_005001 = 20
            Longitude___high_accuracy___307079_301090_301021_006001 = 22
            Height_of_station_ground_above_mean_sea_level_307079_301090_007030 = 24
            Height_of_barometer_above_mean_sea_level_307079_301090_007031 = 26

            Pressure___at_station_level___307079_302031_302001_010004 = 28
            Pressure_reduced_to_mean_sea_level_307079_302031_302001_010051 = 30
            ''' <summary>
            ''' The leading underscore lets a name that starts with a number ("3 hour") be a valid
            ''' identifier.
            ''' </summary>
            _3_hour_pressure_change_307079_302031_302001_010061 = 32
            Characteristic_of_pressure_tendency_307079_302031_302001_010063 = 34
            _24_hour_pressure_change_307079_302031_010062 = 36

            Pressure___standard_level___307079_302031_007004 = 38
            Geopotential_height_of_the_standard_level_307079_302031_010009 = 40

            ''' <summary>
            ''' The sensor height comes before the measurements it qualifies. The same height
            ''' descriptor, 007032, returns later for visibility and precipitation, each under its
            ''' own parent sequence in the name.
            ''' </summary>
            Height_of_sensor_above_local_ground___for_temperature_and_humidity_measurement___307079_302035_302032_007032 = 42

            Temperature_or_dry_bulb_temperature___scale_2___307079_302035_302032_012101 = 44
            Dew_point_temperature___scale_2___307079_302035_302032_012103 = 46
            Relative_humidity_307079_302035_302032_013003 = 48

            Height_of_sensor_above_local_ground___for_visibility_measurement___307079_302035_302033_007032 = 50
            Horizontal_visibility_307079_302035_302033_020001 = 52

            Height_of_sensor_above_local_ground___for_precipitation_measurement___307079_302035_302034_007032 = 54

            Total_precipitation_past_24_hours_307079_302035_302034_013023 = 56

            ''' <summary>
            ''' Sending this height as missing clears the height given before it, so later elements
            ''' are not read as measured at that height.
            ''' </summary>
            Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307079_302035_007032 = 58

            Cloud_cover___total_in_percent___307079_302035_302004_020010 = 60
            Vertical_significance_307079_302035_302004_008002 = 62
            Cloud_amount_307079_302035_302004_020011 = 64
            Height_of_base_of_cloud_307079_302035_302004_020013 = 66
            ''' <summary>
            ''' One descriptor path occurs three times here, so the suffixes i, ii and iii keep the
            ''' names unique. The values 68, 70 and 72 keep them in order.
            ''' </summary>
            Cloud_type_307079_302035_302004_020012i = 68
            Cloud_type_307079_302035_302004_020012ii = 70
            Cloud_type_307079_302035_302004_020012iii = 72

            ''' <summary>
            ''' In BUFR, a delayed replication factor gives the number of times the group after it
            ''' repeats. The members from 76 to 82 are that group, listed once.
            ''' </summary>
            Delayed_descriptor_replication_factor_307079_302035_031001 = 74

            Vertical_significance_307079_302035_302005_008002_ = 76
            Cloud_amount_307079_302035_302005_020011_ = 78
            Cloud_type_307079_302035_302005_020012_ = 80
            Height_of_base_of_cloud_307079_302035_302005_020013_ = 82

            Delayed_descriptor_replication_factor_307079_302036_031001 = 84

            Vertical_significance_307079_302036_008002_ = 86
            Cloud_amount_307079_302036_020011_ = 88
            Cloud_type_307079_302036_020012_ = 90
            Height_of_top_of_cloud_307079_302036_020014_ = 92
            Cloud_top_description_307079_302036_020017_ = 94

            ''' <summary>
            ''' Short delayed replication factors (031000) gate the single group after each one.
            ''' Suffixes from i up to iiiiii tell the six occurrences apart.
            ''' </summary>
            Short_delayed_descriptor_replication_factor_307079_031000i = 96

            Vertical_significance_307079_302047_008002_ = 98
            True_direction_from_which_clouds_are_moving_307079_302047_020054_ = 100

            Vertical_significance_307079_008002 = 102

            Short_delayed_descriptor_replication_factor_307079_031000ii = 104

            Bearing_or_azimuth_307079_302048_005021i_ = 106
            Elevation_angle_307079_302048_007021i_ = 108
            Cloud_type_307079_302048_020012_ = 110

            ''' <summary>
            ''' These are the bearing and elevation of 106 and 108 again. They are sent as missing
            ''' to cancel the earlier values, as the names state.
            ''' </summary>
            Bearing_or_azimuth______missing_to_cancel_the_previous_value___307079_302048_005021ii_ = 112
            Elevation_angle______missing_to_cancel_the_previous_value___307079_302048_007021ii_ = 114

            State_of_ground___with_or_without_snow___307079_302037_020062 = 116
            Total_snow_depth_307079_302037_013013 = 118
            Ground_minimum_temperature___scale_2___past_12_hours_307079_302037_012113 = 120

            Short_delayed_descriptor_replication_factor_307079_031000iii = 122

            ''' <summary>
            ''' State of the sea is coded with the table at 236, whose members carry the sea-state
            ''' codes.
            ''' </summary>
            State_of_the_sea_307079_022061_ = 124
            Visibility_seawards_from_a_coastal_station_307079_020058_ = 126

            Short_delayed_descriptor_replication_factor_307079_031000iiii = 128

            Method_of_sea_or_water_temperature_measurement_307079_302056_002038_ = 130
            Depth_below_sea_or_water_surface___for_sea_surface_temperature_measurement___307079_302056_007063i_ = 132
            Sea_or_water_temperature_307079_302056_022043_ = 134
            ''' <summary>
            ''' The depth is set to missing to cancel the depth given at 132 for the sea-temperature
            ''' reading.
            ''' </summary>
            Depth_below_sea_or_water_surface___set_to_missing_to_cancel_the_previous_value___307079_302056_007063ii_ = 136

            Short_delayed_descriptor_replication_factor_307079_031000iiiii = 138

            Ice_deposit___thickness___307079_302055_020031_ = 140
            Rate_of_ice_accretion_307079_302055_020032_ = 142
            Cause_of_ice_accretion_307079_302055_020033_ = 144
            Sea_ice_concentration_307079_302055_020034_ = 146
            Amount_and_type_of_ice_307079_302055_020035_ = 148
            ''' <summary>
            ''' Ice situation and ice development are coded with the Ice_situation and
            ''' Ice_development enums above.
            ''' </summary>
            Ice_situation_307079_302055_020036_ = 150
            Ice_development_307079_302055_020037_ = 152
            Bearing_of_ice_edge_307079_302055_020038_ = 154
            ''' <summary>
            ''' From here the elements belong to the 302043 sequence: present and past weather,
            ''' sunshine, precipitation, extreme temperatures and wind. Each period-based value
            ''' follows its own time-period element.
            ''' </summary>
            Present_weather_307079_302043_302038_020003 = 156
            Time_period_in_hours_307079_302043_302038_004024 = 158
            Past_weather___1___307079_302043_302038_020004 = 160
            Past_weather___2___307079_302043_302038_020005 = 162

            Time_period_in_hours_307079_302043_302039_004024_ = 164
            Total_sunshine_307079_302043_302039_014031_ = 166
            Height_of_sensor_above_local_ground___for_precipitation_measurement___307079_302043_302040_007032 = 168
            Time_period_in_hours_307079_302043_302040_004024_ = 170
            Total_precipitation__or__total_water_equivalent_of_snow_307079_302043_302040_013011_ = 172
            Height_of_sensor_above_local_ground___for_temperature_measurement___307079_302043_302041_007032 = 174
            ''' <summary>
            ''' The four time-period elements around the maximum and minimum temperatures use
            ''' suffixes i to iiii, since they share one descriptor path.
            ''' </summary>
            Time_period_or_displacement_307079_302043_302041_004024i = 176
            Time_period_or_displacement___see_Notes_1_and_2___307079_302043_302041_004024ii = 178
            Maximum_temperature___scale_2___at_height_and_over_period_specified_307079_302043_302041_012111 = 180
            Time_period_or_displacement_307079_302043_302041_004024iii = 182
            Time_period_or_displacement___see_Note_2___307079_302043_302041_004024iiii = 184

            Minimum_temperature___scale_2___at_height_and_over_period_specified_307079_302043_302041_012112 = 186
            Height_of_sensor_above_local_ground___for_wind_measurement___307079_302043_302042_007032 = 188
            Type_of_instrumentation_for_wind_measurement_307079_302043_302042_002002 = 190
            ''' <summary>
            ''' The value 2 in this name matches Time_averaged = 2 in First_order_statistics, the
            ''' time-significance table.
            ''' </summary>
            Time_significance______2___time_averaged_____307079_302043_302042_008021i = 192

            ''' <summary>
            ''' This period applies to the wind direction and speed that follow.
            ''' </summary>
            Time_period_______10_minutes_or_number_of_minutes_after_a_significant_change_ofwind___307079_302043_302042_004025i = 194
            Wind_direction_307079_302043_302042_011001 = 196
            Wind_speed_307079_302043_302042_011002 = 198
            ''' <summary>
            ''' This sets time significance to missing, which is 31 in First_order_statistics. That
            ''' ends the averaged-wind context before the gust elements.
            ''' </summary>
            Time_significance______missing_value___307079_302043_302042_008021ii = 200
            Time_period_in_minutes_307079_302043_302042_004025ii_ = 202
            Maximum_wind_gust_direction_307079_302043_302042_011043_ = 204
            Maximum_wind_gust_speed_307079_302043_302042_011041_ = 206
            ''' <summary>
            ''' The height is set to missing so the wind-sensor height from 188 no longer applies
            ''' after the wind group.
            ''' </summary>
            Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307079_302043_007032 = 208

            Time_period_in_hours_307079_302044_004024 = 210
            Type_of_instrument_for_evaporation_or_crop_type_for_evapotranspiration_307079_302044_002004 = 212
            Evaporation__or_evapotranspiration_307079_302044_013033 = 214

            ''' <summary>
            ''' The replication factor sets how many times the radiation group from 218 to 230
            ''' repeats.
            ''' </summary>
            Delayed_descriptor_replication_factor_307079_031001 = 216

            Time_period_in_hours_307079_302045_004024_ = 218
            Long_wave_radiation_integrated_over_period_specified_307079_302045_014002_ = 220
            Short_wave_radiation_integrated_over_period_specified_307079_302045_014004_ = 222
            Net_radiation_integrated_over_period_specified_307079_302045_014016_ = 224
            Global_solar_radiation___high_accuracy___integrated_over_period_specified_307079_302045_014028_ = 226
            Diffuse_solar_radiation___high_accuracy___integrated_over_period_specified_307079_302045_014029_ = 228
            Direct_solar_radiation___high_accuracy___integrated_over_period_specified_307079_302045_014030_ = 230

            ''' <summary>
            ''' The last short replication factor gates the temperature-change group, 234 to 238.
            ''' </summary>
            Short_delayed_descriptor_replication_factor_307079_031000iiiiii = 232

            Time_period_or_displacement_307079_302046_004024i_ = 234

            Time_period_or_displacement___see_Note_3___307079_302046_004024ii_ = 236

            ''' <summary>
            ''' At 238 this is the highest index in Parameters.
            ''' </summary>
            Temperature_change_over_period_specified_307079_302046_012049_ = 238
        End Enum

#End Region

    End Class

End Module
