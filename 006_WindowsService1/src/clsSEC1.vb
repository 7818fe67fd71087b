''' <summary>
''' Holds one month of summary values as text and encodes them into a line of coded groups that
''' starts with "111". Generate calls the private encoders in a fixed order, and each one adds its
''' own leading space and group number. Most encoders drop their group when the value is "1111" or
''' empty, and put "/" marks in place of any part that cannot be converted. Comparisons such as
''' "&gt;= 1000" convert the text implicitly, so text that is not a number throws and ends up in
''' that encoder's Catch. Every value can be set through a public field or through a property over
''' the same field.
''' </summary>
Public Class clsSEC1

    'Section QFF (PPPP)
    Public m_QFF_Monthly_Average As String
    'Section QFE (P0P0P0P0)
    Public m_QFE_Monthly_Average As String
    'Section V0 (SnTTT)
    Public m_AirTemp_Monthly_Average As String
    ''' <summary>
    ''' Added right after the mean temperature in the same group. Its sign is dropped, so -1.8 and
    ''' 1.8 both give 018.
    ''' </summary>
    Public m_AirTemp_Monthly_Standard_Daviation As String
    'Section V1 (SnTxTxTx & SnTnTnTn)
    Public m_AirTemp_Min_Monthly_Average As String
    Public m_AirTemp_Max_Monthly_Average As String
    'Section V2 (e)
    Public m_Evaporation_Pressure_Monthly_Average As String
    'Section V3 (R1R1R1R1 & RdNr Nr)
    Public m_Rain_Amount_Monthly_Sum As String
    ''' <summary>
    ''' Written as one digit after the rain amount. Format "0" does not shorten wider numbers, so 12
    ''' would write two digits.
    ''' </summary>
    Public m_Rain_Redundancy As String
    ''' <summary>
    ''' Written as two digits. "-", empty or text that is not a number gives "//".
    ''' </summary>
    Public m_Rainy_Days_Number As String
    'Section V4 (S1S1S1 & PsPsPs)
    Public m_SunShine As String
    ''' <summary>
    ''' Three whole digits after the sunshine value, or "///" when empty or not convertible.
    ''' </summary>
    Public m_SunShinePercent As String
    'Section V5 (MpMpMtMtMtx Mtn)
    Public m_Missing_Temperature As String
    Public m_Missing_Air_Pressure As String
    ''' <summary>
    ''' This count and the next are each written as one digit in group 8, and any value of 9 or more
    ''' is written as 9.
    ''' </summary>
    Public m_Lost_Days_From_Min_Temp As String
    Public m_Lost_Days_From_Max_Temp As String
    ''' <summary>
    ''' This count and the next two are each written as two digits in group 9.
    ''' </summary>
    Public m_Lost_Days_From_Evaporation_Pressure As String
    Public m_Lost_Days_From_Rain As String
    Public m_Lost_Days_From_Sunshine As String

    ''' <summary>
    ''' Each property below only reads and writes its matching public m_ field. Setting the field or
    ''' the property has the same effect.
    ''' </summary>
    Public Property Lost_Days_From_Sunshine() As String
        Get
            Return m_Lost_Days_From_Sunshine
        End Get
        Set(ByVal value As String)
            m_Lost_Days_From_Sunshine = value
        End Set
    End Property

    Public Property Lost_Days_From_Rain() As String
        Get
            Return m_Lost_Days_From_Rain
        End Get
        Set(ByVal value As String)
            m_Lost_Days_From_Rain = value
        End Set
    End Property

    Public Property Lost_Days_From_Evaporation_Pressure() As String
        Get
            Return m_Lost_Days_From_Evaporation_Pressure
        End Get
        Set(ByVal value As String)
            m_Lost_Days_From_Evaporation_Pressure = value
        End Set
    End Property

    Public Property Lost_Days_From_Max_Temp() As String
        Get
            Return m_Lost_Days_From_Max_Temp
        End Get
        Set(ByVal value As String)
            m_Lost_Days_From_Max_Temp = value
        End Set
    End Property

    Public Property Lost_Days_From_Min_Temp() As String
        Get
            Return m_Lost_Days_From_Min_Temp
        End Get
        Set(ByVal value As String)
            m_Lost_Days_From_Min_Temp = value
        End Set
    End Property

    Public Property Missing_Air_Pressure() As String
        Get
            Return m_Missing_Air_Pressure
        End Get
        Set(ByVal value As String)
            m_Missing_Air_Pressure = value
        End Set
    End Property

    Public Property Missing_Temperature() As String
        Get
            Return m_Missing_Temperature
        End Get
        Set(ByVal value As String)
            m_Missing_Temperature = value
        End Set
    End Property


    Public Property SunShinePercent() As String
        Get
            Return m_SunShinePercent
        End Get
        Set(ByVal value As String)
            m_SunShinePercent = value
        End Set
    End Property

    Public Property SunShine() As String
        Get
            Return m_SunShine
        End Get
        Set(ByVal value As String)
            m_SunShine = value
        End Set
    End Property

    Public Property Rainy_Days_Number() As String
        Get
            Return m_Rainy_Days_Number
        End Get
        Set(ByVal value As String)
            m_Rainy_Days_Number = value
        End Set
    End Property

    Public Property Rain_Redundancy() As String
        Get
            Return m_Rain_Redundancy
        End Get
        Set(ByVal value As String)
            m_Rain_Redundancy = value
        End Set
    End Property

    Public Property Rain_Amount_Monthly_Sum() As String
        Get
            Return m_Rain_Amount_Monthly_Sum
        End Get
        Set(ByVal value As String)
            m_Rain_Amount_Monthly_Sum = value
        End Set
    End Property

    Public Property Evaporation_Pressure_Monthly_Average() As String
        Get
            Return m_Evaporation_Pressure_Monthly_Average
        End Get
        Set(ByVal value As String)
            m_Evaporation_Pressure_Monthly_Average = value
        End Set
    End Property

    Public Property AirTemp_Max_Monthly_Average() As String
        Get
            Return m_AirTemp_Max_Monthly_Average
        End Get
        Set(ByVal value As String)
            m_AirTemp_Max_Monthly_Average = value
        End Set
    End Property

    Public Property AirTemp_Min_Monthly_Average() As String
        Get
            Return m_AirTemp_Min_Monthly_Average
        End Get
        Set(ByVal value As String)
            m_AirTemp_Min_Monthly_Average = value
        End Set
    End Property

    Public Property AirTemp_Monthly_Standard_Daviation() As String
        Get
            Return m_AirTemp_Monthly_Standard_Daviation
        End Get
        Set(ByVal value As String)
            m_AirTemp_Monthly_Standard_Daviation = value
        End Set
    End Property

    Public Property AirTemp_Monthly_Average() As String
        Get
            Return m_AirTemp_Monthly_Average
        End Get
        Set(ByVal value As String)
            m_AirTemp_Monthly_Average = value
        End Set
    End Property

    Public Property QFE_Monthly_Average() As String
        Get
            Return m_QFE_Monthly_Average
        End Get
        Set(ByVal value As String)
            m_QFE_Monthly_Average = value
        End Set
    End Property

    Public Property QFF_Monthly_Average() As String
        Get
            Return m_QFF_Monthly_Average
        End Get
        Set(ByVal value As String)
            m_QFF_Monthly_Average = value
        End Set
    End Property

    ''' <summary>
    ''' The call order sets the group order, so group 1 (P0P0P0P0) comes before group 2 (PPPP). An
    ''' omitted group leaves no extra space because each encoder adds its own.
    ''' </summary>
    Public Function Generate() As String
        Dim Operation As String = ""

        ' VB treats an unset (Nothing) field as equal to "". With every field unset, only groups 8
        ' and 9 remain, and the result is "111 8////// 9////// ".
        Operation = "111" & P0P0P0P0() & PPPP() & SnTTTStStSt() & SnTxTxTxSnTnTnTn() & eee() & R1R1R1R1RdNrNr() & S1S1S1PsPsPs() & MpMpMtMtMtxMtn() & MeMeMrMrMsMs() & " "

        Return Operation
    End Function

    ''' <summary>
    ''' The value "1111" and an empty value both leave the group out. Text that cannot be converted
    ''' gives " 2////".
    ''' </summary>
    Private Function PPPP() As String
        If m_QFF_Monthly_Average = "1111" Then
            Return ""
        Else
            Try
                If m_QFF_Monthly_Average = "" Then Return ""
                ' The comparison converts the text to a number. From 1000 the tenths keep only
                ' their last four digits, so 1013.2 becomes 10132 and is written as 0132.
                If m_QFF_Monthly_Average >= 1000 Then
                    ' Multiplying the text gives a Double, which is stored back as text. CInt then
                    ' rounds any fraction that is left, so 1013.26 ends as 0133.
                    Dim QFF As String = m_QFF_Monthly_Average * 10
                    Return " 2" & Format(CInt(Mid(QFF, 2, QFF.Length - 1)), "0000")
                Else
                    ' Below 1000 the tenths fit in four digits, so 998.5 gives 9985.
                    Return " 2" & Format(CInt(CDbl(m_QFF_Monthly_Average) * 10), "0000")
                End If
            Catch ex As Exception
                ' Reached when the implicit conversion in the comparison, or CInt, throws.
                Return " 2////"
            End Try
        End If
    End Function

    ''' <summary>
    ''' Uses the same scheme as PPPP with group number 1. For example, 1005.7 becomes 10057, loses
    ''' its first digit and gives " 10057", while 950.4 gives " 19504".
    ''' </summary>
    Private Function P0P0P0P0() As String
        If m_QFE_Monthly_Average = "1111" Then
            Return ""
        Else
            Try
                If m_QFE_Monthly_Average = "" Then Return ""
                If m_QFE_Monthly_Average >= 1000 Then
                    Dim QFE As String = (CDbl(m_QFE_Monthly_Average) * 10).ToString
                    Return " 1" & Format(CInt(Mid(QFE, 2, QFE.Length - 1)), "0000")
                Else
                    Return " 1" & Format(CInt(CDbl(m_QFE_Monthly_Average) * 10), "0000")
                End If
            Catch ex As Exception
                Return " 1////"
            End Try
        End If
    End Function

    ''' <summary>
    ''' The result is built by assigning to the function name. The sign digit is 0 for zero or above
    ''' and 1 below zero, followed by the value in tenths. A mean of 12.3 with deviation 1.8 gives "
    ''' 30123018".
    ''' </summary>
    Private Function SnTTTStStSt() As String
        If m_AirTemp_Monthly_Average = "1111" Then
            Return ""
        Else
            Try
                If m_AirTemp_Monthly_Average = "" Then Return ""
                If m_AirTemp_Monthly_Average >= 0 Then
                    SnTTTStStSt = " 30" & Format(CInt(CDbl(m_AirTemp_Monthly_Average) * 10), "000")
                Else
                    ' CInt runs before Math.Abs, so -0.04 rounds to 0 and gives " 31000", keeping
                    ' sign digit 1.
                    SnTTTStStSt = " 31" & Format(Math.Abs(CInt(CDbl(m_AirTemp_Monthly_Average) * 10)), "000")
                End If
            Catch ex As Exception
                ' The deviation is still added after a failed mean, giving for example "
                ' 3////018".
                SnTTTStStSt = " 3////"
            End Try
            Try
                ' An empty deviation adds "///", so the group keeps its length.
                If m_AirTemp_Monthly_Standard_Daviation = "" Then
                    SnTTTStStSt &= "///"
                ElseIf m_AirTemp_Monthly_Standard_Daviation >= 0 Then
                    SnTTTStStSt &= Format(CInt(CDbl(m_AirTemp_Monthly_Standard_Daviation) * 10), "000")
                Else
                    SnTTTStStSt &= Format(Math.Abs(CInt(CDbl(m_AirTemp_Monthly_Standard_Daviation) * 10)), "000")
                End If
            Catch ex As Exception
                SnTTTStStSt &= "///"
            End Try
        End If

    End Function

    ''' <summary>
    ''' The group is left out only when both values are empty or both are "1111". Otherwise the
    ''' maximum part is written first and the minimum is joined to it. Maximum 31.2 and minimum 18.5
    ''' give " 403120185".
    ''' </summary>
    Private Function SnTxTxTxSnTnTnTn() As String
        If m_AirTemp_Max_Monthly_Average = "" And m_AirTemp_Min_Monthly_Average = "" Then
            Return ""
        ElseIf m_AirTemp_Max_Monthly_Average = "1111" And m_AirTemp_Min_Monthly_Average = "1111" Then
            Return ""
        ElseIf m_AirTemp_Max_Monthly_Average = "1111" Then
            ' When the maximum is "1111", its part becomes " 4////" and the minimum is still added
            ' below.
            SnTxTxTxSnTnTnTn = " 4////"
        Else
            Try
                If m_AirTemp_Max_Monthly_Average = "" Then
                    SnTxTxTxSnTnTnTn = " 4////"
                ElseIf m_AirTemp_Max_Monthly_Average >= 0 Then
                    SnTxTxTxSnTnTnTn = " 40" & Format(CInt(CDbl(m_AirTemp_Max_Monthly_Average) * 10), "000")
                Else
                    SnTxTxTxSnTnTnTn = " 41" & Format(Math.Abs(CInt(CDbl(m_AirTemp_Max_Monthly_Average) * 10)), "000")
                End If
            Catch ex As Exception
                SnTxTxTxSnTnTnTn = " 4////"
            End Try
        End If

        ' "-", "1111" and an empty value mark the minimum as missing.
        If m_AirTemp_Min_Monthly_Average = "-" Or m_AirTemp_Min_Monthly_Average = "1111" Then
            SnTxTxTxSnTnTnTn &= "////"
        Else
            Try
                If m_AirTemp_Min_Monthly_Average = "" Then
                    SnTxTxTxSnTnTnTn &= "////"
                ElseIf m_AirTemp_Min_Monthly_Average >= 0 Then
                    ' Added without a space so that it shares the group with the maximum.
                    SnTxTxTxSnTnTnTn &= "0" & Format(CInt(CDbl(m_AirTemp_Min_Monthly_Average) * 10), "000")
                Else
                    SnTxTxTxSnTnTnTn &= "1" & Format(Math.Abs(CInt(CDbl(m_AirTemp_Min_Monthly_Average) * 10)), "000")
                End If
            Catch ex As Exception
                SnTxTxTxSnTnTnTn &= "////"
            End Try
        End If
    End Function

    ''' <summary>
    ''' The value is written in tenths as three digits, so 12.3 gives " 5123".
    ''' </summary>
    Private Function eee() As String
        If m_Evaporation_Pressure_Monthly_Average = "1111" Then
            Return ""
        Else
            Try
                If m_Evaporation_Pressure_Monthly_Average = "" Then Return ""
                Return " 5" & Format(CInt(CDbl(m_Evaporation_Pressure_Monthly_Average) * 10), "000")
            Catch ex As Exception
                Return " 5///"
            End Try
        End If
    End Function

    ''' <summary>
    ''' Builds one group from the rain amount, the Rain_Redundancy digit and the rainy-day count.
    ''' Amount 45.2, digit "1" and "7" days give " 60045107".
    ''' </summary>
    Private Function R1R1R1R1RdNrNr() As String
        Dim Operation As String = ""
        If m_Rain_Amount_Monthly_Sum = "1111" Then
            Return ""
        Else
            Try
                If m_Rain_Amount_Monthly_Sum = "" Then Return ""
                ' Any zero value, such as "0" or "0.0", gives 0000. Any other amount under 1, such
                ' as 0.4, gives 9999.
                If CDbl(m_Rain_Amount_Monthly_Sum) = 0 Then
                    Operation = " 60000"
                ElseIf CDbl(m_Rain_Amount_Monthly_Sum) < 1 Then
                    Operation = " 69999"
                ElseIf CDbl(m_Rain_Amount_Monthly_Sum) > 8898 Then
                    Operation = " 68898"
                Else
                    ' CInt rounds to a whole number, so 123.6 gives 0124.
                    Operation = " 6" & Format(CInt(m_Rain_Amount_Monthly_Sum), "0000")
                End If

            Catch ex As Exception
                ' A failed amount still lets the digit and the day count be added, so the group
                ' keeps its length.
                Operation = " 6////"
            End Try
            Try
                If m_Rain_Redundancy = "" Then
                    Operation &= "/"
                Else
                    Operation &= Format(CInt(m_Rain_Redundancy), "0")
                End If
            Catch ex As Exception
                Operation &= "/"
            End Try
            ' A value of "-", empty or non-numeric text gives "//".
            If m_Rainy_Days_Number = "-" Then
                Operation &= "//"
            Else
                Try
                    If m_Rainy_Days_Number = "" Then
                        Operation &= "//"
                    Else
                        Operation &= Format(CInt(m_Rainy_Days_Number), "00")
                    End If
                Catch ex As Exception
                    Operation &= "//"
                End Try
            End If
            Return Operation
        End If
    End Function

    ''' <summary>
    ''' The sunshine value is written as three whole digits, with no scaling by ten. 215 with
    ''' percent 68 gives " 7215068".
    ''' </summary>
    Private Function S1S1S1PsPsPs() As String
        Dim Operation As String = ""
        If m_SunShine = "1111" Then
            Return ""
        Else
            Try
                If m_SunShine = "" Then Return ""
                Operation = " 7" & Format(CInt(m_SunShine), "000")
            Catch ex As Exception
                Operation = " 7///"
            End Try
            Try
                If m_SunShinePercent = "" Then
                    Operation &= "///"
                Else
                    Operation &= Format(CInt(m_SunShinePercent), "000")
                End If
            Catch ex As Exception
                Operation &= "///"
            End Try
            Return Operation
        End If
    End Function

    ''' <summary>
    ''' No "1111" check here, so this group is always produced, even when every field is empty.
    ''' Pressure 0, temperature 1, max-temperature lost days 12 and min-temperature lost days 3 give
    ''' " 8000193".
    ''' </summary>
    Private Function MpMpMtMtMtxMtn() As String
        Dim Operation As String = ""
        Try
            If m_Missing_Air_Pressure = "" Then
                Operation = " 8//"
            Else
                Operation = " 8" & Format(CInt(m_Missing_Air_Pressure), "00")
            End If
        Catch ex As Exception
            Operation = " 8//"
        End Try
        Try
            If m_Missing_Temperature = "" Then
                Operation &= "//"
            Else
                Operation &= Format(CInt(m_Missing_Temperature), "00")
            End If
        Catch ex As Exception
            Operation &= "//"
        End Try
        Try
            If m_Lost_Days_From_Max_Temp = "" Then
                Operation &= "/"
            Else
                ' The text is converted implicitly for the comparison, so non-numeric text throws
                ' and the Catch adds "/".
                If m_Lost_Days_From_Max_Temp >= 9 Then
                    Operation &= "9"
                Else
                    Operation &= Format(CInt(m_Lost_Days_From_Max_Temp), "0")
                End If
            End If
        Catch ex As Exception
            Operation &= "/"
        End Try
        Try
            If m_Lost_Days_From_Min_Temp = "" Then
                Operation &= "/"
            Else
                If m_Lost_Days_From_Min_Temp >= 9 Then
                    Operation &= "9"
                Else
                    Operation &= Format(CInt(m_Lost_Days_From_Min_Temp), "0")
                End If
            End If
        Catch ex As Exception
            Operation &= "/"
        End Try
        Return Operation
    End Function

    ''' <summary>
    ''' Like group 8, this group is always produced. Counts 2, 0 and 31 give " 9020031", and each
    ''' empty or non-numeric count gives "//".
    ''' </summary>
    Private Function MeMeMrMrMsMs() As String
        Dim Operation As String = ""
        Try
            If m_Lost_Days_From_Evaporation_Pressure = "" Then
                Operation = " 9//"
            Else
                Operation = " 9" & Format(CInt(m_Lost_Days_From_Evaporation_Pressure), "00")
            End If
        Catch ex As Exception
            Operation = " 9//"
        End Try
        Try
            If m_Lost_Days_From_Rain = "" Then
                Operation &= "//"
            Else
                Operation &= Format(CInt(m_Lost_Days_From_Rain), "00")
            End If
        Catch ex As Exception
            Operation &= "//"
        End Try
        Try
            If m_Lost_Days_From_Sunshine = "" Then
                Operation &= "//"
            Else
                Operation &= Format(CInt(m_Lost_Days_From_Sunshine), "00")
            End If
        Catch ex As Exception
            Operation &= "//"
        End Try
        Return Operation
    End Function

End Class
