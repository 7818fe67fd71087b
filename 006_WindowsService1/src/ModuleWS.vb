' Derives weather-station quantities from sensor readings: recent air temperature and radiation
' rows come from DatabaseLayer, and pure functions turn temperature, humidity, pressure and
' latitude into pressure reductions (corrected QFE, QFF, QNH), humidity measures, wet-bulb and dew
' point, gravity, 850 hPa height and daily sunshine hours. Most humidity helpers get vapor
' pressure from mcCalc. The formulas chain on each other; for example, QFF calls Vapor_Pressure
' and Gravity(Decimal), which splits a DD.MMSS latitude and calls Gravity(degrees, minutes,
' seconds), which in turn calls Latitude_to_decimal. The two 12-hour temperature lookups share the
' module-level table tblSensors_Main_Ref. Many functions catch exceptions and return 0 or ""
' instead of throwing.
Imports System.ServiceProcess
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.Configuration.Install
Imports System.Timers

Public Module ModuleWS


    '################## sage
    Private tblSensors_Main_Ref As DataTable
    ''' <summary>
    ''' SUNSHINE assigns a new table here on every call and then fills it with the day's radiation
    ''' and diffuse rows.
    ''' </summary>
    Private tblSensors_Main_Ref1 As DataTable
    Private tblSensors_Main_Ref2 As DataTable
    Public AliasNames As String = ""
    Private parameters As String = ""
    Private param As String = ""
    Public GaugeName As String
    Public GaugeValue As Double
    Public Heights As Double
    Public pressureAsign As Double
    Public tempasign As Double
    Public formool As String
    Public Latitud As String
    Public initilize As String
    Dim spl1() As String
    Dim spl2() As String
    Dim spl3() As String
    Dim spl4() As String
    Dim spl5() As String

    Dim func As String
    Dim hour As String
    Dim sensor As String
    Dim aliasname As String
    Dim Initialized_parameter As String
    Dim changed1, changed2 As String
    '####################

    Private Function EquationRightSide(
             ByVal TEMP As Double,
             ByVal RH As Double,
             ByVal PRESSURE As Double) As Double

        ' Only TEMP and RH reach mcCalc, so PRESSURE has no effect on the result.
        Return mcCalc.VAPORPRESSURE(TEMP, RH)

    End Function
    ''' <summary>
    ''' Reads the air temperature logged about 12 hours ago for station stWmocode. It returns the
    ''' first row's Value as text, or "" when the window holds no rows.
    ''' </summary>
    Public Function GetTempOf_12Hour_Ago() As String

        Dim TempStr As String
        Dim t12h As String = ""

        tblSensors_Main_Ref = New DataTable
        ' The window runs from 12 hours ago to 15 minutes after that, so a call at 14:00 covers
        ' 02:00 to 02:15.
        Dim Dated12Ago As DateTime = Now.AddHours(-12)
        Dim TimeStart As DateTime = Now.AddHours(-12)
        Dim TimeEnd As DateTime = Dated12Ago.AddMinutes(15)

        ' Assigning a new table first means rows from an earlier call cannot be read again. The
        ' bounds are passed as "yyyy/MM/dd HH:mm:ss" strings.
        DatabaseLayer.tblFRC_ComputingSensors(tblSensors_Main_Ref, stWmocode, Format(TimeStart, "yyyy/MM/dd HH:mm:ss"), Format(TimeEnd, "yyyy/MM/dd HH:mm:ss"), "Air Temperature")

        Try
            ' An empty window is logged and gives "", so callers must treat "" as a missing
            ' reading.
            If tblSensors_Main_Ref.Rows.Count = 0 Then WriteLogStandardReports("tblSensors_Main_Ref.Rows.Count for temp12 = 0 ") : TempStr = "" : Return TempStr
            ' CSng limits the value to Single precision before the implicit conversion to String.
            TempStr = CSng(tblSensors_Main_Ref.Rows(0)("Value"))
            t12h = CSng(tblSensors_Main_Ref.Rows(0)("Value"))
        Catch ex As Exception
            ' If the read fails, TempStr was never assigned, so the function returns Nothing
            ' rather than "".
            WriteLogStandardReports("GetTempOf_12Hour_Ago err= " & ex.Message)
        End Try

        ' The log call has its own Try, so a logging failure cannot block the return of the value.
        Try
            WriteLogStandardReports("t12h= " & t12h)
        Catch ex As Exception
        End Try

        Return TempStr

    End Function


    ''' <summary>
    ''' Does the same lookup over a wider window and passes DateTime values rather than formatted
    ''' strings. It reuses whatever table object tblSensors_Main_Ref already holds and swallows read
    ''' errors without logging them.
    ''' </summary>
    Public Function GetTempOf_12Hour_Ago_buoy() As String

        Dim TempStr As String
        Dim t12h As String = ""

        Dim Dated12Ago As DateTime = Now.AddHours(-12)
        Dim TimeStart As DateTime = Now.AddHours(-12)
        ' The window starts 40 minutes before the 12-hour mark and ends 50 minutes after it, so a
        ' call at 14:00 covers 01:20 to 02:50.
        TimeStart = TimeStart.AddMinutes(-40)
        Dim TimeEnd As DateTime = Dated12Ago.AddMinutes(50)

        DatabaseLayer.tblFRC_ComputingSensors(tblSensors_Main_Ref, stWmocode, TimeStart, TimeEnd, "Air Temperature")
        WriteLogStandardReports("GetTempOf_12Hour_Ago tblSensors_Main_Ref.Rows.Count= " & tblSensors_Main_Ref.Rows.Count)
        Try
            If tblSensors_Main_Ref.Rows.Count = 0 Then TempStr = "" : Return TempStr
            TempStr = CSng(tblSensors_Main_Ref.Rows(0)("Value"))
            t12h = CSng(tblSensors_Main_Ref.Rows(0)("Value"))
        Catch ex As Exception
        End Try

        Try
            WriteLogStandardReports("t12h= " & t12h)
        Catch ex As Exception
        End Try

        Return TempStr

    End Function

    ''' <summary>
    ''' Latitude is DD.MM, with seconds in the next two digits, so 34.5612 splits into 34 degrees,
    ''' 56 minutes and 12 seconds. The minutes are cut off; the seconds are rounded.
    ''' </summary>
    Public Function Gravity(ByVal latitud As Double) As Double

        Dim Lat_degrees As Integer = Math.Truncate(latitud)
        ' CInt rounds before the integer division, which absorbs binary error such as 5611.9999
        ' turning into 5612 and then 56.
        Dim Lat_Minutes As Integer = CInt(10000 * (latitud - Math.Truncate(latitud))) \ 100
        Dim Lat_Seconds As Integer = (10000 * (latitud - Math.Truncate(latitud)) Mod 100)

        ' The Integer overload returns Decimal, which is widened back to Double here.
        Return Gravity(Lat_degrees, Lat_Minutes, Lat_Seconds)

    End Function
    ''' <summary>
    ''' Solves the psychrometric equation for the wet-bulb temperature Tw by false position. It
    ''' looks for the Tw at which _wetbulb_equation_rightside equals the actual vapor pressure ES,
    ''' searching between T-20 and T.
    ''' </summary>
    Public Function WETBULBTEMP(ByVal T As Double, ByVal P As Double, ByVal RH As Double) As Double

        Dim ES As Double = mcCalc.VAPORPRESSURE(T, RH)
        Dim ACCURACY As Double = 0.0001
        Dim I As Integer
        Dim D As Double
        Dim LOWERLIMITOFTW As Double = T - 20.0
        Dim UPPERLIMITOFTW As Double = T
        Dim NEWTOLOWER, NEWTOUPPER, NEWTW As Double

        ' D and NEWTOUPPER hold the function values at the two bracket ends. At Tw = T the right
        ' side is the saturation pressure, which is not below ES when RH is at most 100.
        D = _wetbulb_equation_rightside(T, P, LOWERLIMITOFTW)
        NEWTOUPPER = _wetbulb_equation_rightside(T, P, UPPERLIMITOFTW)
        I = 0

        Do
            I += 1
            ' This is linear interpolation for the point where the straight line between the two
            ' bracket ends reaches ES.
            NEWTW = LOWERLIMITOFTW + (ES - D) / (NEWTOUPPER - D) * (UPPERLIMITOFTW - LOWERLIMITOFTW)
            NEWTOLOWER = _wetbulb_equation_rightside(T, P, NEWTW)

            ' When the new value is below ES the root lies above NEWTW, so the lower end moves up;
            ' otherwise the upper end moves down. Either way the root stays bracketed.
            If NEWTOLOWER < ES Then
                LOWERLIMITOFTW = NEWTW
                D = NEWTOLOWER
            Else
                UPPERLIMITOFTW = NEWTW
                NEWTOUPPER = NEWTOLOWER
            End If

        Loop Until Math.Abs(ES - NEWTOLOWER) < ACCURACY OrElse I > 20

        WETBULBTEMP = NEWTW
        Exit Function


    End Function


    ''' <summary>
    ''' Converts hPa to inches of mercury; for example, 1013.25 / 33.86389 gives about 29.92.
    ''' </summary>
    Public Function QNH_Inch(ByVal QNH As Double) As Double
        Dim qnhTemp As Double
        Try
            qnhTemp = QNH / 33.86389
            Return qnhTemp
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Specific humidity in g/kg from 0.62198·e/(P - 0.37802·e). For e = 20 and P = 1000 this gives
    ''' 12.4396 / 992.44 × 1000, about 12.53.
    ''' </summary>
    Public Function Specific_Humidity(ByVal RH As Double, ByVal TEMP As Double, ByVal PRESSURE As Double) As Double
        Try
            Specific_Humidity = ((0.62198 * mcCalc.VAPORPRESSURE(TEMP, RH) / (PRESSURE - 0.37802 * mcCalc.VAPORPRESSURE(TEMP, RH)))) * 1000
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Absolute humidity is 217·e divided by the temperature in kelvin; e = 20 at 20 °C gives 4340
    ''' / 293.15, about 14.80. PRESSURE is not used.
    ''' </summary>
    Public Function Absolute_Humidity(ByVal AIRTEMPERATURE As Double, ByVal RH As Double, ByVal PRESSURE As Double) As Double
        Try
            Absolute_Humidity = 217 * mcCalc.VAPORPRESSURE(AIRTEMPERATURE, RH) / (AIRTEMPERATURE + 273.15)
        Catch ex As Exception
            Return 0
        End Try
    End Function


    ''' <summary>
    ''' The mixing ratio uses P - e where specific humidity uses P - 0.37802·e, so e = 20 and P =
    ''' 1000 give 12.4396 / 980 × 1000, about 12.69 g/kg.
    ''' </summary>
    Public Function Mixing_Rato(ByVal RH As Double, ByVal TEMP As Double, ByVal PRESSURE As Double) As Double
        Try
            Mixing_Rato = ((0.62198 * mcCalc.VAPORPRESSURE(TEMP, RH) * 1 / (PRESSURE - 1 * mcCalc.VAPORPRESSURE(TEMP, RH)))) * 1000
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Corrects the dry-air density P/(2.8705·T) by the moisture factor built from the mixing
    ''' ratio. Dry air at 1013.25 and 15 °C gives 1013.25 / 827.13, about 1.225.
    ''' </summary>
    Public Function Density_Of_Air(ByVal PRESSURE As Double, ByVal AIRTEMPERATURE As Double, ByVal RH As Double) As Double
        Try
            Density_Of_Air = (1000 + Mixing_Rato(RH, AIRTEMPERATURE, PRESSURE)) / (1000 + Mixing_Rato(RH, AIRTEMPERATURE, PRESSURE) / 0.62198) * PRESSURE / (2.8705 * (AIRTEMPERATURE + 273.15))
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Both parameters are ignored; the latitude is parsed from the stLattittude string instead.
    ''' </summary>
    Public Function Acceleration_Of_Gravity(ByVal PRESSURE As Double, ByVal AIRTEMPERATURE As Double) As Double
        Try
            ' Characters 1-2 are read as degrees and 4-5 as minutes, so "34.56" gives 34 + 56/60 =
            ' 34.933°. This needs two-digit degrees and a one-character separator; any parse
            ' failure returns 0.
            Dim latdegree As Integer = CInt(Mid(stLattittude, 1, 2))
            Dim latMin As Integer = CInt(Mid(stLattittude, 4, 2))
            Dim latrad As Double = ((latdegree + latMin / 60) * Math.PI) / 180
            ' This gravity formula is scaled in cm/s² (980.616), unlike the m/s² Gravity
            ' functions.
            Dim Gphi As Double = 980.616 * (1 - 0.002637 * Math.Cos(2 * latrad) + 0.0000059 * (Math.Cos(2 * latrad)) ^ 2)
            Acceleration_Of_Gravity = Gphi
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function Dewponi_depression(ByVal AIRTEMPERATURE As Double, ByVal RH As Double) As Double
        Try
            Dim ActualVaporPressure As Double = mcCalc.VAPORPRESSURE(AIRTEMPERATURE, RH)
            ' The dew point comes from DEWPOINT, which is fed the actual vapor pressure from
            ' mcCalc.
            Dewponi_depression = AIRTEMPERATURE - DEWPOINT(AIRTEMPERATURE, ActualVaporPressure)
        Catch ex As Exception
            Return 0
        End Try
    End Function


    Public Function Virtual_Temperature(ByVal AIRTEMPERATURE As Double, ByVal AIRTEMPERATURE_12 As Double, ByVal PRESSURE As Double, ByVal RH As Double, ByVal QFE As Double) As Double
        Try
            ' Virtual temperature is T(K)/(1 - 0.37802·e/QFE) converted back to °C. For T = 20, e
            ' = 20 and QFE = 1000 this gives 293.15 / 0.99244 - 273.15, about 22.23.
            ' AIRTEMPERATURE_12 and PRESSURE are not used.
            Virtual_Temperature = (AIRTEMPERATURE + 273.15) / (1 - 0.37802 * (mcCalc.VAPORPRESSURE(AIRTEMPERATURE, RH) / QFE)) - 273.15
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function Saturation_Dificit(ByVal AIRTEMPERATURE As Double, ByVal RH As Double, ByVal PRESSURE As Double) As Double
        Dim T As Double = AIRTEMPERATURE + 273.15
        Dim r As Double = 373.16 / T - 1
        Dim Log_Ten_Base_E As Double = Log_Ten_Base(373.16 / T)
        Dim t1 As Double = 1 - T / 373.16
        Dim p1 As Double = 10 ^ (11.344 * t1)
        Dim t2 As Double = 10 ^ (-3.49149 * r) - 1
        Dim LogStandardPressure As Double = Log_Ten_Base(1013.246)
        ' Saturation vapor pressure over water, relative to the 373.16 K boiling point and
        ' 1013.246 hPa. It is computed outside the Try, so errors here propagate to the caller.
        Dim Es_t As Double = 10 ^ (-7.90298 * r + 5.02808 * Log_Ten_Base_E - 0.0000001381600 * p1 + 0.0081327999 * t2 + LogStandardPressure)

        Try
            Saturation_Dificit = Es_t - mcCalc.VAPORPRESSURE(AIRTEMPERATURE, RH)
        Catch ex As Exception
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Matches Math.Log10 up to rounding; zero gives -Infinity and a negative input gives NaN.
    ''' </summary>
    Public Function Log_Ten_Base(ByVal InParam As Double) As Double

        'Ref page3 of eaton and barklie pdf
        Return Math.Log(InParam) / Math.Log(10)

    End Function


    Public Function Latitude_to_decimal(ByVal degrees As Integer, ByVal minutes As Integer, Optional ByVal seconds As Integer = 0) As Decimal

        ' The division produces Double before the result is stored as Decimal; 34°, 56' and 12"
        ' give 34 + 0.93333 + 0.00333, about 34.93667.
        Latitude_to_decimal = degrees + (minutes / 60) + (seconds / 3600)

    End Function


    Public Function Saturated_Vapor_Pressure_Over_Ice_WetBulbTemp_is_lower_than_273_15_kelvin(ByVal T As Decimal) As Decimal
        Dim X As Decimal
        Dim XX As Decimal
        ' The exponent is worked out in Double relative to 6.1071 hPa at 273.16 K, so T = 0 gives
        ' about 6.10.
        X = -9.09718 * (273.16 / (Convert.ToDouble(T) + 273.15) - 1) - 3.56654 * Math.Log10(273.16 / (Convert.ToDouble(T) + 273.15)) + 0.876793 * (1 - (Convert.ToDouble(T) + 273.15) / 273.16) + Math.Log10(6.1071)
        XX = Math.Pow(10, X)
        Return XX
    End Function

    Public Function Saturated_Vapor_Pressure(ByVal T As Decimal) As Decimal
        ' The split is at 0 °C and T = 0 takes the ice branch. The ice branch calls mcCalc's
        ' version rather than the one in this module.
        If T > 0 Then
            Return Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(T)
        Else
            Return mcCalc.Saturated_Vapor_Pressure_Over_Ice_WetBulbTemp_is_lower_than_273_15_kelvin(T)
        End If
    End Function

    Public Function Vapor_Pressure(ByVal T As Decimal, ByVal RH As Decimal) As Decimal
        ' Always scales the over-water saturation pressure, even below freezing. With a saturation
        ' pressure of 23.4, RH 50 gives 11.7.
        Vapor_Pressure = RH * Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(T) / 100
    End Function

    Public Function Vapor_Pressure(ByVal DewPoint As Decimal) As Decimal
        ' At the dew point the air is saturated, so the vapor pressure equals the saturation
        ' pressure there.
        Vapor_Pressure = Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(DewPoint)
    End Function

    Private Function _wetbulb_equation_rightside(ByVal T As Decimal, ByVal P As Decimal, _
                                      ByVal Tw As Decimal) As Decimal
        ' Psychrometer relation: saturation pressure at Tw minus A·P·(T - Tw), with A = 0.00072
        ' for an iced bulb (Tw ≤ 0) and 0.000799 otherwise. For T = 25, P = 1000 and Tw = 20, the
        ' subtracted term is 0.000799 × 1000 × 5 = 3.995.
        If Tw <= 0 Then
            _wetbulb_equation_rightside = Saturated_Vapor_Pressure_Over_Ice_WetBulbTemp_is_lower_than_273_15_kelvin(Tw) - (0.00072 * P * (T - Tw))
        Else
            _wetbulb_equation_rightside = Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(Tw) - (0.000799 * P * (T - Tw))
        End If

    End Function


    Public Function Gravity(ByVal Lat_degrees As Integer, ByVal Lat_Minutes As Integer, Optional ByVal Lat_Seconds As Integer = 0) As Decimal

        Dim Latitude_DD_MMSS As Decimal
        Latitude_DD_MMSS = Latitude_to_decimal(Lat_degrees, Lat_Minutes, Lat_Seconds)
        ' Result in m/s²: latitude 45° makes the cosine 0 and gives 9.80616, while 0° gives
        ' 9.80616 × 0.9973686, about 9.78036.
        Gravity = 9.80616 * (1 - (0.0026373 * Math.Cos(((2 * Latitude_DD_MMSS) * Math.PI / 180))) + (0.0000059 * (Math.Cos(((2 * Latitude_DD_MMSS) * Math.PI / 180))) ^ 2))
        'ERROR IN FORMULA OF BOOK COMPARE LINE 5 .This is the right formula
        'Page5 Paper with Atmospheric temp sensors

    End Function

    ''' <summary>
    ''' Same DD.MM split as the Double overload, done in Decimal, so 34.5612 gives 56
    ''' minutes and 12 seconds.
    ''' </summary>
    Public Function Gravity(ByVal Latitude_DD_MMSS As Decimal) As Decimal 'decimal latitude

        Dim Lat_degrees As Integer
        Dim Lat_Minutes As Integer
        Dim Lat_Seconds As Integer
        Dim substract As Decimal
        Dim multiply As Decimal

        Lat_degrees = CInt(Math.Truncate(Latitude_DD_MMSS))
        substract = Latitude_DD_MMSS - (Math.Truncate(Latitude_DD_MMSS))
        multiply = 100 * substract
        ' Minutes are truncated here, and Decimal arithmetic is exact, so 34.5612 gives 56.12 and
        ' then 56 without any rounding step.
        Lat_Minutes = CInt(Math.Truncate(multiply))
        ' 5612 Mod 100 gives 12. CInt rounds any remaining fraction half to even, so a remainder
        ' of 12.5 becomes 12.
        Lat_Seconds = CInt((10000 * (Latitude_DD_MMSS - (System.Math.Truncate(Latitude_DD_MMSS)))) Mod 100)

        Gravity = Gravity(Lat_degrees, Lat_Minutes, Lat_Seconds)

    End Function

    ''' <summary>
    ''' Corrects a raw pressure reading in three steps: a temperature term based on
    ''' assigned_temperature and a fixed length of 34, a latitude-gravity term, and a height term.
    ''' The sum is added to read_pressure.
    ''' </summary>
    Public Function DQFE(ByVal read_pressure As Double, ByVal assigned_temperature As Double, ByVal station_height As Double, ByVal latitude As Double) As Double

        Dim alpha As Double = 0.0001818
        Dim beta As Double = 0.0000184
        Dim gamma As Double = 0.00001
        Dim refLength As Double = 34
        Dim tempCorrection As Double = -read_pressure * (alpha - beta) * assigned_temperature / (1 + alpha * assigned_temperature) - 1.333224 * refLength * (alpha - 3 * gamma) * assigned_temperature

        Dim intPart As Double = Math.Truncate(latitude)
        ' The latitude is read as DD.MM and seconds are dropped: 34.56 gives 5600 \ 100 = 56
        ' minutes, so 34.933°.
        Dim decPart As Double = CInt(10000 * Math.Abs(latitude - intPart)) \ 100
        Dim latitude_rad As Double = Latitude_to_decimal(CInt(intPart), CInt(decPart)) * Math.PI / 180

        ' 0.99995003 equals 9.80616 / 9.80665, so this term is (local g / standard g - 1) ×
        ' pressure, which is about -0.045 at 45° for a reading of 900.
        Dim g As Double = (0.9999500339055641 * (1 - 0.0026373 * Math.Cos(2 * latitude_rad) + 0.0000059 * (Math.Cos(2 * latitude_rad) * Math.Cos(2 * latitude_rad))) - 1) * read_pressure
        ' With station_height = 1000 and a reading of 900, the two height terms are -0.18063 and
        ' -0.0513, a total of about -0.232.
        Dim fi As Double = -0.0000002007 * station_height * read_pressure
        Dim fie As Double = -0.000000114 * (station_height / 2) * read_pressure
        fi += fie
        Dim tow As Double = g + fi + tempCorrection
        Return read_pressure + tow

    End Function


    Public Function QFF(ByVal QFE As Decimal, ByVal H As Decimal _
                                        , ByVal T As Decimal, ByVal T12 As Decimal, ByVal RH As Decimal, ByVal Lat_DD_MMSS As Decimal) As Decimal
        'QFE pascal, H meter, T celsius, RH celsius, Lat_DD_MMSS NORMAL DEGREE IN NORMAL FORMAT DEG MIN/100 FOR EXAMPLE 34.56 MEANS 34 DEGREE AND 56 MINUE
        'H is the height of barometer above sea level in meters.
        'T  is the temperature in celsius in the barometer at the time of observation. 
        'T12  is the temperature 12 hours before the time of observation.
        'RH relative humidity in Celsius


        Dim Ew As Decimal = Vapor_Pressure(T, RH)
        Dim g As Decimal
        Dim R As Decimal = 287.05D
        ' Mean of the current temperature and the 12-hour-old temperature in kelvin, raised by the
        ' humidity factor. With RH 0, Ew is 0 and Ta is just the mean.
        Dim Ta As Decimal = ((T + T12) / 2 + 273.15) / (1 - 0.378 * Ew / QFE)


        g = Gravity(Lat_DD_MMSS)

        ' Exponential reduction to sea level. For QFE 900, H 1000, both temperatures at 15 and 45°
        ' latitude, the exponent is 9806.16 / (287.05 × 291.4) = 0.11723, so QFF is about 1011.9.
        ' The ^ operator works in Double and the result is narrowed to Decimal.
        QFF = QFE * (Math.E ^ ((g * H) / (R * (Ta + 0.00325 * H))))
        'g is the acceleration due to gravity
        'R is the gas constant for dry air = 287.05
        'Ta is the mean absolute atmospheric temperature in degree Kelvin.

    End Function

    Public Function VAPORPRESSURE(ByVal TEMP As Decimal, ByVal WETBULBTEMP As Decimal, ByVal PRESSURE As Decimal) As Decimal
        ' RELATIVEHUMIDITY divides by the same over-water saturation pressure that Vapor_Pressure
        ' multiplies by, so this returns the psychrometric right side apart from Decimal rounding.
        VAPORPRESSURE = Vapor_Pressure(TEMP, RELATIVEHUMIDITY(TEMP, WETBULBTEMP, PRESSURE))
    End Function

    Public Function Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(ByVal T As Double) As Double
        Return mcCalc.Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(T)
    End Function

    ''' <summary>
    ''' This Decimal overload is chosen for Decimal arguments. Double callers elsewhere call
    ''' mcCalc.VAPORPRESSURE directly.
    ''' </summary>
    Public Function VAPORPRESSURE(ByVal t As Decimal, ByVal rh As Decimal) As Decimal
        Return mcCalc.VAPORPRESSURE(t, rh)
    End Function

    Public Function RELATIVEHUMIDITY(ByVal TEMP As Decimal, ByVal WETBULBTEMP As Decimal, ByVal PRESSURE As Decimal) As Decimal
        ' RH in percent is the psychrometric vapor pressure over the dry-bulb saturation pressure.
        ' With saturation values of about 23.4 and 31.7 for Tw = 20 and T = 25 at P = 1000, (23.4
        ' - 3.995) / 31.7 gives about 61.
        Return ((_wetbulb_equation_rightside(TEMP, PRESSURE, WETBULBTEMP) * 100) / Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(TEMP))
    End Function


    Public Function QNH(ByVal P As Decimal, ByVal H As Decimal) As Decimal
        ' Altimeter-style reduction with P in hPa and H in metres. P = 900 and H = 1000 give 899.7
        ' × (1 + 0.08423/3.6484)^5.2553, about 1014.
        QNH = ((P - 0.3) * ((1 + (0.00008422880686140035 * (H / ((P - 0.3) ^ 0.190284)))) ^ 5.255302600323726))
    End Function

    ''' <summary>
    ''' Finds the temperature whose saturation pressure in this formula equals E, using Newton
    ''' steps. It starts from the air temperature in kelvin and returns the result in °C.
    ''' </summary>
    Function DEWPOINT(ByVal TT As Double, ByVal E As Double) As Double
        Const CON As Double = 373.16
        Dim LX, T, CLX, FX, STEP_Renamed As Double
        T = TT + 273.15
        LX = 1
        Dim I2 As Integer = 1
        Do
            ' FX is the log10 saturation expression at T minus log10 E, so the root is the dew
            ' point. E must be positive for the logarithm to be defined.
            FX = Math.Log(E) / Math.Log(10) + 7.90298 * (CON / T - 1) - 5.02808 * (Math.Log(CON / T) / Math.Log(10)) + 0.0000001381600 * (10 ^ (11.344 * (1 - T / CON)) - 1) - 0.0081327999 * (10 ^ (-3.49149 * (CON / T - 1)) - 1) - Math.Log(1013.246) / Math.Log(10)
            ' CLX is the slope of FX with respect to T, with its constants folded together, and is
            ' used for the Newton step.
            CLX = -7.90298 * CON / (T * T) + 5.02808 / (Math.Log(10) * T) - 346057.7202319176 * Math.Log(10) * (10 ^ (-11.344 * T / CON)) / CON + (-0.028395589872 * Math.Log(10) * CON * 10 ^ (-3.49149 * CON / T)) / (T * T * 0.00032248535734591427)
            STEP_Renamed = FX / CLX
            LX = T - STEP_Renamed
            ' The loop stops once a step moves less than 1e-8 K, or after 100 steps.
            If Math.Abs(LX - T) <= 0.00000001 Then Exit Do
            T = LX
            I2 = I2 + 1
        Loop While I2 <= 100

        If Math.Abs(LX - T) > 0.00000001 Then LX = 10000000000.0#
        DEWPOINT = LX - 273.15
    End Function

    Public Function HEIGHT_OF_850_m(ByVal PRESSURE As Double, ByVal AIRTEMPERATURE As Double, ByVal RH As Double,
                                    ByVal temp12 As Double, ByVal height As Double) As Double
        'QFE hpa, QFF hpa, H meter, T celsius, RH celsius, Lat_DD_MMSS NORMAL DEGREE IN NORMAL FORMAT DEG MIN/100 FOR EXAMPLE 34.56 MEANS 34 DEGREE AND 56 MINUE
        'H is the height of barometer above sea level in meters.
        'T  is the temperature in celsius in the barometer at the time of observation. 
        'T12  is the temperature 12 hours before the time of observation.
        'RH relative humidity in Celsius

        Try
            ' Mean kelvin temperature of now and 12 hours ago.
            Dim Ta As Double = ((AIRTEMPERATURE + temp12) / 2) + 273.15
            Dim Tnu As Double = Ta / (1 - 0.37802 * (mcCalc.VAPORPRESSURE(AIRTEMPERATURE, RH) / PRESSURE))
            ' Thickness of the layer from station pressure down to 850. With P = 900 and a dry 15
            ' °C at both times, this gives 67.442 × 288.15 × 0.024824, about 482 m, so a 1000 m
            ' station gives about 1482.
            Dim Hd1 As Double = 67.442 * Tnu * Math.Log10(PRESSURE / 850)
            Dim H850 As Double = height + Hd1
            ' If anything throws, control reaches End Function without a Return, and the default 0
            ' is returned.
            Return H850

        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Same thickness calculation in Decimal, using the module's over-water Vapor_Pressure. The
    ''' height is then scaled by local gravity over 9.80665, so the 1482 m case at 45° becomes about
    ''' 1481.9.
    ''' </summary>
    Public Function HEIGHT_OF_850(ByVal PRESSURE As Decimal, ByVal AIRTEMPERATURE As Decimal, ByVal RH As Decimal,
                                  ByVal temp12 As Decimal, ByVal height As Decimal,
                                    ByVal Latitude_DD_MMSS As Decimal) As Decimal

        'QFE hpa, QFF hpa, H meter, T celsius, RH celsius, Lat_DD_MMSS NORMAL DEGREE IN NORMAL FORMAT DEG MIN/100 FOR EXAMPLE 34.56 MEANS 34 DEGREE AND 56 MINUE
        'H is the height of barometer above sea level in meters.
        'T  is the temperature in celsius in the barometer at the time of observation. 
        'T12  is the temperature 12 hours before the time of observation.
        'RH relative humidity in Celsius

        Dim Hd1, H850, g, Ta, TNU, gr As Decimal

        Ta = ((AIRTEMPERATURE + temp12) / 2) + 273.15 'change KELVIN
        TNU = Ta / (1 - 0.37802 * (Vapor_Pressure(AIRTEMPERATURE, RH) / PRESSURE))
        Hd1 = 67.442 * TNU * Math.Log10(PRESSURE / 850)
        H850 = height + Hd1
        g = Gravity(Latitude_DD_MMSS)
        gr = g / 9.80665

        Return gr * H850

        'Page05 Paper with Atmospheric temp sensors

    End Function

    ''' <summary>
    ''' Sunshine hours since midnight. Each row whose Radiation minus Diffused, divided by the angle
    ''' factor at its sample time, exceeds 120 adds one logging period in seconds. The sum is
    ''' returned in hours rounded to 0.1, so 36 such rows of 600 s give 6.0. Declared without a type,
    ''' it returns a Double, or "" on failure.
    ''' </summary>
    Public Function SUNSHINE()


        Dim sunshinetempo As Double = 0
        tblSensors_Main_Ref1 = New DataTable


        Try

            ' The query covers today from 00:00:01 up to the current minute, for the station code
            ' read from the registry.
            DatabaseLayer.usp_tblSampling_Radiation_Diffuse(tblSensors_Main_Ref1, GetRegKey("Software\Lordabex\AWS\Config", "WMOCode"), Format(Now, "yyyy/MM/dd  00:00:01"), Format(Now, "yyyy/MM/dd  HH:mm:00"))

            ' With no rows, indexing Rows.Count - 1 throws and the outer Catch returns "".
            WriteLogStandardReports("last read Radiation=" & tblSensors_Main_Ref1.Rows(tblSensors_Main_Ref1.Rows.Count - 1)("Radiation"))
            WriteLogStandardReports("last read Diffused=" & tblSensors_Main_Ref1.Rows(tblSensors_Main_Ref1.Rows.Count - 1)("Diffused"))

            WriteLogStandardReports("tblSensors_Main_Ref1.Rows.Count=" & tblSensors_Main_Ref1.Rows.Count)
            For i As Integer = 0 To tblSensors_Main_Ref1.Rows.Count - 1
                ' Rows with a blank reading are skipped and add no time.
                If tblSensors_Main_Ref1.Rows(i)("Diffused").ToString = "" Or tblSensors_Main_Ref1.Rows(i)("Radiation").ToString = "" Then

                    Continue For
                End If
                Dim firstread, secondread, timeperiod As Double
                Dim deta As Double
                firstread = CDbl(tblSensors_Main_Ref1.Rows(i)("Diffused"))
                secondread = CDbl(tblSensors_Main_Ref1.Rows(i)("Radiation"))

                Try
                    ' The logging period is read again for each row. A blank value fails the
                    ' Double conversion and reaches the Catch, so either path stores and uses 600.
                    timeperiod = GetRegKey("Software\Lordabex\AWS\Config", "cmbloggerlogs")
                    If GetRegKey("Software\Lordabex\AWS\Config", "cmbloggerlogs") = "" Then
                        SetRegKey("Software\Lordabex\AWS\Config", "cmbloggerlogs", 600)
                        timeperiod = 600
                    End If
                Catch ex As Exception
                    SetRegKey("Software\Lordabex\AWS\Config", "cmbloggerlogs", 600)
                    timeperiod = 600
                End Try

                Dim NowDate As DateTime = Now
                Dim J0 As Integer = NowDate.DayOfYear

                Dim GMT As String

                Try
                    GMT = GetRegKey("Software\Lordabex\AWS\Config", "GMT")
                    ' The UTC offset defaults to 3.5 hours and is kept as a String that is
                    ' converted to a number where it is used.
                    If GMT = "" Then GMT = 3.5
                Catch ex As Exception
                    GMT = 3.5
                End Try


                'DegToRad Constant Converts Degrees To Radians
                Try

                    Dim DegToRad As Double = Math.PI / 180
                    ' Degrees through the year counted from day 81 of the current date, not the
                    ' sample's date; this drives the solar declination and the equation of time.
                    Dim J As Double = 0.9863013698630136 * (J0 - 81) 'day number 360/365=0.9863 (deg/day)
                    Dim SineOfSunsDeclination_DELTA As Double = 23.45 * Math.Sin(J * DegToRad)
                    'Equation Of Time  ET (expressed in minutes) correction for time based on the sun’s vector position at solar noon.
                    Dim ET As Double = ((9.87 * Math.Sin(2 * J * DegToRad)) - (7.53 * Math.Cos(J * DegToRad)) - (1.5 * Math.Sin(J * DegToRad)))

                    ' Standard meridian at 15° per hour of offset, so 3.5 gives 52.5°.
                    Dim L0m As Double = 15 * GMT

                    ' 4 minutes of time per degree of longitude from that meridian, plus the
                    ' equation of time.
                    Dim H_hour_angle1 As Double = 4 * (stLongtude - L0m) + ET 'H_hour_angle Hours displaced the true local time==SolarTime>>>> Azimuth Angle &Hour angle page12
                    Dim SampleTime As Date = CDate(tblSensors_Main_Ref1.Rows(i)("SampleDateTime"))
                    Dim SolarTime_X As Double = (SampleTime.Hour + SampleTime.Minute / 60 + GMT) + H_hour_angle1 / 60 'SolarTime_X local solar time of the row's sample,x=processor variable
                    ' Hour angle in degrees from solar noon; 14:00 solar time gives 30°.
                    Dim H_hour_angle2 As Double = (SolarTime_X - 12) * 15
                    'why 15degree? because =(1hour×15degree),earth has rotates once a day through 15degree arc/day >>>> 360degree/24conventional hour=15degree/hour

                    'Solar Elevation(h) Angle ## Zenith Angle=((90-Elevation_h)#Sun Elevation=Angle of sun from the horizen ,page12
                    Dim cos_H_angle As Double = Math.Abs(Math.Sin(SineOfSunsDeclination_DELTA * DegToRad) * Math.Sin(stLattittude * DegToRad) + Math.Cos(SineOfSunsDeclination_DELTA * DegToRad) * Math.Cos(stLattittude * DegToRad) * Math.Cos(H_hour_angle2 * DegToRad))

                    ' Direct component (Radiation - Diffused) divided by the zenith cosine.
                    ' Readings of 500 and 100 at a cosine of 0.5 give 800.
                    deta = Math.Round((secondread - firstread) / cos_H_angle, 2)

                    If deta > 120 Then
                        sunshinetempo += timeperiod
                    ElseIf deta <= 120 Then
                        sunshinetempo = sunshinetempo
                    End If

                Catch ex As Exception
                    ' An error only drops the current row; the loop continues with the next one.
                    WriteLogStandardReports("SUNSHINE err1" & ex.Message)
                End Try

            Next

        Catch ex As Exception
            WriteLogStandardReports("SUNSHINE err2" & ex.Message)
            Return ""
        End Try
        WriteLogStandardReports("sunshineVal sum / =" & Math.Round(sunshinetempo / 3600, 1))
        Return Math.Round(sunshinetempo / 3600, 1)

    End Function

    End Module
