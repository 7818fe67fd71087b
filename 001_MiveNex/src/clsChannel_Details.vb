''' <summary>
''' Holds the settings and latest reading of one measurement channel, along with its log history.
''' Raw readings are stored exactly as given, and the Channel_Value getter replaces any stored value
''' of 65520 or above with 99999. Set_Log builds the log object from raw bytes plus the channel's
''' current Min and Max, so those limits should be set before it is called.
''' </summary>
Public Class clsChannel_Details
    Public Property Index() As Byte
        Get
            Return _Index
        End Get
        Set(ByVal value As Byte)
            _Index = value
        End Set
    End Property
    Public Property Active() As Boolean
        Get
            Return _Active
        End Get
        Set(ByVal value As Boolean)
            _Active = value
        End Set
    End Property
    Public Property Channel_Name() As String
        Get
            Return _Channel_Name
        End Get
        Set(ByVal value As String)
            _Channel_Name = value
        End Set
    End Property
    Public Property Channel_Value() As Single
        Get
            ' Example: a stored 65535 reads back as 99999, while 65519.5 is returned unchanged;
            ' the setter applies no such mapping.
            If _Channel_Value >= 65520 Then
                Return 99999
            Else
                Return _Channel_Value
            End If
        End Get
        Set(ByVal value As Single)
            _Channel_Value = value
        End Set
    End Property
    Public Property AVG() As Integer
        Get
            Return _AVG
        End Get
        Set(ByVal value As Integer)
            _AVG = value
        End Set
    End Property
    Public Property Offset() As Single
        Get
            Return _Offset
        End Get
        Set(ByVal value As Single)
            _Offset = value
        End Set
    End Property
    Public Property Unit() As String
        Get
            Return _Unit
        End Get
        Set(ByVal value As String)
            _Unit = value
        End Set
    End Property
    Public Property Min() As Single
        Get
            Return _Min
        End Get
        Set(ByVal value As Single)
            _Min = value
        End Set
    End Property
    Public Property Max() As Single
        Get
            Return _Max
        End Get
        Set(ByVal value As Single)
            _Max = value
        End Set
    End Property
    Public Property Logs() As clsLog_Details
        Get
            Return _Logs
        End Get
        Set(ByVal value As clsLog_Details)
            _Logs = value
        End Set
    End Property

    Public Sub Clear_Logs()
        ' Delegates to the current log object, which is only present after Logs has been assigned
        ' or Set_Log has run.
        _Logs.Clear_Logs()
    End Sub

    Public Sub Set_Log(ByVal inpLog As List(Of Byte))
        ' Replaces rather than appends: the previous log object is discarded, and Min and Max are
        ' read at the moment of this call.
        _Logs = New clsLog_Details(inpLog, Min, Max)
    End Sub

    Private _Channel_Name As String
    Private _Channel_Value As Single
    Private _AVG As Integer
    Private _Offset As Single
    Private _Unit As String
    Private _Logs As clsLog_Details
    Private _Min As Single
    Private _Max As Single
    Private _Index As Byte
    Private _Active As Boolean

    ''' <summary>
    ''' Leaves _Logs, _Min and _Max at their defaults, which are Nothing and zero.
    ''' </summary>
    Public Sub New()
        _AVG = 0
        _Channel_Name = ""
        _Channel_Value = 0.0
        _Offset = 0.0
        _Unit = ""
        _Index = 0
        _Active = False
    End Sub
End Class
