''' <summary>
''' Plain holder for one sensor reading. Each property reads or writes its backing field with no
''' validation, so Value is never checked against Min and Max and nothing is computed.
''' clsWeatherStation.AddSensor creates instances, sets only AliasName and Value, and stores them
''' keyed by alias.
''' </summary>
Public Class clsSensor

#Region "Variables"

Private m_Name As String
    Private m_AliasName As String
    Private m_Code As Long
    ''' <summary>
    ''' Single precision: a Double passed in by AddSensor is narrowed, so 0.1 reads back as
    ''' 0.100000001490116 once widened to Double again.
    ''' </summary>
    Private m_Value As Single
    ''' <summary>
    ''' Byte range is 0 to 255; assigning a wider value outside it throws OverflowException.
    ''' </summary>
    Private m_Quality As Byte
    Private m_Min As Single
    Private m_Max As Single
    Private m_Unit As String
    Private m_Owner As String

#End Region

#Region "Properties"

Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property

    Public Property AliasName() As String
        Get
            Return m_AliasName
        End Get
        Set(ByVal value As String)
            m_AliasName = value
        End Set
    End Property

    Public Property Owner() As String
        Get
            Return m_Owner
        End Get
        Set(ByVal value As String)
            m_Owner = value
        End Set
    End Property

    Public Property Code() As Long
        Get
            Return m_Code
        End Get
        Set(ByVal value As Long)
            m_Code = value
        End Set
    End Property

    Public Property Value() As Single
        Get
            Return m_Value
        End Get
        Set(ByVal value As Single)
            m_Value = value
        End Set
    End Property

    Public Property Quality() As Byte
        Get
            Return m_Quality
        End Get
        Set(ByVal value As Byte)
            m_Quality = value
        End Set
    End Property

    Public Property Min() As Single
        Get
            Return m_Min
        End Get
        Set(ByVal value As Single)
            m_Min = value
        End Set
    End Property

    Public Property Max() As Single
        Get
            Return m_Max
        End Get
        Set(ByVal value As Single)
            m_Max = value
        End Set
    End Property

    Public Property Unit() As String
        Get
            Return m_Unit
        End Get
        Set(ByVal value As String)
            m_Unit = value
        End Set
    End Property

#End Region

End Class
