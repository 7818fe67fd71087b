' Defines the code tables and element positions used for SYNOP reports in BUFR form, as enums
' nested in a partial class inside a partial module. Each code-table enum maps raw integer codes
' to named meanings and ends with an all-ones missing value sized to its field's bit width.
' Parameters gives every element of the 307080 sequence a rising even position, and several of its
' slots carry codes laid out like the tables above, such as pressure tendency at 34, present and
' past weather at 118 to 124, and evaporation instrument at 174. The enums hold only constants, so
' they share no state and need no call order.
Imports System.ServiceProcess
Imports System.Data.SqlClient
Partial Public Module MDL_BUFR_CODES
    Partial Public Class CLS_SYNOP_BUFR

#Region "Code Tables"
        ''' <summary>
        ''' Holds codes 0 to 19 plus 31, describing cloud cover and weather over a period as the
        ''' member names state.
        ''' </summary>
        Public Enum Flight_Rules
            ''' <summary>
            ''' Codes 0 to 9 form one series and 10 to 19 a second. 15, 16 and 19 repeat the
            ''' drizzle, rain and thunderstorm meanings of 5, 6 and 9 under separate numbers, which
            ''' is why two of them need a _2 suffix.
            ''' </summary>
            Cloud_covering_1_or_2_or_less_of_the_sky_throughout_the_appropriate_period = 0
            ''' <summary>
            ''' Codes 0 to 2 grade cloud amount against half the sky. It stays at or below half
            ''' throughout, exceeds half for part of the period, or exceeds it throughout. In these
            ''' names "1_or_2" stands for the fraction one half, in the same way that "and_or_or"
            ''' elsewhere stands for "and/or".
            ''' </summary>
            Cloud_covering_more_than_1_or_2_of_the_sky_during_part_of_the_appropriate_period_and_covering_1_or_2_or_less_during_part_of_the_period = 1
            Cloud_covering_more_than_1_or_2_of_the_sky_throughout_the_appropriate_period = 2
            ''' <summary>
            ''' Unlike 0 to 2, codes 3 to 9 name only a kind of weather and say nothing about cloud
            ''' amount. Because of this, a single value can never carry both a cloud grade and a
            ''' weather type.
            ''' </summary>
            Sandstorm_duststorm_or_blowing_snow = 3
            Fog_or_ice_fog_or_thick_haze = 4
            Drizzle = 5
            Rain = 6
            Snow_or_rain_and_snow_mixed = 7
            Shower__s__ = 8
            Thunderstorm__s___with_or_without_precipitation = 9
            ''' <summary>
            ''' Code 10 opens the second series by reporting nothing significant. Codes 11 to 19
            ''' then name broad phenomena such as reduced visibility, fog or precipitation, without
            ''' the finer wording of 3 to 9.
            ''' </summary>
            No_significant_weather_observed = 10
            Visibility_REDUCED = 11
            Blowing_phenomena_visibility_reduced = 12
            FOG = 13
            PRECIPITATION = 14
            Drizzle_2 = 15
            Rain_2 = 16
            Snow_or_ice_pellets = 17
            Showers_or_intermittent_precipitation = 18
            Thunderstorm = 19
            ''' <summary>
            ''' 31 has all five bits set (2^5 − 1), the BUFR missing pattern for a 5-bit field.
            ''' Codes 20 to 30 have no member.
            ''' </summary>
            Missing_value = 31
        End Enum

        ''' <summary>
        ''' Holds instrument and crop codes for evaporation and evapotranspiration, as the suffix of
        ''' each name states.
        ''' </summary>
        Enum Radiosonde_type
            ''' <summary>
            ''' Codes 0 to 4 are evaporation instruments and 5 to 9 are crop types. Codes 10 to 14
            ''' have no member, and 15 (2^4 − 1, all four bits set) is missing.
            ''' </summary>
            USA_open_pan_evaporimeter___without_cover______Type_of_data__Evaporation__ = 0
            USA_open_pan_evaporimeter___mesh_covered______Type_of_data__Evaporation__ = 1
            GGI_3000_evaporimeter___sunken______Type_of_data__Evaporation__ = 2
            ''' <summary>
            ''' A VB identifier cannot begin with a digit, so the name starts with an underscore.
            ''' The value 3 alone identifies the 20 m2 tank.
            ''' </summary>
            _20_m2_tank____Type_of_data__Evaporation__ = 3
            Others____Type_of_data__Evaporation__ = 4
            ''' <summary>
            ''' From 5 upward the code names a crop rather than an instrument. The code range alone
            ''' therefore tells whether the paired value is evaporation (0 to 4) or
            ''' evapotranspiration (5 to 9).
            ''' </summary>
            Rice____Type_of_data__Evapotranspiration__ = 5
            Wheat____Type_of_data__Evapotranspiration__ = 6
            Maize____Type_of_data__Evapotranspiration__ = 7
            Sorghum____Type_of_data__Evapotranspiration__ = 8
            Other_crops____Type_of_data__Evapotranspiration__ = 9
            Missing_value = 15
        End Enum

