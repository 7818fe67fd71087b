' Stores one dew point value as a Single, read and written through the Dewpoint property, which
' accepts any value unchecked.
Option Strict On

Public Class clsDewpoint

#Region " Member Variables "
    Private m_Dewpoint As Single
#End Region

#Region " Public Properties "
    Public Property Dewpoint() As Single
        Get
            Return m_Dewpoint
        End Get
        Set(ByVal value As Single)
            m_Dewpoint = value
        End Set
    End Property
#End Region

End Class
