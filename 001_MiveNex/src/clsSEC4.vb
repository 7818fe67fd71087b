' Builds the monthly section-4 text from statistics supplied as strings in the properties.
' Generate calls eight private builders, and each one turns a group of properties into a space-led
' group whose first digit (0 to 7) identifies it. A builder writes slashes for missing or
' unparsable parts and returns an empty string when its key value is absent. Generate returns an
' empty string when the Section4_Insert flag is off or when every builder is empty. Text
' comparison mode governs the string equality tests throughout.
Option Compare Text
Public Class clsSEC4
    Property Max_Of_Avg_Temp_in_Month() As String
    Property Day_Of_Max_Avg_Temp() As String
    Property Min_Of_Avg_Temp_in_Month() As String
    Property Day_Of_Min_Avg_Temp() As String

    Property Max_Of_Temp_in_Month() As String
    Property Day_Of_Max_Temp() As String
    Property Min_Of_Temp_in_Month() As String
    Property Day_Of_Min_Temp() As String

    Property Max_Daily_Precipitation_in_Month() As String
    Property Day_Of_Max_Precipitation() As String

    Property Wind_Measuring_Spec() As String
    Property Max_Gusty_in_Month() As String
    Property Day_Of_Max_Gusty() As String

    Property Number_Of_Days_With_Storm_Thunder() As String
    Property Number_Of_Days_With_Hail() As String

    Property Method_Of_Temperature_Reading() As String
    Property Hour_Of_Read_Max_Temp() As String
    Property Hour_Of_Read_Min_Temp() As String

    ''' <summary>
    ''' Generate checks this flag first; when it is False, no group is built, whatever the other
    ''' properties hold.
    ''' </summary>
    Property Section4_Insert() As Boolean

    Function Generate() As String
        Dim Section4 As String = ""
        If Section4_Insert Then
            ' Each builder runs here and again in the concatenation below. The builders only read
            ' properties, so both calls give the same text.
            If SnTxdTxdTxdYxYx() = "" And SnTndTndTndYnYn() = "" And SnTaxTaxTaxYaxYax() = "" And SnTanTanTanYanYan() = "" _
               And RxRxRxRxYrYr() = "" And IwFxFxFxYfxYfx() = "" And DtsDtsDgrDgr() = "" And IyGxGxGnGn() = "" Then Return ""
            ' The groups follow the 444 marker in fixed order 0 to 7, and each brings its own
            ' leading space.
            Section4 = " 444" & SnTxdTxdTxdYxYx() & SnTndTndTndYnYn() & SnTaxTaxTaxYaxYax() & SnTanTanTanYanYan() & RxRxRxRxYrYr() & IwFxFxFxYfxYfx() & DtsDtsDgrDgr() & IyGxGxGnGn()
            Return Section4
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Group 0 writes the value in tenths over three digits, after digit 0 for zero or above or
    ''' digit 1 for below zero, then adds a two-digit day. For -5.3 and day 7 this gives " 01053"
    ''' followed by "07".
    ''' </summary>
    Private Function SnTxdTxdTxdYxYx() As String
        Dim Result As String = ""
        Try
            If Max_Of_Avg_Temp_in_Month = "" Then Return ""
            If CDbl(Max_Of_Avg_Temp_in_Month) >= 0 Then
                Result = " 00" & Format(CInt(CDbl(Max_Of_Avg_Temp_in_Month) * 10), "000")
            Else
                Result = " 01" & Format(Math.Abs(CInt(CDbl(Max_Of_Avg_Temp_in_Month) * 10)), "000")
            End If
        Catch ex As Exception
            ' A value that CDbl cannot parse still yields a group, with slashes in place of the
            ' sign and value, and the day part is still appended below.
            Result = " 0////"
        End Try
        Try
            If Day_Of_Max_Avg_Temp = "" Then
                ' A missing day is written as two slashes, and so is a day that CInt cannot parse.
                Result = Result & "//"
            Else
                Result = Result & Format(CInt(Day_Of_Max_Avg_Temp), "00")
            End If
        Catch ex As Exception
            Result = Result & "//"
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Uses the same layout as group 0, with first digit 1, for the lowest of the month's average
    ''' temperatures.
    ''' </summary>
    Private Function SnTndTndTndYnYn() As String
        Dim Result As String = ""
        Try
            If Min_Of_Avg_Temp_in_Month = "" Then Return ""
            If CDbl(Min_Of_Avg_Temp_in_Month) >= 0 Then
                Result = " 10" & Format(CInt(CDbl(Min_Of_Avg_Temp_in_Month) * 10), "000")
            Else
                Result = " 11" & Format(Math.Abs(CInt(CDbl(Min_Of_Avg_Temp_in_Month) * 10)), "000")
            End If
        Catch ex As Exception
            Result = " 1////"
        End Try
        Try
            If Day_Of_Min_Avg_Temp = "" Then
                Result = Result & "//"
            Else
                Result = Result & Format(CInt(Day_Of_Min_Avg_Temp), "00")
            End If
        Catch ex As Exception
            Result = Result & "//"
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Uses the same layout, with first digit 2, for the month's highest temperature.
    ''' </summary>
    Private Function SnTaxTaxTaxYaxYax() As String
        Dim Result As String = ""
        Try
            If Max_Of_Temp_in_Month = "" Then Return ""
            If CDbl(Max_Of_Temp_in_Month) >= 0 Then
                Result = " 20" & Format(CInt(CDbl(Max_Of_Temp_in_Month) * 10), "000")
            Else
                Result = " 21" & Format(Math.Abs(CInt(CDbl(Max_Of_Temp_in_Month) * 10)), "000")
            End If
        Catch ex As Exception
            Result = " 2////"
        End Try
        Try
            If Day_Of_Max_Temp = "" Then
                Result = Result & "//"
            Else
                Result = Result & Format(CInt(Day_Of_Max_Temp), "00")
            End If
        Catch ex As Exception
            Result = Result & "//"
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Uses the same layout, with first digit 3, for the month's lowest temperature.
    ''' </summary>
    Private Function SnTanTanTanYanYan() As String
        Dim Result As String = ""
        Try
            If Min_Of_Temp_in_Month = "" Then Return ""
            If CDbl(Min_Of_Temp_in_Month) >= 0 Then
                Result = " 30" & Format(CInt(CDbl(Min_Of_Temp_in_Month) * 10), "000")
            Else
                Result = " 31" & Format(Math.Abs(CInt(CDbl(Min_Of_Temp_in_Month) * 10)), "000")
            End If
        Catch ex As Exception
            Result = " 3////"
        End Try
        Try
            If Day_Of_Min_Temp = "" Then
                Result = Result & "//"
            Else
                Result = Result & Format(CInt(Day_Of_Min_Temp), "00")
            End If
        Catch ex As Exception
            Result = Result & "//"
        End Try
        Return Result
    End Function

    Private Function RxRxRxRxYrYr() As String
        Dim Result As String = ""
        Try
            ' An exact "0" returns at once with slashes in the day field, so
            ' Day_Of_Max_Precipitation is never read in that case.
            If Max_Daily_Precipitation_in_Month = "0" Then Return " 40000//"
            If Max_Daily_Precipitation_in_Month = "" Then Return ""
            If Max_Daily_Precipitation_in_Month = "0" Then
                Result = " 40000"
            Else
                ' A nonzero amount under a tenth gets the trace code 9999. Other amounts go in
                ' tenths over four digits, so 12.3 gives " 40123".
                If CDbl(Max_Daily_Precipitation_in_Month) <> 0 AndAlso CInt(CDbl(Max_Daily_Precipitation_in_Month) * 10) <= 0 Then
                    Result = " 49999"
                Else
                    Result = " 4" & Format(CInt(CDbl(Max_Daily_Precipitation_in_Month) * 10), "0000")
                End If
            End If
        Catch ex As Exception
            ' An unparsable amount keeps the 4 and fills the value with slashes; the day is still
            ' appended below.
            Result = " 4////"
        End Try

        Try
            If Day_Of_Max_Precipitation = "" Then
                Result = Result & "//"
            Else
                Result = Result & Format(CInt(Day_Of_Max_Precipitation), "00")
            End If
        Catch ex As Exception
            Result = Result & "//"
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Group 5 writes the instrument digit, then the gust in tenths over three digits, then the
    ''' day. A gust of "0" or an empty gust yields no group. Spec 1, gust 12.5 and day 3 give "
    ''' 5112503".
    ''' </summary>
    Private Function IwFxFxFxYfxYfx() As String
        Dim Result As String
        If Max_Gusty_in_Month = "0" Then Return ""

        Try
            If Wind_Measuring_Spec = "" Then
                ' A missing or unparsable instrument spec becomes a single slash, and the gust and
                ' day are still written.
                Result = " 5/"
            Else
                Result = " 5" & Format(CInt(Wind_Measuring_Spec), "0")
            End If
        Catch ex As Exception
            Result = " 5/"
        End Try

        Try
            ' An empty gust returns here and discards the prefix already built.
            If Max_Gusty_in_Month = "" Then Return ""
            Result = Result & Format(CInt(CDbl(Max_Gusty_in_Month) * 10), "000")
        Catch ex As Exception
            Result = Result & "///"
        End Try

        Try
            If Day_Of_Max_Gusty = "" Then
                Result = Result & "//"
            Else
                Result = Result & Format(CInt(Day_Of_Max_Gusty), "00")
            End If
        Catch ex As Exception
            Result = Result & "//"
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Group 6 writes the number of thunder days and then hail days, two digits each. The group is
    ''' dropped only when both counts are empty or "0". A single zero or empty count becomes "//",
    ''' so thunder 3 and hail 0 give " 603//".
    ''' </summary>
    Private Function DtsDtsDgrDgr() As String
        Dim Result As String

        Try
            If (Number_Of_Days_With_Storm_Thunder = "" Or Number_Of_Days_With_Storm_Thunder = "0") And _
                (Number_Of_Days_With_Hail = "" Or Number_Of_Days_With_Hail = "0") Then Return ""
            If Number_Of_Days_With_Storm_Thunder = "" Or Number_Of_Days_With_Storm_Thunder = "0" Then
                Result = " 6//"
            Else
                Result = " 6" & Format(CInt(Number_Of_Days_With_Storm_Thunder), "00")
            End If
        Catch ex As Exception
            Result = " 6//"
        End Try

        Try
            If Number_Of_Days_With_Hail = "" Or Number_Of_Days_With_Hail = "0" Then
                Result = Result & "//"
            Else
                Result = Result & Format(CInt(Number_Of_Days_With_Hail), "00")
            End If
        Catch ex As Exception
            Result = Result & "//"
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Group 7 writes the method digit, then the hours of the maximum and minimum readings, two
    ''' digits each. At least one hour must be present, or no group is produced.
    ''' </summary>
    Private Function IyGxGxGnGn() As String
        Dim Result As String = ""

        If Hour_Of_Read_Max_Temp = "" And Hour_Of_Read_Min_Temp = "" Then Return ""
        Try
            If Method_Of_Temperature_Reading = "" Then
                Result = " 7/"
            Else
                Result = " 7" & Format(CInt(Method_Of_Temperature_Reading), "0")
            End If
        Catch ex As Exception
            ' An unparsable method becomes a slash, but the hours are still written.
            Result = " 7/"
        End Try

        Try
            If Hour_Of_Read_Max_Temp = "" Then
                ' A missing hour becomes two slashes; with one hour given, an input of max 6 and
                ' empty min yields "06//" after the method digit.
                Result = Result & "//"
            Else
                Result = Result & Format(CInt(Hour_Of_Read_Max_Temp), "00")
            End If
        Catch ex As Exception
            Result = Result & "//"
        End Try

        Try
            If Hour_Of_Read_Min_Temp = "" Then
                Result = Result & "//"
            Else
                Result = Result & Format(CInt(Hour_Of_Read_Min_Temp), "00")
            End If
        Catch ex As Exception
            Result = Result & "//"
        End Try

        Return Result
    End Function

End Class
