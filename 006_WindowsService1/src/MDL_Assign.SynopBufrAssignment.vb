Partial Module MDL_Assign

    ''' <summary>
    ''' Fills the service's SYNOP from the station's latest sensor values: the text report in mysyn
    ''' and the BUFR message in the bufr argument (sequence 3 07 080), as the SYNOP form does from
    ''' its fields. Time is the slot Synop_Create chose (utc), the date the local clock. A sensor
    ''' the station lacks leaves its group empty; each value has its own Try.
    ''' </summary>
    Public Sub _assign_bufr_parameters_synop(ByVal bufr As MDL_BUFR_CODES.CLS_SYNOP_BUFR)
        Dim T As Object = _synop_sensor("Air Temperature")
        Dim RH As Object = _synop_sensor("rel. Humidity")
        Dim Td As Object = _synop_sensor("Dewpoint")
        Dim P As Object = _synop_sensor("Air Pressure")
        Dim QFF As Object = _synop_sensor("QFF")
        Dim WD As Object = _synop_sensor("Wind Direction")
        Dim WS As Object = _synop_sensor("Wind Speed")

        ' The 00 slot chosen in the evening is the next day's, so its date is tomorrow's.
        Dim _date As Date = If(utc = "00" AndAlso Now.Hour > 12, Now.AddDays(1), Now)
        mysyn.SetParameter(cSYNOP_IR.SynopParameters.Day, _date.Day)
        mysyn.SetParameter(cSYNOP_IR.SynopParameters.StationCode, CStr(stWmocode))
        mysyn.SetParameter(cSYNOP_IR.SynopParameters.Time, utc)
        Try
            mysyn.SetParameter(cSYNOP_IR.SynopParameters.WindSpeedUnit_iw, GetRegKey(regAdd, "Windunit"))
        Catch ex As Exception
            WriteLogStandardReports("synop Windunit err: " & ex.Message)
        End Try

        ' A dew point only from T and RH when the station has no dew point sensor.
        Try
            If Td Is Nothing AndAlso T IsNot Nothing AndAlso RH IsNot Nothing Then Td = Math.Round(DEWPOINT(T, VAPORPRESSURE(T, RH)), 1)
        Catch ex As Exception
            WriteLogStandardReports("synop dewpoint err: " & ex.Message)
        End Try

        _synop_set(cSYNOP_IR.SynopParameters.AirTemperature, T, -50, 50)
        _synop_set(cSYNOP_IR.SynopParameters.DewPoint, Td, -50, 50)
        _synop_set(cSYNOP_IR.SynopParameters.RelativeHumidity, RH, 1, 100)
        _synop_set(cSYNOP_IR.SynopParameters.WindDirection, WD, 0, 360)
        _synop_set(cSYNOP_IR.SynopParameters.WindSpeed, WS, 0, 60)
        _synop_set(cSYNOP_IR.SynopParameters.QFF, QFF, 900, 1300)
        ' The pressures 3, 2 and 1 hours ago go in first, so the tendency group is worked out
        ' when the present pressure is set.
        For h As Integer = 3 To 1 Step -1
            Try
                Dim tbl As New DataTable
                DatabaseLayer.tblFRC_Pressure_1_2_3_NoQuality(tbl, stWmocode, "Air Pressure", Format(Now.AddMinutes(-60 * h - 10), "yyyy-MM-dd HH:mm:ss"), Format(Now.AddMinutes(-60 * h + 10), "yyyy-MM-dd HH:mm:ss"))
                mysyn.SetParameter(CType(cSYNOP_IR.SynopParameters.AirPressure_1h + h - 1, cSYNOP_IR.SynopParameters), Math.Round(CDbl(tbl.Rows(0)("Value")), 1), 680, 1100)
            Catch ex As Exception
                WriteLogStandardReports("synop pressure " & h & "h ago: " & ex.Message)
            End Try
        Next
        _synop_set(cSYNOP_IR.SynopParameters.AirPressure, P, 680, 1100)

        Dim block As Integer = CInt(stWmocode) \ 1000
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.WMO_block_number_307080_301090_301004_001001, block, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.WMO_station_number_307080_301090_301004_001002, CInt(stWmocode Mod 1000), 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Station_or_site_name_307080_301090_301004_001015, stName, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Type_of_station_307080_301090_301004_002001, 0, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Year_307080_301090_301011_004001, _date.Year, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Month_307080_301090_301011_004002, _date.Month, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Day_307080_301090_301011_004003, _date.Day, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Hour_307080_301090_301012_004004, CInt(Val(utc)), 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Minute_307080_301090_301012_004005, 0, 1, True)
        Try
            ' Latitude and longitude are kept as degrees.minutes: "35.30" is 35.5 degrees.
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Latitude___high_accuracy___307080_301090_301021_005001, CDbl(stLattittude.Split(".").First) + Val((stLattittude & ".0").Split(".")(1)) / 60, 1, True)
            bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Longitude___high_accuracy___307080_301090_301021_006001, CDbl(stLongtude.Split(".").First) + Val((stLongtude & ".0").Split(".")(1)) / 60, 1, True)
        Catch ex As Exception
            WriteLogStandardReports("synop bufr position err: " & ex.Message)
        End Try
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Height_of_station_ground_above_mean_sea_level_307080_301090_007030, stHeight, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Height_of_barometer_above_mean_sea_level_307080_301090_007031, stHeight, 1, True)
        If P IsNot Nothing Then bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Pressure___at_station_level___307080_302031_302001_010004, P * 100, 1, True)
        If QFF IsNot Nothing Then bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Pressure_reduced_to_mean_sea_level_307080_302031_302001_010051, QFF * 100, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Height_of_sensor_above_local_ground___for_temperature_and_humidity_measurement___307080_302035_302032_007032, 2, 1, True)
        If T IsNot Nothing Then bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Temperature_or_dry_bulb_temperature___scale_2___307080_302035_302032_012101, T + 273.15, 1, True)
        If Td IsNot Nothing Then bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Dew_point_temperature___scale_2___307080_302035_302032_012103, Td + 273.15, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Relative_humidity_307080_302035_302032_013003, RH, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Wind_direction_307080_302043_302042_011001, WD, 1, True)
        bufr.SetParameter(MDL_BUFR_CODES.CLS_SYNOP_BUFR.Parameters.Wind_speed_307080_302043_302042_011002, WS, 1, True)
    End Sub

    ''' <summary>
    ''' A value the station has goes into the text report with its bounds; a missing one leaves
    ''' the group empty without a range error.
    ''' </summary>
    Private Sub _synop_set(ByVal parameter As cSYNOP_IR.SynopParameters, ByVal value As Object, ByVal minimum As Object, ByVal maximum As Object)
        If value IsNot Nothing Then mysyn.SetParameter(parameter, value, minimum, maximum)
    End Sub

    ''' <summary>
    ''' The sensor's latest value, or Nothing when the station has no sensor of that alias.
    ''' </summary>
    Private Function _synop_sensor(ByVal aliasName As String) As Object
        Try
            Dim tbl As New DataTable
            DatabaseLayer.GettblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName(tbl, stWmocode, aliasName)
            WriteLogStandardReports("synop " & aliasName & ": " & tbl.Rows(0)("SensorValue"))
            Return CDbl(tbl.Rows(0)("SensorValue"))
        Catch ex As Exception
            WriteLogStandardReports("synop " & aliasName & " err: " & ex.Message)
            Return Nothing
        End Try
    End Function

End Module
