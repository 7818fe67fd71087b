' Builds one coded text section from monthly climate values that callers set as strings, and
' returns it from Generate, or an empty string when nothing is to be sent. Generate asks ten
' private group builders, in a fixed order, for a fragment each. Every fragment starts with a
' space and a one-digit group indicator, and a builder returns an empty string when its key inputs
' are absent. Numbers are scaled by ten where needed, rounded by CInt and zero-padded with Format.
' Slashes stand in for a part that fails to convert, or that is empty while the rest of its group
' is present. The builders only read the private fields, so Generate can be called again after any
' property changes.
Option Compare Text

Public Class clsSEC2

    ''' <summary>
    ''' Read only by Generate: while False, Generate returns an empty string whatever the other
    ''' fields hold.
    ''' </summary>
    Private m_Section2_Insert As Boolean

    ''' <summary>
    ''' The fields below hold numeric text. An unset field is Nothing, which VB's = treats as equal
    ''' to "", so the builders see unset and empty alike as no value.
    ''' </summary>
    Private m_Start_Ref_Year As String
    Private m_End_Ref_Year As String
    Private m_QFF_Monthly_Average As String
    Private m_QFE_Monthly_Average As String
    Private m_AirTemp_Monthly_Average As String
    Private m_AirTemp_Monthly_Standard_Daviation As String
    Private m_AirTemp_Min_Monthly_Average As String
    Private m_AirTemp_Max_Monthly_Average As String
    Private m_Evaporation_Pressure_Monthly_Average As String  'sub5
    Private m_Rain_Amount_Monthly_Sum As String   'sub6
    ''' <summary>
    ''' Emitted verbatim and unchecked between the rain amount and the rainy-day count, and only
    ''' when the day count is non-empty.
    ''' </summary>
    Private m_Rain_Redundancy As String
    Private m_Rainy_Days_Number As String
    Private m_Sunshine_Average_in_30_Yearsas As String 'sub7
    Private m_Num_Of_Normal_Pressure_Without_ref As String 'sub8 
    Private m_Num_Of_Air_Temperature_Without_ref As String
    Private m_Num_Of_Max_Temperature_Without_ref As String
    Private m_Num_Of_Min_Temperature_Without_ref As String
    Private m_Num_Of_Evaporation_Pressure_Without_ref As String 'sub9
    Private m_Num_Of_Rain_Without_ref As String
    Private m_Num_Of_Sunshine_Without_ref As String

    Public Property Num_Of_Sunshine_Without_ref() As String
        Set(ByVal Value As String)
            m_Num_Of_Sunshine_Without_ref = Value
        End Set
        Get
            Return m_Num_Of_Sunshine_Without_ref
        End Get
    End Property
    Public Property Num_Of_Rain_Without_ref() As String
        Set(ByVal Value As String)
            m_Num_Of_Rain_Without_ref = Value
        End Set
        Get
            Return m_Num_Of_Rain_Without_ref
        End Get
    End Property
    Public Property Num_Of_Evaporation_Pressure_Without_ref() As String
        Set(ByVal Value As String)
            m_Num_Of_Evaporation_Pressure_Without_ref = Value
        End Set
        Get
            Return m_Num_Of_Evaporation_Pressure_Without_ref
        End Get
    End Property
    Public Property Num_Of_Max_Temperature_Without_ref() As String
        Set(ByVal Value As String)
            m_Num_Of_Max_Temperature_Without_ref = Value
        End Set
        Get
            Return m_Num_Of_Max_Temperature_Without_ref
        End Get
    End Property
    Public Property Num_Of_Air_Temperature_Without_ref() As String
        Set(ByVal Value As String)
            m_Num_Of_Air_Temperature_Without_ref = Value
        End Set
        Get
            Return m_Num_Of_Air_Temperature_Without_ref
        End Get
    End Property
    Public Property Num_Of_Normal_Pressure_Without_ref() As String
        Set(ByVal Value As String)
            m_Num_Of_Normal_Pressure_Without_ref = Value
        End Set
        Get
            Return m_Num_Of_Normal_Pressure_Without_ref
        End Get
    End Property
    Public Property Sunshine_Average_in_30_Yearsas() As String
        Set(ByVal Value As String)
            m_Sunshine_Average_in_30_Yearsas = Value
        End Set
        Get
            Return m_Sunshine_Average_in_30_Yearsas
        End Get
    End Property
    Public Property Start_Ref_Year() As String
        Set(ByVal Value As String)
            m_Start_Ref_Year = Value
        End Set
        Get
            Return m_Start_Ref_Year
        End Get
    End Property
    Public Property End_Ref_Year() As String
        Set(ByVal Value As String)
            m_End_Ref_Year = Value
        End Set
        Get
            Return m_End_Ref_Year
        End Get
    End Property
    Public Property Section2_Insert() As Boolean
        Set(ByVal Value As Boolean)
            m_Section2_Insert = Value
        End Set
        Get
            Return m_Section2_Insert
        End Get
    End Property
    Public Property Rainy_Days_Number() As String
        Set(ByVal Value As String)
            m_Rainy_Days_Number = Value
        End Set
        Get
            Return m_Rainy_Days_Number
        End Get
    End Property
    Public Property Rain_Redundancy() As String
        Set(ByVal Value As String)
            m_Rain_Redundancy = Value
        End Set
        Get
            Return m_Rain_Redundancy
        End Get
    End Property
    Public Property Rain_Amount_Monthly_Sum() As String
        Set(ByVal Value As String)
            m_Rain_Amount_Monthly_Sum = Value
        End Set
        Get
            Return m_Rain_Amount_Monthly_Sum
        End Get
    End Property
    Public Property Evaporation_Pressure_Monthly_Average() As String
        Set(ByVal Value As String)
            m_Evaporation_Pressure_Monthly_Average = Value
        End Set
        Get
            Return m_Evaporation_Pressure_Monthly_Average
        End Get
    End Property
    Public Property AirTemp_Max_Monthly_Average() As String
        Set(ByVal Value As String)
            m_AirTemp_Max_Monthly_Average = Value
        End Set
        Get
            Return m_AirTemp_Max_Monthly_Average
        End Get
    End Property
    Public Property AirTemp_Min_Monthly_Average() As String
        Set(ByVal Value As String)
            m_AirTemp_Min_Monthly_Average = Value
        End Set
        Get
            Return m_AirTemp_Min_Monthly_Average
        End Get
    End Property
    Public Property AirTemp_Monthly_Standard_Daviation() As String
        Set(ByVal Value As String)
            m_AirTemp_Monthly_Standard_Daviation = Value
        End Set
        Get
            Return m_AirTemp_Monthly_Standard_Daviation
        End Get
    End Property
    Public Property AirTemp_Monthly_Average() As String
        Set(ByVal Value As String)
            m_AirTemp_Monthly_Average = Value
        End Set
        Get
            Return m_AirTemp_Monthly_Average
        End Get
    End Property
    Public Property QFE_Monthly_Average() As String
        Set(ByVal Value As String)
            m_QFE_Monthly_Average = Value
        End Set
        Get
            Return m_QFE_Monthly_Average
        End Get
    End Property
    Public Property QFF_Monthly_Average() As String
        Set(ByVal Value As String)
            m_QFF_Monthly_Average = Value
        End Set
        Get
            Return m_QFF_Monthly_Average
        End Get
    End Property

    ''' <summary>
    ''' The empty test and the concatenation each call every builder, so each builder runs twice.
    ''' Because the builders only read fields, both calls give the same text. For example, with only
    ''' the years 1991 and 2020 set, the result is "222 09120".
    ''' </summary>
    Public Function Generate() As String
        Dim SEC_2 As String = ""
        If m_Section2_Insert = True Then
            If YbYbYcYc() = "" And _
               P0P0P0P0() = "" And _
               PPPP() = "" And _
               SnTTTStStSt() = "" And _
               SnTxTxTxSnTnTnTn() = "" And _
               eee() = "" And _
               R1R1R1R1NrNr() = "" And _
               S1S1S1() = "" And _
               YpYpYtYtYtxYtx() = "" And _
               YeYeYrYrYsYs() = "" Then
                Return ""
            Else
                ' The group order 0 through 9 comes from this concatenation alone; no separator is
                ' added because each fragment already begins with a space.
                SEC_2 = "222" + YbYbYcYc() + P0P0P0P0() + PPPP() + SnTTTStStSt() + _
                                SnTxTxTxSnTnTnTn() + eee() + R1R1R1R1NrNr() + S1S1S1() + _
                                YpYpYtYtYtxYtx() + YeYeYrYrYsYs()
                Return SEC_2
            End If
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' The result is built in the implicit return variable, so the second Try appends to whatever
    ''' the first left there, including its slash fallback. For example, 1991 and 2020 give "
    ''' 09120", and an empty start year with 2020 gives " 0//20".
    ''' </summary>
    Private Function YbYbYcYc() As String
        Try
            If m_Start_Ref_Year = "" And m_End_Ref_Year = "" Then
                Return ""
            End If
            If m_Start_Ref_Year = "" Then
                YbYbYcYc = " 0//"
            Else
                ' Right keeps the last two characters, so 1991 becomes 91.
                YbYbYcYc = " 0" & Microsoft.VisualBasic.Right(m_Start_Ref_Year, 2)
            End If
        Catch ex As Exception
            YbYbYcYc = " 0//"
        End Try
        Try
            If m_End_Ref_Year = "" Then
                YbYbYcYc += "//"
            Else
                YbYbYcYc += Microsoft.VisualBasic.Right(m_End_Ref_Year, 2)
            End If
        Catch ex As Exception
            YbYbYcYc += "//"
        End Try
    End Function

    ''' <summary>
    ''' Encodes the QFF value in tenths as four digits after " 2". For example, "987.5" gives 9875
    ''' and so " 29875". Empty text omits the group, and non-numeric text gives " 2////".
    ''' </summary>
    Private Function PPPP() As String
        Try
            If m_QFF_Monthly_Average = "" Then
                Return ""
            End If
            If CDbl(m_QFF_Monthly_Average) >= 1000 Then
                Dim QFF As String = (CDbl(m_QFF_Monthly_Average) * 10).ToString()
                ' For values of 1000 or more the tenths value has five digits, so Mid drops the
                ' first one. For example, "1013.5" becomes "10135", then "0135", then CInt 135,
                ' then " 20135".
                Return " 2" & Format(CInt(Microsoft.VisualBasic.Mid(QFF, 2, QFF.Length - 1)), "0000")
            Else
                Return " 2" & Format(CInt(CDbl(m_QFF_Monthly_Average) * 10), "0000")
            End If
        Catch ex As Exception
            Return " 2////"
        End Try
    End Function

    ''' <summary>
    ''' Same scheme as PPPP, applied to the QFE value with indicator 1. For example, "987.5" gives "
    ''' 19875", and a failure gives " 1////".
    ''' </summary>
    Private Function P0P0P0P0() As String
        Try
            If m_QFE_Monthly_Average = "" Then
                Return ""
            End If
            If CDbl(m_QFE_Monthly_Average) >= 1000 Then
                Dim QFE As String = (CDbl(m_QFE_Monthly_Average) * 10).ToString()
                Return " 1" & Format(CInt(Microsoft.VisualBasic.Mid(QFE, 2, QFE.Length - 1)), "0000")
            Else
                Return " 1" & Format(CInt(CDbl(m_QFE_Monthly_Average) * 10), "0000")
            End If
        Catch ex As Exception
            Return " 1////"
        End Try
    End Function

    ''' <summary>
    ''' The mean temperature becomes a sign digit plus three digits of tenths, and the deviation
    ''' then adds three more digits. For example, "-3.5" and "2.5" give " 31" &amp; "035" &amp;
    ''' "025" = " 31035025". An empty temperature omits the whole group, even when a deviation is
    ''' set.
    ''' </summary>
    Private Function SnTTTStStSt() As String
        Dim Sec As String = ""
        Try
            If m_AirTemp_Monthly_Average = "" Then
                Return ""
            End If
            If CDbl(m_AirTemp_Monthly_Average) >= 0 Then
                SnTTTStStSt = " 30" & Format(CInt(CDbl(m_AirTemp_Monthly_Average) * 10), "000")
            Else
                SnTTTStStSt = " 31" & Format(Math.Abs(CInt(CDbl(m_AirTemp_Monthly_Average) * 10)), "000")
            End If
        Catch ex As Exception
            ' The deviation is still appended after this fallback, so a bad temperature with
            ' deviation "2.5" gives " 3////025".
            SnTTTStStSt = " 3////"
        End Try
        Try
            If m_AirTemp_Monthly_Standard_Daviation = "" Then
                SnTTTStStSt += "///"
            Else
                ' Both branches drop the sign, so a negative deviation comes out as its absolute
                ' value.
                If CDbl(m_AirTemp_Monthly_Standard_Daviation) >= 0 Then
                    SnTTTStStSt += Format(CInt(CDbl(m_AirTemp_Monthly_Standard_Daviation) * 10), "000")
                Else
                    SnTTTStStSt += Format(Math.Abs(CInt(CDbl(m_AirTemp_Monthly_Standard_Daviation) * 10)), "000")
                End If
            End If
        Catch ex As Exception
            SnTTTStStSt += "///"
        End Try
    End Function

    ''' <summary>
    ''' Maximum then minimum, each as a sign digit plus three tenths digits. For example, "25.5" and
    ''' "-2.5" give " 40255" &amp; "1025" = " 402551025". The group is omitted only when both are
    ''' empty.
    ''' </summary>
    Private Function SnTxTxTxSnTnTnTn() As String
        Dim Sec As String = ""
        Try
            If m_AirTemp_Max_Monthly_Average = "" And m_AirTemp_Min_Monthly_Average = "" Then
                Return ""
            End If
            If m_AirTemp_Max_Monthly_Average = "" Then
                SnTxTxTxSnTnTnTn = " 4////"
            Else
                ' Comparing the text with 0 converts it to a number at run time, so non-numeric
                ' text throws here and falls to the Catch.
                If m_AirTemp_Max_Monthly_Average >= 0 Then
                    SnTxTxTxSnTnTnTn = " 40" & Format(CInt(CDbl(m_AirTemp_Max_Monthly_Average) * 10), "000")
                Else
                    SnTxTxTxSnTnTnTn = " 41" & Format(Math.Abs(CInt(CDbl(m_AirTemp_Max_Monthly_Average) * 10)), "000")
                End If
            End If
        Catch ex As Exception
            SnTxTxTxSnTnTnTn = " 4////"
        End Try

        Try
            If m_AirTemp_Min_Monthly_Average = "" Then
                ' Four slashes, because this part carries its own sign digit and has no indicator.
                SnTxTxTxSnTnTnTn += "////"
            Else
                If m_AirTemp_Min_Monthly_Average >= 0 Then
                    SnTxTxTxSnTnTnTn += "0" & Format(CInt(CDbl(m_AirTemp_Min_Monthly_Average) * 10), "000")
                Else
                    SnTxTxTxSnTnTnTn += "1" & Format(Math.Abs(CInt(CDbl(m_AirTemp_Min_Monthly_Average) * 10)), "000")
                End If
            End If
        Catch ex As Exception
            SnTxTxTxSnTnTnTn += "////"
        End Try

    End Function

    ''' <summary>
    ''' Tenths with no sign handling. For example, "12.5" gives 125 and so " 5125"; non-numeric text
    ''' gives " 5///".
    ''' </summary>
    Private Function eee() As String
        Dim Sec As String = ""
        Try
            If m_Evaporation_Pressure_Monthly_Average = "" Then
                Return ""
            Else
                Return " 5" & Format(CInt(CDbl(m_Evaporation_Pressure_Monthly_Average) * 10), "000")
            End If
        Catch ex As Exception
            Return " 5///"
        End Try
    End Function

    ''' <summary>
    ''' The rain amount chooses a fixed code or whole units. Exact text "0" gives 0000, anything
    ''' below 1 (such as "0.4" or "-5") gives 9999, and above 8898 gives 8898. The day part follows;
    ''' an empty rain amount omits the group even when days are set.
    ''' </summary>
    Private Function R1R1R1R1NrNr() As String
        Dim Sec As String = ""
        Try
            If m_Rain_Amount_Monthly_Sum = "" Then
                Return ""
            ElseIf m_Rain_Amount_Monthly_Sum = "0" Then
                Sec = " 60000"
            ElseIf CDbl(m_Rain_Amount_Monthly_Sum) < 1 Then
                Sec = " 69999"
            ElseIf CDbl(m_Rain_Amount_Monthly_Sum) > 8898 Then
                Sec = " 68898"
            Else
                ' CInt rounds numeric text, so "123.6" becomes 124 and " 60124".
                Sec = " 6" & Format(CInt(m_Rain_Amount_Monthly_Sum), "0000")
            End If
        Catch ex As Exception
            Sec = " 6////"
        End Try
        Try
            If m_Rainy_Days_Number = "" Then
                Sec += "//"
            Else
                ' For example, redundancy "1" and days "5" give "1" & "05", so the group ends in
                ' "105". When the day count is empty, the redundancy text is not written at all.
                Sec += m_Rain_Redundancy & Format(CInt(m_Rainy_Days_Number), "00")
            End If
        Catch ex As Exception
            Sec += "//"
        End Try
        Return Sec
    End Function

    ''' <summary>
    ''' Whole units, rounded by CInt. For example, "150.4" gives " 7150"; non-numeric text gives "
    ''' 7///".
    ''' </summary>
    Private Function S1S1S1() As String
        Try
            If m_Sunshine_Average_in_30_Yearsas = "" Then
                Return ""
            Else
                Return " 7" & Format(CInt(m_Sunshine_Average_in_30_Yearsas), "000")
            End If
        Catch ex As Exception
            Return " 7///"
        End Try
    End Function

    ''' <summary>
    ''' Three two-digit counts after " 8". The all-empty test sits outside any Try, and Nothing
    ''' compares equal to "" here, so it does not throw. For example, counts "3", "" and "12" give "
    ''' 803//12".
    ''' </summary>
    Private Function YpYpYtYtYtxYtx() As String
        Dim Sec As String = ""
        If m_Num_Of_Normal_Pressure_Without_ref = "" And _
           m_Num_Of_Air_Temperature_Without_ref = "" And _
           m_Num_Of_Max_Temperature_Without_ref = "" Then
            Return ""
        End If

        Try
            If m_Num_Of_Normal_Pressure_Without_ref = "" Then
                Sec = " 8//"
            Else
                Sec = " 8" & Format(CInt(m_Num_Of_Normal_Pressure_Without_ref), "00")
            End If
        Catch ex As Exception
            Sec = " 8//"
        End Try
        Try
            If m_Num_Of_Air_Temperature_Without_ref = "" Then
                Sec += "//"
            Else
                Sec += Format(CInt(m_Num_Of_Air_Temperature_Without_ref), "00")
            End If
        Catch ex As Exception
            Sec += "//"
        End Try
        Try
            If m_Num_Of_Max_Temperature_Without_ref = "" Then
                Sec += "//"
            Else
                Sec += Format(CInt(m_Num_Of_Max_Temperature_Without_ref), "00")
            End If
        Catch ex As Exception
            Sec += "//"
        End Try
        Return Sec
    End Function

    ''' <summary>
    ''' Same layout as YpYpYtYtYtxYtx with indicator 9. For example, "" , "4" and "10" give "
    ''' 9//0410". Any count that fails CInt becomes "//" without affecting the others.
    ''' </summary>
    Private Function YeYeYrYrYsYs() As String
        Dim Sec As String = ""
        Try
            If m_Num_Of_Evaporation_Pressure_Without_ref = "" And _
               m_Num_Of_Rain_Without_ref = "" And _
               m_Num_Of_Sunshine_Without_ref = "" Then
                Return ""
            End If
            If m_Num_Of_Evaporation_Pressure_Without_ref = "" Then
                Sec = " 9//"
            Else
                Sec = " 9" & Format(CInt(m_Num_Of_Evaporation_Pressure_Without_ref), "00")
            End If
        Catch ex As Exception
            Sec = " 9//"
        End Try
        Try
            If m_Num_Of_Rain_Without_ref = "" Then
                Sec += "//"
            Else
                Sec += Format(CInt(m_Num_Of_Rain_Without_ref), "00")
            End If
        Catch ex As Exception
            Sec += "//"
        End Try
        Try
            If m_Num_Of_Sunshine_Without_ref = "" Then
                Sec += "//"
            Else
                Sec += Format(CInt(m_Num_Of_Sunshine_Without_ref), "00")
            End If
        Catch ex As Exception
            Sec += "//"
        End Try
        Return Sec
    End Function

End Class
