''' <summary>
''' Builds an optional section of a coded text report that starts with " 333" and carries day counts
''' for ten threshold groups: hot days, days below zero, rain amounts, snow depth, wind speed and
''' three Horiz_Saw distance thresholds. Callers set the string count properties and the
''' Section3_Insert flag, then call Generate, which asks each group function for its piece and joins
''' the pieces in a fixed order. Each group function writes a space, a single-digit group indicator
''' from 0 to 9, and then each of its counts as a two-digit number produced through WholeCount. A
''' count that is empty or not a whole number is written as "//". A group whose counts are all
''' empty, or all exactly "0", adds nothing. When every group adds nothing, Generate returns an
''' empty string rather than a bare " 333".
''' </summary>
Public Class clsSEC3

    ''' <summary>
    ''' Public field that the Section3_Insert property also reads and writes, so both routes change
    ''' the same value, and Generate reads the field directly. A new instance starts with False, and
    ''' while the flag is False Generate returns "" whatever counts have been set.
    ''' </summary>
    Public m_Section3_Insert As Boolean
    ''' <summary>
    ''' Every count is kept as the text the caller supplied and is parsed only when a group is
    ''' built. A field that is never set stays Nothing, and the VB string = operator treats Nothing
    ''' as equal to "", so an unset count behaves exactly like an empty one in every check below.
    ''' </summary>
    Private m_Number_Of_Days_Temp_Greater_25 As String
    Private m_Number_Of_Days_Temp_Greater_30 As String
    Private m_Number_Of_Days_Temp_Greater_35 As String
    Private m_Number_Of_Days_Temp_Greater_40 As String
    Private m_Number_Of_Days_Min_Temp_Less_0 As String
    Private m_Number_Of_Days_Max_Temp_Less_0 As String
    Private m_Number_Of_Days_Rain_More_1mm As String
    Private m_Number_Of_Days_Rain_More_5mm As String
    Private m_Number_Of_Days_Rain_More_10mm As String
    Private m_Number_Of_Days_Rain_More_50mm As String
    Private m_Number_Of_Days_Rain_More_100mm As String
    Private m_Number_Of_Days_Rain_More_150mm As String
    Private m_Number_Of_Days_Snow_Height_More_0cm As String
    Private m_Number_Of_Days_Snow_Height_More_1cm As String
    Private m_Number_Of_Days_Snow_Height_More_10cm As String
    Private m_Number_Of_Days_Snow_Height_More_50cm As String
    Private m_Number_Of_Days_Wind_Speed_Greater_10mpers As String
    Private m_Number_Of_Days_Wind_Speed_Greater_20mpers As String
    Private m_Number_Of_Days_Wind_Speed_Greater_30mpers As String
    Private m_Number_Of_Days_Horiz_Saw_less_50m As String
    Private m_Number_Of_Days_Horiz_Saw_less_100m As String
    Private m_Number_Of_Days_Horiz_Saw_less_1000m As String

    ''' <summary>
    ''' These properties pass values straight through with no checks, so any text is accepted here.
    ''' Only WholeCount later decides whether a value can be written as a number or becomes "//".
    ''' </summary>
    Public Property Number_Of_Days_Horiz_Saw_less_1000m() As String
        Get
            Number_Of_Days_Horiz_Saw_less_1000m = m_Number_Of_Days_Horiz_Saw_less_1000m
        End Get
        Set(ByVal Value As String)
            m_Number_Of_Days_Horiz_Saw_less_1000m = Value
        End Set
    End Property

    Public Property Number_Of_Days_Horiz_Saw_less_100m() As String
        Get
            Number_Of_Days_Horiz_Saw_less_100m = m_Number_Of_Days_Horiz_Saw_less_100m
        End Get
        Set(ByVal Value As String)
            m_Number_Of_Days_Horiz_Saw_less_100m = Value
        End Set
    End Property

    Public Property Number_Of_Days_Horiz_Saw_less_50m() As String
        Get
            Number_Of_Days_Horiz_Saw_less_50m = m_Number_Of_Days_Horiz_Saw_less_50m
        End Get
        Set(ByVal Value As String)
            m_Number_Of_Days_Horiz_Saw_less_50m = Value
        End Set
    End Property

    Public Property Number_Of_Days_Wind_Speed_Greater_30mpers() As String
        Get
            Number_Of_Days_Wind_Speed_Greater_30mpers = m_Number_Of_Days_Wind_Speed_Greater_30mpers
        End Get
        Set(ByVal Value As String)
            m_Number_Of_Days_Wind_Speed_Greater_30mpers = Value
        End Set
    End Property

    Public Property Number_Of_Days_Wind_Speed_Greater_20mpers() As String
        Get
            Number_Of_Days_Wind_Speed_Greater_20mpers = m_Number_Of_Days_Wind_Speed_Greater_20mpers
        End Get
        Set(ByVal Value As String)
            m_Number_Of_Days_Wind_Speed_Greater_20mpers = Value
        End Set
    End Property

    Public Property Number_Of_Days_Wind_Speed_Greater_10mpers() As String
        Get
            Number_Of_Days_Wind_Speed_Greater_10mpers = m_Number_Of_Days_Wind_Speed_Greater_10mpers
        End Get
        Set(ByVal Value As String)
            m_Number_Of_Days_Wind_Speed_Greater_10mpers = Value
        End Set
    End Property

    Public Property Number_Of_Days_Snow_Height_More_50cm() As String
        Get
            Number_Of_Days_Snow_Height_More_50cm = m_Number_Of_Days_Snow_Height_More_50cm
        End Get
        Set(ByVal Value As String)
            m_Number_Of_Days_Snow_Height_More_50cm = Value
        End Set
    End Property

    Public Property Number_Of_Days_Snow_Height_More_10cm() As String
        Get
            Number_Of_Days_Snow_Height_More_10cm = m_Number_Of_Days_Snow_Height_More_10cm
        End Get
        Set(ByVal Value As String)
            m_Number_Of_Days_Snow_Height_More_10cm = Value
        End Set
    End Property

    Public Property Number_Of_Days_Snow_Height_More_1cm() As String
        Get
            Number_Of_Days_Snow_Height_More_1cm = m_Number_Of_Days_Snow_Height_More_1cm
        End Get
        Set(ByVal Value As String)
            m_Number_Of_Days_Snow_Height_More_1cm = Value
        End Set
    End Property

    Public Property Number_Of_Days_Snow_Height_More_0cm() As String
        Get
            Number_Of_Days_Snow_Height_More_0cm = m_Number_Of_Days_Snow_Height_More_0cm
        End Get
        Set(ByVal Value As String)
            m_Number_Of_Days_Snow_Height_More_0cm = Value
        End Set
    End Property

    Public Property Number_Of_Days_Rain_More_50mm() As String
        Get
            Number_Of_Days_Rain_More_50mm = m_Number_Of_Days_Rain_More_50mm
        End Get
        Set(ByVal Value As String)
            m_Number_Of_Days_Rain_More_50mm = Value
        End Set
    End Property

    Public Property Number_Of_Days_Rain_More_10mm() As String
        Get
            Number_Of_Days_Rain_More_10mm = m_Number_Of_Days_Rain_More_10mm
        End Get
        Set(ByVal Value As String)
            m_Number_Of_Days_Rain_More_10mm = Value
        End Set
    End Property

    Public Property Number_Of_Days_Rain_More_100mm() As String
        Get
            Number_Of_Days_Rain_More_100mm = m_Number_Of_Days_Rain_More_100mm
        End Get
        Set(ByVal Value As String)
            m_Number_Of_Days_Rain_More_100mm = Value
        End Set
    End Property

    Public Property Number_Of_Days_Rain_More_150mm() As String
        Get
            Number_Of_Days_Rain_More_150mm = m_Number_Of_Days_Rain_More_150mm
        End Get
        Set(ByVal Value As String)
            m_Number_Of_Days_Rain_More_150mm = Value
        End Set
    End Property

    Public Property Number_Of_Days_Rain_More_5mm() As String
        Get
            Number_Of_Days_Rain_More_5mm = m_Number_Of_Days_Rain_More_5mm
        End Get
        Set(ByVal Value As String)
            m_Number_Of_Days_Rain_More_5mm = Value
        End Set
    End Property

    Public Property Number_Of_Days_Rain_More_1mm() As String
        Get
            Number_Of_Days_Rain_More_1mm = m_Number_Of_Days_Rain_More_1mm
        End Get
        Set(ByVal Value As String)
            m_Number_Of_Days_Rain_More_1mm = Value
        End Set
    End Property

    Public Property Number_Of_Days_Max_Temp_Less_0() As String
        Get
            Number_Of_Days_Max_Temp_Less_0 = m_Number_Of_Days_Max_Temp_Less_0
        End Get
        Set(ByVal Value As String)
            m_Number_Of_Days_Max_Temp_Less_0 = Value
        End Set
    End Property

    Public Property Number_Of_Days_Min_Temp_Less_0() As String
        Get
            Number_Of_Days_Min_Temp_Less_0 = m_Number_Of_Days_Min_Temp_Less_0
        End Get
        Set(ByVal Value As String)
            m_Number_Of_Days_Min_Temp_Less_0 = Value
        End Set
    End Property

    Public Property Number_Of_Days_Temp_Greater_40() As String
        Get
            Number_Of_Days_Temp_Greater_40 = m_Number_Of_Days_Temp_Greater_40
        End Get
        Set(ByVal Value As String)
            m_Number_Of_Days_Temp_Greater_40 = Value
        End Set
    End Property

    Public Property Number_Of_Days_Temp_Greater_35() As String
        Get
            Number_Of_Days_Temp_Greater_35 = m_Number_Of_Days_Temp_Greater_35
        End Get
        Set(ByVal Value As String)
            m_Number_Of_Days_Temp_Greater_35 = Value
        End Set
    End Property

    Public Property Number_Of_Days_Temp_Greater_30() As String
        Get
            Number_Of_Days_Temp_Greater_30 = m_Number_Of_Days_Temp_Greater_30
        End Get
        Set(ByVal Value As String)
            m_Number_Of_Days_Temp_Greater_30 = Value
        End Set
    End Property

    Public Property Number_Of_Days_Temp_Greater_25() As String
        Get
            Number_Of_Days_Temp_Greater_25 = m_Number_Of_Days_Temp_Greater_25
        End Get
        Set(ByVal Value As String)
            m_Number_Of_Days_Temp_Greater_25 = Value
        End Set
    End Property

    Public Property Section3_Insert() As Boolean
        Get
            Section3_Insert = m_Section3_Insert
        End Get
        Set(ByVal Value As Boolean)
            m_Section3_Insert = Value
        End Set
    End Property


    ''' <summary>
    ''' Returns either "" or " 333" followed by the non-empty groups. The result has no trailing
    ''' space, and the group functions add no separators other than each group's leading space.
    ''' </summary>
    Public Function Generate() As String
        Dim AWSSection3 As String = ""

        If m_Section3_Insert = True Then
            ' Each group function runs here and again in the concatenation below. The functions
            ' only read fields, so both calls give the same text unless a property changes in
            ' between. This test keeps the " 333" header out of the result when no group has
            ' anything to follow it.
            If T25T25T30T30() = "" And T35T35T40T40() = "" And Tn0Tn0Tx0Tx0() = "" And R01R01R05R05() = "" And R10R10R50R50() = "" And R100R100R150R150() = "" And S00S00S01S01() = "" And S10S10S50S50() = "" And F10F10F20F20F30F30() = "" And V1V1V2V2V3V3() = "" Then
                AWSSection3 = ""
                Return AWSSection3
            Else
                ' Groups are appended in indicator order 0 through 9. For example, if only the 1
                ' mm and 5 mm rain counts are set, to "4" and "1", the result is " 333 30401".
                AWSSection3 = " 333" & T25T25T30T30() & T35T35T40T40() & Tn0Tn0Tx0Tx0() & R01R01R05R05() & R10R10R50R50() & R100R100R150R150() & S00S00S01S01() & S10S10S50S50() & F10F10F20F20F30F30() & V1V1V2V2V3V3()
                Return AWSSection3
            End If
        Else
            AWSSection3 = ""
            Return AWSSection3
        End If
    End Function


    ''' <summary>
    ''' Builds group 0 from the over-25 count followed by the over-30 count. It returns "" or a
    ''' seven-character piece: a space, "0" and two two-digit slots.
    ''' </summary>
    Public Function T25T25T30T30() As String
        Dim AWSSec3T25T25T30T30 As String = ""

        Try
            ' The group is left out only when both counts are empty. One empty count alone still
            ' produces the group, with "//" in that slot.
            If m_Number_Of_Days_Temp_Greater_25 = "" And m_Number_Of_Days_Temp_Greater_30 = "" Then
                Return ""
            End If
            ' This compares against the exact text "0". Inputs such as "00" pass this test and are
            ' written as numbers, giving " 00000". A "0" paired with an empty count also passes
            ' and gives " 000//".
            If m_Number_Of_Days_Temp_Greater_25 = "0" And m_Number_Of_Days_Temp_Greater_30 = "0" Then
                Return ""
            End If
            ' An empty first count still fills its slot with "//", so the second count stays in
            ' its fixed position. For example, "" and "7" give " 0//07".
            If m_Number_Of_Days_Temp_Greater_25 = "" Then
                AWSSec3T25T25T30T30 = " 0" & "//"
            Else
                ' The "00" format pads to at least two digits, so "5" becomes "05". The format
                ' does not cut values: 100 or more is written with three digits, and "-3" is
                ' written as "-03", which changes the group's length.
                AWSSec3T25T25T30T30 = " 0" & Format(WholeCount(m_Number_Of_Days_Temp_Greater_25), "00")
            End If
        Catch ex As Exception
            ' WholeCount throws on text that is not a whole number. The catch writes "//" in that slot, so one
            ' bad count does not stop the rest of the report.
            AWSSec3T25T25T30T30 = " 0" & "//"
        End Try

        ' The second count has its own Try so that a bad value in one slot does not discard the
        ' other. For example, "2.5" and "12" give " 0//12", and "12" and "abc" give " 012//".
        Try
            If m_Number_Of_Days_Temp_Greater_30 = "" Then
                AWSSec3T25T25T30T30 = AWSSec3T25T25T30T30 & "//"
            Else
                AWSSec3T25T25T30T30 = AWSSec3T25T25T30T30 & Format(WholeCount(m_Number_Of_Days_Temp_Greater_30), "00")
            End If
        Catch ex As Exception
            AWSSec3T25T25T30T30 = AWSSec3T25T25T30T30 & "//"
        End Try

        Return AWSSec3T25T25T30T30

    End Function

    ''' <summary>
    ''' Group 1 is built from the over-35 and over-40 counts with the same layout and rules as group
    ''' 0. Here the early exits sit outside the Try, which makes no difference because the string
    ''' comparisons cannot throw.
    ''' </summary>
    Public Function T35T35T40T40() As String

        Dim AWSSec3T35T35T40T40 As String = ""

        If m_Number_Of_Days_Temp_Greater_35 = "" And m_Number_Of_Days_Temp_Greater_40 = "" Then
            Return ""
        End If
        If m_Number_Of_Days_Temp_Greater_35 = "0" And m_Number_Of_Days_Temp_Greater_40 = "0" Then
            Return ""
        End If

        ' Once either early exit has been passed, the function always returns a full
        ' seven-character group, even if every slot falls back to "//".
        Try
            If m_Number_Of_Days_Temp_Greater_35 = "" Then
                AWSSec3T35T35T40T40 = " 1" & "//"
            Else
                AWSSec3T35T35T40T40 = " 1" & Format(WholeCount(m_Number_Of_Days_Temp_Greater_35), "00")
            End If
        Catch ex As Exception
            AWSSec3T35T35T40T40 = " 1" & "//"
        End Try

        Try
            If m_Number_Of_Days_Temp_Greater_40 = "" Then
                AWSSec3T35T35T40T40 = AWSSec3T35T35T40T40 & "//"
            Else
                AWSSec3T35T35T40T40 = AWSSec3T35T35T40T40 & Format(WholeCount(m_Number_Of_Days_Temp_Greater_40), "00")
            End If
        Catch ex As Exception
            AWSSec3T35T35T40T40 = AWSSec3T35T35T40T40 & "//"
        End Try

        Return AWSSec3T35T35T40T40

    End Function

    ''' <summary>
    ''' Group 2 is built from Min_Temp_Less_0 followed by Max_Temp_Less_0. For example, "5" and "2"
    ''' give " 20502".
    ''' </summary>
    Public Function Tn0Tn0Tx0Tx0() As String
        Dim AWSSec3Tn0Tn0Tx0Tx0 As String = ""

        Try
            If m_Number_Of_Days_Min_Temp_Less_0 = "" And m_Number_Of_Days_Max_Temp_Less_0 = "" Then
                Return ""
            End If
            If m_Number_Of_Days_Min_Temp_Less_0 = "0" And m_Number_Of_Days_Max_Temp_Less_0 = "0" Then
                Return ""
            End If
            If m_Number_Of_Days_Min_Temp_Less_0 = "" Then
                AWSSec3Tn0Tn0Tx0Tx0 = " 2" & "//"
            Else
                AWSSec3Tn0Tn0Tx0Tx0 = " 2" & Format(WholeCount(m_Number_Of_Days_Min_Temp_Less_0), "00")
            End If

        Catch ex As Exception
            AWSSec3Tn0Tn0Tx0Tx0 = " 2" & "//"

        End Try

        Try
            If m_Number_Of_Days_Max_Temp_Less_0 = "" Then
                AWSSec3Tn0Tn0Tx0Tx0 = AWSSec3Tn0Tn0Tx0Tx0 & "//"
            Else
                AWSSec3Tn0Tn0Tx0Tx0 = AWSSec3Tn0Tn0Tx0Tx0 & Format(WholeCount(m_Number_Of_Days_Max_Temp_Less_0), "00")
            End If
        Catch ex As Exception
            AWSSec3Tn0Tn0Tx0Tx0 = AWSSec3Tn0Tn0Tx0Tx0 & "//"
        End Try

        Return AWSSec3Tn0Tn0Tx0Tx0

    End Function

    ''' <summary>
    ''' Group 3 is built from the over-1 mm rain count followed by the over-5 mm count, with the
    ''' same empty and "0" exits as group 0.
    ''' </summary>
    Public Function R01R01R05R05() As String

        Dim AWSSec3R01R01R05R05 As String = ""

        If m_Number_Of_Days_Rain_More_1mm = "" And m_Number_Of_Days_Rain_More_5mm = "" Then
            Return ""
        End If
        If m_Number_Of_Days_Rain_More_1mm = "0" And m_Number_Of_Days_Rain_More_5mm = "0" Then
            Return ""
        End If

        Try
            If m_Number_Of_Days_Rain_More_1mm = "" Then
                AWSSec3R01R01R05R05 = " 3" & "//"
            Else
                AWSSec3R01R01R05R05 = " 3" & Format(WholeCount(m_Number_Of_Days_Rain_More_1mm), "00")
            End If
        Catch ex As Exception
            AWSSec3R01R01R05R05 = " 3" & "//"
        End Try

        Try
            If m_Number_Of_Days_Rain_More_5mm = "" Then
                AWSSec3R01R01R05R05 = AWSSec3R01R01R05R05 & "//"
            Else
                AWSSec3R01R01R05R05 = AWSSec3R01R01R05R05 & Format(WholeCount(m_Number_Of_Days_Rain_More_5mm), "00")
            End If
        Catch ex As Exception
            AWSSec3R01R01R05R05 = AWSSec3R01R01R05R05 & "//"
        End Try

        Return AWSSec3R01R01R05R05

    End Function

    ''' <summary>
    ''' Group 4 is built from the over-10 mm rain count followed by the over-50 mm count. For
    ''' example, "" and "1" give " 4//01".
    ''' </summary>
    Public Function R10R10R50R50() As String
        Dim AWSSec3R10R10R50R50 As String = ""

        Try
            If m_Number_Of_Days_Rain_More_10mm = "" And m_Number_Of_Days_Rain_More_50mm = "" Then
                Return ""
            End If
            If m_Number_Of_Days_Rain_More_10mm = "0" And m_Number_Of_Days_Rain_More_50mm = "0" Then
                Return ""
            End If
            If m_Number_Of_Days_Rain_More_10mm = "" Then
                AWSSec3R10R10R50R50 = " 4" & "//"
            Else
                AWSSec3R10R10R50R50 = " 4" & Format(WholeCount(m_Number_Of_Days_Rain_More_10mm), "00")
            End If

        Catch ex As Exception
            AWSSec3R10R10R50R50 = " 4" & "//"

        End Try

        Try
            If m_Number_Of_Days_Rain_More_50mm = "" Then
                AWSSec3R10R10R50R50 = AWSSec3R10R10R50R50 & "//"
            Else
                AWSSec3R10R10R50R50 = AWSSec3R10R10R50R50 & Format(WholeCount(m_Number_Of_Days_Rain_More_50mm), "00")
            End If
        Catch ex As Exception
            AWSSec3R10R10R50R50 = AWSSec3R10R10R50R50 & "//"
        End Try
        Return AWSSec3R10R10R50R50

    End Function

    ''' <summary>
    ''' Group 5 is built from the over-100 mm rain count followed by the over-150 mm count, with the
    ''' same layout as the other two-count groups.
    ''' </summary>
    Public Function R100R100R150R150() As String

        Dim AWSSec3R100R100R150R150 As String = ""

        If m_Number_Of_Days_Rain_More_100mm = "" And m_Number_Of_Days_Rain_More_150mm = "" Then
            Return ""
        End If
        If m_Number_Of_Days_Rain_More_100mm = "0" And m_Number_Of_Days_Rain_More_150mm = "0" Then
            Return ""
        End If

        Try
            If m_Number_Of_Days_Rain_More_100mm = "" Then
                AWSSec3R100R100R150R150 = " 5" & "//"
            Else
                AWSSec3R100R100R150R150 = " 5" & Format(WholeCount(m_Number_Of_Days_Rain_More_100mm), "00")
            End If
        Catch ex As Exception
            AWSSec3R100R100R150R150 = " 5" & "//"
        End Try

        Try
            If m_Number_Of_Days_Rain_More_150mm = "" Then
                AWSSec3R100R100R150R150 = AWSSec3R100R100R150R150 & "//"
            Else
                AWSSec3R100R100R150R150 = AWSSec3R100R100R150R150 & Format(WholeCount(m_Number_Of_Days_Rain_More_150mm), "00")
            End If
        Catch ex As Exception
            AWSSec3R100R100R150R150 = AWSSec3R100R100R150R150 & "//"
        End Try

        Return AWSSec3R100R100R150R150

    End Function

    ''' <summary>
    ''' Group 6 is built from the snow-height-over-0 cm count followed by the over-1 cm count.
    ''' </summary>
    Public Function S00S00S01S01() As String

        Dim AWSSec3S00S00S01S01 As String = ""

        If m_Number_Of_Days_Snow_Height_More_0cm = "" And m_Number_Of_Days_Snow_Height_More_1cm = "" Then
            Return ""
        End If
        If m_Number_Of_Days_Snow_Height_More_0cm = "0" And m_Number_Of_Days_Snow_Height_More_1cm = "0" Then
            Return ""
        End If

        Try
            If m_Number_Of_Days_Snow_Height_More_0cm = "" Then
                AWSSec3S00S00S01S01 = " 6" & "//"
            Else
                AWSSec3S00S00S01S01 = " 6" & Format(WholeCount(m_Number_Of_Days_Snow_Height_More_0cm), "00")
            End If
        Catch ex As Exception
            AWSSec3S00S00S01S01 = " 6" & "//"
        End Try

        Try
            If m_Number_Of_Days_Snow_Height_More_1cm = "" Then
                AWSSec3S00S00S01S01 = AWSSec3S00S00S01S01 & "//"
            Else
                AWSSec3S00S00S01S01 = AWSSec3S00S00S01S01 & Format(WholeCount(m_Number_Of_Days_Snow_Height_More_1cm), "00")
            End If
        Catch ex As Exception
            AWSSec3S00S00S01S01 = AWSSec3S00S00S01S01 & "//"
        End Try

        Return AWSSec3S00S00S01S01

    End Function

    ''' <summary>
    ''' Group 7 is built from the snow-height-over-10 cm count followed by the over-50 cm count. The
    ''' early exits sit inside the Try here, and a Return inside a Try still leaves the function at
    ''' once.
    ''' </summary>
    Public Function S10S10S50S50() As String
        Dim AWSSec3S10S10S50S50 As String = ""

        Try
            If m_Number_Of_Days_Snow_Height_More_10cm = "" And m_Number_Of_Days_Snow_Height_More_50cm = "" Then
                Return ""
            End If
            If m_Number_Of_Days_Snow_Height_More_10cm = "0" And m_Number_Of_Days_Snow_Height_More_50cm = "0" Then
                Return ""
            End If
            If m_Number_Of_Days_Snow_Height_More_10cm = "" Then
                AWSSec3S10S10S50S50 = " 7" & "//"
            Else
                AWSSec3S10S10S50S50 = " 7" & Format(WholeCount(m_Number_Of_Days_Snow_Height_More_10cm), "00")
            End If
        Catch ex As Exception
            AWSSec3S10S10S50S50 = " 7" & "//"

        End Try

        Try
            If m_Number_Of_Days_Snow_Height_More_50cm = "" Then
                AWSSec3S10S10S50S50 = AWSSec3S10S10S50S50 & "//"
            Else
                AWSSec3S10S10S50S50 = AWSSec3S10S10S50S50 & Format(WholeCount(m_Number_Of_Days_Snow_Height_More_50cm), "00")
            End If
        Catch ex As Exception
            AWSSec3S10S10S50S50 = AWSSec3S10S10S50S50 & "//"
        End Try

        Return AWSSec3S10S10S50S50

    End Function

    ''' <summary>
    ''' Group 8 carries three wind-speed counts, so a group that is written is nine characters long:
    ''' a space, "8" and three two-digit slots.
    ''' </summary>
    Public Function F10F10F20F20F30F30() As String

        Dim AWSSec3F10F10F20F20F30F30 As String = ""

        Try
            ' The group is skipped only when all three counts are empty. If any one count is
            ' present, the group is written with "//" in the empty slots.
            If m_Number_Of_Days_Wind_Speed_Greater_10mpers = "" And m_Number_Of_Days_Wind_Speed_Greater_20mpers = "" And m_Number_Of_Days_Wind_Speed_Greater_30mpers = "" Then
                Return ""

            End If

            ' The zero exit also needs all three counts to be exactly "0". For example, "0", "0"
            ' and "" give " 80000//".
            If m_Number_Of_Days_Wind_Speed_Greater_10mpers = "0" And m_Number_Of_Days_Wind_Speed_Greater_20mpers = "0" And m_Number_Of_Days_Wind_Speed_Greater_30mpers = "0" Then
                Return ""

            End If

            ' Each missing slot gets "//" so that the 10, 20 and 30 m/s counts always sit in fixed
            ' positions. For example, "3", "" and "1" give " 803//01".
            If m_Number_Of_Days_Wind_Speed_Greater_10mpers = "" Then
                AWSSec3F10F10F20F20F30F30 = " 8" & "//"
            Else
                AWSSec3F10F10F20F20F30F30 = " 8" & Format(WholeCount(m_Number_Of_Days_Wind_Speed_Greater_10mpers), "00")
            End If

        Catch ex As Exception
            AWSSec3F10F10F20F20F30F30 = " 8" & "//"

        End Try

        Try
            If m_Number_Of_Days_Wind_Speed_Greater_20mpers = "" Then
                AWSSec3F10F10F20F20F30F30 = AWSSec3F10F10F20F20F30F30 & "//"
            Else
                AWSSec3F10F10F20F20F30F30 = AWSSec3F10F10F20F20F30F30 & Format(WholeCount(m_Number_Of_Days_Wind_Speed_Greater_20mpers), "00")
            End If
        Catch ex As Exception
            AWSSec3F10F10F20F20F30F30 = AWSSec3F10F10F20F20F30F30 & "//"
        End Try

        ' The third slot has its own Try, like the second, so a failure in any one of the three
        ' counts affects only its own slot.
        Try
            If m_Number_Of_Days_Wind_Speed_Greater_30mpers = "" Then
                AWSSec3F10F10F20F20F30F30 = AWSSec3F10F10F20F20F30F30 & "//"
            Else
                AWSSec3F10F10F20F20F30F30 = AWSSec3F10F10F20F20F30F30 & Format(WholeCount(m_Number_Of_Days_Wind_Speed_Greater_30mpers), "00")
            End If
        Catch ex As Exception
            AWSSec3F10F10F20F20F30F30 = AWSSec3F10F10F20F20F30F30 & "//"
        End Try

        Return AWSSec3F10F10F20F20F30F30

    End Function

    ''' <summary>
    ''' Group 9 is built from the three Horiz_Saw counts in the order 50 m, 100 m, 1000 m. It uses
    ''' the same three-slot layout and exit rules as group 8.
    ''' </summary>
    Public Function V1V1V2V2V3V3() As String

        Dim AWSSec3V1V1V2V2V3V3 As String = ""

        Try
            If m_Number_Of_Days_Horiz_Saw_less_50m = "" And m_Number_Of_Days_Horiz_Saw_less_100m = "" And m_Number_Of_Days_Horiz_Saw_less_1000m = "" Then
                Return ""

            End If

            If m_Number_Of_Days_Horiz_Saw_less_50m = "0" And m_Number_Of_Days_Horiz_Saw_less_100m = "0" And m_Number_Of_Days_Horiz_Saw_less_1000m = "0" Then
                Return ""

            End If

            ' For example, "1", "4" and "" give " 90104//", and "x", "", "2" give " 9////02".
            If m_Number_Of_Days_Horiz_Saw_less_50m = "" Then
                AWSSec3V1V1V2V2V3V3 = " 9" & "//"
            Else
                AWSSec3V1V1V2V2V3V3 = " 9" & Format(WholeCount(m_Number_Of_Days_Horiz_Saw_less_50m), "00")
            End If

        Catch ex As Exception
            AWSSec3V1V1V2V2V3V3 = " 9" & "//"

        End Try

        Try
            If m_Number_Of_Days_Horiz_Saw_less_100m = "" Then
                AWSSec3V1V1V2V2V3V3 = AWSSec3V1V1V2V2V3V3 & "//"
            Else
                AWSSec3V1V1V2V2V3V3 = AWSSec3V1V1V2V2V3V3 & Format(WholeCount(m_Number_Of_Days_Horiz_Saw_less_100m), "00")
            End If
        Catch ex As Exception
            AWSSec3V1V1V2V2V3V3 = AWSSec3V1V1V2V2V3V3 & "//"
        End Try

        Try
            If m_Number_Of_Days_Horiz_Saw_less_1000m = "" Then
                AWSSec3V1V1V2V2V3V3 = AWSSec3V1V1V2V2V3V3 & "//"
            Else
                AWSSec3V1V1V2V2V3V3 = AWSSec3V1V1V2V2V3V3 & Format(WholeCount(m_Number_Of_Days_Horiz_Saw_less_1000m), "00")
            End If
        Catch ex As Exception
            AWSSec3V1V1V2V2V3V3 = AWSSec3V1V1V2V2V3V3 & "//"
        End Try

        Return AWSSec3V1V1V2V2V3V3

    End Function

    ''' <summary>
    ''' Turns count text into an Integer and throws for anything that is not a whole number. Every
    ''' caller wraps the call in a Try, so any exception from here becomes "//" in that slot.
    ''' </summary>
    Private Function WholeCount(ByVal Value As String) As Integer
        ' CDbl parses using the current culture settings and throws InvalidCastException for text
        ' that is not a number, such as "abc". Text such as "3.0" or " 4 " parses to a whole value
        ' and is accepted.
        Dim Count As Double = CDbl(Value)
        ' This rejects fractions. For example, "2.5" floors to 2, which differs from 2.5, so a
        ' FormatException is raised and the caller writes "//".
        If Count <> Math.Floor(Count) Then
            Throw New FormatException()
        End If
        ' A whole value can still exceed the Integer range. For example, "3E10" passes the floor
        ' test, but CInt then throws OverflowException, which the callers also catch and write as
        ' "//".
        Return CInt(Count)
    End Function


End Class
