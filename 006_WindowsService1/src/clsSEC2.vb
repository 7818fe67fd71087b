''' <summary>
''' Builds one text line for a coded report section from monthly station values that callers store
''' as strings in the properties. Generate is the only public method besides the property accessors;
''' it calls the private group builders in a fixed order. Each builder reads a few properties and
''' returns a space-led group, such as " 1" plus four digits, or an empty string when its inputs are
''' blank. When Section2_Insert is True and at least one group is non-empty, the groups are joined
''' behind the prefix "222"; otherwise the result is empty. Input that fails to convert yields
''' slash-filled placeholders instead of an exception.
''' </summary>
Public Class clsSEC2

    ''' <summary>
    ''' Every value below is held as a string, and the builders treat Nothing the same as "" because
    ''' VB string equality compares Nothing as empty, so an unset property counts as blank.
    ''' </summary>
    Private m_Section2_Insert As Boolean
    Private m_Start_Ref_Year As String
    Private m_End_Ref_Year As String

    Private m_QFF_Monthly_Average As String
    Private m_QFE_Monthly_Average As String
    Private m_AirTemp_Monthly_Average As String
    Private m_AirTemp_Monthly_Standard_Daviation As String
    Private m_AirTemp_Min_Monthly_Average As String
    Private m_AirTemp_Max_Monthly_Average As String
    Private m_Evaporation_Pressure_Monthly_Average As String
    Private m_Rain_Amount_Monthly_Sum As String
    Private m_Rain_Redundancy As String
    Private m_Rainy_Days_Number As String
    Private m_Sunshine_Average_in_30_Yearsas As String

    Private m_Num_Of_Normal_Pressure_Without_ref As String
    Private m_Num_Of_Air_Temperature_Without_ref As String
    Private m_Num_Of_Max_Temperature_Without_ref As String
    Private m_Num_Of_Min_Temperature_Without_ref As String

    ''' <summary>
    ''' These three counts feed the group led by " 9", in this order, two digits each.
    ''' </summary>
    Private m_Num_Of_Evaporation_Pressure_Without_ref As String
    Private m_Num_Of_Rain_Without_ref As String
    Private m_Num_Of_Sunshine_Without_ref As String

    Public Property Num_Of_Sunshine_Without_ref() As String
        Get
            Return m_Num_Of_Sunshine_Without_ref
        End Get
        Set(ByVal Value As String)
            m_Num_Of_Sunshine_Without_ref = Value
        End Set
    End Property

    Public Property Num_Of_Rain_Without_ref() As String
        Get
            Return m_Num_Of_Rain_Without_ref
        End Get
        Set(ByVal Value As String)
            m_Num_Of_Rain_Without_ref = Value
        End Set
    End Property

    Public Property Num_Of_Evaporation_Pressure_Without_ref() As String
        Get
            Return m_Num_Of_Evaporation_Pressure_Without_ref
        End Get
        Set(ByVal Value As String)
            m_Num_Of_Evaporation_Pressure_Without_ref = Value
        End Set
    End Property


    Public Property Num_Of_Max_Temperature_Without_ref() As String
        Get
            Return m_Num_Of_Max_Temperature_Without_ref
        End Get
        Set(ByVal Value As String)
            m_Num_Of_Max_Temperature_Without_ref = Value
        End Set
    End Property

    Public Property Num_Of_Air_Temperature_Without_ref() As String
        Get
            Return m_Num_Of_Air_Temperature_Without_ref
        End Get
        Set(ByVal Value As String)
            m_Num_Of_Air_Temperature_Without_ref = Value
        End Set
    End Property

    Public Property Num_Of_Normal_Pressure_Without_ref() As String
        Get
            Return m_Num_Of_Normal_Pressure_Without_ref
        End Get
        Set(ByVal Value As String)
            m_Num_Of_Normal_Pressure_Without_ref = Value
        End Set
    End Property

    Public Property Sunshine_Average_in_30_Yearsas() As String
        Get
            Return m_Sunshine_Average_in_30_Yearsas
        End Get
        Set(ByVal Value As String)
            m_Sunshine_Average_in_30_Yearsas = Value
        End Set
    End Property

    Public Property Start_Ref_Year() As String
        Get
            Return m_Start_Ref_Year
        End Get
        Set(ByVal Value As String)
            m_Start_Ref_Year = Value
        End Set
    End Property

    Public Property End_Ref_Year() As String
        Get
            Return m_End_Ref_Year
        End Get
        Set(ByVal Value As String)
            m_End_Ref_Year = Value
        End Set
    End Property

    ''' <summary>
    ''' Master switch read first by Generate; when False the result is empty whatever the other
    ''' values hold.
    ''' </summary>
    Public Property Section2_Insert() As Boolean
        Get
            Return m_Section2_Insert
        End Get
        Set(ByVal Value As Boolean)
            m_Section2_Insert = Value
        End Set
    End Property

    Public Property Rainy_Days_Number() As String
        Get
            Return m_Rainy_Days_Number
        End Get
        Set(ByVal Value As String)
            m_Rainy_Days_Number = Value
        End Set
    End Property

    ''' <summary>
    ''' Inserted verbatim and unformatted between the rain total and the rainy-day count in the
    ''' group led by " 6", and only when that count is non-blank.
    ''' </summary>
    Public Property Rain_Redundancy() As String
        Get
            Return m_Rain_Redundancy
        End Get
        Set(ByVal Value As String)
            m_Rain_Redundancy = Value
        End Set
    End Property

    Public Property Rain_Amount_Monthly_Sum() As String
        Get
            Return m_Rain_Amount_Monthly_Sum
        End Get
        Set(ByVal Value As String)
            m_Rain_Amount_Monthly_Sum = Value
        End Set
    End Property

    Public Property Evaporation_Pressure_Monthly_Average() As String
        Get
            Return m_Evaporation_Pressure_Monthly_Average
        End Get
        Set(ByVal Value As String)
            m_Evaporation_Pressure_Monthly_Average = Value
        End Set
    End Property

    Public Property AirTemp_Max_Monthly_Average() As String
        Get
            Return m_AirTemp_Max_Monthly_Average
        End Get
        Set(ByVal Value As String)
            m_AirTemp_Max_Monthly_Average = Value
        End Set
    End Property

    Public Property AirTemp_Min_Monthly_Average() As String
        Get
            Return m_AirTemp_Min_Monthly_Average
        End Get
        Set(ByVal Value As String)
            m_AirTemp_Min_Monthly_Average = Value
        End Set
    End Property

    Public Property AirTemp_Monthly_Standard_Daviation() As String
        Get
            Return m_AirTemp_Monthly_Standard_Daviation
        End Get
        Set(ByVal Value As String)
            m_AirTemp_Monthly_Standard_Daviation = Value
        End Set
    End Property

    Public Property AirTemp_Monthly_Average() As String
        Get
            Return m_AirTemp_Monthly_Average
        End Get
        Set(ByVal Value As String)
            m_AirTemp_Monthly_Average = Value
        End Set
    End Property

    Public Property QFE_Monthly_Average() As String
        Get
            Return m_QFE_Monthly_Average
        End Get
        Set(ByVal Value As String)
            m_QFE_Monthly_Average = Value
        End Set
    End Property

    Public Property QFF_Monthly_Average() As String
        Get
            Return m_QFF_Monthly_Average
        End Get
        Set(ByVal Value As String)
            m_QFF_Monthly_Average = Value
        End Set
    End Property


    ''' <summary>
    ''' Each builder only reads properties, so calling them once for the emptiness test and again
    ''' for concatenation gives the same text both times. Because P0P0P0P0 is listed before PPPP,
    ''' the groups come out led by 0, 1, 2 and so on up to 9.
    ''' </summary>
    Public Function Generate() As String

        Dim sl_Line As String = ""

        If Section2_Insert() = True Then
            ' The prefix is never emitted on its own: if every group is blank, the whole line is
            ' empty.
            If YbYbYcYc() = "" And P0P0P0P0() = "" And PPPP() = "" And SnTTTStStSt() = "" And SnTxTxTxSnTnTnTn() = "" And eee() = "" And _
                R1R1R1R1NrNr() = "" And S1S1S1() = "" And YpYpYtYtYtxYtx() = "" And YeYeYrYrYsYs() = "" Then
                Return ""
            Else
                ' For reference years 1961 and 1990 and a QFF of 1013, with everything else blank,
                ' this gives "222 06190 20130".
                sl_Line = "222" & YbYbYcYc() & P0P0P0P0() & PPPP() & SnTTTStStSt() & SnTxTxTxSnTnTnTn() & eee() & R1R1R1R1NrNr() & S1S1S1() & YpYpYtYtYtxYtx() & YeYeYrYrYsYs()
                Return sl_Line
            End If
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' The group led by " 0" holds the last two digits of each reference year, with "//" for a
    ''' blank year. For example, 1961 and 1990 give " 06190", and a blank start with 1990 gives "
    ''' 0//90". Only when both years are blank is the group dropped.
    ''' </summary>
    Private Function YbYbYcYc() As String
        Dim sl_Line As String

        Try
            If Start_Ref_Year() = "" And End_Ref_Year() = "" Then
                Return ""
            ElseIf Start_Ref_Year() = "" Then
                sl_Line = " 0" & "//"
            Else
                sl_Line = " 0" & Microsoft.VisualBasic.Right(Start_Ref_Year(), 2)
            End If
        Catch ex As Exception
            sl_Line = " 0" & "//"
        End Try

        ' Once the start part exists, the end part is always appended, so the group always has
        ' both halves.
        Try
            If End_Ref_Year() = "" Then
                sl_Line = sl_Line & "//"
            Else
                sl_Line = sl_Line & Microsoft.VisualBasic.Right(End_Ref_Year(), 2)
            End If
        Catch ex As Exception
            sl_Line = sl_Line & "//"
        End Try

        Return sl_Line
    End Function

    ''' <summary>
    ''' Writes the pressure in tenths as four digits after " 2". From 1000 upward, the leading digit
    ''' of the tenths is cut off by taking the text from its second character. For example, 1013
    ''' gives 10130, then "0130", so the group is " 20130". Unparsable text lands in the Catch and
    ''' yields " 2////".
    ''' </summary>
    Private Function PPPP() As String
        Dim sl_Line As String
        Try
            If QFF_Monthly_Average() = "" Then
                sl_Line = ""
            ElseIf CDbl(QFF_Monthly_Average()) >= 1000 Then
                Dim QFF As String = (QFF_Monthly_Average() * 10).ToString()
                sl_Line = " 2" & Format(CInt(Mid(QFF, 2, QFF.Length - 1)), "0000")
            Else
                ' Values below 1000 keep all four digits of the tenths: 987.6 gives "9876".
                sl_Line = " 2" & Format(CInt(QFF_Monthly_Average() * 10), "0000")
            End If
        Catch ex As Exception
            sl_Line = " 2////"
        End Try

        Return sl_Line
    End Function

    ''' <summary>
    ''' Uses the same encoding as PPPP, but reads QFE and uses the marker " 1". For example, 995.4
    ''' gives " 19954" and 1002 gives 10020, then " 10020" after dropping the leading digit.
    ''' </summary>
    Private Function P0P0P0P0() As String
        Dim sl_Line As String
        Try
            If QFE_Monthly_Average() = "" Then
                sl_Line = ""
            ElseIf CDbl(QFE_Monthly_Average()) >= 1000 Then
                Dim QFE As String = (QFE_Monthly_Average() * 10).ToString()
                sl_Line = " 1" & Format(CInt(Mid(QFE, 2, QFE.Length - 1)), "0000")
            Else
                sl_Line = " 1" & Format(CInt(QFE_Monthly_Average() * 10), "0000")
            End If
        Catch ex As Exception
            sl_Line = " 1////"
        End Try

        Return sl_Line

    End Function

    ''' <summary>
    ''' The group led by " 3" is a sign digit (0 for zero or above, 1 below), then the mean in
    ''' tenths as three digits, then the standard deviation in tenths. For -5.3 and 2.4, -53 becomes
    ''' " 31053" followed by "024". A blank mean drops the whole group, even when a deviation is
    ''' set.
    ''' </summary>
    Private Function SnTTTStStSt() As String

        Dim sl_Line As String = ""

        Try
            If AirTemp_Monthly_Average() = "" Then
                Return ""
            ElseIf AirTemp_Monthly_Average() >= 0 Then
                sl_Line = " 30" & Format(CInt(AirTemp_Monthly_Average() * 10), "000")
            Else
                sl_Line = " 31" & Format(Math.Abs(CInt(AirTemp_Monthly_Average() * 10)), "000")
            End If
        Catch ex As Exception
            ' The deviation is still appended after this placeholder, giving for example "
            ' 3////024".
            sl_Line = " 3////"
        End Try

        Try
            If AirTemp_Monthly_Standard_Daviation() = "" Then
                sl_Line = sl_Line & "///"
            ElseIf AirTemp_Monthly_Standard_Daviation >= 0 Then
                sl_Line = sl_Line & Format(CInt(AirTemp_Monthly_Standard_Daviation() * 10), "000")
            Else
                sl_Line = sl_Line & Format(Math.Abs(CInt(AirTemp_Monthly_Standard_Daviation() * 10)), "000")
            End If
        Catch ex As Exception
            sl_Line = sl_Line & "///"
        End Try

        Return sl_Line

    End Function

    ''' <summary>
    ''' The group led by " 4" is a sign digit plus three tenths digits for the mean maximum, then
    ''' the same for the mean minimum. For example, 12.4 and -3.1 give " 40124" then "1031". A blank
    ''' or failing half becomes "////" while the other half is kept, and if both are blank the group
    ''' is dropped.
    ''' </summary>
    Private Function SnTxTxTxSnTnTnTn() As String
        Dim sl_Line As String = ""
        Try
            If AirTemp_Max_Monthly_Average() = "" And AirTemp_Min_Monthly_Average() = "" Then
                Return ""
            ElseIf AirTemp_Max_Monthly_Average() = "" Then
                sl_Line = " 4" & "////"
            ElseIf AirTemp_Max_Monthly_Average() >= 0 Then
                sl_Line = " 40" & Format(CInt(AirTemp_Max_Monthly_Average() * 10), "000")
            Else
                sl_Line = " 41" & Format(Math.Abs(CInt(AirTemp_Max_Monthly_Average() * 10)), "000")
            End If
        Catch ex As Exception
            sl_Line = " 4" & "////"
        End Try

        Try
            If AirTemp_Min_Monthly_Average() = "" Then
                sl_Line = sl_Line & "////"
            ElseIf AirTemp_Min_Monthly_Average() >= 0 Then
                sl_Line = sl_Line & "0" & Format(CInt(AirTemp_Min_Monthly_Average() * 10), "000")
            Else
                sl_Line = sl_Line & "1" & Format(Math.Abs(CInt(AirTemp_Min_Monthly_Average() * 10)), "000")
            End If
        Catch ex As Exception
            sl_Line = sl_Line & "////"
        End Try

        Return sl_Line
    End Function

    ''' <summary>
    ''' Writes three digits of tenths after " 5", so 12.3 gives " 5123". Format pads to three digits
    ''' but does not cut, so 100.0 or more yields four digits.
    ''' </summary>
    Private Function eee() As String
        Dim sl_Line As String = ""

        Try
            If Evaporation_Pressure_Monthly_Average() = "" Then
                sl_Line = ""
            Else
                sl_Line = " 5" & Format(CInt(Evaporation_Pressure_Monthly_Average() * 10), "000")
            End If
        Catch ex As Exception
            sl_Line = " 5" & "///"
        End Try

        Return sl_Line
    End Function

    ''' <summary>
    ''' The group led by " 6" is the monthly rain total as four whole digits, then Rain_Redundancy
    ''' and the rainy-day count as two digits. Rounding is done by CInt, which rounds halves to
    ''' even, so 45.6 gives " 60046" and 2.5 gives " 60002".
    ''' </summary>
    Private Function R1R1R1R1NrNr() As String
        Dim sl_Line As String = ""
        Try
            If Rain_Amount_Monthly_Sum() = "" Then
                Return ""
            ElseIf Rain_Amount_Monthly_Sum() = "0" Then
                sl_Line = " 60000"
            ElseIf CDbl(Rain_Amount_Monthly_Sum()) < 1 Then
                sl_Line = " 69999"
            ElseIf CDbl(Rain_Amount_Monthly_Sum()) > 8898 Then
                sl_Line = " 68898"
            Else
                sl_Line = " 6" & Format(CInt(Rain_Amount_Monthly_Sum()), "0000")
            End If
        Catch ex As Exception
            sl_Line = " 6" & "////"
        End Try
        Try
            ' With a blank count, the Rain_Redundancy text is dropped too and only "//" is
            ' appended, as in " 60046//". With Rain_Redundancy "3" and a count of 7, the group is
            ' " 60046307".
            If Rainy_Days_Number() = "" Then
                sl_Line = sl_Line & "//"
            Else
                sl_Line = sl_Line & Rain_Redundancy() & Format(CInt(Rainy_Days_Number()), "00")
            End If
        Catch ex As Exception
            sl_Line = sl_Line & "//"
        End Try

        Return sl_Line

    End Function

    ''' <summary>
    ''' Sunshine is rounded to a whole number by CInt and padded to three digits after " 7", so
    ''' 182.6 gives " 7183".
    ''' </summary>
    Private Function S1S1S1() As String
        Dim sl_Line As String
        Try
            If Sunshine_Average_in_30_Yearsas() = "" Then
                sl_Line = ""
            Else
                sl_Line = " 7" & Format(CInt(Sunshine_Average_in_30_Yearsas()), "000")
            End If
        Catch ex As Exception
            sl_Line = " 7" & "///"
        End Try

        Return sl_Line
    End Function

    ''' <summary>
    ''' The group led by " 8" is emitted when any of its three counts is set. Each count becomes two
    ''' digits or "//", so 3, blank and 12 give " 803//12".
    ''' </summary>
    Private Function YpYpYtYtYtxYtx() As String
        Dim sl_Line As String = ""
        If Num_Of_Normal_Pressure_Without_ref() = "" And Num_Of_Air_Temperature_Without_ref() = "" And Num_Of_Max_Temperature_Without_ref() = "" Then
            Return ""
        Else
            Try
                If Num_Of_Normal_Pressure_Without_ref() = "" Then
                    sl_Line = " 8" & "//"
                Else
                    sl_Line = " 8" & Format(CInt(Num_Of_Normal_Pressure_Without_ref()), "00")
                End If
            Catch ex As Exception
                sl_Line = " 8" & "//"
            End Try

            Try
                If Num_Of_Air_Temperature_Without_ref() = "" Then
                    sl_Line = sl_Line & "//"
                Else
                    sl_Line = sl_Line & Format(CInt(Num_Of_Air_Temperature_Without_ref()), "00")
                End If
            Catch ex As Exception
                sl_Line = sl_Line & "//"
            End Try

            Try
                If Num_Of_Max_Temperature_Without_ref() = "" Then
                    sl_Line = sl_Line & "//"
                Else
                    sl_Line = sl_Line & Format(CInt(Num_Of_Max_Temperature_Without_ref()), "00")
                End If
            Catch ex As Exception
                sl_Line = sl_Line & "//"
            End Try

            Return sl_Line
        End If
    End Function

    ''' <summary>
    ''' Follows the same shape as the group led by " 8", for the evaporation, rain and sunshine
    ''' counts behind " 9". The all-blank check sits inside the first Try, and its Return leaves the
    ''' function directly, skipping the later Try blocks.
    ''' </summary>
    Private Function YeYeYrYrYsYs() As String
        Dim sl_Line As String = ""
        Try
            If Num_Of_Evaporation_Pressure_Without_ref() = "" And Num_Of_Rain_Without_ref() = "" And Num_Of_Sunshine_Without_ref() = "" Then
                Return ""
            End If
            If Num_Of_Evaporation_Pressure_Without_ref() = "" Then
                sl_Line = " 9" & "//"
            Else
                sl_Line = " 9" & Format(CInt(Num_Of_Evaporation_Pressure_Without_ref()), "00")
            End If
        Catch ex As Exception
            sl_Line = " 9" & "//"
        End Try

        Try
            If Num_Of_Rain_Without_ref() = "" Then
                sl_Line = sl_Line & "//"
            Else
                sl_Line = sl_Line & Format(CInt(Num_Of_Rain_Without_ref()), "00")
            End If
        Catch ex As Exception
            sl_Line = sl_Line & "//"
        End Try

        Try
            If Num_Of_Sunshine_Without_ref() = "" Then
                sl_Line = sl_Line & "//"
            Else
                sl_Line = sl_Line & Format(CInt(Num_Of_Sunshine_Without_ref()), "00")
            End If
        Catch ex As Exception
            sl_Line = sl_Line & "//"
        End Try

        Return sl_Line
    End Function

End Class
