Imports System
Imports System.Collections.Generic
Imports System.Xml.Serialization

''' <summary>
''' Holds one module's header values and its list of channel details as plain read/write properties
''' with no validation. The constructor zeroes every numeric header field, sets OperationMode.Off
''' and creates an empty channel list. Set_Channel can therefore append at once, and the Channels
''' getter always returns that same live list until the setter replaces it with a copy.
''' </summary>
Public Class clsModule_Details
    ' Module details (header)
    Private _ID As UShort ' 0 if real time mode
    Private _Master As Boolean ' all float channels are ONLY for Master modules
    Private _OpusType As String ' Nesa product No
    Private _CurrentNo As UShort ' just a number
    Private _MonthYear As UShort
    Private _ProjectNumber As UShort
    Private _PartsList As Byte
    Private _ElectricalDiagram As Byte
    Private _HardwareVersion As Byte
    Private _SoftwareVersion As Byte
    Private _E2Version As Byte
    Private _OperationMode As OperationMode ' On/Off
    Private _CommunicationType As Communicationtype ' COM/Eth
    Private _Channels As List(Of clsChannel_Details) ' list of module channels

    ''' <summary>
    ''' Exposed as Integer over a UShort field, so assigning a value below 0 or above 65535 throws
    ''' an OverflowException.
    ''' </summary>
    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(ByVal value As Integer)
            _ID = value
        End Set
    End Property


    ''' <summary>
    ''' The setter does not check the existing channels against the Master-only rule noted on the
    ''' field.
    ''' </summary>
    Public Property Master As Boolean
        Get
            Return _Master
        End Get
        Set(ByVal value As Boolean)
            _Master = value
        End Set
    End Property

    Public Property OpusType As String
        Get
            Return _OpusType
        End Get
        Set(ByVal value As String)
            _OpusType = value
        End Set
    End Property

    Public Property CurrentNo As UShort
        Get
            Return _CurrentNo
        End Get
        Set(ByVal value As UShort)
            _CurrentNo = value
        End Set
    End Property

    Public Property MonthYear As UShort
        Get
            Return _MonthYear
        End Get
        Set(ByVal value As UShort)
            _MonthYear = value
        End Set
    End Property

    Public Property ProjectNumber As UShort
        Get
            Return _ProjectNumber
        End Get
        Set(ByVal value As UShort)
            _ProjectNumber = value
        End Set
    End Property

    Public Property PartsList As Byte
        Get
            Return _PartsList
        End Get
        Set(ByVal value As Byte)
            _PartsList = value
        End Set
    End Property

    Public Property ElectricalDiagram As Byte
        Get
            Return _ElectricalDiagram
        End Get
        Set(ByVal value As Byte)
            _ElectricalDiagram = value
        End Set
    End Property

    Public Property HardwareVersion As Byte
        Get
            Return _HardwareVersion
        End Get
        Set(ByVal value As Byte)
            _HardwareVersion = value
        End Set
    End Property

    Public Property SoftwareVersion As Byte
        Get
            Return _SoftwareVersion
        End Get
        Set(ByVal value As Byte)
            _SoftwareVersion = value
        End Set
    End Property

    Public Property E2Version As Byte
        Get
            Return _E2Version
        End Get
        Set(ByVal value As Byte)
            _E2Version = value
        End Set
    End Property

    Public Property OperationMode() As OperationMode
        Get
            Return _OperationMode
        End Get
        Set(ByVal value As OperationMode)
            _OperationMode = value
        End Set
    End Property


    Public Property CommunicationType As Communicationtype
        Get
            Return _CommunicationType
        End Get
        Set(ByVal value As Communicationtype)
            _CommunicationType = value
        End Set
    End Property


    ''' <summary>
    ''' The getter returns the live list. The setter replaces the channels with a copy of the
    ''' given list, and assigning Nothing throws.
    ''' </summary>
    Public Property Channels As List(Of clsChannel_Details)
        Get
            Return _Channels
        End Get
        Set(ByVal value As List(Of clsChannel_Details))
            _Channels = New List(Of clsChannel_Details)(value)
        End Set
    End Property

    ''' <summary>
    ''' Appends to the same list the Channels getter returns, without checking for Nothing or
    ''' duplicates; it relies on the constructor or the Channels setter having created the list.
    ''' </summary>
    Public Sub Set_Channel(ByVal inpChannel As clsChannel_Details)
        _Channels.Add(inpChannel)
    End Sub

    ''' <summary>
    ''' CommunicationType is the one header field not set here, so it keeps its type's default
    ''' value.
    ''' </summary>
    Public Sub New()
        _ID = 0
        _Master = False
        ' OpusType starts as Nothing rather than an empty string.
        _OpusType = Nothing
        _CurrentNo = 0
        _MonthYear = 0
        _ProjectNumber = 0
        _PartsList = 0
        _ElectricalDiagram = 0
        _HardwareVersion = 0
        _SoftwareVersion = 0
        _E2Version = 0
        _OperationMode = OperationMode.Off
        ' Each instance gets a fresh list, so Set_Channel works right after construction.
        _Channels = New List(Of clsChannel_Details)
    End Sub
End Class
