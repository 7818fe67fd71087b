' Shared weather-station calculations and formula helpers, driven by public procedures that the
' rest of the program calls. Saturation vapour pressure over water or ice, with the option to mix
' in routines from mcCalc, feeds the humidity, wet-bulb, dewpoint, virtual-temperature, QFF, QNH
' and 850-level height functions. Formula strings are expanded in two passes: Initialized_P swaps
' P_ tokens for current sensor values, and Initialized_DB swaps DB_func(sensor,period) tokens for
' stored aggregates. Both passes locate tokens with the Discover scanners, which share the
' module-level param buffer, and both refill the shared tblSensors_Main_Ref table. Present-weather
' codes map both ways to the numbers 100 to 132, and SUNSHINE totals today's sunshine hours from
' radiation rows. Option Compare Text makes "=" and InStr comparisons case-insensitive throughout,
' so "vc" matches "VC".
Option Compare Text

Public Module ModuleWS
    ''' <summary>
    ''' Scratch state for Initialized_DB's token parsing. These fields persist between calls, so
    ''' func keeps its previous value when a token contains none of the recognised function names.
    ''' </summary>
    Dim spl1, spl2, spl3, spl4, spl5 As String()
    Dim func, hour, sensor, aliasname, Initialized_parameter, changed1, changed2 As String
    ''' <summary>
    ''' One result table shared by the 12-hour temperature lookups, Initialized_P and
    ''' Initialized_DB. Every query overwrites the rows the previous caller read, so the code reads
    ''' a row immediately after filling the table.
    ''' </summary>
    Dim tblSensors_Main_Ref As New DataTable
    ''' <summary>
    ''' Filled only by SUNSHINE with today's radiation and diffuse rows.
    ''' </summary>
    Dim tblSensors_Main_Ref1 As New DataTable
    Dim tblSensors_Main_Ref2 As New DataTable
#Region "declaration variable for Tempereture Gouge In  Winform"
    Public GaugeName As String
    Public GaugeValue As Double
#End Region

#Region "pressure Correction for QNH"
    Public Heights, pressureAsign, tempasign As Double
#End Region

    ''' <summary>
    ''' initilize receives the fully expanded formula at the end of Initialized_DB.
    ''' </summary>
    Public formool, Latitud, initilize As String

#Region "Waterbulp Tempratue"
    Private Function EquationRightSide(ByVal TEMP As Double, ByVal RH As Double, ByVal PRESSURE As Double) As Double
        Return mcCalc.VAPORPRESSURE(TEMP, RH)
    End Function
    ''' <summary>
    ''' Looks up the air temperature from twelve hours ago. It returns the first row's value in a
    ''' 15-minute window starting exactly 12 hours back, or "" when no row falls in that window.
    ''' </summary>
    Public Function GetTempOf_12Hour_Ago() As String
        Dim DateTimenow1 As DateTime = Now.AddHours(-12)
        Dim DateTime_12 As DateTime = Now.AddHours(-12)
        Dim DateTime_12_after_read As DateTime = DateTimenow1.AddMinutes(15)
        DatabaseLayer.tblFRC_ComputingSensors(tblSensors_Main_Ref, stWmocode, DateTime_12, DateTime_12_after_read, "Air Temperature")
        WriteLog("GetTempOf_12Hour_Ago tblSensors_Main_Ref.Rows.Count= " + tblSensors_Main_Ref.Rows.Count.ToString)
        Dim Temper As String
        Try
            If tblSensors_Main_Ref.Rows.Count = 0 Then
                Return ""
            End If

            ' CSng narrows the stored value to Single before it becomes text, so the logged and
            ' returned string carries Single precision.
            Temper = CStr(CSng(tblSensors_Main_Ref.Rows(0)("Value")))
        Catch ex As Exception
        End Try
        Try

            WriteLog("GetTempOf_12Hour_Ago= " + Temper)
        Catch ex As Exception
        End Try
        Return Temper
    End Function
    ''' <summary>
    ''' Same lookup with a wider 90-minute window for buoy data, running from 12 h 40 min ago to 11
    ''' h 10 min ago. For example, at 14:00 it searches 01:20 to 02:50.
    ''' </summary>
    Public Function GetTempOf_12Hour_Ago_buoy() As String
        Dim DateTimenow1 As DateTime = Now.AddHours(-12)
        Dim DateTime_12 As DateTime = Now.AddHours(-12)
        DateTime_12 = DateTime_12.AddMinutes(-40)
        Dim DateTime_12_after_read As DateTime = DateTimenow1.AddMinutes(50)
        DatabaseLayer.tblFRC_ComputingSensors(tblSensors_Main_Ref, stWmocode, DateTime_12, DateTime_12_after_read, "Air Temperature")
        WriteLog("GetTempOf_12Hour_Ago tblSensors_Main_Ref.Rows.Count= " + tblSensors_Main_Ref.Rows.Count.ToString)
        Dim Temper As String
        Try
            If tblSensors_Main_Ref.Rows.Count = 0 Then
                Return ""
            End If
            Temper = CStr(CSng(tblSensors_Main_Ref.Rows(0)("Value")))
        Catch ex As Exception
        End Try
        Try
            WriteLog("GetTempOf_12Hour_Ago= " + Temper)
        Catch ex As Exception
        End Try
        Return Temper
    End Function
#End Region

#Region "Gravity"
    ''' <summary>
    ''' Reads a DD.MMSS latitude as a Double and hands the three parts to the Integer overload. The
    ''' implicit Double-to-Integer conversions round to the nearest whole number. So 35.4130 becomes
    ''' 35, 41 and 30 even when the floating product lands just below 4130.
    ''' </summary>
    Public Function Gravity(ByVal latitud As Double) As Double
        Return Gravity(Math.Truncate(latitud), 100 * (latitud - Math.Truncate(latitud)), (latitud - Math.Truncate(latitud)) * 10000 Mod 100)
    End Function
    ''' <summary>
    ''' Solves the psychrometric equation for the wet-bulb temperature by false position. The
    ''' bracket runs from T-20 to T, and each step keeps the side whose right-hand value stays below
    ''' the actual vapour pressure. The result is the last estimate, returned either once it matches
    ''' within 0.0001 hPa or after 21 passes, whichever comes first.
    ''' </summary>
    Public Function WETBULBTEMP(ByVal T As Double, ByVal P As Double, ByVal RH As Double) As Double
        Dim ActualVaporPressure As Double = mcCalc.VAPORPRESSURE(T, RH)
        'set the loop and precision limits
        Dim EPS As Double = 0.0001
        Dim ITER_LIMIT As Integer = 20
        Dim N As Integer = 0
        'since the wet bulb temperature is guaranteed to be between the dewpoint temperature and the dry bulb temperature, 
        'use the regula-falsi method to solve for T.
        Dim X0 As Double = T - 20
        Dim f0 As Double = _wetbulb_equation_rightside(T, P, X0)
        Dim X2 As Double = T
        Dim f2 As Double = _wetbulb_equation_rightside(T, P, X2)
        Dim X1 As Double
        Dim f1 As Double
        Dim possig As Boolean

        Do
            N += 1

            ' Linear interpolation between the bracket ends: it finds where the straight line
            ' through (X0,f0) and (X2,f2) reaches the actual vapour pressure.
            X1 = X0 + (ActualVaporPressure - f0) / (f2 - f0) * (X2 - X0)
            f1 = _wetbulb_equation_rightside(T, P, X1)
            possig = f1 < ActualVaporPressure   ' To be consistent, NEVER check for equality with a "Double".


            ' A value below the target means the root lies above X1, so X1 becomes the new lower
            ' end; otherwise it becomes the new upper end.
            If possig Then
                X0 = X1
                f0 = f1
            Else
                X2 = X1
                f2 = f1
            End If

            ' N > ITER_LIMIT caps the loop at 21 iterations, so a slowly converging case still
            ' returns its latest estimate.
            If Math.Abs(ActualVaporPressure - f1) < EPS OrElse N > ITER_LIMIT Then Exit Do
        Loop
        'return the value for a wet bulb temperture
        Return X1
    End Function
    ''' <summary>
    ''' Dividing by 33.86389 rescales the pressure; for example, 1013.25 becomes about 29.92.
    ''' </summary>
    Public Function QNH_Inch(ByVal QNH As Double) As Double
        Try
            Return QNH / 33.86389
        Catch ex As Exception
            Return 0
        End Try
    End Function
#End Region

#Region "Specific_Humidity"
    ''' <summary>
    ''' Computes 0.62198 e / (p - 0.37802 e) scaled to grams per kilogram. With e = 10 and p = 1000
    ''' this gives about 6.24.
    ''' </summary>
    Public Function Specific_Humidity(ByVal RH As Double, ByVal TEMP As Double, ByVal PRESSURE As Double) As Double
        Try
            Return 0.62198 * mcCalc.VAPORPRESSURE(TEMP, RH) / (PRESSURE - 0.37802 * mcCalc.VAPORPRESSURE(TEMP, RH)) * 1000
        Catch ex As Exception
            Return 0
        End Try
    End Function
#End Region

#Region "Absolute_Humidity"
    ''' <summary>
    ''' Computes 217 e / (T + 273.15). With e = 10 hPa and T = 20 °C this gives about 7.40.
    ''' </summary>
    Public Function Absolute_Humidity(ByVal AIRTEMPERATURE As Double, ByVal RH As Double, ByVal PRESSURE As Double) As Double
        Try
            Return 217 * mcCalc.VAPORPRESSURE(AIRTEMPERATURE, RH) / (AIRTEMPERATURE + 273.15)
        Catch ex As Exception
            Return 0
        End Try
    End Function
