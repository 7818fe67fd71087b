' Describes one module: its ID, master flag, type, numbering and version bytes, operation mode,
' communication type and channels. Channels are held in a list that the class owns. Callers add
' channels one at a time through Set_Channel, or replace the whole list through the Channels
' setter.
Option Compare Text

Public Class clsModule_Details
	''' <summary>
	''' The backing field is UShort but the property is Integer, so assigning a value outside 0 to
	''' 65535 makes the narrowing conversion throw an OverflowException.
	''' </summary>
	Private _ID As UShort = Nothing
	Public Property ID() As Integer
		Get
			Return _ID
		End Get
		Set(ByVal value As Integer)
			_ID = value
		End Set
	End Property
	''' <summary>
	''' Assigning Nothing to a value-type field gives its default, so this starts as False, and the
	''' numeric fields in this class start at zero.
	''' </summary>
	Private _Master As Boolean = Nothing
	Public Property Master() As Boolean
		Get
			Return _Master
		End Get
		Set(ByVal value As Boolean)
			_Master = value
		End Set
	End Property
	Private _OpusType As String = Nothing
	Public Property OpusType() As String
		Get
			Return _OpusType
		End Get
		Set(ByVal value As String)
			_OpusType = value
		End Set
	End Property
	Private _CurrentNo As UShort = Nothing
	Public Property CurrentNo() As UShort
		Get
			Return _CurrentNo
		End Get
		Set(ByVal value As UShort)
			_CurrentNo = value
		End Set
	End Property
	Private _MonthYear As UShort = Nothing
	Public Property MonthYear() As UShort
		Get
			Return _MonthYear
		End Get
		Set(ByVal value As UShort)
			_MonthYear = value
		End Set
	End Property
	Private _ProjectNumber As UShort = Nothing
	Public Property ProjectNumber() As UShort
		Get
			Return _ProjectNumber
		End Get
		Set(ByVal value As UShort)
			_ProjectNumber = value
		End Set
	End Property
	Private _PartsList As Byte = Nothing
	Public Property PartsList() As Byte
		Get
			Return _PartsList
		End Get
		Set(ByVal value As Byte)
			_PartsList = value
		End Set
	End Property
	Private _ElectricalDiagram As Byte = Nothing
	Public Property ElectricalDiagram() As Byte
		Get
			Return _ElectricalDiagram
		End Get
		Set(ByVal value As Byte)
			_ElectricalDiagram = value
		End Set
	End Property
	Private _HardwareVersion As Byte = Nothing
	Public Property HardwareVersion() As Byte
		Get
			Return _HardwareVersion
		End Get
		Set(ByVal value As Byte)
			_HardwareVersion = value
		End Set
	End Property
	Private _SoftwareVersion As Byte = Nothing
	Public Property SoftwareVersion() As Byte
		Get
			Return _SoftwareVersion
		End Get
		Set(ByVal value As Byte)
			_SoftwareVersion = value
		End Set
	End Property
	Private _E2Version As Byte = Nothing
	Public Property E2Version() As Byte
		Get
			Return _E2Version
		End Get
		Set(ByVal value As Byte)
			_E2Version = value
		End Set
	End Property
	Private _OperationMode As OperationMode = Nothing
	Public Property OperationMode() As OperationMode
		Get
			Return _OperationMode
		End Get
		Set(ByVal value As OperationMode)
			_OperationMode = value
		End Set
	End Property
	Private _CommunicationType As Communicationtype


	Public Property CommunicationType() As Communicationtype
		Get
			Return _CommunicationType
		End Get
		Set(ByVal value As Communicationtype)
			_CommunicationType = value
		End Set
	End Property
	''' <summary>
	''' The list is created with the object, so Channels is never Nothing and Set_Channel works
	''' straight after construction.
	''' </summary>
	Private _Channels As New List(Of clsChannel_Details)
	Public Property Channels() As List(Of clsChannel_Details)
		Get
			' The getter returns the live list, so changes a caller makes to it change this
			' module's channels.
			Return _Channels
		End Get
		Set(ByVal value As List(Of clsChannel_Details))
			' Assigning replaces the existing channels with a copy of the given list, and
			' assigning Nothing throws ArgumentNullException.
			_Channels = New List(Of clsChannel_Details)(value)
		End Set
	End Property
	''' <summary>
	''' The channel is appended as given, with no check for duplicates or for Nothing.
	''' </summary>
	Public Sub Set_Channel(ByVal inpChannel As clsChannel_Details)
		_Channels.Add(inpChannel)
	End Sub

	''' <summary>
	''' Leaves every field at its initial value: zeros, False, Nothing for OpusType, and an empty
	''' channel list.
	''' </summary>
	Public Sub New()
	End Sub
End Class
