''' <summary>
''' Holds the surface wind values for one location, identified by BandNo, ParallelID and SectionID.
''' For speed and direction it keeps a mean, a maximum and a minimum. Every value is a String that
''' is stored exactly as passed and is never parsed. The values can be filled either through the
''' nine-argument constructor or through the property setters after the empty constructor, and both
''' write the same fields.
''' </summary>
Public Class clsSurfaceWind

    Private m_BandNo As String
    Private m_ParallelID As String
    Private m_SectionID As String
    Private m_Wind_Rwy_Speed As String
    Private m_Wind_Rwy_Direction As String
    ''' <summary>
    ''' Minimum, mean and maximum are not compared, so a maximum speed below the mean is accepted
    ''' unchanged.
    ''' </summary>
    Private m_Wind_Rwy_Max_Speed As String
    Private m_Wind_Rwy_Max_Direction As String
    Private m_Wind_Rwy_Min_Speed As String
    Private m_Wind_Rwy_Min_Direction As String

    ''' <summary>
    ''' Parameters take all three directions first (mean, minimum, maximum) and then the three
    ''' speeds in the same order. This differs from the field order, so a positional call that
    ''' follows the fields would swap speeds with directions.
    ''' </summary>
    Public Sub New(ByVal BandNo As String, ByVal ParallelID As String, ByVal SectionID As String, ByVal Wind_Rwy_Direction As String, ByVal Wind_Rwy_Min_Direction As String, ByVal Wind_Rwy_Max_Direction As String, ByVal Wind_Rwy_Speed As String, ByVal Wind_Rwy_Min_Speed As String, ByVal Wind_Rwy_Max_Speed As String)
        Me.m_BandNo = BandNo
        Me.m_ParallelID = ParallelID
        Me.m_SectionID = SectionID
        Me.m_Wind_Rwy_Speed = Wind_Rwy_Speed
        Me.m_Wind_Rwy_Direction = Wind_Rwy_Direction
        Me.m_Wind_Rwy_Max_Speed = Wind_Rwy_Max_Speed
        Me.m_Wind_Rwy_Max_Direction = Wind_Rwy_Max_Direction
        Me.m_Wind_Rwy_Min_Speed = Wind_Rwy_Min_Speed
        Me.m_Wind_Rwy_Min_Direction = Wind_Rwy_Min_Direction
    End Sub

    ''' <summary>
    ''' Leaves all nine fields Nothing until set, so readers must allow for missing values.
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

    Public Property ParallelID() As String
        Get
            Return m_ParallelID
        End Get
        Set(ByVal value As String)
            m_ParallelID = value
        End Set
    End Property

    Public Property SectionID() As String
        Get
            Return m_SectionID
        End Get
        Set(ByVal value As String)
            m_SectionID = value
        End Set
    End Property

    Public Property Wind_Rwy_Speed() As String
        Get
            Return m_Wind_Rwy_Speed
        End Get
        Set(ByVal value As String)
            m_Wind_Rwy_Speed = value
        End Set
    End Property

    Public Property Wind_Rwy_Direction() As String
        Get
            Return m_Wind_Rwy_Direction
        End Get
        Set(ByVal value As String)
            m_Wind_Rwy_Direction = value
        End Set
    End Property

    Public Property Wind_Rwy_Max_Speed() As String
        Get
            Return m_Wind_Rwy_Max_Speed
        End Get
        Set(ByVal value As String)
            m_Wind_Rwy_Max_Speed = value
        End Set
    End Property

    Public Property Wind_Rwy_Max_Direction() As String
        Get
            Return m_Wind_Rwy_Max_Direction
        End Get
        Set(ByVal value As String)
            m_Wind_Rwy_Max_Direction = value
        End Set
    End Property

    Public Property Wind_Rwy_Min_Speed() As String
        Get
            Return m_Wind_Rwy_Min_Speed
        End Get
        Set(ByVal value As String)
            m_Wind_Rwy_Min_Speed = value
        End Set
    End Property

    Public Property Wind_Rwy_Min_Direction() As String
        Get
            Return m_Wind_Rwy_Min_Direction
        End Get
        Set(ByVal value As String)
            m_Wind_Rwy_Min_Direction = value
        End Set
    End Property

   
End Class
