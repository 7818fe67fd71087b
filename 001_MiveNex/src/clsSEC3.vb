' Builds a text section of space-separated numeric groups from day counts that callers store as
' strings. Callers set the properties, turn on the insert flag, then call Generate, which joins
' the output of ten group builders in a fixed order. Each builder turns two or three related
' counts into one group: a space, a fixed digit from 0 to 9, then each count padded to at least
' two digits, with "//" standing for an empty or unparsable count. A group is dropped when all its
' counts are empty or all are exactly "0". VB's = treats a Nothing string as equal to "", so
' fields that were never assigned behave like empty ones.
Option Compare Text

''' <summary>
''' One instance holds one set of counts, and Generate reads the current field values on every call,
''' so changes made after a call show up in the next one.
''' </summary>
Public Class clsSEC3

    ''' <summary>
    ''' This public field also backs Section3_Insert, so setting either one changes the same flag;
    ''' Generate emits nothing unless the flag is True.
    ''' </summary>
    Public m_Section3_Insert As Boolean

    ''' <summary>
    ''' Counts are kept as raw text with no check when they are assigned; they are parsed with CInt
    ''' only inside the group builders. The temperature counts feed groups 0, 1 and 2.
    ''' </summary>
    Dim m_Number_Of_Days_Temp_Greater_25 As String
    Dim m_Number_Of_Days_Temp_Greater_30 As String
    Dim m_Number_Of_Days_Temp_Greater_35 As String
    Dim m_Number_Of_Days_Temp_Greater_40 As String
    Dim m_Number_Of_Days_Min_Temp_Less_0 As String
    Dim m_Number_Of_Days_Max_Temp_Less_0 As String

    ''' <summary>
    ''' The rain counts feed groups 3, 4 and 5 in pairs: 1mm with 5mm, 10mm with 50mm, and 100mm
    ''' with 150mm.
    ''' </summary>
    Dim m_Number_Of_Days_Rain_More_1mm As String
    Dim m_Number_Of_Days_Rain_More_5mm As String
    Dim m_Number_Of_Days_Rain_More_10mm As String
    Dim m_Number_Of_Days_Rain_More_50mm As String
    Dim m_Number_Of_Days_Rain_More_100mm As String
    Dim m_Number_Of_Days_Rain_More_150mm As String

    ''' <summary>
    ''' The snow pairs feed groups 6 and 7; the three wind counts share group 8, and the three
    ''' Horiz_Saw counts share group 9, in the order declared here.
    ''' </summary>
    Dim m_Number_Of_Days_Snow_Height_More_0cm As String
    Dim m_Number_Of_Days_Snow_Height_More_1cm As String
    Dim m_Number_Of_Days_Snow_Height_More_10cm As String
    Dim m_Number_Of_Days_Snow_Height_More_50cm As String
    Dim m_Number_Of_Days_Wind_Speed_Greater_10mpers As String
    Dim m_Number_Of_Days_Wind_Speed_Greater_20mpers As String
    Dim m_Number_Of_Days_Wind_Speed_Greater_30mpers As String
    Dim m_Number_Of_Days_Horiz_Saw_less_50m As String
    Dim m_Number_Of_Days_Horiz_Saw_less_100m As String
    Dim m_Number_Of_Days_Horiz_Saw_less_1000m As String


    ''' <summary>
    ''' Each property below stores or returns its string unchanged, so "", "0", "00" and text such
    ''' as "abc" all reach the builders as they are and are told apart only there.
    ''' </summary>
    Public Property Number_Of_Days_Horiz_Saw_less_1000m() As String
        Get
            Return m_Number_Of_Days_Horiz_Saw_less_1000m
        End Get
        Set(ByVal value As String)
            m_Number_Of_Days_Horiz_Saw_less_1000m = value
        End Set
    End Property
    Public Property Number_Of_Days_Horiz_Saw_less_100m() As String
        Get
            Return m_Number_Of_Days_Horiz_Saw_less_100m
        End Get
        Set(ByVal value As String)
            m_Number_Of_Days_Horiz_Saw_less_100m = value
        End Set
    End Property
    Public Property Number_Of_Days_Horiz_Saw_less_50m() As String
        Get
            Return m_Number_Of_Days_Horiz_Saw_less_50m
        End Get
        Set(ByVal value As String)
            m_Number_Of_Days_Horiz_Saw_less_50m = value
        End Set
    End Property
    Public Property Number_Of_Days_Wind_Speed_Greater_30mpers() As String
        Get
            Return m_Number_Of_Days_Wind_Speed_Greater_30mpers
        End Get
        Set(ByVal value As String)
            m_Number_Of_Days_Wind_Speed_Greater_30mpers = value
        End Set
    End Property
    Public Property Number_Of_Days_Wind_Speed_Greater_20mpers() As String
        Get
            Return m_Number_Of_Days_Wind_Speed_Greater_20mpers
        End Get
        Set(ByVal value As String)
            m_Number_Of_Days_Wind_Speed_Greater_20mpers = value
        End Set
    End Property
    Public Property Number_Of_Days_Wind_Speed_Greater_10mpers() As String
        Get
            Return m_Number_Of_Days_Wind_Speed_Greater_10mpers
        End Get
        Set(ByVal value As String)
            m_Number_Of_Days_Wind_Speed_Greater_10mpers = value
        End Set
    End Property
    Public Property Number_Of_Days_Snow_Height_More_50cm() As String
        Get
            Return m_Number_Of_Days_Snow_Height_More_50cm
        End Get
        Set(ByVal value As String)
            m_Number_Of_Days_Snow_Height_More_50cm = value
        End Set
    End Property
    Public Property Number_Of_Days_Snow_Height_More_10cm() As String
        Get
            Return m_Number_Of_Days_Snow_Height_More_10cm
        End Get
        Set(ByVal value As String)
            m_Number_Of_Days_Snow_Height_More_10cm = value
        End Set
    End Property
    Public Property Number_Of_Days_Snow_Height_More_1cm() As String
        Get
            Return m_Number_Of_Days_Snow_Height_More_1cm
        End Get
        Set(ByVal value As String)
            m_Number_Of_Days_Snow_Height_More_1cm = value
        End Set
    End Property
    Public Property Number_Of_Days_Snow_Height_More_0cm() As String
        Get
            Return m_Number_Of_Days_Snow_Height_More_0cm
        End Get
        Set(ByVal value As String)
            m_Number_Of_Days_Snow_Height_More_0cm = value
        End Set
    End Property
    Public Property Number_Of_Days_Rain_More_50mm() As String
        Get
            Return m_Number_Of_Days_Rain_More_50mm
        End Get
        Set(ByVal value As String)
            m_Number_Of_Days_Rain_More_50mm = value
        End Set
    End Property
    Public Property Number_Of_Days_Rain_More_10mm() As String
        Get
            Return m_Number_Of_Days_Rain_More_10mm
        End Get
        Set(ByVal value As String)
            m_Number_Of_Days_Rain_More_10mm = value
        End Set
    End Property
    Public Property Number_Of_Days_Rain_More_100mm() As String
        Get
            Return m_Number_Of_Days_Rain_More_100mm
        End Get
        Set(ByVal value As String)
            m_Number_Of_Days_Rain_More_100mm = value
        End Set
    End Property
    Public Property Number_Of_Days_Rain_More_150mm() As String
        Get
            Return m_Number_Of_Days_Rain_More_150mm
        End Get
        Set(ByVal value As String)
            m_Number_Of_Days_Rain_More_150mm = value
        End Set
    End Property
    Public Property Number_Of_Days_Rain_More_5mm() As String
        Get
            Return m_Number_Of_Days_Rain_More_5mm
        End Get
        Set(ByVal value As String)
            m_Number_Of_Days_Rain_More_5mm = value
        End Set
    End Property
    Public Property Number_Of_Days_Rain_More_1mm() As String
        Get
            Return m_Number_Of_Days_Rain_More_1mm
        End Get
        Set(ByVal value As String)
            m_Number_Of_Days_Rain_More_1mm = value
        End Set
    End Property
    Public Property Number_Of_Days_Max_Temp_Less_0() As String
        Get
            Return m_Number_Of_Days_Max_Temp_Less_0
        End Get
        Set(ByVal value As String)
            m_Number_Of_Days_Max_Temp_Less_0 = value
        End Set
    End Property
    Public Property Number_Of_Days_Min_Temp_Less_0() As String
        Get
            Return m_Number_Of_Days_Min_Temp_Less_0
        End Get
        Set(ByVal value As String)
            m_Number_Of_Days_Min_Temp_Less_0 = value
        End Set
    End Property
    Public Property Number_Of_Days_Temp_Greater_40() As String
        Get
            Return m_Number_Of_Days_Temp_Greater_40
        End Get
        Set(ByVal value As String)
            m_Number_Of_Days_Temp_Greater_40 = value
        End Set
    End Property
    Public Property Number_Of_Days_Temp_Greater_35() As String
        Get
            Return m_Number_Of_Days_Temp_Greater_35
        End Get
        Set(ByVal value As String)
            m_Number_Of_Days_Temp_Greater_35 = value
        End Set
    End Property
    Public Property Number_Of_Days_Temp_Greater_30() As String
        Get
            Return m_Number_Of_Days_Temp_Greater_30
        End Get
        Set(ByVal value As String)
            m_Number_Of_Days_Temp_Greater_30 = value
        End Set
    End Property
    Public Property Number_Of_Days_Temp_Greater_25() As String
        Get
            Return m_Number_Of_Days_Temp_Greater_25
        End Get
        Set(ByVal value As String)
            m_Number_Of_Days_Temp_Greater_25 = value
        End Set
    End Property
    Public Property Section3_Insert() As Boolean
        Get
            Return m_Section3_Insert
        End Get
        Set(ByVal value As Boolean)
            m_Section3_Insert = value
        End Set
    End Property

    ''' <summary>
    ''' Returns "" when the flag is off. Otherwise every builder runs once for the emptiness test
    ''' and again for the concatenation. VB's And does not short-circuit, so all ten builders are
    ''' evaluated in the test even after one has returned text.
    ''' </summary>
    Public Function Generate() As String
        Dim result As String = ""

        If m_Section3_Insert Then
            ' The " 333" lead is written only when at least one group has content, so a section
            ' whose counts are all blank or all zero disappears completely instead of leaving the
            ' lead on its own.
            If T25T25T30T30() = "" And T35T35T40T40() = "" And Tn0Tn0Tx0Tx0() = "" And R01R01R05R05() = "" And R10R10R50R50() = "" And R100R100R150R150() = "" And S00S00S01S01() = "" And S10S10S50S50() = "" And F10F10F20F20F30F30() = "" And V1V1V2V2V3V3() = "" Then
                Return ""
            End If
            ' Example: if only Rain_More_1mm = "4" and Rain_More_5mm = "1" are set, every other
            ' builder returns "", and the result is " 333" + " 30401" = " 333 30401".
            result = " 333" + T25T25T30T30() + T35T35T40T40() + Tn0Tn0Tx0Tx0() + R01R01R05R05() + R10R10R50R50() + R100R100R150R150() + S00S00S01S01() + S10S10S50S50() + F10F10F20F20F30F30() + V1V1V2V2V3V3()
            Return result
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Group 0 comes from the &gt;25 and &gt;30 counts. For example, "12" and "3" give " 01203",
    ''' and "7" and "" give " 007//". A pair of "" and "0" gives " 0//00", because the skip tests
    ''' need both fields empty or both exactly "0".
    ''' </summary>
    Public Function T25T25T30T30() As String
        Dim result As String = ""

        Try
            If m_Number_Of_Days_Temp_Greater_25 = "" And m_Number_Of_Days_Temp_Greater_30 = "" Then
                Return ""
            ElseIf m_Number_Of_Days_Temp_Greater_25 = "0" And m_Number_Of_Days_Temp_Greater_30 = "0" Then
                Return ""
            End If

            If m_Number_Of_Days_Temp_Greater_25 = "" Then
                result = " 0//"
            Else
                ' CInt rounds fractional text to the nearest even integer, so "2.5" becomes 2, and
                ' it throws on non-numeric or out-of-range text, which the Catch below handles.
                ' The "00" format pads but never truncates, so "123" gives " 0123", and -5 gives "
                ' 0-05".
                result = " 0" + Format(CInt(m_Number_Of_Days_Temp_Greater_25), "00")
            End If
        Catch ex As Exception
            ' A bad first count still keeps the " 0" prefix, so the second count lands in its
            ' usual position after "//".
            result = " 0//"
        End Try

        ' This block runs even when the first one failed, so each count is converted on its own,
        ' and a bad second value replaces only its own two characters with "//".
        Try
            If m_Number_Of_Days_Temp_Greater_30 = "" Then
                result += "//"
            Else
                result += Format(CInt(m_Number_Of_Days_Temp_Greater_30), "00")
            End If
        Catch ex As Exception
            result += "//"
        End Try

        Return result
    End Function
    ''' <summary>
    ''' Group 1 comes from the &gt;35 and &gt;40 counts and follows the same skip, padding and "//"
    ''' rules as group 0.
    ''' </summary>
    Public Function T35T35T40T40() As String
        Dim result As String = ""

        If m_Number_Of_Days_Temp_Greater_35 = "" And m_Number_Of_Days_Temp_Greater_40 = "" Then
            Return ""
        ElseIf m_Number_Of_Days_Temp_Greater_35 = "0" And m_Number_Of_Days_Temp_Greater_40 = "0" Then
            Return ""
        End If

        Try
            If m_Number_Of_Days_Temp_Greater_35 = "" Then
                result = " 1//"
            Else
                ' Example: "2" and "" give " 102//".
                result = " 1" + Format(CInt(m_Number_Of_Days_Temp_Greater_35), "00")
            End If
        Catch ex As Exception
            result = " 1//"
        End Try

        Try
            If m_Number_Of_Days_Temp_Greater_40 = "" Then
                result += "//"
            Else
                result += Format(CInt(m_Number_Of_Days_Temp_Greater_40), "00")
            End If
        Catch ex As Exception
            result += "//"
        End Try

        Return result
    End Function
    ''' <summary>
    ''' Group 2 pairs the min-below-0 count with the max-below-0 count, in that order.
    ''' </summary>
    Public Function Tn0Tn0Tx0Tx0() As String
        Dim result As String = ""

        Try
            If m_Number_Of_Days_Min_Temp_Less_0 = "" And m_Number_Of_Days_Max_Temp_Less_0 = "" Then
                Return ""
            ElseIf m_Number_Of_Days_Min_Temp_Less_0 = "0" And m_Number_Of_Days_Max_Temp_Less_0 = "0" Then
                Return ""
            End If

            If m_Number_Of_Days_Min_Temp_Less_0 = "" Then
                result = " 2//"
            Else
                ' Example: "15" and "4" give " 21504".
                result = " 2" + Format(CInt(m_Number_Of_Days_Min_Temp_Less_0), "00")
            End If
        Catch ex As Exception
            result = " 2//"
        End Try

        Try
            If m_Number_Of_Days_Max_Temp_Less_0 = "" Then
                result += "//"
            Else
                result += Format(CInt(m_Number_Of_Days_Max_Temp_Less_0), "00")
            End If
        Catch ex As Exception
            result += "//"
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Group 3 is the first of three rain groups, and each of them takes the lower threshold first
    ''' and the higher one second.
    ''' </summary>
    Public Function R01R01R05R05() As String
        Dim result As String = ""

        If m_Number_Of_Days_Rain_More_1mm = "" And m_Number_Of_Days_Rain_More_5mm = "" Then
            Return ""
        ElseIf m_Number_Of_Days_Rain_More_1mm = "0" And m_Number_Of_Days_Rain_More_5mm = "0" Then
            Return ""
        End If

        Try
            If m_Number_Of_Days_Rain_More_1mm = "" Then
                result = " 3//"
            Else
                ' Example: "" and "2" skip this branch, and the group becomes " 3//02".
                result = " 3" + Format(CInt(m_Number_Of_Days_Rain_More_1mm), "00")
            End If
        Catch ex As Exception
            result = " 3//"
        End Try

        Try
            If m_Number_Of_Days_Rain_More_5mm = "" Then
                result += "//"
            Else
                result += Format(CInt(m_Number_Of_Days_Rain_More_5mm), "00")
            End If
        Catch ex As Exception
            result += "//"
        End Try

        Return result
    End Function
    ''' <summary>
    ''' Group 4: unparsable 10mm text such as "x" gives " 4//", and the 50mm count is still appended
    ''' after it.
    ''' </summary>
    Public Function R10R10R50R50() As String
        Dim result As String = ""

        Try
            If m_Number_Of_Days_Rain_More_10mm = "" And m_Number_Of_Days_Rain_More_50mm = "" Then
                Return ""
            ElseIf m_Number_Of_Days_Rain_More_10mm = "0" And m_Number_Of_Days_Rain_More_50mm = "0" Then
                Return ""
            End If

            If m_Number_Of_Days_Rain_More_10mm = "" Then
                result = " 4//"
            Else
                result = " 4" + Format(CInt(m_Number_Of_Days_Rain_More_10mm), "00")
            End If
        Catch ex As Exception
            result = " 4//"
        End Try

        Try
            If m_Number_Of_Days_Rain_More_50mm = "" Then
                result += "//"
            Else
                result += Format(CInt(m_Number_Of_Days_Rain_More_50mm), "00")
            End If
        Catch ex As Exception
            result += "//"
        End Try

        Return result
    End Function
    ''' <summary>
    ''' Group 5: "1" and "0" are not both zero, so the group is kept and becomes " 50100".
    ''' </summary>
    Public Function R100R100R150R150() As String
        Dim result As String = ""

        If m_Number_Of_Days_Rain_More_100mm = "" And m_Number_Of_Days_Rain_More_150mm = "" Then
            Return ""
        ElseIf m_Number_Of_Days_Rain_More_100mm = "0" And m_Number_Of_Days_Rain_More_150mm = "0" Then
            Return ""
        End If

        Try
            If m_Number_Of_Days_Rain_More_100mm = "" Then
                result = " 5//"
            Else
                result = " 5" + Format(CInt(m_Number_Of_Days_Rain_More_100mm), "00")
            End If
        Catch ex As Exception
            result = " 5//"
        End Try

        Try
            If m_Number_Of_Days_Rain_More_150mm = "" Then
                result += "//"
            Else
                result += Format(CInt(m_Number_Of_Days_Rain_More_150mm), "00")
            End If
        Catch ex As Exception
            result += "//"
        End Try

        Return result
    End Function
    ''' <summary>
    ''' Group 6 comes from the &gt;0cm and &gt;1cm snow counts, with the same pairing rules as the
    ''' groups above.
    ''' </summary>
    Public Function S00S00S01S01() As String
        Dim result As String = ""

        If m_Number_Of_Days_Snow_Height_More_0cm = "" And m_Number_Of_Days_Snow_Height_More_1cm = "" Then
            Return ""
        ElseIf m_Number_Of_Days_Snow_Height_More_0cm = "0" And m_Number_Of_Days_Snow_Height_More_1cm = "0" Then
            Return ""
        End If

        Try
            If m_Number_Of_Days_Snow_Height_More_0cm = "" Then
                result = " 6//"
            Else
                result = " 6" + Format(CInt(m_Number_Of_Days_Snow_Height_More_0cm), "00")
            End If
        Catch ex As Exception
            result = " 6//"
        End Try

        Try
            If m_Number_Of_Days_Snow_Height_More_1cm = "" Then
                result += "//"
            Else
                result += Format(CInt(m_Number_Of_Days_Snow_Height_More_1cm), "00")
            End If
        Catch ex As Exception
            result += "//"
        End Try

        Return result
    End Function
    ''' <summary>
    ''' Group 7 comes from the &gt;10cm and &gt;50cm snow counts. Two "0" values drop it, but "0"
    ''' with "" gives " 700//".
    ''' </summary>
    Public Function S10S10S50S50() As String
        Dim result As String = ""

        Try
            If m_Number_Of_Days_Snow_Height_More_10cm = "" And m_Number_Of_Days_Snow_Height_More_50cm = "" Then
                Return ""
            ElseIf m_Number_Of_Days_Snow_Height_More_10cm = "0" And m_Number_Of_Days_Snow_Height_More_50cm = "0" Then
                Return ""
            End If

            If m_Number_Of_Days_Snow_Height_More_10cm = "" Then
                result = " 7//"
            Else
                result = " 7" + Format(CInt(m_Number_Of_Days_Snow_Height_More_10cm), "00")
            End If
        Catch ex As Exception
            result = " 7//"
        End Try

        Try
            If m_Number_Of_Days_Snow_Height_More_50cm = "" Then
                result += "//"
            Else
                result += Format(CInt(m_Number_Of_Days_Snow_Height_More_50cm), "00")
            End If
        Catch ex As Exception
            result += "//"
        End Try

        Return result
    End Function
    ''' <summary>
    ''' Group 8 holds three counts, so a full group is eight characters long instead of six. It is
    ''' dropped only when all three counts are empty or all are exactly "0", so "", "0", "" still
    ''' gives " 8//00//".
    ''' </summary>
    Public Function F10F10F20F20F30F30() As String
        Dim result As String = ""

        Try
            If m_Number_Of_Days_Wind_Speed_Greater_10mpers = "" And m_Number_Of_Days_Wind_Speed_Greater_20mpers = "" And m_Number_Of_Days_Wind_Speed_Greater_30mpers = "" Then
                Return ""
            ElseIf m_Number_Of_Days_Wind_Speed_Greater_10mpers = "0" And m_Number_Of_Days_Wind_Speed_Greater_20mpers = "0" And m_Number_Of_Days_Wind_Speed_Greater_30mpers = "0" Then
                Return ""
            End If

            If m_Number_Of_Days_Wind_Speed_Greater_10mpers = "" Then
                result = " 8//"
            Else
                result = " 8" + Format(CInt(m_Number_Of_Days_Wind_Speed_Greater_10mpers), "00")
            End If
        Catch ex As Exception
            result = " 8//"
        End Try

        Try
            If m_Number_Of_Days_Wind_Speed_Greater_20mpers = "" Then
                result += "//"
            Else
                result += Format(CInt(m_Number_Of_Days_Wind_Speed_Greater_20mpers), "00")
            End If
        Catch ex As Exception
            result += "//"
        End Try

        ' The third count is handled like the second: it is appended on its own, with "//" for
        ' empty or unparsable text.
        Try
            If m_Number_Of_Days_Wind_Speed_Greater_30mpers = "" Then
                result += "//"
            Else
                result += Format(CInt(m_Number_Of_Days_Wind_Speed_Greater_30mpers), "00")
            End If
        Catch ex As Exception
            result += "//"
        End Try

        Return result
    End Function
    ''' <summary>
    ''' Group 9 follows the same three-count pattern as group 8 for the &lt;50m, &lt;100m and
    ''' &lt;1000m counts. For example, "1", "3" and "10" give " 9010310".
    ''' </summary>
    Public Function V1V1V2V2V3V3() As String
        Dim result As String = ""

        Try
            ' A single blank or zero among other counts does not drop the group; it is written as
            ' "//" or "00" in its position.
            If m_Number_Of_Days_Horiz_Saw_less_50m = "" And m_Number_Of_Days_Horiz_Saw_less_100m = "" And m_Number_Of_Days_Horiz_Saw_less_1000m = "" Then
                Return ""
            ElseIf m_Number_Of_Days_Horiz_Saw_less_50m = "0" And m_Number_Of_Days_Horiz_Saw_less_100m = "0" And m_Number_Of_Days_Horiz_Saw_less_1000m = "0" Then
                Return ""
            End If

            If m_Number_Of_Days_Horiz_Saw_less_50m = "" Then
                result = " 9//"
            Else
                result = " 9" + Format(CInt(m_Number_Of_Days_Horiz_Saw_less_50m), "00")
            End If
        Catch ex As Exception
            result = " 9//"
        End Try

        Try
            If m_Number_Of_Days_Horiz_Saw_less_100m = "" Then
                result += "//"
            Else
                result += Format(CInt(m_Number_Of_Days_Horiz_Saw_less_100m), "00")
            End If
        Catch ex As Exception
            result += "//"
        End Try

        Try
            If m_Number_Of_Days_Horiz_Saw_less_1000m = "" Then
                result += "//"
            Else
                result += Format(CInt(m_Number_Of_Days_Horiz_Saw_less_1000m), "00")
            End If
        Catch ex As Exception
            result += "//"
        End Try

        Return result
    End Function

End Class
