''' <summary>
''' Holds the station code, month and year for section 0 of a CLIMAT message. WMOCode reads and
''' writes the station code, and Generate renders all three.
''' </summary>
Public Class clsSEC0
    Private m_StationCode As String
    Private m_Year_4Digit As String
    Public Property Year_4Digit() As String
        Get
            Return m_Year_4Digit
        End Get
        Set(ByVal value As String)
            m_Year_4Digit = value
        End Set
    End Property
    Private m_Month_2Digit As String
    Public Property Month_2Digit() As String
        Get
            Return m_Month_2Digit
        End Get
        Set(ByVal value As String)
            m_Month_2Digit = value
        End Set
    End Property
    Public Property WMOCode() As String
        Get
            Return m_StationCode
        End Get
        Set(ByVal value As String)
            m_StationCode = value
        End Set
    End Property

    Public Function Generate() As String
        ' The month goes through CInt and is then padded, so "3" gives "03". The year keeps its
        ' second to fourth characters. A non-numeric month throws, and Generate_CLIMAT catches
        ' that.
        Return "CLIMAT " & Format(CInt(m_Month_2Digit), "00") & Mid(m_Year_4Digit, 2, 3) & " " & m_StationCode & " "
    End Function
End Class
