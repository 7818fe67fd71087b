''' <summary>
''' Holds one station's identity and its current sensor readings. Readings live in the Sensors
''' collection keyed by alias: AddSensor wraps a name and value in a clsSensor, and
''' GetSensorValueByName reads the value back. ClearSensorList empties the collection so the same
''' aliases can be added again.
''' </summary>
Public Class clsWeatherStation

    Private m_StationName As String
    Private m_IKAO_ID As String
    Private m_WMO_Code As Long
    Private m_Latitude As String
    Private m_Longitude As String
    Private m_Altitude As Single
    Private m_X_On_Map As Long
    Private m_Y_On_map As Long
    Private m_Type_Of_Station As StationType
    Private m_Type_Of_Logger As LoggerType

    Public Sensors As New Collection

    Public Enum LoggerType
        LORDABEX = 0
        LAMBRECHT = 1
        THIES = 2
        THEODOR = 3
        VAISALA = 4
    End Enum

    Public Enum StationType
        SYNOPTIC = 0
        BEACH = 1
    End Enum

    Public Sub New()

    End Sub

    Public Sub New(ByVal StationName As String)
        m_StationName = StationName
    End Sub

    Public Property Type_Of_Station() As StationType
        Get
            Return m_Type_Of_Station
        End Get
        Set(ByVal value As StationType)
            m_Type_Of_Station = value
        End Set
    End Property

    Public Property StationName() As String
        Get
            Return m_StationName
        End Get
        Set(ByVal value As String)
            m_StationName = value
        End Set
    End Property

    Public Property WMO_Code() As Long
        Get
            Return m_WMO_Code
        End Get
        Set(ByVal value As Long)
            m_WMO_Code = value
        End Set
    End Property

    Public Sub AddSensor(ByVal SensorAliasName As String, ByVal Value As Double)
        Dim objClsSensor As New clsSensor
        objClsSensor.AliasName = SensorAliasName
        objClsSensor.Value = Value
        ' VB Collection keys ignore case, so adding an alias already present, even in a different
        ' case, throws ArgumentException; call ClearSensorList first.
        Sensors.Add(objClsSensor, SensorAliasName)
    End Sub

    Public Function GetSensorValueByName(ByVal SensorName As String) As Double
        ' Late-bound lookup by key, where a missing alias throws ArgumentException; the stored
        ' Single widens back to Double on return.
        Return Sensors.Item(SensorName).value
    End Function
    Public Sub ClearSensorList()
        Sensors.Clear()
    End Sub
End Class
