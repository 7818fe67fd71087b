''' <summary>
''' Groups the text fields of one supplementary entry, tied to a band number, and stores each string
''' without parsing it. The fields can be set in one step through the seven-argument constructor, or
''' one at a time through the properties after the empty constructor. Both paths write the same
''' private fields.
''' </summary>
Public Class clsSupplementaryInfo

    Private m_BandNo As String
    Private m_Phenomena As String
    Private m_Phenomena_Location As String
    Private m_WindSheer As String
    Private m_Phenomena_Height As String
    ''' <summary>
    ''' Speed and direction are kept as text, so any numeric conversion or range check happens
    ''' wherever they are read.
    ''' </summary>
    Private m_WindSpeed As String
    Private m_WindDirection As String

    ''' <summary>
    ''' Argument order differs from field order because WindSheer comes last, after WindSpeed and
    ''' WindDirection, so positional callers must follow this signature.
    ''' </summary>
    Public Sub New(ByVal BandNo As String, ByVal Phenomena As String, ByVal Phenomena_Location As String, ByVal Phenomena_Height As String, ByVal WindSpeed As String, ByVal WindDirection As String, ByVal WindSheer As String)
        Me.m_BandNo = BandNo
        Me.m_Phenomena = Phenomena
        Me.m_Phenomena_Location = Phenomena_Location
        Me.m_Phenomena_Height = Phenomena_Height
        Me.m_WindSpeed = WindSpeed
        Me.m_WindDirection = WindDirection
        Me.m_WindSheer = WindSheer
    End Sub

    ''' <summary>
    ''' Leaves every field Nothing until its property is assigned.
    ''' </summary>
    Public Sub New()

    End Sub
    Public Property BandNo() As String
        Get
            Return m_BandNo
        End Get
        Set(ByVal value As String)
            m_BandNo = value
        End Set
    End Property

    Public Property Phenomena() As String
        Get
            Return m_Phenomena
        End Get
        Set(ByVal value As String)
            m_Phenomena = value
        End Set
    End Property

    Public Property Phenomena_Location() As String
        Get
            Return m_Phenomena_Location
        End Get
        Set(ByVal value As String)
            m_Phenomena_Location = value
        End Set
    End Property

    Public Property Phenomena_Height() As String
        Get
            Return m_Phenomena_Height
        End Get
        Set(ByVal value As String)
            m_Phenomena_Height = value
        End Set
    End Property

    Public Property WindSpeed() As String
        Get
            Return m_WindSpeed
        End Get
        Set(ByVal value As String)
            m_WindSpeed = value
        End Set
    End Property

    Public Property WindDirection() As String
        Get
            Return m_WindDirection
        End Get
        Set(ByVal value As String)
            m_WindDirection = value
        End Set
    End Property

    Public Property WindSheer() As String
        Get
            Return m_WindSheer
        End Get
        Set(ByVal value As String)
            m_WindSheer = value
        End Set
    End Property

   
End Class
