''' <summary>
''' Stores one prevailing visibility value as text for a location identified by BandNo, ParallelID
''' and SectionID. The four-argument constructor and the empty constructor with setters fill the
''' same fields, and nothing is parsed or checked.
''' </summary>
Public Class clsVisibility

    Private m_BandNo As String
    Private m_ParallelID As String
    Private m_SectionID As String
    Private m_VisRwyPrevailingView As String

    Public Sub New(ByVal BandNo As String, ByVal ParallelID As String, ByVal SectionID As String, ByVal VisRwyPrevailingView As String)
        Me.m_BandNo = BandNo
        Me.m_ParallelID = ParallelID
        Me.m_SectionID = SectionID
        Me.m_VisRwyPrevailingView = VisRwyPrevailingView
    End Sub

    ''' <summary>
    ''' All four fields stay Nothing until their properties are assigned.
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

    Public Property VisRwyPrevailingView() As String
        Get
            Return m_VisRwyPrevailingView
        End Get
        Set(ByVal value As String)
            m_VisRwyPrevailingView = value
        End Set
    End Property

    
End Class