#End Region

        ''' <summary>
        ''' Holds pressure tendency characteristics over 3 hours, as the member names state.
        ''' </summary>
        Enum SIGMET_cruising_level
            ''' <summary>
            ''' With codes 0 to 3 the pressure ends higher than 3 hours ago, with 4 it is unchanged,
            ''' and with 5 to 8 it ends lower. Codes 0 and 5 also allow a pressure equal to 3 hours
            ''' ago. Codes 9 to 14 have no member, and 15 (2^4 − 1) is missing.
            ''' </summary>
            Increasing_then_decreasing_atmospheric_pressure_the_same_or_higher_than_3_hours_ago = 0
            Increasing_then_steady_or_increasing_then_increasing_more_slowly____Atmospheric_pressure_now_higher_than_3_hours_ago__ = 1
            Increasing___steadily_or_unsteadily______Atmospheric_pressure_now_higher_than_3_hours_ago__ = 2
            Decreasing_or_steady_then_increasing_or_increasing_then_increasing_more_rapidly____Atmospheric_pressure_now_higher_than_3_hours_ago__ = 3
            ''' <summary>
            ''' Code 4 is the only one where the pressure ends neither higher nor lower. It
            ''' separates the rising codes 0 to 3 from the falling codes 5 to 8.
            ''' </summary>
            Steady_atmospheric_pressure_the_same_as_3_hours = 4
            ''' <summary>
            ''' Code 5 mirrors 0. With 0 the pressure rises then falls and ends at or above the
            ''' earlier value, while with 5 it falls then rises and ends at or below it.
            ''' </summary>
            Decreasing_then_increasing_atmospheric_pressure_the_same_or_lower_than_3_hours_ago = 5
            Decreasing_then_steady_or_decreasing_then_decreasing_more_slowly____Atmospheric_pressure_now_lower_than_3_hours_ago__ = 6
            Decreasing___steadily_or_unsteadily______Atmospheric_pressure_now_lower_than_3_hours_ago__ = 7
            Steady_or_increasing_then_decreasing_or_decreasing_then_decreasing_more_rapidly____Atmospheric_pressure_now_lower_than_3_hours_ago__ = 8
            Missing_value = 15
        End Enum

        ''' <summary>
        ''' Casting an integer that matches no member to this enum does not fail. The result simply
        ''' has no name, and [Enum].IsDefined returns False for it. Gaps inside the ranges below,
        ''' such as 106 to 109, 113 to 117 and 268 to 269, behave this way.
        ''' </summary>
        Public Enum Past_weather___1__and___2__
            ''' <summary>
            ''' Codes 0 to 99 form the first series and 100 to 199 a second one. For example, 51 is
            ''' continuous slight drizzle, not freezing, and 151 is slight drizzle, not freezing.
            ''' Codes 200 to 293 add further detail, and 508 to 511 are special states.
            ''' </summary>
            Cloud_development_not_observed_or_not_observable____Characteristic_change_of_the_state_of_sky_during_the_past__ = 0
            Clouds_generally_dissolving_or_becoming_less_developed____Characteristic_change_of_the_state_of_sky_during_the_past__ = 1
            State_of_sky_on_the_whole_unchanged____Characteristic_change_of_the_state_of_sky_during_the_past__ = 2
            Clouds_generally_forming_or_developing____Characteristic_change_of_the_state_of_sky_during_the_past__ = 3
            ''' <summary>
            ''' Codes 4 to 9 cover smoke, haze, dust and sand, each seen at or near the station.
            ''' None of them involves precipitation.
            ''' </summary>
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
            ''' Codes 20 to 29 repeat the main weather types (drizzle, rain, snow, freezing
            ''' precipitation, showers, fog, thunderstorm) with the qualifiers given in each name.
            ''' They precede the detailed intensity codes from 50 upward.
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
            ''' Codes 30 to 35 come in two triples, slight or moderate and then severe. Each triple
            ''' is ordered as decreased, no change, then begun or increased. For example, 34 is a
            ''' severe storm with no appreciable change.
            ''' </summary>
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
            ''' <summary>
            ''' Codes 42 to 47 alternate between sky visible (even) and sky invisible (odd). Each
            ''' pair steps through the trend thinner, unchanged, thicker, so 45 is sky invisible
            ''' with no appreciable change.
            ''' </summary>
            Fog_or_ice_fog_sky_visible____has_become_thinner_during_the_preceding_hour__ = 42
            Fog_or_ice_fog_sky_invisible____has_become_thinner_during_the_preceding_hour__ = 43
            Fog_or_ice_fog_sky_visible____no_appreciable_change_during_the_preceding_hour__ = 44
            Fog_or_ice_fog_sky_invisible____no_appreciable_change_during_the_preceding_hour__ = 45
            Fog_or_ice_fog_sky_visible____has_begun_or_has_become_thicker_during_the_preceding_hour__ = 46
            Fog_or_ice_fog_sky_invisible____has_begun_or_has_become_thicker_during_the_preceding_hour__ = 47
            Fog_depositing_rime_sky_visible = 48
            Fog_depositing_rime_sky_invisible = 49
            Drizzle_not_freezing_intermittent____slight_at_time_of_observation__ = 50
            ''' <summary>
            ''' Codes 50 to 55 pair each intensity as intermittent (even) then continuous (odd): 50
            ''' and 51 are slight, 52 and 53 moderate, 54 and 55 heavy. Codes 60 to 65 for rain and
            ''' 70 to 75 for snowflakes follow the same pattern, so 63 is continuous moderate rain.
            ''' </summary>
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
            ''' Codes 80 to 90 are showers, ordered by kind: rain, rain and snow, snow, snow pellets
            ''' or small hail, then hail. Within each kind the lighter intensity comes first.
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
            ''' Codes 91 to 94 report precipitation now after a thunderstorm in the preceding hour.
            ''' Codes 95 to 99 report a thunderstorm at the time of observation, graded by
            ''' intensity, hail and dust.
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
            ''' Code 100 starts the second series, which skips the blocks 106 to 109 and 113 to 117.
            ''' Codes 101 to 103 give the sky-change meanings of 1 to 3, worded for the past hour.
            ''' </summary>
            No_significant_weather_observed = 100
            Clouds_generally_dissolving_or_becoming_less_developed_during_the_past_hour = 101
            State_of_sky_on_the_whole_unchanged_during_the_past_hour = 102
            Clouds_generally_forming_or_developing_during_the_past_hour = 103
            Haze_or_smoke_or_dust_in_suspension_in_the_air_visibility_equal_to_or_greater_than_1km = 104
            Haze_or_smoke_or_dust_In_suspension_in_the_air_visibility_less_than_1_km = 105
            ''' <summary>
            ''' From here on, many labels repeat earlier ones and carry _2 or a higher suffix,
            ''' because VB member names must be unique. The value, not the name, identifies the
            ''' code.
            ''' </summary>
            Mist_2 = 110
            ''' <summary>
            ''' Codes 110 to 112 are single phenomena. Code 118 follows after a gap, and from 120
            ''' onward the codes are arranged in blocks of ten.
            ''' </summary>
            Diamond_dust = 111
            ''' <summary>
            ''' This element's description matches the codes listed in Radiosonde_type.
            ''' </summary>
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
            ''' From here each block of ten starts with a heading code ending in 0: 130 fog, 140
            ''' precipitation, 150 drizzle, 160 rain, 170 snow, 180 showers, 190 thunderstorm. The
            ''' codes after each heading refine it, so the tens digit gives the broad kind.
            ''' </summary>
            FOG_2 = 130
            Fog_or_ice_fog_In_patches_2 = 131
            Fog_or_ice_fog_has_become_thinner_during_the_past_hour = 132
            Fog_or_ice_fog_no_appreciable_change_during_the_past_hour = 133
            Fog_or_ice_fog_has_begun_or_become_thicker_during_the_past_hour = 134
            Fog_depositing_rime = 135
            PRECIPITATION_2 = 140
            ''' <summary>
            ''' Codes 141 to 148 pair slight or moderate (odd) with heavy (even) for four kinds of
            ''' precipitation: unspecified, liquid, solid and freezing. For example, 146 is heavy
            ''' solid precipitation.
            ''' </summary>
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
            ''' Codes 151 to 153 grade non-freezing drizzle and 154 to 156 freezing drizzle as
            ''' slight, moderate and heavy. Codes 161 to 166 repeat this layout for rain, so 165 is
            ''' moderate freezing rain.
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
            ''' <summary>
            ''' Codes 188, 197 and 198 have no member. Code 189 stands alone for hail, and 199 for
            ''' tornado, after the thunderstorm codes.
            ''' </summary>
            Hail = 189
            THUNDERSTORM = 190
            Thunderstorm_slight_or_moderate_with_no_precipitation = 191
            Thunderstorm_slight_or_moderate_with_rain_showers_and_or_or_snow_showers = 192
            Thunderstorm_slight_or_moderate_with_hail = 193
            Thunderstorm_heavy_with_no_precipitation = 194
            Thunderstorm_heavy_With_rain_showers_and_or_or_snow_showers = 195
            Thunderstorm_heavy_with_hail = 196
            Tornado = 199
            ''' <summary>
            ''' Codes 200 to 203 have no member, so this range starts at 204. Its codes describe
            ''' specific phenomena rather than repeating the earlier series.
            ''' </summary>
            Volcanic_ash_suspended_In_the_air_aloft = 204
            ''' <summary>
            ''' Each Not_used member holds a value inside the range that has a name but no weather
            ''' meaning. Unlike a gap, it is a defined member, so [Enum].IsDefined returns True for
            ''' it.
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
            ''' <summary>
            ''' Codes 214 to 216 have no member. Code 217 reports thunder without precipitation.
            ''' </summary>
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
            ''' <summary>
            ''' Codes 231 to 238 have no member. After 230, the next named code is 239.
            ''' </summary>
            Duststorm_or_sandstorm_with_temperature_below_00C = 230
            Blowing_snow_impossible_to_determine_whether_snow_is_falling_or_not = 239
            Not_used_5 = 240
            Fog_on_sea = 241
            Fog_in_valleys = 242
            Arctic_or_Antarctic_sea_smoke = 243
            Steam_fog___sea_lake_or_river__ = 244
            Steam_log___land__ = 245
            Fog_over_ice_or_snow_cover = 246
            ''' <summary>
            ''' Codes 247 to 249 grade dense fog by shrinking visibility, so a higher code means
            ''' poorer visibility.
            ''' </summary>
            Dense_fog_visibility_60_90_m = 247
            Dense_fog_visibility_30_60_m = 248
            Dense_fog_visibility_less_than_30_m = 249
            ''' <summary>
            ''' Codes 250 to 257 rank drizzle by rate of fall in eight rising bands, and the last
            ''' band is open-ended. Codes 260 to 267 do the same for rain and 270 to 277 for snow.
            ''' The last digit is therefore the band index, so 263 is the fourth rain band.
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
            ''' Code 258 is reserved, and 259 stands alone for drizzle and snow before the rain
            ''' bands begin.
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
            ''' <summary>
            ''' Codes 278 and 279 are special snow cases. Codes 280 to 283 then name simple
            ''' precipitation types.
            ''' </summary>
            Snow_or_Ice_crystal_precipitation_from_a_clear_sky = 278
            Wet_snow_freezing_on_contact = 279
            Precipitation_of_rain = 280
            Precipitation_of_rain_freezing = 281
            Precipitation_of_rain_and_snow_mixed = 282
            Precipitation_of_snow = 283
            ''' <summary>
            ''' Codes 284 to 287 and 288 to 291 are two groups of four, for snow pellets or small
            ''' hail and for hail. Each group follows the order alone, with rain, with rain and snow
            ''' mixed, with snow, so 290 is hail with rain and snow mixed.
            ''' </summary>
            Precipitation_of_snow_pellets_or_small_hall = 284
            Precipitation_of_snow_pellets_or_small_hail_with_rain = 285
            Precipitation_of_snow_pellets_or_small_hail_with_rain_and_snow_mixed = 286
            Precipitation_of_snow_pellets_or_small_hail_with_snow = 287
            Precipitation_of_hail = 288
            Precipitation_of_hail_with_rain = 289
            Precipitation_of_hall_with_rain_and_snow_mixed = 290
            Precipitation_of_hail_with_snow = 291
            ''' <summary>
            ''' Codes 292 and 293 qualify showers or thunderstorms by where they are seen. Codes 294
            ''' to 507 have no member.
            ''' </summary>
            Shower__s___or_thunderstorm_over_sea = 292
            Shower__s___or_thunderstorm_over_mountains = 293
            ''' <summary>
            ''' Codes 508 and 509 both omit present and past weather. 508 means nothing to report
            ''' and 509 means no observation. 510 marks data that was expected but is missing.
            ''' </summary>
            No_significant_phenomenon_to_report_present_and_past_weather_omitted = 508
            No_observation_data_not_available_present_and_past_weather_omitted = 509
            Present_and_past_weather_missing_but_expected = 510
            ''' <summary>
            ''' 511 has all nine bits set (2^9 − 1), the BUFR missing pattern for a 9-bit field. The
            ''' largest regular code, 293, also fits in nine bits.
            ''' </summary>
            Missing_value = 511
        End Enum

        ''' <summary>
        ''' Holds the positions of report elements, rising in declaration order. Each name ends with
        ''' the chain of six-digit BUFR descriptors, from the outer sequence 307080 down to the
        ''' element itself.
        ''' </summary>
        Public Enum Parameters
            ''' <summary>
            ''' Positions run from 2 to 196 in steps of 2, which gives 98 slots with no gaps. Each
            ''' value is written out, so a new member needs its own number. VB accepts two members
            ''' with the same value without complaint, and both names would then resolve to one
            ''' position.
            ''' </summary>
            WMO_block_number_307080_301090_301004_001001 = 2
            ''' <summary>
            ''' Each position is twice the member's place in declaration order. WMO_block_number is
            ''' first at 2, and Wind_direction at 158 is the 79th member. Reading a name's suffix
            ''' from left to right gives the path through the descriptor tree, so block and station
            ''' number sit under 307080, then 301090, then 301004.
            ''' </summary>
            WMO_station_number_307080_301090_301004_001002 = 4
            Station_or_site_name_307080_301090_301004_001015 = 6
            Type_of_station_307080_301090_301004_002001 = 8
            ''' <summary>
            ''' Year to Minute take five consecutive slots from two sub-sequences, 301011 for the
            ''' date (10 to 14) and 301012 for the time (16 to 18). The date therefore always comes
            ''' before the time.
            ''' </summary>
            Year_307080_301090_301011_004001 = 10
            Month_307080_301090_301011_004002 = 12
            Day_307080_301090_301011_004003 = 14
            Hour_307080_301090_301012_004004 = 16
            Minute_307080_301090_301012_004005 = 18
            ''' <summary>
            ''' Latitude and longitude come from 301021, and the two station heights at 24 and 26
            ''' sit directly under 301090, with no further sub-sequence.
            ''' </summary>
            Latitude___high_accuracy___307080_301090_301021_005001 = 20
            Longitude___high_accuracy___307080_301090_301021_006001 = 22
            Height_of_station_ground_above_mean_sea_level_307080_301090_007030 = 24
            Height_of_barometer_above_mean_sea_level_307080_301090_007031 = 26
            ''' <summary>
            ''' Slots 28 to 34 are nested one level deeper, under 302031 and then 302001. Slots 36
            ''' to 40 sit directly under 302031. The pressure tendency at 34 (010063) takes the 0 to
            ''' 8 codes with 15 as missing, the same values held in SIGMET_cruising_level.
            ''' </summary>
            Pressure___at_station_level___307080_302031_302001_010004 = 28
            Pressure_reduced_to_mean_sea_level_307080_302031_302001_010051 = 30
            _3_hour_pressure_change_307080_302031_302001_010061 = 32
            Characteristic_of_pressure_tendency_307080_302031_302001_010063 = 34
            _24_hour_pressure_change_307080_302031_010062 = 36
            Pressure___standard_level___307080_302031_007004 = 38
            Geopotential_height_of_the_standard_level_307080_302031_010009 = 40
            ''' <summary>
            ''' The sensor height at 42 comes before temperature, dew point and humidity at 44 to
            ''' 48, so that height applies to them. Slots 50 and 54 do the same for visibility and
            ''' for the 24-hour precipitation.
            ''' </summary>
            Height_of_sensor_above_local_ground___for_temperature_and_humidity_measurement___307080_302035_302032_007032 = 42
            ''' <summary>
            ''' In BUFR a scale of 2 stores the value times 100, so 288.15 K becomes 28815.
            ''' </summary>
            Temperature_or_dry_bulb_temperature___scale_2___307080_302035_302032_012101 = 44
            ''' <summary>
            ''' Dew point uses the same scale of 2 as the temperature at 44, so both are stored in
            ''' hundredths of a kelvin.
            ''' </summary>
            Dew_point_temperature___scale_2___307080_302035_302032_012103 = 46
            Relative_humidity_307080_302035_302032_013003 = 48
            Height_of_sensor_above_local_ground___for_visibility_measurement___307080_302035_302033_007032 = 50
            Horizontal_visibility_307080_302035_302033_020001 = 52
            Height_of_sensor_above_local_ground___for_precipitation_measurement___307080_302035_302034_007032 = 54
            Total_precipitation_past_24_hours_307080_302035_302034_013023 = 56
            ''' <summary>
            ''' As the name states, this slot carries a missing sensor height. That stops the height
            ''' given earlier from applying to the elements after it.
            ''' </summary>
            Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307080_302035_007032 = 58
            ''' <summary>
            ''' Slots 60 to 72 form the 302004 cloud group: total cover, the significance of the
            ''' layer, its amount and base height. After these come three cloud-type slots for
            ''' descriptor 020012.
            ''' </summary>
            Cloud_cover___total_in_percent___307080_302035_302004_020010 = 60
            Vertical_significance_307080_302035_302004_008002 = 62
            Cloud_amount_307080_302035_302004_020011 = 64
            Height_of_base_of_cloud_307080_302035_302004_020013 = 66
            ''' <summary>
            ''' The suffixes i, ii and iii and the trailing underscores keep names unique where one
            ''' descriptor appears more than once. The suffix plays no part in the value.
            ''' </summary>
            Cloud_type_307080_302035_302004_020012i = 68
            Cloud_type_307080_302035_302004_020012ii = 70
            Cloud_type_307080_302035_302004_020012iii = 72
            ''' <summary>
            ''' Members 76 to 82 have only one slot each. The table therefore positions a single
            ''' occurrence of the cloud-layer group that follows this replication factor.
            ''' </summary>
            Delayed_descriptor_replication_factor_307080_302035_031001 = 74
            ''' <summary>
            ''' The trailing underscore keeps these names apart from the 302004 members with the
            ''' same element names. The descriptor chain, 302005 here, shows which group each
            ''' belongs to.
            ''' </summary>
            Vertical_significance_307080_302035_302005_008002_ = 76
            Cloud_amount_307080_302035_302005_020011_ = 78
            Cloud_type_307080_302035_302005_020012_ = 80
            Height_of_base_of_cloud_307080_302035_302005_020013_ = 82
            ''' <summary>
            ''' Members 86 to 94 likewise have one slot each, so only one occurrence of the group
            ''' after this factor has a position here.
            ''' </summary>
            Delayed_descriptor_replication_factor_307080_302036_031001 = 84
            ''' <summary>
            ''' Slot 92 holds cloud top height (020014) rather than base height. This sets the
            ''' 302036 group apart from the base-height groups before it.
            ''' </summary>
            Vertical_significance_307080_302036_008002_ = 86
            Cloud_amount_307080_302036_020011_ = 88
            Cloud_type_307080_302036_020012_ = 90
            Height_of_top_of_cloud_307080_302036_020014_ = 92
            Cloud_top_description_307080_302036_020017_ = 94
            ''' <summary>
            ''' Slots 96 and 98 give cloud drift direction under 302047. Slot 100 is a vertical
            ''' significance that sits directly under 307080 and is not part of any sub-sequence.
            ''' </summary>
            Vertical_significance_307080_302047_008002_ = 96
            True_direction_from_which_clouds_are_moving_307080_302047_020054_ = 98
            Vertical_significance_307080_008002 = 100
            ''' <summary>
            ''' Slots 102 to 106 give a bearing and an elevation angle for a cloud type under
            ''' 302048. The names of 108 and 110 state that those two values are then set missing,
            ''' so the earlier direction does not carry over to later elements.
            ''' </summary>
            Bearing_or_azimuth_307080_302048_005021i = 102
            Elevation_angle_307080_302048_007021i = 104
            Cloud_type_307080_302048_020012 = 106
            Bearing_or_azimuth______missing_to_cancel_the_previous_value___307080_302048_005021ii = 108
            Elevation_angle______missing_to_cancel_the_previous_value___307080_302048_007021ii = 110
            ''' <summary>
            ''' Slots 112 to 116 come from 302037, which reports ground state, snow depth and the
            ''' ground minimum temperature over 12 hours. That temperature uses the same scale of 2
            ''' as the temperature at 44.
            ''' </summary>
            State_of_ground___with_or_without_snow___307080_302037_020062 = 112
            Total_snow_depth_307080_302037_013013 = 114
            Ground_minimum_temperature___scale_2___past_12_hours_307080_302037_012113 = 116
            ''' <summary>
            ''' Present weather (020003) has a 9-bit field, which matches the 0 to 511 layout of
            ''' Past_weather___1__and___2__. Past weather 1 and 2 at 122 and 124 (020004, 020005)
            ''' instead match the 5-bit layout of Flight_Rules, that is 0 to 19 with 31 as missing.
            ''' </summary>
            Present_weather_307080_302043_302038_020003 = 118
            ''' <summary>
            ''' This time period sits between present weather and the two past-weather slots inside
            ''' 302038. It is one of several 004024 slots, each told apart by its descriptor chain
            ''' or its suffix.
            ''' </summary>
            Time_period_in_hours_307080_302043_302038_004024 = 120
            Past_weather___1___307080_302043_302038_020004 = 122
            Past_weather___2___307080_302043_302038_020005 = 124
            ''' <summary>
            ''' Slots 126 and 128 give sunshine over a period (302039), and 130 to 134 give
            ''' precipitation with its own sensor height and period (302040).
            ''' </summary>
            Time_period_in_hours_307080_302043_302039_004024_ = 126
            Total_sunshine_307080_302043_302039_014031_ = 128
            Height_of_sensor_above_local_ground___for_precipitation_measurement___307080_302043_302040_007032 = 130
            Time_period_in_hours_307080_302043_302040_004024_ = 132
            Total_precipitation__or__total_water_equivalent_of_snow_307080_302043_302040_013011_ = 134
            Height_of_sensor_above_local_ground___for_temperature_measurement___307080_302043_302041_007032 = 136
            ''' <summary>
            ''' Within 302041, two time slots come before the maximum temperature at 142 and two
            ''' before the minimum at 148. The suffixes i to iiii keep the four 004024 names unique.
            ''' </summary>
            Time_period_or_displacement_307080_302043_302041_004024i = 138
            Time_period_or_displacement___see_Notes_1_and_2___307080_302043_302041_004024ii = 140
            Maximum_temperature___scale_2___at_height_and_over_period_specified_307080_302043_302041_012111 = 142
            Time_period_or_displacement_307080_302043_302041_004024iii = 144
            Time_period_or_displacement___see_Note_2___307080_302043_302041_004024iiii = 146
            Minimum_temperature___scale_2___at_height_and_over_period_specified_307080_302043_302041_012112 = 148
            ''' <summary>
            ''' Slots 150 to 168 form the wind group 302042: sensor height and instrument type, then
            ''' averaging significance and period, then mean direction and speed. Slot 162 resets
            ''' the time significance to missing before the gust values at 164 to 168, so the
            ''' averaging setting does not apply to the gust.
            ''' </summary>
            Height_of_sensor_above_local_ground___for_wind_measurement___307080_302043_302042_007032 = 150
            Type_of_instrumentation_for_wind_measurement_307080_302043_302042_002002 = 152
            Time_significance______2___time_averaged_____307080_302043_302042_008021i = 154
            Time_period_______10_minutes_or_number_of_minutes_after_a_significant_change_ofwind___307080_302043_302042_004025i = 156
            Wind_direction_307080_302043_302042_011001 = 158
            Wind_speed_307080_302043_302042_011002 = 160
            Time_significance______missing_value___307080_302043_302042_008021ii = 162
            Time_period_in_minutes_307080_302043_302042_004025ii_ = 164
            Maximum_wind_gust_direction_307080_302043_302042_011043_ = 166
            Maximum_wind_gust_speed_307080_302043_302042_011041_ = 168
            ''' <summary>
            ''' This missing height closes 302043, so the wind sensor height at 150 does not apply
            ''' to the evaporation and radiation slots after it.
            ''' </summary>
            Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307080_302043_007032 = 170
            ''' <summary>
            ''' Slots 172 to 176 form 302044. The instrument or crop code at 174 (002004) takes
            ''' values 0 to 9 with 15 as missing, the same values held in Radiosonde_type.
            ''' </summary>
            Time_period_in_hours_307080_302044_004024 = 172
            Type_of_instrument_for_evaporation_or_crop_type_for_evapotranspiration_307080_302044_002004 = 174
            Evaporation__or_evapotranspiration_307080_302044_013033 = 176
            ''' <summary>
            ''' The single period at 178 covers all six radiation amounts at 180 to 190 under
            ''' 302045. Long-wave, short-wave and net radiation come first, followed by the three
            ''' high-accuracy solar terms.
            ''' </summary>
            Time_period_in_hours_307080_302045_004024_ = 178
            Long_wave_radiation_integrated_over_period_specified_307080_302045_014002_ = 180
            Short_wave_radiation_integrated_over_period_specified_307080_302045_014004_ = 182
            Net_radiation_integrated_over_period_specified_307080_302045_014016_ = 184
            Global_solar_radiation___high_accuracy___integrated_over_period_specified_307080_302045_014028_ = 186
            Diffuse_solar_radiation___high_accuracy___integrated_over_period_specified_307080_302045_014029_ = 188
            Direct_solar_radiation___high_accuracy___integrated_over_period_specified_307080_302045_014030_ = 190
            ''' <summary>
            ''' Slots 192 to 196 form 302046, where two time values frame the temperature change.
            ''' Slot 196 is the last position, that of the 98th member.
            ''' </summary>
            Time_period_or_displacement_307080_302046_004024i = 192
            Time_period_or_displacement___see_Note_3___307080_302046_004024ii = 194
            Temperature_change_over_period_specified_307080_302046_012049 = 196
        End Enum

    End Class
End Module
