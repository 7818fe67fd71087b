''' <summary>
''' Holds one sensor reading and the data describing it as plain get/set properties, each backed by
''' its own private field with no checks between them. clsWeatherStation.AddSensor fills only
''' AliasName and Value. The other fields keep their defaults: Nothing for strings and zero for
''' numbers.
''' </summary>
Public Class clsSensor


    Private m_Name As String
    Private m_AliasName As String
    Private m_Code As Long
    ''' <summary>
    ''' Single precision, so a Double passed in (as AddSensor does through CSng) is rounded to about
    ''' seven significant digits.
    ''' </summary>
    Private m_Value As Single
    ''' <summary>
    ''' Stored as given in the Byte range 0 to 255; this class attaches no meaning to the number.
    ''' </summary>
    Private m_Quality As Byte
    Private m_Min As Single
    Private m_Max As Single
    Private m_Unit As String
    Private m_Owner As String
   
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

    ''' <summary>
    ''' Min and Max are independent fields, so nothing checks that Min is at most Max or that Value
    ''' lies between them.
    ''' </summary>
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

  
End Class