#End Region

#Region "Mixing_Rato"
    ''' <summary>
    ''' Computes 0.62198 e / (p - e) in grams per kilogram. With e = 10 and p = 1000 this gives
    ''' about 6.28, slightly above the specific humidity for the same inputs.
    ''' </summary>
    Public Function Mixing_Rato(ByVal RH As Double, ByVal TEMP As Double, ByVal PRESSURE As Double) As Double
        Try
            Return 0.62198 * mcCalc.VAPORPRESSURE(TEMP, RH) * 1 / (PRESSURE - 1 * mcCalc.VAPORPRESSURE(TEMP, RH)) * 1000
        Catch ex As Exception
            Return 0
        End Try
    End Function
#End Region

#Region "Density_Of_Air"
    ''' <summary>
    ''' Moist-air density from the mixing ratio w in g/kg: (1000 + w) / (1000 + w / 0.62198) times p
    ''' / (2.8705 T). For dry air (w = 0), p = 1013.25 and T = 15 °C, this is 1013.25 / (2.8705 ×
    ''' 288.15), about 1.225.
    ''' </summary>
    Public Function Density_Of_Air(ByVal PRESSURE As Double, ByVal AIRTEMPERATURE As Double, ByVal RH As Double) As Double
        Try
            Return (1000 + Mixing_Rato(RH, AIRTEMPERATURE, PRESSURE)) / (1000 + Mixing_Rato(RH, AIRTEMPERATURE, PRESSURE) / 0.62198) * PRESSURE / (2.8705 * (AIRTEMPERATURE + 273.15))
        Catch ex As Exception
            Return 0
        End Try
    End Function
#End Region

#Region "Acceleration_Of_Gravity"
    ''' <summary>
    ''' Reads the latitude straight from frmMohasebati's text box. Characters 1-2 are taken as
    ''' degrees and 4-5 as minutes, so "35.41" gives 35 + 41/60. A malformed or short text throws
    ''' and the function returns 0.
    ''' </summary>
    Public Function Acceleration_Of_Gravity(ByVal PRESSURE As Double, ByVal AIRTEMPERATURE As Double) As Double
        Try
            Dim i1 As Integer = Mid(frmMohasebati.txtLatitude.Text, 1, 2)
            Dim NSD As Integer = Mid(frmMohasebati.txtLatitude.Text, 4, 2)
            Dim Radian As Double = (i1 + NSD / 60) * Math.PI / 180
            Return 980.616 * (1 - 0.002637 * Math.Cos(2 * Radian) + 0.0000059 * Math.Pow(Math.Cos(2 * Radian), 2))
        Catch ex As Exception
            Return 0
        End Try
    End Function
#End Region

#Region "Dewponit depression  for  obstacle winform"
    ''' <summary>
    ''' Subtracts the dewpoint, obtained by Newton iteration in DEWPOINT from mcCalc's vapour
    ''' pressure, from the air temperature. At RH 100 the result is near zero.
    ''' </summary>
    Public Function Dewponi_depression(ByVal AIRTEMPERATURE As Double, ByVal RH As Double) As Double
        Try
            Return (AIRTEMPERATURE - DEWPOINT(AIRTEMPERATURE, mcCalc.VAPORPRESSURE(AIRTEMPERATURE, RH)))
        Catch ex As Exception
            Return 0
        End Try
    End Function
#End Region

#Region "Virtua Temperature   for  obstacle winform"
    ''' <summary>
    ''' Divides the temperature in kelvin by (1 - 0.37802 e / QFE). For T = 20, e = 10 and QFE =
    ''' 1000 this gives 294.26 K, returned as about 21.11 °C.
    ''' </summary>
    Public Function Virtual_Temperature(ByVal AIRTEMPERATURE As Double, ByVal AIRTEMPERATURE_12 As Double, ByVal PRESSURE As Double, ByVal RH As Double, ByVal QFE As Double) As Double
        Try
            Return (AIRTEMPERATURE + 273.15) / (1 - 0.37802 * (mcCalc.VAPORPRESSURE(AIRTEMPERATURE, RH) / QFE)) - 273.15
        Catch ex As Exception
            Return 0
        End Try

    End Function
#End Region

