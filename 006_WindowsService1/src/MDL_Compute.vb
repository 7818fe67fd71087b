' Static meteorological formulas for station observations, taking temperatures in Celsius and
' adding 273.15 wherever kelvin is needed. The saturation vapour pressure formulas over water and
' over ice are the base that vapour pressure, relative humidity, and the wet-bulb and dew-point
' solvers build on. Latitude comes in either as degrees and minutes or packed as DD.MM or DD.MMSS,
' and is turned into the local gravity used by QFF, AtmPressure and HEIGHT_OF_850. No state is
' shared, so each function depends only on its arguments.
Imports System.Math

Module MDL_Compute

    Public Class CLS_Compute


        ''' <summary>
        ''' Uses floating division, so 45, 30, 30 gives 45 + 0.5 + 0.00833 = 45.50833 degrees.
        ''' </summary>
        Public Shared Function Latitude_to_decimal(degrees As Integer, minutes As Integer, Optional seconds As Integer = 0) As Double

            Return degrees + minutes / 60 + seconds / 3600

        End Function

        ''' <summary>
        ''' Computes the base-10 log of the saturation pressure from T, referenced to 373.16 K, and
        ''' then raises 10 to it. The final Log10(1013.246) term sets the scale of the result.
        ''' </summary>
        Public Shared Function Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(T As Double) As Double

            Dim logEs As Double = -7.90298 * (373.16 / (T + 273.15) - 1) + 5.02808 * Log10(373.16 / (T + 273.15)) +
            -1.3816 * 10 ^ -7 * (10 ^ (11.344 * (1 - (T + 273.15) / 373.16)) - 1) + 8.1328 * 10 ^ -3 * (10 ^ (-3.49149 * (373.16 / (T + 273.15) - 1)) - 1) +
             Log10(1013.246)

            Return 10 ^ logEs

        End Function

        Public Shared Function Saturated_Vapor_Pressure_Over_Ice_WetBulbTemp_is_lower_than_273_15_kelvin(T As Double) As Double

            Dim logEs As Double = -9.09718 * (273.16 / (T + 273.15) - 1) - 3.56654 * Log10(273.16 / (T + 273.15)) + 0.876793 * (1 - (T + 273.15) / 273.16) + Log10(6.1071)

            Return 10 ^ logEs

        End Function

        Public Shared Function Saturated_Vapor_Pressure(T As Double) As Double

            ' Exactly 0 °C takes the ice branch, the same split that _wetbulb_equation_rightside
            ' makes at Tw <= 0.
            If T <= 0 Then

                Return Saturated_Vapor_Pressure_Over_Ice_WetBulbTemp_is_lower_than_273_15_kelvin(T)

            Else

                Return Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(T)

            End If

        End Function

        ''' <summary>
        ''' Always uses the water formula, even below 0 °C. RH is a percentage, so RH 50 gives half
        ''' the saturation value.
        ''' </summary>
        Public Shared Function Vapor_Pressure(T As Double, RH As Double) As Double

            Return (RH * Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(T)) / 100

        End Function

        ''' <summary>
        ''' At the dew point the air is saturated, so the actual vapour pressure equals the water
        ''' saturation value there.
        ''' </summary>
        Public Shared Function Vapor_Pressure(DewPoint As Double) As Double

            Return Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(DewPoint)

        End Function

        ''' <summary>
        ''' Finds the wet-bulb Tw whose psychrometric value equals the actual vapour pressure E,
        ''' using false position within [T - 20, T]. At Tw = T the right side is the full saturation
        ''' value, which is at least E whenever RH is 100 or less.
        ''' </summary>
        Public Shared Function Wet_Bulb_Temperature(T As Double, P As Double, RH As Double) As Double

            Dim E As Double = Vapor_Pressure(T, RH)

            Dim tw1, tw2, twn As Double

            'First interval
            tw1 = T - 20
            tw2 = T

            Dim halt As Double = 10 ^ -4

            Dim e1, e2, en As Double

            e1 = _wetbulb_equation_rightside(T, P, tw1)
            en = _wetbulb_equation_rightside(T, P, tw2)

            Dim i As Integer = 0

            Do

                i += 1

                ' Interpolates linearly between the two ends of the bracket. The right side rises
                ' with Tw, so a value below E means the root lies above twn and the lower end
                ' moves up; otherwise the upper end moves down.
                twn = tw1 + (E - e1) / (en - e1) * (tw2 - tw1)
                e2 = _wetbulb_equation_rightside(T, P, twn)

                If e2 < E Then

                    tw1 = twn
                    e1 = e2

                Else

                    tw2 = twn
                    en = e2

                End If

            Loop While Abs(E - e2) >= halt AndAlso i <= 20

            ' The loop stops when the residual drops below 10^-4 or after 21 passes, and the last
            ' estimate is returned in either case.
            Return twn

        End Function

        ''' <summary>
        ''' Gives the saturation pressure at Tw minus a term proportional to P and T - Tw. Over ice,
        ''' at or below 0 °C, the coefficient is smaller.
        ''' </summary>
        Private Shared Function _wetbulb_equation_rightside(T As Double, P As Double, Tw As Double) As Double

            If Tw <= 0 Then

                Return Saturated_Vapor_Pressure_Over_Ice_WetBulbTemp_is_lower_than_273_15_kelvin(Tw) + (-0.72 * 10 ^ -3) * P * (T - Tw)

            Else

                Return Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(Tw) + (-0.799 * 10 ^ -3) * P * (T - Tw)

            End If

        End Function

        ''' <summary>
        ''' At 45 degrees, cos(90°) is 0, so the result is exactly 9.80616.
        ''' </summary>
        Public Shared Function Gravity(Lat_degrees As Integer, Lat_Minutes As Integer, Optional Lat_Seconds As Integer = 0) As Double

            Dim Lat As Double = Latitude_to_decimal(Lat_degrees, Lat_Minutes, Lat_Seconds)

            Return 9.80616 * (1 - 0.0026373 * Cos((2 * Lat * PI) / 180) + 0.0000059 * Cos((2 * Lat * PI) / 180) ^ 2)

        End Function

        ''' <summary>
        ''' Latitude is packed as DD.MMSS. For 45.3030, 3030 \ 100 gives 30 minutes and 3030 Mod
        ''' 100 gives 30 seconds.
        ''' </summary>
        Public Shared Function Gravity(Latitude_DD_MMSS As Double) As Double

            ' Truncate returns Doubles that convert implicitly to the Integer parameters. CInt
            ' rounds before the \ division, so floating error such as 3029.9999 becomes 3030.
            Return _
            Gravity(
                    Truncate(Latitude_DD_MMSS),
                    CInt(10000 * (Latitude_DD_MMSS - Truncate(Latitude_DD_MMSS))) \ 100,
                    10000 * (Latitude_DD_MMSS - Truncate(Latitude_DD_MMSS)) Mod 100
            )

        End Function

        ''' <summary>
        ''' Adds three corrections to the reading: F from the assigned temperature with a fixed
        ''' difference of 34, E from latitude, and G from station height, whose second part uses
        ''' half the height. Latitude is read as DD.MM with the seconds dropped, so 45.30 becomes
        ''' 45.5 degrees and is then converted to radians.
        ''' </summary>
        Public Shared Function DQFE(read_pressure As Double, assigned_temperature As Double, station_height As Double, latitude As Double) As Double

            Dim B As Double = 0.0001818
            Dim C As Double = 0.0000184
            Dim D As Double = 0.00001

            Dim temp_diff As Double = 34

            Dim F As Double = (-read_pressure * (B - C) * assigned_temperature / (1 + B * (assigned_temperature))) -
                              (1.333224 * temp_diff * (B - 3 * D) * (assigned_temperature))

            Dim latitude_dd As Double

            Dim lat_deg = Truncate(latitude)
            Dim lat_min = CInt(10000 * Abs(latitude - lat_deg)) \ 100

            latitude_dd = Latitude_to_decimal(lat_deg, lat_min) * PI / 180

            Dim E As Double = (0.99995003390556410 * (1 - 0.0026373 * Cos(2 * latitude_dd) + 0.0000059 * Cos(2 * latitude_dd) * Cos(2 * latitude_dd)) - 1) * (read_pressure)

            Dim G_up As Double = (-0.0000002007 * station_height * read_pressure)
            Dim G_down As Double = (-0.00000011399999999999999 * (station_height / 2) * read_pressure)

            Dim G As Double = G_up + G_down

            Dim J As Double = E + G + F

            Dim QFE As Double = read_pressure + J

            Return QFE

        End Function

        ''' <summary>
        ''' Standard-atmosphere barometric formula using gravity from a DD.MM latitude. h = 0
        ''' returns 1013.25, and the base 1 - B*h/T0 reaches zero at about 44331.
        ''' </summary>
        Public Shared Function AtmPressure(h As Double, Latitude As Double) As Double

            'International/standard atmosphere parameters
            Dim P0 As Double = 1013.25
            Dim B As Double = 0.0065
            Dim T0 As Double = 288.15
            Dim lat As Double = Truncate(Latitude)
            Dim minutes As Double = CInt(10000 * Abs(Latitude - lat)) \ 100
            Dim g As Double = Gravity(lat, minutes)

            Dim M As Double = 0.0289644
            Dim R As Double = 8.31447

            Return P0 * (1 - B * h / T0) ^ (g * M / (R * B))

        End Function

        ''' <summary>
        ''' TV uses the mean of T and T12 in kelvin, corrected by the vapour pressure. H = 0 makes
        ''' the exponent 0, so QFE is returned unchanged.
        ''' </summary>
        Public Shared Function QFF(QFE As Double, H As Double, T As Double, T12 As Double, RH As Double, Lat_DD_MMSS As Double) As Double

            Dim E As Double = Vapor_Pressure(T, RH)

            Dim R As Double = 287.05

            Dim TV As Double = ((T + T12) / 2 + 273.15) / (1 - 0.378 * E / QFE)

            Dim G As Double = Gravity(Lat_DD_MMSS)

            Return QFE * Math.E ^ ((G * H) / (R * (TV + 0.00325 * H)))

        End Function

        ''' <summary>
        ''' The result equals the psychrometric right side at WETBULBTEMP, because RELATIVEHUMIDITY
        ''' divides by the same water saturation value that Vapor_Pressure multiplies by.
        ''' </summary>
        Public Shared Function VAPORPRESSURE(TEMP As Double, WETBULBTEMP As Double, PRESSURE As Double) As Double

            Return Vapor_Pressure(TEMP, RELATIVEHUMIDITY(TEMP, WETBULBTEMP, PRESSURE))

        End Function

        ''' <summary>
        ''' When WETBULBTEMP equals TEMP above 0 °C, the difference term vanishes and the result is
        ''' exactly 100.
        ''' </summary>
        Public Shared Function RELATIVEHUMIDITY(TEMP As Double, WETBULBTEMP As Double, PRESSURE As Double) As Double

            '' E as function of tnw, e, t, p, 
            Return (_wetbulb_equation_rightside(TEMP, PRESSURE, WETBULBTEMP) * 100) / Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(TEMP)

        End Function

        ''' <summary>
        ''' Uses separate constants above 0 °C and at or below it. RH = 100 makes Log zero, so the
        ''' result equals T. RH = 0 makes Log return negative infinity, and the result is NaN.
        ''' </summary>
        Public Shared Function DEWPOINT0(T As Double, RH As Double) As Double

            Dim E_as As Double

            Dim B, C, D As Double

            If T > 0 Then

                D = 6.1121
                C = 17.368
                B = 238.88

            Else

                D = 6.1115
                C = 22.452
                B = 272.55

            End If

            E_as = Log(RH / 100) + (C * T) / (B + T)

            Return (B * E_as) / (C - E_as)

        End Function

        ''' <summary>
        ''' Adds the thickness between PRESSURE and 850 to height, then scales by local gravity over
        ''' 9.80665. When PRESSURE is 850, A is 0 and only the scaled height remains.
        ''' </summary>
        Public Shared Function HEIGHT_OF_850(PRESSURE As Double, AIRTEMPERATURE As Double, RH As Double, temp12 As Double, height As Double, Latitude_DD_MMSS As Double) As Double

            Dim TV As Double = ((AIRTEMPERATURE + temp12) / 2 + 273.15) / (1 - 0.37802 * (Vapor_Pressure(AIRTEMPERATURE, RH) / PRESSURE))

            Dim A As Double = 67.442 * TV * Log10(PRESSURE / 850)

            Dim H As Double = height + A

            Dim G As Double = Gravity(Latitude_DD_MMSS)

            Dim E As Double = G / 9.80665

            Return E * H

        End Function

        ''' <summary>
        ''' H = 0 makes the bracket 1, so the result is P - 0.3.
        ''' </summary>
        Public Shared Function QNH(P As Double, H As Double) As Double

            Return (P - 0.3) * (1 + 0.00008422880686140035 * (H / (P - 0.3) ^ 0.190284)) ^ 5.255302600323726

        End Function

        ''' <summary>
        ''' Newton's method on the kelvin temperature Ts, starting from TT. E must be positive
        ''' because its Log is taken.
        ''' </summary>
        Public Shared Function DEWPOINT(TT As Double, E As Double) As Double

            Const MITERT As Integer = 100 'Maximum number of iterations
            Dim TR As Double = 373.16 'Kelvin degree, boiling temperature of water at 1 atmospheric pressure
            Const BIGP As Double = 10 ^ 10 'A very big number, nothing to do with air pressure

            Dim Es As Double

            Dim Ts As Double = TT + 273.15 'Temperature in Kelvins

            Dim A As Double

            Dim i As Integer
            For i = 1 To MITERT 'Newtons method

                ' Es is the residual log10(E) minus the log10 water saturation value at Ts, and
                ' dEs is its derivative with respect to Ts.
                Es = Log(E) / Log(10) + 7.90298 * (TR / Ts - 1) - 5.02808 * (Log(TR / Ts) / Log(10)) +
                    (1.3816 * 10 ^ -7) * (10 ^ (11.344 * (1 - Ts / TR)) - 1) - (8.1328 * 10 ^ -3) * (10 ^ (-3.49149 * (TR / Ts - 1)) - 1) -
                     Log(1013.246) / Log(10)

                Dim dEs As Double = (-7.90298 * TR / (Ts * Ts)) + (5.02808 / (Log(10) * Ts)) - (346057.7202319176 * Log(10) * 10 ^ (-11.344 * Ts / TR)) / TR +
                    (-0.028395589872 * Log(10) * TR * 10 ^ (-3.49149 * TR / Ts)) / (Ts * Ts * 0.00032248535734591427)

                A = Ts - Es / dEs

                ' Stops once a step moves Ts by no more than 10^-8 K; otherwise at most 100 steps
                ' run.
                If Abs(A - Ts) <= 10 ^ -8 Then Exit For

                Ts = A

            Next

            If Abs(A - Ts) > 10 ^ -8 Then
                A = BIGP
            End If

            Return A - 273.15

        End Function


    End Class


End Module
