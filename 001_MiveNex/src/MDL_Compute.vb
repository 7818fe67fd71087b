' Computes surface-observation quantities: saturation and actual vapor pressure, wet-bulb and
' dew-point temperatures, relative humidity, latitude gravity, and station, sea-level and
' 850-level pressures. All members are stateless shared functions, and temperatures are passed in
' °C and shifted to kelvin inside the vapor formulas. Many results rest on two saturation curves,
' one over water and one over ice, and on Gravity, which unpacks latitudes given as DD.MMSS.
' Wet_Bulb_Temperature and DEWPOINT invert these curves iteratively.
Imports System.Math
Module MDL_Compute
    Public Class CLS_Compute

        ''' <summary>
        ''' The parts are added with their own signs, so 35, 30, 0 gives 35.5.
        ''' </summary>
        Public Shared Function Latitude_to_decimal(degrees As Integer, minutes As Integer, Optional seconds As Integer = 0) As Double
            'Convert DDMMSS to decimal
            Latitude_to_decimal = degrees + minutes / 60 + seconds / 3600
        End Function

        ''' <summary>
        ''' Works in kelvin and builds log10 of the saturation pressure around the 373.16 K
        ''' reference. Adding log10(1013.246) puts the result in the unit of that constant.
        ''' </summary>
        Public Shared Function Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(T As Double) As Double
            'Saturated Vapor Pressure of Over Water at WetBulbTemp is greater than 273.15 kelvin
            Dim log10_Es As Double
            log10_Es = -7.90298 * (373.16 / (T + 273.15) - 1) + 5.02808 * Log10(373.16 / (T + 273.15)) - 1.3816 * 10 ^ -7 * (10 ^ (11.344 * (1 - (T + 273.15) / 373.16)) - 1) + 8.1328 * 10 ^ -3 * (10 ^ (-3.49149 * (373.16 / (T + 273.15) - 1)) - 1) + Log10(1013.246)

            Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin = 10 ^ log10_Es
        End Function

        ''' <summary>
        ''' Has the same shape as the water curve but is referenced to 273.16 K and 6.1071, and
        ''' returns the same unit.
        ''' </summary>
        Public Shared Function Saturated_Vapor_Pressure_Over_Ice_WetBulbTemp_is_lower_than_273_15_kelvin(T As Double) As Double
            'Saturated Vapor Pressure of Over Ice at WetBulbTemp is lower than 273.15 kelvin
            Dim log10_Es As Double
            log10_Es = -9.09718 * (273.16 / (T + 273.15) - 1) - 3.56654 * Log10(273.16 / (T + 273.15)) + 0.876793 * (1 - (T + 273.15) / 273.16) + Log10(6.1071)
            Saturated_Vapor_Pressure_Over_Ice_WetBulbTemp_is_lower_than_273_15_kelvin = 10 ^ log10_Es
        End Function

        Public Shared Function Saturated_Vapor_Pressure(T As Double) As Double
            'Saturated Vapor Pressure
            If T <= 0 Then
                Return Saturated_Vapor_Pressure_Over_Ice_WetBulbTemp_is_lower_than_273_15_kelvin(T)
            Else
                Return Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(T)
            End If
        End Function

        ''' <summary>
        ''' RH is in percent and always scales the water curve, even below 0 °C, so RH 50 gives half
        ''' of that saturation value.
        ''' </summary>
        Public Shared Function Vapor_Pressure(T As Double, RH As Double) As Double
            'Vapor Pressure
            Return RH * Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(T) / 100
        End Function

        Public Shared Function Vapor_Pressure(DewPoint As Double) As Double
            'Vapor Pressure at DP
            Return Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(DewPoint)
        End Function

        ''' <summary>
        ''' Uses false position to find the Tw where the psychrometric right side equals E, with T -
        ''' 20 and T as the bracket. Each step replaces the end that lies on the same side of E as
        ''' the new point. It stops once the residual is below 0.0001 or after 21 passes. With RH
        ''' 100 the first step lands exactly on T.
        ''' </summary>
        Public Shared Function Wet_Bulb_Temperature(T As Double, P As Double, RH As Double) As Double
            'Wet Bulb Temperature
            Dim E As Double
            Dim i As Integer
            Dim errLimit As Double
            Dim Tw1, Tw2, Tw3, EsTw1, EsTw2, EsTw3 As Double
            E = Vapor_Pressure(T, RH)
            Tw1 = T - 20
            Tw2 = T
            errLimit = 0.0001
            EsTw1 = _wetbulb_equation_rightside(T, P, Tw1)
            EsTw2 = _wetbulb_equation_rightside(T, P, Tw2)

            i = 0
            Do
                i += 1
                Tw3 = Tw1 + ((E - EsTw1) / (EsTw2 - EsTw1)) * (Tw2 - Tw1)
                EsTw3 = _wetbulb_equation_rightside(T, P, Tw3)
                If EsTw3 < E Then
                    Tw1 = Tw3
                    EsTw1 = EsTw3
                Else
                    Tw2 = Tw3
                    EsTw2 = EsTw3
                End If

            Loop While Abs(E - EsTw3) >= errLimit And i <= 20

            Wet_Bulb_Temperature = Tw3
        End Function

        ''' <summary>
        ''' Returns saturation at Tw minus a term in pressure times the depression T - Tw, with a
        ''' smaller coefficient over ice. At Tw = T it is just the saturation value.
        ''' </summary>
        Private Shared Function _wetbulb_equation_rightside(T As Double, P As Double, Tw As Double) As Double
            'Wet Bulb Equation Right Side

            If Tw <= 0 Then
                _wetbulb_equation_rightside = Saturated_Vapor_Pressure_Over_Ice_WetBulbTemp_is_lower_than_273_15_kelvin(Tw) - 0.00072 * P * (T - Tw)
            Else
                _wetbulb_equation_rightside = Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(Tw) - 0.000799 * P * (T - Tw)
            End If

        End Function

        ''' <summary>
        ''' At 45° the cosine term vanishes and leaves 9.80616. The value is lower toward the
        ''' equator and higher toward the poles.
        ''' </summary>
        Public Shared Function Gravity(Lat_degrees As Integer, Lat_Minutes As Integer, Optional Lat_Seconds As Integer = 0) As Double
            'Gravity

            Dim Lat As Double = Latitude_to_decimal(Lat_degrees, Lat_Minutes, Lat_Seconds)
            Gravity = 9.80616 * (1 - 0.0026373 * Cos(2 * Lat * PI / 180) + 0.0000059 * Cos(2 * Lat * PI / 180) ^ 2)
        End Function

        ''' <summary>
        ''' 35.4230 unpacks as 35 degrees, 4230 \ 100 = 42 minutes and 4230 Mod 100 = 30 seconds.
        ''' CInt rounding absorbs float error such as 4229.9999.
        ''' </summary>
        Public Shared Function Gravity(Latitude_DD_MMSS As Double) As Double
            'Gravity
            Return Gravity(CInt(Truncate(Latitude_DD_MMSS)), CInt(10000 * (Latitude_DD_MMSS - Truncate(Latitude_DD_MMSS))) \ 100, CInt(10000 * (Latitude_DD_MMSS - Truncate(Latitude_DD_MMSS)) Mod 100))

        End Function

        Public Shared Function DQFE(read_pressure As Double, assigned_temperature As Double, station_height As Double, latitude As Double) As Double
            Dim alpha As Double = 0.0001818
            Dim beta As Double = 0.0000184
            Dim gamma As Double = 0.00001
            Dim k_over_m As Double = 34

            Dim humidity_correction As Double = -read_pressure * (alpha - beta) * assigned_temperature / (1 + alpha * assigned_temperature) - 1.333224 * k_over_m * (alpha - 3 * gamma) * assigned_temperature

            ' Seconds are dropped, so 35.4230 becomes 35 degrees 42 minutes.
            Dim lat_degrees As Double = Truncate(latitude)
            Dim lat_minutes As Double = CInt(10000 * Abs(latitude - lat_degrees)) \ 100
            Dim lat_radians As Double = CLS_Compute.Latitude_to_decimal(CInt(lat_degrees), CInt(lat_minutes)) * PI / 180
            ' 0.99995003... equals 9.80616 / 9.80665, so this is gravity's relative departure from
            ' standard gravity, multiplied by the pressure.
            Dim g_latitude_correction As Double = (0.99995003390556408 * (1 - 0.0026373 * Cos(2 * lat_radians) + 0.0000059 * Cos(2 * lat_radians) * Cos(2 * lat_radians)) - 1) * read_pressure
            ' A height of 1000 and a pressure of 900 give -0.18063 here and -0.0513 from the
            ' half-height term.
            Dim g_height_correction As Double = -0.0000002007 * station_height * read_pressure
            Dim g_height_half_correction As Double = -0.000000114 * (station_height / 2) * read_pressure
            g_height_correction += g_height_half_correction
            Dim total_correction As Double = g_latitude_correction + g_height_correction + humidity_correction

            DQFE = read_pressure + total_correction

        End Function

        ''' <summary>
        ''' Standard atmosphere starting from 1013.25 and 288.15 K, with a 0.0065 lapse rate and
        ''' gravity from the latitude read as degrees and minutes. h = 0 returns 1013.25.
        ''' </summary>
        Public Shared Function AtmPressure(h As Double, Latitude As Double) As Double
            'Returns Dry reduction Pressure
            Dim P0 As Double = 1013.25 '[hPa]
            Dim g0 As Double
            Dim L0 As Double = 0.0065 '[ºC]
            Dim T0 As Double = 288.15 '[K]

            Dim Lat_degree As Double = Truncate(Latitude)
            Dim Lat_minutes As Double = CInt(10000 * Abs(Latitude - Lat_degree)) \ 100
            g0 = Gravity(CInt(Lat_degree), CInt(Lat_minutes))
            Dim M0 As Double = 0.0289644 '[kg/mol]
            Dim R As Double = 8.31447 '[J/(K.mol)]
            Return P0 * (1 - L0 * h / T0) ^ (g0 * M0 / (R * L0))
        End Function

        ''' <summary>
        ''' The mean of T and T12 in kelvin becomes a virtual temperature through 0.378 E/QFE. The
        ''' 0.00325 H term adds half of a 0.0065 lapse over height H.
        ''' </summary>
        Public Shared Function QFF(QFE As Double, H As Double, T As Double, T12 As Double, RH As Double, Lat_DD_MMSS As Double) As Double
            'QFF

            Dim E As Double = Vapor_Pressure(T, RH)
            Dim R As Double = 287.05
            Dim g As Double
            Dim Tm As Double = ((T + T12) / 2 + 273.15) / (1 - 0.378 * E / QFE)
            g = Gravity(Lat_DD_MMSS)
            Return QFE * Math.E ^ ((g * H) / (R * (Tm + 0.00325 * H)))
        End Function

        ''' <summary>
        ''' RH is multiplied back by the same water-curve value it was divided by, so this equals
        ''' the psychrometric right side.
        ''' </summary>
        Public Shared Function VAPORPRESSURE(TEMP As Double, WETBULBTEMP As Double, PRESSURE As Double) As Double
            Return CLS_Compute.Vapor_Pressure(TEMP, CLS_Compute.RELATIVEHUMIDITY(TEMP, WETBULBTEMP, PRESSURE))
        End Function

        ''' <summary>
        ''' Above 0 °C, a wet bulb equal to TEMP gives 100.
        ''' </summary>
        Public Shared Function RELATIVEHUMIDITY(TEMP As Double, WETBULBTEMP As Double, PRESSURE As Double) As Double
            Return CLS_Compute._wetbulb_equation_rightside(TEMP, PRESSURE, WETBULBTEMP) * 100 / CLS_Compute.Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(TEMP)
        End Function

        ''' <summary>
        ''' Inverts a Magnus-type expression, with separate constants above 0 °C and at or below it.
        ''' RH 100 returns T. RH 0 makes Log negative infinity and the result NaN.
        ''' </summary>
        Public Shared Function DEWPOINT0(T As Double, RH As Double) As Double
            Dim Rh_Log_Es As Double
            Dim A, B, C As Double
            If T > 0 Then
                A = 6.1121
                B = 17.368
                C = 238.88
            Else
                A = 6.1115
                B = 22.452
                C = 272.55
            End If

            Rh_Log_Es = Log(RH / 100) + (B * T) / (C + T)
            DEWPOINT0 = (C * Rh_Log_Es) / (B - Rh_Log_Es)
        End Function

        ''' <summary>
        ''' Computes the hypsometric thickness from PRESSURE to 850 using a virtual mean
        ''' temperature, adds the station height, and scales the sum by local gravity over 9.80665.
        ''' At PRESSURE 850 only the scaled height remains.
        ''' </summary>
        Public Shared Function HEIGHT_OF_850(PRESSURE As Double, AIRTEMPERATURE As Double, RH As Double, temp12 As Double, height As Double, Latitude_DD_MMSS As Double) As Double

            Dim temp As Double
            Dim tempAtm As Double
            Dim dynHeight As Double

            temp = (AIRTEMPERATURE + temp12) / 2 + 273.15
            tempAtm = temp / (1 - 0.37802 * (Vapor_Pressure(AIRTEMPERATURE, RH) / PRESSURE))

            dynHeight = 67.442 * tempAtm * Log10(PRESSURE / 850)

            dynHeight += height

            Return (Gravity(Latitude_DD_MMSS) / 9.80665) * dynHeight

        End Function

        ''' <summary>
        ''' 5.2553... is 1 / 0.190284, so this equals ((P - 0.3)^0.190284 + 8.4229E-05 * H)^(1 /
        ''' 0.190284). H = 0 gives P - 0.3.
        ''' </summary>
        Public Shared Function QNH(P As Double, H As Double) As Double
            QNH = (P - 0.3) * (1 + 8.422880686140035E-05 * (H / (P - 0.3) ^ 0.190284)) ^ 5.255302600323726
        End Function

        ''' <summary>
        ''' Newton iteration starting from TT in kelvin. Error_Log10_E is log10 E minus log10 of the
        ''' water-curve saturation at T, and Es is its derivative in T. Stepping stops at a change
        ''' of 1e-8 or after 100 passes, and the result is returned in °C.
        ''' </summary>
        Public Shared Function DEWPOINT(TT As Double, E As Double) As Double
            Dim Es, E1, Error_Log10_E, T As Double
            Dim T0 As Double = 373.16
            Dim ErrorLimit As Double = 0.00000001

            T = TT + 273.15

            For i = 1 To 100
                Error_Log10_E = Log(E) / Log(10) + 7.90298 * (T0 / T - 1) - 5.02808 * (Log(T0 / T) / Log(10)) + 1.3816 * 10 ^ -7 * (10 ^ (11.344 * (1 - T / T0)) - 1) - 8.1328 * 10 ^ -3 * (10 ^ (-3.49149 * (T0 / T - 1)) - 1) - (Log(1013.246) / Log(10))

                Es = -7.90298 * T0 / (T * T) + 5.02808 / (Log(10) * T) - 346057.7202319176 * Log(10) * 10 ^ (-11.344 * T / T0) / T0 + -0.028395589872 * Log(10) * T0 * 10 ^ (-3.49149 * T0 / T) / (T * T * 0.00032248535734591427)

                E1 = T - Error_Log10_E / Es

                If Abs(E1 - T) <= ErrorLimit Then
                    Exit For
                Else
                    T = E1
                End If
            Next

            If Abs(E1 - T) > ErrorLimit Then
                E1 = 10 ^ 10
            End If

            DEWPOINT = E1 - 273.15
        End Function
    End Class
End Module
