Option Compare Text

Partial Module MDL_Assign


    ''' <summary>
    ''' Writes every parameter of the aerodrome forecast into bufr, one call per descriptor, in the
    ''' order given by the trailing sequence numbers (1, 2, 3_1 ...). Every value passed is Nothing.
    ''' Single elements use index 1, and the replicated groups use their loop counter as the index.
    ''' </summary>
    Private Sub _assign_bufr_parameters(bufr As MDL_BUFR_CODES.CLS_TAF_BUFR)


        ' These counters serve as the replication index in the loops below. Each loop starts at 1,
        ' so index 0 is never passed.
        Dim weatherNo, cloudNo, changeNo, changeWeatherNo, changeCloudNo As Integer


        '*  3 07 056         ABBREVIATED HEADING                                                         YYGGgg
        '*  3 07 056 / 3 07 052         METADATA                                                         YYGGgg

        Dim forecastId As String = "  3 07 056  "
        Dim dataIdentificationId As String = "  3 07 056 / 3 07 052  " ' Data identification
        '==================================================================================================
        '   descriptors and element names of segments : (3 07 056 / 3 07 052  ) Data identification


        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.ICAO_location_identifier_307056_307052_001063, Nothing, 1, True)     '1.(1 times, units)
        ' In the binary table-driven format, a time significance value qualifies the date and time
        ' elements after it. This one must come before the issue year, month, day, hour and
        ' minute.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Time_significance____0___Issue_time_of_forecast___307056_307052_008039i, Nothing, 1, True)     '2.(1 times, units)

        ' The (1), (2) and (3) suffixes on 3 01 011 and 3 01 012 tell apart the issue,
        ' commencement and ending groups, which share the same descriptors.
        Dim issueDateId As String = "  3 07 056 / 3 07 052 / 3 01 011 (1)  " ' Year, month and day at the data issue time - current

        'Begin deferring ====================
        '   descriptors and element names of defrring element type  : (  3 07 056 / 3 07 052 / 3 01 011 (1) ) Year, month and day at the data issue time - current
        '---------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Year_307056_307052_301011i_004001, Nothing, 1, True)     '3_1.(1 times, year)

        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Month_307056_307052_301011i_004002, Nothing, 1, True)     '3_2.(1 times, month)

        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Day_307056_307052_301011i_004003, Nothing, 1, True)     '3_3.(1 times, day)

        'End deferring ====================
        issueDateId = Nothing
        Dim issueTimeId As String = "  3 07 056 / 3 07 052 / 3 01 012 (1)  " ' Hour and minute at the issue time/Hour and minute at commencement of period of the forecast-current/Hour and minute at ending of period of the forecast
        'Begin deferring ====================
        '   descriptors and element names of defrring element type  : (  3 07 056 / 3 07 052 / 3 01 012 (1) ) Hour and minute at the issue time/Hour and minute at commencement of period of the forecast-current/Hour and minute at ending of period of the forecast
        '---------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Hour_307056_307052_301012i_004004, Nothing, 1, True)     '3_4.(1 times, hour)

        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Minute_307056_307052_301012i_004005, Nothing, 1, True)     '3_5.(1 times, minute)

        'End deferring ====================
        issueTimeId = Nothing
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Aviation_product_status_307056_307052_008079, Nothing, 1, True)     '4.(1 times, unitless)
        ' This time significance qualifies the second date and time group (suffix ii). It must
        ' come before the year and not after it.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Time_significance____1___Time_of_commencement_of_period_of_the_forecast___307056_307052_008039ii, Nothing, 1, True)     '5.(1 times, units)

        Dim beginDateId As String = "  3 07 056 / 3 07 052 / 3 01 011 (2)  " ' Year, month and day at the Beginning of the forecast - current

        'Begin deferring ====================
        '   descriptors and element names of defrring element type  : (  3 07 056 / 3 07 052 / 3 01 011 (2) ) Year, month and day at the Beginning of the forecast - current
        '---------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Year_307056_307052_301011ii_004001, Nothing, 1, True)     '6_1.(1 times, year)

        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Month_307056_307052_301011ii_004002, Nothing, 1, True)     '6_2.(1 times, month)

        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Day_307056_307052_301011ii_004003, Nothing, 1, True)     '6_3.(1 times, day)

        'End deferring ====================
        beginDateId = Nothing
        Dim beginTimeId As String = "  3 07 056 / 3 07 052 / 3 01 012 (2)  " ' Hour and minute at the issue time/Hour and minute at commencement of period of the forecast-current/Hour and minute at ending of period of the forecast
        'Begin deferring ====================
        '   descriptors and element names of defrring element type  : (  3 07 056 / 3 07 052 / 3 01 012 (2) ) Hour and minute at the issue time/Hour and minute at commencement of period of the forecast-current/Hour and minute at ending of period of the forecast
        '---------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Hour_307056_307052_301012ii_004004, Nothing, 1, True)     '7_4.(1 times, hour)

        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Minute_307056_307052_301012ii_004005, Nothing, 1, True)     '7_5.(1 times, minute)

        'End deferring ====================
        beginTimeId = Nothing
        ' This time significance qualifies the third date and time group (suffix iii). The three
        ' groups share the same element names and are told apart only by their order and their
        ' i/ii/iii suffixes.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Time_significance____2___Time_of_ending_of_period_of_the_forecast___307056_307052_008039iii, Nothing, 1, True)     '8.(1 times, units)

        Dim endDateId As String = "  3 07 056 / 3 07 052 / 3 01 011 (3)  " ' Year, month and day at the end of the forecast - current

        'Begin deferring ====================
        '   descriptors and element names of defrring element type  : (  3 07 056 / 3 07 052 / 3 01 011 (3) ) Year, month and day at the end of the forecast - current
        '---------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Year_307056_307052_301011iii_004001, Nothing, 1, True)     '9_1.(1 times, year)

        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Month_307056_307052_301011iii_004002, Nothing, 1, True)     '9_2.(1 times, month)

        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Day_307056_307052_301011iii_004003, Nothing, 1, True)     '9_3.(1 times, day)

        'End deferring ====================
        endDateId = Nothing
        Dim endTimeId As String = "  3 07 056 / 3 07 052 / 3 01 012 (3)  " ' Hour and minute at the issue time/Hour and minute at commencement of period of the forecast-current/Hour and minute at ending of period of the forecast
        'Begin deferring ====================
        '   descriptors and element names of defrring element type  : (  3 07 056 / 3 07 052 / 3 01 012 (3) ) Hour and minute at the issue time/Hour and minute at commencement of period of the forecast-current/Hour and minute at ending of period of the forecast
        '---------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Hour_307056_307052_301012iii_004004, Nothing, 1, True)     '10_4.(1 times, hour)

        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Minute_307056_307052_301012iii_004005, Nothing, 1, True)     '10_5.(1 times, minute)

        'End deferring ====================
        endTimeId = Nothing
        ' Latitude and longitude use the coarse accuracy elements. The two heights after this
        ' group are separate descriptors of 3 07 052.
        Dim locationId As String = "  3 07 056 / 3 07 052 / 3 01 023  " ' Coarse accuracy latitude/longitude/station/ground/above/mean/sea/level/Height of/barometer above/mean sea level
        'Begin deferring ====================
        '   descriptors and element names of defrring element type  : (  3 07 056 / 3 07 052 / 3 01 023  ) Coarse accuracy latitude/longitude/station/ground/above/mean/sea/level/Height of/barometer above/mean sea level
        '---------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Latitude___coarse_accuracy___307056_307052_301023_005002, Nothing, 1, True)     '11.(1 times, degree)

        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Longitude___coarse_accuracy___307056_307052_301023_006002, Nothing, 1, True)     '12.(1 times, degree)

        'End deferring ====================
        locationId = Nothing
        ' The station ground height comes before the barometer height, following descriptor order
        ' 007030 then 007031.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Height_of_station_ground_above_mean_sea_level_307056_307052_007030, Nothing, 1, True)     '13.(1 times, m)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Height_of_barometer_above_mean_sea_level_307056_307052_007031, Nothing, 1, True)      '14.(1 times, m) 

        ' This closes the data identification segment. Surface wind, visibility, present weather
        ' and clouds follow under 3 07 053.
        dataIdentificationId = Nothing


        '*3 07 056 / 3 07 053         SURFACE WIND                                                        dddff(fmfm)

        Dim surfaceWindId As String = "  3 07 056 / 3 07 053  " ' Surface wind
        '==================================================================================================
        '   descriptors and element names of segments : (3 07 056 / 3 07 053  ) Surface wind


        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Height_of_sensor_above_local_ground____10m___if_the_actual_value_is_not_available___307056_307053_007032i, Nothing, 1, True)     '15.(1 times, m)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Wind_direction_307056_307053_011001, Nothing, 1, True)     '16.(1 times, degreetrue)
        ' This qualifier applies to the wind speed fields after it. The second qualifier before
        ' the gusts replaces it.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Qualifier_for_wind_speed_or_wind_gusts_307056_307053_008054i, Nothing, 1, True)     '17.(1 times, unitless)

        ' The wind speed is written in three units (km/h, knots and m/s), each at index 1 in the
        ' same order. The gust fields below follow the same unit order.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Wind_speed___km_or_h_____see_Note_5___307056_307053_011083, Nothing, 1, True)     '18.(1 times, km/h)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Wind_speed___knots_____see_Note_5___307056_307053_011084, Nothing, 1, True)     '18.(1 times, knots)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Wind_speed___m_or_s_____see_Note_5___307056_307053_011002, Nothing, 1, True)      '19.(1 times, m/s)

        ' This qualifier is set again before the gusts so that the gust fields get their own
        ' qualifier and do not reuse the one for wind speed.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Qualifier_for_wind_speed_or_wind_gusts_307056_307053_008054ii, Nothing, 1, True)     '20.(1 times, unitless)

        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Maximum_wind_speed___gusts_____km_or_h_____see_Note_6___307056_307053_011085, Nothing, 1, True)     '21.(1 times, km/h)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Maximum_wind_speed___gusts_____knots_____see_Note_6___307056_307053_011086, Nothing, 1, True)     '21.(1 times, knots)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Maximum_wind_speed___gusts_____m_or_s_____see_Note_6___307056_307053_011041, Nothing, 1, True)      '22.(1 times, m/s)

        ' This qualifier closes the wind speed and gust qualifier scope. It comes after the gust
        ' fields and before the general weather indicator, so that no later element inherits the
        ' qualifier.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Qualifier_for_wind_speed_or_wind_gusts____missing___to_cancel_the_previous_value___307056_307053_008054iii, Nothing, 1, True)     '23.(1 times, unitless)
        ' This sensor height closes the height scope opened before the wind direction, so that the
        ' 10 m height does not carry over to the visibility and weather elements after it.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307056_307053_007032ii, Nothing, 1, True)     '24.(1 times, m)


        ' The general weather indicator and the prevailing visibility come after the wind scope is
        ' closed, but they still belong to the surface wind segment 3 07 053.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.General_weather_indicator_307056_307053_020009, Nothing, 1, True)     '25.(1 times, unitless)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Prevailing_visibility_307056_307053_020060, Nothing, 1, True)     '26.(1 times, m)      

        Dim presentWeatherId As String = "  3 07 056 / 3 07 053 / 3 07 014  " ' Significant present weather
        Dim presentWeatherReplication As String = " Delayed replication of 1 descriptor "

        '==================================================================================================
        '   descriptors and element names of Delayed replication of 1 descriptor : (3 07 056 / 3 07 053 / 3 07 014  ) Significant present weather
        '----------------------------------------------------------------------------------------------------------------------------------------------------
        For weatherNo = 1 To 0 Step 1
            ' The descriptor name limits this group to 3 replications. The count is written inside
            ' the loop, ahead of each weather element, at index 1.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Number_of_replication___up_to_3___307056_307053_307014_031001, Nothing, 1, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Significant_present_weather_307056_307053_307014_020019_, Nothing, weatherNo, True)
        Next
        presentWeatherReplication = Nothing
        presentWeatherId = Nothing


        Dim cloudId As String = "  3 07 056 / 3 07 053 / 3 07 047  " ' Vertical significance(surface / cloud significance)/Cloud amount/Cloud type/Height of base of cloud/Vertical visibility
        Dim cloudReplication As String = " Delayed replication of 5 descriptor "

        '==================================================================================================
        '   descriptors and element names of Delayed replication of 5 descriptor : (3 07 056 / 3 07 053 / 3 07 047  ) Vertical significance(surface / cloud significance)/Cloud amount/Cloud type/Height of base of cloud/Vertical visibility
        '----------------------------------------------------------------------------------------------------------------------------------------------------
        For cloudNo = 1 To 0 Step 1
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Number_of_replications_307056_307053_307047_031001, Nothing, 1, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Vertical_significance_307056_307053_307047_008002_, Nothing, cloudNo, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Cloud_amount_307056_307053_307047_020011_, Nothing, cloudNo, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Cloud_type_307056_307053_307047_020012_, Nothing, cloudNo, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Height_of_base_of_cloud___m___307056_307053_307047_020013_, Nothing, cloudNo, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Height_of_base_of_cloud___feet___307056_307053_307047_020092_, Nothing, cloudNo, True)
        Next
        cloudReplication = Nothing

        ' Vertical visibility belongs to the cloud group but is written once at index 1, after all
        ' the replicated layers.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Vertical_visibility___m___307056_307053_307047_020002, Nothing, 1, True)     '31.(1 times, m)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Vertical_visibility___feet___307056_307053_307047_020091, Nothing, 1, True)     '32.(1 times, ft)

        cloudId = Nothing

        surfaceWindId = Nothing


        '*3 07 056 / 3 07 054         SCREEN - LEVEL FORECAST EXTREMES                                          dddd04

        Dim extremesId As String = "  3 07 056 / 3 07 054  " ' Screen - level forecast extremes
        '==================================================================================================
        '   descriptors and element names of segments : (3 07 056 / 3 07 054  ) Screen - level forecast extremes


        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Height_of_sensor_above_local_ground____2m___if_the_actual_value_is_not_available___307056_307054_007032i, Nothing, 1, True)     '33.(1 times, m)
        ' Each temperature extreme is written as time significance, day, hour, statistic and
        ' temperature. The second extreme repeats this same five-step pattern below.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Time_significance____3___Forecast_time_of_maximum_temperature___307056_307054_008039i, Nothing, 1, True)     '34.(1 times, units)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Day_307056_307054_004003i, Nothing, 1, True)     '35.(1 times, day)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Hour_307056_307054_004004i, Nothing, 1, True)     '36.(1 times, hour)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.First_order_statistics____3___Minimum___307056_307054_008023i, Nothing, 1, True)     '37.(1 times, unitless)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Temperature___Celsius___307056_307054_012023i, Nothing, 1, True)      '38.(1 times, K)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Time_significance____4___Forecast_time_of_minimum_temperature___307056_307054_008039ii, Nothing, 1, True)     '39.(1 times, units)        
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Day_307056_307054_004003ii, Nothing, 1, True)     '40.(1 times, day)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Hour_307056_307054_004004ii, Nothing, 1, True)     '41.(1 times, hour)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.First_order_statistics____2___Maximum___307056_307054_008023ii, Nothing, 1, True)     '42.(1 times, unitless)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Temperature___Celsius___307056_307054_012023ii, Nothing, 1, True)     '43.(1 times, K)

        ' This closes the first-order statistics qualifier once both temperatures are written, so
        ' that no later element is read as a minimum or maximum.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.First_order_statistics____missing___to_cancel_the_previous_value___307056_307054_008023iii, Nothing, 1, True)     '49.(1 times, unitless)
        ' This sensor height closes the height scope of the extremes block, the same way it is
        ' closed in the surface wind block.
        bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307056_307054_007032ii, Nothing, 1, True)     '50.(1 times, m)

        extremesId = Nothing


        '*3 07 056 / 3 07 055        RECURRING OR DISTINCT CHANGES TO GROUP OF ELEMENTS                                                   dddd(dddd)

        Dim changesReplication As String = " Delayed replication of one descriptor " ' Recurring or distinct changes to group of elements
        '==================================================================================================
        '   descriptors and element names of Delayed replication of one descriptor : ( ) Recurring or distinct changes to group of elements
        '----------------------------------------------------------------------------------------------------------------------------------------------------
        For changeNo = 1 To 0 Step 1
            ' The replication factor is written at index 1 on every pass. All the other calls in
            ' this loop are indexed by changeNo.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Replication_factor_307056_031001, Nothing, 1, True)

            ' Because this is declared inside the loop, it is a fresh local on every pass.
            Dim changesId As String = "  3 07 056 / 3 07 055  " ' Recurring or distinct changes to group of elements
            '==================================================================================================
            '   descriptors and element names of segments : (3 07 056 / 3 07 055  ) Recurring or distinct changes to group of elements


            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Probability_of_following_event_307056_307055_033045_, Nothing, changeNo, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Change_qualifier_for_an_aerodrome_forecast_307056_307055_008016_, Nothing, changeNo, True)
            ' This qualifies the day and the hour and minute that follow as the start of the
            ' change. The end of the change uses its own time significance below.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Time_significance____5___Time_of_beginning_of_the_forecast_change___307056_307055_008039i_, Nothing, changeNo, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Day_307056_307055_004003i_, Nothing, changeNo, True)
            Dim changeBeginTimeId As String = "  3 07 056 / 3 07 055 / 3 01 012 (1)  " ' Hour and minute at beginning of the forecast change

            '==================================================================================================
            '   descriptors and element names of defrring element type  : (  3 07 056 / 3 07 055 / 3 01 012 (1) ) Hour and minute at beginning of the forecast change
            '----------------------------------------------------------------------------------------------------------------------------------------------------

            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Hour_307056_307055_301012i_004004_, Nothing, changeNo, True)     '53_4.(1 times, hour)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Minute_307056_307055_301012i_004005_, Nothing, changeNo, True)     '53_5.(1 times, minute)

            changeBeginTimeId = Nothing
            ' This switches the time significance to the end of the change before the second day,
            ' hour and minute are written.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Time_significance____6___Time_of_ending_of_the_forecast_change___307056_307055_008039ii_, Nothing, changeNo, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Day_307056_307055_004003ii_, Nothing, changeNo, True)
            Dim changeEndTimeId As String = "  3 07 056 / 3 07 055 / 3 01 012 (2)  " ' Hour and minute at ending of the forecast change

            '==================================================================================================
            '   descriptors and element names of defrring element type  : (  3 07 056 / 3 07 055 / 3 01 012 (2) ) Hour and minute at ending of the forecast change
            '----------------------------------------------------------------------------------------------------------------------------------------------------

            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Hour_307056_307055_301012ii_004004_, Nothing, changeNo, True)     '54_4.(1 times, hour)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Minute_307056_307055_301012ii_004005_, Nothing, changeNo, True)     '54_5.(1 times, minute)
            changeEndTimeId = Nothing
            Dim changeSurfaceWindId As String = "  3 07 056 / 3 07 055 / 3 07 053  " ' Surface wind

            '==================================================================================================
            '   descriptors and element names of segments : (3 07 056 / 3 07 055 / 3 07 053  ) Surface wind


            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Height_of_sensor_above_local_ground____10m___if_the_actual_value_is_not_available___307056_307055_307053_007032i_, Nothing, changeNo, True)     '55.(1 times, m)
            ' The change group repeats the main surface wind layout under 3 07 055, with changeNo
            ' as the index instead of 1.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Wind_direction_307056_307055_307053_011001_, Nothing, changeNo, True)     '56.(1 times, degreetrue)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Qualifier_for_wind_speed_or_wind_gusts_307056_307055_307053_008054i_, Nothing, changeNo, True)     '57.(1 times, unitless)

            ' The same three-unit order for wind speed as in the main block, indexed by changeNo.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Wind_speed___km_or_h_____see_Note_5___307056_307055_307053_011083_, Nothing, changeNo, True)     '58.(1 times, km/h)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Wind_speed___knots_____see_Note_5___307056_307055_307053_011084_, Nothing, changeNo, True)     '58.(1 times, knots)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Wind_speed___m_or_s_____see_Note_5___307056_307055_307053_011002_, Nothing, changeNo, True)      '59.(1 times, m/s)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Qualifier_for_wind_speed_or_wind_gusts_307056_307055_307053_008054ii_, Nothing, changeNo, True)     '60.(1 times, unitless)


            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Maximum_wind_speed___gusts_____km_or_h_____see_Note_6___307056_307055_307053_011085_, Nothing, changeNo, True)     '61.(1 times, km/h)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Maximum_wind_speed___gusts_____knots_____see_Note_6___307056_307055_307053_011086_, Nothing, changeNo, True)     '61.(1 times, knots)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Maximum_wind_speed___gusts_____m_or_s_____see_Note_6___307056_307055_307053_011041_, Nothing, changeNo, True)      '62.(1 times, m/s)

            ' This closes the wind qualifier scope inside a change group. It stays after the gust
            ' fields, mirroring the main surface wind block.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Qualifier_for_wind_speed_or_wind_gusts____missing___to_cancel_the_previous_value___307056_307055_307053_008054iii_, Nothing, changeNo, True)     '63.(1 times, unitless)
            ' This sensor height closes the height scope of the surface wind inside a change
            ' group, as it does in the main block.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Height_of_sensor_above_local_ground____missing___to_cancel_the_previous_value___307056_307055_307053_007032ii_, Nothing, changeNo, True)     '64.(1 times, m)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.General_weather_indicator_307056_307055_307053_020009_, Nothing, changeNo, True)     '65.(1 times, unitless)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Prevailing_visibility_307056_307055_307053_020060_, Nothing, changeNo, True)     '66.(1 times, m)

            Dim changePresentWeatherId As String = "  3 07 056 / 3 07 055 / 3 07 053 / 3 07 014  " ' Significant present weather
            Dim changePresentWeatherReplication As String = " Delayed replication of 1 descriptor "

            '==================================================================================================
            '   descriptors and element names of Delayed replication of 1 descriptor : (3 07 056 / 3 07 055 / 3 07 053 / 3 07 014  ) Significant present weather
            '----------------------------------------------------------------------------------------------------------------------------------------------------
            For changeWeatherNo = 1 To 0 Step 1
                bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Number_of_replication___up_to_3___307056_307055_307053_307014_031001_, Nothing, changeWeatherNo, True)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Significant_present_weather_307056_307055_307053_307014_020019_, Nothing, changeWeatherNo, True)
            Next
            changePresentWeatherReplication = Nothing
            changePresentWeatherId = Nothing


            Dim changeCloudId As String = "  3 07 056 / 3 07 055 / 3 07 053 / 3 07 047  " ' Vertical significance(surface / cloud significance)/Cloud amount/Cloud type/Height of base of cloud/Vertical visibility
            Dim changeCloudReplication As String = " Delayed replication of 5 descriptor "

            '==================================================================================================
            '   descriptors and element names of Delayed replication of 5 descriptor : (3 07 056 / 3 07 055 / 3 07 053 / 3 07 047  ) Vertical significance(surface / cloud significance)/Cloud amount/Cloud type/Height of base of cloud/Vertical visibility
            '----------------------------------------------------------------------------------------------------------------------------------------------------
            For changeCloudNo = 1 To 0 Step 1
                bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Number_of_replications_307056_307055_307053_307047_031001_, Nothing, changeCloudNo, True)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Vertical_significance_307056_307055_307053_307047_008002_, Nothing, changeCloudNo, True)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Cloud_amount_307056_307055_307053_307047_020011_, Nothing, changeCloudNo, True)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Cloud_type_307056_307055_307053_307047_020012_, Nothing, changeCloudNo, True)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Height_of_base_of_cloud___m___307056_307055_307053_307047_020013_, Nothing, changeCloudNo, True)
                bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Height_of_base_of_cloud___feet___307056_307055_307053_307047_020092_, Nothing, changeCloudNo, True)
            Next
            changeCloudReplication = Nothing

            ' Vertical visibility is outside the cloud layer loop, so it is written once per
            ' change at index changeNo, not once per layer.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Vertical_visibility___m___307056_307055_307053_307047_020002_, Nothing, changeNo, True)     '73.(1 times, m)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_TAF_BUFR.Parameters.Vertical_visibility___feet___307056_307055_307053_307047_020091_, Nothing, changeNo, True)     '74.(1 times, ft)

            changeCloudId = Nothing

            changeSurfaceWindId = Nothing

            changesId = Nothing
        Next
        changesReplication = Nothing

        forecastId = Nothing
    End Sub

    ''' <summary>
    ''' The values are code table entries and are not contiguous. Numbers 12 to 19 and 25 to 61 have
    ''' no member, so casting such an integer gives a value with no name.
    ''' </summary>
    Enum Vertical_significance_Enum
        Observing_rules_for_base_of_lowest_cloud_and_cloud_types_of_FM_12SYNOP_and_FM_13_SHIP_apply = 0
        First_non_Cb_significant_layer = 1
        Second_non_Cb_significant_layer = 2
        Third_non_Cb_significant_layer = 3
        Cumulonimbus_layer = 4
        Ceiling = 5
        ''' <summary>
        ''' This code announces that no cloud was found below the heights given in the fields after
        ''' it.
        ''' </summary>
        Clouds_not_detected_below_the_following_height_s = 6
        Low_cloud = 7
        Middle_cloud = 8
        High_cloud = 9
        Cloud_layer_with_base_below_the_station_level_and_top_above_the_station_level = 10
        Cloud_layer_with_base_and_top_below_the_station_level = 11
        ''' <summary>
        ''' Values from 20 up describe layers found by an automatic cloud detection system. Values 0
        ''' to 11 describe observer-based layer significance.
        ''' </summary>
        No_clouds_detected_by_the_cloud_detection_system = 20
        First_instrument_detected_cloud_layer = 21
        Second_instrument_detected_cloud_layer = 22
        Third_instrument_detected_cloud_layer = 23
        Fourth_instrument_detected_cloud_layer = 24
        ''' <summary>
        ''' 62 means not applicable. It is kept apart from 63, the missing value.
        ''' </summary>
        Value_not_applicable = 62
        ''' <summary>
        ''' 63 is the all-ones value of a 6-bit field (2^6 - 1), which the binary format reserves
        ''' for a missing value.
        ''' </summary>
        Missing_value = 63
    End Enum

End Module
