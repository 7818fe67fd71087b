' Holds one measurement channel's settings, its latest reading and a log object built from raw
' bytes together with the channel's Min and Max. Channel_Value stores readings unchanged and swaps
' large values for 99999 only when read. The constructor leaves Logs unset, so Set_Log or the Logs
' setter must run before Clear_Logs.
Imports System.Math

Public Class clsChannel_Details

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


    Public Property Index() As Byte
        Set(value As Byte)
            _Index = value
        End Set
        Get
            Return _Index
        End Get
    End Property

    
    Public Property Active() As Boolean
        Set(value As Boolean)
            _Active = value
        End Set
        Get
            Return _Active
        End Get
    End Property


    Public Property Channel_Name() As String
        Set(value As String)
            _Channel_Name = value
        End Set
        Get
            Return _Channel_Name
        End Get
    End Property

    Public Property Channel_Value() As Single
        Set(value As Single)
            _Channel_Value = value
        End Set
        Get
            ' The check uses the stored raw value: a stored 65535 reads back as 99999, while
            ' 65519.5 is returned unchanged.
            If _Channel_Value >= 65520 Then Return 99999 '99999 error
            Return _Channel_Value
            
        End Get
    End Property

    Public Property AVG() As Integer
        Set(value As Integer)
            _AVG = value
        End Set
        Get
            Return _AVG
        End Get
    End Property
    Public Property Offset() As Single
        Set(value As Single)
            _Offset = value
        End Set
        Get
            Return _Offset
        End Get
    End Property
    Public Property Unit() As String
        Set(value As String)
            _Unit = value
        End Set
        Get
            Return _Unit
        End Get
    End Property
    Public Property Min() As Single
        Set(value As Single)
            _Min = value
        End Set
        Get
            Return _Min
        End Get
    End Property
    Public Property Max() As Single
        Set(value As Single)
            _Max = value
        End Set
        Get
            Return _Max
        End Get
    End Property
    Public Property Logs() As clsLog_Details
        Set(value As clsLog_Details)
            _Logs = value
        End Set
        Get
            Return _Logs
        End Get
    End Property
    Public Sub Clear_Logs()
        ' Needs Logs to have been assigned first, because the constructor never creates a log
        ' object.
        _Logs.Clear_Logs()
    End Sub

    Public Sub Set_Log(ByVal inpLog As List(Of Byte))
        ' Replaces any previous log object. Min and Max are passed with their current values, so
        ' set them before calling this.
        _Logs = New clsLog_Details(inpLog, Min, Max)
    End Sub
    
    Public Sub New()
        ' Min and Max are not set here and keep their default of 0, and Logs stays Nothing.
        _AVG = 0
        _Channel_Name = ""
        _Channel_Value = 0
        _Offset = 0
        _Unit = ""
        _Index = 0
        _Active = False
    End Sub


End Class
