''' <summary>
''' Formula evaluator for virtual channels, and the vapour-pressure functions the station programs
''' share. A formula names sensors as P_alias (latest value) and DB_FUNC(alias,N Minutes|N Hour)
''' (MAX, AVG, Min, SUM or VALUE over the period); Initialized_P and Initialized_DB put the values
''' in, evaluate computes the result. Operators + - * / % ^ and brackets; functions sqrt, sin, cos,
''' tan, cot, ln, log (base 10), exp, abs, int, getint, fracttostring, round, neg, pos,
''' lessthanzero, morethanzero, equalzero, wetbulbtemp(T,P,RH) and dewpoint(T,E).
''' </summary>
Public Class mcCalc
    ''' <summary>
    ''' Subkey under HKEY_LOCAL_MACHINE from which _reg reads the station's WMOCode and the database
    ''' connection string.
    ''' </summary>
    Private Const RegPath As String = "Software\Lordabex\AWS\Config"
    ''' <summary>
    ''' Formula being parsed and index of the next unread character; evaluate resets both, and every
    ''' parse method reads and advances them in turn, so one instance parses one formula at a time.
    ''' </summary>
    Private _text As String
    Private _pos As Integer

#Region "Saturated vapour pressure"
    ''' <summary>
    ''' Over water, hPa, T in degrees C (Goff-Gratch): 1013.246 at 100 C, about 23.4 at 20 C.
    ''' </summary>
    Public Shared Function Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(ByVal T As Double) As Double
        Dim logEs As Double
        ' T is converted to kelvin; every term but the last vanishes when T + 273.15 equals
        ' 373.16, leaving 10 ^ log10(1013.246).
        logEs = -7.90298 * (373.16 / (T + 273.15) - 1) + 5.02808 * Math.Log10(373.16 / (T + 273.15)) - 0.00000013816 * (Math.Pow(10, 11.344 * (1 - (T + 273.15) / 373.16)) - 1) + 0.0081328 * (Math.Pow(10, -3.49149 * (373.16 / (T + 273.15) - 1)) - 1) + Math.Log10(1013.246)
        Return Math.Pow(10, logEs)
    End Function

    ''' <summary>
    ''' Over ice, hPa, T in degrees C: 6.1071 at 0.01 C.
    ''' </summary>
    Public Shared Function Saturated_Vapor_Pressure_Over_Ice_WetBulbTemp_is_lower_than_273_15_kelvin(ByVal T As Double) As Double
        Dim logEs As Double
        ' Same form referenced to 273.16 K; at T = 0.01 C the ratio is 1 and the result is the
        ' 6.1071 anchor.
        logEs = -9.09718 * (273.16 / (T + 273.15) - 1) - 3.56654 * Math.Log10(273.16 / (T + 273.15)) + 0.876793 * (1 - (T + 273.15) / 273.16) + Math.Log10(6.1071)
        Return Math.Pow(10, logEs)
    End Function

    ''' <summary>
    ''' Actual vapour pressure in hPa from T (C) and RH (%): T 20 and RH 50 give about 11.7.
    ''' </summary>
    Public Shared Function VAPORPRESSURE(ByVal T As Double, ByVal RH As Double) As Double
        ' RH as a percentage scales saturation over water, which is used here even below 0 C.
        Return RH * Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(T) / 100
    End Function
#End Region

#Region "Initialized_P / Initialized_DB"
    ''' <summary>
    ''' Replaces each P_alias with the sensor's latest SensorValue, or "NAN" when the alias has no
    ''' row, then stHeight and stLattittude with the station's GPS height and latitude.
    ''' </summary>
    Public Shared Function Initialized_P(ByVal parameter As String) As String
        Try
            ' The alias is everything after P_ up to the next operator, bracket or comma, so
            ' "P_TA1 * 2" yields "TA1 ", trimmed to "TA1"; dots and inner spaces stay part of the
            ' alias.
            Dim m As Match = Regex.Match(parameter, "P_([^*+\-/(),^%]+)")
            While m.Success
                Dim aliasName As String = m.Groups(1).Value.Trim
                ' Looked up by alias and by the WMOCode read from the registry; only the first row
                ' is used.
                Dim tbl As DataTable = _query("usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocodeANDAliasName_withQuality", "@Aliasname", aliasName, "@wmocode", _reg("WMOCode"))
                ' "NAN" stays as text so that evaluate later stops with its missing-value error
                ' instead of computing with a guess.
                Dim changed As String = "NAN"
                If tbl IsNot Nothing AndAlso tbl.Rows.Count > 0 Then changed = tbl.Rows(0)("SensorValue").ToString
                ' Splices the value in place of the match and searches again from the start; the
                ' loop ends when no P_ remains.
                parameter = parameter.Substring(0, m.Index) & changed & parameter.Substring(m.Index + m.Length)
                m = Regex.Match(parameter, "P_([^*+\-/(),^%]+)")
            End While
            ' The station table is queried only when one of the two names appears, case ignored.
            If parameter.IndexOf("stHeight", StringComparison.OrdinalIgnoreCase) >= 0 OrElse parameter.IndexOf("stLattittude", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Dim tbl As DataTable = _query("usp_GetStationInfo_Load", "@WMOCode", _reg("WMOCode"))
                Dim h As String = "NAN", lat As String = "NAN"
                If tbl IsNot Nothing AndAlso tbl.Rows.Count > 0 Then
                    h = tbl.Rows(0)("GPSHeight").ToString
                    lat = tbl.Rows(0)("GPSLatitude").ToString
                End If
                ' Replaces from the first character, every occurrence (count -1), with a text
                ' compare, so case is ignored.
                parameter = Replace(parameter, "stHeight", h, 1, -1, CompareMethod.Text)
                parameter = Replace(parameter, "stLattittude", lat, 1, -1, CompareMethod.Text)
            End If
            Return parameter
        Catch ex As Exception
            ' A database or registry error returns the exception's message in place of the
            ' formula.
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Replaces DB_FUNC(alias,N Minutes) and DB_FUNC(alias,N Hour) with the first "val" of the
    ''' aggregate over the samples of that period, or "NAN" when there is none.
    ''' </summary>
    Public Shared Function Initialized_DB(ByVal parameter As String) As String
        Try
            ' Groups are function name, alias (no comma or brackets), count and unit: "DB_AVG(TA,
            ' 10 Minutes)" gives AVG, TA, 10, Minutes. "Hours" does not match, so such a call
            ' stays in the text.
            Dim pattern As String = "DB_(\w+)\s*\(([^,()]+),\s*(\d+)\s*(Minutes|Minute|Hour)\s*\)"
            Dim m As Match = Regex.Match(parameter, pattern, RegexOptions.IgnoreCase)
            While m.Success
                Dim func As String = m.Groups(1).Value
                Dim aliasName As String = m.Groups(2).Value.Trim
                Dim n As String = m.Groups(3).Value
                Dim tbl As DataTable
                ' "Minutes" and "Minute" both start with "min"; the only other unit the pattern
                ' accepts is "Hour".
                If m.Groups(4).Value.ToLower.StartsWith("min") Then
                    tbl = _query("usp_tblSamplings_Select_byFuncANDAliasNameANDMin", "@Aliasname", aliasName, "@wmocode", _reg("WMOCode"), "@Min", n, "@func", func)
                Else
                    tbl = _query("usp_tblSamplings_Select_byFuncANDAliasNameANDHour", "@Aliasname", aliasName, "@wmocode", _reg("WMOCode"), "@hour", n, "@func", func)
                End If
                Dim changed As String = "NAN"
                ' A DBNull val, as when the period has no samples, also leaves NAN.
                If tbl IsNot Nothing AndAlso tbl.Rows.Count > 0 AndAlso Not IsDBNull(tbl.Rows(0)("val")) Then changed = tbl.Rows(0)("val").ToString
                parameter = parameter.Substring(0, m.Index) & changed & parameter.Substring(m.Index + m.Length)
                m = Regex.Match(parameter, pattern, RegexOptions.IgnoreCase)
            End While
            Return parameter
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    Private Shared Function _reg(ByVal name As String) As String
        Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey(RegPath)
        ' A missing key or value yields an empty string, which callers pass on as the WMOCode or
        ' the connection string.
        If key Is Nothing Then Return ""
        Dim v As Object = key.GetValue(name)
        key.Close()
        If v Is Nothing Then Return ""
        Return v.ToString
    End Function

    Private Shared Function _query(ByVal proc As String, ByVal ParamArray nameValues() As String) As DataTable
        Dim tbl As New DataTable
        Using con As New SqlConnection(_reg("ICSDBConnectionString"))
            Using cmd As New SqlCommand(proc, con)
                cmd.CommandType = CommandType.StoredProcedure
                ' nameValues alternates parameter name and value; stepping by two up to Length - 2
                ' ignores a trailing unpaired item, and every value is passed as a string.
                For i As Integer = 0 To nameValues.Length - 2 Step 2
                    cmd.Parameters.AddWithValue(nameValues(i), nameValues(i + 1))
                Next
                Using da As New SqlDataAdapter(cmd)
                    ' Fill opens and closes the connection itself; the Using blocks dispose
                    ' everything even when Fill throws, and the exception reaches the caller's
                    ' Catch.
                    da.Fill(tbl)
                End Using
            End Using
        End Using
        Return tbl
    End Function
#End Region

#Region "evaluate"
    ''' <summary>
    ''' Computes a formula whose sensors are already replaced by numbers. On an error Er gets the
    ''' message and the result is 99999, the suite's missing value.
    ''' </summary>
    Public Function evaluate(ByVal formula As String, Optional ByRef Er As String = "") As Double
        ' Cleared first so a successful call leaves Er empty.
        Er = ""
        Try
            _text = formula.Replace(vbCr, " ").Replace(vbLf, " ")
            _pos = 0
            ' Recursive descent: _expression handles + and -, _term * / and %, _unary signs and ^,
            ' _primary numbers, brackets and calls; each level calls the one below, which gives
            ' the usual precedence.
            Dim result As Double = _expression()
            _skip()
            ' The whole text must be consumed: "2 3" parses 2, then fails on "3".
            If _pos < _text.Length Then Throw New FormatException("unexpected '" & _text.Substring(_pos) & "' at " & (_pos + 1))
            ' NaN or Infinity from a function, as sqrt(-1) or ln(0) give, is reported too, so a
            ' result without error is always finite.
            If Double.IsNaN(result) OrElse Double.IsInfinity(result) Then Throw New ArithmeticException("result is not a number")
            Return result
        Catch ex As Exception
            Er = ex.Message
            ' A formula that really evaluates to 99999 returns the same number; only an empty Er
            ' tells the two apart.
            Return 99999
        End Try
    End Function

    Private Sub _skip()
        While _pos < _text.Length AndAlso Char.IsWhiteSpace(_text(_pos))
            _pos += 1
        End While
    End Sub

    ''' <summary>
    ''' Whitespace is skipped before the test, so operators may be spaced freely; the position moves
    ''' only on a match.
    ''' </summary>
    Private Function _take(ByVal c As Char) As Boolean
        _skip()
        If _pos < _text.Length AndAlso _text(_pos) = c Then
            _pos += 1
            Return True
        End If
        Return False
    End Function

    Private Function _expression() As Double
        ' Left-associative loop: "10 - 2 - 3" gives (10 - 2) - 3 = 5.
        Dim v As Double = _term()
        Do
            If _take("+"c) Then
                v += _term()
            ElseIf _take("-"c) Then
                v -= _term()
            Else
                Return v
            End If
        Loop
    End Function

    Private Function _term() As Double
        Dim v As Double = _unary()
        Do
            If _take("*"c) Then
                v *= _unary()
            ElseIf _take("/"c) Then
                Dim d As Double = _unary()
                ' A zero divisor raises an error rather than giving Infinity; % uses VB Mod, which
                ' keeps the dividend's sign: -7 % 3 = -1.
                If d = 0 Then Throw New DivideByZeroException("division by zero")
                v /= d
            ElseIf _take("%"c) Then
                Dim d As Double = _unary()
                If d = 0 Then Throw New DivideByZeroException("division by zero")
                v = v Mod d
            Else
                Return v
            End If
        Loop
    End Function

    Private Function _unary() As Double
        ' A sign binds looser than ^ because the power is read inside: "-2^2" = -(2^2) = -4; the
        ' exponent goes through _unary too, so 2^3^2 = 2^9 = 512 and 2^-1 = 0.5.
        If _take("-"c) Then Return -_unary()
        If _take("+"c) Then Return _unary()
        Dim v As Double = _primary()
        If _take("^"c) Then v = Math.Pow(v, _unary())
        Return v
    End Function

    Private Function _primary() As Double
        _skip()
        ' An empty formula or a trailing operator, as in "3 +", ends here.
        If _pos >= _text.Length Then Throw New FormatException("formula ends too early")
        If _take("("c) Then
            Dim v As Double = _expression()
            If Not _take(")"c) Then Throw New FormatException("')' expected at " & (_pos + 1))
            Return v
        End If
        Dim start As Integer = _pos
        ' Digits and dots, then an exponent only when "e" is followed by a digit or sign, so
        ' "1.5e-3" is read whole; "1.2.3" reaches Double.Parse and throws.
        If Char.IsDigit(_text(_pos)) OrElse _text(_pos) = "."c Then
            While _pos < _text.Length AndAlso (Char.IsDigit(_text(_pos)) OrElse _text(_pos) = "."c)
                _pos += 1
            End While
            If _pos < _text.Length AndAlso (_text(_pos) = "E"c OrElse _text(_pos) = "e"c) AndAlso _pos + 1 < _text.Length AndAlso (Char.IsDigit(_text(_pos + 1)) OrElse _text(_pos + 1) = "-"c OrElse _text(_pos + 1) = "+"c) Then
                ' Skips the "e" and the sign or first digit, then reads the remaining digits.
                _pos += 2
                While _pos < _text.Length AndAlso Char.IsDigit(_text(_pos))
                    _pos += 1
                End While
            End If
            Return Double.Parse(_text.Substring(start, _pos - start), Globalization.CultureInfo.InvariantCulture)
        End If
        While _pos < _text.Length AndAlso (Char.IsLetterOrDigit(_text(_pos)) OrElse _text(_pos) = "_"c)
            _pos += 1
        End While
        ' Lower-cased, so function names and pi match in any case.
        Dim name As String = _text.Substring(start, _pos - start).ToLower
        If name = "" Then Throw New FormatException("unexpected '" & _text(_pos) & "' at " & (_pos + 1))
        ' NAN left by Initialized_P or Initialized_DB stops evaluation with its own message.
        If name = "nan" Then Throw New ArithmeticException("a value of the formula is missing (NAN)")
        If name = "pi" Then Return Math.PI
        ' pi is the only bare name; every other name must be a call.
        If Not _take("("c) Then Throw New FormatException("'(' expected after " & name)
        Dim args As New List(Of Double)
        ' "f()" gives an empty list, which _function rejects by its count check.
        If Not _take(")"c) Then
            Do
                args.Add(_expression())
            Loop While _take(","c)
            If Not _take(")"c) Then Throw New FormatException("')' expected at " & (_pos + 1))
        End If
        Return _function(name, args)
    End Function

    Private Function _function(ByVal name As String, ByVal a As List(Of Double)) As Double
        ' Required arguments: 1 by default, 3 for wetbulbtemp, 2 for dewpoint, and 1 or 2 for
        ' round.
        Dim count As Integer = 1
        If name = "wetbulbtemp" Then count = 3
        If name = "dewpoint" Then count = 2
        If name = "round" AndAlso a.Count = 2 Then count = 2
        If a.Count <> count Then Throw New FormatException(name & " takes " & count & " argument(s)")
        Select Case name
            Case "sqrt" : Return Math.Sqrt(a(0))
            ' Trigonometric functions take radians.
            Case "sin" : Return Math.Sin(a(0))
            Case "cos" : Return Math.Cos(a(0))
            Case "tan" : Return Math.Tan(a(0))
            Case "cot" : Return 1 / Math.Tan(a(0))
            Case "ln" : Return Math.Log(a(0))
            Case "log" : Return Math.Log10(a(0))
            Case "exp" : Return Math.Exp(a(0))
            Case "abs" : Return Math.Abs(a(0))
            ' int floors and getint truncates: -2.5 gives -3 and -2; fracttostring gives -0.5, a
            ' number despite its name.
            Case "int" : Return Math.Floor(a(0))
            Case "getint" : Return Math.Truncate(a(0))
            Case "fracttostring" : Return a(0) - Math.Truncate(a(0))
            ' Midpoints round away from zero, so round(-2.5) = -3; CInt rounds the digit count,
            ' and a negative count makes Math.Round throw, which reaches Er.
            Case "round" : Return Math.Round(a(0), If(a.Count = 2, CInt(a(1)), 0), MidpointRounding.AwayFromZero)
            ' neg keeps only the negative part: neg(5) = 0, neg(-3) = -3; pos does the reverse.
            Case "neg" : Return Math.Min(a(0), 0)
            Case "pos" : Return Math.Max(a(0), 0)
            Case "lessthanzero" : Return If(a(0) < 0, 1, 0)
            Case "morethanzero" : Return If(a(0) > 0, 1, 0)
            Case "equalzero" : Return If(a(0) = 0, 1, 0)
            Case "dewpoint" : Return _dewpoint(a(0), a(1))
            Case "wetbulbtemp" : Return _wetbulbtemp(a(0), a(1), a(2))
        End Select
        ' Reached only for names the Select doesn't list.
        Throw New FormatException("unknown function " & name)
    End Function

    ''' <summary>
    ''' Dew point (C) from the air temperature and the actual vapour pressure E (hPa): the
    ''' temperature at which saturation over water equals E.
    ''' </summary>
    Private Shared Function _dewpoint(ByVal T As Double, ByVal E As Double) As Double
        ' No dew point exists for E at or below zero.
        If E <= 0 Then Throw New ArithmeticException("dewpoint: vapour pressure must be above 0")
        ' Bisection between -100 and one degree above T: saturation pressure rises with
        ' temperature, so es(mid) above E means the dew point is below mid. After 60 halvings the
        ' interval is negligible; T 20 and E 11.7 give about 9.3. An E above es(T + 1) converges
        ' to the upper end.
        Dim lo As Double = -100, hi As Double = Math.Max(T, -100) + 1
        For i As Integer = 1 To 60
            Dim mid As Double = (lo + hi) / 2
            If Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(mid) > E Then hi = mid Else lo = mid
        Next
        Return (lo + hi) / 2
    End Function

    ''' <summary>
    ''' Wet-bulb temperature (C) from T (C), P (hPa) and RH (%): the Tw at which the psychrometer
    ''' equation es(Tw) - A*P*(T-Tw) gives the actual vapour pressure (A 0.000799 over water,
    ''' 0.00072 over ice).
    ''' </summary>
    Private Shared Function _wetbulbtemp(ByVal T As Double, ByVal P As Double, ByVal RH As Double) As Double
        Dim e As Double = VAPORPRESSURE(T, RH)
        ' Bisection between -100 and T; at tw = T the correction term vanishes and rs equals
        ' es(T).
        Dim lo As Double = -100, hi As Double = T
        For i As Integer = 1 To 60
            Dim tw As Double = (lo + hi) / 2
            Dim rs As Double
            ' Above 0 C the water formula and coefficient apply, at or below 0 C the ice ones.
            If tw > 0 Then
                rs = Saturated_Vapor_Pressure_Over_Water_WetBulbTemp_is_greater_than_273_15_kelvin(tw) - 0.000799 * P * (T - tw)
            Else
                rs = Saturated_Vapor_Pressure_Over_Ice_WetBulbTemp_is_lower_than_273_15_kelvin(tw) - 0.00072 * P * (T - tw)
            End If
            ' rs grows with tw, so rs above e means tw is too warm; T 20, P 1013 and RH 50 give
            ' about 14.3.
            If rs > e Then hi = tw Else lo = tw
        Next
        Return (lo + hi) / 2
    End Function
#End Region
End Class
