' Holds a station's temperature, humidity and wind extremes as strings and turns them into a coded
' text bulletin. Generate_MinMax picks the groups from the hour, asks the private formatters to
' encode each value, and wraps the station line between a ZCZC line carrying GetZCZCNumber's
' value, an MMIR43 heading and an NNNN trailer. Each formatter returns a slash placeholder when
' its field is empty or cannot be converted, so one bad value does not stop the message. The
' heading takes the ICAO code from the registry and the station line uses stWmocode, not the
' ServerICAOCode and StationCode properties.
Imports System.Data.SqlClient

Public Class clsMinMax

#Region "Properties"
    Private m_StationCode As String
    Private m_ServerICAOCode As String
    Private m_DAY As String
    Private m_Hour As String
    Private m_TempMax12 As String
    Private m_TempMin12 As String
    Private m_HumidityMax24 As String
    Private m_HumidityMin24 As String
    Private m_maxWS24 As String
    Private m_maxWD24 As String
    Public Property StationCode() As String
        Get
            Return m_StationCode
        End Get
        Set(ByVal value As String)
            m_StationCode = value
        End Set
    End Property

    Public Property ServerICAOCode() As String
        Get
            Return m_ServerICAOCode
        End Get
        Set(ByVal value As String)
            m_ServerICAOCode = value
        End Set
    End Property
    Public Property DAY() As String
        Get
            Return m_DAY
        End Get
        Set(ByVal value As String)
            m_DAY = value
        End Set
    End Property
    Public Property Hour() As String
        Get
            Return m_Hour
        End Get
        Set(ByVal value As String)
            m_Hour = value
        End Set
    End Property
    Public Property HumidityMax24() As String
        Get
            Return m_HumidityMax24
        End Get
        Set(ByVal value As String)
            m_HumidityMax24 = value
        End Set
    End Property
    Public Property HumidityMin24() As String
        Get
            Return m_HumidityMin24
        End Get
        Set(ByVal value As String)
            m_HumidityMin24 = value
        End Set
    End Property

    Public Property TempMin12() As String
        Get
            Return m_TempMin12
        End Get
        Set(ByVal value As String)
            m_TempMin12 = value
        End Set
    End Property
    Public Property TempMax12() As String
        Get
            Return m_TempMax12
        End Get
        Set(ByVal value As String)
            m_TempMax12 = value
        End Set
    End Property
    Public Property maxws24() As String
        Get
            Return m_maxWS24
        End Get
        Set(ByVal value As String)
            m_maxWS24 = value
        End Set
    End Property
    Public Property maxwd24() As String
        Get
            Return m_maxWD24
        End Get
        Set(ByVal value As String)
            m_maxWD24 = value
        End Set
    End Property


