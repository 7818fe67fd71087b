' Turns buoy observations into a single coded text report. Callers pass each observation through
' SetParameter. It checks the value, encodes it as a fixed-width code string and stores it in one
' of the five section objects. GenerateReport then joins the header, section 0 and the sections
' that hold data, padding absent digits with "/". The two dictionaries are the shared record of
' which parameters were ever passed, even rejected ones, and the report relies on that record.
' Some calls must come in order: ID before S0_MaritimeZone, S0_WindSpeedUnit before S1_WindSpeed,
' and S4_DriftingSpeed before S4_DriftDirectionOfTheBuoy. Option Compare Text makes the "=" and
' "<>" string comparisons in this file case-insensitive.
Option Compare Text

Public Class CLS_BUOY
#Region "Properties"
    ''' <summary>
    ''' Written raw into the report header. It is also checked against fixed ID lists when
    ''' S0_MaritimeZone is set, so it has to be set first.
    ''' </summary>
    Public ID As String
    ''' <summary>
    ''' Correction number. In the header, 1 to 3 add " CCA", " CCB" or " CCC" through Choose, and 0
    ''' adds nothing.
    ''' </summary>
    Public COR As Integer = 0
    Public Section_0 As New CLS_Section_0
    Public Section_1 As New CLS_Section_1
    Public Section_2 As New CLS_Section_2
    Public Section_3 As New CLS_Section_3
    Public Section_4 As New CLS_Section_4
    ''' <summary>
    ''' Station pressure from three hours earlier, held in the same four-digit tenths form as
    ''' P0P0P0P0 (mod 10000). GenerateReport compares the two to work out the tendency character and
    ''' amount when the caller did not supply them.
    ''' </summary>
    Public PressureAtStationLevel_ThreeHoursAgo As String = ""
#End Region

#Region "Method"
    ''' <summary>
    ''' Keys for both dictionaries and the Select in SetParameter. Each section has its own numeric
    ''' block (1, 101, 201, 301, 401), and members without a value count up from the one before, so
    ''' S0_BouyNumber is 2 and S0_WindSpeedUnit is 8. The top-level items sit at 900 and up.
    ''' </summary>
    Enum Parameters
        ID = 900
        COR = 901

        PressureAtStationLevel_ThreeHoursAgo = 902

        S0_MaritimeZone = 1
        S0_BouyNumber
        S0_Day = 3
        S0_Month = 4
        S0_Year = 5
        S0_Hour = 6
        S0_Minute = 7
        S0_WindSpeedUnit
        S0_QuadrantOfTheGlobe
        S0_Latitude
        S0_Longitude
        S0_QualityControlIndicatorForPosition
        S0_QualityControlIndicatorForTime
        S0_LocationQualityClass

        S1_QualityControlIndicator = 101
        S1_PositionOfTheGroup
        S1_WindDirection
        S1_WindSpeed
        S1_Temperature
        S1_DewPointTemperature
        S1_RelativeHumidity
        S1_StationLevelPressure
        S1_AirPressureAtMeanSeaLevel
        S1_PressureTendencyOverThePastThreeHours
        S1_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation

        S2_QualityControlIndicator = 201
        S2_PositionOfTheGroup
        S2_SeaSurfaceTemperature
        S2_PeriodOfWaves_PwaPwa
        S2_HeightOfWaves_HwaHwa
        S2_PeriodOfWaves_PwaPwaPwa
        S2_HeightOfWaves_HwaHwaHwa
        S3_QualityControlIndicatorForTemperatureOrSalinityProfile = 301
        S3_QualityControlIndicatorForCurrentProfile
        S3_MethodOfSalinityOrDepthMeasurement
        S3_Salinity
        S3_DurationAndTimeOfCurrentMeasurement
        S3_MethodOfRemovingTheVelocityAndMotionOfTheShipOrBuoyFromCurrentMeasurement
        S3_Current

        S4_QualityOfThePressureMeasurement = 401
        S4_QualityOfTheHousekeepingParameter
        S4_QualityOfTheMeasurementOfTheWaterSurfaceTemperature
        S4_QualityOfTheMeasurementOfAirTemperature
        S4_QualityOfTheBuoySatelliteTransmission
        S4_QualityOfLocation
        S4_LocationQualityClass
        S4_IndicatorOfDepthCorrection
        S4_HydrostaticPressureOfLowerEndOfCable
        S4_LengthOfCable
        S4_TypeOfBuoy
        S4_TypeOfDrogue
        S4_AnemometerHeightExpressedInDecimetres
        S4_TypeOfAnemometer
        S4_DriftingSpeed
        S4_DriftDirectionOfTheBuoy
        S4_InformationOnTheEngineeringStatusOfTheBuoy
        S4_LengthOfTheCableAtWhichTheDrogueIsAttached
    End Enum

    ''' <summary>
    ''' Minimum/maximum pair last given for each parameter; each call replaces it.
    ''' </summary>
    Private _ranges As New Dictionary(Of Parameters, KeyValuePair(Of Object, Object))
    ''' <summary>
    ''' Raw value last given for each parameter, stored before any check. GenerateReport uses
    ''' ContainsKey on this to emit a slash-filled group for a parameter that was passed but not
    ''' accepted.
    ''' </summary>
    Private _values As New Dictionary(Of Parameters, Object)

    ''' <summary>
    ''' Checks one raw observation, converts it to the coded string for its field and stores it on
    ''' the matching section object. A value that is missing or out of range returns early and
    ''' leaves the field unchanged, but it still counts as passed in _values. Scalar parameters
    ''' overwrite the previous value. S3_Salinity and S3_Current append a new level on every call
    ''' instead.
    ''' </summary>
    Sub SetParameter(ByVal parameter As Parameters, ByVal value As Object, Optional ByVal minimum As Object = Nothing, Optional ByVal maximum As Object = Nothing)
        ' Old entries are removed first, so that Add does not throw on a second call for the same
        ' parameter. The new entries are recorded before validation, which means a rejected value
        ' still marks the parameter as present.
        If Me._ranges.ContainsKey(parameter) Then Me._ranges.Remove(parameter)
        If Me._values.ContainsKey(parameter) Then Me._values.Remove(parameter)
        Me._ranges.Add(parameter, New KeyValuePair(Of Object, Object)(minimum, maximum))
        Me._values.Add(parameter, value)

        ' Numeric range check through Val. For example, a minimum of 0, a maximum of 360 and a
        ' value of "400" exits here. The field stays "", so the report later writes that group as
        ' slashes. With no bound given, the AndAlso skips the comparison.
        If IIf(minimum IsNot Nothing AndAlso Val(value) < Val(minimum), 1, 0) Then Exit Sub
        If IIf(maximum IsNot Nothing AndAlso Val(value) > Val(maximum), 1, 0) Then Exit Sub

        Try
            ' Treats Nothing, blank text, the sentinels -9999, -99999 and -999999, and NaN as
            ' missing. For an array value the cast to String throws, the Catch swallows it, and
            ' the array goes on to the next check.
            If value Is Nothing OrElse CType(value, String).Trim = "" OrElse Val(value) = -9999 OrElse Val(value) = -99999 OrElse Val(value) = -999999 OrElse Single.IsNaN(Val(value)) OrElse Double.IsNaN(Val(value)) Then
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        Try
            ' AndAlso binds tighter than OrElse, so this exits for an empty array or for an array
            ' whose elements are all blank. For a scalar value the cast to Object() throws and is
            ' swallowed, so scalars carry on.
            If TypeOf value Is Array AndAlso Not TypeOf value Is String AndAlso CType(value, Object()).Length = 0 OrElse CType(value, Object()).All(New Func(Of Object, Boolean)(Function(a As Object) CType(a, String).Trim.Length() = 0)) Then
                Exit Sub
            End If

        Catch ex As Exception

        End Try

        If IIf(minimum IsNot Nothing AndAlso Val(value) < Val(minimum), 1, 0) Then Exit Sub
        If IIf(maximum IsNot Nothing AndAlso Val(value) > Val(maximum), 1, 0) Then Exit Sub

        ' Each Case encodes the value into the fixed width of its code group. The report later
        ' pads or cuts every field to that width.
        Select Case parameter
            Case Parameters.ID : Me.ID = value
            Case Parameters.COR : Me.COR = Val(value)

            ' Tenths modulo 10000. For example, 1001.8 becomes 10018, then 18, then "0018", the
            ' same form as P0P0P0P0.
            Case Parameters.PressureAtStationLevel_ThreeHoursAgo : Me.PressureAtStationLevel_ThreeHoursAgo = Format(MyMath.round(Val(value) * 10, 0, CType(2, MidpointRounding)) Mod 10000, "0000")

            ' Keeps the last two characters of the value and left-pads with "/": "5" gives "/5"
            ' and "123" gives "23".
            Case Parameters.S0_MaritimeZone : Me.Section_0.A1bw_MaritimeZone = ("//" + value).Substring(value.Length, 2)

                ' Any zone other than "23" or "24" is replaced: "23" or "24" if ID is in one of
                ' the two lists, otherwise "//".
                If Not (Me.Section_0.A1bw_MaritimeZone = "23" OrElse Me.Section_0.A1bw_MaritimeZone = "24") Then
                    If {"OIBB", "OIKB", "OIZH", "OIAW"}.Contains(Me.ID) Then
                        Me.Section_0.A1bw_MaritimeZone = "23"
                    ElseIf {"MASA", "OING", "OIGG"}.Contains(Me.ID) Then
                        Me.Section_0.A1bw_MaritimeZone = "24"

                    Else
                        Me.Section_0.A1bw_MaritimeZone = "//"
                    End If
                End If

            ' Zero-padded to three digits, for example "7" becomes "007".
            Case Parameters.S0_BouyNumber : Me.Section_0.nbnbnb_BouyNumber = Format(Val(value), "000")
            Case Parameters.S0_Day : Me.Section_0.YY_Day = Format(Val(value), "00")
            Case Parameters.S0_Month : Me.Section_0.MM_Month = Format(Val(value), "00")
            ' The value passed is ignored. J is the last digit of the current year taken from the
            ' system clock.
            Case Parameters.S0_Year : Me.Section_0.J_Year = Now.Year Mod 10
            Case Parameters.S0_Hour : Me.Section_0.GG_Hour = Format(Val(value), "00")
            Case Parameters.S0_Minute : Me.Section_0.gg_Minute = Format(Val(value), "00")
            ' Kept raw. S1_WindSpeed reads it when it runs, so it must be set before the speed.
            Case Parameters.S0_WindSpeedUnit : Me.Section_0.iw_WindSpeedUnit = value
            Case Parameters.S0_QuadrantOfTheGlobe : Me.Section_0.Qc_QuadrantOfTheGlobe = value
            ' Expects "DD.MM.SS" and writes degrees plus thousandths of a degree. For example,
            ' "35.41.24" gives (41*60+24)/3.6 = 690, so the field becomes "35690". Any other
            ' number of parts leaves the field as it was.
            Case Parameters.S0_Latitude : Dim arr As String() = value.Split(".") : If arr.Length = 3 Then Me.Section_0.LaLaLaLaLa_Latitude = (Format(Val(arr(0)), "00") + Format(Math.Floor((Val(arr(1)) * 60 + Val(arr(2))) / 3.6), "000") + "/////").Substring(0, 5)
            ' Same method with three degree digits and six characters. For example, "051.23.06"
            ' gives (23*60+6)/3.6 = 385, so the field becomes "051385".
            Case Parameters.S0_Longitude : Dim arr As String() = value.Split(".") : If arr.Length = 3 Then Me.Section_0.LoLoLoLoLoLo_Longitude = (Format(Val(arr(0)), "000") + Format(Math.Floor((Val(arr(1)) * 60 + Val(arr(2))) / 3.6), "000") + "//////").Substring(0, 6)
            Case Parameters.S0_QualityControlIndicatorForPosition : Me.Section_0.Ql_QualityControlIndicatorForPosition = value
            Case Parameters.S0_QualityControlIndicatorForTime : Me.Section_0.Qt_QualityControlIndicatorForTime = value
            Case Parameters.S0_LocationQualityClass : Me.Section_0.QA_LocationQualityClass = value
            Case Parameters.S1_QualityControlIndicator : Me.Section_1.Qd_QualityControlIndicator = value
            Case Parameters.S1_PositionOfTheGroup : Me.Section_1.Qx_PositionOfTheGroup = value
            ' Tens of degrees. Results that format as "00" are stored as "360", which the report
            ' cuts to "36". For example, 3 gives "360", shown as "36", and 270 gives "27".
            Case Parameters.S1_WindDirection : If Format(MyMath.round(Val(value) / 10, 0, CType(2, MidpointRounding)), "00") = "00" Then Me.Section_1.dd_WindDirection = 360 Else Me.Section_1.dd_WindDirection = Format(MyMath.round(Val(value) / 10, 0, CType(2, MidpointRounding)), "00")
            ' When iw is 3 or more, the value is multiplied by the constant shown, then capped at
            ' 99 and formatted to two digits. For example, iw "4" and 10 give 19.44, which becomes
            ' "19".
            Case Parameters.S1_WindSpeed : Me.Section_1.ff_WindSpeed = Format(Math.Min(99, Val(value) * IIf(Val(Me.Section_0.iw_WindSpeedUnit) >= 3, 1.9438444924406, 1)), "00")
            ' A sign digit ("0" for zero or above, "1" below zero) followed by tenths of the
            ' absolute value. For example, -3.4 becomes "1034" and 21.7 becomes "0217".
            Case Parameters.S1_Temperature : Me.Section_1.SnTTT_Temperature = IIf(Val(value) >= 0, "0", "1") + Format(Math.Abs(MyMath.round(Val(value) * 10, 0, CType(2, MidpointRounding))), "000")
            Case Parameters.S1_DewPointTemperature : Me.Section_1.SnTdTdTd_DewPointTemperature = IIf(Val(value) >= 0, "0", "1") + Format(Math.Abs(MyMath.round(Val(value) * 10, 0, CType(2, MidpointRounding))), "000")
            ' Rounded to a whole number and padded to three digits, for example 87 becomes "087".
            Case Parameters.S1_RelativeHumidity : Me.Section_1.UUU_RelativeHumidity = Format(MyMath.round(Val(value), 0, CType(2, MidpointRounding)), "000")
            ' Tenths modulo 10000, so the thousands digit is dropped. For example, 1013.2 becomes
            ' 10132, then "0132".
            Case Parameters.S1_StationLevelPressure : Me.Section_1.P0P0P0P0_StationLevelPressure = Format(MyMath.round(Val(value) * 10, 0, CType(2, MidpointRounding)) Mod 10000, "0000")
            Case Parameters.S1_AirPressureAtMeanSeaLevel : Me.Section_1.PPPP_AirPressureAtMeanSeaLevel = Format(MyMath.round(Val(value) * 10, 0, CType(2, MidpointRounding)) Mod 10000, "0000")
            Case Parameters.S1_PressureTendencyOverThePastThreeHours : Me.Section_1.a_PressureTendencyOverThePastThreeHours = value
            ' Tenths in three digits, for example 1.4 becomes "014". The sign is not encoded here.
            Case Parameters.S1_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation : Me.Section_1.ppp_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation = Format(MyMath.round(Val(value) * 10, 0, CType(2, MidpointRounding)), "000")
            Case Parameters.S2_QualityControlIndicator : Me.Section_2.Qd_QualityControlIndicator = value
            Case Parameters.S2_PositionOfTheGroup : Me.Section_2.Qx_PositionOfTheGroup = value
            ' Same sign-digit-plus-tenths form as air temperature, for example -1.2 becomes
            ' "1012".
            Case Parameters.S2_SeaSurfaceTemperature : Me.Section_2.SnTwTwTw_SeaSurfaceTemperature = IIf(Val(value) >= 0, "0", "1") + Format(Math.Abs(MyMath.round(Val(value) * 10, 0, CType(2, MidpointRounding))), "000")
            Case Parameters.S2_PeriodOfWaves_PwaPwa : Me.Section_2.PwaPwa_PeriodOfWaves = Format(MyMath.round(Val(value), 0, CType(2, MidpointRounding)), "00")
            ' Stored as twice the value, for example 1.5 becomes "03".
            Case Parameters.S2_HeightOfWaves_HwaHwa : Me.Section_2.HwaHwa_HeightOfWaves = Format(MyMath.round(Val(value) * 2, 0, CType(2, MidpointRounding)), "00")
            ' Tenths in three digits, for example 8.5 becomes "085". HwaHwaHwa below uses the same
            ' rule.
            Case Parameters.S2_PeriodOfWaves_PwaPwaPwa : Me.Section_2.PwaPwaPwa_PeriodOfWaves = Format(MyMath.round(Val(value) * 10, 0, CType(2, MidpointRounding)), "000")
            Case Parameters.S2_HeightOfWaves_HwaHwaHwa : Me.Section_2.HwaHwaHwa_HeightOfWaves = Format(MyMath.round(Val(value) * 10, 0, CType(2, MidpointRounding)), "000")
            Case Parameters.S3_QualityControlIndicatorForTemperatureOrSalinityProfile : Me.Section_3.Qd1_QualityControlIndicatorForTemperatureOrSalinityProfile = value
            Case Parameters.S3_QualityControlIndicatorForCurrentProfile : Me.Section_3.Qd2_QualityControlIndicatorForCurrentProfile = value
            Case Parameters.S3_MethodOfSalinityOrDepthMeasurement : Me.Section_3.k2_MethodOfSalinityOrDepthMeasurement = value
            ' The value is an array of depth, temperature and salinity strings, and each call
            ' appends one level. The branch depends on which of temperature and salinity are
            ' blank, and a blank one becomes "////".
            Case Parameters.S3_Salinity
                Dim arrSalinity = CType(value, Object())
                If arrSalinity(1) = "" And arrSalinity(2) = "" Then
                    Me.Section_3.Salinity.Add(New CLS_Section_3.CLS_Salinity With {
                                              .znznznzn_SelectedDepths = Format(MyMath.round(Val(arrSalinity(0)), 0, CType(2, MidpointRounding)), "0000"),
                                              .TnTnTnTn_TemperatureAtSelectedDepths = IIf(CType(arrSalinity(1), String).Replace("+", "").Replace("-", "").Length - CType(arrSalinity(1), String).Replace("+", "").Replace("-", "").IndexOf(".") > 2 AndAlso CType(arrSalinity(1), String).IndexOf(".") >= 0, "////", "////"),
                                              .SnSnSnSn_SalinityAtSelectedDepths = "////"})
                ElseIf arrSalinity(1) = "" Then
                    Me.Section_3.Salinity.Add(New CLS_Section_3.CLS_Salinity With {
                                              .znznznzn_SelectedDepths = Format(MyMath.round(Val(arrSalinity(0)), 0, CType(2, MidpointRounding)), "0000"),
                                              .TnTnTnTn_TemperatureAtSelectedDepths = IIf(CType(arrSalinity(1), String).Replace("+", "").Replace("-", "").Length - CType(arrSalinity(1), String).Replace("+", "").Replace("-", "").IndexOf(".") > 2 AndAlso CType(arrSalinity(1), String).IndexOf(".") >= 0, "////", "////"),
                                              .SnSnSnSn_SalinityAtSelectedDepths = Format(MyMath.round(Val(arrSalinity(2)) * 100, 0, CType(2, MidpointRounding)), "0000")})
                ElseIf arrSalinity(2) = "" Then
                    ' Temperature with two or more decimals is written in hundredths, with 5000
                    ' added when negative: "-1.25" becomes "5125". Otherwise it is tenths with 500
                    ' added when negative, followed by "/": "12.3" becomes "123/" and "-0.5"
                    ' becomes "505/". Salinity is in hundredths, so 35.12 becomes "3512".
                    Me.Section_3.Salinity.Add(New CLS_Section_3.CLS_Salinity With {
                                              .znznznzn_SelectedDepths = Format(MyMath.round(Val(arrSalinity(0)), 0, CType(2, MidpointRounding)), "0000"),
                                              .TnTnTnTn_TemperatureAtSelectedDepths = IIf(CType(arrSalinity(1), String).Replace("+", "").Replace("-", "").Length - CType(arrSalinity(1), String).Replace("+", "").Replace("-", "").IndexOf(".") > 2 AndAlso CType(arrSalinity(1), String).IndexOf(".") >= 0, Format(Math.Abs(MyMath.round(Val(arrSalinity(1)) * 100, 0, CType(2, MidpointRounding))) + IIf(Val(arrSalinity(1)) < 0, 5000, 0), "0000"), Format(Math.Abs(MyMath.round(Val(arrSalinity(1)) * 10, 0, CType(2, MidpointRounding))) + IIf(Val(arrSalinity(1)) < 0, 500, 0), "000") + "/"),
                                              .SnSnSnSn_SalinityAtSelectedDepths = "////"})
                Else
                    Me.Section_3.Salinity.Add(New CLS_Section_3.CLS_Salinity With {
                                              .znznznzn_SelectedDepths = Format(MyMath.round(Val(arrSalinity(0)), 0, CType(2, MidpointRounding)), "0000"),
                                              .TnTnTnTn_TemperatureAtSelectedDepths = IIf(CType(arrSalinity(1), String).Replace("+", "").Replace("-", "").Length - CType(arrSalinity(1), String).Replace("+", "").Replace("-", "").IndexOf(".") > 2 AndAlso CType(arrSalinity(1), String).IndexOf(".") >= 0, Format(Math.Abs(MyMath.round(Val(arrSalinity(1)) * 100, 0, CType(2, MidpointRounding))) + IIf(Val(arrSalinity(1)) < 0, 5000, 0), "0000"), Format(Math.Abs(MyMath.round(Val(arrSalinity(1)) * 10, 0, CType(2, MidpointRounding))) + IIf(Val(arrSalinity(1)) < 0, 500, 0), "000") + "/"),
                                              .SnSnSnSn_SalinityAtSelectedDepths = Format(MyMath.round(Val(arrSalinity(2)) * 100, 0, CType(2, MidpointRounding)), "0000")})
                End If
            Case Parameters.S3_DurationAndTimeOfCurrentMeasurement : Me.Section_3.k3_DurationAndTimeOfCurrentMeasurement = value
            Case Parameters.S3_MethodOfRemovingTheVelocityAndMotionOfTheShipOrBuoyFromCurrentMeasurement : Me.Section_3.k6_MethodOfRemovingTheVelocityAndMotionOfTheShipOrBuoyFromCurrentMeasurement = value
            Case Parameters.S3_Current
                ' The value is an array of depth, direction and speed, and each call appends one
                ' level in call order.
                Dim arrCurrent = CType(value, Object())
                ' A direction whose first character is not a digit, such as "/", becomes "99".
                ' Otherwise it is tens of degrees, so 270 becomes "27". Speed is rounded and
                ' padded, so 45 becomes "045". Depth is padded to four digits.
                Me.Section_3.Current.Add(New CLS_Section_3.CLS_Current With {
                                         .znznznzn_SelectedDepths = Format(MyMath.round(Val(arrCurrent(0)), 0, CType(2, MidpointRounding)), "0000"),
                                         .dndn_TrueDirectionFromWhichWindIsBlowingAtSpecifiedLevelsStartingWithSurfaceLevel = IIf(CType(arrCurrent(1), String).Length > 0 AndAlso Not Char.IsNumber(CType(arrCurrent(1), String)(0)), "99", Format(MyMath.round(Val(arrCurrent(1)) / 10, 0, CType(2, MidpointRounding)), "00")),
                                         .cncncn_SpeedOfTheCurrentAtSelectedDepths = Format(MyMath.round(Val(arrCurrent(2)), 0, CType(2, MidpointRounding)), "000")})
            Case Parameters.S4_QualityOfThePressureMeasurement : Me.Section_4.QP_QualityOfThePressureMeasurement = value
            Case Parameters.S4_QualityOfTheHousekeepingParameter : Me.Section_4.Q2_QualityOfTheHousekeepingParameter = value
            Case Parameters.S4_QualityOfTheMeasurementOfTheWaterSurfaceTemperature : Me.Section_4.QTW_QualityOfTheMeasurementOfTheWaterSurfaceTemperature = value
            Case Parameters.S4_QualityOfTheMeasurementOfAirTemperature : Me.Section_4.Q4_QualityOfTheMeasurementOfAirTemperature = value
            Case Parameters.S4_QualityOfTheBuoySatelliteTransmission : Me.Section_4.QN_QualityOfTheBuoySatelliteTransmission = value
            Case Parameters.S4_QualityOfLocation : Me.Section_4.QL_QualityOfLocation = value
            Case Parameters.S4_LocationQualityClass : Me.Section_4.QA_LocationQualityClass = value
            Case Parameters.S4_IndicatorOfDepthCorrection : Me.Section_4.QZ_IndicatorOfDepthCorrection = value
            ' Rounded to a whole number and padded to four digits. Cable length below uses the
            ' same rule.
            Case Parameters.S4_HydrostaticPressureOfLowerEndOfCable : Me.Section_4.ZhZhZhZh_HydrostaticPressureOfLowerEndOfCable = Format(MyMath.round(Val(value), 0, CType(2, MidpointRounding)), "0000")
            Case Parameters.S4_LengthOfCable : Me.Section_4.ZcZcZcZc_LengthOfCable = Format(MyMath.round(Val(value), 0, CType(2, MidpointRounding)), "0000")
            ' Code figure padded to two digits, for example "3" becomes "03". Drogue type uses the
            ' same rule.
            Case Parameters.S4_TypeOfBuoy : Me.Section_4.BtBt_TypeOfBuoy = Format(Val(value), "00")
            Case Parameters.S4_TypeOfDrogue : Me.Section_4.XtXt_TypeOfDrogue = Format(Val(value), "00")
            ' "///" and "999" are kept as they are. Any other value is multiplied by 10 and padded
            ' to three digits, for example 4.5 becomes "045".
            Case Parameters.S4_AnemometerHeightExpressedInDecimetres
                If value = "///" Then
                    Me.Section_4.AhAhAh_AnemometerHeightExpressedInDecimetres = "///"
                ElseIf value = "999" Then
                    Me.Section_4.AhAhAh_AnemometerHeightExpressedInDecimetres = "999"
                Else
                    Me.Section_4.AhAhAh_AnemometerHeightExpressedInDecimetres = Format(MyMath.round(Val(value) * 10, 0, CType(2, MidpointRounding)), "000")
                End If
            ' Only the first character is kept, or "/" when the value is empty.
            Case Parameters.S4_TypeOfAnemometer : Me.Section_4.AN_TypeOfAnemometer = (value + "/")(0)
            ' Rounded to two digits. A zero speed also forces the drift direction to "00".
            Case Parameters.S4_DriftingSpeed
                Me.Section_4.VBVB_DriftingSpeed = Format(MyMath.round(Val(value), 0, CType(2, MidpointRounding)), "00")
                If Val(value) = 0 Then Me.Section_4.dBdB_DriftDirectionOfTheBuoy = "00"
            ' Reads the speed that is already stored. If the direction comes first, the speed is
            ' still "" (Val 0), so the direction becomes "00". Otherwise it is tens of degrees,
            ' for example 230 becomes "23".
            Case Parameters.S4_DriftDirectionOfTheBuoy
                If Val(Section_4.VBVB_DriftingSpeed) = 0 Then
                    Me.Section_4.dBdB_DriftDirectionOfTheBuoy = "00"
                Else
                    Me.Section_4.dBdB_DriftDirectionOfTheBuoy = Format(MyMath.round(Val(value) / 10, 0, CType(2, MidpointRounding)), "00")
                End If
            Case Parameters.S4_InformationOnTheEngineeringStatusOfTheBuoy
                Me.Section_4.ViViViVi_InformationOnTheEngineeringStatusOfTheBuoy = Format(MyMath.round(Val(value), 0, CType(2, MidpointRounding)), "0000")
            Case Parameters.S4_LengthOfTheCableAtWhichTheDrogueIsAttached
                Me.Section_4.ZdZdZd_LengthOfTheCableAtWhichTheDrogueIsAttached = Format(MyMath.round(Val(value), 0, CType(2, MidpointRounding)), "000")
        End Select
    End Sub

    ''' <summary>
    ''' Builds the full message from the stored fields. It also writes derived values back into
    ''' Section_1: the calm direction, the tendency character and the tendency amount. A later call
    ''' sees those as if they had been set.
    ''' </summary>
    Function GenerateReport() As String
        Dim strCorrections As String
        Dim strSection_1 As String
        Dim strSection_2 As String
        Dim strSection_3 As String
        Dim strSection_4 As String

        ' The first line has the fixed heading, then ID, then day and hour with "00" minutes. For
        ' example, ID "OIKB", day "05" and hour "12" give "SSVF46 OIKB 051200".
        Dim strFinal As String = "ZCZC" + (vbCrLf + "SSVF46 " + Me.ID + " " + Me.Section_0.YY_Day + Me.Section_0.GG_Hour + "00")

        ' An extra CRLF follows, so section 0 starts on its own line.
        strFinal = strFinal + IIf(Me.COR > 0, Choose(Me.COR, " CCA", " CCB", " CCC"), "") + vbCrLf

        'Section 0
        strFinal = strFinal + Me.Section_0.MiMiMjMj
        ' Section 0 is always written. Its fields go in as stored, and single-character indicators
        ' fall back to "/" when empty.
        strFinal = strFinal + " " + Me.Section_0.A1bw_MaritimeZone + Me.Section_0.nbnbnb_BouyNumber
        strFinal = strFinal + " " + Me.Section_0.YY_Day + Me.Section_0.MM_Month + Me.Section_0.J_Year
        strFinal = strFinal + " " + Me.Section_0.GG_Hour + Me.Section_0.gg_Minute + (Me.Section_0.iw_WindSpeedUnit + "/")(0)
        strFinal = strFinal + " " + (Me.Section_0.Qc_QuadrantOfTheGlobe + "/")(0) + Me.Section_0.LaLaLaLaLa_Latitude
        strFinal = strFinal + " " + Me.Section_0.LoLoLoLoLoLo_Longitude
        ' The "6" group joins three one-character indicators with a trailing "/".
        strFinal = strFinal + " " + "6" + (Me.Section_0.Ql_QualityControlIndicatorForPosition + "/")(0) + (Me.Section_0.Qt_QualityControlIndicatorForTime + "/")(0) + (Me.Section_0.QA_LocationQualityClass + "/")(0) + "/"

        'Section 1
        strSection_1 = " " + "111" + (Me.Section_1.Qd_QualityControlIndicator + "/")(0) + (Me.Section_1.Qx_PositionOfTheGroup + "/")(0)
        ' Skips the wind group only when both fields have the wrong length and neither parameter
        ' was passed. If either was passed, the group is built, with missing digits padded to
        ' "//".
        If IIf(Me.Section_1.dd_WindDirection.Length <> 2 AndAlso
               Not Me._values.ContainsKey(Parameters.S1_WindDirection) AndAlso
               Me.Section_1.ff_WindSpeed.Length <> 2 AndAlso
               Not Me._values.ContainsKey(Parameters.S1_WindSpeed), 0, 1) Then
            ' Both fields are still blank, which happens for example when both parameters were
            ' passed but rejected, so no group is written.
            If Me.Section_1.dd_WindDirection = "" And Me.Section_1.ff_WindSpeed = "" Then
            Else
                ' Zero speed forces the direction to "00", for example speed "00" with direction
                ' "27" gives "00000".
                If (Me.Section_1.ff_WindSpeed <> "" AndAlso Val(Me.Section_1.ff_WindSpeed) = 0) Or Me.Section_1.ff_WindSpeed = "00" Then Me.Section_1.dd_WindDirection = "00"
                strSection_1 = strSection_1 + " " + "0" + (Me.Section_1.dd_WindDirection + "//").Substring(0, 2) + (Me.Section_1.ff_WindSpeed + "//").Substring(0, 2)
            End If
        End If
        ' Group rule used from here on: a group is written when its field has full width or its
        ' parameter was passed. An empty passed field is then padded with slashes, for example
        ' "1////".
        If Me.Section_1.SnTTT_Temperature.Length <> 4 AndAlso Not Me._values.ContainsKey(Parameters.S1_Temperature) Then
        Else
            strSection_1 = strSection_1 + " " + "1" + (Me.Section_1.SnTTT_Temperature + "////").Substring(0, 4)
        End If
        ' The dew point group "2" takes priority. The humidity group "29UUU" is used only when no
        ' dew point was passed or stored.
        If Me.Section_1.SnTdTdTd_DewPointTemperature.Length <> 4 AndAlso Not Me._values.ContainsKey(Parameters.S1_DewPointTemperature) Then
            If Me.Section_1.UUU_RelativeHumidity.Length <> 3 AndAlso Not Me._values.ContainsKey(Parameters.S1_RelativeHumidity) Then
            Else
                strSection_1 = strSection_1 + " " + "29" + (Me.Section_1.UUU_RelativeHumidity + "///").Substring(0, 3)
            End If
        Else
            strSection_1 = strSection_1 + " " + "2" + (Me.Section_1.SnTdTdTd_DewPointTemperature + "////").Substring(0, 4)
        End If
        If Me.Section_1.P0P0P0P0_StationLevelPressure.Length <> 4 AndAlso Not Me._values.ContainsKey(Parameters.S1_StationLevelPressure) Then
        Else
            strSection_1 = strSection_1 + " " + "3" + (Me.Section_1.P0P0P0P0_StationLevelPressure + "////").Substring(0, 4)
        End If
        If Me.Section_1.PPPP_AirPressureAtMeanSeaLevel.Length <> 4 AndAlso Not Me._values.ContainsKey(Parameters.S1_AirPressureAtMeanSeaLevel) Then
        Else
            strSection_1 = strSection_1 + " " + "4" + (Me.Section_1.PPPP_AirPressureAtMeanSeaLevel + "////").Substring(0, 4)
        End If
        ' Skips all tendency work when the character, the amount and the earlier pressure are all
        ' blank and none of them were passed.
        If Me.Section_1.a_PressureTendencyOverThePastThreeHours.Replace("/", "").Trim = "" AndAlso Not Me._values.ContainsKey(Parameters.S1_PressureTendencyOverThePastThreeHours) AndAlso Me.Section_1.ppp_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation.Replace("/", "").Trim = "" AndAlso Not Me._values.ContainsKey(Parameters.S1_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation) AndAlso Me.PressureAtStationLevel_ThreeHoursAgo.Replace("/", "").Trim = "" AndAlso Not Me._values.ContainsKey(Parameters.PressureAtStationLevel_ThreeHoursAgo) Then
        Else
            ' A tendency character that is not given is derived only when an earlier pressure
            ' exists: "2" for a rise, "7" for a fall, "4" for no change.
            If Me.Section_1.a_PressureTendencyOverThePastThreeHours.Replace("/", "").Trim = "" AndAlso Not Me.PressureAtStationLevel_ThreeHoursAgo = "" Then

                Me.Section_1.a_PressureTendencyOverThePastThreeHours = "4"
                ' For example, P0P0P0P0 "0132" and an earlier "0118" give +14, so the character is
                ' "2".
                If PressureDifference(Val(Me.Section_1.P0P0P0P0_StationLevelPressure), Val(Me.PressureAtStationLevel_ThreeHoursAgo)) > 0 Then Me.Section_1.a_PressureTendencyOverThePastThreeHours = "2"
                If PressureDifference(Val(Me.Section_1.P0P0P0P0_StationLevelPressure), Val(Me.PressureAtStationLevel_ThreeHoursAgo)) < 0 Then Me.Section_1.a_PressureTendencyOverThePastThreeHours = "7"

            End If

            ' A missing amount is the absolute difference of the two four-digit tenths strings,
            ' taken across the modulo-10000 wrap.
            ' Example: "0132" and "0118" give "014". Any failed conversion (for instance an empty
            ' P0P0P0P0) is swallowed and the amount stays empty.
            If Me.Section_1.ppp_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation.Replace("/", "").Trim = "" Then
                If Not Me.PressureAtStationLevel_ThreeHoursAgo = "" Then
                    Try
                        Me.Section_1.ppp_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation = Format(Math.Abs(PressureDifference(CDbl(Me.Section_1.P0P0P0P0_StationLevelPressure), CDbl(Me.PressureAtStationLevel_ThreeHoursAgo))), "000").Substring(0, 3)
                    Catch ex As Exception

                    End Try

                End If
            End If

        End If
        ' Group 5 depends on the amount alone. A tendency character without an amount produces no
        ' group.
        If Me.Section_1.ppp_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation.Length <> 3 AndAlso Not Me._values.ContainsKey(Parameters.S1_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation) Then
        Else
            strSection_1 = strSection_1 + " " + "5" + (Me.Section_1.a_PressureTendencyOverThePastThreeHours + "/")(0) + (Me.Section_1.ppp_AmountOfPressureTendencyAtStationLevelDuringTheThreeHoursPrecedingTheTimeOfObservation + "///").Substring(0, 3)
        End If
        ' " 111" plus two indicator characters is 6 characters, so the section is added only if at
        ' least one group followed.
        If strSection_1.Length > 6 Then
            strFinal = strFinal + strSection_1
        End If

        'Section 2
        strSection_2 = " " + "222" + (Me.Section_2.Qd_QualityControlIndicator + "/")(0) + (Me.Section_2.Qx_PositionOfTheGroup + "/")(0)
        ' Section 2 groups use the same full-width-or-passed rule as section 1.
        If Me.Section_2.SnTwTwTw_SeaSurfaceTemperature.Length <> 4 AndAlso Not Me._values.ContainsKey(Parameters.S2_SeaSurfaceTemperature) Then
        Else
            strSection_2 = strSection_2 + " " + "0" + (Me.Section_2.SnTwTwTw_SeaSurfaceTemperature + "////").Substring(0, 4)
        End If
        ' Period and height share one group, written if either is present, with the missing half
        ' as "//".
        If Me.Section_2.PwaPwa_PeriodOfWaves.Length <> 2 AndAlso
               Not Me._values.ContainsKey(Parameters.S2_PeriodOfWaves_PwaPwa) AndAlso
               Me.Section_2.HwaHwa_HeightOfWaves.Length <> 2 AndAlso
               Not Me._values.ContainsKey(Parameters.S2_HeightOfWaves_HwaHwa) Then
        Else
            strSection_2 = strSection_2 + " " + "1" + (Me.Section_2.PwaPwa_PeriodOfWaves + "//").Substring(0, 2) + (Me.Section_2.HwaHwa_HeightOfWaves + "//").Substring(0, 2)
        End If
        If Me.Section_2.PwaPwaPwa_PeriodOfWaves.Length <> 3 AndAlso Not Me._values.ContainsKey(Parameters.S2_PeriodOfWaves_PwaPwaPwa) Then
        Else
            strSection_2 = strSection_2 + " " + "20" + (Me.Section_2.PwaPwaPwa_PeriodOfWaves + "///").Substring(0, 3)
        End If
        If Me.Section_2.HwaHwaHwa_HeightOfWaves.Length <> 3 AndAlso Not Me._values.ContainsKey(Parameters.S2_HeightOfWaves_HwaHwaHwa) Then
        Else
            strSection_2 = strSection_2 + " " + "21" + (Me.Section_2.HwaHwaHwa_HeightOfWaves + "///").Substring(0, 3)
        End If
        If strSection_2.Length > 6 Then
            strFinal = strFinal + strSection_2
        End If

        'Section 3
        strSection_3 = " " + "333" + (Me.Section_3.Qd1_QualityControlIndicatorForTemperatureOrSalinityProfile + "/")(0) + (Me.Section_3.Qd2_QualityControlIndicatorForCurrentProfile + "/")(0)

        ' The salinity block comes only when at least one level was appended. Each level adds
        ' three groups, depth "2", temperature "3" and salinity "4", in call order.
        If Me.Section_3.Salinity.Count > 0 Then
            strSection_3 = strSection_3 + " " + "8887" + (Me.Section_3.k2_MethodOfSalinityOrDepthMeasurement + "/")(0)
            strSection_3 = strSection_3 + String.Join("", Me.Section_3.Salinity.Select(Function(a As CLS_Section_3.CLS_Salinity) " " + "2" + (a.znznznzn_SelectedDepths) + " " + "3" + (a.TnTnTnTn_TemperatureAtSelectedDepths + "////").Substring(0, 4) + " " + "4" + (a.SnSnSnSn_SalinityAtSelectedDepths + "////").Substring(0, 4)).ToArray)
        End If


        ' The current block header joins the k6 and k3 characters with "9". Each level adds a
        ' depth group and a combined direction-and-speed group.
        If Me.Section_3.Current.Count > 0 Then
            strSection_3 = strSection_3 + " " + "66" + (Me.Section_3.k6_MethodOfRemovingTheVelocityAndMotionOfTheShipOrBuoyFromCurrentMeasurement + "/")(0) + "9" + (Me.Section_3.k3_DurationAndTimeOfCurrentMeasurement + "/")(0)
            strSection_3 = strSection_3 + String.Join("", Me.Section_3.Current.Select(Function(a As CLS_Section_3.CLS_Current) " " + "2" + (a.znznznzn_SelectedDepths) + " " + (a.dndn_TrueDirectionFromWhichWindIsBlowingAtSpecifiedLevelsStartingWithSurfaceLevel + "//").Substring(0, 2) + (a.cncncn_SpeedOfTheCurrentAtSelectedDepths + "///").Substring(0, 3)).ToArray)
        End If

        ' The section is written only if a block was added beyond the 6-character indicator
        ' prefix.
        If strSection_3.Length > 6 Then
            strFinal = strFinal + strSection_3
        End If

        'Section 4
        strFinal = strFinal + " " + "444"

        ' Four one-character quality indicators, each "/" when empty.
        strCorrections = (Me.Section_4.QP_QualityOfThePressureMeasurement + "/")(0) + (Me.Section_4.Q2_QualityOfTheHousekeepingParameter + "/")(0) + (Me.Section_4.QTW_QualityOfTheMeasurementOfTheWaterSurfaceTemperature + "/")(0) + (Me.Section_4.Q4_QualityOfTheMeasurementOfAirTemperature + "/")(0)
        ' Written only if some character is neither "0" nor "/". For example, "0/00" is left out
        ' and "0100" gives " 10100".
        If strCorrections.Any(Function(a As Char) "0/".Contains(a) = False) Then strFinal = strFinal + " " + "1" + strCorrections

        ' Group 2 is always written, even when all four characters are "/".
        strFinal = strFinal + " " + "2" + (Me.Section_4.QN_QualityOfTheBuoySatelliteTransmission + "/")(0) + (Me.Section_4.QL_QualityOfLocation + "/")(0) + (Me.Section_4.QA_LocationQualityClass + "/")(0) + (Me.Section_4.QZ_IndicatorOfDepthCorrection + "/")(0)
        ' Groups 3 and 4 are written together if either the hydrostatic pressure or the cable
        ' length is present.
        If Me.Section_4.ZhZhZhZh_HydrostaticPressureOfLowerEndOfCable.Length <> 4 AndAlso
               Not Me._values.ContainsKey(Parameters.S4_HydrostaticPressureOfLowerEndOfCable) AndAlso
               Me.Section_4.ZcZcZcZc_LengthOfCable.Length <> 4 AndAlso
               Not Me._values.ContainsKey(Parameters.S4_LengthOfCable) Then
        Else
            strFinal = strFinal + " " + "3" + (Me.Section_4.ZhZhZhZh_HydrostaticPressureOfLowerEndOfCable + "////").Substring(0, 4) + " " + "4" + (Me.Section_4.ZcZcZcZc_LengthOfCable + "////").Substring(0, 4)
        End If
        ' Buoy type and drogue type share group 5, written if either is present.
        If Me.Section_4.BtBt_TypeOfBuoy.Length <> 2 AndAlso
               Not Me._values.ContainsKey(Parameters.S4_TypeOfBuoy) AndAlso
               Me.Section_4.XtXt_TypeOfDrogue.Length <> 2 AndAlso
               Not Me._values.ContainsKey(Parameters.S4_TypeOfDrogue) Then
        Else
            strFinal = strFinal + " " + "5" + (Me.Section_4.BtBt_TypeOfBuoy + "//").Substring(0, 2) + (Me.Section_4.XtXt_TypeOfDrogue + "//").Substring(0, 2)
        End If
        ' Group 6 adds the anemometer type character after the three-digit height.
        If Me.Section_4.AhAhAh_AnemometerHeightExpressedInDecimetres.Length <> 3 AndAlso Not Me._values.ContainsKey(Parameters.S4_AnemometerHeightExpressedInDecimetres) Then
        Else
            strFinal = strFinal + " " + "6" + (Me.Section_4.AhAhAh_AnemometerHeightExpressedInDecimetres + "///").Substring(0, 3) + (Me.Section_4.AN_TypeOfAnemometer + "/")(0)
        End If
        ' Drift speed and direction share group 7.
        If Me.Section_4.VBVB_DriftingSpeed.Length <> 2 AndAlso
               Not Me._values.ContainsKey(Parameters.S4_DriftingSpeed) AndAlso
               Me.Section_4.dBdB_DriftDirectionOfTheBuoy.Length <> 2 AndAlso
               Not Me._values.ContainsKey(Parameters.S4_DriftDirectionOfTheBuoy) Then
        Else
            strFinal = strFinal + " " + "7" + (Me.Section_4.VBVB_DriftingSpeed + "//").Substring(0, 2) + (Me.Section_4.dBdB_DriftDirectionOfTheBuoy + "//").Substring(0, 2)
        End If
        If Me.Section_4.ViViViVi_InformationOnTheEngineeringStatusOfTheBuoy.Length <> 4 AndAlso
                Not Me._values.ContainsKey(Parameters.S4_InformationOnTheEngineeringStatusOfTheBuoy) Then
        Else
            strFinal = strFinal + " " + "8" + (Me.Section_4.ViViViVi_InformationOnTheEngineeringStatusOfTheBuoy + "////").Substring(0, 4)
        End If
        ' Group 9 starts with the fixed "9/" before the three digits.
        If Me.Section_4.ZdZdZd_LengthOfTheCableAtWhichTheDrogueIsAttached.Length <> 3 AndAlso
                Not Me._values.ContainsKey(Parameters.S4_LengthOfTheCableAtWhichTheDrogueIsAttached) Then
        Else
            strFinal = strFinal + " " + "9/" + (Me.Section_4.ZdZdZd_LengthOfTheCableAtWhichTheDrogueIsAttached + "///").Substring(0, 3)
        End If

        ' Closes the message with "=" and the "NNNN" line.
        strFinal = strFinal + "=" + vbCrLf + "NNNN"

        Return strFinal
    End Function

    ' Signed difference of two tenths values stored modulo 10000, taking the shorter way round.
    Private Function PressureDifference(ByVal now As Double, ByVal before As Double) As Double
        ' The difference is wrapped into -5000 to 4999. For example, now 2 and before 9995 give
        ' -9993 (VB Mod keeps the sign), then 5007, then 7: a rise of 0.7 across the wrap.
        Return ((now - before) Mod 10000 + 15000) Mod 10000 - 5000
    End Function
