' Defines numeric code tables as enums inside CLS_BUOY_BUFR. CLS_CLIMAT_BUFR builds a
' single-subset BUFR message around one CLS_BUFR_CODEC and frames it as a transmittable bulletin.
' The constructor fills the Section 1 and Section 3 header fields from the current clock and
' registers one top-level sequence descriptor, 3-07-073. Every descriptor property then walks
' nested indexers from that root down to a single element, so the constructor, or an assignment to
' BUFR with the same tree, must come before any property access. Callers set elements through
' those properties. ToBinary then encodes the codec, and ToFullReport wraps those bytes in text
' heading lines and a length prefix.
Partial Public Module MDL_BUFR_CODES
    Partial Public Class CLS_BUOY_BUFR

#Region "Indoctrinated code tables"

        ''' <summary>
        ''' Code table with values 0 to 99, a second run from 100 to 293 with gaps, and 508 to 511
        ''' for omitted or missing reports. Integers outside these ranges can still be cast to the
        ''' type but have no member name. Repeated descriptions carry suffixes such as _2 because VB
        ''' requires member names to be unique within one enum.
        ''' </summary>
        Enum Past_weather___1__and___2__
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
            Slight_or_moderate_duststorm_or_sandstorm____has_decreased_during_the_preceding_hour__ = 30
            Slight_or_moderate_duststorm_or_sandstorm____no_appreciable_change_during_the_preceding_hour__ = 31
            Slight_or_moderate_duststorm_or_sandstorm____has_begun_or_has_increased_during_the_preceding_hour__ = 32
            Severe_duststorm_or_sandstorm____has_decreased_during_the_preceding_hour__ = 33
            Severe_duststorm_or_sandstorm____no_appreciable_change_during_the_preceding_hour__ = 34
            Severe_duststorm_or_sandstorm____has_begun_or_has_increased_during_the_preceding_hour__ = 35
            Slight_or_moderate_drifting_snow____generally_low___below_eye_level____ = 36
            Heavy_drifting_snow = 37
            Slight_or_moderate_blowing_snow____generally_high___below_eye_level____ = 38
            Heavy_blowing_snow = 39
            Fog_or_ice_fog_at_a_distance_at_the_time_of_observation_but_not_at_the_station_during_the_preceding_hour_the_fog_or_ice_fog_extending_to_a_level_above = 40
            Fog_or_ice_fog_in_patches = 41
            Fog_or_ice_fog_sky_visible____has_become_thinner_during_the_preceding_hour__ = 42
            Fog_or_ice_fog_sky_invisible____has_become_thinner_during_the_preceding_hour__ = 43
            Fog_or_ice_fog_sky_visible____no_appreciable_change_during_the_preceding_hour__ = 44
            Fog_or_ice_fog_sky_invisible____no_appreciable_change_during_the_preceding_hour__ = 45
            Fog_or_ice_fog_sky_visible____has_begun_or_has_become_thicker_during_the_preceding_hour__ = 46
            Fog_or_ice_fog_sky_invisible____has_begun_or_has_become_thicker_during_the_preceding_hour__ = 47
            Fog_depositing_rime_sky_visible = 48
            Fog_depositing_rime_sky_invisible = 49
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
            Slight_rain_at_time_of_observation____Thunderstorm_during_the_preceding_hour_but_not_at_time_of_observation__ = 91
            Moderate_or_heavy_rain_at_time_of_observation____Thunderstorm_during_the_preceding_hour_but_not_at_time_of_observation__ = 92
            Slight_snow_or_rain_and_snow_mixed_or_hail_at_time_of_observation____Thunderstorm_during_the_preceding_hour_but_not_at_time_of_observation__ = 93
            Moderate_or_heavy_snow_or_rain_and_snow_mixed_or_hail_at_time_of_observation____Thunderstorm_during_the_preceding_hour_but_not_at_time_of_observation__ = 94
            Thunderstorm_slight_or_moderate_without_hail_but_with_rain_and_or_or_snow_at_time_of_observation____Thunderstorm_at_time_of_observation__ = 95
            Thunderstorm_slight_or_moderate_with_hail_at_time_of_observation____Thunderstorm_at_time_of_observation__ = 96
            Thunderstorm_heavy_without_hail_but_with_rain_and_or_or_snow_at_time_of_observation____Thunderstorm_at_time_of_observation__ = 97
            Thunderstorm_combined_with_duststorm_or_sandstorm_at_time_of_observation____Thunderstorm_at_time_of_observation__ = 98
            Thunderstorm_heavy_with_hail_at_time_of_observation____Thunderstorm_at_time_of_observation__ = 99
            '###############################################################################################################################################
            '19-07-2016 Italy reported to be added as per local reporting format
            No_significant_weather_observed = 100
            Clouds_generally_dissolving_or_becoming_less_developed_during_the_past_hour = 101
            State_of_sky_on_the_whole_unchanged_during_the_past_hour = 102
            Clouds_generally_forming_or_developing_during_the_past_hour = 103
            Haze_or_smoke_or_dust_in_suspension_in_the_air_visibility_equal_to_or_greater_than_1km = 104
            Haze_or_smoke_or_dust_In_suspension_in_the_air_visibility_less_than_1_km = 105
            ''' <summary>
            ''' Mist_2 and the other _2 members are entries in the run from 100 up whose text
            ''' repeats an entry below 100. Their values differ, so casting 10 and casting 110 give
            ''' different members.
            ''' </summary>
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
            FOG_2 = 130
            Fog_or_ice_fog_In_patches_2 = 131
            Fog_or_ice_fog_has_become_thinner_during_the_past_hour = 132
            Fog_or_ice_fog_no_appreciable_change_during_the_past_hour = 133
            Fog_or_ice_fog_has_begun_or_become_thicker_during_the_past_hour = 134
            Fog_depositing_rime = 135
            ''' <summary>
            ''' Round tens such as 140, 150 and 160 carry a group heading in capitals, followed by
            ''' the graded entries of that group, up to the next ten.
            ''' </summary>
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
            Snow_slight = 171
            Snow_moderate = 172
            Snow_heavy = 173
            Ice_pellets_slight = 174
            Ice_pellets_moderate = 175
            Ice_pellets_heavy = 176
            Snow_grains = 177
            Ice_crystals = 178
            SHOWER__S___or_intermittent_PRECIPITATION = 180
            Rain_shower__s___or_intermittent_rain_slight = 181
            Rain_shower__s___or_intermittent_rain_moderate = 182
            Rain_shower__s___or_intermittent_rain_heavy = 183
            Rain_shower__s___or_intermittent_rain_violent = 184
            Snow_shower__s___or_intermittent_snow_slight = 185
            Snow_shower__s___or_intermittent_snow_moderate = 186
            Snow_shower__s___or_intermittent_snow_heavy = 187
            Hail = 189
            THUNDERSTORM = 190
            Thunderstorm_slight_or_moderate_with_no_precipitation = 191
            Thunderstorm_slight_or_moderate_with_rain_showers_and_or_or_snow_showers = 192
            Thunderstorm_slight_or_moderate_with_hail = 193
            Thunderstorm_heavy_with_no_precipitation = 194
            Thunderstorm_heavy_With_rain_showers_and_or_or_snow_showers = 195
            Thunderstorm_heavy_with_hail = 196
            Tornado = 199
            Volcanic_ash_suspended_In_the_air_aloft = 204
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
            ''' Rate-of-fall entries step through classes for drizzle (250 to 257), rain (260 to
            ''' 267) and snow (270 to 277). Member names keep their text exactly as written.
            ''' </summary>
            Drizzle_rate_of_fall___less_than_010_mm_h_1 = 250
            Drizzle_rate_of_fall___010_019_mm_h_1 = 251
            Drizzle_rate_of_fall__020_039_mm_h_1 = 252
            Drizzle_rate_of_fall___O40_079_mm_h_1 = 253
            Drizzle_rate_of_fall___O80_159_mm_h_1 = 254
            Drizzle_rate_of_fall___l60_319_mm_h_1 = 255
            Drizzle_rate_of_fall___320_639_mm_h_1 = 256
            Drizzle_rate_of_fall___64_mm_h_1_or_more = 257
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
            ''' The last four values sit after a gap from 293. The highest, 511, is 2^9 − 1, meaning
            ''' all nine bits are set, so the whole table fits a nine-bit field.
            ''' </summary>
            No_significant_phenomenon_to_report_present_and_past_weather_omitted = 508
            No_observation_data_not_available_present_and_past_weather_omitted = 509
            Present_and_past_weather_missing_but_expected = 510
            Missing_value = 511
        End Enum

        ''' <summary>
        ''' Values 0 to 8 describe how pressure changed over three hours, and 15 (2^4 − 1) marks a
        ''' missing value. Values 9 to 14 have no member, so casting them yields an unnamed number.
        ''' </summary>
        Enum SIGMET_cruising_level
            Increasing_then_decreasing_atmospheric_pressure_the_same_or_higher_than_3_hours_ago = 0
            Increasing_then_steady_or_increasing_then_increasing_more_slowly____Atmospheric_pressure_now_higher_than_3_hours_ago__ = 1
            Increasing___steadily_or_unsteadily______Atmospheric_pressure_now_higher_than_3_hours_ago__ = 2
            Decreasing_or_steady_then_increasing_or_increasing_then_increasing_more_rapidly____Atmospheric_pressure_now_higher_than_3_hours_ago__ = 3
            Steady_atmospheric_pressure_the_same_as_3_hours = 4
            Decreasing_then_increasing_atmospheric_pressure_the_same_or_lower_than_3_hours_ago = 5
            Decreasing_then_steady_or_decreasing_then_decreasing_more_slowly____Atmospheric_pressure_now_lower_than_3_hours_ago__ = 6
            Decreasing___steadily_or_unsteadily______Atmospheric_pressure_now_lower_than_3_hours_ago__ = 7
            Steady_or_increasing_then_decreasing_or_decreasing_then_decreasing_more_rapidly____Atmospheric_pressure_now_lower_than_3_hours_ago__ = 8
            Missing_value = 15
        End Enum

        ''' <summary>
        ''' Three icing causes are numbered 1 to 3, and 4 is the missing marker. No member has value
        ''' 0, so a default-initialized variable of this type holds an unnamed value.
        ''' </summary>
        Enum Sea_ice_concentration
            Icing_from_ocean_spray = 1
            Icing_from_fog = 2
            Icing_from_rain = 3
            Missing_value = 4
        End Enum

        ''' <summary>
        ''' Numbering starts at 0, so a fresh variable of this type defaults to Automatic. Value 3
        ''' is the missing marker.
        ''' </summary>
        Enum Type_of_instrumentation_for_wind_measurement
            Automatic = 0
            Manned = 1
            Hybrid___both_manned_and_automatic = 2
            Missing_value = 3
        End Enum

        ''' <summary>
        ''' Numbering starts at 1, so 0 is unnamed and is what a fresh variable of this type holds.
        ''' Value 4 is the missing marker.
        ''' </summary>
        Enum Type_of_measuring_equipment_used
            Certified_Instruments = 1
            Originally_measured_in_knots = 2
            Originally_measured_in_km_h_1 = 3
            Missing_value = 4
        End Enum

        ''' <summary>
        ''' Values 0 to 11 and 20 to 24 are named, with 62 for not applicable and 63 (2^6 − 1) for
        ''' missing. The ranges 12 to 19 and 25 to 61 have no member.
        ''' </summary>
        Enum Vertical_significance___satellite_observations__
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


#End Region

    End Class

    Partial Public Class CLS_CLIMAT_BUFR
        ''' <summary>
        ''' The single codec shared by the constructor, every descriptor property, ToBinary and
        ''' ToFullReport. Replacing it through BUFR redirects all of them at once.
        ''' </summary>
        Private _bufr As CLS_BUFR_CODEC

        ''' <summary>
        ''' Sets up a one-subset, observed-data message for the given edition. Both the two-digit
        ''' year field (Edition 3) and the four-digit year field (Edition 4) are filled whatever the
        ''' edition, so the field the chosen edition writes already holds a value.
        ''' </summary>
        Public Sub New(edition As CLS_BUFR_CODEC.BUFR_Edition)
            _bufr = New CLS_BUFR_CODEC(edition)
            ' Fixed centre and master-table version numbers, written into the header of every
            ' message this class builds.
            _bufr.Section_1.Originating_Or_Generating_Centre = 117
            _bufr.Section_1.Version_Number_Of_Master_Table = 14
            ' Keeps only the last two digits of the year, so the value is 0 to 99 and always fits
            ' a byte before CByte.
            _bufr.Section_1.Year_Of_Century_Edition3_Only = CByte(Now.Year Mod 100)
            _bufr.Section_1.Year_4digits_Edition4_Only = Now.Year
            _bufr.Section_1.Month = CByte(Now.Month)
            _bufr.Section_1.Day = CByte(Now.Day)
            ' The Section 1 time is the local clock at construction, not the time held in the
            ' descriptor tree. ToFullReport's heading uses the tree's day, hour and minute
            ' instead.
            _bufr.Section_1.Hour = CByte(Now.TimeOfDay.Hours)
            _bufr.Section_1.Minute = CByte(Now.Minute)
            ' No optional section is emitted, and Section 3 declares exactly one subset of
            ' observed data.
            _bufr.Section_1.Optional_Section = False
            _bufr.Section_3.Number_Of_Data_Subsets = 1
            _bufr.Section_3.Observed_Data = True
            ' The whole message hangs off this one sequence descriptor. Every property below
            ' starts its indexer chain with (3, 7, 73, 1), so removing or replacing this
            ' descriptor leaves every property path without its root.
            Dim descriptor As CLS_BUFR_CODEC.CLS_Descriptor = CLS_BUFR_CODEC.Create_Descriptor(3, 7, 73)
            _bufr.Descriptors.Add(descriptor)
        End Sub

        ''' <summary>
        ''' Exposes the codec for direct edits or for replacement. Every descriptor property
        ''' resolves its path against whichever codec is current, so a replacement needs the same
        ''' nested sequence tree for those paths to resolve.
        ''' </summary>
        Public Property BUFR As CLS_BUFR_CODEC
            Get
                Return _bufr
            End Get
            Set(value As CLS_BUFR_CODEC)
                ' Replacing the codec also drops the header fields and root descriptor set by the
                ' constructor, unless the new codec carries its own.
                _bufr = value
            End Set
        End Property

        ''' <summary>
        ''' Encoding is left entirely to the codec. These bytes are the raw message that
        ''' ToFullReport places between two line breaks.
        ''' </summary>
        Public Function ToBinary() As Byte()
            Return _bufr.ToBinary()
        End Function

        ''' <summary>
        ''' Builds a framed bulletin. It holds a four-digit index line, a heading line "ISCD01
        ''' &lt;station&gt; DDHHMM", the binary message and a trailing " 0000000000" marker. It then
        ''' prepends a line break and a ten-character length field.
        ''' </summary>
        Public Function ToFullReport(STATION_CODE As String, Optional INDEX As Integer = 1) As Byte()
            ' Bytes accumulate in a list because the length prefix can only be computed once
            ' everything else is in place, and it is then inserted at the front.
            Dim report As New List(Of Byte)
            ' INDEX is zero-padded to four digits, so 1 becomes "0001". Values above 9999 simply
            ' print wider, which shifts every later byte.
            report.AddRange(System.Text.Encoding.ASCII.GetBytes(Format(INDEX, "0000")))
            report.AddRange(System.Text.Encoding.ASCII.GetBytes(vbCrLf))
            ' Day, hour and minute come from Value(1) of their descriptors. They are clamped so
            ' that a zero or negative day prints as "01" and a negative hour or minute as "00".
            ' For example, day 5, hour 9 and minute 0 give "050900". A value of 100 or more prints
            ' three digits and widens the line.
            report.AddRange(System.Text.Encoding.ASCII.GetBytes("ISCD01 " & STATION_CODE & " " & Format(Math.Max(1, Day_307073_307071_301090_301011_004003.Value(1)), "00") & Format(Math.Max(0, Hour_307073_307071_301090_301012_004004.Value(1)), "00") & Format(Math.Max(0, Minute_307073_307071_301090_301012_004005.Value(1)), "00")))
            report.AddRange(System.Text.Encoding.ASCII.GetBytes(vbCrLf))
            ' The message is encoded here, so all descriptor values must be set before this call.
            ' A later change to the codec does not alter the returned array.
            report.AddRange(ToBinary())
            report.AddRange(System.Text.Encoding.ASCII.GetBytes(vbCrLf))
            ' The trailing marker is a space and ten zeros, placed after the last line break, with
            ' no line break after it.
            report.AddRange(System.Text.Encoding.ASCII.GetBytes(" 0000000000"))
            ' This line break is inserted at the front before the length is measured, so its two
            ' bytes count toward the length while the length field itself does not.
            report.InsertRange(0, System.Text.Encoding.ASCII.GetBytes(vbCrLf))
            ' The length is the byte count after the leading line break, written as eight digits
            ' followed by a literal "00". Example: a 4-character station and a 200-byte message
            ' give 2+4+2+7+4+1+6+2+200+2+11 = 241 bytes. The field is then "0000024100", and the
            ' returned array is 251 bytes long.
            report.InsertRange(0, System.Text.Encoding.ASCII.GetBytes(Format(report.Count, "00000000") & "00"))
            Return report.ToArray()
        End Function

#Region "Data Element Descriptors"

        ''' <summary>
        ''' Each call in the chain takes F, X, Y and a fourth argument fixed at 1, and steps one
        ''' level deeper into the nested sequences. The numeric suffix of the property name spells
        ''' the same path: 307073, 307071, 301090, 301004, then 001001.
        ''' </summary>
        Public Property WMO_block_number_307073_307071_301090_301004_001001 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(3, 1, 4, 1)(0, 1, 1, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                ' Assignment replaces the descriptor object held at the end of the path. The
                ' intermediate sequences are reached through the same chained indexers as in the
                ' getter.
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(3, 1, 4, 1)(0, 1, 1, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Same path as the block number, differing only in the last step, (0, 1, 2).
        ''' </summary>
        Public Property WMO_station_number_307073_307071_301090_301004_001002 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(3, 1, 4, 1)(0, 1, 2, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(3, 1, 4, 1)(0, 1, 2, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Also under the 3-01-004 sequence, with last step (0, 1, 15).
        ''' </summary>
        Public Property Station_or_site_name_307073_307071_301090_301004_001015 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(3, 1, 4, 1)(0, 1, 15, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(3, 1, 4, 1)(0, 1, 15, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Under 3-01-004 as well, at (0, 2, 1).
        ''' </summary>
        Public Property Type_of_station_307073_307071_301090_301004_002001 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(3, 1, 4, 1)(0, 2, 1, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(3, 1, 4, 1)(0, 2, 1, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' The fourth level switches from 3-01-004 to 3-01-011. Date elements therefore share the
        ''' first three steps with the station identifiers and branch at the fourth.
        ''' </summary>
        Public Property Year_307073_307071_301090_301011_004001 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(3, 1, 11, 1)(0, 4, 1, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(3, 1, 11, 1)(0, 4, 1, 1) = value
            End Set
        End Property

        ''' <summary>
        ''' Sibling of Year inside 3-01-011, with last step (0, 4, 2).
        ''' </summary>
        Public Property Month_307073_307071_301090_301011_004002 As CLS_BUFR_CODEC.CLS_Descriptor
            Get
                Return _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(3, 1, 11, 1)(0, 4, 2, 1)
            End Get
            Set(value As CLS_BUFR_CODEC.CLS_Descriptor)
                _bufr(3, 7, 73, 1)(3, 7, 71, 1)(3, 1, 90, 1)(3, 1, 11, 1)(0, 4, 2, 1) = value
            End Set
        End Property


#End Region

    End Class
End Module
