''' <summary>
''' Describes one station and keeps its current sensor readings in a Visual Basic Collection keyed
''' by alias name. AddSensor wraps a reading in a clsSensor, and GetSensorValueByName finds it again
''' by that key. ClearSensorList empties the collection, so it must run before the same aliases are
''' added again.
''' </summary>
Public Class clsWeatherStation

    Public Enum LoggerType
        PARTONEGAR = 0
        LAMBRECHT = 1
        THIES = 2
        THEODOR = 3
        VAISALA = 4
    End Enum

    Public Enum StationType
        SYNOPTIC = 0
        BEACH = 1
    End Enum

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
    Public Psychrometrics As New clsPsychrometrics

    Public Sub New()

    End Sub

    Public Sub New(ByVal StationName As String)
        m_StationName = StationName
    End Sub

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
        Dim Sensor As New clsSensor

        Sensor.AliasName = SensorAliasName
        ' CSng narrows the Double to Single, losing precision beyond about seven significant
        ' digits.
        Sensor.Value = CSng(Value)
        ' Collection keys are unique and compared without regard to case, so adding an alias
        ' already present throws ArgumentException.
        Sensors.Add(Sensor, SensorAliasName, , )

    End Sub

    Public Function GetSensorValueByName(ByVal SensorName As String) As Double
        ' The lookup is late-bound by key, an unknown name throws ArgumentException, and the
        ' Single value is widened back to Double.
        Return Sensors.Item(SensorName).value
    End Function

    Public Sub ClearSensorList()
        Sensors.Clear()
    End Sub

End Class
