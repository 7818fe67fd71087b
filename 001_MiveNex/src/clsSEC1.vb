' Turns monthly station statistics, all held as strings, into the "111" group sequence of a CLIMAT
' section 1. Callers set the properties. Generate then calls one private formatter per group in a
' fixed order and joins what they return. Each formatter starts its output with its own space and
' group digit, from 1 to 9. Most formatters treat "1111" or an empty primary value as "omit this
' group". Conversion failures are caught inside each formatter and written as slashes. Option
' Compare Text makes the string tests in this file ignore case.
Option Compare Text
Public Class clsSEC1

    ''' <summary>
    ''' Each m_ field is Public as well as exposed through a property, so callers can set either
    ''' one. The formatters read the fields directly.
    ''' </summary>
    Public m_QFF_Monthly_Average As String
    Public Property QFF_Monthly_Average() As String
        Get
            Return m_QFF_Monthly_Average
        End Get
        Set(ByVal value As String)
            m_QFF_Monthly_Average = value
        End Set
    End Property
    Public m_QFE_Monthly_Average As String
    Public Property QFE_Monthly_Average() As String
        Get
            Return m_QFE_Monthly_Average
        End Get
        Set(ByVal value As String)
            m_QFE_Monthly_Average = value
        End Set
    End Property
    Public m_AirTemp_Monthly_Average As String
    Public Property AirTemp_Monthly_Average() As String
        Get
            Return m_AirTemp_Monthly_Average
        End Get
        Set(ByVal value As String)
            m_AirTemp_Monthly_Average = value
        End Set
    End Property
    Public m_AirTemp_Monthly_Standard_Daviation As String
    Public Property AirTemp_Monthly_Standard_Daviation() As String
        Get
            Return m_AirTemp_Monthly_Standard_Daviation
        End Get
        Set(ByVal value As String)
            m_AirTemp_Monthly_Standard_Daviation = value
        End Set
    End Property
    Public m_AirTemp_Min_Monthly_Average As String
    Public Property AirTemp_Min_Monthly_Average() As String
        Get
            Return m_AirTemp_Min_Monthly_Average
        End Get
        Set(ByVal value As String)
            m_AirTemp_Min_Monthly_Average = value
        End Set
    End Property
    Public m_AirTemp_Max_Monthly_Average As String
    Public Property AirTemp_Max_Monthly_Average() As String
        Get
            Return m_AirTemp_Max_Monthly_Average
        End Get
        Set(ByVal value As String)
            m_AirTemp_Max_Monthly_Average = value
        End Set
    End Property
    Public m_Evaporation_Pressure_Monthly_Average As String
    Public Property Evaporation_Pressure_Monthly_Average() As String
        Get
            Return m_Evaporation_Pressure_Monthly_Average
        End Get
        Set(ByVal value As String)
            m_Evaporation_Pressure_Monthly_Average = value
        End Set
    End Property
    Public m_Rain_Amount_Monthly_Sum As String
    Public Property Rain_Amount_Monthly_Sum() As String
        Get
            Return m_Rain_Amount_Monthly_Sum
        End Get
        Set(ByVal value As String)
            m_Rain_Amount_Monthly_Sum = value
        End Set
    End Property
    Public m_Rain_Redundancy As String
    Public Property Rain_Redundancy() As String
        Get
            Return m_Rain_Redundancy
        End Get
        Set(ByVal value As String)
            m_Rain_Redundancy = value
        End Set
    End Property
    Public m_Rainy_Days_Number As String
    Public Property Rainy_Days_Number() As String
        Get
            Return m_Rainy_Days_Number
        End Get
        Set(ByVal value As String)
            m_Rainy_Days_Number = value
        End Set
    End Property
    Public m_SunShine As String
    Public Property SunShine() As String
        Get
            Return m_SunShine
        End Get
        Set(ByVal value As String)
            m_SunShine = value
        End Set
    End Property
    Public m_SunShinePercent As String
    Public Property SunShinePercent() As String
        Get
            Return m_SunShinePercent
        End Get
        Set(ByVal value As String)
            m_SunShinePercent = value
        End Set
    End Property
    Public m_Missing_Temperature As String
    Public Property Missing_Temperature() As String
        Get
            Return m_Missing_Temperature
        End Get
        Set(ByVal value As String)
            m_Missing_Temperature = value
        End Set
    End Property
    Public m_Missing_Air_Pressure As String
    Public Property Missing_Air_Pressure() As String
        Get
            Return m_Missing_Air_Pressure
        End Get
        Set(ByVal value As String)
            m_Missing_Air_Pressure = value
        End Set
    End Property
    Public m_Lost_Days_From_Min_Temp As String
    Public Property Lost_Days_From_Min_Temp() As String
        Get
            Return m_Lost_Days_From_Min_Temp
        End Get
        Set(ByVal value As String)
            m_Lost_Days_From_Min_Temp = value
        End Set
    End Property
    Public m_Lost_Days_From_Max_Temp As String
    Public Property Lost_Days_From_Max_Temp() As String
        Get
            Return m_Lost_Days_From_Max_Temp
        End Get
        Set(ByVal value As String)
            m_Lost_Days_From_Max_Temp = value
        End Set
    End Property
    Public m_Lost_Days_From_Evaporation_Pressure As String
    Public Property Lost_Days_From_Evaporation_Pressure() As String
        Get
            Return m_Lost_Days_From_Evaporation_Pressure
        End Get
        Set(ByVal value As String)
            m_Lost_Days_From_Evaporation_Pressure = value
        End Set
    End Property
    Public m_Lost_Days_From_Rain As String
    Public Property Lost_Days_From_Rain() As String
        Get
            Return m_Lost_Days_From_Rain
        End Get
        Set(ByVal value As String)
            m_Lost_Days_From_Rain = value
        End Set
    End Property
    Public m_Lost_Days_From_Sunshine As String
    Public Property Lost_Days_From_Sunshine() As String
        Get
            Return m_Lost_Days_From_Sunshine
        End Get
        Set(ByVal value As String)
            m_Lost_Days_From_Sunshine = value
        End Set
    End Property

    ''' <summary>
    ''' An omitted group adds nothing, so the groups that remain close up behind "111". The trailing
    ''' space separates this section from the next one that clsCLIMAT appends.
    ''' </summary>
    Public Function Generate() As String
        Dim strCLIMAT_SEC1 As String = ""
        ''Data Group Form 1
        strCLIMAT_SEC1 = _
                "111" & _
                P0P0P0P0() & _
                PPPP() & _
                SnTTTStStSt() & _
                SnTxTxTxSnTnTnTn() & _
                eee() & _
                R1R1R1R1RdNrNr() & _
                S1S1S1PsPsPs() & _
                MpMpMtMtMtxMtn() & _
                MeMeMrMrMsMs() & _
                " "

        ''Add Group to Data Form 1
        Return strCLIMAT_SEC1
    End Function
    ''' <summary>
    ''' Group 2 holds the mean QFF in tenths, written as four digits. "1111" or an empty value omits
    ''' the group, and a non-numeric value yields " 2////".
    ''' </summary>
    Private Function PPPP() As String
        If m_QFF_Monthly_Average = "1111" Then
            Return ""
        End If
        Try
            ' An unset field is Nothing, and VB string comparison treats Nothing as equal to "",
            ' so an unset field also omits the group.
            If m_QFF_Monthly_Average = "" Then Return ""
            ' VB converts the string to Double for this comparison. A non-numeric string throws
            ' and lands in the Catch.
            If m_QFF_Monthly_Average >= 1000 Then
                ' Takes the tenths value as text so Mid can drop its leading digit.
                ' For example, 1013.2 becomes "10132", then "0132", giving " 20132".
                Dim strTenths As String = m_QFF_Monthly_Average * 10
                ' Fractional tenths stay in the string and are rounded by CInt, half to even. For
                ' example, 1013.25 gives "10132.5", then "0132.5", then 132.
                Return " 2" & Format(CInt(Mid(strTenths, 2, strTenths.Length - 1)), "0000")
            Else
                ' Values below 1000 are coded in tenths as they are, e.g. 998.7 gives " 29987".
                Return " 2" & Format(CInt(m_QFF_Monthly_Average * 10), "0000")
            End If
        Catch ex As Exception
            Return " 2////"
        End Try
    End Function
    ''' <summary>
    ''' Group 1 uses the same coding as PPPP, applied to the QFE value with indicator 1. For
    ''' example, 1002.4 gives "10024", then "0024", so the output is " 10024".
    ''' </summary>
    Private Function P0P0P0P0() As String
        If m_QFE_Monthly_Average = "1111" Then Return ""
        Try
            If m_QFE_Monthly_Average = "" Then Return ""
            If m_QFE_Monthly_Average >= 1000 Then
                Dim strTenths As String = (m_QFE_Monthly_Average * 10).ToString()
                Return " 1" & Format(CInt(Mid(strTenths, 2, strTenths.Length - 1)), "0000")
            Else
                Return " 1" & Format(CInt(m_QFE_Monthly_Average * 10), "0000")
            End If
        Catch ex As Exception
            Return " 1////"
        End Try
    End Function
    ''' <summary>
    ''' Group 3 writes a sign digit (0 for zero or above, 1 for below zero), then the absolute mean
    ''' temperature in tenths as three digits, then the deviation in tenths. For example, -4.3 and
    ''' 2.1 give " 31043021".
    ''' </summary>
    Private Function SnTTTStStSt() As String
        If m_AirTemp_Monthly_Average = "1111" Then Return ""
        Try
            If m_AirTemp_Monthly_Average = "" Then Return ""
            ' CInt rounds half to even, so 12.25 becomes 122 tenths.
            If m_AirTemp_Monthly_Average >= 0 Then
                SnTTTStStSt = " 30" & Format(CInt(m_AirTemp_Monthly_Average * 10), "000")
            Else
                SnTTTStStSt = " 31" & Format(Math.Abs(CInt(m_AirTemp_Monthly_Average * 10)), "000")
            End If
        Catch ex As Exception
            ' A failed mean still carries on to the deviation part. " 3////" is as long as " 30"
            ' plus three digits, so the group keeps its width.
            SnTTTStStSt = " 3////"
        End Try
        Try
            ' An empty deviation writes "///" but keeps the temperature. An empty mean, by
            ' contrast, drops the whole group at the top.
            If m_AirTemp_Monthly_Standard_Daviation = "" Then
                SnTTTStStSt = SnTTTStStSt & "///"
            Else
                ' The deviation gets no sign digit. A negative value is written as its magnitude,
                ' so -1.5 gives "015".
                If m_AirTemp_Monthly_Standard_Daviation >= 0 Then
                    SnTTTStStSt = SnTTTStStSt & Format(CInt(m_AirTemp_Monthly_Standard_Daviation * 10), "000")
                Else
                    SnTTTStStSt = SnTTTStStSt & Format(Math.Abs(CInt(m_AirTemp_Monthly_Standard_Daviation * 10)), "000")
                End If
            End If
        Catch ex As Exception
            SnTTTStStSt = SnTTTStStSt & "///"
        End Try
    End Function
    ''' <summary>
    ''' Group 4 holds the mean of the maxima, then the mean of the minima, each as a sign digit plus
    ''' three tenths digits. For example, 25.3 and -2.0 give " 402531020".
    ''' </summary>
    Private Function SnTxTxTxSnTnTnTn() As String
        ' The group is dropped only when both values are empty or both are "1111". If only one is
        ' missing, that half becomes slashes and the other half is still written.
        If m_AirTemp_Max_Monthly_Average = "" And m_AirTemp_Min_Monthly_Average = "" Then
            Return ""
        End If
        If m_AirTemp_Max_Monthly_Average = "1111" And m_AirTemp_Min_Monthly_Average = "1111" Then Return ""
        ' The maximum has no "-" case of its own. A "-" maximum fails conversion inside the Try
        ' and also becomes " 4////".
        If m_AirTemp_Max_Monthly_Average = "1111" Then
            SnTxTxTxSnTnTnTn = " 4////"
        Else
            Try
                If m_AirTemp_Max_Monthly_Average = "" Then
                    SnTxTxTxSnTnTnTn = " 4////"
                ElseIf m_AirTemp_Max_Monthly_Average >= 0 Then
                    SnTxTxTxSnTnTnTn = " 40" & Format(CInt(m_AirTemp_Max_Monthly_Average * 10), "000")
                Else
                    SnTxTxTxSnTnTnTn = " 41" & Format(Math.Abs(CInt(m_AirTemp_Max_Monthly_Average * 10)), "000")
                End If
            Catch ex As Exception
                SnTxTxTxSnTnTnTn = " 4////"
            End Try
        End If
        ' For the minimum, "-" or "1111" stands in for a missing value and writes four slashes.
        If m_AirTemp_Min_Monthly_Average = "-" Or m_AirTemp_Min_Monthly_Average = "1111" Then
            SnTxTxTxSnTnTnTn = SnTxTxTxSnTnTnTn & "////"
        Else
            Try
                If m_AirTemp_Min_Monthly_Average = "" Then
                    SnTxTxTxSnTnTnTn = SnTxTxTxSnTnTnTn & "////"
                ElseIf m_AirTemp_Min_Monthly_Average >= 0 Then
                    SnTxTxTxSnTnTnTn = SnTxTxTxSnTnTnTn & "0" & Format(CInt(m_AirTemp_Min_Monthly_Average * 10), "000")
                Else
                    SnTxTxTxSnTnTnTn = SnTxTxTxSnTnTnTn & "1" & Format(Math.Abs(CInt(m_AirTemp_Min_Monthly_Average * 10)), "000")
                End If
            Catch ex As Exception
                SnTxTxTxSnTnTnTn = SnTxTxTxSnTnTnTn & "////"
            End Try
        End If
    End Function
    ''' <summary>
    ''' Group 5 writes the value in tenths with no sign digit, so 12.4 gives " 5124". "1111" or an
    ''' empty value omits the group.
    ''' </summary>
    Private Function eee() As String
        If m_Evaporation_Pressure_Monthly_Average = "1111" Then Return ""
        Try
            If m_Evaporation_Pressure_Monthly_Average = "" Then Return ""
            Return " 5" & Format(CInt(m_Evaporation_Pressure_Monthly_Average * 10), "000")
        Catch ex As Exception
            Return " 5///"
        End Try
    End Function
    ''' <summary>
    ''' Group 6 holds the rain total, then a one-digit redundancy value, then a two-digit rainy-day
    ''' count. For example, 45.6, "1" and "7" give " 6004617", because CInt rounds 45.6 to 46.
    ''' </summary>
    Private Function R1R1R1R1RdNrNr() As String
        Dim Functionresult As String = ""
        If m_Rain_Amount_Monthly_Sum = "1111" Then Return ""
        Try
            ' Only an empty or "1111" total drops the group. Missing redundancy or day values are
            ' padded with slashes instead.
            If m_Rain_Amount_Monthly_Sum = "" Then Return ""
            ' Any zero value, such as "0" or "0.0", codes as 0000. Other totals under 1 code
            ' as 9999.
            If CDbl(m_Rain_Amount_Monthly_Sum) = 0 Then
                Functionresult = " 60000"
            ElseIf CDbl(m_Rain_Amount_Monthly_Sum) < 1 Then
                Functionresult = " 69999"
            ElseIf CDbl(m_Rain_Amount_Monthly_Sum) > 8898 Then
                Functionresult = " 68898"
            Else
                Functionresult = " 6" & Format(CInt(m_Rain_Amount_Monthly_Sum), "0000")
            End If
        Catch ex As Exception
            ' After a failed total, the redundancy and day parts are still appended behind "
            ' 6////".
            Functionresult = " 6////"
        End Try
        Try
            If m_Rain_Redundancy = "" Then
                Functionresult = Functionresult & "/"
            Else
                Functionresult = Functionresult & Format(CInt(m_Rain_Redundancy), "0")
            End If
        Catch ex As Exception
            Functionresult = Functionresult & "/"
        End Try
        ' "-" marks the rainy-day count as missing and writes two slashes.
        If m_Rainy_Days_Number = "-" Then
            Functionresult = Functionresult & "//"
        Else
            Try
                If m_Rainy_Days_Number = "" Then
                    Functionresult = Functionresult & "//"
                Else
                    Functionresult = Functionresult & Format(CInt(m_Rainy_Days_Number), "00")
                End If
            Catch ex As Exception
                Functionresult = Functionresult & "//"
            End Try
        End If
        Return Functionresult
    End Function
    ''' <summary>
    ''' Group 7 writes the sunshine value as three digits, then the percentage as three digits. For
    ''' example, "182" and "64" give " 7182064". Only the sunshine value can omit the group.
    ''' </summary>
    Private Function S1S1S1PsPsPs() As String
        Dim Functionresult As String = ""
        If m_SunShine = "1111" Then Return ""
        Try
            If m_SunShine = "" Then Return ""
            Functionresult = " 7" & Format(CInt(m_SunShine), "000")
        Catch ex As Exception
            Functionresult = " 7///"
        End Try
        Try
            If m_SunShinePercent = "" Then
                Functionresult = Functionresult & "///"
            Else
                Functionresult = Functionresult & Format(CInt(m_SunShinePercent), "000")
            End If
        Catch ex As Exception
            Functionresult = Functionresult & "///"
        End Try
        Return Functionresult

    End Function
    ''' <summary>
    ''' Group 8 is always written, even when every input is empty, which gives " 8//////". It holds
    ''' two digits for the pressure count, two for the temperature count, then one digit for the
    ''' maximum and one for the minimum.
    ''' </summary>
    Private Function MpMpMtMtMtxMtn() As String
        Dim Functionresult As String = ""
        Try
            If m_Missing_Air_Pressure = "" Then
                Functionresult = " 8//"
            Else
                Functionresult = " 8" & Format(CInt(m_Missing_Air_Pressure), "00")
            End If
        Catch ex As Exception
            Functionresult = " 8//"
        End Try
        Try
            If m_Missing_Temperature = "" Then
                Functionresult = Functionresult & "//"
            Else
                Functionresult = Functionresult & Format(CInt(m_Missing_Temperature), "00")
            End If
        Catch ex As Exception
            Functionresult = Functionresult & "//"
        End Try
        Try
            If m_Lost_Days_From_Max_Temp = "" Then
                Functionresult = Functionresult & "/"
            Else
                ' Counts of 9 or more are capped at "9" so they keep to one digit. For example,
                ' "12" gives "9" and "3.6" rounds to "4". The maximum is written before the
                ' minimum even though the fields are declared the other way round.
                If m_Lost_Days_From_Max_Temp >= 9 Then
                    Functionresult = Functionresult & "9"
                Else
                    Functionresult = Functionresult & Format(CInt(m_Lost_Days_From_Max_Temp), "0")
                End If
            End If
        Catch ex As Exception
            Functionresult = Functionresult & "/"
        End Try
        Try
            If m_Lost_Days_From_Min_Temp = "" Then
                Functionresult = Functionresult & "/"
            Else
                ' This uses the same cap as the maximum. A non-numeric value throws on the
                ' comparison and writes "/".
                If m_Lost_Days_From_Min_Temp >= 9 Then
                    Functionresult = Functionresult & "9"
                Else
                    Functionresult = Functionresult & Format(CInt(m_Lost_Days_From_Min_Temp), "0")
                End If
            End If
        Catch ex As Exception
            Functionresult = Functionresult & "/"
        End Try
        Return Functionresult
    End Function
    ''' <summary>
    ''' Group 9 is also always written. It holds three two-digit counts, and each empty or
    ''' non-numeric entry gives "//". For example, "2", "" and "x" give " 902////".
    ''' </summary>
    Private Function MeMeMrMrMsMs() As String
        Dim Functionresult As String = ""
        Try
            If m_Lost_Days_From_Evaporation_Pressure = "" Then
                Functionresult = " 9//"
            Else
                Functionresult = " 9" & Format(CInt(m_Lost_Days_From_Evaporation_Pressure), "00")
            End If
        Catch ex As Exception
            Functionresult = " 9//"
        End Try
        Try
            If m_Lost_Days_From_Rain = "" Then
                Functionresult = Functionresult & "//"
            Else
                Functionresult = Functionresult & Format(CInt(m_Lost_Days_From_Rain), "00")
            End If
        Catch ex As Exception
            Functionresult = Functionresult & "//"
        End Try
        Try
            If m_Lost_Days_From_Sunshine = "" Then
                Functionresult = Functionresult & "//"
            Else
                ' This is the last part of the section. Generate adds only the separating space
                ' after it.
                Functionresult = Functionresult & Format(CInt(m_Lost_Days_From_Sunshine), "00")
            End If
        Catch ex As Exception
            Functionresult = Functionresult & "//"
        End Try
        Return Functionresult
    End Function
End Class