#Region "Saturation dificit for  obstcal winform"
    ''' <summary>
    ''' Rebuilds the over-water saturation pressure step by step, using the same terms as the
    ''' saturated-vapour-pressure routine, then subtracts mcCalc's actual vapour pressure. Only that
    ''' subtraction sits inside the Try. The floating-point steps before it return NaN or Infinity
    ''' for out-of-range temperatures rather than throwing.
    ''' </summary>
    Public Function Saturation_Dificit(ByVal AIRTEMPERATURE As Double, ByVal RH As Double, ByVal PRESSURE As Double) As Double

        Dim ES As Double
        Dim T373K As Double
        Dim TK As Double
        TK = AIRTEMPERATURE + 273.15
        T373K = 373.16 / TK - 1
        Dim LMRL As Double
        LMRL = Log_Ten_Base(373.16 / TK)
        Dim XXXA As Double
        XXXA = 1 - TK / 373.16
        Dim XXXB As Double
        XXXB = 11.344 * XXXA
        Dim XXXC As Double
        XXXC = Math.Pow(10, XXXB)
        Dim XXXD As Double
        XXXD = -3.49149 * T373K
        Dim XXXE As Double
        XXXE = Math.Pow(10, XXXD) - 1
        Dim XXXF As Double
        XXXF = Log_Ten_Base(1013.246)
        Dim XXXG As Double
        XXXG = -7.90298 * T373K + 5.02808 * LMRL - 0.00000013816 * XXXC + 0.008132799999999999 * XXXE + XXXF
        ES = Math.Pow(10, XXXG)
        Dim q As Double
        Try
            q = ES - mcCalc.VAPORPRESSURE(AIRTEMPERATURE, RH)
        Catch ex As Exception
            Return 0
        End Try
        Return q


    End Function
#End Region

#Region "Log Ten Base"
    ''' <summary>
    ''' Natural log divided by ln 10. Zero gives negative infinity and negative input gives NaN,
    ''' with no exception.
    ''' </summary>
    Public Function Log_Ten_Base(ByVal InParam As Double) As Double
        Return Math.Log(InParam) / Math.Log(10)
    End Function
#End Region

#Region "Calculation of latitud DD-MMSS in Decimals"
    ''' <summary>
    ''' Converts degrees, minutes and seconds to decimal degrees; "/" is floating division here. For
    ''' example, 35, 41, 30 gives 35 + 0.68333 + 0.00833, about 35.6917.
    ''' </summary>
    Public Function Latitude_to_decimal(ByVal degrees As Integer, ByVal minutes As Integer, Optional ByVal seconds As Integer = 0) As Decimal
        Return degrees + minutes / 60 + seconds / 3600
    End Function
#End Region

#Region "Saturated_Vapor_Pressure_Over_Ice_WetBulbTemp_is_lower_than_273_15_kelvin	 VAPOR SaMIXING"
    ''' <summary>
    ''' Saturation vapour pressure over ice, with T in °C. At T = 0.01 the absolute temperature
    ''' equals 273.16, so every correction term vanishes and the result is exactly 6.1071 hPa.
    ''' </summary>
    Public Function Saturated_Vapor_Pressure_Over_Ice_WetBulbTemp_is_lower_than_273_15_kelvin(ByVal T As Decimal) As Decimal
        Dim logEs As Decimal
        Dim Es As Decimal
        logEs = -9.09718 * (273.16 / (T + 273.15) - 1) - 3.56654 * Math.Log10(273.16 / (T + 273.15)) + 0.876793 * (1 - (T + 273.15) / 273.16) + Math.Log10(6.1071)

        Es = Math.Pow(10, logEs)

        Return Es
    End Function
#End Region

#Region "Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_lower_than_273_15_kelvin Saturated Vapor Pressure Over Water "
    ''' <summary>
    ''' Uses the over-water routine only for T strictly above zero. At exactly 0 the ice branch is
    ''' taken.
    ''' </summary>
    Public Function Saturated_Vapor_Pressure(ByVal T As Decimal) As Decimal
        If T > 0 Then
            Return mcCalc.Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(T)
        Else
            Return mcCalc.Saturated_Vapor_Pressure_Over_Ice_WetBulbTemp_is_lower_than_273_15_kelvin(T)
        End If
    End Function
#End Region

#Region "Vapor_Pressure by Temp and RH"
    ''' <summary>
    ''' RH is in percent; for example, RH 50 with a saturation pressure of 23.4 hPa gives 11.7 hPa.
    ''' </summary>
    Public Function Vapor_Pressure(ByVal T As Decimal, ByVal RH As Decimal) As Decimal
        Return RH * mcCalc.Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(T) / 100
    End Function

#End Region

#Region "Vapor_Pressure by DewPoint"
    ''' <summary>
    ''' The saturation pressure at the dewpoint equals the actual vapour pressure, so no RH is
    ''' needed.
    ''' </summary>
    Public Function Vapor_Pressure(ByVal DewPoint As Decimal) As Decimal
        Return mcCalc.Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(DewPoint)
    End Function
#End Region

#Region "_wetbulb_equation_rightside VAPOR SaMIXING"
    ''' <summary>
    ''' Psychrometric equation e = es(Tw) - A P (T - Tw). A is 0.000799 when Tw is above zero, using
    ''' the water curve, and 0.00072 otherwise, using the ice curve. This overload is picked by
    ''' Decimal arguments; for example, RELATIVEHUMIDITY uses it.
    ''' </summary>
    Private Function _wetbulb_equation_rightside(ByVal T As Decimal, ByVal P As Decimal, ByVal Tw As Decimal) As Decimal
        If Tw > 0 Then
            Return mcCalc.Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(Tw) - 0.000799 * P * (T - Tw)
        Else
            Return Saturated_Vapor_Pressure_Over_Ice_WetBulbTemp_is_lower_than_273_15_kelvin(Tw) - 0.00072 * P * (T - Tw)
        End If
    End Function
#End Region

#Region "Gravity"
    ''' <summary>
    ''' Normal gravity in m/s² from the latitude formula. At 45° the cosine term is zero, giving
    ''' 9.80616; at the equator it gives about 9.78036.
    ''' </summary>
    Public Function Gravity(ByVal Lat_degrees As Integer, ByVal Lat_Minutes As Integer, Optional ByVal Lat_Seconds As Integer = 0) As Decimal
        Dim Latitude_DD_MMSS As Decimal = Latitude_to_decimal(Lat_degrees, Lat_Minutes, Lat_Seconds)
        Return 9.80616 * (1 - 0.0026373 * Math.Cos(2 * Latitude_DD_MMSS * Math.PI / 180) + 0.0000059 * Math.Pow(Math.Cos(2 * Latitude_DD_MMSS * Math.PI / 180), 2))
    End Function
    ''' <summary>
    ''' Splits a DD.MMSS Decimal by truncation: 35.4130 becomes 35 degrees, truncate(41.30) = 41
    ''' minutes and 4130 Mod 100 = 30 seconds. Decimal arithmetic keeps these digits exact.
    ''' </summary>
    Public Function Gravity(ByVal Latitude_DD_MMSS As Decimal) As Decimal
        Dim d As Integer = CInt(Math.Truncate(Latitude_DD_MMSS))
        Dim m As Integer = CInt(Math.Truncate(100 * (Latitude_DD_MMSS - Math.Truncate(Latitude_DD_MMSS))))
        Dim s As Integer = CInt((10000 * (Latitude_DD_MMSS - Math.Truncate(Latitude_DD_MMSS))) Mod 100)

        Return Gravity(d, m, s)
    End Function
