' Holds the shared state of the main form: four timers, a sensor data table, counters, and
' parallel lookup arrays that pair English gauge names with display labels. All of these are
' created by field initializers, which run in the constructor before InitializeComponent builds
' the designer controls. Option Compare Text makes string comparisons in this file
' case-insensitive, so a lookup against the gauges array ignores letter case.
Option Compare Text

Imports System.Timers
Imports System.Data.OleDb
Imports System.Threading.Thread
Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Dim TimerCounter As Integer = 0
    Private lblupdatezom As New System.Windows.Forms.Label
    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread unless SynchronizingObject is
    ''' set, so handlers for these timers that touch controls must marshal back to the UI thread.
    ''' </summary>
    Public WithEvents tmrBlink As New System.Timers.Timer
    Public WithEvents tmrUpdateValue As New System.Timers.Timer
    Public tblSensors_Main_Ref As New DataTable
    Public WithEvents tmrUpdateItem As New System.Timers.Timer
    Public WithEvents tmr4Sender As New System.Timers.Timer
    Dim index As Integer = 0
    Dim count As Integer = 0
    Private flag As Boolean = False
    ''' <summary>
    ''' The 59 English names line up index by index with the 59 labels in gaugesF. Adding or
    ''' reordering an entry here needs the same change there, or names will pair with the wrong
    ''' labels.
    ''' </summary>
    Dim gauges As String() = {"Air Temperature", "wind speed", "wind direction", "water level", "snow", "relative humidity", "humidity", "door", "battery", "global radiation", "radiation", "Air Pressure", "rain", _
                                "soil temperature_1", "soil temperature_2", "soil temperature_3", "soil temperature_4", "soil temperature_5", "soil temperature_6", "soil temperature_7", _
                                "temperature_5", "temperature_10", "temperature_20", "temperature 50", "temperature 100", "temperature_30", _
                                "humidity_20", "humidity_30", "humidity_50", "QFF", "QFE", "surfe temp", "sun shine", "STR", "dewpoint", "wet temp", "eva", "water temp", "hum", "soil temperature", "temp", "solar diffuse", "Radiation sum", "Radiation", _
                                "temp _5", "temp _10", "temp _20", "temp _30", "temp _50", "temp _100", "ReflectedRad", "Shortwave", "NetShortwave", "Downward", "Upward", "Diffused", "Direct", "PositiveNet", "NegativeNet"}
    ''' <summary>
    ''' Entries 4 and 12 come from the message lookup in the language read from the registry. This
    ''' happens once, when the form is constructed, so a later language change does not reach this
    ''' array.
    ''' </summary>
    Dim gaugesF As String() = {"دما", "سرعت باد", "جهت باد", "سطح آب", GetMsgByCode_Lang("_0525", GetRegKey("Software\Lordabex\AWS\Config", "language")), "رطوبت نسبی", "رطوبت", "در", "باتری", "تشعشع کلی", "تشعشع", "فشار هوا", GetMsgByCode_Lang("_0526", GetRegKey("Software\Lordabex\AWS\Config", "language")), "1 دمای خاک", "2 دمای خاک", "3 دمای خاک", "4 دمای خاک", "5 دمای خاک", "6 دمای خاک", "7 دمای خاک", _
                                 "5 دما", "10 دما", "20 دما", "50 دما", "100 دما", "30 دما", _
                                                                  "رطوبت 20", "رطوبت 30", "رطوبت 50", "فشار تصحیح شده از سطح دریا", "فشار QFE", "دمای سطح زمین", "ساعت آفتابی", "مجموع تابش خورشید", "دمای نقطه شبنم", " دمای تر", "تبخیر", "دمای آب", "رطوبت", "دمای خاک", "دما", "تابش پراکنده", "مجموع تشعشع", "تشعشع", _
                                 "5 دما", "10 دما", "20 دما", "30 دما", "50 دما", "100 دما", _
                                 "بازتابش خورشیدی", "تابش موج کوتاه", "تابش موج کوتاه خالص", "تابش موج بلند  رو به پاین", "تابش موج بلند  رو به بالا", "تابش پراکنده", "تابش مستقیم", "تابش خالص مثبت", "تابش خالص منفی"}

    Public Ph() As Integer = New Integer() {-1, 30, -1 _
                                            , 28, 19, 19, 23, 23, 23, 23, 20, 20, 20, 0 _
                                            , 9, 9, 9, 0, 23, 48 _
                                            , 9, 9, 14, 18, 8, 40 _
                                            , 7, 7, 20, 0, 23, 23, 23, 23, 23, 23, 23, 23, 23, 23 _
                                            , 20, 20, 20, 20, 20, 20, 20, 20, 20, 20 _
                                            , 9, 9, 9, 9, 9, 9, 10, 10, 9, 9, 9, 9, 9, 9, 9, 9 _
                                            , 8, 8, 5, 5, 14, 14, 14, 14, 14, 14 _
                                            , 18, 18, 18, 18 _
                                            , 40, 40, 40, 7, 7, 7, 7, 7, 7, 7, 7, 9, 9, 9, 9, 9, 9, 9, 9, 9}

    ''' <summary>
    ''' Field initializers, including the registry and message lookups above, have already run by
    ''' the time InitializeComponent is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Dispose still runs if disposing the component
        ' container throws.
        Try
            ' When disposing is False, the call comes from finalization, so managed components are
            ' left untouched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally

            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
