''' <summary>
''' Holds one sensor's identity, latest reading, quality byte, range and unit. Each property reads
''' or writes its own backing field with no checks, so Value may fall outside Min..Max and Min may
''' exceed Max.
''' </summary>
Public Class clsSensor
    Private m_Name As String
    Private m_AliasName As String
    Private m_Code As Long
    Private m_Value As Single
    ''' <summary>
    ''' As a Byte, Quality only holds values from 0 to 255.
    ''' </summary>
    Private m_Quality As Byte
    Private m_Min As Single
    Private m_Max As Single
    Private m_Unit As String
    Private m_Owner As String

    ''' <summary>
    ''' Properties without an access modifier are Public inside a class.
    ''' </summary>
    Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal Value As String)
            m_Name = Value
        End Set
    End Property
    Property AliasName() As String
        Get
            Return m_AliasName
        End Get
        Set(ByVal Value As String)
            m_AliasName = Value
        End Set
    End Property
    Property Owner() As String
        Get
            Return m_Owner
        End Get
        Set(ByVal Value As String)
            m_Owner = Value
        End Set
    End Property
    Property Code() As Long
        Get
            Return m_Code
        End Get
        Set(ByVal Value As Long)
            m_Code = Value
        End Set
    End Property
    Property Value() As Single
        Get
            Return m_Value
        End Get
        Set(ByVal Value As Single)
            m_Value = Value
        End Set
    End Property
    Property Quality() As Byte
        Get
            Return m_Quality
        End Get
        Set(ByVal Value As Byte)
            m_Quality = Value
        End Set
    End Property
    Property Min() As Single
        Get
            Return m_Min
        End Get
        Set(ByVal Value As Single)
            m_Min = Value
        End Set
    End Property
    Property Max() As Single
        Get
            Return m_Max
        End Get
        Set(ByVal Value As Single)
            m_Max = Value
        End Set
    End Property
    Property Unit() As String
        Get
            Return m_Unit
        End Get
        Set(ByVal Value As String)
            m_Unit = Value
        End Set
    End Property
End Class
