''' <summary>
''' Encodes a set of monthly summary values, all kept as strings, into a coded text section that
''' begins with " 444" followed by space-separated groups. Generate runs only when Section4_Insert
''' is True and calls eight private builders, each of which emits one group led by a space and a
''' fixed digit from 0 to 7, or an empty string when its key value is missing. Numbers are scaled by
''' ten and zero-padded, negative temperatures take a sign digit, and text that fails to convert
''' becomes slash characters instead of an exception. The builders only read fields, so properties
''' can be set in any order before Generate and repeated calls give the same text.
''' </summary>
Public Class clsSEC4

    ''' <summary>
    ''' Master switch read by Generate; while False no group is produced, whatever the other fields
    ''' hold.
    ''' </summary>
    Private m_Section4_Insert As Boolean
    ''' <summary>
    ''' In Visual Basic an unset string (Nothing) compares equal to "", so every builder treats an
    ''' unset property the same as an empty one.
    ''' </summary>
    Private m_Max_Of_Avg_Temp_in_Month As String
    Private m_Day_Of_Max_Avg_Temp As String
    Private m_Min_Of_Avg_Temp_in_Month As String
    Private m_Day_Of_Min_Avg_Temp As String
    Private m_Max_Of_Temp_in_Month As String
    Private m_Day_Of_Max_Temp As String
    Private m_Min_Of_Temp_in_Month As String
    Private m_Day_Of_Min_Temp As String
    Private m_Max_Daily_Precipitation_in_Month As String
    Private m_Day_Of_Max_Precipitation As String
    Private m_Wind_Measuring_Spec As String
    Private m_Max_Gusty_in_Month As String
    Private m_Day_Of_Max_Gusty As String
    Private m_Number_Of_Days_With_Storm_Thunder As String
    Private m_Number_Of_Days_With_Hail As String
    Private m_Method_Of_Temperature_Reading As String
    Private m_Hour_Of_Read_Max_Temp As String
    Private m_Hour_Of_Read_Min_Temp As String

    Public Property Max_Of_Avg_Temp_in_Month() As String
        Get
            Return m_Max_Of_Avg_Temp_in_Month
        End Get
        Set(value As String)
            m_Max_Of_Avg_Temp_in_Month = value
        End Set
    End Property

    Public Property Day_Of_Max_Avg_Temp() As String
        Get
            Return m_Day_Of_Max_Avg_Temp
        End Get
        Set(value As String)
            m_Day_Of_Max_Avg_Temp = value
        End Set
    End Property

    Public Property Min_Of_Avg_Temp_in_Month() As String
        Get
            Return m_Min_Of_Avg_Temp_in_Month
        End Get
        Set(value As String)
            m_Min_Of_Avg_Temp_in_Month = value
        End Set
    End Property

    Public Property Day_Of_Min_Avg_Temp() As String
        Get
            Return m_Day_Of_Min_Avg_Temp
        End Get
        Set(value As String)
            m_Day_Of_Min_Avg_Temp = value
        End Set
    End Property

    Public Property Max_Of_Temp_in_Month() As String
        Get
            Return m_Max_Of_Temp_in_Month
        End Get
        Set(value As String)
            m_Max_Of_Temp_in_Month = value
        End Set
    End Property

    Public Property Day_Of_Max_Temp() As String
        Get
            Return m_Day_Of_Max_Temp
        End Get
        Set(value As String)
            m_Day_Of_Max_Temp = value
        End Set
    End Property

    Public Property Min_Of_Temp_in_Month() As String
        Get
            Return m_Min_Of_Temp_in_Month
        End Get
        Set(value As String)
            m_Min_Of_Temp_in_Month = value
        End Set
    End Property

    Public Property Day_Of_Min_Temp() As String
        Get
            Return m_Day_Of_Min_Temp
        End Get
        Set(value As String)
            m_Day_Of_Min_Temp = value
        End Set
    End Property

    Public Property Max_Daily_Precipitation_in_Month() As String
        Get
            Return m_Max_Daily_Precipitation_in_Month
        End Get
        Set(value As String)
            m_Max_Daily_Precipitation_in_Month = value
        End Set
    End Property

    Public Property Day_Of_Max_Precipitation() As String
        Get
            Return m_Day_Of_Max_Precipitation
        End Get
        Set(value As String)
            m_Day_Of_Max_Precipitation = value
        End Set
    End Property

    Public Property Wind_Measuring_Spec() As String
        Get
            Return m_Wind_Measuring_Spec
        End Get
        Set(value As String)
            m_Wind_Measuring_Spec = value
        End Set
    End Property

    Public Property Max_Gusty_in_Month() As String
        Get
            Return m_Max_Gusty_in_Month
        End Get
        Set(value As String)
            m_Max_Gusty_in_Month = value
        End Set
    End Property

    Public Property Day_Of_Max_Gusty() As String
        Get
            Return m_Day_Of_Max_Gusty
        End Get
        Set(value As String)
            m_Day_Of_Max_Gusty = value
        End Set
    End Property

    Public Property Number_Of_Days_With_Storm_Thunder() As String
        Get
            Return m_Number_Of_Days_With_Storm_Thunder
        End Get
        Set(value As String)
            m_Number_Of_Days_With_Storm_Thunder = value
        End Set
    End Property

    Public Property Number_Of_Days_With_Hail() As String
        Get
            Return m_Number_Of_Days_With_Hail
        End Get
        Set(value As String)
            m_Number_Of_Days_With_Hail = value
        End Set
    End Property

    Public Property Method_Of_Temperature_Reading() As String
        Get
            Return m_Method_Of_Temperature_Reading
        End Get
        Set(value As String)
            m_Method_Of_Temperature_Reading = value
        End Set
    End Property

    Public Property Hour_Of_Read_Max_Temp() As String
        Get
            Return m_Hour_Of_Read_Max_Temp
        End Get
        Set(value As String)
            m_Hour_Of_Read_Max_Temp = value
        End Set
    End Property

    Public Property Hour_Of_Read_Min_Temp() As String
        Get
            Return m_Hour_Of_Read_Min_Temp
        End Get
        Set(value As String)
            m_Hour_Of_Read_Min_Temp = value
        End Set
    End Property

    Public Property Section4_Insert() As Boolean
        Get
            Return m_Section4_Insert
        End Get
        Set(value As Boolean)
            m_Section4_Insert = value
        End Set
    End Property

    ''' <summary>
    ''' Returns "" when the switch is off or all groups are empty; otherwise returns " 444" followed
    ''' by the non-empty groups in the fixed order 0 to 7.
    ''' </summary>
    Public Function Generate() As String

        Dim msg As String = ""

        If m_Section4_Insert Then
            ' Each builder is called here and again below; they have no side effects, so the
            ' second call gives the same text.
            If SnTxdTxdTxdYxYx() = "" And SnTndTndTndYnYn() = "" And SnTaxTaxTaxYaxYax() = "" And SnTanTanTanYanYan() = "" And _
                RxRxRxRxYrYr() = "" And IwFxFxFxYfxYfx() = "" And DtsDtsDgrDgr() = "" And IyGxGxGnGn() = "" Then
                Return ""
            Else
                msg = " 444" + SnTxdTxdTxdYxYx() + SnTndTndTndYnYn() + SnTaxTaxTaxYaxYax() + SnTanTanTanYanYan() + _
                    RxRxRxRxYrYr() + IwFxFxFxYfxYfx() + DtsDtsDgrDgr() + IyGxGxGnGn()

                Return msg
            End If
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Builds group 0: a space, "0", a sign digit, three digits of the value times ten, then a
    ''' two-digit day.
    ''' </summary>
    Private Function SnTxdTxdTxdYxYx() As String
        Dim Code As String = ""

        'ค่าอุณหภูมิเฉลี่ยสูงสุดในเดือน
        Try
            ' An empty value drops the whole group, so a day set on its own never appears.
            If m_Max_Of_Avg_Temp_in_Month = "" Then
                Return ""
            ElseIf CDbl(m_Max_Of_Avg_Temp_in_Month) >= 0 Then
                ' Example: "28.4" gives 284 after scaling, so the group starts " 00284".
                Code = " 00" & Format(CInt(CDbl(m_Max_Of_Avg_Temp_in_Month) * 10), "000")
            Else
                ' The sign moves into the digit after "0" and the magnitude is kept, so "-3.5"
                ' gives " 01035".
                Code = " 01" & Format(Math.Abs(CInt(CDbl(m_Max_Of_Avg_Temp_in_Month) * 10)), "000")
            End If
        Catch ex As Exception
            ' Non-numeric text still yields a group, with slashes for the sign and value, and the
            ' day part is still appended after it.
            Code = " 0////"
        End Try

        'วันที่ในเดือน
        Try
            If m_Day_Of_Max_Avg_Temp = "" Then
                Code += "//"
            Else
                ' "7" becomes "07"; text that CInt cannot convert falls to the catch and gives
                ' "//".
                Code += Format(CInt(m_Day_Of_Max_Avg_Temp), "00")
            End If
        Catch ex As Exception
            Code += "//"
        End Try

        Return Code

    End Function

    ''' <summary>
    ''' Same layout as group 0, led by "1": "11" marks a negative value, and a value that fails to
    ''' convert gives " 1////".
    ''' </summary>
    Private Function SnTndTndTndYnYn() As String
        Dim Code As String = ""

        'ค่าอุณหภูมิเฉลี่ยต่ำสุดในเดือน
        Try
            If m_Min_Of_Avg_Temp_in_Month = "" Then
                Return ""
            ElseIf CDbl(m_Min_Of_Avg_Temp_in_Month) >= 0 Then
                Code = " 10" & Format(CInt(CDbl(m_Min_Of_Avg_Temp_in_Month) * 10), "000")
            Else
                Code = " 11" & Format(Math.Abs(CInt(CDbl(m_Min_Of_Avg_Temp_in_Month) * 10)), "000")
            End If
        Catch ex As Exception
            Code = " 1////"
        End Try

        'วันที่ในเดือน
        Try
            If m_Day_Of_Min_Avg_Temp = "" Then
                Code += "//"
            Else
                Code += Format(CInt(m_Day_Of_Min_Avg_Temp), "00")
            End If
        Catch ex As Exception
            Code += "//"
        End Try

        Return Code

    End Function

    ''' <summary>
    ''' Same layout, led by "2"; example: "35.0" with day "12" gives " 20350" followed by "12".
    ''' </summary>
    Private Function SnTaxTaxTaxYaxYax() As String
        Dim Code As String = ""

        'อุณหภูมิสูงสุดสุดในเดือน
        Try
            If m_Max_Of_Temp_in_Month = "" Then
                Return ""
            ElseIf CDbl(m_Max_Of_Temp_in_Month) >= 0 Then
                Code = " 20" & Format(CInt(CDbl(m_Max_Of_Temp_in_Month) * 10), "000")
            Else
                Code = " 21" & Format(Math.Abs(CInt(CDbl(m_Max_Of_Temp_in_Month) * 10)), "000")
            End If
        Catch ex As Exception
            Code = " 2////"
        End Try

        'วันที่ในเดือน
        Try
            If m_Day_Of_Max_Temp = "" Then
                Code += "//"
            Else
                Code += Format(CInt(m_Day_Of_Max_Temp), "00")
            End If
        Catch ex As Exception
            Code += "//"
        End Try

        Return Code

    End Function

    ''' <summary>
    ''' Same layout, led by "3"; example: "-1.2" with an empty day gives " 31012//".
    ''' </summary>
    Private Function SnTanTanTanYanYan() As String
        Dim Code As String = ""

        'อุณหภูมิต่ำสุดในเดือน
        Try
            If m_Min_Of_Temp_in_Month = "" Then
                Return ""
            ElseIf CDbl(m_Min_Of_Temp_in_Month) >= 0 Then
                Code = " 30" & Format(CInt(CDbl(m_Min_Of_Temp_in_Month) * 10), "000")
            Else
                Code = " 31" & Format(Math.Abs(CInt(CDbl(m_Min_Of_Temp_in_Month) * 10)), "000")
            End If
        Catch ex As Exception
            Code = " 3////"
        End Try

        'วันที่ในเดือน
        Try
            If m_Day_Of_Min_Temp = "" Then
                Code += "//"
            Else
                Code += Format(CInt(m_Day_Of_Min_Temp), "00")
            End If
        Catch ex As Exception
            Code += "//"
        End Try

        Return Code

    End Function

    ''' <summary>
    ''' Builds group 4: four digits of the value times ten, then a two-digit day.
    ''' </summary>
    Private Function RxRxRxRxYrYr() As String
        Dim Code As String = ""

        'ปริมาณน้ำฝนสูงสุดในเดือน
        Try
            ' An exact "0" returns at once with the day slot filled by slashes, so the day
            ' property is ignored in that case.
            If m_Max_Daily_Precipitation_in_Month = "0" Then
                Return " 40000//"
            ElseIf m_Max_Daily_Precipitation_in_Month = "" Then
                Return ""
            ElseIf m_Max_Daily_Precipitation_in_Month = "0" Then
                Code = " 40000"
            ElseIf CDbl(m_Max_Daily_Precipitation_in_Month) <> 0 AndAlso CInt(CDbl(m_Max_Daily_Precipitation_in_Month) * 10) <= 0 Then
                Code = " 49999"
            Else
                ' Example: "12.3" gives 123, padded to " 40123".
                Code = " 4" & Format(CInt(CDbl(m_Max_Daily_Precipitation_in_Month) * 10), "0000")
            End If
        Catch ex As Exception
            Code = " 4////"
        End Try

        'วันที่ในเดือน
        Try
            If m_Day_Of_Max_Precipitation = "" Then
                Code += "//"
            Else
                Code += Format(CInt(m_Day_Of_Max_Precipitation), "00")
            End If
        Catch ex As Exception
            Code += "//"
        End Try

        Return Code

    End Function

    ''' <summary>
    ''' Builds group 5: one digit from the wind spec, three digits of the gust times ten, then a
    ''' two-digit day.
    ''' </summary>
    Private Function IwFxFxFxYfxYfx() As String
        Dim Code As String

        ' A gust of exactly "0" drops the whole group, even when the spec and day are set.
        If m_Max_Gusty_in_Month = "0" Then
            Return ""
        End If

        'method measuring wind speed and direction
        Try
            If m_Wind_Measuring_Spec = "" Then
                Code = " 5/"
            Else
                ' A spec that cannot be converted, or an empty one, leaves "/" in the single-digit
                ' slot.
                Code = " 5" & Format(CInt(m_Wind_Measuring_Spec), "0")
            End If
        Catch ex As Exception
            Code = " 5/"
        End Try

        'ความเร็วลม
        Try
            ' This return is inside the Try, so an empty gust discards the spec digit built above
            ' and the group is omitted.
            If m_Max_Gusty_in_Month = "" Then
                Return ""
            Else
                ' Example: spec "1", gust "15.2" and day "9" give " 5115209".
                Code += Format(CInt(CDbl(m_Max_Gusty_in_Month) * 10), "000")
            End If
        Catch ex As Exception
            Code += "///"
        End Try

        'วันที่ในเดือน
        Try
            If m_Day_Of_Max_Gusty = "" Then
                Code += "//"
            Else
                Code += Format(CInt(m_Day_Of_Max_Gusty), "00")
            End If
        Catch ex As Exception
            Code += "//"
        End Try

        Return Code

    End Function

    ''' <summary>
    ''' Builds group 6: two digits for thunder days, then two for hail days, with empty or "0"
    ''' counted as none.
    ''' </summary>
    Private Function DtsDtsDgrDgr() As String
        Dim Code As String

        'จำนวนวันที่มีพายุฟ้าคะนอง
        Try
            ' With neither count present the group is omitted, so a group 6 that is written always
            ' has at least one count.
            If (m_Number_Of_Days_With_Storm_Thunder = "" Or m_Number_Of_Days_With_Storm_Thunder = "0") And _
                (m_Number_Of_Days_With_Hail = "" Or m_Number_Of_Days_With_Hail = "0") Then
                Return ""
            ElseIf (m_Number_Of_Days_With_Storm_Thunder = "" Or m_Number_Of_Days_With_Storm_Thunder = "0") Then
                ' Hail only: thunder shows as slashes, so thunder empty and hail "2" give "
                ' 6//02".
                Code = " 6//"
            Else
                Code = " 6" & Format(CInt(m_Number_Of_Days_With_Storm_Thunder), "00")
            End If
        Catch ex As Exception
            Code = " 6//"
        End Try

        'จำนวนวันที่มีลูกเห็บตก
        Try
            ' Example: thunder "3" with no hail gives " 603//".
            If m_Number_Of_Days_With_Hail = "" Or m_Number_Of_Days_With_Hail = "0" Then
                Code += "//"
            Else
                Code += Format(CInt(m_Number_Of_Days_With_Hail), "00")
            End If
        Catch ex As Exception
            Code += "//"
        End Try

        Return Code

    End Function

    ''' <summary>
    ''' Builds group 7: a one-digit reading method, then the hours of the maximum and minimum
    ''' readings, two digits each.
    ''' </summary>
    Private Function IyGxGxGnGn() As String
        Dim Code As String = ""

        ' The group needs at least one hour; a method value by itself gives nothing.
        If m_Hour_Of_Read_Max_Temp = "" And m_Hour_Of_Read_Min_Temp = "" Then
            Return ""
        End If

        'วิธีการวัดอุณหภูมิ
        Try
            If m_Method_Of_Temperature_Reading = "" Then
                Code = " 7/"
            Else
                ' An empty method, or one CInt cannot convert, leaves "/" in the single-digit
                ' slot.
                Code = " 7" & Format(CInt(m_Method_Of_Temperature_Reading), "0")
            End If
        Catch ex As Exception
            Code = " 7/"
        End Try

        'เวลาอ่านค่าอุณหภูมิสูงสุด
        Try
            If m_Hour_Of_Read_Max_Temp = "" Then
                Code += "//"
            Else
                Code += Format(CInt(m_Hour_Of_Read_Max_Temp), "00")
            End If
        Catch ex As Exception
            Code += "//"
        End Try

        'เวลาอ่านค่าอุณหภูมิต่ำสุด
        Try
            If m_Hour_Of_Read_Min_Temp = "" Then
                Code += "//"
            Else
                ' Example: method "1", hours "14" and "6" give " 711406"; a missing hour becomes
                ' "//" in its slot.
                Code += Format(CInt(m_Hour_Of_Read_Min_Temp), "00")
            End If
        Catch ex As Exception
            Code += "//"
        End Try

        Return Code

    End Function

End Class