#End Region


    ''' <summary>
    ''' Hours 11 to 23 after Mod 24 give temperatures only, and hours 0 to 10 add humidity and the
    ''' wind group. For example Hour 24 gives h = 0 and the long form, yet the heading prints 24
    ''' because it formats m_Hour, not h. A negative hour leaves h negative, matching neither
    ''' branch, and Messages is returned unassigned as Nothing.
    ''' </summary>
    Function Generate_MinMax() As String
        Dim h As Integer = CInt(m_Hour) Mod 24
        Dim MM As Boolean = h = 11 Or h = 12 Or h = 13 Or h = 14 Or h = 15 Or h = 16 Or h = 17 Or h = 18 Or h = 19 Or h = 20 Or h = 21 Or h = 22
        Dim Messages As String
        Dim STR As String
        Dim str2 As String
        If MM = True Or h = 23 Then
            ' Example: TempMax12 23.4 and TempMin12 -5.2 give the station line groups 10234 21052.
            STR = TMx12() + " " + TMn12()
            Messages = "ZCZC " & GetZCZCNumber() & vbCrLf _
            & "MMIR43 " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(CInt(m_DAY), "00") & Format(CInt(m_Hour), "00") & "00" & vbCrLf _
            & stWmocode & " " & STR & "=" & vbCrLf _
            & "NNNN"
            Return Messages
        ElseIf h = 0 Or h = 1 Or h = 2 Or h = 3 Or h = 4 Or h = 5 Or h = 6 Or h = 7 Or h = 8 Or h = 9 Or h = 10 Then
            ' Wind direction and speed are joined with no space into one 5ddff group; direction
            ' 270 and speed 12 give 52712.
            str2 = TMx12() + " " + TMn12() + " " + HumMax24() + " " + HumMin24() + " " + Max_WD24() + Max_WS24()

            Messages = "ZCZC " & GetZCZCNumber() & vbCrLf _
            & "MMIR43 " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(CInt(m_DAY), "00") & Format(CInt(m_Hour), "00") & "00" & vbCrLf _
            & stWmocode & " " & str2 & "=" & vbCrLf _
            & "NNNN"
            Return Messages
        Else
            Return Messages
        End If

    End Function
    ''' <summary>
    ''' Humidity is rounded to a whole number by CInt and padded to three digits after 30, so 87.6
    ''' gives 30088; text that CInt cannot convert falls to 3////.
    ''' </summary>
    Private Function HumMax24() As String
        Dim rst As String
        Try
            If m_HumidityMax24 = "" Then
                rst = "3////"
            Else
                rst = "30" + Format(CInt(m_HumidityMax24), "000")
            End If
        Catch ex As Exception
            rst = "3////"
        End Try
        Return rst
    End Function
    Private Function HumMin24() As String
        Dim rst As String

        Try
            If m_HumidityMin24 = "" Then
                rst = "4////"
            Else
                rst = "40" + Format(CInt(m_HumidityMin24), "000")
            End If
        Catch ex As Exception
            rst = "4////"
        End Try
        Return rst
    End Function

    ''' <summary>
    ''' Encodes tenths of a degree after a sign digit: 0 for zero or above, 1 below zero with the
    ''' magnitude taken by Math.Abs. For example -0.4 gives 21004 and 12.0 gives 20120, and a
    ''' magnitude of 100.0 or more yields four digits and a longer group.
    ''' </summary>
    Private Function TMn12() As String
        Dim rst As String
        Try
            If m_TempMin12 = "" Then
                rst = "2////"
            ElseIf CDbl(m_TempMin12) >= 0 Then
                rst = "20" + Format(CInt(CDbl(m_TempMin12) * 10), "000")
            Else
                rst = "21" + Format(Math.Abs(CInt(CDbl(m_TempMin12) * 10)), "000")
            End If
        Catch ex As Exception
            rst = "2////"
        End Try
        Return rst

    End Function
    ''' <summary>
    ''' Same encoding as TMn12 with group prefix 1, so 23.4 becomes 10234 and -3.0 becomes 11030.
    ''' </summary>
    Private Function TMx12() As String

        Dim rst As String
        Try
            If m_TempMax12 = "" Then
                rst = "1////"
            ElseIf CDbl(m_TempMax12) >= 0 Then
                rst = "10" + Format(CInt(CDbl(m_TempMax12) * 10), "000")
            Else
                rst = "11" + Format(Math.Abs(CInt(CDbl(m_TempMax12) * 10)), "000")
            End If
        Catch ex As Exception
            rst = "1////"
        End Try

        Return rst
    End Function
    ''' <summary>
    ''' Speed is rounded by CInt and padded to two digits, so 7 gives 07, while 100 or more gives
    ''' three digits.
    ''' </summary>
    Private Function Max_WS24() As String
        Dim Result As String
        Try
            If m_maxWS24 = "" Then
                Result = "//"
            Else
                Result = Format(CInt(m_maxWS24), "00")
            End If
        Catch ex As Exception
            Result = "//"
        End Try

        Return Result
    End Function
    ''' <summary>
    ''' Val reads the leading digits and the Integer assignment rounds them, then MyMath.round with
    ''' mode 2 turns the degrees into tens, so 270 gives 527. Text that Val cannot read becomes 0
    ''' instead of raising an error, so it does not reach the 5// placeholder.
    ''' </summary>
    Private Function Max_WD24() As String
        '5ddff
        Dim Result As String
        Try
            If m_maxWD24 = "" Then
                Result = "5//"
            Else
                Dim d As Integer
                d = Val(m_maxWD24)
                Result = "5" + Format(CInt(MyMath.round(d / 10, 0, CType(2, MidpointRounding))), "00")
            End If
        Catch ex As Exception
            Result = "5//"
        End Try
        Return Result
    End Function

End Class