#End Region

#Region "DQFE"
    ''' <summary>
    ''' Corrects a station pressure reading by adding three terms: a temperature term, a gravity
    ''' term for the latitude and a height term. The latitude is read as DD.MM.
    ''' </summary>
    Public Function DQFE(ByVal read_pressure As Double, ByVal assigned_temperature As Double, ByVal station_height As Double, ByVal latitude As Double) As Double
        Dim TT As Double = 0.0001818
        Dim e1 As Double = 0.0000184
        Dim e11 As Double = 0.00001
        Dim E2 As Double = 34
        Dim x0 As Double
        Dim fi As Double
        Dim x1 As Double
        Dim x2 As Double
        Dim A3 As Double
        Dim A4 As Double
        Dim A5 As Double
        Dim X6 As Double
        Dim X9 As Double
        ' Temperature correction. It depends only on the reading and assigned_temperature, and it
        ' is zero when assigned_temperature is 0.
        X9 = -read_pressure * (TT - e1) * assigned_temperature / (1 + TT * assigned_temperature) - 1.333224 * E2 * (TT - 3 * e11) * assigned_temperature
        A3 = Math.Truncate(latitude)
        ' Treats the fractional part as minutes: 35.41 gives A3 = 35 and A4 = 41, so x0 is 35.683°
        ' converted to radians.
        A4 = Math.Abs(latitude - A3) * 100
        x0 = (A3 + A4 / 60) * Math.PI / 180
        ' The gravity factor scaled by 0.99995 is compared with 1, and the difference times the
        ' reading is the gravity correction.
        fi = (0.9999500339055641 * (1 - 0.0026373 * Math.Cos(2 * x0) + 0.0000059 * Math.Cos(2 * x0) * Math.Cos(2 * x0)) - 1) * read_pressure
        ' Two height terms, both proportional to station_height × read_pressure; the second uses
        ' half the height. They are summed into x1.
        x1 = -0.0000002007 * station_height * read_pressure
        x2 = -1.1399999999999999E-07 * (station_height / 2) * read_pressure
        x1 = x1 + x2
        A5 = fi + x1 + X9
        X6 = read_pressure + A5
        Return X6


    End Function
#End Region

#Region " QFF"
    ''' <summary>
    ''' Reduces QFE to sea level with an exponential formula. It uses the mean of the current and
    ''' 12-hour-old temperatures, corrected to a virtual temperature, plus gravity at the station
    ''' latitude.
    ''' </summary>
    Public Function QFF(ByVal QFE As Decimal, ByVal H As Decimal, ByVal T As Decimal, ByVal T12 As Decimal, ByVal RH As Decimal, ByVal Lat_DD_MMSS As Decimal) As Decimal
        Dim E As Decimal = Vapor_Pressure(T, RH)
        Dim Tmid As Decimal = (T + T12) / 2
        Dim R As Decimal = 287.05
        ' 0.378 e / QFE makes the mean temperature virtual; for example, 290 K with e = 10 and QFE
        ' = 900 rises to about 291.2 K.
        Dim B As Decimal = (Tmid + 273.15) / (1 - 0.378 * E / QFE)
        Dim G As Decimal = Gravity(Lat_DD_MMSS)
        ' QFE × exp(G H / (R (B + 0.00325 H))). With QFE 900, H 1000, B 290 and G 9.8 the exponent
        ' is about 0.1164, giving roughly 1011.1.
        Return QFE * Math.Pow(2.718281828459045, G * H / (R * (B + (0.00325 * H))))
    End Function
#End Region

#Region "    End Function"
    ''' <summary>
    ''' Double-argument counterpart of the psychrometric equation, called by WETBULBTEMP. Tw &lt;= 0
    ''' selects the ice curve and coefficient, matching the boundary of the Decimal overload.
    ''' </summary>
    Public Function _wetbulb_equation_rightside(ByVal T As Double, ByVal P As Double, ByVal Tw As Double) As Double
        If Tw <= 0 Then
            Return Saturated_Vapor_Pressure_Over_Ice_WetBulbTemp_is_lower_than_273_15_kelvin(Tw) - 0.00072 * P * (T - Tw)
        Else
            Return Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(Tw) - 0.000799 * P * (T - Tw)
        End If
    End Function
    ''' <summary>
    ''' Over-water saturation vapour pressure with T in °C, referenced to 373.16 K. Near 100 °C the
    ''' correction terms almost vanish and the result approaches 1013.246 hPa.
    ''' </summary>
    Public Function Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(ByVal T As Double) As Double
        Dim logEs As Double
        Dim Es As Double
        logEs = -7.90298 * (373.16 / (T + 273.15) - 1) + 5.02808 * Math.Log10(373.16 / (T + 273.15)) - 0.00000013816 * (Math.Pow(10, 11.344 * (1 - (T + 273.15) / 373.16)) - 1) + 0.008132799999999999 * (Math.Pow(10, -3.49149 * (373.16 / (T + 273.15) - 1)) - 1) + Math.Log10(1013.246)
        Es = Math.Pow(10, logEs)
        Return Es
    End Function
#End Region

#Region "VAPORPRESSURE"
    ''' <summary>
    ''' Same as Vapor_Pressure(T, RH), but it uses this module's own over-water routine instead of
    ''' the mcCalc one.
    ''' </summary>
    Public Function VAPORPRESSURE(ByVal t As Decimal, ByVal rh As Decimal) As Decimal
        Return rh * Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(t) / 100
    End Function
#End Region

#Region "RELATIVEHUMIDITY mixing ratio"
    ''' <summary>
    ''' Puts the wet-bulb temperature into the psychrometric equation to get the actual vapour
    ''' pressure, then divides by the saturation pressure at the dry-bulb temperature. When the
    ''' wet-bulb temperature equals TEMP, the result is close to 100.
    ''' </summary>
    Public Function RELATIVEHUMIDITY(ByVal TEMP As Decimal, ByVal WETBULBTEMP As Decimal, ByVal PRESSURE As Decimal) As Decimal
        Return _wetbulb_equation_rightside(TEMP, PRESSURE, WETBULBTEMP) * 100 / mcCalc.Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(TEMP)
    End Function
#End Region

