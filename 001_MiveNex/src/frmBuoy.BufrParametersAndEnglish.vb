' Registers the buoy form's BUFR parameters, keeps a correction suffix on the report text in step
' with the correction combo box, and loads English captions onto the form's controls. Option
' Compare Text makes Visual Basic string functions such as Replace compare without regard to case,
' while String.Contains still matches case-sensitively. _assign_bufr_parameters works only on the
' CLS_BUOY_BUFR object its caller passes in and reads nothing from the form. The combo box handler
' reads chkCOR and rewrites txtReport.Text in place. setToEnglish only writes control captions
' taken from the RsrcFrmBuoyEng resources, so the three parts can be called in any order.
Option Compare Text

Partial Public Class frmBuoy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calls SetParameter once per buoy parameter, in a fixed order that follows the descriptor
    ''' chains in the member names. Every call passes Nothing as the second argument and 1 and True
    ''' as the third and fourth, so only the parameter member differs from call to call. Adding a
    ''' parameter means adding another such call inside the With block, placed where its descriptor
    ''' chain belongs.
    ''' </summary>
    Private Sub _assign_bufr_parameters(bufr As MDL_BUFR_CODES.CLS_BUOY_BUFR)
        ' The With block evaluates bufr once, so every leading-dot call below goes to that same
        ' instance.
        With bufr
            ' Each member name ends in a chain of six-digit BUFR descriptors: 3-prefixed ones are
            ' sequences and the last one is the element. For example, 308008 → 301093 → 301036 →
            ' 301003 → 001011 ends in the call-sign element.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Ships_call_sign_308008_301093_301036_301003_001011, Nothing,
                1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Direction_of_motion_of_moving_observing_platform_308008_301093_301036_301003_001012, Nothing, 1,
                True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Speed_of_motion_of_moving_observing_platform_308008_301093_301036_301003_001013, Nothing, 1, True)
            .SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Type_of_station_308008_301093_301036_002001, Nothing,
                          1, True)
            ' Year, month, day, hour and minute are registered as five separate entries and are
            ' not combined into a single date value here.
            .SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Year_308008_301093_301036_301011_004001, Nothing, 1,
                          True)
            .SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Month_308008_301093_301036_301011_004002, Nothing, 1,
                          True)
            .SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Day_308008_301093_301036_301011_004003, Nothing, 1,
                          True)
            .SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Hour_308008_301093_301036_301012_004004, Nothing, 1,
                          True)
            .SetParameter(MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Minute_308008_301093_301036_301012_004005, Nothing, 1,
                          True)
            ' The coarse-accuracy elements 005002 and 006002 are the only latitude and longitude
            ' entries in this list.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Latitude___coarse_accuracy___308008_301093_301036_301023_005002, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Longitude___coarse_accuracy___308008_301093_301036_301023_006002, Nothing, 1, True)
            ' Station and barometer heights hang directly off 301093, one nesting level shallower
            ' than the identity and time entries above them.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Height_of_station_platform_above_mean_sea_level_308008_301093_007030, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Height_of_barometer_above_mean_sea_level_308008_301093_007031, Nothing, 1, True)
            ' From here the chains pass through 302062, starting with the pressure entries of
            ' 302001.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Pressure___at_station_level___308008_302062_302001_010004, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Pressure_reduced_to_mean_sea_level_308008_302062_302001_010051, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    _3_hour_pressure_change_308008_302062_302001_010061, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Characteristic_of_pressure_tendency_308008_302062_302001_010063, Nothing, 1, True)
            ' Sensor heights come before the temperature and humidity values they qualify,
            ' matching the descriptor order inside 302052.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Height_of_sensor_above_marine_deck_platform___for_temperature_and_humidity_measurement___308008_302062_302052_007032,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Height_of_sensor_above_water_surface___for_temperature_and_humidity_measurement___308008_302062_302052_007033,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Temperature_or_dry_bulb_temperature___scale2___308008_302062_302052_012101, Nothing, 1, True)
            ' The wet-bulb method entry sits between the dry-bulb and wet-bulb temperature
            ' entries, following the order in the member chains.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Method_of_wet_bulb_temperature_measurement_308008_302062_302052_002039, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Wet_bulb_temperature___scale_2___308008_302062_302052_012102, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Dew_point_temperature___scale_2___308008_302062_302052_012103, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Relative_humidity_308008_302062_302052_013003, Nothing, 1, True)
            ' The visibility block (302053) repeats the deck-height and water-height pattern used
            ' for temperature, with its own distinct members.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Height_of_sensor_above_marine_deck_platform___for_visibility_measurement___308008_302062_302053_007032,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Height_of_sensor_above_water_surface___for_visibility_measurement___308008_302062_302053_007033,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Horizontal_visibility_308008_302062_302053_020001, Nothing, 1,
                True)
            ' Its name marks this as the entry whose missing value cancels the earlier sensor
            ' height. Here it gets the same Nothing as every other entry.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Height_of_sensor_above_water_surface___set_to_missing_to_cancel_the_previous_308008_302062_007033,
                Nothing, 1, True)
            ' Several 031000 replication factors appear in this list. They are told apart by
            ' trailing i, ii, iii and so on, or by trailing underscores, so each one is a separate
            ' member and is set exactly once.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Short_delayed_descriptor_replication_factor_308008_302062_031000i, Nothing, 1, True)
            ' The precipitation height and the 24-hour total follow the replication factor just
            ' above them in the same 302062 chain.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Height_of_sensor_above_local_ground___for_precipitation_measurement___308008_302062_302034_007032_,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Total_precipitation_past_24_hours_308008_302062_302034_013023_, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Height_of_sensor_above_marine_deck_platform___set_to_missing_to_cancel_the_previous_value___308008_302062_007032,
                Nothing, 1, True)
            ' The underscore runs and letters such as N, h, Nh, CL, CM and CH are part of the
            ' member names and must be matched exactly.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Cloud_cover___total______________________________________________N_308008_302062_020010, Nothing, 1,
                True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Vertical_significance_308008_302062_008002i, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Height_of_base_of_cloud_____________________________________h_308008_302062_020013, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Short_delayed_descriptor_replication_factor_308008_302062_031000ii, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Cloud_amount___of_low_or_middle_clouds_____________Nh_308008_302062_020011_, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Cloud_type___low_clouds______________________________________CL_308008_302062_020012i_, Nothing, 1, True
                )
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Cloud_type___middle_clouds_________________________________CM_308008_302062_020012ii_, Nothing, 1,
                True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Cloud_type___high_clouds_____________________________________CH_308008_302062_020012iii_, Nothing, 1,
                True)
            ' 031001 is the delayed replication factor, not the short delayed one. It is
            ' registered just before the 302005 cloud-layer entries.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Delayed_descriptor_replication_factor_308008_302062_031001, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Vertical_significance_308008_302062_302005_008002_, Nothing, 1,
                True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Cloud_amount_308008_302062_302005_020011_, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Cloud_type_308008_302062_302005_020012_, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_base_of_cloud_308008_302062_302005_020013_, Nothing,
                1, True)
            ' Like the earlier cancel entries, this vertical-significance member is named for
            ' clearing the previous value, and it is set no differently from the rest.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Vertical_significance___set_to_missing_to_cancel_the_previous_value___308008_302062_008002ii,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Short_delayed_descriptor_replication_factor_308008_302062_031000iii,
                Nothing, 1, True)
            ' The ice entries 020031 through 020038 all come from sequence 302055 and follow their
            ' own short replication factor.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Ice_deposit___thickness___308008_302062_302055_020031_,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Rate_of_ice_accretion_308008_302062_302055_020032_, Nothing, 1,
                True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Cause_of_ice_accretion_308008_302062_302055_020033_, Nothing,
                1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Sea_ice_concentration_308008_302062_302055_020034_, Nothing, 1,
                True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Amount_and_type_of_ice_308008_302062_302055_020035_, Nothing, 1,
                True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Ice_situation_308008_302062_302055_020036_, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Ice_development_308008_302062_302055_020037_, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Bearing_of_ice_edge_308008_302062_302055_020038_, Nothing, 1,
                True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Short_delayed_descriptor_replication_factor_308008_302062_031000iiii, Nothing, 1, True)
            ' Depth below the water surface is set twice, as 007063i_ and 007063ii_: once before
            ' the sea temperature and once afterwards as the cancelling entry.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Method_of_sea_or_water_temperature_measurement_308008_302062_302056_002038_, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Depth_below_sea_or_water_surface___for_sea_surface_temperature_measurement___308008_302062_302056_007063i_,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Sea_or_water_temperature_308008_302062_302056_022043_, Nothing,
                1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Depth_below_sea_or_water_surface___set_to_missing_to_cancel_the_previous_value___308008_302062_302056_007063ii_,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Short_delayed_descriptor_replication_factor_308008_302062_031000iiiii, Nothing, 1, True)
            ' The plain wave entries from 302021 come first, then another replication factor, then
            ' the wind-wave and swell entries from 302022 and 302023 under 302024.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Direction_of_waves_308008_302062_302021_022001_, Nothing, 1,
                True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Period_of_waves_308008_302062_302021_022011_, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_waves_308008_302062_302021_022021_, Nothing, 1, True
                )
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Short_delayed_descriptor_replication_factor_308008_302062_031000iiiiii, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Direction_of_wind_waves_308008_302062_302024_302022_022002_,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Period_of_wind_waves_308008_302062_302024_302022_022012_,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_wind_waves_308008_302062_302024_302022_022022_,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Direction_of_swell_waves_308008_302062_302024_302023_022003_,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Period_of_swell_waves_308008_302062_302024_302023_022013_,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Height_of_swell_waves_308008_302062_302024_302023_022023_,
                Nothing, 1, True)
            ' From here the chains move to 302063, starting with present weather, its time period
            ' and two past-weather entries.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Present_weather_308008_302063_302038_020003, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_period_in_hours_308008_302063_302038_004024, Nothing, 1,
                True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Past_weather___1___308008_302063_302038_020004, Nothing, 1,
                True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Past_weather___2___308008_302063_302038_020005, Nothing, 1,
                True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Short_delayed_descriptor_replication_factor_308008_302063_031000i, Nothing, 1, True)
            ' The second precipitation block under 302040 has its own time period entry, separate
            ' from the 24-hour total set earlier under 302034.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Height_of_sensor_above_local_ground___for_precipitation_measurement___308008_302063_302040_007032_,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_period_in_hours_308008_302063_302040_004024_, Nothing, 1,
                True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Total_precipitation__or__total_water_equivalent_of_snow_308008_302063_302040_013011_, Nothing, 1,
                True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Short_delayed_descriptor_replication_factor_308008_302063_031000ii, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Height_of_sensor_above_marine_deck_platform___for_temperature_measurement___308008_302063_302058_007032_,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Height_of_sensor_above_water_surface___for_temperature_measurement___308008_302063_302058_007033_,
                Nothing, 1, True)
            ' Each extreme temperature is preceded by two time-period entries: i and ii for the
            ' maximum, iii and iiii for the minimum.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_period_or_displacement_308008_302063_302058_004024i_,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Time_period_or_displacement___see_Notes_1_and_2___308008_302063_302058_004024ii_, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Maximum_temperature___scale_2___at_height_and_over_period_specified_308008_302063_302058_012111_,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_period_or_displacement_308008_302063_302058_004024iii_,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_period_or_displacement___see_Note_2___308008_302063_302058_004024iiii_,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Minimum_temperature___scale_2___at_height_and_over_period_specified_308008_302063_302058_012112_,
                Nothing, 1, True)
            ' The wind block from 302064 starts with the sensor heights and instrument type, then
            ' time significance and the averaging period, before direction and speed.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Height_of_sensor_above_marine_deck_platform___for_wind_measurement___308008_302063_302064_007032,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Height_of_sensor_above_water_surface___for_wind_measurement___308008_302063_302064_007033, Nothing,
                1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Type_of_instrumentation_for_wind_measurement___iw_308008_302063_302064_002002, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Time_significance______2___time_averaged_____308008_302063_302064_008021i, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Time_period_______10_minutes_or_number_of_minutes_after_a_significant_change_of_wind___308008_302063_302064_004025i,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Wind_direction______________________________________________________dd_308008_302063_302064_011001,
                Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Wind_speed__________________________________________________________ff_308008_302063_302064_011002,
                Nothing, 1, True)
            ' The second time-significance entry (ii) is named as the missing value that ends the
            ' averaging context set by the first one.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Time_significance______missing_value___308008_302063_302064_008021ii, Nothing, 1, True)
            ' This delayed replication factor inside 302064 comes right before the gust period,
            ' direction and speed entries.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Delayed_descriptor_replication_factor_308008_302063_302064_031001, Nothing, 1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Time_period_in_minutes_308008_302063_302064_004025ii_, Nothing,
                1, True)
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.Maximum_wind_gust_direction_308008_302063_302064_011043_,
                Nothing, 1, True)
            ' The maximum gust speed is the last registration; nothing after it touches bufr.
            .SetParameter(
                MDL_BUFR_CODES.CLS_BUOY_BUFR.Parameters.
                    Maximum_wind_gust_speed___________________________________910fmfm_911fxfx_308008_302063_302064_011041_,
                Nothing, 1, True)

        End With
    End Sub

    ''' <summary>
    ''' Keeps a correction suffix, " CCA", " CCB" or " CCC", at the end of the report's second line
    ''' in step with the combo selection. This handler also runs again when its own else branch
    ''' changes SelectedIndex.
    ''' </summary>
    Private Sub comboCOR_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles comboCOR.SelectedIndexChanged

        ' txtCOR holds the suffix to append. It may hold Nothing, which the & operator later
        ' treats as an empty string.
        Dim txtCOR As String
        ' txtbox holds the report split into lines. Indices 0 to 3 are read, so the report must
        ' have at least four lines.
        Dim txtbox() As String

        ' The suffix is added only while chkCOR is ticked. Unticking it leads to the removal path
        ' below.
        If chkCOR.Checked = True Then
            ' With an empty report, nothing happens and the combo change has no effect on the
            ' text.
            If txtReport.Text <> "" Then
                ' Choose counts from 1: index 1 gives " CCA", 2 gives " CCB" and 3 gives " CCC".
                ' Index 0 or -1 gives Nothing, so choosing the first item clears the suffix. IIf
                ' always takes the Choose branch here, because chkCOR.Checked was already tested
                ' as True.
                txtCOR = IIf(chkCOR.Checked, Choose(comboCOR.SelectedIndex, " CCA", " CCB", " CCC"), "")
                ' A report with fewer than four CRLF-separated lines makes the indexing below
                ' throw, and nothing in this handler catches that exception.
                txtbox = Split(txtReport.Text, vbCrLf)

                ' Contains matches case-sensitively and only the first suffix kind found is
                ' handled. Replace then removes every occurrence of that kind from the second
                ' line.
                If txtbox(1).Contains(" CCA") Then
                    txtbox(1) = Replace(txtbox(1), " CCA", "")
                ElseIf txtbox(1).Contains(" CCB") Then
                    txtbox(1) = Replace(txtbox(1), " CCB", "")
                ElseIf txtbox(1).Contains(" CCC") Then
                    txtbox(1) = Replace(txtbox(1), " CCC", "")
                End If
                ' Mid from 1 over the full length returns the whole line, so this appends the new
                ' suffix. For example, "XYZ CCA" with index 3 becomes "XYZ", then "XYZ CCC".
                txtbox(1) = Mid(txtbox(1), 1, txtbox(1).Length) & txtCOR
                ' Only the first four lines are rejoined with CRLF, so any lines after the fourth
                ' are dropped from txtReport.
                txtReport.Text = txtbox(0) & vbCrLf & txtbox(1) & vbCrLf & txtbox(2) & vbCrLf & txtbox(3)
            End If
        Else
            ' If the index was not already 0, this raises the handler again. That nested run takes
            ' the same branch, finds the index already 0 so no further event fires, and strips the
            ' suffix.
            comboCOR.SelectedIndex = 0
            ' Unlike the branch above, this removal scans the whole report text, not just the
            ' second line. It still removes only the first suffix kind found.
            If txtReport.Text.Contains(" CCA") Then
                txtReport.Text = Replace(txtReport.Text, " CCA", "")
            ElseIf txtReport.Text.Contains(" CCB") Then
                txtReport.Text = Replace(txtReport.Text, " CCB", "")
            ElseIf txtReport.Text.Contains(" CCC") Then
                txtReport.Text = Replace(txtReport.Text, " CCC", "")
            End If
        End If
    End Sub