#End Region

#Region "Classes"
    ''' <summary>
    ''' Holds the encoded section 0 strings, all of which start empty.
    ''' </summary>
    Public Class CLS_Section_0
        ''' <summary>
        ''' A fixed text put at the start of section 0.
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
    ''' Holds the encoded section 1 strings. An empty string means not set or rejected.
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
    ''' Holds the encoded section 2 strings.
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
    ''' Holds the section 3 indicators and the two lists of depth levels.
    ''' </summary>
    Public Class CLS_Section_3
        Public Qd1_QualityControlIndicatorForTemperatureOrSalinityProfile As String = ""
        Public Qd2_QualityControlIndicatorForCurrentProfile As String = ""
        Public k2_MethodOfSalinityOrDepthMeasurement As String = ""
        ''' <summary>
        ''' Filled in call order by S3_Salinity. It is never cleared here, so each call adds another
        ''' level.
        ''' </summary>
        Public Salinity As New List(Of CLS_Salinity)
        Public k6_MethodOfRemovingTheVelocityAndMotionOfTheShipOrBuoyFromCurrentMeasurement As String = ""
        Public k3_DurationAndTimeOfCurrentMeasurement As String = ""
        ''' <summary>
        ''' Filled in call order by S3_Current, also add-only.
        ''' </summary>
        Public Current As New List(Of CLS_Current)

        ''' <summary>
        ''' One level: four-digit depth, temperature and salinity strings.
        ''' </summary>
        Public Class CLS_Salinity
            Public znznznzn_SelectedDepths As String = ""
            Public TnTnTnTn_TemperatureAtSelectedDepths As String = ""
            Public SnSnSnSn_SalinityAtSelectedDepths As String = ""
        End Class

        ''' <summary>
        ''' One current level: depth, two-digit direction and three-digit speed.
        ''' </summary>
        Public Class CLS_Current
            Public znznznzn_SelectedDepths As String = ""
            Public dndn_TrueDirectionFromWhichWindIsBlowingAtSpecifiedLevelsStartingWithSurfaceLevel As String = ""
            Public cncncn_SpeedOfTheCurrentAtSelectedDepths As String = ""
        End Class

    End Class

    ''' <summary>
    ''' Holds the encoded section 4 strings.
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
    ''' Each entry starts with a code figure, followed by its meaning. The tables that follow use
    ''' the same layout.
    ''' </summary>
    Dim _AN() As String = New String() {
                                       "0 Cup rotor",
                                       "1 Propeller rotor",
                                       "2 Wind Observation through Ambient Noise (WOTAN)",
                                       "/ Missing value (coded 15 in BUFR)"
                                     }

    Dim _BtBt() As String = New String() {
                                       "00 Unspecified drifting buoy",
                                       "01 Standard Lagrangian drifter (Global Drifter Programme)",
                                       "02 Standard FGGE-type drifting buoy (non-Lagrangian meteorological drifting buoy)",
                                       "03 Wind measuring FGGE-type drifting buoy (non-Lagrangian meteorological drifting buoy)",
                                       "04 Ice float",
                                       "05–07 Reserved",
                                       "08 Unspecified subsurface float",
                                       "09 SOFAR",
                                       "10 ALACE",
                                       "11 MARVOR",
                                       "12 RAFOS",
                                       "13–15 Reserved",
                                       "16 Unspecified moored buoy",
                                       "17 Nomad",
                                       "18 3-metre discus",
                                       "19 10–12-metre discus",
                                       "20 ODAS 30 series",
                                       "21 ATLAS (e.g. TAO area)",
                                       "22 TRITON",
                                       "23 Reserved",
                                       "24 Omnidirectional wave rider",
                                       "25 Directional wave rider",
                                       "26 Subsurface ARGO float",
                                       "27–62 Reserved",
                                       "// Missing value (coded 63 in BUFR)"
                                     }

    ''' <summary>
    ''' Code figures 00 to 36, each with its text.
    ''' </summary>
    Dim _dd() As String = New String() {
                                       "00 Calm",
                                       "01 5°W – 15°W",
                                       "02 15°W – 25°W",
                                       "03 25°W – 35°W",
                                       "04 35°W – 45°W",
                                       "05 45°W – 55°W",
                                       "06 55°W – 65°W",
                                       "07 65°W – 75°W",
                                       "08 75°W – 85°W",
                                       "09 85°W – 95°W",
                                       "10 95°W – 105°W",
                                       "11 105°W – 115°W",
                                       "12 115°W – 125°W",
                                       "13 125°W – 135°W",
                                       "14 135°W – 145°W",
                                       "15 145°W – 155°W",
                                       "16 155°W – 165°W",
                                       "17 165°W – 175°W",
                                       "18 175°W – 175°E",
                                       "19 175°E – 165°E",
                                       "20 165°E – 155°E",
                                       "21 155°E – 145°E",
                                       "22 145°E – 135°E",
                                       "23 135°E – 125°E",
                                       "24 125°E – 115°E",
                                       "25 115°E – 105°E",
                                       "26 105°E – 95°E",
                                       "27 95°E – 85°E",
                                       "28 85°E – 75°E",
                                       "29 75°E – 65°E",
                                       "30 65°E – 55°E",
                                       "31 55°E – 45°E",
                                       "32 45°E – 35°E",
                                       "33 35°E – 25°E",
                                       "34 25°E – 15°E",
                                       "35 15°E – 5°E",
                                       "36 5°E – 5°W"
                                     }

    Dim _Ip() As String = New String() {
                                        "0 Sea station",
                                        "1 Automatic data buoy",
                                        "2 Aircraft",
                                        "3 Satellite"
                                       }

    Dim _k2() As String = New String() {
                                        "0 No salinity measured",
                                        "1 In situ sensor, accuracy better than 0.020/00",
                                        "2 In situ sensor, accuracy less than 0.020/00",
                                        "3 Sample analysis"
                                       }

    Dim _k3() As String = New String() {
                                        "1 Instantaneous",
                                        "2 Averaged over 3 minutes or less",
                                        "3 Averaged over more than 3 minutes, but 6 at the most between H–1 and H",
                                        "4 Averaged over more than 6 minutes, but 12 at the most",
                                        "5 Instantaneous",
                                        "6 Averaged over 3 minutes or less",
                                        "7 Averaged over more than 3 minutes, but 6 at the most between H–2 and H–1",
                                        "8 Averaged over more than 6 minutes, but 12 at the most",
                                        "9 Vector or Doppler current profiling method not used"
                                       }

    Dim _k5() As String = New String() {
                                        "0 Reserved",
                                        "1* ADCP (Acoustic Doppler Current Profiler)",
                                        "2 GEK (Geomagnetic ElectroKinetograph)",
                                        "3 Ship’s set and drift determined by fixes 3–6 hours apart",
                                        "4 Ship’s set and drift determined by fixes more than 6 hours but less than 12 hours apart",
                                        "5 Drift of buoy",
                                        "6 ADCP (Acoustic Doppler Current Profiler)"
                                       }

    Dim _k6() As String = New String() {
                                        "0 Ship’s motion removed by averaging",
                                        "1 Ship’s motion removed by motion compensation Ship’s velocity removed by bottom tracking",
                                        "2 Ship’s motion not removed",
                                        "3 Ship’s motion removed by averaging",
                                        "4 Ship’s motion removed by motion compensation Ship’s velocity removed by navigation",
                                        "5 Ship’s motion not removed",
                                        "6 Doppler current profiling method not used",
                                        "7–9 Reserved"
                                       }

    Dim _Pw() As String = New String() {
                                        "0 10 seconds",
                                        "1 11 seconds",
                                        "2 12 seconds",
                                        "3 13 seconds",
                                        "4 14 seconds or more",
                                        "5 5 seconds or less",
                                        "6 6 seconds",
                                        "7 7 seconds",
                                        "8 8 seconds",
                                        "9 9 seconds",
                                        "/ Calm or period not determined"
                                       }

    Dim _QA() As String = New String() {
                                        "0 Radius ≥ 1500 m",
                                        "1 500 m ≤ Radius < 1500 m",
                                        "2 250 m ≤ Radius < 500 m",
                                        "3 Radius < 250 m",
                                        "/ Location quality class information not avaiLabel"
                                       }

    Dim _QL() As String = New String() {
                                        "0 The value transmitted at the beginning of the report is a reliable value (location made over two satellite passes)",
                                        "1 The values at the beginning of the report are the latest known values (no location over the corresponding pass)",
                                        "2 Dubious quality. The location was made over one pass only; a second solution is possible in five per cent of the cases"
                                       }

    Dim _QN() As String = New String() {
                                        "0 Good quality (several identical reports have been received)",
                                        "1 Dubious quality (no identical reports)"
                                       }

    Dim _QP() As String = New String() {
                                        "0 Value within specified limits",
                                        "1 Value outside specified limits"
                                       }

    Dim _Qz() As String = New String() {
                                        "0 Depth are not corrected",
                                        "1 Depth are corrected",
                                        "/ Missing"
                                       }

    Dim _QTW() As String = New String() {
                                        "0 Value within limits",
                                        "1 Value outside limits"
                                       }

    Dim _Qc() As String = New String() {
                                        "1 North East",
                                        "3 South East",
                                        "5 South West",
                                        "7 North West"
                                       }

    Dim _Q() As String = New String() {
                                        "0 Data not checked",
                                        "1 Data good",
                                        "2 Data inconsistent",
                                        "3 Data doubtful",
                                        "4 Data wrong",
                                        "5 Data value has been changed"
                                       }

    ''' <summary>
    ''' The first two entries are a within/outside-limits pair. Later entries give drogue-type code
    ''' figures.
    ''' </summary>
    Dim _Q2_Q4() As String = New String() {
                                        "0 Value within limits",
                                        "1 Value outside limits",
                                        "4780",
                                        "XtXt Type of drogue",
                                        "Code",
                                        "figure",
                                        "0 Unspecified drogue",
                                        "1 Holey sock",
                                        "2 TRISTAR",
                                        "3 Window shade",
                                        "4 Parachute",
                                        "5 Non-Lagrangian sea anchor",
                                        "6–30 Reserved (to be developed)",
                                        "// Missing value (coded 31 in BUFR)"
                                       }

#End Region

End Class