#Region "QNH"
    ''' <summary>
    ''' Altimeter-style reduction to QNH. P must exceed 0.3, or the power of a non-positive base
    ''' fails. With H = 0 the result is simply P - 0.3.
    ''' </summary>
    Public Function QNH(ByVal P As Decimal, ByVal H As Decimal) As Decimal
        Return (P - 0.3) * (1 + 0.00008422880686140035 * (H / (P - 0.3) ^ 0.190284)) ^ 5.255302600323726
    End Function
#End Region

#Region "DEWPOINT newton-method"
    ''' <summary>
    ''' Newton iteration for the dewpoint: it finds the temperature whose over-water saturation
    ''' pressure equals E. E must be positive because log10(E) is taken.
    ''' </summary>
    Public Function DEWPOINT(ByVal TT As Double, ByVal E As Double) As Double

        Const TS As Double = 373.16
        Dim F, T0, DF, T As Double
        Dim K As Integer
        ' Starts from the air temperature in kelvin, since the dewpoint lies at or below it.
        T0 = TT + 273.15
        For K = 1 To 100
            ' F is log10(E) minus log10(es(T0)), using the same terms as the saturation routine,
            ' so F reaches zero at the dewpoint.
            F = Math.Log(E) / Math.Log(10) + 7.90298 * (TS / T0 - 1) _
          - 5.02808 * (Math.Log(TS / T0) / Math.Log(10)) _
          + 0.00000013816 * (Math.Pow(10, 11.344 * (1 - T0 / TS)) - 1) _
          - 0.008132799999999999 * (Math.Pow(10, -3.49149 * (TS / T0 - 1)) - 1) _
          - Math.Log(1013.246) / Math.Log(10)

            ' DF is the derivative of F with respect to T0, used for the Newton step.
            DF = -7.90298 * TS / (T0 * T0) _
          + 5.02808 / (Math.Log(10) * T0) _
          - 346057.7202319176 * Math.Log(10) * Math.Pow(10, -11.344 * T0 / TS) / TS _
          + -0.028395589872 * Math.Log(10) * TS * Math.Pow(10, -3.49149 * TS / T0) / (T0 * T0 * 0.00032248535734591427)

            ' Newton update; each pass usually narrows the error sharply near the root.
            T = T0 - F / DF

            ' Stops once a step moves less than 1e-8 K, with at most 100 passes.
            If Math.Abs(T - T0) <= 0.00000001 Then Exit For
            T0 = T
        Next

        If Math.Abs(T - T0) > 0.00000001 Then
            T = 10000000000.0#
        End If

        DEWPOINT = T - 273.15

    End Function
#End Region