#Region "Culture"

    ''' <summary>
    ''' Sets the form title and each control's Text from the RsrcFrmBuoyEng resources. The empty
    ''' Catch swallows any exception, so controls assigned before a failing line keep their English
    ''' text and later ones keep whatever text they had.
    ''' </summary>
    Private Sub setToEnglish()
        Try

            'form
            Me.Text = My.Resources.RsrcFrmBuoyEng.text
            'lbls and btns 
            Label9.Text = My.Resources.RsrcFrmBuoyEng.Label9
            ' Label16 and Label18 read the Label14 and Label12 resource entries, so they show the
            ' same captions as Label14 and Label12.
            Label16.Text = My.Resources.RsrcFrmBuoyEng.Label14
            Label18.Text = My.Resources.RsrcFrmBuoyEng.Label12
            Label8.Text = My.Resources.RsrcFrmBuoyEng.Label8
            Label7.Text = My.Resources.RsrcFrmBuoyEng.Label7
            Label65.Text = My.Resources.RsrcFrmBuoyEng.Label65
            Label62.Text = My.Resources.RsrcFrmBuoyEng.Label62
            Label61.Text = My.Resources.RsrcFrmBuoyEng.Label61
            Label60.Text = My.Resources.RsrcFrmBuoyEng.Label60
            Label6.Text = My.Resources.RsrcFrmBuoyEng.Label6
            Label58.Text = My.Resources.RsrcFrmBuoyEng.Label58
            Label57.Text = My.Resources.RsrcFrmBuoyEng.Label57
            Label55.Text = My.Resources.RsrcFrmBuoyEng.Label55
            Label54.Text = My.Resources.RsrcFrmBuoyEng.Label54
            Label5.Text = My.Resources.RsrcFrmBuoyEng.Label5
            Label49.Text = My.Resources.RsrcFrmBuoyEng.Label49
            Label48.Text = My.Resources.RsrcFrmBuoyEng.Label48
            Label46.Text = My.Resources.RsrcFrmBuoyEng.Label46
            Label45.Text = My.Resources.RsrcFrmBuoyEng.Label45
            Label44.Text = My.Resources.RsrcFrmBuoyEng.Label44
            Label42.Text = My.Resources.RsrcFrmBuoyEng.Label42
            Label41.Text = My.Resources.RsrcFrmBuoyEng.Label41
            Label40.Text = My.Resources.RsrcFrmBuoyEng.Label40
            Label4.Text = My.Resources.RsrcFrmBuoyEng.Label4
            Label39.Text = My.Resources.RsrcFrmBuoyEng.Label39
            Label38.Text = My.Resources.RsrcFrmBuoyEng.Label38
            Label37.Text = My.Resources.RsrcFrmBuoyEng.Label37
            Label27.Text = My.Resources.RsrcFrmBuoyEng.Label27
            Label26.Text = My.Resources.RsrcFrmBuoyEng.Label26
            Label22.Text = My.Resources.RsrcFrmBuoyEng.Label22
            Label20.Text = My.Resources.RsrcFrmBuoyEng.Label20
            Label2.Text = My.Resources.RsrcFrmBuoyEng.Label2
            Label19.Text = My.Resources.RsrcFrmBuoyEng.Label19
            Label17.Text = My.Resources.RsrcFrmBuoyEng.Label17
            Label15.Text = My.Resources.RsrcFrmBuoyEng.Label15
            Label14.Text = My.Resources.RsrcFrmBuoyEng.Label14
            Label13.Text = My.Resources.RsrcFrmBuoyEng.Label13
            Label12.Text = My.Resources.RsrcFrmBuoyEng.Label12
            Label11.Text = My.Resources.RsrcFrmBuoyEng.Label11
            Label10.Text = My.Resources.RsrcFrmBuoyEng.Label10
            ' Labels are assigned one by one with no loop, so a new label needs its own line here
            ' and a matching resource entry.
            Label1.Text = My.Resources.RsrcFrmBuoyEng.Label1
            'group boxes
            GroupBox5.Text = My.Resources.RsrcFrmBuoyEng.GroupBox5
            GroupBox4.Text = My.Resources.RsrcFrmBuoyEng.GroupBox4
            GroupBox3.Text = My.Resources.RsrcFrmBuoyEng.GroupBox3
            GroupBox2.Text = My.Resources.RsrcFrmBuoyEng.GroupBox2
            GroupBox1.Text = My.Resources.RsrcFrmBuoyEng.GroupBox1
            'check boxes
            chkCOR.Text = My.Resources.RsrcFrmBuoyEng.chkCOR
            chbxSending.Text = My.Resources.RsrcFrmBuoyEng.chbxSending
            chbxBufr.Text = My.Resources.RsrcFrmBuoyEng.chbxBufr
            'buttons
            Button2.Text = My.Resources.RsrcFrmBuoyEng.Button2
            Button1.Text = My.Resources.RsrcFrmBuoyEng.Button1
            btnRefresh.Text = My.Resources.RsrcFrmBuoyEng.btnRefresh
            btnQt.Text = My.Resources.RsrcFrmBuoyEng.btnQt
            btnQll.Text = My.Resources.RsrcFrmBuoyEng.btnQll
            btnQAA.Text = My.Resources.RsrcFrmBuoyEng.btnQAA
            ' Label33 is assigned after the buttons. Its position only matters if an earlier line
            ' throws, because in that case it stays unchanged.
            Label33.Text = My.Resources.RsrcFrmBuoyEng.Label33

        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
