''' <summary>
''' Holds the station code, year and month as text and turns them into the opening group of the
''' message. Generate pads the month to two digits and keeps the second to fourth characters of the
''' year, so year "2024" and month "3" give "CLIMAT 03024 ". A month that CInt cannot convert throws
''' here, and the bulletin builder's Try catches it.
''' </summary>
Public Class clsSEC0
    Private m_StationCode, m_Year_4Digit, m_Month_2Digit As String

    Public Property Year_4Digit() As String
        Get
            Return m_Year_4Digit
        End Get
        Set(ByVal value As String)
            m_Year_4Digit = value
        End Set
    End Property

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
        Return "CLIMAT " & Format(CInt(m_Month_2Digit), "00") & Mid(m_Year_4Digit, 2, 3) & " " & m_StationCode & " "
    End Function
End Class
