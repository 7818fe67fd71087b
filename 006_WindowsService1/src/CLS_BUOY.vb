' Collects buoy observations one parameter at a time and turns them into a single fixed-format
' text report framed by ZCZC and NNNN. SetParameter checks each raw value, records that it was
' supplied, and stores it as a preformatted code string in one of five nested section objects.
' GenerateReport then reads those strings and emits a section's group when its field has the
' expected width or its parameter was supplied, padding missing digits with slashes. Some fields
' depend on others set earlier: ID before the maritime zone, and the wind speed unit before the
' wind speed. Salinity and current rows are appended to lists and never cleared, so they
' accumulate across calls.
Imports WindowsService1.MDL_Main

''' <summary>
''' Every field and nested list is created per instance, so a new instance starts with empty
''' sections, no recorded parameters and empty salinity and current lists.
''' </summary>
Public Class CLS_BUOY
#Region "public properties"
    ''' <summary>
    ''' Station identifier written into the header line after SSVF46. The maritime zone case also
    ''' checks it against fixed lists, so it must be set before S0_MaritimeZone.
    ''' </summary>
    Public ID As String
    ''' <summary>
    ''' Correction count for the header: 1, 2 and 3 append CCA, CCB and CCC through Choose, and 0
    ''' appends nothing.
    ''' </summary>
    Public COR As Integer = 0
    ''' <summary>
    ''' Each section object holds only already formatted strings: SetParameter writes them and
    ''' GenerateReport reads them in section order.
    ''' </summary>
    Public Section_0 As New CLS_Section_0
    Public Section_1 As New CLS_Section_1
    Public Section_2 As New CLS_Section_2
    Public Section_3 As New CLS_Section_3
    Public Section_4 As New CLS_Section_4

    ''' <summary>
    ''' Station pressure three hours earlier, held as four digits of tenths modulo 10000 like
    ''' P0P0P0P0. When the tendency fields are blank, GenerateReport compares it with the current
    ''' station pressure to derive them.
    ''' </summary>
    Public PressureAtStationLevel_ThreeHoursAgo As String = ""
#End Region

#Region "private properties"
    ''' <summary>
    ''' Minimum and maximum from the latest SetParameter call for each parameter, replaced on every
    ''' call.
    ''' </summary>
    Private _ranges As New Dictionary(Of Parameters, KeyValuePair(Of Object, Object))
    ''' <summary>
    ''' Raw value from the latest SetParameter call for each parameter, recorded even when the value
    ''' is later rejected. GenerateReport treats a key here as a request to emit that group, even if
    ''' its field stayed empty.
    ''' </summary>
    Private _values As New Dictionary(Of Parameters, Object)

    ''' <summary>
    ''' Lookup texts for code figures; each entry begins with its figure, or a slash for missing,
    ''' followed by its meaning.
    ''' </summary>
    Private _AN() As String = {"0 Cup rotor", _
                               "1 Propeller rotor", _
                               "2 Wind Observation through Ambient Noise (WOTAN)", _
                               "/ Missing value (coded 15 in BUFR)"}

    Private _BtBt() As String = {"00 Unspecified drifting buoy", _
                                 "01 Standard Lagrangian drifter (Global Drifter Programme)", _
                                 "02 Standard FGGE-type drifting buoy (non-Lagrangian meteorological drifting buoy)", _
                                 "03 Wind measuring FGGE-type drifting buoy (non-Lagrangian meteorological drifting buoy)", _
                                 "04 Ice float", _
                                 "05–07 Reserved", _
                                 "08 Unspecified subsurface float", _
                                 "09 SOFAR", _
                                 "10 ALACE", _
                                 "11 MARVOR", _
                                 "12 RAFOS", _
                                 "13–15 Reserved", _
                                 "16 Unspecified moored buoy", _
                                 "17 Nomad", _
                                 "18 3-metre discus", _
                                 "19 10–12-metre discus", _
                                 "20 ODAS 30 series", _
                                 "21 ATLAS (e.g. TAO area)", _
                                 "22 TRITON", _
                                 "23 Reserved", _
                                 "24 Omnidirectional wave rider", _
                                 "25 Directional wave rider", _
                                 "26 Subsurface ARGO float", _
                                 "27–62 Reserved", _
                                 "// Missing value (coded 63 in BUFR)"}

    ''' <summary>
    ''' Thirty-seven direction texts: 00 for calm, then figures 01 to 36 each covering a ten-degree
    ''' span.
    ''' </summary>
    Private _dd() As String = {"00 Calm", _
                               "01 5°W – 15°W", _
                               "02 15°W – 25°W", _
                               "03 25°W – 35°W", _
                               "04 35°W – 45°W", _
                               "05 45°W – 55°W", _
                               "06 55°W – 65°W", _
                               "07 65°W – 75°W", _
                               "08 75°W – 85°W", _
                               "09 85°W – 95°W", _
                               "10 95°W – 105°W", _
                               "11 105°W – 115°W", _
                               "12 115°W – 125°W", _
                               "13 125°W – 135°W", _
                               "14 135°W – 145°W", _
                               "15 145°W – 155°W", _
                               "16 155°W – 165°W", _
                               "17 165°W – 175°W", _
                               "18 175°W – 175°E", _
                               "19 175°E – 165°E", _
                               "20 165°E – 155°E", _
                               "21 155°E – 145°E", _
                               "22 145°E – 135°E", _
                               "23 135°E – 125°E", _
                               "24 125°E – 115°E", _
                               "25 115°E – 105°E", _
                               "26 105°E – 95°E", _
                               "27 95°E – 85°E", _
                               "28 85°E – 75°E", _
                               "29 75°E – 65°E", _
                               "30 65°E – 55°E", _
                               "31 55°E – 45°E", _
                               "32 45°E – 35°E", _
                               "33 35°E – 25°E", _
                               "34 25°E – 15°E", _
                               "35 15°E – 5°E", _
                               "36 5°E – 5°W"}

    Private _Ip() As String = {"0 Sea station", _
                               "1 Automatic data buoy", _
                               "2 Aircraft", _
                               "3 Satellite"}

    Private _k2() As String = {"0 No salinity measured", _
                               "1 In situ sensor, accuracy better than 0.020/00", _
                               "2 In situ sensor, accuracy less than 0.020/00", _
                               "3 Sample analysis"}

    Private _k3() As String = {"1 Instantaneous", _
                               "2 Averaged over 3 minutes or less", _
                               "3 Averaged over more than 3 minutes, but 6 at the most between H–1 and H", _
                               "4 Averaged over more than 6 minutes, but 12 at the most", _
                               "5 Instantaneous", _
                               "6 Averaged over 3 minutes or less", _
                               "7 Averaged over more than 3 minutes, but 6 at the most between H–2 and H–1", _
                               "8 Averaged over more than 6 minutes, but 12 at the most", _
                               "9 Vector or Doppler current profiling method not used"}

    Private _k5() As String = {"0 Reserved", _
                               "1* ADCP (Acoustic Doppler Current Profiler)", _
                               "2 GEK (Geomagnetic ElectroKinetograph)", _
                               "3 Ship’s set and drift determined by fixes 3–6 hours apart", _
                               "4 Ship’s set and drift determined by fixes more than 6 hours but less than 12 hours apart", _
                               "5 Drift of buoy", _
                               "6 ADCP (Acoustic Doppler Current Profiler)"}

    Private _k6() As String = {"0 Ship’s motion removed by averaging", _
                               "1 Ship’s motion removed by motion compensation Ship’s velocity removed by bottom tracking", _
                               "2 Ship’s motion not removed", _
                               "3 Ship’s motion removed by averaging", _
                               "4 Ship’s motion removed by motion compensation Ship’s velocity removed by navigation", _
                               "5 Ship’s motion not removed", _
                               "6 Doppler current profiling method not used", _
                               "7–9 Reserved"}

    Private _Pw() As String = {"0 10 seconds", _
                               "1 11 seconds", _
                               "2 12 seconds", _
                               "3 13 seconds", _
                               "4 14 seconds or more", _
                               "5 5 seconds or less", _
                               "6 6 seconds", _
                               "7 7 seconds", _
                               "8 8 seconds", _
                               "9 9 seconds", _
                               "/ Calm or period not determined"}

    Private _QA() As String = {"0 Radius ≥ 1500 m", _
                               "1 500 m ≤ Radius < 1500 m", _
                               "2 250 m ≤ Radius < 500 m", _
                               "3 Radius < 250 m", _
                               "/ Location quality class information not avaiLabel"}

    Private _QL() As String = {"0 The value transmitted at the beginning of the report is a reliable value (location made over two satellite passes)", _
                               "1 The values at the beginning of the report are the latest known values (no location over the corresponding pass)", _
                               "2 Dubious quality. The location was made over one pass only; a second solution is possible in five per cent of the cases"}

    Private _QN() As String = {"0 Good quality (several identical reports have been received)", _
                               "1 Dubious quality (no identical reports)"}

    Private _QP() As String = {"0 Value within specified limits", _
                               "1 Value outside specified limits"}

    Private _Qz() As String = {"0 Depth are not corrected", _
                               "1 Depth are corrected", _
                               "/ Missing"}

    Private _QTW() As String = {"0 Value within limits", _
                                 "1 Value outside limits"}


    ''' <summary>
    ''' Only the odd quadrant figures 1, 3, 5 and 7 have entries.
    ''' </summary>
    Private _Qc() As String = {"1 North East",
                                "3 South East",
                                "5 South West",
                                "7 North West"}
    Private _Q() As String = {"0 Data not checked",
                              "1 Data good", _
                              "2 Data inconsistent", _
                              "3 Data doubtful", _
                              "4 Data wrong", _
                              "5 Data value has been changed"}

    Private _Q2_Q4() As String = {"0 Value within limits",
                                  "1 Value outside limits",
                                  "4780" _
                                , "XtXt Type of drogue" _
                                , "Code" _
                                , "figure" _
                                , "0 Unspecified drogue" _
                                , "1 Holey sock" _
                                , "2 TRISTAR" _
                                , "3 Window shade" _
                                , "4 Parachute" _
                                , "5 Non-Lagrangian sea anchor" _
                                , "6–30 Reserved (to be developed)" _
                                , "// Missing value (coded 31 in BUFR)"}
#End Region

#Region "public method"
    ''' <summary>
    ''' Stores one observation. It first records the value and range, then leaves the sections
    ''' untouched if the value is out of range, a missing-value marker, blank, or an empty array.
    ''' Otherwise it formats the value into the matching section field. Numeric inputs go through
    ''' Val, so a leading number in a string is read and anything else counts as zero.
    ''' </summary>
    Public Sub SetParameter(parameter As Parameters, value As Object, Optional minimum As Object = Nothing, Optional maximum As Object = Nothing)
        ' Earlier entries are removed so each parameter keeps only its latest value and range.
        ' This runs before any validation, so a rejected value still marks the parameter as
        ' supplied for GenerateReport.
        If _ranges.ContainsKey(parameter) Then _ranges.Remove(parameter)
        If _values.ContainsKey(parameter) Then _values.Remove(parameter)
        _ranges.Add(parameter, New KeyValuePair(Of Object, Object)(minimum, maximum))
        _values.Add(parameter, value)
        ' Range checks compare Val results and run only when a bound is given. Example: with
        ' minimum 0 and maximum 100, the value 120 is recorded in _values but never reaches its
        ' section field.
        If minimum IsNot Nothing AndAlso Val(value) < Val(minimum) Then Exit Sub
        If maximum IsNot Nothing AndAlso Val(value) > Val(maximum) Then Exit Sub
        Try
            ' Nothing, blank text, -9999, -99999, -999999 and NaN are treated as missing. For
            ' array values CStr throws, and the empty Catch lets them through to the array test
            ' below.
            If value Is Nothing OrElse CStr(value).Trim = "" OrElse Val(value) = -9999 OrElse Val(value) = -99999 OrElse Val(value) = -999999 OrElse Single.IsNaN(Val(value)) OrElse Double.IsNaN(Val(value)) Then Exit Sub
        Catch ex As Exception
        End Try
        Try
            ' An array is skipped when it has no elements or every element trims to empty text. If
            ' an element cannot be trimmed, the exception is swallowed and the value continues.
            If TypeOf (value) Is Array AndAlso Not TypeOf (value) Is String Then
                If (CType(value, Object())).Length = 0 OrElse (CType(value, Object())).All(Function(a) CType(a, String).Trim.Length = 0) Then Exit Sub
            End If
        Catch ex As Exception

        End Try
        If minimum IsNot Nothing AndAlso Val(value) < Val(minimum) Then Exit Sub
        If maximum IsNot Nothing AndAlso Val(value) > Val(maximum) Then Exit Sub
        ' Each case formats into the width that GenerateReport later pads or cuts with slashes.
        ' Cases that copy the value unchanged expect the caller to pass a ready code figure.
        Select Case parameter
            Case Parameters.ID
                ID = value
            Case Parameters.COR
                COR = Val(value)
            Case Parameters.PressureAtStationLevel_ThreeHoursAgo
                ' Pressure is kept in tenths and only the last four digits are stored. Example:
                ' 1013.2 gives 10132, Mod 10000 leaves 132, and the result is 0132.
                PressureAtStationLevel_ThreeHoursAgo = Format(MyMath.round(Val(value) * 10, 0) Mod 10000, "0000")
            Case Parameters.S0_MaritimeZone
                ' Prefixing two slashes and taking two characters from position value.Length keeps
                ' the last two characters and pads short input. Example: "5" gives "//5", and
                ' Substring(1, 2) gives "/5"; "123" gives "23".
                Section_0.A1bw_MaritimeZone = ("//" + value).Substring(value.Length, 2)
                If Section_0.A1bw_MaritimeZone <> "23" AndAlso Section_0.A1bw_MaritimeZone <> "24" Then
                    ' Any zone other than 23 or 24 is replaced by the one tied to the current ID,
                    ' or by slashes when the ID is in neither list.
                    If {"OIBB", "OIKB", "OIZH", "OIAW"}.Contains(ID) Then
                        Section_0.A1bw_MaritimeZone = "23"
                    ElseIf {"MASA", "OING", "OIGG"}.Contains(ID) Then
                        Section_0.A1bw_MaritimeZone = "24"
                    Else
                        Section_0.A1bw_MaritimeZone = "//"
                    End If
                End If
            Case Parameters.S0_BouyNumber
                ' Three digits with leading zeros, so 7 becomes 007.
                Section_0.nbnbnb_BouyNumber = Format(Val(value), "000")
            Case Parameters.S0_Day
                Section_0.YY_Day = Format(Val(value), "00")
            Case Parameters.S0_Month
                Section_0.MM_Month = Format(Val(value), "00")
            Case Parameters.S0_Year
                ' Uses the last digit of the current system year, for example 2 for a year ending
                ' in 2. The passed value only matters for the checks above.
                Section_0.J_Year = Now.Year Mod 10
            Case Parameters.S0_Hour
                Section_0.GG_Hour = Format(Val(value), "00")
            Case Parameters.S0_Minute
                Section_0.gg_Minute = Format(Val(value), "00")
            Case Parameters.S0_WindSpeedUnit
                Section_0.iw_WindSpeedUnit = value
            Case Parameters.S0_QuadrantOfTheGlobe
                Section_0.Qc_QuadrantOfTheGlobe = value
            Case Parameters.S0_Latitude
                ' Expects degrees.minutes.seconds in three dot-separated parts; any other shape
                ' leaves the latitude unchanged.
                Dim str0() As String = value.Split(".")
                If str0.Length = 3 Then
                    ' Minutes and seconds become thousandths of a degree: 30*60 + 0 = 1800, and
                    ' 1800 / 3.6 = 500. So "35.30.0" gives 35 and 500, which is 35500. The padded
                    ' string is cut to five characters.
                    Section_0.LaLaLaLaLa_Latitude = (Format(Val(str0(0)), "00") & Format(Math.Floor((Val(str0(1)) * 60 + Val(str0(2))) / 3.6), "000") & "/////").Substring(0, 5)
                End If
            Case Parameters.S0_Longitude
                Dim str0() As String = value.Split(".")
                If str0.Length = 3 Then
                    ' Same conversion as latitude with three degree digits: "51.15.36" gives 15*60
                    ' + 36 = 936, 936 / 3.6 = 260, and the result is 051260.
                    Section_0.LoLoLoLoLoLo_Longitude = (Format(Val(str0(0)), "000") & Format(Math.Floor((Val(str0(1)) * 60 + Val(str0(2))) / 3.6), "000") & "//////").Substring(0, 6)
                End If
            Case Parameters.S0_QualityControlIndicatorForPosition
                Section_0.Ql_QualityControlIndicatorForPosition = value
            Case Parameters.S0_QualityControlIndicatorForTime
                Section_0.Qt_QualityControlIndicatorForTime = value
            Case Parameters.S0_LocationQualityClass
                Section_0.QA_LocationQualityClass = value

            Case Parameters.S1_QualityControlIndicator
                Section_1.Qd_QualityControlIndicator = value
            Case Parameters.S1_PositionOfTheGroup
                Section_1.Qx_PositionOfTheGroup = value
            Case Parameters.S1_WindDirection
                ' Direction is stored in tens of degrees. A result of 00 is replaced by 360, and
                ' GenerateReport later emits only its first two characters, 36.
                If Format(MyMath.round(Val(value) / 10), "00") = "00" Then
                    Section_1.dd_WindDirection = 360
                Else
                    Section_1.dd_WindDirection = Format(MyMath.round(Val(value) / 10), "00")
                End If
            Case Parameters.S1_WindSpeed
                ' When Val(iw) is 3 or more the speed is scaled by the fixed factor, capped at 99,
                ' and formatted to two digits by Format's rounding. Example: 10 with unit 4 gives
                ' 19.44, which becomes 19.
                Section_1.ff_WindSpeed = Format(Math.Min(99, Val(value) * IIf(Val(Section_0.iw_WindSpeedUnit) >= 3, 1.9438444924406, 1)), "00")
            Case Parameters.S1_Temperature
                ' A leading sign digit (0 for zero or above, 1 below) is followed by the absolute
                ' value in tenths. Example: -2.5 gives 1 and 025, which is 1025.
                Section_1.SnTTT_Temperature = IIf(Val(value) >= 0, "0", "1") + Format(Math.Abs(MyMath.round(Val(value) * 10)), "000")
            Case Parameters.S1_DewPointTemperature
                Section_1.SnTdTdTd_DewPointTemperature = IIf(Val(value) >= 0, "0", "1") + Format(Math.Abs(MyMath.round(Val(value) * 10)), "000")
            Case Parameters.S1_RelativeHumidity
                ' Humidity is rounded to three digits, so 85.4 becomes 085.
                Section_1.UUU_RelativeHumidity = Format(MyMath.round(Val(value)), "000")
            Case Parameters.S1_StationLevelPressure
                ' Like the pressure three hours ago, this keeps four digits of tenths: 998.5 gives
                ' 9985, and 1013.2 gives 0132.
                Section_1.P0P0P0P0_StationLevelPressure = Format(MyMath.round(Val(value) * 10) Mod 10000, "0000")
            Case Parameters.S1_AirPressureAtMeanSeaLevel
                Section_1.PPPP_AirPressureAtMeanSeaLevel = Format(MyMath.round(Val(value) * 10) Mod 10000, "0000")
            Case Parameters.S1_PressureTendencyOverThePastThreeHours
                Section_1.a_PressureTendencyOverThePastThreeHours = value
            Case Parameters.S1_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation
                ' The tendency amount is stored in tenths, so 1.5 becomes 015.
                Section_1.ppp_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation = Format(MyMath.round(Val(value) * 10), "000")


            Case Parameters.S2_QualityControlIndicator
                Section_2.Qd_QualityControlIndicator = value
            Case Parameters.S2_PositionOfTheGroup
                Section_2.Qx_PositionOfTheGroup = value
            Case Parameters.S2_SeaSurfaceTemperature
                ' Sea temperature uses the same sign digit and tenths as air temperature: 18.3
                ' gives 0183.
                Section_2.SnTwTwTw_SeaSurfaceTemperature = IIf(Val(value) >= 0, "0", "1") + Format(Math.Abs(MyMath.round(Val(value) * 10)), "000")
            Case Parameters.S2_PeriodOfWaves_PwaPwa
                Section_2.PwaPwa_PeriodOfWaves = Format(MyMath.round(Val(value)), "00")
            Case Parameters.S2_HeightOfWaves_HwaHwa
                ' Height is doubled before rounding, so 1.5 becomes 03.
                Section_2.HwaHwa_HeightOfWaves = Format(MyMath.round(Val(value) * 2), "00")
            Case Parameters.S2_PeriodOfWaves_PwaPwaPwa
                ' Period is kept in tenths with three digits, so 7.5 becomes 075.
                Section_2.PwaPwaPwa_PeriodOfWaves = Format(MyMath.round(Val(value) * 10), "000")
            Case Parameters.S2_HeightOfWaves_HwaHwaHwa
                Section_2.HwaHwaHwa_HeightOfWaves = Format(MyMath.round(Val(value) * 10), "000")

            Case Parameters.S3_QualityControlIndicatorForTemperatureOrSalinityProfile
                Section_3.Qd1_QualityControlIndicatorForTemperatureOrSalinityProfile = value
            Case Parameters.S3_QualityControlIndicatorForCurrentProfile
                Section_3.Qd2_QualityControlIndicatorForCurrentProfile = value
            Case Parameters.S3_MethodOfSalinityOrDepthMeasurement
                Section_3.k2_MethodOfSalinityOrDepthMeasurement = value
            Case Parameters.S3_Salinity
                ' The array holds depth, temperature and salinity in that order. Each call adds
                ' one row with a four-digit depth, and the branches differ only in which of the
                ' other two values are blank.
                Dim arr() As Object = CType(value, Object())
                ' With both temperature and salinity blank, the row carries only the depth and
                ' slashes.
                If arr(1) = "" And arr(2) = "" Then
                    Section_3.Salinity.Add(New CLS_Section_3.CLS_Salinity With {.znznznzn_SelectedDepths = Format(MyMath.round(Val(arr(0))), "0000"),
                                                                                .TnTnTnTn_TemperatureAtSelectedDepths = IIf(CStr(arr(1)).Replace("+", "").Replace("-", "").Length - CStr(arr(1)).Replace("+", "").Replace("-", "").IndexOf(".") > 2 AndAlso CStr(arr(1)).IndexOf(".") >= 0, "////", "////"),
                                                                                .SnSnSnSn_SalinityAtSelectedDepths = "////"})
                ElseIf arr(1) = "" Then
                    Section_3.Salinity.Add(New CLS_Section_3.CLS_Salinity With {.znznznzn_SelectedDepths = Format(MyMath.round(Val(arr(0))), "0000"),
                                                                                .TnTnTnTn_TemperatureAtSelectedDepths = IIf(CStr(arr(1)).Replace("+", "").Replace("-", "").Length - CStr(arr(1)).Replace("+", "").Replace("-", "").IndexOf(".") > 2 AndAlso CStr(arr(1)).IndexOf(".") >= 0, "////", "////"),
                                                                                .SnSnSnSn_SalinityAtSelectedDepths = Format(MyMath.round(Val(arr(2)) * 100), "0000")})
                ElseIf arr(2) = "" Then
                    Section_3.Salinity.Add(New CLS_Section_3.CLS_Salinity With {.znznznzn_SelectedDepths = Format(MyMath.round(Val(arr(0))), "0000"),
                                                                                .TnTnTnTn_TemperatureAtSelectedDepths = IIf(CStr(arr(1)).Replace("+", "").Replace("-", "").Length - CStr(arr(1)).Replace("+", "").Replace("-", "").IndexOf(".") > 2 AndAlso CStr(arr(1)).IndexOf(".") >= 0, Format(Math.Abs(MyMath.round(Val(arr(1)) * 100)) + IIf(Val(arr(1)) < 0, 5000, 0), "0000"), Format(Math.Abs(MyMath.round(Val(arr(1)) * 10)) + IIf(Val(arr(1)) < 0, 500, 0), "000") & "/"),
                                                                                .SnSnSnSn_SalinityAtSelectedDepths = "////"})
                Else
                    Section_3.Salinity.Add(New CLS_Section_3.CLS_Salinity With {.znznznzn_SelectedDepths = Format(MyMath.round(Val(arr(0))), "0000"),
                                                                                .TnTnTnTn_TemperatureAtSelectedDepths = IIf(CStr(arr(1)).Replace("+", "").Replace("-", "").Length - CStr(arr(1)).Replace("+", "").Replace("-", "").IndexOf(".") > 2 AndAlso CStr(arr(1)).IndexOf(".") >= 0, Format(Math.Abs(MyMath.round(Val(arr(1)) * 100)) + IIf(Val(arr(1)) < 0, 5000, 0), "0000"), Format(Math.Abs(MyMath.round(Val(arr(1)) * 10)) + IIf(Val(arr(1)) < 0, 500, 0), "000") & "/"),
                                                                                .SnSnSnSn_SalinityAtSelectedDepths = Format(MyMath.round(Val(arr(2)) * 100), "0000")})

                End If


            Case Parameters.S3_DurationAndTimeOfCurrentMeasurement
                Section_3.k3_DurationAndTimeOfCurrentMeasurement = value
            Case Parameters.S3_MethodOfRemovingTheVelocityAndMotionOfTheShipOrBuoyFromCurrentMeasurement
                Section_3.k6_MethodOfRemovingTheVelocityAndMotionOfTheShipOrBuoyFromCurrentMeasurement = value
            Case Parameters.S3_Current
                ' The array holds depth, direction and speed. A direction whose first character is
                ' not a digit, such as a slash, is stored as 99. Otherwise it is stored in tens of
                ' degrees, so 245 becomes 24 or 25 depending on rounding.
                Dim arr() As Object = CType(value, Object())
                Section_3.Current.Add(New CLS_Section_3.CLS_Current With {.znznznzn_SelectedDepths = Format(MyMath.round(Val(arr(0))), "0000"),
                                                                                .dndn_TrueDirectionFromWhichWindIsBlowingAtSpecifiedLevelsStartingWithSurfaceLevel = IIf(CStr(arr(1)).Length > 0 AndAlso Not Char.IsNumber(CStr(arr(1))(0)), "99", Format(MyMath.round(Val(arr(1)) / 10), "00")),
                                                                                .cncncn_SpeedOfTheCurrentAtSelectedDepths = Format(MyMath.round(Val(arr(2))), "000")})
            Case Parameters.S4_QualityOfThePressureMeasurement
                Section_4.QP_QualityOfThePressureMeasurement = value
            Case Parameters.S4_QualityOfTheHousekeepingParameter
                Section_4.Q2_QualityOfTheHousekeepingParameter = value
            Case Parameters.S4_QualityOfTheMeasurementOfTheWaterSurfaceTemperature
                Section_4.QTW_QualityOfTheMeasurementOfTheWaterSurfaceTemperature = value
            Case Parameters.S4_QualityOfTheMeasurementOfAirTemperature
                Section_4.Q4_QualityOfTheMeasurementOfAirTemperature = value
            Case Parameters.S4_QualityOfTheBuoySatelliteTransmission
                Section_4.QN_QualityOfTheBuoySatelliteTransmission = value
            Case Parameters.S4_QualityOfLocation
                Section_4.QL_QualityOfLocation = value
            Case Parameters.S4_LocationQualityClass
                Section_4.QA_LocationQualityClass = value
            Case Parameters.S4_IndicatorOfDepthCorrection
                Section_4.QZ_IndicatorOfDepthCorrection = value
            Case Parameters.S4_HydrostaticPressureOfLowerEndOfCable
                ' Cable pressure and cable length are rounded to four digits with leading zeros.
                Section_4.ZhZhZhZh_HydrostaticPressureOfLowerEndOfCable = Format(MyMath.round(Val(value)), "0000")
            Case Parameters.S4_LengthOfCable
                Section_4.ZcZcZcZc_LengthOfCable = Format(MyMath.round(Val(value)), "0000")
            Case Parameters.S4_TypeOfBuoy
                ' Buoy and drogue types are zero-padded to two digits without rounding, so 5
                ' becomes 05.
                Section_4.BtBt_TypeOfBuoy = Format(Val(value), "00")
            Case Parameters.S4_TypeOfDrogue
                Section_4.XtXt_TypeOfDrogue = Format(Val(value), "00")
            Case Parameters.S4_AnemometerHeightExpressedInDecimetres
                ' The markers /// and 999 pass through as they are; any other value is multiplied
                ' by ten, so 3.5 becomes 035.
                If value = "///" Then
                    Section_4.AhAhAh_AnemometerHeightExpressedInDecimetres = "///"
                ElseIf value = "999" Then
                    Section_4.AhAhAh_AnemometerHeightExpressedInDecimetres = "999"
                Else
                    Section_4.AhAhAh_AnemometerHeightExpressedInDecimetres = Format(MyMath.round(Val(value) * 10), "000")
                End If
            Case Parameters.S4_TypeOfAnemometer
                ' Keeps the first character of the value, or a slash if the value is empty.
                Section_4.AN_TypeOfAnemometer = (value + "/")(0)
            Case Parameters.S4_DriftingSpeed
                ' A zero drift speed forces the drift direction to 00. Together with the check in
                ' the next case, this gives the same result whichever of the two parameters is set
                ' first.
                Section_4.VBVB_DriftingSpeed = Format(MyMath.round(Val(value)), "00")
                If Val(value) = 0 Then Section_4.dBdB_DriftDirectionOfTheBuoy = "00"
            Case Parameters.S4_DriftDirectionOfTheBuoy
                ' Uses the speed already stored, so a direction set after a zero speed still
                ' becomes 00.
                If Val(Section_4.VBVB_DriftingSpeed) = 0 Then
                    Section_4.dBdB_DriftDirectionOfTheBuoy = "00"
                Else
                    Section_4.dBdB_DriftDirectionOfTheBuoy = Format(MyMath.round(Val(value) / 10), "00")
                End If
            Case Parameters.S4_InformationOnTheEngineeringStatusOfTheBuoy
                ' Engineering status is rounded to four digits.
                Section_4.ViViViVi_InformationOnTheEngineeringStatusOfTheBuoy = Format(MyMath.round(Val(value)), "0000")
            Case Parameters.S4_LengthOfTheCableAtWhichTheDrogueIsAttached
                Section_4.ZdZdZd_LengthOfTheCableAtWhichTheDrogueIsAttached = Format(MyMath.round(Val(value)), "000")
        End Select

    End Sub

    ''' <summary>
    ''' Builds the report text from the current section fields in fixed order: header, section 0,
    ''' then the groups introduced by 111, 222, 333 and 444, and finally the end marker. When the
    ''' tendency fields are blank it fills them from the pressure three hours ago, so calling it
    ''' changes Section_1. The wind direction is also set to 00 when the wind speed is zero.
    ''' </summary>
    Public Function GenerateReport() As String
        '1---------------------------------------------------------------------
        Dim _text As String = "ZCZC "
        ' The header line holds the number from GetZCZCNumber, then SSVF46, the ID and day-hour
        ' followed by 00. The correction suffix is added on the next line.
        Dim _temp1 As String = GetZCZCNumber() & vbCrLf & "SSVF46 " & ID & " " & Section_0.YY_Day & Section_0.GG_Hour & "00"
        ' Choose maps COR 1, 2 and 3 to CCA, CCB and CCC. Any larger COR makes Choose return
        ' Nothing.
        _text = _text & _temp1 + IIf(COR > 0, Choose(COR, " CCA", " CCB", " CCC"), "") + vbCrLf
        ' Section 0 groups are always written, even when their fields are empty.
        _text &= Section_0.MiMiMjMj
        _text &= " " & Section_0.A1bw_MaritimeZone & Section_0.nbnbnb_BouyNumber
        _text &= " " & Section_0.YY_Day & Section_0.MM_Month & Section_0.J_Year
        ' Appending a slash and taking character 0 gives the first character of a field, or a
        ' slash when it is empty. Single-character groups use this pattern throughout.
        _text &= " " & Section_0.GG_Hour & Section_0.gg_Minute & (Section_0.iw_WindSpeedUnit & "/")(0)
        _text &= " " & (Section_0.Qc_QuadrantOfTheGlobe & "/")(0) & Section_0.LaLaLaLaLa_Latitude
        _text &= " " & Section_0.LoLoLoLoLoLo_Longitude
        ' Group 6 packs the three position and time quality figures, followed by a closing slash.
        _text &= " " & "6" & (Section_0.Ql_QualityControlIndicatorForPosition & "/")(0) & (Section_0.Qt_QualityControlIndicatorForTime & "/")(0) & (Section_0.QA_LocationQualityClass & "/")(0) & "/"

        '2-------------------------------------------------------
        Dim group21 As String = " 111" & (Section_1.Qd_QualityControlIndicator & "/")(0) & (Section_1.Qx_PositionOfTheGroup & "/")(0)
        ' The wind group is skipped only when neither direction nor speed has its full
        ' two-character width and neither parameter was supplied. Inside that check, two empty
        ' fields are also skipped, which covers parameters that were supplied but rejected.
        If Not (Section_1.dd_WindDirection.Length <> 2 AndAlso Not _values.ContainsKey(Parameters.S1_WindDirection) AndAlso Section_1.ff_WindSpeed.Length <> 2 AndAlso Not _values.ContainsKey(Parameters.S1_WindSpeed)) Then
            If Section_1.dd_WindDirection = "" And Section_1.ff_WindSpeed = "" Then

            Else
                ' A speed of zero forces the direction to 00, replacing the 360 stored for a
                ' rounded-zero direction.
                If (Section_1.ff_WindSpeed <> "" AndAlso Val(Section_1.ff_WindSpeed) = 0) Or Section_1.ff_WindSpeed = "00" Then Section_1.dd_WindDirection = "00"
                ' Direction and speed are each cut or padded to two characters, so a stored 360 is
                ' written as 36.
                group21 &= " 0" & (Section_1.dd_WindDirection & "//").Substring(0, 2) & (Section_1.ff_WindSpeed & "//").Substring(0, 2)
            End If
        End If
        ' Each group here is emitted when its field has exactly its code width or its parameter
        ' key exists in _values. Otherwise it is left out, so a supplied but rejected value still
        ' appears as slashes.
        If Section_1.SnTTT_Temperature.Length <> 4 AndAlso Not _values.ContainsKey(Parameters.S1_Temperature) Then
        Else
            group21 &= " 1" & (Section_1.SnTTT_Temperature & "////").Substring(0, 4)
        End If
        ' The dew point is preferred. The humidity group, prefixed 29, is written only when no dew
        ' point is present.
        If Not (Section_1.SnTdTdTd_DewPointTemperature.Length <> 4 AndAlso Not _values.ContainsKey(Parameters.S1_DewPointTemperature)) Then
            group21 &= " 2" & (Section_1.SnTdTdTd_DewPointTemperature & "////").Substring(0, 4)
        ElseIf Section_1.UUU_RelativeHumidity.Length <> 3 AndAlso Not _values.ContainsKey(Parameters.S1_RelativeHumidity) Then
        Else
            group21 &= " 29" & (Section_1.UUU_RelativeHumidity & "///").Substring(0, 3)
        End If
        If Section_1.P0P0P0P0_StationLevelPressure.Length <> 4 AndAlso Not _values.ContainsKey(Parameters.S1_StationLevelPressure) Then
        Else
            group21 &= " 3" & (Section_1.P0P0P0P0_StationLevelPressure & "////").Substring(0, 4)
        End If
        If Section_1.PPPP_AirPressureAtMeanSeaLevel.Length <> 4 AndAlso Not _values.ContainsKey(Parameters.S1_AirPressureAtMeanSeaLevel) Then
        Else
            group21 &= " 4" & (Section_1.PPPP_AirPressureAtMeanSeaLevel & "////").Substring(0, 4)
        End If
        ' The tendency block runs when any of the tendency type, the tendency amount or the
        ' pressure three hours ago is present.
        If (Not (Section_1.a_PressureTendencyOverThePastThreeHours.Replace("/", "").Trim = "" AndAlso Not _values.ContainsKey(Parameters.S1_PressureTendencyOverThePastThreeHours))) OrElse Not ((Section_1.ppp_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation.Replace("/", "").Trim = "" AndAlso Not _values.ContainsKey(Parameters.S1_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation)) AndAlso (PressureAtStationLevel_ThreeHoursAgo.Replace("/", "").Trim = "" AndAlso Not _values.ContainsKey(Parameters.PressureAtStationLevel_ThreeHoursAgo))) Then
            ' A blank tendency type defaults to 4 and becomes 2 for a rise or 7 for a fall of
            ' station pressure. Example: 0132 now against 9985 earlier is a difference of +147, so
            ' the type becomes 2.
            If Section_1.a_PressureTendencyOverThePastThreeHours.Replace("/", "").Trim = "" AndAlso PressureAtStationLevel_ThreeHoursAgo <> "" Then
                Section_1.a_PressureTendencyOverThePastThreeHours = "4"
                If PressureDifference(Val(Section_1.P0P0P0P0_StationLevelPressure), Val(PressureAtStationLevel_ThreeHoursAgo)) > 0 Then Section_1.a_PressureTendencyOverThePastThreeHours = "2"
                If PressureDifference(Val(Section_1.P0P0P0P0_StationLevelPressure), Val(PressureAtStationLevel_ThreeHoursAgo)) < 0 Then Section_1.a_PressureTendencyOverThePastThreeHours = "7"
            End If
            ' A blank tendency amount becomes the absolute difference as three digits: +147 gives
            ' 147, and -20 gives 020.
            If Section_1.ppp_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation.Replace("/", "").Trim = "" Then
                If PressureAtStationLevel_ThreeHoursAgo <> "" Then
                    Try
                        ' CDbl throws on a blank or non-numeric station pressure, and the empty
                        ' Catch then leaves the amount blank.
                        Section_1.ppp_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation = Format(Math.Abs(PressureDifference(CDbl(Section_1.P0P0P0P0_StationLevelPressure), CDbl(PressureAtStationLevel_ThreeHoursAgo))), "000").Substring(0, 3)
                    Catch ex As Exception

                    End Try
                End If
            End If
        End If
        ' A derived amount has three characters, so the group is emitted even if the amount
        ' parameter was never supplied.
        If Section_1.ppp_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation.Length <> 3 AndAlso Not _values.ContainsKey(Parameters.S1_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation) Then
        Else
            group21 &= " 5" & (Section_1.a_PressureTendencyOverThePastThreeHours + "/")(0) & (Section_1.ppp_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation & "///").Substring(0, 3)
        End If
        ' The prefix 111 with its two indicators is six characters, so the block is written only
        ' if at least one data group was added. The same length test guards the 222 and 333
        ' blocks.
        If group21.Length > 6 Then
            _text &= group21
        End If

        '3------------------------------------------------------------------------
        Dim group31 As String = " 222" & (Section_2.Qd_QualityControlIndicator & "/")(0) & (Section_2.Qx_PositionOfTheGroup & "/")(0)
        ' Sea temperature uses the same width-or-supplied rule as section 1.
        If Section_2.SnTwTwTw_SeaSurfaceTemperature.Length <> 4 AndAlso Not _values.ContainsKey(Parameters.S2_SeaSurfaceTemperature) Then
        Else
            group31 &= " 0" & (Section_2.SnTwTwTw_SeaSurfaceTemperature & "////").Substring(0, 4)
        End If
        ' The period and height group is written when either of its two fields is present; the
        ' missing half becomes two slashes.
        If (Section_2.PwaPwa_PeriodOfWaves.Length <> 2 AndAlso Not _values.ContainsKey(Parameters.S2_PeriodOfWaves_PwaPwa)) AndAlso (Section_2.HwaHwa_HeightOfWaves.Length <> 2 AndAlso Not _values.ContainsKey(Parameters.S2_HeightOfWaves_HwaHwa)) Then
        Else
            group31 &= " 1" & (Section_2.PwaPwa_PeriodOfWaves & "//").Substring(0, 2) & (Section_2.HwaHwa_HeightOfWaves & "//").Substring(0, 2)
        End If
        ' The longer period and height groups are written separately, prefixed 20 and 21.
        If Section_2.PwaPwaPwa_PeriodOfWaves.Length <> 3 AndAlso Not _values.ContainsKey(Parameters.S2_PeriodOfWaves_PwaPwaPwa) Then
        Else
            group31 &= " 20" & (Section_2.PwaPwaPwa_PeriodOfWaves & "///").Substring(0, 3)
        End If
        If Section_2.HwaHwaHwa_HeightOfWaves.Length <> 3 AndAlso Not _values.ContainsKey(Parameters.S2_HeightOfWaves_HwaHwaHwa) Then
        Else
            group31 &= " 21" & (Section_2.HwaHwaHwa_HeightOfWaves & "///").Substring(0, 3)
        End If
        If group31.Length > 6 Then
            _text &= group31
        End If

        '4-------------------------------------------------------------------------
        Dim group41 As String = " 333" & (Section_3.Qd1_QualityControlIndicatorForTemperatureOrSalinityProfile & "/")(0) & (Section_3.Qd2_QualityControlIndicatorForCurrentProfile & "/")(0)
        ' Salinity rows are written in the order SetParameter added them, each as depth,
        ' temperature and salinity groups prefixed 2, 3 and 4, after one 8887 group carrying k2.
        If Section_3.Salinity.Count > 0 Then
            group41 &= " 8887" & (Section_3.k2_MethodOfSalinityOrDepthMeasurement & "/")(0)
            group41 &= String.Join("", Section_3.Salinity.Select(Function(a) " 2" & a.znznznzn_SelectedDepths & " 3" & (a.TnTnTnTn_TemperatureAtSelectedDepths & "////").Substring(0, 4) & " 4" & (a.SnSnSnSn_SalinityAtSelectedDepths & "////").Substring(0, 4)).ToArray())
        End If
        ' Current rows follow a single 66 group holding k6, a 9 and k3. Each row is written as a
        ' depth group and a direction-plus-speed group.
        If Section_3.Current.Count > 0 Then
            group41 &= " 66" & (Section_3.k6_MethodOfRemovingTheVelocityAndMotionOfTheShipOrBuoyFromCurrentMeasurement & "/")(0) & "9" & (Section_3.k3_DurationAndTimeOfCurrentMeasurement & "/")(0)
            group41 &= String.Join("", Section_3.Current.Select(Function(a) " 2" & a.znznznzn_SelectedDepths & " " & (a.dndn_TrueDirectionFromWhichWindIsBlowingAtSpecifiedLevelsStartingWithSurfaceLevel & "//").Substring(0, 2) & (a.cncncn_SpeedOfTheCurrentAtSelectedDepths & "///").Substring(0, 3)).ToArray())
        End If
        If group41.Length > 6 Then _text &= group41

        '5---------------------------------------------------------------------------
        _text &= " 444"
        ' The four quality figures are packed into one string so they can be tested together.
        Dim group5 As String = (Section_4.QP_QualityOfThePressureMeasurement & "/")(0) & (Section_4.Q2_QualityOfTheHousekeepingParameter & "/")(0) & (Section_4.QTW_QualityOfTheMeasurementOfTheWaterSurfaceTemperature & "/")(0) & (Section_4.Q4_QualityOfTheMeasurementOfAirTemperature & "/")(0)
        ' The quality group is written only when at least one of its four characters is something
        ' other than 0 or a slash.
        If group5.Any(Function(g) Not "0/".Contains(g)) Then
            _text &= " 1" & group5
        End If
        ' The satellite, location and depth-correction quality group is always written, with
        ' slashes for empty fields.
        _text &= " 2" & (Section_4.QN_QualityOfTheBuoySatelliteTransmission & "/")(0) & (Section_4.QL_QualityOfLocation & "/")(0) & (Section_4.QA_LocationQualityClass & "/")(0) & (Section_4.QZ_IndicatorOfDepthCorrection & "/")(0)
        ' Cable pressure and cable length are written together when either is present, with
        ' slashes for the missing one.
        If Section_4.ZhZhZhZh_HydrostaticPressureOfLowerEndOfCable.Length <> 4 AndAlso Not _values.ContainsKey(Parameters.S4_HydrostaticPressureOfLowerEndOfCable) AndAlso Section_4.ZcZcZcZc_LengthOfCable.Length <> 4 AndAlso Not _values.ContainsKey(Parameters.S4_LengthOfCable) Then
        Else
            _text &= " 3" & (Section_4.ZhZhZhZh_HydrostaticPressureOfLowerEndOfCable & "////").Substring(0, 4) & " 4" & (Section_4.ZcZcZcZc_LengthOfCable & "////").Substring(0, 4)
        End If
        ' Buoy and drogue types share one group prefixed 5, under the same either-present rule.
        If Section_4.BtBt_TypeOfBuoy.Length <> 2 AndAlso Not _values.ContainsKey(Parameters.S4_TypeOfBuoy) AndAlso Section_4.XtXt_TypeOfDrogue.Length <> 2 AndAlso Not _values.ContainsKey(Parameters.S4_TypeOfDrogue) Then
        Else
            _text &= " 5" & (Section_4.BtBt_TypeOfBuoy & "//").Substring(0, 2) & (Section_4.XtXt_TypeOfDrogue & "//").Substring(0, 2)
        End If
        ' Anemometer height and type share group 6, which is decided by the height alone.
        If Section_4.AhAhAh_AnemometerHeightExpressedInDecimetres.Length <> 3 AndAlso Not _values.ContainsKey(Parameters.S4_AnemometerHeightExpressedInDecimetres) Then
        Else
            _text &= " 6" & (Section_4.AhAhAh_AnemometerHeightExpressedInDecimetres & "///").Substring(0, 3) & (Section_4.AN_TypeOfAnemometer & "/")(0)
        End If
        ' Drift speed and direction share group 7 when either is present.
        If Section_4.VBVB_DriftingSpeed.Length <> 2 AndAlso Not _values.ContainsKey(Parameters.S4_DriftingSpeed) AndAlso Section_4.dBdB_DriftDirectionOfTheBuoy.Length <> 2 AndAlso Not _values.ContainsKey(Parameters.S4_DriftDirectionOfTheBuoy) Then
        Else
            _text &= " 7" & (Section_4.VBVB_DriftingSpeed & "//").Substring(0, 2) & (Section_4.dBdB_DriftDirectionOfTheBuoy & "//").Substring(0, 2)
        End If
        If Section_4.ViViViVi_InformationOnTheEngineeringStatusOfTheBuoy.Length <> 4 AndAlso Not _values.ContainsKey(Parameters.S4_InformationOnTheEngineeringStatusOfTheBuoy) Then
        Else
            _text &= " 8" & (Section_4.ViViViVi_InformationOnTheEngineeringStatusOfTheBuoy & "////").Substring(0, 4)
        End If
        ' Drogue cable length is written after 9 and a slash.
        If Section_4.ZdZdZd_LengthOfTheCableAtWhichTheDrogueIsAttached.Length <> 3 AndAlso Not _values.ContainsKey(Parameters.S4_LengthOfTheCableAtWhichTheDrogueIsAttached) Then
        Else
            _text &= " 9/" & (Section_4.ZdZdZd_LengthOfTheCableAtWhichTheDrogueIsAttached & "///").Substring(0, 3)
        End If
        ' The report ends with an equals sign, a line break and NNNN.
        _text &= "=" & vbCrLf & "NNNN"

        Return _text
    End Function

    ' Signed difference of two tenths values stored modulo 10000, taking the shorter way round.
    Private Function PressureDifference(ByVal now As Double, ByVal before As Double) As Double
        ' Adding 15000 before the second Mod keeps the value positive, because VB's Mod takes the
        ' sign of the dividend. The result lies from -5000 to 4999. Example: now 9990, before
        ' 0010: 9980 + 15000 = 24980, Mod 10000 gives 4980, and minus 5000 gives -20.
        Return ((now - before) Mod 10000 + 15000) Mod 10000 - 5000
    End Function
#End Region

#Region "Class"
    ''' <summary>
    ''' Fields for the section 0 groups, each already formatted by SetParameter except MiMiMjMj.
    ''' </summary>
    Public Class CLS_Section_0
        ''' <summary>
        ''' Written into every report as it stands; SetParameter has no case that changes it.
        ''' </summary>
        Public MiMiMjMj As String = "ZZYY"
        Public A1bw_MaritimeZone As String = ""
        Public nbnbnb_BouyNumber As String = ""
        Public isDrifting As Boolean = False


        Public YY_Day As String = ""
        Public MM_Month As String = ""
        Public J_Year As String = ""
        Public GG_Hour As String = ""
        Public gg_Minute As String = ""
        Public iw_WindSpeedUnit As String = ""
        Public Qc_QuadrantOfTheGlobe As String = ""
        Public LaLaLaLaLa_Latitude As String = ""
        Public LoLoLoLoLoLo_Longitude As String = ""
        Public Ql_QualityControlIndicatorForPosition As String = ""
        Public Qt_QualityControlIndicatorForTime As String = ""
        Public QA_LocationQualityClass As String = ""
    End Class
    ''' <summary>
    ''' Fields for the 111 block. An empty string means not set, and the emit rules in
    ''' GenerateReport test these fields by length.
    ''' </summary>
    Public Class CLS_Section_1
        Public Qd_QualityControlIndicator As String = ""
        Public Qx_PositionOfTheGroup As String = ""
        Public dd_WindDirection As String = ""
        Public ff_WindSpeed As String = ""
        Public SnTTT_Temperature As String = ""
        Public SnTdTdTd_DewPointTemperature As String = ""
        Public UUU_RelativeHumidity As String = ""
        Public P0P0P0P0_StationLevelPressure As String = ""
        Public PPPP_AirPressureAtMeanSeaLevel As String = ""
        Public a_PressureTendencyOverThePastThreeHours As String = ""
        Public ppp_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation As String = ""
    End Class
    ''' <summary>
    ''' Fields for the 222 block: sea temperature and the two wave group formats.
    ''' </summary>
    Public Class CLS_Section_2
        Public Qd_QualityControlIndicator As String = ""
        Public Qx_PositionOfTheGroup As String = ""
        Public SnTwTwTw_SeaSurfaceTemperature As String = ""
        Public PwaPwa_PeriodOfWaves As String = ""
        Public HwaHwa_HeightOfWaves As String = ""
        Public PwaPwaPwa_PeriodOfWaves As String = ""
        Public HwaHwaHwa_HeightOfWaves As String = ""
    End Class
    ''' <summary>
    ''' Fields for the 333 block: the indicators for each profile and the rows appended by the
    ''' S3_Salinity and S3_Current cases.
    ''' </summary>
    Public Class CLS_Section_3
        Public Qd1_QualityControlIndicatorForTemperatureOrSalinityProfile As String = ""
        Public Qd2_QualityControlIndicatorForCurrentProfile As String = ""
        Public k2_MethodOfSalinityOrDepthMeasurement As String = ""
        ''' <summary>
        ''' One entry per S3_Salinity call, never replaced or removed by the code shown.
        ''' </summary>
        Public Salinity As New List(Of CLS_Salinity)
        Public k6_MethodOfRemovingTheVelocityAndMotionOfTheShipOrBuoyFromCurrentMeasurement As String = ""
        Public k3_DurationAndTimeOfCurrentMeasurement As String = ""
        ''' <summary>
        ''' One entry per S3_Current call, written in insertion order.
        ''' </summary>
        Public Current As New List(Of CLS_Current)

        Public Class CLS_Salinity
            Public znznznzn_SelectedDepths As String = ""
            Public TnTnTnTn_TemperatureAtSelectedDepths As String = ""
            Public SnSnSnSn_SalinityAtSelectedDepths As String = ""
        End Class
        Public Class CLS_Current
            Public znznznzn_SelectedDepths As String = ""
            Public dndn_TrueDirectionFromWhichWindIsBlowingAtSpecifiedLevelsStartingWithSurfaceLevel As String = ""
            Public cncncn_SpeedOfTheCurrentAtSelectedDepths As String = ""
        End Class
    End Class
    ''' <summary>
    ''' Fields for the 444 block. GenerateReport reads the quality figures, cable, buoy type,
    ''' anemometer, drift, status and drogue fields.
    ''' </summary>
    Public Class CLS_Section_4
        Public QP_QualityOfThePressureMeasurement As String = ""
        Public Q2_QualityOfTheHousekeepingParameter As String = ""
        Public QTW_QualityOfTheMeasurementOfTheWaterSurfaceTemperature As String = ""
        Public Q4_QualityOfTheMeasurementOfAirTemperature As String = ""
        Public QN_QualityOfTheBuoySatelliteTransmission As String = ""
        Public QL_QualityOfLocation As String = ""
        Public QA_LocationQualityClass As String = ""
        Public QZ_IndicatorOfDepthCorrection As String = ""
        Public Qc_QuadrantOfTheGlobe As String = ""
        Public LaLaLaLaLa_Latitude As String = ""
        Public LoLoLoLoLoLo_Longitude As String = ""
        Public YY_Day As String = ""
        Public MM_Month As String = ""
        Public J_Year As String = ""
        Public GG_Hour As String = ""
        Public gg_Minute As String = ""
        Public ZhZhZhZh_HydrostaticPressureOfLowerEndOfCable As String = ""
        Public ZcZcZcZc_LengthOfCable As String = ""
        Public BtBt_TypeOfBuoy As String = ""
        Public XtXt_TypeOfDrogue As String = ""
        Public AhAhAh_AnemometerHeightExpressedInDecimetres As String = ""
        Public AN_TypeOfAnemometer As String = ""
        Public VBVB_DriftingSpeed As String = ""
        Public dBdB_DriftDirectionOfTheBuoy As String = ""
        Public ViViViVi_InformationOnTheEngineeringStatusOfTheBuoy As String = ""
        Public ZdZdZd_LengthOfTheCableAtWhichTheDrogueIsAttached As String = ""
    End Class
    ''' <summary>
    ''' Parameter keys for SetParameter and _values. The hundreds digit matches the section number,
    ''' and the 900 values cover header-level data outside any section.
    ''' </summary>
    Public Enum Parameters
        ID = 900
        COR = 901
        PressureAtStationLevel_ThreeHoursAgo = 902
        S0_MaritimeZone = 1
        S0_BouyNumber = 2
        S0_Day = 3
        S0_Month = 4
        S0_Year = 5
        S0_Hour = 6
        S0_Minute = 7
        S0_WindSpeedUnit = 8
        S0_QuadrantOfTheGlobe = 9
        S0_Latitude = 10
        S0_Longitude = 11
        S0_QualityControlIndicatorForPosition = 12
        S0_QualityControlIndicatorForTime = 13
        S0_LocationQualityClass = 14

        S1_QualityControlIndicator = 101
        S1_PositionOfTheGroup = 102
        S1_WindDirection = 103
        S1_WindSpeed = 104
        S1_Temperature = 105
        S1_DewPointTemperature = 106
        S1_RelativeHumidity = 107
        S1_StationLevelPressure = 108
        S1_AirPressureAtMeanSeaLevel = 109
        S1_PressureTendencyOverThePastThreeHours = 110
        S1_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation = 111


        S2_QualityControlIndicator = 201
        S2_PositionOfTheGroup = 202
        S2_SeaSurfaceTemperature = 203
        S2_PeriodOfWaves_PwaPwa = 204
        S2_HeightOfWaves_HwaHwa = 205
        S2_PeriodOfWaves_PwaPwaPwa = 206
        S2_HeightOfWaves_HwaHwaHwa = 207

        S3_QualityControlIndicatorForTemperatureOrSalinityProfile = 301
        S3_QualityControlIndicatorForCurrentProfile = 302
        S3_MethodOfSalinityOrDepthMeasurement = 303
        S3_Salinity = 304
        S3_DurationAndTimeOfCurrentMeasurement = 305
        S3_MethodOfRemovingTheVelocityAndMotionOfTheShipOrBuoyFromCurrentMeasurement = 306
        S3_Current = 307


        S4_QualityOfThePressureMeasurement = 401
        S4_QualityOfTheHousekeepingParameter = 402
        S4_QualityOfTheMeasurementOfTheWaterSurfaceTemperature = 403
        S4_QualityOfTheMeasurementOfAirTemperature = 404
        S4_QualityOfTheBuoySatelliteTransmission = 405
        S4_QualityOfLocation = 406
        S4_LocationQualityClass = 407
        S4_IndicatorOfDepthCorrection = 408
        S4_HydrostaticPressureOfLowerEndOfCable = 409
        S4_LengthOfCable = 410
        S4_TypeOfBuoy = 411
        S4_TypeOfDrogue = 412
        S4_AnemometerHeightExpressedInDecimetres = 413
        S4_TypeOfAnemometer = 414
        S4_DriftingSpeed = 415
        S4_DriftDirectionOfTheBuoy = 416
        S4_InformationOnTheEngineeringStatusOfTheBuoy = 417
        S4_LengthOfTheCableAtWhichTheDrogueIsAttached = 418
    End Enum
#End Region
End Class
