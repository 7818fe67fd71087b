''' <summary>
''' Describes a station by name, WMO code, station type and sensor list. Only those three values
''' have properties; the remaining private fields can be read or written only from inside the class.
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

    Public Enum StationType
        SYNOPTIC = 0
        BEACH = 1
    End Enum
    Public Enum LoggerType
        PARTONEGAR = 0
        LAMBRECHT = 1
        THIES = 2
        THEODOR = 3
        VAISALA = 4
    End Enum
    Public Property Type_Of_Station() As StationType
        Get
            Return m_Type_Of_Station
        End Get
        Set(ByVal Value As StationType)
            m_Type_Of_Station = Value
        End Set
    End Property
    Public Property StationName() As String
        Get
            Return m_StationName
        End Get
        Set(ByVal Value As String)
            m_StationName = Value
        End Set
    End Property
    Public Property WMO_Code() As Long
        Get
            Return m_WMO_Code
        End Get
        Set(ByVal Value As Long)
            m_WMO_Code = Value
        End Set
    End Property
    ''' <summary>
    ''' Starts as Nothing, so a list must be assigned before any sensor can be added.
    ''' </summary>
    Public Sensors As List(Of clsSensor)
    ''' <summary>
    ''' Each station creates its own clsPsychrometrics instance when it is constructed.
    ''' </summary>
    Public Psychrometrics As New clsPsychrometrics
End Class
