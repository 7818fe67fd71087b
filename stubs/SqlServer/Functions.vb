' Part of the SQL Server stand-in: the T-SQL functions SQLite lacks, T-SQL type conversion, and the
' typing of result columns. Dates are kept as text "yyyy-MM-dd HH:mm:ss.fff", so they sort and compare.
Public Module Functions
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    Public Sub Register(ByVal db As SqliteConnection)
        db.CreateFunction("getdate_", Function() Now.ToString(Engine.DateFormat, Inv))
        db.CreateFunction("getutcdate_", Function() DateTime.UtcNow.ToString(Engine.DateFormat, Inv))
        ' SQL Server's CHARINDEX follows the collation of its arguments, but this stub always
        ' ignores case by using an ordinal case-insensitive search.
        db.CreateFunction("len_", Function(s As Object) If(s Is Nothing OrElse TypeOf s Is DBNull, Nothing, CObj(CLng(Text(s).TrimEnd(" "c).Length))))
        db.CreateFunction("charindex_", Function(a As Object()) As Object
                                            If IsNull(a(0)) OrElse IsNull(a(1)) Then Return Nothing
                                            Dim start As Integer = If(a.Length > 2 AndAlso Not IsNull(a(2)), Math.Max(CInt(a(2)) - 1, 0), 0)
                                            Dim s As String = Text(a(1))
                                            If start > s.Length Then Return 0L
                                            Return CLng(s.IndexOf(Text(a(0)), start, StringComparison.OrdinalIgnoreCase) + 1)
                                        End Function)
        db.CreateFunction("left_", Function(s As Object, n As Long) If(IsNull(s), Nothing, CObj(Left(Text(s), CInt(n)))))
        db.CreateFunction("right_", Function(s As Object, n As Long) If(IsNull(s), Nothing, CObj(Right(Text(s), CInt(n)))))
        db.CreateFunction("year_", Function(d As Object) If(IsNull(d), Nothing, CObj(CLng(ToDate(d).Year))))
        db.CreateFunction("month_", Function(d As Object) If(IsNull(d), Nothing, CObj(CLng(ToDate(d).Month))))
        db.CreateFunction("day_", Function(d As Object) If(IsNull(d), Nothing, CObj(CLng(ToDate(d).Day))))
        db.CreateFunction("concat_", Function(a As Object()) String.Concat(a.Select(Function(x) If(IsNull(x), "", Text(x)))))
        ' SQL Server's FLOOR and CEILING return the type of their argument, but these stub
        ' functions always return a Double, even for integer input.
        db.CreateFunction("floor_", Function(x As Object) If(IsNull(x), Nothing, CObj(Math.Floor(CDbl(x)))))
        db.CreateFunction("ceiling_", Function(x As Object) If(IsNull(x), Nothing, CObj(Math.Ceiling(CDbl(x)))))
        db.CreateFunction("power_", Function(x As Object, y As Object) If(IsNull(x) OrElse IsNull(y), Nothing, CObj(Math.Pow(CDbl(x), CDbl(y)))))
        db.CreateFunction("sqrt_", Function(x As Object) If(IsNull(x), Nothing, CObj(Math.Sqrt(CDbl(x)))))
        ' SQL Server's ISNUMERIC also returns 1 for currency symbols such as a lone "$" and for
        ' some other signs, but this stub counts only text that Double.TryParse accepts in the
        ' invariant culture.
        db.CreateFunction("isnumeric_", Function(x As Object) If(Not IsNull(x) AndAlso Double.TryParse(Text(x), NumberStyles.Float, Inv, Nothing), 1L, 0L))
        db.CreateFunction("newid_", Function() Guid.NewGuid().ToString().ToUpperInvariant())
        ' SQL Server's SPACE and REPLICATE return NULL for a negative count, but in this stub a
        ' negative count makes the .NET call throw instead.
        db.CreateFunction("space_", Function(n As Long) New String(" "c, CInt(n)))
        db.CreateFunction("replicate_", Function(s As String, n As Long) String.Concat(Enumerable.Repeat(s, CInt(n))))
        ' SQL Server's STR also accepts length and decimals arguments and returns asterisks when
        ' the number is longer than the length. This stub takes one argument only and pads to 10
        ' without ever truncating.
        db.CreateFunction("str_", Function(x As Double) x.ToString("0", Inv).PadLeft(10))
        db.CreateFunction("dateadd_", Function(part As String, n As Object, d As Object) If(IsNull(n) OrElse IsNull(d), Nothing, CObj(DateAdd(part, CDbl(n), ToDate(d)).ToString(Engine.DateFormat, Inv))))
        db.CreateFunction("datediff_", Function(part As String, a As Object, b As Object) If(IsNull(a) OrElse IsNull(b), Nothing, CObj(DateDiff(part, ToDate(a), ToDate(b)))))
        ' SQL Server's weekday numbering follows SET DATEFIRST, but this stub's DatePart always
        ' counts Sunday as 1.
        db.CreateFunction("datepart_", Function(part As String, d As Object) If(IsNull(d), Nothing, CObj(DatePart(part, ToDate(d)))))
        ' SQL Server's DATENAME follows the session language, but this stub always gives
        ' invariant-culture English month and weekday names.
        db.CreateFunction("datename_", Function(part As String, d As Object) As Object
                                           If IsNull(d) Then Return Nothing
                                           Select Case Part(part)
                                               Case "month" : Return ToDate(d).ToString("MMMM", Inv)
                                               Case "weekday" : Return ToDate(d).ToString("dddd", Inv)
                                               Case Else : Return CStr(DatePart(part, ToDate(d)))
                                           End Select
                                       End Function)
        db.CreateFunction("convert_", Function(a As Object()) ConvertTo(a(1), CStr(a(0)), If(a.Length > 2 AndAlso Not IsNull(a(2)), CObj(CInt(a(2))), Nothing)))
        db.CreateFunction("cast_", Function(v As Object, t As String) ConvertTo(v, t, Nothing))
        ' SQL Server's QUOTENAME also accepts a second argument for the quote character and
        ' returns NULL for input longer than 128 characters, but this stub takes one argument and
        ' applies no length limit.
        db.CreateFunction("quotename_", Function(s As Object) If(IsNull(s), Nothing, CObj("[" & Text(s).Replace("]", "]]") & "]")))
        db.CreateCollation("DATETIME", AddressOf CompareDates)
    End Sub

    Private Function IsNull(ByVal v As Object) As Boolean
        Return v Is Nothing OrElse TypeOf v Is DBNull
    End Function

    Private Function Text(ByVal v As Object) As String
        If TypeOf v Is Double Then Return DirectCast(v, Double).ToString("R", Inv)
        If TypeOf v Is Byte() Then Return Encoding.UTF8.GetString(DirectCast(v, Byte()))
        Return Convert.ToString(v, Inv)
    End Function

    ''' <summary>A value as SQLite stores it.</summary>
    Public Function ToDb(ByVal v As Object) As Object
        If IsNull(v) Then Return DBNull.Value
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        If TypeOf v Is DateTime Then Return CDate(v).ToString(Engine.DateFormat, Inv)
        If TypeOf v Is Decimal OrElse TypeOf v Is Single Then Return CDbl(v)
        If TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then Return CLng(v)
        Return v
    End Function

    Public Function ParseDate(ByVal s As String, ByRef d As DateTime) As Boolean
        s = s.Trim()
        Dim ok As Boolean = DateTime.TryParseExact(s, {Engine.DateFormat, "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd", "yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyy-MM-ddTHH:mm:ss.FFFFFFF"}, Inv, DateTimeStyles.None, d) _
            OrElse DateTime.TryParse(s, Inv, DateTimeStyles.AllowWhiteSpaces Or DateTimeStyles.NoCurrentDateDefault, d)
        If ok AndAlso d.Year = 1 Then d = New DateTime(1900, 1, 1).Add(d.TimeOfDay) ' a time alone is on 1900-01-01
        Return ok
    End Function

    ''' <summary>The collation of datetime columns: compares the dates the texts hold, whatever their form.</summary>
    Public Function CompareDates(ByVal a As String, ByVal b As String) As Integer
        Dim x, y As DateTime
        If DateText.IsMatch(a) AndAlso DateText.IsMatch(b) Then Return String.CompareOrdinal(a, b)
        If ParseDate(a, x) AndAlso ParseDate(b, y) Then Return x.CompareTo(y)
        Return String.CompareOrdinal(a, b)
    End Function

    Public Function ToDate(ByVal v As Object) As DateTime
        If TypeOf v Is DateTime Then Return CDate(v)
        If TypeOf v Is Long OrElse TypeOf v Is Double Then Return New DateTime(1900, 1, 1).AddDays(CDbl(v))
        Dim d As DateTime
        If ParseDate(Text(v), d) Then Return d
        Throw New InvalidCastException("Conversion failed when converting date and/or time from character string.")
    End Function

    Private Function Part(ByVal p As String) As String
        Select Case p.ToLowerInvariant()
            Case "yy", "yyyy", "year" : Return "year"
            Case "qq", "q", "quarter" : Return "quarter"
            Case "mm", "m", "month" : Return "month"
            Case "dy", "y", "dayofyear" : Return "dayofyear"
            Case "dd", "d", "day" : Return "day"
            Case "wk", "ww", "week" : Return "week"
            Case "dw", "w", "weekday" : Return "weekday"
            Case "hh", "hour" : Return "hour"
            Case "mi", "n", "minute" : Return "minute"
            Case "ss", "s", "second" : Return "second"
            Case "ms", "millisecond" : Return "millisecond"
            Case Else : Return p.ToLowerInvariant()
        End Select
    End Function

    Private Function DateAdd(ByVal p As String, ByVal n As Double, ByVal d As DateTime) As DateTime
        Dim k As Integer = CInt(Math.Truncate(n))
        Select Case Part(p)
            Case "year" : Return d.AddYears(k)
            Case "quarter" : Return d.AddMonths(3 * k)
            Case "month" : Return d.AddMonths(k)
            Case "week" : Return d.AddDays(7 * k)
            Case "hour" : Return d.AddHours(k)
            Case "minute" : Return d.AddMinutes(k)
            Case "second" : Return d.AddSeconds(k)
            Case "millisecond" : Return d.AddMilliseconds(k)
            Case Else : Return d.AddDays(k)
        End Select
    End Function

    ''' <summary>Counts the part boundaries crossed from a to b, as SQL Server does.</summary>
    Private Function DateDiff(ByVal p As String, ByVal a As DateTime, ByVal b As DateTime) As Long
        Select Case Part(p)
            Case "year" : Return b.Year - a.Year
            Case "quarter" : Return (b.Year * 4 + (b.Month - 1) \ 3) - (a.Year * 4 + (a.Month - 1) \ 3)
            Case "month" : Return (b.Year * 12 + b.Month) - (a.Year * 12 + a.Month)
            Case "week" : Return (b.Date.AddDays(-CInt(b.DayOfWeek)) - a.Date.AddDays(-CInt(a.DayOfWeek))).Days \ 7
            Case "hour" : Return b.Ticks \ TimeSpan.TicksPerHour - a.Ticks \ TimeSpan.TicksPerHour
            Case "minute" : Return b.Ticks \ TimeSpan.TicksPerMinute - a.Ticks \ TimeSpan.TicksPerMinute
            Case "second" : Return b.Ticks \ TimeSpan.TicksPerSecond - a.Ticks \ TimeSpan.TicksPerSecond
            Case "millisecond" : Return b.Ticks \ TimeSpan.TicksPerMillisecond - a.Ticks \ TimeSpan.TicksPerMillisecond
            Case Else : Return (b.Date - a.Date).Days
        End Select
    End Function

    Private Function DatePart(ByVal p As String, ByVal d As DateTime) As Long
        Select Case Part(p)
            Case "year" : Return d.Year
            Case "quarter" : Return (d.Month - 1) \ 3 + 1
            Case "month" : Return d.Month
            Case "dayofyear" : Return d.DayOfYear
            Case "week" : Return (d.DayOfYear + CInt(New DateTime(d.Year, 1, 1).DayOfWeek) - 1) \ 7 + 1
            Case "weekday" : Return CInt(d.DayOfWeek) + 1
            Case "hour" : Return d.Hour
            Case "minute" : Return d.Minute
            Case "second" : Return d.Second
            Case "millisecond" : Return d.Millisecond
            Case Else : Return d.Day
        End Select
    End Function

    ''' <summary>CONVERT/CAST, and the conversion of a value to a declared parameter or variable type.</summary>
    Public Function ConvertTo(ByVal v As Object, ByVal type As String, ByVal style As Object) As Object
        If IsNull(v) OrElse String.IsNullOrEmpty(type) Then Return If(IsNull(v), Nothing, v)
        If TypeOf v Is Boolean Then v = If(CBool(v), 1L, 0L)
        If TypeOf v Is DateTime Then v = CDate(v).ToString(Engine.DateFormat, Inv)
        If TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then v = CLng(v)
        ' SQL Server keeps decimal, numeric and money values exact, but this stub holds them as
        ' Double, so large or precise values can lose digits.
        If TypeOf v Is Decimal OrElse TypeOf v Is Single Then v = CDbl(v)
        Dim m As RegularExpressions.Match = RegularExpressions.Regex.Match(type.ToLowerInvariant(), "^(\w+)(?:\((\d+)(?:,(\d+))?\))?")
        Dim baseType As String = m.Groups(1).Value
        Dim size As Integer = If(m.Groups(2).Success, CInt(m.Groups(2).Value), 0)
        Dim scale As Integer = If(m.Groups(3).Success, CInt(m.Groups(3).Value), 0)
        Try
            Select Case baseType
                Case "int", "bigint", "smallint", "tinyint"
                    If TypeOf v Is Double Then Return CLng(Math.Truncate(CDbl(v)))
                    If TypeOf v Is String Then
                        Dim s As String = CStr(v).Trim()
                        If s = "" Then Return 0L
                        Return Long.Parse(s, NumberStyles.AllowLeadingSign, Inv)
                    End If
                    Return CLng(v)
                Case "bit"
                    If TypeOf v Is String Then
                        Dim s As String = CStr(v).Trim().ToLowerInvariant()
                        If s = "true" Then Return 1L
                        If s = "false" Then Return 0L
                        Return If(Double.Parse(s, Inv) <> 0, 1L, 0L)
                    End If
                    Return If(CDbl(v) <> 0, 1L, 0L)
                Case "float", "real", "decimal", "numeric", "money", "smallmoney"
                    Dim x As Double = If(TypeOf v Is String, Double.Parse(CStr(v).Trim(), NumberStyles.Float, Inv), CDbl(v))
                    If (baseType = "decimal" OrElse baseType = "numeric") Then x = Math.Round(x, scale, MidpointRounding.AwayFromZero)
                    Return x
                Case "datetime", "smalldatetime", "datetime2", "date", "datetimeoffset"
                    Dim d As DateTime
                    ' This stub understands only the styles listed in StyleFormat. Any other
                    ' style, including ones SQL Server accepts, is ignored, and the text is parsed
                    ' by ParseDate instead.
                    If TypeOf v Is String AndAlso style IsNot Nothing Then
                        Dim fmt As String = StyleFormat(CInt(style))
                        If fmt Is Nothing OrElse Not DateTime.TryParseExact(CStr(v).Trim(), fmt, Inv, DateTimeStyles.AllowWhiteSpaces Or DateTimeStyles.NoCurrentDateDefault, d) Then d = ToDate(v)
                    Else
                        d = ToDate(v)
                    End If
                    If d.Year = 1 Then d = New DateTime(1900, 1, 1).Add(d.TimeOfDay)
                    If baseType = "date" Then d = d.Date
                    Return d.ToString(Engine.DateFormat, Inv)
                Case "char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname", "uniqueidentifier", "xml"
                    Dim s As String
                    Dim d As DateTime
                    If style IsNot Nothing AndAlso TypeOf v Is String AndAlso StyleFormat(CInt(style)) IsNot Nothing AndAlso ParseDate(CStr(v), d) Then
                        s = d.ToString(StyleFormat(CInt(style)), Inv)
                    Else
                        s = Text(v)
                    End If
                    ' SQL Server also gives char and varchar a length of 30 when CAST or CONVERT
                    ' names none. It uses a length of 1 in declarations, but this stub applies 30
                    ' in every case.
                    If size = 0 AndAlso Not type.Contains("(") AndAlso (baseType.EndsWith("char")) Then size = 30
                    If size > 0 AndAlso s.Length > size Then s = s.Substring(0, size)
                    Return s
                Case "binary", "varbinary", "image"
                    If TypeOf v Is Byte() Then Return v
                    Return Encoding.UTF8.GetBytes(Text(v))
                Case Else
                    ' SQL Server rejects a type name it doesn't know, but this stub returns the
                    ' value unchanged.
                    Return v
            End Select
        Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            Throw New InvalidCastException("Conversion failed when converting the value '" & Text(v) & "' to data type " & baseType & ".")
        End Try
    End Function

    Private Function StyleFormat(ByVal style As Integer) As String
        Select Case style
            Case 101 : Return "MM/dd/yyyy"
            Case 102 : Return "yyyy.MM.dd"
            Case 103 : Return "dd/MM/yyyy"
            Case 104 : Return "dd.MM.yyyy"
            Case 105 : Return "dd-MM-yyyy"
            Case 108, 8 : Return "HH:mm:ss"
            Case 111 : Return "yyyy/MM/dd"
            Case 112 : Return "yyyyMMdd"
            Case 114 : Return "HH:mm:ss:fff"
            Case 120, 20 : Return "yyyy-MM-dd HH:mm:ss"
            Case 121, 21 : Return Engine.DateFormat
            Case 23 : Return "yyyy-MM-dd"
            Case 126 : Return "yyyy-MM-ddTHH:mm:ss.fff"
            Case Else : Return Nothing
        End Select
    End Function

    Private ReadOnly DateText As New RegularExpressions.Regex("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$")

    ''' <summary>Gives each column a TDS type (from its declared SQL type, else from its values) and
    ''' turns the values into that type; a column whose values don't fit is sent as text.</summary>
    Public Sub TypeResult(ByVal rs As ResultSet)
        For i As Integer = 0 To rs.Names.Length - 1
            Dim decl As String = rs.Kinds(i)
            Dim kind As String
            Dim known As Boolean = Not ({"INTEGER", "REAL", "TEXT", "BLOB", ""}.Contains(decl))
            If known Then
                Dim d As String = decl.ToLowerInvariant()
                If d.StartsWith("bigint") Then
                    kind = "int8"
                ElseIf d.StartsWith("smallint") Then
                    kind = "int2"
                ElseIf d.StartsWith("tinyint") Then
                    kind = "int1"
                ElseIf d.StartsWith("int") Then
                    kind = "int4"
                ElseIf d.StartsWith("bit") Then
                    kind = "bit"
                ElseIf RegularExpressions.Regex.IsMatch(d, "^(float|real|double|decimal|numeric|money|smallmoney)") Then
                    ' SQL Server sends decimal, numeric and money columns with their exact types,
                    ' but this stub sends all of them as float.
                    kind = "float"
                ElseIf RegularExpressions.Regex.IsMatch(d, "^(date|datetime|smalldatetime|datetime2)$") Then
                    kind = "datetime"
                ElseIf RegularExpressions.Regex.IsMatch(d, "^(binary|varbinary|image|timestamp|rowversion)") Then
                    kind = "varbinary"
                Else
                    kind = "nvarchar"
                End If
            Else
                Dim vals As List(Of Object) = rs.Rows.Select(Function(r) r(i)).Where(Function(x) x IsNot Nothing).ToList()
                If vals.Count = 0 Then
                    kind = If(decl = "INTEGER", "int4", "nvarchar")
                ElseIf vals.All(Function(x) TypeOf x Is Long) Then
                    kind = If(vals.All(Function(x) CLng(x) >= Integer.MinValue AndAlso CLng(x) <= Integer.MaxValue), "int4", "int8")
                ElseIf vals.All(Function(x) TypeOf x Is Long OrElse TypeOf x Is Double) Then
                    kind = "float"
                ElseIf vals.All(Function(x) TypeOf x Is String AndAlso DateText.IsMatch(CStr(x))) Then
                    kind = "datetime"
                ElseIf vals.All(Function(x) TypeOf x Is Byte()) Then
                    kind = "varbinary"
                Else
                    kind = "nvarchar"
                End If
            End If
            If Not known AndAlso Not RegularExpressions.Regex.IsMatch(rs.Names(i), "^[A-Za-z_][\w .]*$") Then rs.Names(i) = ""
            Dim ok As Boolean = True
            Dim conv As New List(Of Object)
            For Each r As Object() In rs.Rows
                Dim v As Object = r(i)
                If v Is Nothing Then conv.Add(Nothing) : Continue For
                Try
                    Select Case kind
                        Case "int1", "int2", "int4", "int8"
                            If TypeOf v Is Double AndAlso CDbl(v) <> Math.Truncate(CDbl(v)) Then Throw New InvalidCastException()
                            Dim x As Long = If(TypeOf v Is String, Long.Parse(CStr(v), Inv), CLng(v))
                            If kind = "int4" AndAlso (x > Integer.MaxValue OrElse x < Integer.MinValue) Then kind = "int8"
                            conv.Add(x)
                        Case "bit" : conv.Add(CLng(ConvertTo(v, "bit", Nothing)) <> 0)
                        Case "float" : conv.Add(If(TypeOf v Is String, Double.Parse(CStr(v), Inv), CDbl(v)))
                        Case "datetime"
                            If TypeOf v Is Long OrElse TypeOf v Is Double Then Throw New InvalidCastException()
                            conv.Add(ToDate(v))
                        Case "varbinary"
                            If Not TypeOf v Is Byte() Then Throw New InvalidCastException()
                            conv.Add(v)
                        Case Else : conv.Add(Text(v))
                    End Select
                Catch ex As Exception
                    ok = False
                    Exit For
                End Try
            Next
            If Not ok Then
                kind = "nvarchar"
                conv = rs.Rows.Select(Function(r) If(r(i) Is Nothing, Nothing, CObj(Text(r(i))))).ToList()
            End If
            For k As Integer = 0 To rs.Rows.Count - 1
                rs.Rows(k)(i) = conv(k)
            Next
            rs.Kinds(i) = kind
        Next
    End Sub
End Module