#Region "HEIGHT_OF_850_m"
    ''' <summary>
    ''' Adds the thickness from station pressure to 850 hPa onto the station height, using the
    ''' virtual mean of the current and 12-hour-old temperatures. A thrown exception leaves the
    ''' function without a Return, so it yields 0.
    ''' </summary>
    Public Function HEIGHT_OF_850_m(ByVal PRESSURE As Double, ByVal AIRTEMPERATURE As Double, ByVal RH As Double, ByVal temp12 As Double, ByVal height As Double) As Double
        Try
            Dim ppr As Double
            ppr = (AIRTEMPERATURE + temp12) / 2 + 273.15
            Dim TMID As Double
            TMID = ppr / (1 - 0.37802 * (mcCalc.VAPORPRESSURE(AIRTEMPERATURE, RH) / PRESSURE))
            Dim h As Double
            ' Hypsometric thickness. With P = 900 and TMID = 290 K, log10(900/850) = 0.02482,
            ' giving about 485.5 m.
            h = 67.442 * TMID * Math.Log10(PRESSURE / 850)
            Return height + h

        Catch ex As Exception
        End Try
    End Function
#End Region

#Region "HEIGHT_OF_850"
    ''' <summary>
    ''' Decimal version of the 850 height that also scales the total by g / 9.80665, with g taken at
    ''' the station latitude. At 45° the factor is about 0.99995.
    ''' </summary>
    Public Function HEIGHT_OF_850(ByVal PRESSURE As Decimal, ByVal AIRTEMPERATURE As Decimal, ByVal RH As Decimal, ByVal temp12 As Decimal, ByVal height As Decimal, ByVal Latitude_DD_MMSS As Decimal) As Decimal
        Dim TMID As Decimal = (AIRTEMPERATURE + temp12) / 2 + 273.15
        Dim virtual_Temp As Decimal = TMID / (1 - 0.37802 * (Vapor_Pressure(AIRTEMPERATURE, RH) / PRESSURE))
        Dim Term_1 As Decimal
        Term_1 = 67.442 * virtual_Temp * Math.Log10(PRESSURE / 850)
        Dim Z850 As Decimal = height + Term_1
        Dim g As Decimal = Gravity(Latitude_DD_MMSS)
        Dim G0 As Decimal = g / 9.80665

        Return G0 * Z850

    End Function
#End Region

#Region "DB_Discover"
    ''' <summary>
    ''' Finds the first "DB_" token and returns it without "DB". The token runs up to the next *, +,
    ''' - or / or the end of the string, so "DB_MAX(Temp,3Hour)*2" returns "_MAX(Temp,3Hour)". With
    ''' no token, InStr gives 0 and the scan starts at index 0. Mid then throws, and "" is returned,
    ''' which ends Initialized_DB's loop.
    ''' </summary>
    Public Function DB_Discover(ByVal parameter As String) As String
        param = ""
        ''Find param+1 Location
        Dim sign_loc As Integer = InStr(parameter, "DB_", CompareMethod.Text) + 2
        For i As Integer = sign_loc - 2 To parameter.Length + 1
            Try
                ' Parentheses and commas do not end the token, so the whole function call with its
                ' arguments is captured.
                If Mid(parameter, i, 1) = "*" Or Mid(parameter, i, 1) = "+" Or Mid(parameter, i, 1) = "-" Or Mid(parameter, i, 1) = "/" Or i = parameter.Length + 1 Then
                    param = param.Replace("DB", "")
                    Dim Db_val As String = param
                    param = ""
                    Return Db_val
                End If
                param += Mid(parameter, i, 1)

            Catch ex As Exception
                Return ""
            End Try
        Next
    End Function
#End Region

#Region "Param_Discover"
    ''' <summary>
    ''' Like DB_Discover, but for "P_" tokens. These also end at parentheses and commas, so
    ''' "(P_Temp+1)" yields "Temp". Text comparison means "p_" anywhere in the string is found too.
    ''' </summary>
    Public Function Param_Discover(ByVal parameter As String) As Object
        Try
            param = ""
            ''Find param+1 Location
            Dim sign_loc As Integer = InStr(parameter, "P_", CompareMethod.Text) + 2
            For i As Integer = sign_loc - 2 To parameter.Length + 1
                Try
                    ' i = Length + 1 handles a token at the very end of the string, where Mid
                    ' returns "".
                    If Mid(parameter, i, 1) = "*" Or Mid(parameter, i, 1) = "+" Or Mid(parameter, i, 1) = "-" Or Mid(parameter, i, 1) = "/" Or Mid(parameter, i, 1) = "(" Or Mid(parameter, i, 1) = ")" Or i = parameter.Length + 1 Or Mid(parameter, i, 1) = "," Then
                        param = param.Replace("P_", "")
                        Dim _Val As String = param
                        param = ""
                        Return _Val
                    End If
                    param += Mid(parameter, i, 1)
                Catch ex As Exception
                    Return ""
                End Try

            Next
        Catch ex As Exception
        End Try
    End Function
#End Region

#Region "Initialized_P"
    ''' <summary>
    ''' Repeatedly finds a P_ alias, fills tblSensors_Main_Ref with that alias's current row and
    ''' replaces the token with SensorValue or "NAN". It then substitutes stHeight and stLattittude.
    ''' For example, "P_Temp*2+stHeight" becomes "21.4*2+1200". On error it returns the exception
    ''' message instead of a formula.
    ''' </summary>
    Public Function Initialized_P(ByVal parameter As String) As String
        Try
            Dim param1 As String = Param_Discover(parameter)
            While param1 <> ""
                Try


                    ' Overwrites the shared sensor table; only row 0 is read.
                    DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName_withQuality(tblSensors_Main_Ref, stWmocode, param1)

                    If tblSensors_Main_Ref.Rows.Count = 0 Then
                        changed1 = "NAN"
                    Else
                        changed1 = tblSensors_Main_Ref.Rows(0)("SensorValue").ToString
                    End If
                    ' Each token is replaced in full before rescanning, so the next Param_Discover
                    ' finds the following alias.
                    parameter = parameter.Replace("P_" & param1, changed1)
                    param1 = ""
                    param1 = Param_Discover(parameter)
                Catch ex As Exception
                    Return ex.Message
                End Try
            End While
            parameter = Replace(parameter, "stHeight", stHeight, 1, -1, CompareMethod.Text)
            ' Pads a 4-character latitude such as "35.4" to "35.40". This permanently changes the
            ' shared stLattittude value, not just this formula.
            If stLattittude.Length = 4 Then stLattittude += "0"
            parameter = Replace(parameter, "stLattittude", stLattittude, 1, -1, CompareMethod.Text)
            Return parameter
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
#End Region

#Region "Initialized DB"
    ''' <summary>
    ''' Replaces each DB_func(sensor,nHour) or DB_func(sensor,nMinutes) token with an aggregate from
    ''' stored samples, or with "NAN" when no row comes back. The result goes to the parameters and
    ''' initilize fields and is appended to the formula boxes. For example, "DB_AVG(Temp,3Hour)+1"
    ''' becomes "21.4+1".
    ''' </summary>
    Public Function Initialized_DB(ByVal parameter As String) As String
        Dim Db_param As String = DB_Discover(parameter)
        While Db_param <> ""
            ' Splits on "_": from "_AVG(Temp,3Hour)", element 1 is "AVG(Temp,3Hour)".
            spl1 = Split(Db_param, "_", , CompareMethod.Text)
            ' Contains is case-sensitive here, while the MIN check uses StartsWith ignoring case.
            ' Order matters: the first keyword found wins.
            If spl1(1).Contains("MAX") Then
                func = "MAX"
            ElseIf spl1(1).Contains("AVG") Then
                func = "AVG"
            ElseIf spl1(1).StartsWith("MIN", StringComparison.OrdinalIgnoreCase) Then
                func = "Min"
            ElseIf spl1(1).Contains("SUM") Then
                func = "SUM"
            ElseIf spl1(1).Contains("VALUE") Then
                func = "VALUE"
            End If

            ' Splitting on "," separates "AVG(Temp" from "3Hour)". The sensor name is then
            ' stripped of the function name and parentheses, leaving "Temp".
            spl3 = Split(spl1(1), ",", , CompareMethod.Text)
            sensor = Replace(RTrim(LTrim(spl3(0))), func, "", 1, -1, CompareMethod.Text)
            sensor = Replace(sensor, "(", "", 1, -1, CompareMethod.Text)
            sensor = Replace(sensor, ")", "", 1, -1, CompareMethod.Text)
            ' Text before ")" is the period, such as "3Hour" or "15Minutes". The unit word is
            ' removed to get the count passed to the query.
            spl4 = Split(spl3(1), ")", , CompareMethod.Text)
            If spl4(0).Contains("Minutes") Then
                Try
                    hour = Replace((spl4(0)), "Minutes", "", 1, -1, CompareMethod.Text)
                    DatabaseLayer.GettblSamplings_Select_byFuncANDAliasNameANDMin(tblSensors_Main_Ref, stWmocode, sensor, hour, func)
                    If tblSensors_Main_Ref.Rows.Count = 0 Then
                        changed2 = "NAN"
                    Else
                        changed2 = tblSensors_Main_Ref.Rows(0)("val").ToString
                    End If

                    ' Both spellings, with and without the unit word, are replaced. Text
                    ' comparison lets "Min" match a token written as "DB_MIN(".
                    parameter = Replace(parameter, "DB_" + func + "(" + sensor + "," + hour + "Minutes" + ")", changed2, 1, -1, CompareMethod.Text)
                    parameter = Replace(parameter, "DB_" + func + "(" + sensor + "," + hour + ")", changed2, 1, -1, CompareMethod.Text)
                    Db_param = ""
                    Db_param = DB_Discover(parameter)
                Catch ex As Exception
                    Exit Function
                End Try
            ElseIf spl4(0).Contains("Hour") Then
                hour = Replace(Trim(spl4(0)), "Hour", "", 1, -1, CompareMethod.Text)
                DatabaseLayer.GettblSamplings_Select_byFuncANDAliasNameANDhour(tblSensors_Main_Ref, stWmocode, sensor, hour, func)
                If tblSensors_Main_Ref.Rows.Count = 0 Then
                    changed2 = "NAN"
                Else
                    changed2 = tblSensors_Main_Ref.Rows(0)("val").ToString
                End If
                parameter = Replace(parameter, "DB_" + func + "(" + sensor + "," + hour + "Hour" + ")", changed2, 1, -1, CompareMethod.Text)
                parameter = Replace(parameter, "DB_" + func + "(" + sensor + "," + hour + ")", changed2, 1, -1, CompareMethod.Text)
                Db_param = ""
                Db_param = DB_Discover(parameter)
            End If
        End While
        ' Stores the expanded formula in parameters and initilize, and shows it below a separator
        ' in frmChannelsSetting's formula box. The second form is updated only if that succeeds.
        parameters = parameter
        initilize = parameter
        frmChannelsSetting.txtFormula.Text = frmChannelsSetting.txtFormula.Text + vbNewLine + "_________________________________________________________________________________________" + vbNewLine + parameters

        Try
            frmChannelsSettingSonati.txtFormula.Text = frmChannelsSettingSonati.txtFormula.Text + vbNewLine + "_________________________________________________________________________________________" + vbNewLine + parameters

        Catch ex As Exception
        End Try
    End Function
#End Region

#Region "PhenomenaToNumber"
    Public AliasNames As String = ""
    Dim parameters As String = ""
    Dim param As String = ""
    ''' <summary>
    ''' Splits a present-weather group into two-letter codes and stores each through
    ''' PhenomenaToNumbercase. The group must start with "-", "+" or "V"; any other start writes
    ''' nothing.
    ''' </summary>
    Public Function PhenomenaToNumber(ByVal Phenomena As String) As Integer
        ' Spaces are removed first, so "- SH RA" is read as "-SHRA".
        Phenomena = Replace(Phenomena, " ", "", 1, -1, CompareMethod.Text)
        Dim symbol As String = ""

        ' For "-SHRA" (length 5) the loop reads "SH" at 2 and "RA" at 4 after storing the "-"
        ' code. For "VCSH" it starts at 3 and reads "SH" after storing "VC".
        If Mid(Phenomena, 1, 1) = "-" Then
            PhenomenaToNumbercase("-")
            For i As Integer = 2 To Phenomena.Length - 1 Step 2
                symbol = Mid(Phenomena, i, 2)
                PhenomenaToNumbercase(symbol)
            Next

        ElseIf Mid(Phenomena, 1, 1) = "+" Then
            PhenomenaToNumbercase("+")
            For i As Integer = 2 To Phenomena.Length - 1 Step 2
                symbol = Mid(Phenomena, i, 2)
                PhenomenaToNumbercase(symbol)
            Next

        ElseIf Mid(Phenomena, 1, 1) = "V" Then
            PhenomenaToNumbercase("VC")       'Except from phenomena Vicinity 
            For i As Integer = 3 To Phenomena.Length - 1 Step 2
                symbol = Mid(Phenomena, i, 2)
                PhenomenaToNumbercase(symbol)
            Next
        End If
    End Function
