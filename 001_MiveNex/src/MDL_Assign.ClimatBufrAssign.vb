Partial Module MDL_Assign

    'ARG: Sets all BUFR parameters
    Public Sub _assign_bufr_parameters(bufr As MDL_BUFR_CODES.CLS_CLIMAT_BUFR)

        'Table descriptor ...

        '20-010-014 = Total precipitation past 3/6/12/24 hours
        '20-011-013 = Maximum wind gust speed (m/s)
        '20-012-101 = Air temperature
        '20-012-103 = Dew point temperature
        '20-013-003 = Relative humidity
        '20-021-023 = Maximum soil temperature

        'Sequential and Replicated descriptors ... 
        Dim x1 As Integer
        Dim x2 As Integer

        '001 MONTHLY DATA
        Dim t001 As String = "  3 07 073  "
        'A reporting pattern includes at least one data element.
        'A reporting pattern is present if all data elements shown in the pattern are present,
        '    except for those that are known to be missing.
        Dim t001_1 As String

        '20 07 073 Synoptic climat data section for monthly observations
        'Synoptic climat data section for monthly observations
        Dim t002 As String = "  3 07 073 / 3 07 071  "
        'Depending on data availability, the pattern contains at least one climatological entity.

        'Depending on reporting pattern, the following data elements may be omitted 
        '    in any combination except 001002 which is always present
        ' ....

        'Synoptic climat data section: Region of the World F (large flag)
        Dim t003 As String = "  3 07 073 / 3 07 071 / 3 01 090  "
        'Synoptic climat data section: Region of the World 5 and 7
        Dim t004 As String = "  3 07 073 / 3 07 071 / 3 01 090 / 3 01 004  "
        'Station identification or location data items, Group 1 descriptors (Table D of BUFR tables)
        'MARIX STATIONS: For reporting vessel at sea #63
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.WMO_block_number_307073_307071_301090_301004_001001, Nothing, 1, True)
        ' The block number above, this station number and the name and type below are all passed
        ' as Nothing, so they go out as missing. In this method only the date, time, latitude,
        ' longitude and station height are given values.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.WMO_station_number_307073_307071_301090_301004_001002, Nothing, 1, True)

        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Station_or_site_name_307073_307071_301090_301004_001015, Nothing, 1, True)

        'Type of station: MF Table
        'MARIX STATIONS: For reporting vessel at sea = 3
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Type_of_station_307073_307071_301090_301004_002001, Nothing, 1, True)


        'Synoptic climat data section: Date
        t004 = Nothing
        Dim t005 As String = "  3 07 073 / 3 07 071 / 3 01 090 / 3 01 011  "
        'Year, month, day
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Year_307073_307071_301090_301011_004001, Now.AddMonths(-1).Year, 1, True)
        ' The year above, this month and the day below all come from Now.AddMonths(-1), so the
        ' report covers the previous calendar month. A run in month 1 therefore gives month 12 and
        ' the year before, and a run on 31 March gives 28 or 29 February.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Month_307073_307071_301090_301011_004002, Now.AddMonths(-1).Month, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Day_307073_307071_301090_301011_004003, Now.AddMonths(-1).Day, 1, True)
        t005 = Nothing

        'Synoptic climat data section: time
        Dim t006 As String = "  3 07 073 / 3 07 071 / 3 01 090 / 3 01 012  "
        ' DateTime.UtcNow reads the machine clock in UTC, so the hour and minute here are UTC
        ' values taken at the moment of the run.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Hour_307073_307071_301090_301012_004004, DateTime.UtcNow.Hour, 1, True)
        ' The minute is read from a separate call to DateTime.UtcNow, apart from the hour above.
        ' Both are integers taken straight from the clock.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Minute_307073_307071_301090_301012_004005, DateTime.UtcNow.Minute, 1, True)
        t006 = Nothing

        'Synoptic climat data section: Geographical location
        Dim t007 As String = "  3 07 073 / 3 07 071 / 3 01 090 / 3 01 021  "
        ' Latitude is taken as stored in the station configuration and is not converted here.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Latitude___high_accuracy___307073_307071_301090_301021_005001, mdlConfig.stLattittude, 1, True)
        ' Longitude is taken as stored in the station configuration, just like latitude above.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Longitude___high_accuracy___307073_307071_301090_301021_006001, mdlConfig.stLongtude, 1, True)
        t007 = Nothing

        '65 07 073 Location (instantaneous), elevation
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Height_of_station_ground_above_mean_sea_level_307073_307071_301090_007030, mdlConfig.stHeight, 1, True)

        '65 07 073 Location (instantaneous), elevation
        'Height of barometer above mean sea level
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Height_of_barometer_above_mean_sea_level_307073_307071_301090_007031, Nothing, 1, True)

        t003 = Nothing

        '79 07 073 Synoptic climat data section: Day section for 24-hour data
        '   BEWARE: modifiers 004074, 004023 may be omitted
        '   BEWARE: modifiers 012150, 008023 may be omitted

        'Short time displacement  (UTC - LST) (see Note 1)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Short_time_displacement______UTC___LST_____see_Note_1___307073_307071_004074, Nothing, 1, True)

        '29 07 073 Data period or duration
        'Time period
        'if the monthly value represent a mean by definition, Q18 may be omitted
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Time_period______number_of_days_in_the_month___307073_307071_004023i, Nothing, 1, True)

        'First order statistics  (see Note 2)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.First_order_statistics______4_mean_value___307073_307071_008023i, Nothing, 1, True)

        'Pressure
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Pressure_307073_307071_010004, Nothing, 1, True)

        'Pressure reduced to mean sea level
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Pressure_reduced_to_mean_sea_level_307073_307071_010051, Nothing, 1, True)

        'Pressure (standard level) (for lowland stations) [missing value]
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Pressure___standard_level_____for_lowland_stations____missing_value___307073_307071_007004, Nothing, 1, True)

        'Geopotential height of the standard level (for lowland stations) [missing value]
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Geopotential_height_of_the_standard_level___for_lowland_stations____missing_value___307073_307071_010009, Nothing, 1, True)

        '08 07 073 Quality information
        'Height of sensor above local ground (see Note 3)
        'not for direct translation to Table.D
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Height_of_sensor_above_local_ground___see_Note_3___307073_307071_007032i, Nothing, 1, True)

        '16 07 073 Temperature data
        'Temperature or dry bulb temperature
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Temperature_or_dry_bulb_temperature_307073_307071_012101i, Nothing, 1, True)

        'Indicator to specify observing method for extreme temperatures
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Indicator_to_specify_observing_method_for_extreme_temperatures_307073_307071_002051, Nothing, 1, True)

        '31 07 073 Additional data, daily extremes of temperature, pressure, wind, precipitation, snow depth

        'Principal time of daily reading of maximum temperature
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Principal_time_of_daily_reading_of_maximum_temperature_307073_307071_004051, Nothing, 1, True)
        'Maximum temperature at height specified past 24 hours
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Maximum_temperature_at_height_specified_past_24_hours_307073_307071_012118, Nothing, 1, True)
        ' The reading time for the minimum comes before the minimum value, in the same order as
        ' the maximum time and value pair above.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Principal_time_of_daily_reading_of_minimum_temperature_307073_307071_004052, Nothing, 1, True)
        'Minimum temperature at height specified past 24 hours
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Minimum_temperature_at_height_specified_past_24_hours_307073_307071_012119, Nothing, 1, True)
        'Vapour pressure
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Vapour_pressure_307073_307071_013004, Nothing, 1, True)
        'First order statistics [missing value]
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.First_order_statistics______63_missing_value___307073_307071_008023ii, Nothing, 1, True)

        '21 08 300 Calculation of climatic parameters: standard deviation, median, modulus and quartiles
        'Standard deviation of daily mean temperature
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Standard_deviation_of_daily_mean_temperature_307073_307071_012151, Nothing, 1, True)

        'Height of sensor above local ground (see Note 3)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_307073_307071_007032ii, Nothing, 1, True)

        '32 07 073 Additional data, number of days of occurrence and their dates in the period

        t001_1 = " Replicate 2 descriptors 5 times "
        ' Five qualifier and count pairs are written, with indices 1 to 5. The parameter name
        ' lists qualifiers 1 (pressure), 2 (temperature), 4 (vapour pressure), 7 (maximum
        ' temperature) and 8 (minimum temperature), which is one qualifier per pass. The index is
        ' passed as the third argument, so both members of a pair share the same slot.
        For x1 = 1 To 5
            'Qualifier for number of missing values in calculation of statistic 
            '   (1 = pressure; 
            '    2 = temperature; 
            '    3 = extreme temperatures (see Note 4); 
            '    4 = vapour pressure; 
            '    5 = precipitation; 
            '    6 = sunshine duration; 
            '    7 = maximum temperature (see Note 4); 
            '    8 = minimum temperature (see Note 4); 
            '    9 = maximum 24 hour precipitation (see Note 4); 
            '   10 = maximum temperature at height and over period specified)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Qualifier_for_number_of_missing_values_in_calculation_of_statistic___1___pressure_____2___temperature_____4___vapour_pressure_____7___maximum_temperature_____8___minimum_temperature___307073_307071_008050i_, Nothing, x1, True)
            ' This is the count of missing days for the qualifier written just above at the same
            ' index. A count at index n belongs to qualifier n and to no other.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Total_number_of_missing_entities___days___307073_307071_008020i_, Nothing, x1, True)
        Next
        t001_1 = Nothing

        '10 07 073 Radiation data
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Total_sunshine_307073_307071_014032, Nothing, 1, True)

        'heat radiation
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Total_sunshine_307073_307071_014033, Nothing, 1, True)

        '08 07 073 Quality information
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Qualifier_for_number_of_missing_values_in_calculation_of_statistic___6___sunshine_duration___307073_307071_008050ii, Nothing, 1, True)
        ' The sunshine qualifier and its count use their own "ii" parameters at index 1. They are
        ' kept apart from the five-slot loop above, so a change to that loop does not move them.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Total_number_of_missing_entities___days___307073_307071_008020ii, Nothing, 1, True)

        '32 07 073 Additional data, number of days of occurrence and their dates in the period
        t001_1 = " Replicate 2 descriptors 18 times "
        ' Eighteen condition and day-count pairs are written, with indices 1 to 18. Each condition
        ' at index n is paired with the day total at the same index.
        For x2 = 1 To 18
            'Conditions for which number of days of occurrence follows
            bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Conditions_for_which_number_of_days_of_occurrence_follows_307073_307071_008052i_, Nothing, x2, True)
            'Total number of days
            bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Total_number___of_days___307073_307071_008022i_, Nothing, x2, True)
        Next
        t001_1 = Nothing

        '08 07 073 Quality information
        'Height of sensor above local ground (see Note 3)
        'not for direct translation to Table.D
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Height_of_sensor_above_local_ground___see_Note_3___307073_307071_007032iii, Nothing, 1, True)

        '32 07 073 Additional data, number of days of occurrence and their dates in the period
        'Day of occurrence qualifier
        '   0 = on 1 day only
        '   1 = on 2 or more days
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053i, Nothing, 1, True)
        ' This day belongs to the occurrence qualifier just above and must follow it. The Roman
        ' suffix on each Day parameter ("i", "ii" and so on) marks which occurrence of 004003 in
        ' the sequence it fills, so every qualifier and day group has its own parameter.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Day_307073_307071_004003i, Nothing, 1, True)
        'Highest daily mean temperature
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Highest_daily_mean_temperature_307073_307071_012152, Nothing, 1, True)
        'Day of occurrence qualifier
        '   0 = on 1 day only
        '   1 = on 2 or more days
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053ii, Nothing, 1, True)
        ' This is the second qualifier and day group. It is written after the highest daily mean,
        ' which keeps the descriptor order: each qualifier and day comes before the value it
        ' dates.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Day_307073_307071_004003ii, Nothing, 1, True)
        'Lowest daily mean temperature
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Lowest_daily_mean_temperature_307073_307071_012153, Nothing, 1, True)


        'Day of occurrence qualifier
        '   0 = on 1 day only
        '   1 = on 2 or more days
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053iii, Nothing, 1, True)
        ' This is the third qualifier and day group. It dates the maximum temperature that follows
        ' it, after the first-order statistic is set to the maximum value.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Day_307073_307071_004003iii, Nothing, 1, True)
        'First order statistics (see Note 2)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.First_order_statistics______2_maximum_value___307073_307071_008023iii, Nothing, 1, True)
        'Temperature or dry bulb temperature
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Temperature_or_dry_bulb_temperature_307073_307071_012101ii, Nothing, 1, True)

        'Day of occurrence qualifier
        '   0 = on 1 day only
        '   1 = on 2 or more days
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053iiii, Nothing, 1, True)
        ' This is the fourth qualifier and day group. It dates the minimum temperature that
        ' follows it, after the first-order statistic is set to the minimum value.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Day_307073_307071_004003iiii, Nothing, 1, True)

        'First order statistics (see Note 2)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.First_order_statistics______3_minimum_value___307073_307071_008023iiii, Nothing, 1, True)
        'Temperature or dry bulb temperature
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Temperature_or_dry_bulb_temperature_307073_307071_012101iii, Nothing, 1, True)

        'First order statistics  (see Note 2)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.First_order_statistics______63_missing_value___307073_307071_008023iiiii, Nothing, 1, True)

        '08 07 073 Quality information
        'Height of sensor above local ground (see Note 3)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Height_of_sensor_above_local_ground___see_Note_3___307073_307071_007032iiii, Nothing, 1, True)

        '02 07 073 Instrumentation
        'Type of instrumentation for wind measurement
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Type_of_instrumentation_for_wind_measurement_307073_307071_002002, Nothing, 1, True)

        '32 07 073 Additional data, number of days of occurrence and their dates in the period
        '   0 = on 1 day only
        '   1 = on 2 or more days
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053iiiii, Nothing, 1, True)
        ' This is the fifth qualifier and day group. It dates the maximum instantaneous wind speed
        ' below.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Day_307073_307071_004003iiiii, Nothing, 1, True)

        'Maximum instantaneous wind speed
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Maximum_instantaneous_wind_speed_307073_307071_011046, Nothing, 1, True)

        '32 07 073 Additional data, number of days of occurrence and their dates in the period
        '   0 = on 1 day only
        '   1 = on 2 or more days
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Day_of_occurrence_qualifier___set_to_missing____3_to_cancel_the_previous_value___307073_307071_008053iiiiii, Nothing, 1, True)
        ' This day follows the qualifier that is kept missing so as to cancel the earlier one. It
        ' is left missing here, as are the Hour and Time period written after it.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Day______1_____see_Note_2___307073_307071_004003iiiiii, Nothing, 1, True)
        'BEWARE: we may need previous modifiers! 007040, 004074
        'Hour (6 + UTC displacement; e.g. set to missing for UTC; set to 8 for LST at UTC - 2) (see Note 2)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Hour______6_____see_Note_2___307073_307071_004004, Nothing, 1, True)
        'Time period  (number of days in the month) (see Note 2)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Time_period______number_of_days_in_the_month_____see_Note_2___307073_307071_004023ii, Nothing, 1, True)

        '08 07 073 Quality information
        'Height of sensor above local ground (see Note 3)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Height_of_sensor_above_local_ground___see_Note_3___307073_307071_007032iiiii, Nothing, 1, True)

        '13 07 073 Precipitation data
        'Total precipitation
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Total_accumulated_precipitation_307073_307071_013060, Nothing, 1, True)

        'Frequency group precipitation (codes 001, 010, 011, 110 and 111 are used when avaibility of data does not justify calculation of some means and sums; codes 00 and 01 can still be used when amount of precipitation at these stations is constantly small) (Code table)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Frequency_group_precipitation_307073_307071_013051, Nothing, 1, True)

        '14 07 073 Sunshine data
        'Number of days with precipitation equal to or more than 1 mm 
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Number_of_days_with_precipitation_equal_to_or_more_than_1_mm_307073_307071_004053, Nothing, 1, True)

        '08 07 073 Quality information
        'Qualifier for number of missing values in calculation of statistic (5 = precipitation - see also Note 4)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Qualifier_for_number_of_missing_values_in_calculation_of_statistic___5_307073_307071_008050iii, Nothing, 1, True)
        'Total number of missing entities (days) 
        'BEWARE: Table C.5
        'BEWARE: only trailing zeros may be omitted
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Total_number_of_missing_entities___days___307073_307071_008020iii, Nothing, 1, True)

        '32 07 073 Additional data, number of days of occurrence and their dates in the period
        t001_1 = " Replicate 2 descriptors 6 times "
        ' Six condition and day-count pairs for precipitation are written, with indices 1 to 6.
        ' They use the "ii" parameters, so they stay apart from the eighteen pairs written
        ' earlier.
        For x3 As Integer = 1 To 6
            'Conditions for which number of days of occurrence follows
            bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Conditions_for_which_number_of_days_of_occurrence_follows_307073_307071_008052ii_, Nothing, x3, True)
            'Total number of days
            bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Total_number___of_days___307073_307071_008022ii_, Nothing, x3, True)
        Next
        t001_1 = Nothing

        '32 07 073 Additional data, number of days of occurrence and their dates in the period
        '   0 = on 1 day only
        '   1 = on 2 or more days
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Day_of_occurrence_qualifier____0___on_1_day_only______1___on_2_or_more_days___307073_307071_008053iiiiiii, Nothing, 1, True)
        ' This is the last qualifier and day group in the monthly section. It dates the highest
        ' daily amount of precipitation below.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Day_307073_307071_004003iiiiiii, Nothing, 1, True)

        'Highest daily amount of precipitation
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Highest_daily_amount_of_precipitation_307073_307071_013052, Nothing, 1, True)
        'Height of sensor above local ground (set to missing to cancel the previous value) 
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307073_307071_007032iiiiii, Nothing, 1, True)

        t002 = Nothing

        '  3 07 073 / 3 07 072 / 3 01 090 / 3 01 004 / 3 01 011 / 3 01 012 
        'Synoptic climat data section for homogenized monthly normals
        Dim t008 As String = "  3 07 073 / 3 07 072  "

        'BEWARE: Table E.2.2
        'Year of beginning of the reference period
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Year___of_beginning_of_the_reference_period___307073_307072_004001i, Nothing, 1, True)
        'Year of ending of the reference period
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Year___of_ending_of_the_reference_period___307073_307072_004001ii, Nothing, 1, True)

        'Monthly normals obtained by a single calculation over data spanning the whole reference period may omit the month and following descriptors
        'Month
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Month_307073_307072_004002i, Nothing, 1, True)

        'Day
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Day______1_____see_Note_1___307073_307072_004003i, Nothing, 1, True)
        'Hour (6 + UTC displacement;
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Hour______0_____see_Note_1___307073_307072_004004i, Nothing, 1, True)
        'Short time displacement  (UTC - LST) (see Note 1)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Short_time_displacement______UTC___LST_____see_Note_1___307073_307072_004074, Nothing, 1, True)
        'Time period
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Time_period______1___307073_307072_004022i, Nothing, 1, True)

        'First order statistics  (see Note 2)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.First_order_statistics______4_mean_value___307073_307072_008023i, Nothing, 1, True)

        'Pressure
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Pressure_307073_307072_010004, Nothing, 1, True)

        'Pressure reduced to Mean Sea Level
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Pressure_reduced_to_Mean_Sea_Level_307073_307072_010051, Nothing, 1, True)
        'Pressure (standard level)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Pressure___standard_level___307073_307072_007004, Nothing, 1, True)
        'Geopotential height of the standard level
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Geopotential_height_of_the_standard_level_307073_307072_010009, Nothing, 1, True)

        '08 07 073 Quality information
        'Height of sensor above local ground (see Note 3)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Height_of_sensor_above_local_ground___see_Note_3___307073_307072_007032i, Nothing, 1, True)

        '16 07 073 Temperature data
        'Temperature or dry bulb temperature
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Temperature_or_dry_bulb_temperature_307073_307072_012101, Nothing, 1, True)

        'BEWARE: we do not reach the Temperature statistic cells!
        'Indicator to specify observing method for extreme temperatures (2 = daytime and nighttime extreme temperatures)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Indicator_to_specify_observing_method_for_extreme_temperatures____2_307073_307072_002051, Nothing, 1, True)

        '31 07 073 Additional data, daily extremes of temperature, pressure, wind, precipitation, snow depth
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Principal_time_of_daily_reading_of_maximum_temperature_307073_307072_004051, Nothing, 1, True)
        ' The maximum value follows its reading time 004051, which keeps the same time-then-value
        ' order used in the monthly section.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Maximum_temperature_at_height_specified_past_24_hours_307073_307072_012118, Nothing, 1, True)
        ' The minimum reading time comes before its value, which is written on the next line.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Principal_time_of_daily_reading_of_minimum_temperature_307073_307072_004052, Nothing, 1, True)
        ' The minimum value follows its reading time 004052.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Minimum_temperature_at_height_specified_past_24_hours_307073_307072_012119, Nothing, 1, True)

        'Vapour pressure
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Vapour_pressure_307073_307072_013004, Nothing, 1, True)

        '21 08 300 Calculation of climatic parameters: standard deviation, median, modulus and quartiles
        'Standard deviation of daily mean temperature
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Standard_deviation_of_daily_mean_temperature_307073_307072_012151, Nothing, 1, True)

        '08 07 073 Quality information
        'Height of sensor above local ground (set to missing to cancel the previous value) (see Note 3)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Height_of_sensor_above_local_ground___set_to_missing_to_cancel_the_previous_value___307073_307072_007032ii, Nothing, 1, True)

        '10 07 073 Radiation data
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Total_sunshine_307073_307072_014032, Nothing, 1, True)
        '08 07 073 Quality information
        'First order statistics [missing value]
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.First_order_statistics______63_missing_value___307073_307072_008023ii, Nothing, 1, True)

        'BEWARE: Pattern becomes optional from the second iteration
        '    007 YEAR_of_beginning_REFERENCE_PERIOD
        '    008 YEAR_of_ending_REFERENCE_PERIOD
        '    009 MM (in YEAR)
        '    007 DAY(in YEAR)
        '    005 HOUR(in YEAR)
        '    035 PT(hr)
        'Year of beginning of the reference period
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Year___of_beginning_of_the_reference_period___307073_307072_004001iii, Nothing, 1, True)
        'Year of ending of the reference period
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Year___of_ending_of_the_reference_period___307073_307072_004001iiii, Nothing, 1, True)
        'Month
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Month_307073_307072_004002ii, Nothing, 1, True)
        ' This is the day of the second reference-period pattern. Its parameter ends in "ii", so
        ' it is kept apart from the first pattern's day.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Day______1_____see_Note_2___307073_307072_004003ii, Nothing, 1, True)
        'Hour (6 + UTC displacement; e.g. set to missing for UTC; set to 8 for LST at UTC - 2) (see Note 2)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Hour______6_____see_Note_2___307073_307072_004004ii, Nothing, 1, True)
        'Time period
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Time_period______1___307073_307072_004022ii, Nothing, 1, True)

        '08 07 073 Quality information
        'Height of sensor above local ground (see Note 3)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Height_of_sensor_above_local_ground___see_Note_3___307073_307072_007032iii, Nothing, 1, True)

        '13 07 073 Precipitation data
        'First order statistics (see Note 2)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.First_order_statistics______4_mean_value___307073_307072_008023iii, Nothing, 1, True)
        'Total precipitation
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Total_accumulated_precipitation_307073_307072_013060, Nothing, 1, True)

        '14 07 073 Sunshine data
        'Number of days with precipitation equal to or more than 1 mm 
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Number_of_days_with_precipitation_equal_to_or_more_than_1_mm_307073_307072_004053, Nothing, 1, True)

        '08 07 073 Quality information
        'First order statistics [missing value]
        bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.First_order_statistics______63_missing_value___307073_307072_008023iiii, Nothing, 1, True)

        '08 07 073 Quality information
        'Qualifier for number of missing values in calculation of statistic 
        '    (1 = pressure; 
        '     2 = temperature; 
        '     3 = extreme temperatures (see Note 5); 
        '     4 = vapour pressure; 
        '     5 = precipitation; 
        '     6 = sunshine duration; 
        '     7 = maximum temperature (see Note 5); 
        '     8 = minimum temperature (see Note 5))
        t001_1 = " Replicate 2 descriptors 8 times "
        ' Eight qualifier and count pairs are written for the normals, with indices 1 to 8. This
        ' block uses its own parameters, ending in 307072_008050 and 008020, so it does not touch
        ' the five monthly pairs written earlier.
        For x4 As Integer = 1 To 8
            'Qualifier for number of missing values in calculation of statistic 
            '    (1 = pressure; 
            '     2 = temperature; 
            '     3 = extreme temperatures (see Note 4); 
            '     4 = vapour pressure; 
            '     5 = precipitation; 
            '     6 = sunshine duration; 
            '     7 = maximum temperature (see Note 4); 
            '     8 = minimum temperature (see Note 4); 
            '     9 = maximum 24 hour precipitation (see Note 4); 
            '    10 = maximum temperature at height and over period specified)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Qualifier_for_number_of_missing_values_in_calculation_of_statistic___1___pressure_____2___temperature_____3___extreme_temperatures_____see_Note_4_____4___vapour_pressure_____5___precipitation_____6___sunshine_duration_____7___maximum_temperature_____see_Note_4___307073_307072_008050_, Nothing, x4, True)
            ' For the normals the missing entities are counted in years, not days, because the
            ' values span a reference period of years. Like the monthly pairs, each count shares
            ' its index x4 with the qualifier above it.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_CLIMAT_BUFR.Parameters.Total_number_of_missing_entities___years_____see_Note_4___307073_307072_008020_, Nothing, x4, True)
        Next
        t001_1 = Nothing


        t008 = Nothing
        t001 = Nothing

    End Sub

End Module
