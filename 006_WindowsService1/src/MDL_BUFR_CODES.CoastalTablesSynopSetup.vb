' Holds code tables for coastal synoptic BUFR reports as integer enums, and a wrapper class that
' sets up a codec for a single synoptic observation. Each enum member's value is the code figure
' that goes into the message. The missing value usually fills every bit of the field (15 for four
' bits, 63 for six, 3 for two, 31 for five, 511 for nine), but two tables use 4 instead.
' CLS_SYNOP_BUFR's constructor fills the Section 1 header from the clock, declares one observed
' subset in Section 3 and adds one sequence descriptor. ToBinary then passes that state to the
' codec's encoder, and the BUFR property lets callers reach or replace the codec between
' construction and encoding.
Partial Public Module MDL_BUFR_CODES
    Partial Public Class CLS_SYNOP_COASTAL_BUFR
        ''' <summary>
        ''' Members hold the code figures written into the message, so renumbering any of them
        ''' changes the encoded output. This table gives the pressure characteristic over the past
        ''' three hours. 0–3 end higher than or the same as three hours ago, 4 is steady, and 5–8
        ''' end lower or the same. 9–14 have no member, and 15, all four bits set, means missing.
        ''' </summary>
        Enum SIGMET_cruising_level
            ''' <summary>
            ''' Codes 0 and 5 are the only ones whose end pressure may equal the earlier reading.
            ''' Codes 1–3 always end strictly higher and 6–8 strictly lower.
            ''' </summary>
            Increasing_then_decreasing_atmospheric_pressure_the_same_or_higher_than_3_hours_ago = 0
            Increasing_then_steady_or_increasing_then_increasing_more_slowly____Atmospheric_pressure_now_higher_than_3_hours_ago__ = 1
            Increasing___steadily_or_unsteadily______Atmospheric_pressure_now_higher_than_3_hours_ago__ = 2
            Decreasing_or_steady_then_increasing_or_increasing_then_increasing_more_rapidly____Atmospheric_pressure_now_higher_than_3_hours_ago__ = 3
            ''' <summary>
            ''' Code 4 sits between the rising block 0–3 and the falling block 5–8, so a value below
            ''' 4 means the pressure did not fall overall and a value above 4 means it did not rise.
            ''' </summary>
            Steady_atmospheric_pressure_the_same_as_3_hours = 4
            ''' <summary>
            ''' Each rising code n in 0–3 has its falling counterpart at n + 5. For example, 2
            ''' (increasing steadily, now higher) pairs with 7 (decreasing steadily, now lower), and
            ''' 1 pairs with 6.
            ''' </summary>
            Decreasing_then_increasing_atmospheric_pressure_the_same_or_lower_than_3_hours_ago = 5
            Decreasing_then_steady_or_decreasing_then_decreasing_more_slowly____Atmospheric_pressure_now_lower_than_3_hours_ago__ = 6
            Decreasing___steadily_or_unsteadily______Atmospheric_pressure_now_lower_than_3_hours_ago__ = 7
            Steady_or_increasing_then_decreasing_or_decreasing_then_decreasing_more_rapidly____Atmospheric_pressure_now_lower_than_3_hours_ago__ = 8
            ''' <summary>
            ''' Casting an integer from 9–14 to this enum still compiles and runs, because Visual
            ''' Basic does not check enum conversions. Only an explicit range test or Enum.IsDefined
            ''' rejects those values before they are encoded.
            ''' </summary>
            Missing_value = 15
        End Enum
        ''' <summary>
        ''' 0–4 are evaporation instruments and 5–9 are crops for evapotranspiration, so the data
        ''' type follows from the range. 15, all four bits set, means missing.
        ''' </summary>
        Enum Radiosonde_type
            ''' <summary>
            ''' A value of 4 or less selects an evaporation instrument. For example, Maize = 7 lies
            ''' in 5–9, so a report carrying it is evapotranspiration data.
            ''' </summary>
            USA_open_pan_evaporimeter___without_cover______Type_of_data__Evaporation__ = 0
            USA_open_pan_evaporimeter___mesh_covered______Type_of_data__Evaporation__ = 1
            GGI_3000_evaporimeter___sunken______Type_of_data__Evaporation__ = 2
            ''' <summary>
            ''' The leading underscore is there because a Visual Basic identifier cannot begin with
            ''' a digit, so the name still reads from its size label.
            ''' </summary>
            _20_m2_tank____Type_of_data__Evaporation__ = 3
            ''' <summary>
            ''' Others = 4 is the catch-all that closes the instrument block, just as Other_crops =
            ''' 9 closes the crop block.
            ''' </summary>
            Others____Type_of_data__Evaporation__ = 4
            Rice____Type_of_data__Evapotranspiration__ = 5
            Wheat____Type_of_data__Evapotranspiration__ = 6
            Maize____Type_of_data__Evapotranspiration__ = 7
            Sorghum____Type_of_data__Evapotranspiration__ = 8
            Other_crops____Type_of_data__Evapotranspiration__ = 9
            ''' <summary>
            ''' Codes 10–14 have no member, so any value between the last crop code and the missing
            ''' value is out of table.
            ''' </summary>
            Missing_value = 15
        End Enum
        ''' <summary>
        ''' Six-bit field, so the range is 0–63. 62 (not applicable) and 63 (missing) are distinct
        ''' and must not be merged. Codes 12–19 and 25–61 have no member.
        ''' </summary>
        Enum Vertical_significance___satellite_observations__
            ''' <summary>
            ''' Code 0 names no layer. It says that the SYNOP and SHIP observing rules govern the
            ''' cloud data that follow.
            ''' </summary>
            Observing_rules_for_base_of_lowest_cloud_and_cloud_types_of_FM_12SYNOP_and_FM_13_SHIP_apply = 0
            ''' <summary>
            ''' The first three non-Cb layers take codes 1–3 in order, so the nth such layer is code
            ''' n. A cumulonimbus layer always takes 4, whatever its position in the stack.
            ''' </summary>
            First_non___Cb_significant_layer = 1
            Second_non___Cb_significant_layer = 2
            Third_non___Cb_significant_layer = 3
            Cumulonimbus_layer = 4
            Ceiling = 5
            Clouds_not_detected_below_the_following_height__s__ = 6
            Low_cloud = 7
            Middle_cloud = 8
            High_cloud = 9
            ''' <summary>
            ''' Codes 10 and 11 describe a layer relative to the station's own level, which applies
            ''' when the cloud base lies below the station.
            ''' </summary>
            Cloud_layer_with_base_below_the_station_level_and_top_above_the_station_level = 10
            Cloud_layer_with_base_and_top_below_the_station_level = 11
            ''' <summary>
            ''' The instrument block starts at 20 for "nothing detected". Detected layers follow at
            ''' 20 + n, so the third detected layer is 20 + 3 = 23.
            ''' </summary>
            No_clouds_detected_by_the_cloud_detection_system = 20
            First_instrument_detected_cloud_layer = 21
            Second_instrument_detected_cloud_layer = 22
            Third_instrument_detected_cloud_layer = 23
            Fourth_instrument_detected_cloud_layer = 24
            ''' <summary>
            ''' 62 and 63 are the two highest six-bit values. Each gets its own member, so "not
            ''' applicable" can be told apart from "missing".
            ''' </summary>
            Value_not_applicable = 62
            Missing_value = 63
        End Enum
        ''' <summary>
        ''' Two-bit field: 3 is the highest value it can hold and is used for missing.
        ''' </summary>
        Enum Type_of_instrumentation_for_wind_measurement
            ''' <summary>
            ''' Codes 0–2 give who made the measurement, and 2 covers both manned and automatic at
            ''' once.
            ''' </summary>
            Automatic = 0
            Manned = 1
            Hybrid___both_manned_and_automatic = 2
            Missing_value = 3
        End Enum
        ''' <summary>
        ''' 0–9 describe ground without snow or measurable ice, and 10–19 describe ground with it. A
        ''' test of &gt;= 10 separates the two groups. 31, all five bits set, means missing, and
        ''' 20–30 are undefined.
        ''' </summary>
        Enum Special_phenomena
            ''' <summary>
            ''' Within 0–9 the codes run roughly from dry ground, through wet and frozen ground, to
            ''' dust and sand cover. Every name in this block carries the "without snow" suffix.
            ''' </summary>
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
            ''' <summary>
            ''' Code 10 opens the snow-or-ice block. Every name from 10 to 19 carries the "with
            ''' snow" suffix, which matches the &gt;= 10 test.
            ''' </summary>
            Ground_predominantly_covered_by_ice____with_snow_or_measurable_ice_cover__ = 10
            Compact_or_wet_snow___with_or_without_ice___covering_less_than_one_half_of_the_ground____with_snow_or_measurable_ice_cover__ = 11
            Compact_or_wet_snow___with_or_without_ice___covering_at_least_one_half_of_the_ground_but_ground_not_completely_covered____with_snow_or_measurable_ice_cover__ = 12
            Even_layer_of_compact_or_wet_snow_covering_ground_completely____with_snow_or_measurable_ice_cover__ = 13
            Uneven_layer_of_compact_or_wet_snow_covering_ground_completely____with_snow_or_measurable_ice_cover__ = 14
            ''' <summary>
            ''' In this five-bit table 15 is a real ground state, not missing. Code that treats 15
            ''' as missing because the four-bit tables do would lose this observation.
            ''' </summary>
            Loose_dry_snow_covering_less_than_one_half_of_the_ground___but_not_completely______with_snow_or_measurable_ice_cover__ = 15
            Loose_dry_snow_covering_at_least_one_half_of_the_ground___but_not_completely______with_snow_or_measurable_ice_cover__ = 16
            Even_layer_of_loose_dry_snow_covering_ground____with_snow_or_measurable_ice_cover__ = 17
            Uneven_layer_of_loose_dry_snow_covering_ground_completely____with_snow_or_measurable_ice_cover__ = 18
            Snow_covering_ground_completely_deep_drifts____with_snow_or_measurable_ice_cover__ = 19
            ''' <summary>
            ''' Codes 20–30 have no member, so values between the deepest-drift code 19 and the
            ''' missing value 31 are out of table.
            ''' </summary>
            Missing_value = 31
        End Enum
        ''' <summary>
        ''' Nine-bit table, values 0 to 511. The 0–99 and 100–199 blocks cover overlapping
        ''' phenomena, so names ending in _2 reuse a label at a second code. For example, Mist = 10
        ''' and Mist_2 = 110, so choose by number, not by name. Gaps such as 106–109 have no member,
        ''' and Enum.IsDefined returns False for them. 508, 509 and 510 separately mark an omitted,
        ''' unavailable and expected-but-missing report, while 511 is plain missing.
        ''' </summary>
        Enum Past_weather___1__and___2__
            ''' <summary>
            ''' Codes 0–3 describe how the sky changed, not the weather itself. Codes from 4 onward
            ''' name phenomena.
            ''' </summary>
            Cloud_development_not_observed_or_not_observable____Characteristic_change_of_the_state_of_sky_during_the_past__ = 0
            Clouds_generally_dissolving_or_becoming_less_developed____Characteristic_change_of_the_state_of_sky_during_the_past__ = 1
            State_of_sky_on_the_whole_unchanged____Characteristic_change_of_the_state_of_sky_during_the_past__ = 2
            Clouds_generally_forming_or_developing____Characteristic_change_of_the_state_of_sky_during_the_past__ = 3
            Visibility_reduced_by_smoke_eg_veldt_or_forest_fires_Industrial_smoke_or_volcanic_ashes = 4
            Haze = 5
            Widespread_dust_in_suspension_in_the_air_not_raised_by_wind_at_or_near_the_station_at_the_time_of_observation = 6
            Dust_or_sand_raised_by_wind_at_or_near_the_station_at_the_time_of_observation_but_no_well_developed_dust_whirl__s___or_sand_whirl__s___and_no_duststorm_or_sandstorm_seen_or_In_the_case_of_sea_stations_and_coastal_stations_blowing_spray_at_the_station = 7
            Well_developed_dust_whirl__s___or_sand_whirl__s___seen_at_or_near_the_station_during_the_preceding_hour_or_at_the_same_time_of_observation_but_no_duststorm_or = 8
            Duststorm_or_sandstorm_within_sight_at_the_time_of_observation_or_at_the_station_during_the_preceding_hour = 9
            Mist = 10
            Patches____Shallow_fog_or_Ice_fog_at_the_station_whether_on_land_or_sea_not_deeper_than_about_2_metres_on_land_or_10_metres_at__ = 11
            More_or_less_continuous____Shallow_fog_or_Ice_fog_at_the_station_whether_on_land_or_sea_not_deeper_than_about_2_metres_on_land_or_10_metres_at__ = 12
            Lightning_visible_no_thunder_heard = 13
            Precipitation_within_sight_not_reaching_the_ground_or_the_surface_of_the_sea = 14
            Precipitation_within_sight_reaching_the_ground_or_the_surface_of_the_sea_but_distant_ie_estimated_to_be_more_than_5_km_from_the_station = 15
            Precipitation_within_sight_reaching_the_ground_or_the_surface_of_the_sea_near_to_but_not_at_the_station = 16
            Thunderstorm_but_no_precipitation_at_the_time_of_observation = 17
            Squalls____At_or_within_sight_of_the_station_during_the_preceding_hour_or_at_the_time_of_observation__ = 18
            Funnel_cloud__s______At_or_within_sight_of_the_station_during_the_preceding_hour_or_at_the_time_of_observation__ = 19
            ''' <summary>
            ''' Codes 20–29 name precipitation, fog and thunderstorm types, as their member names
            ''' give them. Codes 30–39 that follow cover duststorms and snow.
            ''' </summary>
            Drizzle___not_freezing___or_snow_grains____not_falling_as_shower__s____ = 20
            Rain___not_freezing______not_falling_as_shower__s____ = 21
            Snow____not_falling_as_shower__s____ = 22
            Rain_and_snow_or_ice_pellets____not_falling_as_shower__s____ = 23
            Freezing_drizzle_or_freezing_rain____not_falling_as_shower__s____ = 24
            Shower__s___of_rain____not_falling_as_shower__s____ = 25
            Shower__s___of_snow_or_of_rain_and_snow = 26
            Shower__s___of_hail_or_of_rain_and_hail = 27
            Fog_or_Ice_fog = 28
            Thunderstorm___with_or_without_precipitation__ = 29
            ''' <summary>
            ''' Codes 30–35 come in two triples ordered decreased, no change, begun or increased.
            ''' The severe triple is the slight-or-moderate triple plus 3, so severe with no change
            ''' is 31 + 3 = 34.
            ''' </summary>
            Slight_or_moderate_duststorm_or_sandstorm____has_decreased_during_the_preceding_hour__ = 30
            Slight_or_moderate_duststorm_or_sandstorm____no_appreciable_change_during_the_preceding_hour__ = 31
            Slight_or_moderate_duststorm_or_sandstorm____has_begun_or_has_increased_during_the_preceding_hour__ = 32
            Severe_duststorm_or_sandstorm____has_decreased_during_the_preceding_hour__ = 33
            Severe_duststorm_or_sandstorm____no_appreciable_change_during_the_preceding_hour__ = 34
            Severe_duststorm_or_sandstorm____has_begun_or_has_increased_during_the_preceding_hour__ = 35
            ''' <summary>
            ''' Codes 36–39 alternate slight-or-moderate and heavy, first for drifting snow (36, 37)
            ''' and then for blowing snow (38, 39).
            ''' </summary>
            Slight_or_moderate_drifting_snow____generally_low___below_eye_level____ = 36
            Heavy_drifting_snow = 37
            Slight_or_moderate_blowing_snow____generally_high___below_eye_level____ = 38
            Heavy_blowing_snow = 39
            Fog_or_ice_fog_at_a_distance_at_the_time_of_observation_but_not_at_the_station_during_the_preceding_hour_the_fog_or_ice_fog_extending_to_a_level_above = 40
            Fog_or_ice_fog_in_patches = 41
            ''' <summary>
            ''' Codes 42–47 alternate sky visible (even) and sky invisible (odd) within each trend,
            ''' so sky invisible with no change is 44 + 1 = 45.
            ''' </summary>
            Fog_or_ice_fog_sky_visible____has_become_thinner_during_the_preceding_hour__ = 42
            Fog_or_ice_fog_sky_invisible____has_become_thinner_during_the_preceding_hour__ = 43
            Fog_or_ice_fog_sky_visible____no_appreciable_change_during_the_preceding_hour__ = 44
            Fog_or_ice_fog_sky_invisible____no_appreciable_change_during_the_preceding_hour__ = 45
            Fog_or_ice_fog_sky_visible____has_begun_or_has_become_thicker_during_the_preceding_hour__ = 46
            Fog_or_ice_fog_sky_invisible____has_begun_or_has_become_thicker_during_the_preceding_hour__ = 47
            Fog_depositing_rime_sky_visible = 48
            Fog_depositing_rime_sky_invisible = 49
            ''' <summary>
            ''' Codes 50–55 alternate intermittent (even) and continuous (odd) and step up in
            ''' intensity every two codes. Codes 60–65 and 70–75 repeat the layout for rain and
            ''' snowflakes, so continuous moderate rain is 60 + 3 = 63.
            ''' </summary>
            Drizzle_not_freezing_intermittent____slight_at_time_of_observation__ = 50
            Drizzle_not_freezing_continuous____slight_at_time_of_observation__ = 51
            Drizzle_not_freezing_intermittent____moderate_at_time_of_observation__ = 52
            Drizzle_not_freezing_continuous____moderate_at_time_of_observation__ = 53
            Drizzle_not_freezing_intermittent____heavy___dense___at_time_of_observation__ = 54
            Drizzle_not_freezing_continuous____heavy___dense___at_time_of_observation__ = 55
            Drizzle_freezing_slight = 56
            Drizzle_freezing_moderate_or_heavy___dense__ = 57
            Drizzle_and_rain_slight = 58
            Drizzle_and_rain_moderate_or_heavy = 59
            Rain_not_freezing_intermittent____slight_at_time_of_observation__ = 60
            Rain_not_freezing_continuous____slight_at_time_of_observation__ = 61
            Rain_not_freezing_intermittent____moderate_at_time_of_observation__ = 62
            Rain_not_freezing_continuous____moderate_at_time_of_observation__ = 63
            Rain_not_freezing_intermittent____heavy_at_time_of_observation__ = 64
            Rain_not_freezing_continuous____heavy_at_time_of_observation__ = 65
            Rain_freezing_slight = 66
            Rain_freezing_moderate_or_heavy = 67
            Rain_or_drizzle_and_snow_light = 68
            Rain_or_drizzle_and_snow_moderate_or_heavy = 69
            Intermittent_fall_of_snowflakes____slight_at_time_of_observation__ = 70
            Continuous_fall_of_snowflakes____slight_at_time_of_observation__ = 71
            Intermittent_fall_of_snowflakes____moderate_at_time_of_observation__ = 72
            Continuous_fall_of_snowflakes____moderate_at_time_of_observation__ = 73
            Intermittent_fall_of_snowflakes____heavy_at_time_of_observation__ = 74
            Continuous_fall_of_snowflakes____heavy_at_time_of_observation__ = 75
            Diamond_dust___with_or_without_fog__ = 76
            Snow_grains___with_or_without_fog__ = 77
            Isolated_star_like_snow_crystals___with_or_without_fog__ = 78
            Ice_pellets = 79
            ''' <summary>
            ''' Codes 80–90 are shower types. Within each kind the intensity goes up with the code,
            ''' for example 80, 81 and 82 for rain showers.
            ''' </summary>
            Rain_shower__s___slight = 80
            Rain_shower__s___moderate_or_heavy = 81
            Rain_shower__s___violent = 82
            Shower__s___of_rain_and_snow_mixed_slight = 83
            Shower__s___of_rain_and_snow_mixed_moderate_or_heavy = 84
            Snow_shower__s___slight = 85
            Snow_shower__s___moderate_or_heavy = 86
            Shower__s___of_snow_pellets_or_small_hail_with_or_without_rain_or_rain_and_snow_mixed____slight__ = 87
            Shower__s___of_snow_pellets_or_small_hail_with_or_without_rain_or_rain_and_snow_mixed____moderate_or_heavy__ = 88
            Shower__s___of_hail_with_or_without_rain_or_rain_and_snow_mixed_not_associated_with_thunder____slight__ = 89
            Shower__s___of_hail_with_or_without_rain_or_rain_and_snow_mixed_not_associated_with_thunder____moderate_or_heavy__ = 90
            ''' <summary>
            ''' Codes 91–94 report a thunderstorm in the preceding hour but not at observation, and
            ''' 95–99 one at observation. Intensity does not rise steadily with the code: 98 (with
            ''' duststorm) falls between 97 and 99.
            ''' </summary>
            Slight_rain_at_time_of_observation____Thunderstorm_during_the_preceding_hour_but_not_at_time_of_observation__ = 91
            Moderate_or_heavy_rain_at_time_of_observation____Thunderstorm_during_the_preceding_hour_but_not_at_time_of_observation__ = 92
            Slight_snow_or_rain_and_snow_mixed_or_hail_at_time_of_observation____Thunderstorm_during_the_preceding_hour_but_not_at_time_of_observation__ = 93
            Moderate_or_heavy_snow_or_rain_and_snow_mixed_or_hail_at_time_of_observation____Thunderstorm_during_the_preceding_hour_but_not_at_time_of_observation__ = 94
            Thunderstorm_slight_or_moderate_without_hail_but_with_rain_and_or_or_snow_at_time_of_observation____Thunderstorm_at_time_of_observation__ = 95
            Thunderstorm_slight_or_moderate_with_hail_at_time_of_observation____Thunderstorm_at_time_of_observation__ = 96
            Thunderstorm_heavy_without_hail_but_with_rain_and_or_or_snow_at_time_of_observation____Thunderstorm_at_time_of_observation__ = 97
            Thunderstorm_combined_with_duststorm_or_sandstorm_at_time_of_observation____Thunderstorm_at_time_of_observation__ = 98
            Thunderstorm_heavy_with_hail_at_time_of_observation____Thunderstorm_at_time_of_observation__ = 99
            ''' <summary>
            ''' The second block starts here. Codes 101–103 repeat the sky-change meanings of 1–3
            ''' with past-hour wording, but 100 means no significant weather and does not match 0.
            ''' </summary>
            No_significant_weather_observed = 100
            Clouds_generally_dissolving_or_becoming_less_developed_during_the_past_hour = 101
            State_of_sky_on_the_whole_unchanged_during_the_past_hour = 102
            Clouds_generally_forming_or_developing_during_the_past_hour = 103
            Haze_or_smoke_or_dust_in_suspension_in_the_air_visibility_equal_to_or_greater_than_1km = 104
            Haze_or_smoke_or_dust_In_suspension_in_the_air_visibility_less_than_1_km = 105
            Mist_2 = 110
            Diamond_dust = 111
            Distant_lightning = 112
            Squalls = 118
            Fog = 120
            PRECIPITATION = 121
            Drizzle___not_freezing___or_snow_grains = 122
            Rain___not_freezing__ = 123
            Snow = 124
            Freezing_drizzle_or_freezing_rain = 125
            Thunderstorm___with_or_without_precipitation___2 = 126
            Blowing_OR_DRIFTING_SNOW_OR_SAND = 127
            Blowing_or_drifting_snow_or_sand_visibility_equal_to_or_greater_than_1_km = 128
            Blowing_or_drifting_snow_or_sand_visibility_less_than_1_km = 129
            ''' <summary>
            ''' From 130 upward each multiple of ten carries a general heading, and the next codes
            ''' refine it. For example, DRIZZLE = 150 heads 151–158 and RAIN = 160 heads 161–168.
            ''' </summary>
            FOG_2 = 130
            Fog_or_ice_fog_In_patches_2 = 131
            Fog_or_ice_fog_has_become_thinner_during_the_past_hour = 132
            Fog_or_ice_fog_no_appreciable_change_during_the_past_hour = 133
            Fog_or_ice_fog_has_begun_or_become_thicker_during_the_past_hour = 134
            Fog_depositing_rime = 135
            PRECIPITATION_2 = 140
            Precipitation_slight_or_moderate = 141
            Precipitation_heavy = 142
            Liquid_precipitation_slight_or_moderate = 143
            Liquid_precipitation_heavy = 144
            Solid_precipitation_slight_or_moderate = 145
            Solid_precipitation_heavy = 146
            Freezing_precipitation_slight_or_moderate = 147
            Freezing_precipitation_heavy = 148
            DRIZZLE = 150
            ''' <summary>
            ''' In each decade, base + 1 to + 3 is not freezing and base + 4 to + 6 is freezing,
            ''' each ordered slight, moderate, heavy. For example, freezing moderate rain is 160 + 5
            ''' = 165.
            ''' </summary>
            Drizzle_not_freezing_slight = 151
            Drizzle_not_freezing_moderate = 152
            Drizzle_not_freezing_heavy = 153
            Drizzle_freezing_slight_2 = 154
            Drizzle_freezing_moderate = 155
            Drizzle_freezing_heavy = 156
            Drizzle_and_rain_slight_2 = 157
            Drizzle_and_rain_moderate_or_heavy_2 = 158
            RAIN = 160
            Rain_not_freezing_slight = 161
            Rain_not_freezing_moderate = 162
            Rain_not_freezing_heavy = 163
            Rain_freezing_slight_2 = 164
            Rain_freezing_moderate = 165
            Rain_freezing_heavy = 166
            Rain___or_drizzle___and_snow_slight = 167
            Rain___or_drizzle___and_snow_moderate_or_heavy = 168
            SNOW_2 = 170
            ''' <summary>
            ''' The snow decade splits the same way: 171–173 snow and 174–176 ice pellets, each
            ''' slight, moderate, heavy.
            ''' </summary>
            Snow_slight = 171
            Snow_moderate = 172
            Snow_heavy = 173
            Ice_pellets_slight = 174
            Ice_pellets_moderate = 175
            Ice_pellets_heavy = 176
            Snow_grains = 177
            Ice_crystals = 178
            SHOWER__S___or_intermittent_PRECIPITATION = 180
            ''' <summary>
            ''' Rain showers run to violent at 184, while snow showers stop at heavy (187). Code 188
            ''' has no member, and hail sits alone at 189.
            ''' </summary>
            Rain_shower__s___or_intermittent_rain_slight = 181
            Rain_shower__s___or_intermittent_rain_moderate = 182
            Rain_shower__s___or_intermittent_rain_heavy = 183
            Rain_shower__s___or_intermittent_rain_violent = 184
            Snow_shower__s___or_intermittent_snow_slight = 185
            Snow_shower__s___or_intermittent_snow_moderate = 186
            Snow_shower__s___or_intermittent_snow_heavy = 187
            Hail = 189
            THUNDERSTORM = 190
            ''' <summary>
            ''' Codes 191–193 give slight-or-moderate thunderstorms with no precipitation, with
            ''' showers or with hail. Codes 194–196 repeat that order for heavy ones, so each heavy
            ''' code is the slight code + 3.
            ''' </summary>
            Thunderstorm_slight_or_moderate_with_no_precipitation = 191
            Thunderstorm_slight_or_moderate_with_rain_showers_and_or_or_snow_showers = 192
            Thunderstorm_slight_or_moderate_with_hail = 193
            Thunderstorm_heavy_with_no_precipitation = 194
            Thunderstorm_heavy_With_rain_showers_and_or_or_snow_showers = 195
            Thunderstorm_heavy_with_hail = 196
            Tornado = 199
            Volcanic_ash_suspended_In_the_air_aloft = 204
            ''' <summary>
            ''' Not_used, Not_used_2 and the rest are real members (205, 212, 218, 229, 240, 258),
            ''' so Enum.IsDefined returns True for them even though they name no phenomenon. Callers
            ''' that must reject them need to check for them by name.
            ''' </summary>
            Not_used = 205
            Thick_dust_haze_visibility_less_than_1_km = 206
            Blowing_spray_at_the_station = 207
            Drifting_dust___sand__ = 208
            Wall_of_dust_or_sand_in_distance___like_haboob__ = 209
            Snow_haze = 210
            Whiteout = 211
            Not_used_2 = 212
            Lightning_cloud_to_surface = 213
            Dry_thunderstorm = 217
            Not_used_3 = 218
            Tornado_cloud___destructive___at_or_within_sight_of_the_station_during_preceding_hour_or_at_the_time_of_observation = 219
            Deposition_of_volcanic_ash = 220
            Deposition_of_dust_or_sand = 221
            Deposition_of_dew = 222
            Deposition_of_wet_snow = 223
            Deposition_of_soft_rime = 224
            Deposition_of_hard_rime = 225
            Deposition_of_hoarfrost = 226
            Deposition_of_glaze = 227
            Deposition_of_ice_crust___ice_slick__ = 228
            Not_used_4 = 229
            Duststorm_or_sandstorm_with_temperature_below_00C = 230
            Blowing_snow_impossible_to_determine_whether_snow_is_falling_or_not = 239
            Not_used_5 = 240
            Fog_on_sea = 241
            Fog_in_valleys = 242
            Arctic_or_Antarctic_sea_smoke = 243
            Steam_fog___sea_lake_or_river__ = 244
            Steam_log___land__ = 245
            Fog_over_ice_or_snow_cover = 246
            Dense_fog_visibility_60_90_m = 247
            Dense_fog_visibility_30_60_m = 248
            Dense_fog_visibility_less_than_30_m = 249
            ''' <summary>
            ''' Drizzle (250–257), rain (260–267) and snow (270–277) each use eight rate bands.
            ''' Subtracting the decade base gives the band index 0–7, where band 0 is the "less
            ''' than" band and band 7 the "or more" band. For example, 273 is snow band 3.
            ''' </summary>
            Drizzle_rate_of_fall___less_than_010_mm_h_1 = 250
            Drizzle_rate_of_fall___010_019_mm_h_1 = 251
            Drizzle_rate_of_fall__020_039_mm_h_1 = 252
            Drizzle_rate_of_fall___O40_079_mm_h_1 = 253
            Drizzle_rate_of_fall___O80_159_mm_h_1 = 254
            Drizzle_rate_of_fall___l60_319_mm_h_1 = 255
            Drizzle_rate_of_fall___320_639_mm_h_1 = 256
            Drizzle_rate_of_fall___64_mm_h_1_or_more = 257
            ''' <summary>
            ''' Codes 268 and 269 have no member, while 258 is a defined Not_used member, so the
            ''' gaps and the unused codes need different handling.
            ''' </summary>
            Not_used_6 = 258
            Drizzle_and_snow = 259
            Rain_rate_of_fall___less_than_10_mm_h_1 = 260
            Rain___1__19_mm_h_1 = 261
            Rain___2__39_mm_h_1 = 262
            Rain___4__79_mm_h_1 = 263
            Rain___8_159_mm_h_1 = 264
            Rain___160_319_mm_h_1 = 265
            Rain___320_639_mm_h_1 = 266
            Rain___640_mm_h_1_or_more = 267
            Snow_rate_of_fall___less_than_10_cm_h_1 = 270
            Snow___10_19_cm_h_1 = 271
            Snow___20_39_cm_h_1 = 272
            Snow___40_79_cm_h_1 = 273
            Snow___80_159_cm_h_1 = 274
            Snow___160_319_cm_h_1 = 275
            Snow___320_639_cm_h_1 = 276
            Snow___640_cm_h_1_or_more = 277
            Snow_or_Ice_crystal_precipitation_from_a_clear_sky = 278
            Wet_snow_freezing_on_contact = 279
            ''' <summary>
            ''' Codes 280–291 name the kind of precipitation alone, without intensity. Codes 292 and
            ''' 293 tie showers or thunderstorms to a location, over sea or mountains.
            ''' </summary>
            Precipitation_of_rain = 280
            Precipitation_of_rain_freezing = 281
            Precipitation_of_rain_and_snow_mixed = 282
            Precipitation_of_snow = 283
            Precipitation_of_snow_pellets_or_small_hall = 284
            Precipitation_of_snow_pellets_or_small_hail_with_rain = 285
            Precipitation_of_snow_pellets_or_small_hail_with_rain_and_snow_mixed = 286
            Precipitation_of_snow_pellets_or_small_hail_with_snow = 287
            Precipitation_of_hail = 288
            Precipitation_of_hail_with_rain = 289
            Precipitation_of_hall_with_rain_and_snow_mixed = 290
            Precipitation_of_hail_with_snow = 291
            Shower__s___or_thunderstorm_over_sea = 292
            Shower__s___or_thunderstorm_over_mountains = 293
            ''' <summary>
            ''' Codes 294–507 have no member. The table resumes only at the three report-status
            ''' codes just below the missing value.
            ''' </summary>
            No_significant_phenomenon_to_report_present_and_past_weather_omitted = 508
            No_observation_data_not_available_present_and_past_weather_omitted = 509
            Present_and_past_weather_missing_but_expected = 510
            ''' <summary>
            ''' 511 is all nine bits set, the highest value the field can hold.
            ''' </summary>
            Missing_value = 511
        End Enum
        ''' <summary>
        ''' Codes 1–3 give the icing cause. Missing is 4 here rather than an all-ones pattern, so
        ''' tests for missing must use this member. 0 has no member, so an uninitialised variable of
        ''' this type holds an undefined value.
        ''' </summary>
        Enum Sea_ice_concentration
            ''' <summary>
            ''' With 4 as the missing value the field needs at least three bits, so a width-based
            ''' all-ones constant does not match it. Compare against this member by name.
            ''' </summary>
            Icing_from_ocean_spray = 1
            Icing_from_fog = 2
            Icing_from_rain = 3
            Missing_value = 4
        End Enum
        ''' <summary>
        ''' Cloud-top forms run from 0 to 9. 15, all four bits set, means missing, and 10–14 are
        ''' undefined.
        ''' </summary>
        Enum Tendency_of_runway_visual_range
            ''' <summary>
            ''' Flat-topped forms take 1–3 and undulating forms 4–6 in the same order, so each
            ''' undulating code is the flat code + 3. For example, broken cloud with large breaks is
            ''' 3 when flat and 6 when undulating.
            ''' </summary>
            Isolated_cloud_fragments_of_clouds = 0
            Continuous_cloud____flat_tops__ = 1
            Broken_cloud___small_breaks____flat_tops__ = 2
            Broken_cloud___large_breaks____flat_tops__ = 3
            Continuous_cloud____undulating_tops__ = 4
            Broken_cloud___small_breaks____undulating_tops__ = 5
            Broken_cloud___large_breaks____undulating_tops__ = 6
            ''' <summary>
            ''' Codes 7 and 8 describe waves with towering clouds, and 9 covers several layers at
            ''' different levels, so 7–9 do not follow the flat and undulating pairing.
            ''' </summary>
            Continuous_or_almost_continuous_waves_with_towering_clouds_above_the_top_of_the_layer = 7
            Groups_of_waves_with_towering_clouds_above_the_top_of_the_layer = 8
            Two_or_more_layers_at_different_levels = 9
            Missing_value = 15
        End Enum
        ''' <summary>
        ''' Codes start at 1 and missing is 4, not all bits set. The default value 0 is undefined,
        ''' so a field left unassigned does not read as missing.
        ''' </summary>
        Enum Type_of_measuring_equipment_used
            ''' <summary>
            ''' Codes 2 and 3 record the unit the value was first measured in, knots or km per hour,
            ''' while 1 marks certified instruments.
            ''' </summary>
            Certified_Instruments = 1
            Originally_measured_in_knots = 2
            Originally_measured_in_km_h_1 = 3
            Missing_value = 4
        End Enum
    End Class
    Partial Public Class CLS_SYNOP_BUFR
        ''' <summary>
        ''' Wraps one codec instance preset for a single observed synoptic report. The header date
        ''' and time are fixed when the object is constructed, not when it is encoded.
        ''' </summary>
        Private _bufr As CLS_BUFR_CODEC
        ''' <summary>
        ''' Every instance builds its own codec, so two SYNOP objects share no header or descriptor
        ''' state unless a caller passes the same codec to both through BUFR.
        ''' </summary>
        Sub New(ByVal edition As CLS_BUFR_CODEC.BUFR_Edition)
            ' This must run before every other line in the constructor, because each of them
            ' writes through _bufr. An assignment moved above it would touch an unset field.
            _bufr = New CLS_BUFR_CODEC(edition)
            ' Written in hex: &H75 is 117 decimal.
            _bufr.Section_1.Originating_Or_Generating_Centre = &H75
            ' Element and sequence meanings in this message are read against master table version
            ' 14.
            _bufr.Section_1.Version_Number_Of_Master_Table = 14
            ' Edition 3 stores the last two digits of the year (2024 as 24), edition 4 all four;
            ' each setter writes only under its own edition.
            _bufr.Section_1.Year_Of_Century_Edition3_Only = Now.Year Mod 100
            ' Both year setters are called regardless of edition. Since each acts only under its
            ' own edition, their order does not matter.
            _bufr.Section_1.Year_4digits_Edition4_Only = Now.Year
            ' Now is local machine time, so the month, day, hour and minute follow the host's time
            ' zone rather than UTC.
            _bufr.Section_1.Month = Now.Month
            _bufr.Section_1.Day = Now.Day
            ' TimeOfDay.Hours is 0–23, the same value as Now.Hour.
            _bufr.Section_1.Hour = Now.TimeOfDay.Hours
            ' Seconds are dropped, not rounded, so an object built at 10:42:59 records minute 42.
            _bufr.Section_1.Minute = Now.Minute
            ' No optional section is written after Section 1.
            _bufr.Section_1.Optional_Section = False
            ' One subset per message, holding a single station observation.
            _bufr.Section_3.Number_Of_Data_Subsets = 1
            ' Flags the subsets as observed data.
            _bufr.Section_3.Observed_Data = True
            ' F = 3 selects a Table D sequence descriptor (X = 7, Y = 80), which expands into the
            ' report's element list. It is the only descriptor added, so the one subset declared
            ' above must follow exactly that sequence. Adding further descriptors changes the
            ' layout the data must match.
            Dim descriptor As CLS_BUFR_CODEC.CLS_Descriptor = CLS_BUFR_CODEC.Create_Descriptor(3, 7, 80)
            ' The constructor adds only this one descriptor. A caller that adds more through BUFR
            ' must also supply data for them in the same order.
            _bufr.Descriptors.Add(descriptor)
        End Sub
        ''' <summary>
        ''' A long-lived instance keeps its construction timestamp. To stamp a later observation
        ''' time, create a new object or update Section_1 first.
        ''' </summary>
        Function ToBinary() As Byte()
            ' Encoding happens entirely in the codec, so the output reflects Section 1, Section 3
            ' and the descriptor list as they stand at this call, including any changes made
            ' through BUFR after construction.
            Return _bufr.ToBinary()
        End Function
        ''' <summary>
        ''' Gives callers the codec so they can fill in observation data or adjust header fields
        ''' between construction and ToBinary.
        ''' </summary>
        Public Property BUFR() As CLS_BUFR_CODEC
            Get
                Return _bufr
            End Get
            Set(ByVal value As CLS_BUFR_CODEC)
                ' Replacing the codec discards everything the constructor set: originating centre,
                ' table version, timestamp, subset count, observed-data flag and the sequence
                ' descriptor. ToBinary encodes whichever instance is held at the time of the call.
                ' Assigning Nothing makes the next ToBinary call fail with a
                ' NullReferenceException.
                _bufr = value
            End Set
        End Property
    End Class
End Module