#End Region

#Region "PhenomenaToNumbercase"
    ''' <summary>
    ''' Maps a code to a number: "-" is 100, "+" is 102, then VC through DS run from 103 to 132, and
    ''' anything else is 1. It then writes that number as the PresentWeather value to three stores,
    ''' each timestamped to the second.
    ''' </summary>
    Public Function PhenomenaToNumbercase(ByVal Phenomena As String) As Integer
        Dim Number As Integer
        Dim TrimPhenomena As String = Trim(Phenomena)

        If TrimPhenomena = "-" Then
            Number = 100
        ElseIf TrimPhenomena = "+" Then
            Number = 102
        ElseIf TrimPhenomena = "VC" Then   ' VC Except from phenomena Vicinity 
            Number = 103
        ElseIf TrimPhenomena = "MI" Then
            Number = 104
        ElseIf TrimPhenomena = "BC" Then
            Number = 105
        ElseIf TrimPhenomena = "PR" Then
            Number = 106
        ElseIf TrimPhenomena = "DR" Then
            Number = 107
        ElseIf TrimPhenomena = "BL" Then
            Number = 108
        ElseIf TrimPhenomena = "SH" Then
            Number = 109
        ElseIf TrimPhenomena = "TS" Then
            Number = 110
        ElseIf TrimPhenomena = "FZ" Then
            Number = 111
        ElseIf TrimPhenomena = "DZ" Then
            Number = 112
        ElseIf TrimPhenomena = "RA" Then
            Number = 113
        ElseIf TrimPhenomena = "SN" Then
            Number = 114
        ElseIf TrimPhenomena = "SG" Then
            Number = 115
        ElseIf TrimPhenomena = "IC" Then
            Number = 116
        ElseIf TrimPhenomena = "PL" Then
            Number = 117
        ElseIf TrimPhenomena = "GR" Then
            Number = 118
        ElseIf TrimPhenomena = "GS" Then
            Number = 119
        ElseIf TrimPhenomena = "UP" Then
            Number = 120
        ElseIf TrimPhenomena = "BR" Then
            Number = 121
        ElseIf TrimPhenomena = "FG" Then
            Number = 122
        ElseIf TrimPhenomena = "FU" Then
            Number = 123
        ElseIf TrimPhenomena = "VA" Then
            Number = 124
        ElseIf TrimPhenomena = "DU" Then
            Number = 125
        ElseIf TrimPhenomena = "SA" Then
            Number = 126
        ElseIf TrimPhenomena = "HZ" Then
            Number = 127
        ElseIf TrimPhenomena = "PO" Then
            Number = 128
        ElseIf TrimPhenomena = "SQ" Then   'SQ
            Number = 129
        ElseIf TrimPhenomena = "FC" Then
            Number = 130
        ElseIf TrimPhenomena = "SS" Then
            Number = 131
        ElseIf TrimPhenomena = "DS" Then
            Number = 132
        Else
            Number = 1
        End If

        Try
            ' Each write sits in its own Try, so a failure in one still lets the later writes run.
            DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati("PresentWeather", Format(Now, "yyyy/MM/dd HH:mm:ss"), Number)
        Catch ex As Exception
        End Try

        Try
            DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, Format(Now, "yyyy/MM/dd HH:mm:ss"), Number, "PresentWeather")
        Catch ex As Exception
        End Try

        Try
            DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, Format(Now, "yyyy/MM/dd HH:mm:ss"), Number, "PresentWeather")
            mduMain.delay(1000)

        Catch ex As Exception
            ' When the sampling insert fails with a message containing "duplicate ", the row for
            ' that station and second is updated instead.
            If ex.Message.Contains("duplicate ") Then
                DatabaseLayer.usp_tblSamplings_Update_For_Station_Sonati(stWmocode, Format(Now, "yyyy/MM/dd HH:mm:ss"), Number, "PresentWeather")
            End If
        End Try

        Return Number
    End Function
#End Region

#Region "NumberTOPhenomena"
    ''' <summary>
    ''' Inverse of PhenomenaToNumbercase. Input is trimmed before matching, so " 113 " gives "RA".
    ''' Unmatched input, including 1, comes back unchanged and untrimmed.
    ''' </summary>
    Public Function NumberTOPhenomena(ByVal NUMBER As String) As String
        Dim TrimNumber As String = Trim(NUMBER)

        If TrimNumber = "100" Then
            Return "-"
        ElseIf TrimNumber = "102" Then
            Return "+"
        ElseIf TrimNumber = "103" Then
            Return "VC"
        ElseIf TrimNumber = "104" Then
            Return "MI"
        ElseIf TrimNumber = "105" Then
            Return "BC"
        ElseIf TrimNumber = "106" Then
            Return "PR"
        ElseIf TrimNumber = "107" Then
            Return "DR"
        ElseIf TrimNumber = "108" Then
            Return "BL"
        ElseIf TrimNumber = "109" Then
            Return "SH"
        ElseIf TrimNumber = "110" Then
            Return "TS"
        ElseIf TrimNumber = "111" Then
            Return "FZ"
        ElseIf TrimNumber = "112" Then
            Return "DZ"
        ElseIf TrimNumber = "113" Then
            Return "RA"
        ElseIf TrimNumber = "114" Then
            Return "SN"
        ElseIf TrimNumber = "115" Then
            Return "SG"
        ElseIf TrimNumber = "116" Then
            Return "IC"
        ElseIf TrimNumber = "117" Then
            Return "PL"
        ElseIf TrimNumber = "118" Then
            Return "GR"
        ElseIf TrimNumber = "119" Then
            Return "GS"
        ElseIf TrimNumber = "120" Then
            Return "UP"
        ElseIf TrimNumber = "121" Then
            Return "BR"
        ElseIf TrimNumber = "122" Then
            Return "FG"
        ElseIf TrimNumber = "123" Then
            Return "FU"
        ElseIf TrimNumber = "124" Then
            Return "VA"
        ElseIf TrimNumber = "125" Then
            Return "DU"
        ElseIf TrimNumber = "126" Then
            Return "SA"
        ElseIf TrimNumber = "127" Then
            Return "HZ"
        ElseIf TrimNumber = "128" Then
            Return "PO"
        ElseIf TrimNumber = "129" Then
            Return "SQ"
        ElseIf TrimNumber = "130" Then
            Return "FC"
        ElseIf TrimNumber = "131" Then
            Return "SS"
        ElseIf TrimNumber = "132" Then
            Return "DS"
        Else
            Return NUMBER
        End If
    End Function
#End Region

#Region "SUNSHINE"
    ''' <summary>
    ''' Counts today's samples whose beam estimate (Radiation - Diffused) / SNA exceeds 120, where
    ''' SNA is the sine-of-elevation term at the sample's time. Each counted sample adds one sampling
    ''' interval in seconds, and the sum is returned in hours to 0.1. Example: 30 samples x 600 s =
    ''' 18000 s gives 5.0 h. An empty table makes the last-row log throw, and the function then
    ''' returns "".
    ''' </summary>
    Public Function SUNSHINE()
        Dim sum As Double = 0
        Try
            ' Requests today's rows from 00:00:01 up to the current minute for the station's WMO
            ' code.
            DatabaseLayer.usp_tblSampling_Radiation_Diffuse(tblSensors_Main_Ref1, GetRegKey("Software\Lordabex\AWS\Config", "WMOCode"), Format(Now, "yyyy/MM/dd  00:00:01"), Format(Now, "yyyy/MM/dd  HH:mm:00"))
            WriteLog("last read Radiation=" & tblSensors_Main_Ref1.Rows(tblSensors_Main_Ref1.Rows.Count - 1)("Radiation"))
            WriteLog("last read Diffused=" & tblSensors_Main_Ref1.Rows(tblSensors_Main_Ref1.Rows.Count - 1)("Diffused"))
            WriteLog("tblSensors_Main_Ref1.Rows.Count=" & tblSensors_Main_Ref1.Rows.Count)

            For i As Integer = 0 To tblSensors_Main_Ref1.Rows.Count - 1
                If tblSensors_Main_Ref1.Rows(i)("Diffused").ToString = "" Or tblSensors_Main_Ref1.Rows(i)("Radiation").ToString = "" Then Continue For

                Dim DIff As Double = tblSensors_Main_Ref1.Rows(i)("Diffused")
                Dim RAD As Double = tblSensors_Main_Ref1.Rows(i)("Radiation")
                Dim stSamplingSecond As Double
                Try
                    ' Sampling length in seconds, re-read for each row. A blank value, or a read
                    ' failure, writes 600 back to the registry and uses 600.
                    stSamplingSecond = mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "cmbloggerlogs")
                    If mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "cmbloggerlogs") = "" Then
                        mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "cmbloggerlogs", 600)
                        stSamplingSecond = 600
                    End If
                Catch ex As Exception
                    mdlConfig.SetRegKey("Software\Lordabex\AWS\Config", "cmbloggerlogs", 600)
                    stSamplingSecond = 600
                End Try
                Dim DOY As Integer = Now.DayOfYear

                Dim stGMT As String
                Try
                    ' Offset in hours added to sample clock times and used for the standard
                    ' meridian. If it is blank or unreadable, 3.5 is used.
                    stGMT = mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "GMT")
                    If stGMT = "" Then
                        stGMT = 3.5
                    End If
                Catch ex As Exception
                    stGMT = 3.5
                End Try

                Try

                    Dim K, J, DR, Eot, GMT, LoCt, LST, LSAT, HRA, SNA As Double
                    ''Calc SunShine
                    J = 2 * Math.PI / 360
                    ' K is a day angle in degrees counted from day 81, and J converts degrees to
                    ' radians. For day 172, K is about 89.75, so the declination DR is about
                    ' 23.45°.
                    K = (360 / 365) * (DOY - 81)
                    DR = 23.45 * Math.Sin(K * J)

                    Dim SampleTime As Date = tblSensors_Main_Ref1.Rows(i)("SampleDateTime")
                    ' Clock hours of the sample plus the offset: 09:30 with 3.5 gives 13.0.
                    GMT = ((SampleTime.Hour * 60) + SampleTime.Minute) / 60 + stGMT 'In Iran
                    LoCt = 15 * stGMT
                    Eot = (9.87 * Math.Sin(2 * K * J)) - (7.53 * Math.Cos(K * J)) - (1.5 * Math.Sin(K * J))
                    ' Four minutes per degree between the configured longitude and the meridian 15
                    ' × offset, plus the equation-of-time term Eot. The total is in minutes and is
                    ' added to LST as hours.
                    LSAT = (4 * (mdlConfig.stLongtude - LoCt)) + Eot
                    LST = GMT + (LSAT / 60)
                    HRA = 15 * (LST - 12)
                    ' HRA is 15° per hour away from solar noon. SNA is the absolute sine of the
                    ' sun's elevation from declination, latitude and hour angle.
                    SNA = Math.Abs(Math.Sin(DR * J) * Math.Sin(mdlConfig.stLattittude * J) + Math.Cos(DR * J) * Math.Cos(mdlConfig.stLattittude * J) * Math.Cos(HRA * J))

                    Dim SHIDT As Double
                    ' Divides the radiation minus diffuse by SNA, rounded to 2 places. At SNA 0 a
                    ' positive difference becomes Infinity and is counted, while a zero difference
                    ' becomes NaN and is not.
                    SHIDT = Math.Round(((RAD - DIff) / SNA), 2)

                    If SHIDT > 120 Then
                        sum = sum + stSamplingSecond
                    ElseIf SHIDT <= 120 Then
                        sum = sum
                    End If
                Catch ex As Exception
                    WriteLog("SUNSHINE err1" & ex.Message)
                End Try
            Next
        Catch ex As Exception
            WriteLog("SUNSHINE err2" & ex.Message)
            Return ""
        End Try
        'Convert to hour

        WriteLog("sunshineVal sum / =" & Math.Round(sum / 3600, 1))
        Return Math.Round(sum / 3600, 1)
    End Function
#End Region
End Module
